' Shows a live camera preview inside PictureBox1 through a Video for Windows capture window, and
' saves a grayscale snapshot when Button1 is clicked. Load creates the capture window as a child
' of the picture box and stores its handle in videoHandle. The button handler and FormClosing then
' use that handle, and closing disconnects the driver. A capture copies the current frame to the
' clipboard, reads it back as a bitmap, averages each pixel's channels and writes the result as a
' JPEG file.
Imports System.Runtime.InteropServices
Public Class frmScannerCapt

    Private videoHandle As IntPtr
    Private Const EM_LINEFROMCHAR As Int32 = &HC9
    Private Const EM_LINEINDEX As Int32 = &HBB
    Private Const WS_CHILD As Int32 = &H40000000
    Private Const WS_VISIBLE As Int32 = &H10000000

    Private Const WM_USER As Int16 = &H400

    Private Const WM_CAP_START As Int16 = WM_USER
    Private Const WM_CAP_EDIT_COPY As Int16 = &H41E
    ''' <summary>
    ''' Capture message ids are offsets from WM_USER, so connect is &amp;H400 + 10 = &amp;H40A and
    ''' EDIT_COPY's &amp;H41E equals WM_USER + 30.
    ''' </summary>
    Private Const WM_CAP_DRIVER_CONNECT As Int16 = (WM_CAP_START + 10)
    Private Const WM_CAP_SET_PREVIEWRATE As Int16 = (WM_CAP_START + 52)
    Private Const WM_CAP_SET_OVERLAY As Int16 = (WM_CAP_START + 51)
    Private Const WM_CAP_SET_PREVIEW As Int16 = (WM_CAP_START + 50)
    Private Const WM_CAP_DRIVER_DISCONNECT As Int16 = (WM_CAP_START + 11)
    Private Const WM_CAP_SET_SCALE As Int16 = (WM_CAP_START + 53)
    Private Const WM_CAP_GET_STATUS As Int16 = (WM_CAP_START + 54)

    Private Const WM_CAP_DLG_VIDEOFORMAT As Int16 = WM_CAP_START + 41
    Private Const ALPHA As Int32 = 255

    Declare Auto Function SendMessage Lib "user32" (ByVal hwnd As IntPtr, ByVal wMsg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32

    Declare Auto Function capCreateCaptureWindow Lib "avicap32.dll" _
        (ByVal lpszWindowName As String, _
         ByVal dwStyle As Integer, ByVal x As Short, ByVal y As Integer, _
        ByVal nWidth As Short, ByVal nHeight As Short, _
        ByVal hWndParent As IntPtr, ByVal nID As Byte) As IntPtr

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub


    Private Sub frmScannerCapt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The handle kept here is the one every later capture and the final disconnect send
        ' messages to.
        videoHandle = CreateCaptureWindow(PictureBox1.Handle)
    End Sub

    ''' <summary>
    ''' The window defaults to 300x200 at the parent's top-left corner, and nCameraID is the driver
    ''' index sent with the connect message.
    ''' </summary>
    Function CreateCaptureWindow(ByRef hWndParent As IntPtr, Optional ByRef x As Short = 0, _
                                    Optional ByRef y As Short = 0, _
                                     Optional ByRef nWidth As Short = 300, _
                                      Optional ByRef nHeight As Short = 200, _
                                      Optional ByRef nCameraID As Int32 = 0) As IntPtr

        '' Create Video capturing window
        Dim szDeviceName As String = "Video"

        Dim nCaptureHandle As IntPtr
        nCaptureHandle = capCreateCaptureWindow( _
                                                szDeviceName, _
                                                (WS_VISIBLE Or WS_CHILD), _
                                                x, _
                                                y, _
                                                nWidth, _
                                                nHeight, _
                                                hWndParent, _
                                                1)


        ' Connect to Video Source

        SendMessage(nCaptureHandle, WM_CAP_DRIVER_CONNECT, nCameraID, 0)

        'set capture to live at 30 mili-seconds
        SendMessage(nCaptureHandle, WM_CAP_SET_PREVIEWRATE, 30, 0)
        ' Preview refreshes every 30 ms, overlay and preview are switched on with 1, and the
        ' nonzero -1 turns on scaling of the image to the window size.
        SendMessage(nCaptureHandle, WM_CAP_SET_OVERLAY, 1, 0)
        SendMessage(nCaptureHandle, WM_CAP_SET_PREVIEW, 1, 0)
        SendMessage(nCaptureHandle, WM_CAP_SET_SCALE, -1, 0)

        Return nCaptureHandle
    End Function

    Sub Disconnect(ByRef nCaptureHandle As IntPtr, Optional ByRef nCameraID As Int32 = 0)
        'Disconnect From Video Source

        SendMessage(nCaptureHandle, WM_CAP_DRIVER_DISCONNECT, nCameraID, 0)
    End Sub

    Private Sub frmScannerCapt_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Releases the driver connection that was opened at Load.
        Disconnect(videoHandle)
    End Sub

    Sub CapturePicture(ByRef nCaptureHandle As IntPtr)

        ' The clipboard is emptied first, so a failed copy yields Nothing instead of an older
        ' image.
        Clipboard.Clear()

        ' Copy image  from camera buffer into clipboard
        SendMessage(nCaptureHandle, WM_CAP_EDIT_COPY, 0, 0)

        ' Get image from clipboard and convert it into a bitmap
        Dim bit As Bitmap = CType(Clipboard.GetData(DataFormats.Bitmap), Bitmap)
        ' Without a camera the clipboard holds no image, and nothing is captured.
        If bit Is Nothing Then Exit Sub

        Dim clean As New System.Drawing.Bitmap(bit.Width, bit.Height)
        Dim height As Long = bit.Height
        Dim width As Long = bit.Width

        ' The loop walks rows, then columns, and each output pixel comes only from the source
        ' pixel at the same position.
        For heightI As Long = 0 To bit.Height - 1
            For widthI As Long = 0 To bit.Width - 1
                clean.SetPixel(widthI, heightI, colorToWhiteBlack(bit.GetPixel(widthI, heightI)))
            Next
        Next
        ' Each capture overwrites the same file, and Save throws if the c:\temp folder does not
        ' exist.
        clean.Save("c:\temp\barcode.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
        clean.Dispose()
        bit.Dispose()

        ' Reports the captured frame's height and width.
        MsgBox("b=" & height & " w=" & width)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        CapturePicture(videoHandle)

    End Sub

    Private Function colorToWhiteBlack(ByVal col As Color) As Color
        Dim wert As Integer
        ' CInt widens R so the three-byte sum cannot overflow Byte, and the Double quotient is
        ' rounded into the Integer; for example, 10 + 20 + 31 = 61, and 61/3 = 20.33 becomes 20,
        ' which always stays within 0–255.
        wert = (CInt(col.R) + col.G + col.B) / 3
        Return Color.FromArgb(wert, wert, wert)
    End Function

End Class
