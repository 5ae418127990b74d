Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles

''' <summary>
''' kernel32 declarations for opening a HID device by its path and for ending its pending I/O.
''' </summary>
Public Class FileIO

    Public Const GENERIC_READ As Int32 = &H80000000
    Public Const FILE_SHARE_READ As Int32 = &H1
    Public Const OPEN_EXISTING As Int32 = 3

    <DllImport("kernel32.dll", SetLastError:=True)> _
    Public Shared Function CancelIo(ByVal hFile As SafeFileHandle) As Boolean
    End Function

    <DllImport("kernel32.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Public Shared Function CreateFile(ByVal lpFileName As String, ByVal dwDesiredAccess As Int32, ByVal dwShareMode As Int32, _
                                      ByVal lpSecurityAttributes As IntPtr, ByVal dwCreationDisposition As Int32, _
                                      ByVal dwFlagsAndAttributes As Int32, ByVal hTemplateFile As Int32) As SafeFileHandle
    End Function
End Class
