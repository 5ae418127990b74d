''' <summary>A scan file checked through the main window.</summary>
Public Class PruefTests

    <Fact>
    Public Sub EinTicketWirdAuthorisiertUndAngezeigt()
        Dim u As New Umgebung
        Bediener.Ablauf(Sub(b)
                            Dim f = u.Pruefen(b, Barcode(New Ticket))
                            Assert.Empty(b.Meldungen)
                            ' Tabs are named Ticket #n, and the fields of ticket n end in n, so
                            ' ticket 1 fills the controls ending in 1.
                            Assert.Equal("Ticket #1", Bediener.Feld(Of TabControl)(f, "TabControl").TabPages(0).Text)
                            Assert.Equal("Ticket authorisiert", Bediener.Text(f, "txtBemerkung1"))
                            ' An authorised ticket shows its remark in green; the rejections in
                            ' FehlerhafteBarcodesWerdenRotAbgewiesen turn it red.
                            Assert.Equal(Color.Green, Bediener.Feld(Of TextBox)(f, "txtBemerkung1").ForeColor)
                            Assert.Equal("4711", Bediener.Text(f, "txtInstanzNr1"))
                            Assert.Equal("57", Bediener.Text(f, "txtOrgId1"))
                            Assert.Equal("102", Bediener.Text(f, "txtPvID1"))
                            ' Dates are compared in the current culture's Date.ToString form.
                            Assert.Equal(Ticket.GueltigAb.ToString, Bediener.Text(f, "txtGueltiAb1"))
                            Assert.Equal(Ticket.GueltigBis.ToString, Bediener.Text(f, "txtGueltigBis1"))
                            ' Only the trimmed name is compared, so the field may hold padding
                            ' around it.
                            Assert.Equal("Mustermann Max", Bediener.Text(f, "txtName1").Trim())
                            Assert.Equal("12,50 EUR", Bediener.Text(f, "txtPreis1"))
                            Assert.Equal("männlich", Bediener.Text(f, "txtGeschlecht1"))
                            Assert.Equal("3/815/57", Bediener.Text(f, "txtTerminalID1"))
                            Assert.Equal("123456", Bediener.Text(f, "txtSAMId1"))
                            Assert.Equal("0110", Bediener.Text(f, "txtVersion1"))
                            Assert.Equal("4445564456110406", Bediener.Text(f, "txtCHR_Org1"))
                        End Sub)
    End Sub

    <Fact>
    Public Sub ContainerMitDreiTicketsZeigtDreiTabs()
        Dim u As New Umgebung
        ' Each ticket gets its own instance number and name, so the tabs can be told apart.
        Dim tickets = Enumerable.Range(1, 3).Select(Function(i) New Ticket With {.Instanz = i, .Name = "Fahrgast " & i}).ToList()
        Bediener.Ablauf(Sub(b)
                            Dim f = u.Pruefen(b, Container(tickets))
                            Dim tabs = Bediener.Feld(Of TabControl)(f, "TabControl")
                            Assert.Equal({"Ticket #1", "Ticket #2", "Ticket #3"}, tabs.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text))
                            For i = 1 To 3
                                Assert.Equal("Ticket authorisiert", Bediener.Text(f, "txtBemerkung" & i))
                                Assert.Equal(i.ToString, Bediener.Text(f, "txtInstanzNr" & i))
                                Assert.Equal("Fahrgast " & i, Bediener.Text(f, "txtName" & i).Trim())
                            Next
                        End Sub)
    End Sub

    <Fact>
    Public Sub ContainerMitSechsTicketsZeigtFuenfUndMeldetDasSechste()
        Dim u As New Umgebung
        Dim tickets = Enumerable.Range(1, 6).Select(Function(i) New Ticket With {.Instanz = i}).ToList()
        Bediener.Ablauf(Sub(b)
                            Dim f = u.Pruefen(b, Container(tickets))
                            ' Only five tabs are made, so the sixth ticket is reported and not
                            ' shown.
                            Assert.Equal(5, Bediener.Feld(Of TabControl)(f, "TabControl").TabPages.Count)
                            Assert.Equal("5", Bediener.Text(f, "txtInstanzNr5"))
                            ' Exactly one message box opens, captioned MoveTicketdaten.
                            Assert.Equal({"MoveTicketdaten: Mehr als 5 Tickets in einem Barcode können nicht dargestellt werden"}, b.Meldungen)
                        End Sub)
    End Sub

    <Fact>
    Public Sub FehlerhafteBarcodesWerdenRotAbgewiesen()
        Dim u As New Umgebung
        Dim gueltig = Barcode(New Ticket)
        Dim manipuliert = gueltig.ToArray()
        ' Flipping one bit inside the signed data must make the check report manipulation.
        manipuliert(140) = manipuliert(140) Xor &H1
        ' This CAR has no public key to be found, which the case list below expects.
        Dim fremd = Barcode(New Ticket, Car:=New Byte() {&H44, &H45, &H56, &H44, &H56, &H99, &H4, &H6})
        ' Only the first 300 bytes are kept, a length the check rejects.
        Dim kurz = Barcode(New Ticket).Take(300).ToArray()
        ' The last byte of the certificate is unsigned, but its hash stands in the signed part.
        Dim zertifikatGeaendert = gueltig.ToArray()
        zertifikatGeaendert(gueltig.Length - 11) = zertifikatGeaendert(gueltig.Length - 11) Xor &H1
        ' A ticket certificate that expired yesterday fails as a signature error rather than as
        ' manipulation.
        Dim zertifikatAbgelaufen = Barcode(New Ticket, Ablauf:=Date.Today.AddDays(-1))
        ' Replaces the CarB sub-CA file in u's certificate folder with one that expired yesterday,
        ' so the SubKeyB barcode below fails.
        SchreibeSubCaPlain(u.Zert, "CA-B-iso9796.cv", CarB, SubKeyB, Date.Today.AddDays(-1))
        Dim subCaAbgelaufen = Barcode(New Ticket, SubKeyB, CarB)
        Bediener.Ablauf(Sub(b)
                            ' Each rejected barcode is checked in the window that has just shown a valid ticket.
                            Dim f As frmMain = Nothing
                            For Each fall In {Tuple.Create(manipuliert, "Ticket wurde manipuliert!!"),
                                              Tuple.Create(zertifikatGeaendert, "Ticket wurde manipuliert!!"),
                                              Tuple.Create(zertifikatAbgelaufen, "Signatur Fehlgeschlagen!"),
                                              Tuple.Create(subCaAbgelaufen, "Signatur Fehlgeschlagen!"),
                                              Tuple.Create(fremd, "PublicKey nicht gefunden"),
                                              Tuple.Create(kurz, "Barcodelänge wird nicht unterstützt")}
                                ' The first pass hands over Nothing, and later passes reuse the
                                ' window returned here. The valid barcode first fills
                                ' txtInstanzNr1 with 4711.
                                f = u.Pruefen(b, gueltig, Fenster:=f)
                                Assert.Equal("4711", Bediener.Text(f, "txtInstanzNr1"))
                                u.Pruefen(b, fall.Item1, Fenster:=f)
                                Assert.Equal(fall.Item2, Bediener.Text(f, "txtBemerkung1"))
                                Assert.Equal(Color.Red, Bediener.Feld(Of TextBox)(f, "txtBemerkung1").ForeColor)
                                ' A rejected barcode must clear what the valid one filled in: an
                                ' empty name and instance 0, not 4711.
                                Assert.Equal("", Bediener.Text(f, "txtName1"))
                                Assert.Equal("0", Bediener.Text(f, "txtInstanzNr1"))
                            Next
                            ' None of these rejections raises a message box; the verdict appears
                            ' only in the remark.
                            Assert.Empty(b.Meldungen)
                        End Sub)
    End Sub

    <Fact>
    Public Sub TlvTicketNimmtDieFelderAusDenUntertags()
        Dim u As New Umgebung
        Bediener.Ablauf(Sub(b)
                            ' A TLV ticket priced at 990 cents shows 9,90 EUR.
                            Dim f = u.Pruefen(b, Barcode(New Ticket With {.Tlv = True, .Preis = 990}))
                            Assert.Equal("Ticket authorisiert", Bediener.Text(f, "txtBemerkung1"))
                            Assert.Equal("9,90 EUR", Bediener.Text(f, "txtPreis1"))
                            Assert.Equal("Typ: 3 Anz.: 2", Bediener.Text(f, "txtMitnahme11"))
                            Assert.Equal("Mustermann Max", Bediener.Text(f, "txtName1"))
                            Assert.Equal(#7/14/1985#.ToString, Bediener.Text(f, "txtGebdat1"))
                            Assert.Equal("weiblich", Bediener.Text(f, "txtGeschlecht1"))
                            Assert.Equal("A_12..3", Bediener.Text(f, "txtKontrollMedium1"))
                            ' The zone list uses the same comma form, 1000,2000, that
                            ' TAG_DC_Verarbeiten gives as Raumnummer in Module2Tests.
                            Assert.Equal("01-57/1000,2000", Bediener.Text(f, "txtStartOrtID1"))
                            Assert.Equal("123456", Bediener.Text(f, "txtSAMId1"))
                        End Sub)
    End Sub

    <Fact>
    Public Sub SubCaMitUnsigniertemKopfZertifiziertAuch()
        Dim u As New Umgebung
        Bediener.Ablauf(Sub(b)
                            Dim f = u.Pruefen(b, Barcode(New Ticket, SubKeyB, CarB))
                            Assert.Equal("Ticket authorisiert", Bediener.Text(f, "txtBemerkung1"))
                            ' This CHR differs from the default barcode's in one digit, 12 instead
                            ' of 11, so the value shown comes from the CarB sub-CA certificate.
                            Assert.Equal("4445564456120406", Bediener.Text(f, "txtCHR_Org1"))
                        End Sub)
    End Sub

    <Fact>
    Public Sub AbgelaufenesRootZertifikatLaesstKeinTicketDurch()
        ' The root certificate of this environment expired yesterday.
        Dim u As New Umgebung(RootAblauf:=Date.Today.AddDays(-1))
        Bediener.Ablauf(Sub(b)
                            Dim f = u.Pruefen(b, Barcode(New Ticket))
                            ' Exactly one message box opens, captioned Bar2Convert, and gives the
                            ' expiry date in Date.ToString form.
                            Assert.Equal("Bar2Convert: Root-Zertifikat ist am " & Date.Today.AddDays(-1).ToString & " abgelaufen!!", b.Meldungen.Single())
                            Assert.Equal(Color.Red, Bediener.Feld(Of TextBox)(f, "txtBemerkung1").ForeColor)
                            ' No ticket data is shown after the root check fails.
                            Assert.Equal("", Bediener.Text(f, "txtName1"))
                        End Sub)
    End Sub
End Class
