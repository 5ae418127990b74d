''' <summary>Barcodes typed in as hex ("ASCII-Eingabe") and handy tickets checked with a key file.</summary>
Public Class EingabeTests

    ''' <summary>
    ''' The first two bytes, 0 and 57, are the org number that the ZSAM file name below carries as
    ''' 00057 and that the key-file test expects in txtCHR_Org1. Written as hex without dashes, the
    ''' array starts 0039.
    ''' </summary>
    Private Shared ReadOnly Uid As Byte() = {0, 57, &H10, &H20, &H30, &H40, &H50, &H60, &H70, &H80, &H90, &HA0}

    ''' <summary>A 163-byte handy barcode: signature, 15 unsigned bytes, then 5F 20 0C and the UID.</summary>
    Private Shared Function Handybarcode() As Byte()
        ' The length byte 12 after 5F 20 equals Uid.Length, so the trailer after the signature is
        ' 3 + 12 = 15 bytes.
        Return Signiert(New Ticket With {.Laenge = 121}.Daten()).Concat(New Byte() {&H5F, &H20, 12}).Concat(Uid).ToArray()
    End Function

    <Fact>
    Public Sub HexTextWirdUebernommenUndGeprueft()
        Dim u As New Umgebung
        Dim daten = Barcode(New Ticket With {.Instanz = 815})
        ' Two hex digits a byte, with spaces and a line break after every 16 bytes.
        Dim hex = String.Join(vbCrLf, daten.Select(Function(x, i) New With {x, i}).GroupBy(Function(p) p.i \ 16).
                                      Select(Function(g) String.Join(" ", g.Select(Function(p) p.x.ToString("X2")))))
        ' The step for the ASCII-Eingabe window is queued before chkAscii is ticked, because the
        ' test expects ticking it to open that window. If the window never opens, Ablauf fails and
        ' names the title that was left in the queue.
        Bediener.Ablauf(Sub(b)
                            Dim f As New frmMain
                            f.Show()
                            b.Bei("ASCII-Eingabe", Sub(d)
                                                       Bediener.Feld(Of TextBox)(d, "txtHexDaten").Text = hex
                                                       Bediener.Feld(Of Button)(d, "btnUebernehmen").PerformClick()
                                                   End Sub)
                            Bediener.Feld(Of CheckBox)(f, "chkAscii").Checked = True
                            ' Taking the text over has to leave btnCheck enabled, so that the
                            ' click below checks the decoded bytes.
                            Assert.True(Bediener.Feld(Of Button)(f, "btnCheck").Enabled)
                            Bediener.Feld(Of Button)(f, "btnCheck").PerformClick()
                            Assert.Equal("Ticket authorisiert", Bediener.Text(f, "txtBemerkung1"))
                            Assert.Equal("815", Bediener.Text(f, "txtInstanzNr1"))
                            Assert.Equal("12,50 EUR", Bediener.Text(f, "txtPreis1"))
                            ' Bediener records every message box, so an empty list means neither
                            ' the input nor the check raised one.
                            Assert.Empty(b.Meldungen)
                        End Sub)
    End Sub

    <Fact>
    Public Sub HexEingabeOhneUebernahmeSperrtCheck()
        Dim u As New Umgebung
        Bediener.Ablauf(Sub(b)
                            Dim f As New frmMain
                            f.Show()
                            ' btnCheck is enabled by hand first, so the assertion at the end shows
                            ' that closing the dialog is what turned it off.
                            Bediener.Feld(Of Button)(f, "btnCheck").Enabled = True
                            b.Bei("ASCII-Eingabe", Sub(d)
                                                       Bediener.Feld(Of TextBox)(d, "txtHexDaten").Text = "9E 81"
                                                       ' Closing without Übernehmen leaves DialogResult
                                                       ' other than OK. frmHexEingabe's FormClosing then
                                                       ' resets BarcodeDaten to an empty string, and the
                                                       ' typed digits are dropped.
                                                       d.Close()
                                                   End Sub)
                            Bediener.Feld(Of CheckBox)(f, "chkAscii").Checked = True
                            ' Exactly one message box opens, captioned Datenübernahme.
                            Assert.Equal({"Datenübernahme: keine Daten übernommen"}, b.Meldungen)
                            Assert.False(Bediener.Feld(Of Button)(f, "btnCheck").Enabled)
                        End Sub)
    End Sub

    <Fact>
    Public Sub HandyTicketMitKeyDateiWirdAuthorisiert()
        Dim u As New Umgebung
        ' The XML is an RSAKeyValue holding the modulus of TicketKey as Base64, which is the
        ' layout KeyDecrypt.Decrypt loads.
        Dim xml = "<RSAKeyValue><Modulus>" & Convert.ToBase64String(Modulus(TicketKey)) & "</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>"
        ' The file name is the UID in hex without dashes plus .key (00-39-10-… becomes 003910…).
        ' The content is the XML's UTF-8 bytes as Base64, which Decrypt.Decode reverses with
        ' FromBase64String, UTF8.GetString and LoadXml.
        File.WriteAllText(u.Zert & BitConverter.ToString(Uid).Replace("-", "") & ".key", Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(xml)))
        Bediener.Ablauf(Sub(b)
                            Dim f = u.Pruefen(b, Handybarcode())
                            Assert.Equal("Ticket authorisiert", Bediener.Text(f, "txtBemerkung1"))
                            ' With a key file, the CHR field shows the org number 57 from the UID.
                            Assert.Equal("57", Bediener.Text(f, "txtCHR_Org1"))
                            Assert.Equal("4711", Bediener.Text(f, "txtInstanzNr1"))
                        End Sub)
    End Sub

    <Fact>
    Public Sub HandyTicketOhneKeyDateiGibtDenFehler()
        Dim u As New Umgebung
        Bediener.Ablauf(Sub(b)
                            Dim f = u.Pruefen(b, Handybarcode())
                            Assert.Equal("Exception aufgetreten", Bediener.Text(f, "txtBemerkung1"))
                            Assert.Equal(Color.Red, Bediener.Feld(Of TextBox)(f, "txtBemerkung1").ForeColor)
                            ' Single also asserts that only one message box opened; its text has
                            ' to name the .key file that was looked for.
                            Assert.Contains(".key", b.Meldungen.Single())
                            Assert.StartsWith("Exception: ", b.Meldungen.Single())
                        End Sub)
    End Sub

    <Fact>
    Public Sub HandyTicketMitZsamDateiWirdGegenDieSubCaGeprueft()
        Dim u As New Umgebung
        ' Named after the org number (UID bytes 0-1) and the hex of UID bytes 2-11.
        File.WriteAllBytes(u.Zert & "ZSAM-00057-" & BitConverter.ToString(Uid, 2).Replace("-", "") & ".cv", Zertifikat(SubKeyA))
        Bediener.Ablauf(Sub(b)
                            Dim f = u.Pruefen(b, Handybarcode())
                            Assert.Equal("Ticket authorisiert", Bediener.Text(f, "txtBemerkung1"))
                            ' This CHR equals the one EinTicketWirdAuthorisiertUndAngezeigt
                            ' expects for the default barcode.
                            Assert.Equal("4445564456110406", Bediener.Text(f, "txtCHR_Org1"))
                        End Sub)
    End Sub
End Class
