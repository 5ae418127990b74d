Imports System.Xml

''' <summary>Logs, ticket XML and the control report written after a ticket passed.</summary>
Public Class ProtokollTests

    <Fact>
    Public Sub BinLogTextLogUndTicketXml()
        Dim u As New Umgebung
        Dim daten = New Ticket().Daten()
        ' Both formats use one file name, so the second check overwrites the first file.
        Dim log = u.Prot & "HandyVDV_4711.log"
        Bediener.Ablauf(Sub(b)
                            u.Pruefen(b, Barcode(New Ticket), "bin")
                            ' bin writes the ticket data itself, not the whole barcode.
                            Assert.Equal(daten, File.ReadAllBytes(log))
                            u.Pruefen(b, Barcode(New Ticket), "hex")
                            ' hex writes the same bytes as uppercase hex with no separators.
                            Assert.Equal(BitConverter.ToString(daten).Replace("-", ""), File.ReadAllText(log))
                            Assert.Empty(b.Meldungen)
                        End Sub)
        Dim xml As New XmlDocument
        xml.Load(u.Prot & "Ticket_4711.xml")
        Assert.Equal("4711", xml.SelectSingleNode("/sEFS/berInstancenr").InnerText)
        ' The price is stored in cents: 1250 here, shown as 12,50 EUR in the window.
        Assert.Equal("1250", xml.SelectSingleNode("/sEFS/efsPreis").InnerText)
    End Sub

    <Fact>
    Public Sub BeideLogsAngekreuztPrueftNichts()
        Dim u As New Umgebung
        Bediener.Ablauf(Sub(b)
                            Dim f = u.Pruefen(b, Barcode(New Ticket), "bin hex")
                            ' Ticking both formats stops the check with this one message box and
                            ' leaves the remark empty.
                            Assert.Equal({"Fehler: Bitte wählen Sie nur einen Log-Parameter aus!"}, b.Meldungen)
                            Assert.Equal("", Bediener.Feld(Of TextBox)(f, "txtBemerkung1").Text)
                        End Sub)
        ' Nothing is written to the protocol folder either.
        Assert.Empty(Directory.GetFiles(u.Prot))
    End Sub

    <Fact>
    Public Sub KontrollnachweisMitLaufenderNummerUndGepackterZeit()
        Dim u As New Umgebung(Kontrollnachweis:=True)
        ' The two seconds of slack are needed because the packed time keeps only even seconds and
        ' rounds odd ones down.
        Dim vorher = Date.Now.AddSeconds(-2)
        Bediener.Ablauf(Sub(b)
                            u.Pruefen(b, Barcode(New Ticket))
                            Assert.Empty(b.Meldungen)
                        End Sub)
        Dim nachher = Date.Now
        Dim bericht As New XmlDocument
        bericht.Load(u.Prot & "7_reqTXESTBER.xml")
        Dim ns As New XmlNamespaceManager(bericht.NameTable)
        ns.AddNamespace("ns", "http://vdv/ka/statber/1")
        Dim daten = bericht.SelectSingleNode("/ns:TXESTBER/ns:fahrttransaktion/Transaktionsdaten", ns).InnerText
        ' F1 is followed by a length byte that counts the bytes after it. A 60-byte record (120
        ' hex digits) has length 3A, and 89 1B follows.
        Assert.StartsWith("F1" & (daten.Length \ 2 - 2).ToString("X2") & "891B", daten)
        ' The packed time follows version, numbers, owner and terminal: 18 bytes after F1, length, 89 1B.
        Dim zeit = Compact2Datum(daten.Substring(40, 8))
        Assert.InRange(zeit, vorher, nachher)
        Dim settings As New XmlDocument
        settings.Load(Umgebung.SettingsDatei)
        ' The report file carries the number 7, and the settings now hold 8 for the next report.
        Assert.Equal("8", settings.SelectSingleNode("/SETTINGS/TransLfdNr").InnerText)
    End Sub

    <Fact>
    Public Sub OhneKontrollnachweisKeinBericht()
        Dim u As New Umgebung(Kontrollnachweis:=False)
        Bediener.Ablauf(Sub(b) u.Pruefen(b, Barcode(New Ticket)))
        ' Without Kontrollnachweis, the ticket XML is the only file written.
        Assert.Equal({u.Prot & "Ticket_4711.xml"}, Directory.GetFiles(u.Prot))
    End Sub
End Class
