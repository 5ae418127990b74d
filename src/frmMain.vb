' Windows form that checks ticket barcodes. It takes the raw data either from a file or from hex
' text typed into a dialog, splits it into tickets, has the shared converter cBConv check each
' one, and fills one tab page per ticket with the decoded fields and a coloured verdict.
' frmMain_Load builds cBConv from settings.xml or, failing that, from My.Settings, and the
' settings menu rebuilds it. MaskeLoeschen must run before each check, because it strips every tab
' but the first and MoveTicketdaten re-adds pages in ticket order, relying on ticket n landing at
' index n - 1. A double-click on the file name box searches attached HID devices for one vendor
' and product ID and reads text from the match.
Imports System.IO
Imports System.Security.Permissions       ' needed to retrieve file security.
Imports Microsoft.Win32.SafeHandles

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hex text from frmHexEingabe with spaces, CR and LF removed; btnCheck_Click reads it two
    ''' characters per byte, and only while chkAscii is checked.
    ''' </summary>
    Private Barcodedaten As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs one full check: clears the mask, sets the converter's log mode, loads the data, splits
    ''' it into tickets and shows each result. Any exception from reading, splitting or converting
    ''' ends the whole run in the Catch with a message box, so tickets already shown stay on screen
    ''' while later ones are skipped.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        Dim TickAnzahl As Integer
        Dim Ticketdaten As String

        MaskeLoeschen()

        ' Both log boxes checked is rejected before anything is read; neither checked gives the
        ' converter an empty log mode.
        If chkBinLog.Checked And chkHexLog.Checked Then
            MsgBox("Bitte wählen Sie nur einen Log-Parameter aus!", MsgBoxStyle.Critical, "Fehler")
            chkHexLog.Focus()
            Exit Sub
        End If

        Try

            If chkBinLog.Checked Then
                cBConv.Log = "bin"
            ElseIf chkHexLog.Checked Then
                cBConv.Log = "hex"
            Else
                cBConv.Log = ""
            End If


            ' Datei einlesen
            Ticketdaten = ""
            If chkAscii.Checked Then
                Dim bytes As Byte()
                Dim n As Integer = 0
                ' One slot per two characters: six characters such as ABCDEF give three bytes.
                ' With an odd length the last character never forms a pair, because the loop stops
                ' at Length - 2 (seven characters still visit only 0, 2 and 4).
                ReDim bytes(Barcodedaten.Length \ 2 - 1)

                For i As Integer = 0 To Barcodedaten.Length - 2 Step 2
                    ' Pairs equal to CR LF are skipped, and n counts only the bytes actually
                    ' stored.
                    If Not Barcodedaten.Substring(i, 2) = vbCrLf Then
                        ' The result of setBase for each two-character pair becomes one byte, so
                        ' ABCDEF fills bytes(0) to bytes(2) in order.
                        bytes(n) = setBase(Barcodedaten.Substring(i, 2), "dec", "hex")
                        n += 1
                    End If
                Next

                ' Encoding.Default is the system ANSI code page, the same one the file branch
                ' reads with, so both paths hand the converter text built the same way.
                Ticketdaten = System.Text.Encoding.Default.GetString(bytes)
            Else
                ' Used only when chkAscii is unchecked; the whole file named in txtDateiname is
                ' read as one string.
                Dim sReader As New StreamReader(txtDateiname.Text, System.Text.Encoding.Default)
                Ticketdaten = sReader.ReadToEnd()
                sReader.Close()
            End If


            TickAnzahl = 0
            Dim BarcodeArray() As String
            ' A first character with code &HEF means the data holds several tickets and the array
            ' from cr141Aufprieseln supplies them; anything else is treated as a single ticket.
            ' Empty data makes Asc throw, which ends in the Catch below.
            If Asc(Mid$(Ticketdaten, 1, 1)) = &HEF Then
                BarcodeArray = cr141Aufprieseln(Ticketdaten)
                TickAnzahl = BarcodeArray.Length
            Else
                TickAnzahl = 1
                ReDim BarcodeArray(TickAnzahl - 1)
                BarcodeArray(0) = Ticketdaten
            End If

            'starten
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            For x = 0 To TickAnzahl - 1


                ' Ticket aufbereiten
                Dim sPos As Integer
                Dim Farbe As Color
                Dim Pruefmeldung As String


                ' Each ticket is handed to the converter from the first Chr(&H9E) onward, so any
                ' characters before it are dropped.
                sPos = BarcodeArray(x).IndexOf(Chr(&H9E))

                ' On False the converter's Pruefung code picks the message and the text turns red;
                ' on True the ticket is always shown green as authorised.
                If Not cBConv.Convert(BarcodeArray(x).Substring(sPos)) Then
                    Farbe = Color.Red
                    Select Case cBConv.Pruefung
                        Case BarcodeConvert.PruefErgebnis.BarcodeEmpty
                            Pruefmeldung = "Keine Ticketdaten"
                        Case BarcodeConvert.PruefErgebnis.isErrror
                            ' Only this case also shows the converter's Fehlertext in a message
                            ' box.
                            MsgBox(cBConv.Fehlertext, MsgBoxStyle.Critical, "Exception")
                            Pruefmeldung = "Exception aufgetreten"
                        Case BarcodeConvert.PruefErgebnis.KeyNotFound
                            Pruefmeldung = "PublicKey nicht gefunden"
                        Case BarcodeConvert.PruefErgebnis.NoSignatur
                            Pruefmeldung = "Ticketdaten sind nicht signiert"
                        Case BarcodeConvert.PruefErgebnis.SigNotOk
                            Pruefmeldung = "Signatur Fehlgeschlagen!"
                        Case BarcodeConvert.PruefErgebnis.SigOK
                            Pruefmeldung = "Ticket authorisiert"
                        Case BarcodeConvert.PruefErgebnis.StructLenError
                            Pruefmeldung = "Ungültige Ticketstruktur"
                        Case BarcodeConvert.PruefErgebnis.HashNotOK
                            Pruefmeldung = "Ticket wurde manipuliert!!"
                        Case BarcodeConvert.PruefErgebnis.VarianteNotSupport, BarcodeConvert.PruefErgebnis.WrongBarcodeLength
                            Pruefmeldung = "Barcodelänge wird nicht unterstützt"
                        Case Else
                            Pruefmeldung = "Unbekannter Fehler"
                    End Select
                Else

                    Farbe = Color.Green
                    Pruefmeldung = "Ticket authorisiert"

                End If
                ' cBConv.KA_EFS is read right after this ticket's Convert call and before the next
                ' one, so each tab shows what that call left there; x + 1 makes tab numbers start
                ' at 1.
                MoveTicketdaten(cBConv.KA_EFS, x + 1, Pruefmeldung, Farbe)

            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Exception")
        End Try

        ' Placed outside the Try so the wait cursor is reset both on success and after an
        ' exception.
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Shows one ticket on tab page ticketnr - 1. Pages 2 to 5 are added in the order tickets
    ''' arrive, which relies on MaskeLoeschen having left only the first page: ticket 3 lands at
    ''' index 2 because ticket 2 already added TabPage2. A sixth or later ticket only gets a message
    ''' and is not shown.
    ''' </summary>
    Private Sub MoveTicketdaten(ByVal Ticket As BarcodeConvert.sEFS, ByVal ticketnr As Integer, ByVal Bemerkung As String, ByVal Farbe As Color)
        Dim TNr As String

        TNr = ticketnr.ToString
        Select Case ticketnr

            ' The first page is never removed, so ticket 1 needs no Add.
            Case 1
            Case 2
                TabControl.TabPages.Add(TabPage2)
            Case 3
                TabControl.TabPages.Add(TabPage3)
            Case 4
                TabControl.TabPages.Add(TabPage4)
            Case 5
                TabControl.TabPages.Add(TabPage5)
            Case Else
                MsgBox("Mehr als 5 Tickets in einem Barcode können nicht dargestellt werden", _
                       MsgBoxStyle.Critical, _
                       "MoveTicketdaten")
                Exit Sub
        End Select

        With TabControl.TabPages(ticketnr - 1)
            .Text = "Ticket #" & ticketnr

            ' Controls are found by name, each built from a base name plus the ticket number, e.g.
            ' txtPreis3 inside groupbox3 for ticket 3; a name with no matching control gives
            ' Nothing, and setting its property then throws.
            With .Controls("groupbox" & TNr)
                .Controls("txtBemerkung" & TNr).Text = Bemerkung
                .Controls("txtBemerkung" & TNr).ForeColor = Farbe
                .Controls("txtBemerkung" & TNr).BackColor = Color.White
                .Controls("txtOrgId" & TNr).Text = Ticket.berKVP.ToString
                .Controls("txtInstanzNr" & TNr).Text = Ticket.berInstancenr.ToString
                .Controls("txtPvID" & TNr).Text = Ticket.berPv.ToString
                .Controls("txtProdId" & TNr).Text = Ticket.berServiceKnz.ToString
                .Controls("txtGueltiAb" & TNr).Text = Ticket.berGueltigAb.ToString
                .Controls("txtGueltigBis" & TNr).Text = Ticket.berGueltigBis.ToString
                .Controls("TxtErstellungsdatum" & TNr).Text = Ticket.logTransaktionsZeitpunkt.ToString
                .Controls("txtStartOrtID" & TNr).Text = Ticket.efsStartort_Id
                .Controls("txtZielort" & TNr).Text = Ticket.efsZielort_Id
                .Controls("txtMitnahme1" & TNr).Text = "Typ: " & Ticket.efsMitnahme1.MitnahmeTyp.ToString & " Anz.: " & Ticket.efsMitnahme1.MitnahmeAnzahl.ToString
                .Controls("txtMitnahme2" & TNr).Text = "Typ: " & Ticket.efsMitnahme2.MitnahmeTyp.ToString & " Anz.: " & Ticket.efsMitnahme2.MitnahmeAnzahl.ToString
                .Controls("txtName" & TNr).Text = Ticket.efsFahrgastNameVorname
                ' efsPreis is in hundredths: 1250 is shown as 12.50 EUR, with the current
                ' culture's decimal separator.
                .Controls("txtPreis" & TNr).Text = (Ticket.efsPreis / 100).ToString("0.00 EUR")
                .Controls("txtGebdat" & TNr).Text = Ticket.efsFahrgastGeburtsdatum.ToString
                ' Codes 2 and 16 both show as female; any code other than 0, 1, 2 or 16 shows as a
                ' wrong value.
                Select Case Ticket.efsFahrgastGeschlecht

                    Case 0
                        .Controls("txtGeschlecht" & TNr).Text = "unbekannt"
                    Case 1
                        .Controls("txtGeschlecht" & TNr).Text = "männlich"
                    Case 2, 16
                        .Controls("txtGeschlecht" & TNr).Text = "weiblich"
                    Case Else
                        .Controls("txtGeschlecht" & TNr).Text = "Falscher Wert"

                End Select
                ' Medium type and medium number are joined by an underscore into one field.
                .Controls("txtKontrollMedium" & TNr).Text = Ticket.efsKontrollmediumtyp & "_" & Ticket.efsKontrollmediumNummer
                .Controls("txtSamSeqNr" & TNr).Text = Ticket.SamSequNr.ToString
                .Controls("txtSAMId" & TNr).Text = Ticket.SamID.ToString
                ' Shown as terminal type code, terminal number and organisation number, separated
                ' by slashes.
                .Controls("txtTerminalID" & TNr).Text = Ticket.logTerminalId.TerminalTypCode.ToString & "/" _
                                                        & Ticket.logTerminalId.TerminalNr.ToString & "/" _
                                                        & Ticket.logTerminalId.OrganisationsNr.ToString

                ' A positive CHR_OrgID is shown as a number; zero or less falls back to the CAR
                ' text.
                If Ticket.CHR_OrgID > 0 Then
                    .Controls("txtCHR_Org" & TNr).Text = Ticket.CHR_OrgID.ToString
                Else
                    .Controls("txtCHR_Org" & TNr).Text = Ticket.CAR
                End If

                .Controls("txtVersion" & TNr).Text = Ticket.Version
            End With
        End With
        TabControl.Refresh()
    End Sub

    ''' <summary>
    ''' Walks the path list from DeviceManagement, stopping at the first HID whose vendor and
    ''' product IDs both match the two values below; if one is found, it is opened for reading and
    ''' its content is read as ASCII text.
    ''' </summary>
    Private Sub txtDateiname_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDateiname.MouseDoubleClick

        'To get a handle to a device, call CreateFile.
        ' PI4 = 3118; PI4+SCR = 512; 
        '


        Dim myHid As New Hid                    ' define an instance of the Hid class.

        Dim hidHandle As SafeFileHandle         ' receives the handle from CreateFile.
        Dim myFileStream As System.IO.FileStream = Nothing
        Dim myStreamReader As System.IO.StreamReader = Nothing

        Dim classGuid As Guid = New Guid        ' receives the device GUID.

        Dim VendorID As Int32 = 3118            ' identifies a particular vendor's product.
        Dim ProductID As Int32 = &H200          ' identifies a particular product from that vendor.

        Dim MemberIndex As Integer              ' identifies which Hid device is being accessed.

        Dim myDeviceManagement As New DeviceManagement
        Dim hidAttributes As Hid.HIDD_ATTRIBUTES
        Dim MyDeviceDetected As Boolean = False

        ' Holds up to 128 device paths; the search loop runs through all 128 slots unless a match
        ' is found first.
        Dim devicePathName() As String = New String(127) {}

        Dim MyDevicePathName As String = ""
        Dim mystring As String


        ' ************************************************
        ' Get the interface-class GUID for HIDs.
        ' ************************************************

        Hid.HidD_GetHidGuid(classGuid)

        ' ************************************************************
        ' Fill an array with the device path names of all attached HIDs.
        ' ************************************************************
        Dim DeviceFound As Boolean = myDeviceManagement.FindDeviceFromGuid(classGuid, devicePathName)

        ' ************************************************
        ' Do until the device is found or all the devices have been examined.
        ' ************************************************
        ' The VendorID and ProductID values must match those in the device's firmware.

        If DeviceFound Then
            MemberIndex = 0

            ' Each path is opened with an access value of 0, just for the attribute query, and its
            ' handle is closed at the end of every pass.
            Do
                ' ************************************************
                ' Open a handle to the device.
                ' ************************************************
                hidHandle = FileIO.CreateFile(devicePathName(MemberIndex), 0, FileIO.FILE_SHARE_READ, IntPtr.Zero, FileIO.OPEN_EXISTING, 0, 0)
                '
                ' ************************************************
                ' Check the handle's validity.
                ' ************************************************
                If (hidHandle.IsInvalid = False) Then
                    ' **************************************************************
                    ' The returned handle is valid, 
                    ' so find out if this is the device we're looking for.
                    ' **************************************************************
                    ' ************************************************
                    ' Retrieve a HIDD_ATTRIBUTES structure containing the Vendor ID, 
                    ' Product ID, and Product Version Number.
                    ' Use this information to decide if the detected device is 
                    ' the one we're looking for.
                    ' ************************************************
                    Dim Abfrage As Boolean = Hid.HidD_GetAttributes(hidHandle, hidAttributes)

                    If (Abfrage) Then
                        ' *****************************************************************************************
                        ' Find out if the device matches the one we're looking for.
                        ' *****************************************************************************************
                        '
                        If ((hidAttributes.VendorID = VendorID) And (hidAttributes.ProductID = ProductID)) Then
                            '
                            ' ************************************************
                            ' The device has been detected.
                            ' ************************************************
                            '
                            MyDeviceDetected = True
                            ' The path is kept because the handle itself is closed before the loop
                            ' ends.
                            MyDevicePathName = devicePathName(MemberIndex)
                        Else
                            ' ************************************************
                            ' It's not a match, so cancel pending I/O on the handle.
                            ' ************************************************
                            '
                            MyDeviceDetected = False
                            FileIO.CancelIo(hidHandle)
                        End If
                    Else
                        ' ************************************************
                        ' There was a problem in retrieving the information.
                        ' ************************************************
                        '
                        MyDeviceDetected = False
                        FileIO.CancelIo(hidHandle)
                    End If
                End If
                ' Closed for every path, the match included, which is opened again after the loop.
                hidHandle.Close()
                ' ************************************************
                ' Keep looking until we find the device or there are no devices left to examine.
                ' ************************************************
                MemberIndex = MemberIndex + 1
            Loop Until ((MyDeviceDetected = True) Or (MemberIndex = devicePathName.Length))

        End If

        If (MyDeviceDetected = True) Then

            Dim fpPermission As FileIOPermission

            'Demand the permission that you want to check.
            ' By default this is a demand but any of the other three member permission actions--Assert, Deny or PermitOnly--can be used here.
            fpPermission = New FileIOPermission(PermissionState.None)

            ' Modify the object to represent the permission to be queried.
            fpPermission.AllFiles = FileIOPermissionAccess.Read

            ' The matching device is opened again by path and for reading, because each handle from
            ' the search loop is closed once examined.
            hidHandle = FileIO.CreateFile(MyDevicePathName, FileIO.GENERIC_READ, FileIO.FILE_SHARE_READ, IntPtr.Zero, FileIO.OPEN_EXISTING, 0, 0)

            ' The FileStream takes over the handle for reading and the reader decodes its bytes as
            ' ASCII; ReadToEnd returns only when the stream ends.
            myFileStream = New FileStream(hidHandle, FileAccess.Read)

            myStreamReader = New StreamReader(myFileStream, System.Text.Encoding.ASCII)

            ' Read the reported content from the HID.

            mystring = myStreamReader.ReadToEnd()
            FileIO.CancelIo(hidHandle)
            ' Closing the reader also closes the FileStream beneath it.
            myStreamReader.Close()

            myFileStream.Close()

        End If
    End Sub

    Private Sub txtDateiname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDateiname.TextChanged

    End Sub

    ''' <summary>
    ''' Resets the display before each check: removes every tab page after the first and empties all
    ''' visible text boxes in the five group boxes except txtDateiname, so the chosen file path
    ''' survives; hidden text boxes keep their text.
    ''' </summary>
    Private Sub MaskeLoeschen()
        Dim j As Integer
        ' Runs from the last index down, so removing a page never shifts one that is still to be
        ' visited.
        For j = TabControl.TabPages.Count - 1 To 1 Step -1
            TabControl.TabPages.Remove(TabControl.TabPages(j))
        Next

        ' oObj is an Object, so Name, Visible and Text are bound late here.
        For Each oObj In GroupBox1.Controls
            If TypeOf oObj Is TextBox Then
                If oObj.Name <> "txtDateiname" Then
                    If oObj.Visible Then
                        oObj.Text = ""
                    End If
                End If
            End If
        Next

        For Each oObj In GroupBox2.Controls
            If TypeOf oObj Is TextBox Then
                If oObj.Name <> "txtDateiname" Then
                    If oObj.Visible Then
                        oObj.Text = ""
                    End If
                End If
            End If
        Next

        For Each oObj In GroupBox3.Controls
            If TypeOf oObj Is TextBox Then
                If oObj.Name <> "txtDateiname" Then
                    If oObj.Visible Then
                        oObj.Text = ""
                    End If
                End If
            End If
        Next

        For Each oObj In GroupBox4.Controls
            If TypeOf oObj Is TextBox Then
                If oObj.Name <> "txtDateiname" Then
                    If oObj.Visible Then
                        oObj.Text = ""
                    End If
                End If
            End If
        Next

        For Each oObj In GroupBox5.Controls
            If TypeOf oObj Is TextBox Then
                If oObj.Name <> "txtDateiname" Then
                    If oObj.Visible Then
                        oObj.Text = ""
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds the shared converter. With no settings.xml beside the program, the settings dialog is
    ''' shown first; if the file still does not exist afterwards, the converter is built from the
    ''' key and log paths in My.Settings instead.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RootFolder As String = Application.StartupPath & "\"

        ' Dir returns an empty string when no file matches.
        xmlDatei = Dir(RootFolder & "settings.xml")
        If xmlDatei.Length = 0 Then
            frmSettings.ShowDialog()
        End If

        If Dir(RootFolder & "settings.xml").Length = 0 Then
            cBConv = New BarcodeConvert(My.Settings.KeyPfad, My.Settings.LogPfad)
        Else
            cBConv = New BarcodeConvert(RootFolder & "settings.xml")
        End If

        ' Leaves only the first tab at start, which MoveTicketdaten relies on.
        MaskeLoeschen()


    End Sub

    ''' <summary>
    ''' Always rebuilds cBConv from settings.xml after the dialog closes, unlike the Load handler,
    ''' which falls back to My.Settings.
    ''' </summary>
    Private Sub EinstellungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinstellungToolStripMenuItem.Click
        frmSettings.ShowDialog()
        cBConv = New BarcodeConvert(Application.StartupPath & "\settings.xml")

    End Sub

    Private Sub ScannerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScannerToolStripMenuItem.Click
        frmScannerCapt.ShowDialog()
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()
    End Sub

#Region "frmHexEingabe"
    Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click
        AboutBox.ShowDialog()

    End Sub

    ''' <summary>
    ''' Checking the box asks for hex text; an empty result disables btnCheck and keeps the old
    ''' Barcodedaten. Spaces and line breaks are removed so btnCheck_Click can read the text in
    ''' fixed pairs: AB CD, a line break, then EF becomes ABCDEF.
    ''' </summary>
    Private Sub chkAscii_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAscii.CheckedChanged
        If chkAscii.Checked Then
            frmHexEingabe.ShowDialog()
            If frmHexEingabe.BarcodeDaten.Length = 0 Then
                MsgBox("keine Daten übernommen", MsgBoxStyle.Critical, "Datenübernahme")
                btnCheck.Enabled = False
                Exit Sub
            Else
                btnCheck.Enabled = True
            End If

            Barcodedaten = frmHexEingabe.BarcodeDaten.Replace(" ", "")
            Barcodedaten = Barcodedaten.Replace(vbCr, "")
            Barcodedaten = Barcodedaten.Replace(vbLf, "")
        End If
    End Sub
#End Region

    ''' <summary>
    ''' A picked file enables the check, but the file is read only if chkAscii is unchecked when
    ''' Check is pressed.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        opnDialog.Filter = "Dat-Dateien(*.dat)|*.dat|alle Dateien(*.*)|*.*"
        opnDialog.FileName = ""
        opnDialog.FilterIndex = 0
        opnDialog.AddExtension = True
        If opnDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtDateiname.Text = opnDialog.FileName
            btnCheck.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The Finally makes sure the base form is disposed even if disposing the designer components
    ''' throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
