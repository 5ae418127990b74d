Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles

''' <summary>
''' hid.dll declarations: the interface-class GUID of HIDs and the vendor and product IDs of an
''' opened device.
''' </summary>
Public Class Hid

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure HIDD_ATTRIBUTES
        Dim Size As Int32
        Dim VendorID As UInt16
        Dim ProductID As UInt16
        Dim VersionNumber As UInt16
    End Structure

    <DllImport("hid.dll", SetLastError:=True)> _
    Public Shared Sub HidD_GetHidGuid(ByRef HidGuid As Guid)
    End Sub

    <DllImport("hid.dll", SetLastError:=True)> _
    Public Shared Function HidD_GetAttributes(ByVal HidDeviceObject As SafeFileHandle, ByRef Attributes As HIDD_ATTRIBUTES) As Boolean
    End Function
End Class
