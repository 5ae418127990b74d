Imports System.Xml

''' <summary>The settings dialog, as "Datei" → "Einstellung" opens it.</summary>
Public Class EinstellungTests

    ''' <summary>
    ''' Loads the settings file anew on each call, so it sees what the program wrote to disk. If the
    ''' element is missing under /SETTINGS, SelectSingleNode returns Nothing and the InnerText
    ''' access throws.
    ''' </summary>
    Private Shared Function Wert(Name As String) As String
        Dim xml As New XmlDocument
        xml.Load(Umgebung.SettingsDatei)
        Return xml.SelectSingleNode("/SETTINGS/" & Name).InnerText
    End Function

    ''' <summary>
    ''' Queues the step for the window titled Einstellung, then clicks the menu item that opens it.
    ''' The step runs Aktion on the dialog and then leaves it with btnReturn.
    ''' </summary>
    Private Shared Sub Einstellung(b As Bediener, f As Form, Aktion As Action(Of Form))
        b.Bei("Einstellung", Sub(d)
                                 Aktion(d)
                                 Bediener.Feld(Of Button)(d, "btnReturn").PerformClick()
                             End Sub)
        Bediener.Menue(f, "EinstellungToolStripMenuItem").PerformClick()
    End Sub

    <Fact>
    Public Sub GespeicherteWerteGeltenFuerDieNaechstePruefung()
        Dim neu As New Umgebung
        ' u is the environment being checked. neu only lends its certificate folder, which still
        ' holds the file deleted from u below.
        Dim u As New Umgebung
        ' Without this sub-CA file the CarB barcode cannot be verified, which the first check
        ' below expects.
        File.Delete(u.Zert & "CA-B-iso9796.cv")
        Bediener.Ablauf(Sub(b)
                            Dim f = u.Pruefen(b, Barcode(New Ticket, SubKeyB, CarB))
                            Assert.Equal("PublicKey nicht gefunden", Bediener.Feld(Of TextBox)(f, "txtBemerkung1").Text)
                            ' The dialog points the certificate folder at neu, changes three more
                            ' values and saves.
                            Einstellung(b, f, Sub(d)
                                                  Bediener.Feld(Of TextBox)(d, "txtVerzZert").Text = neu.Zert
                                                  Bediener.Feld(Of TextBox)(d, "txtTermNr").Text = "4711"
                                                  Bediener.Feld(Of ComboBox)(d, "cbxTransRolle").Text = "PV_3"
                                                  Bediener.Feld(Of CheckBox)(d, "chkKontrollnachweis").Checked = True
                                                  Bediener.Feld(Of Button)(d, "btnSave").PerformClick()
                                              End Sub)
                            ' Only btnSave raised a message box; leaving with btnReturn raised
                            ' none.
                            Assert.Equal({"Settings: Daten gespeichert"}, b.Meldungen)
                            ' This checks the barcode still loaded in f again, now against the
                            ' saved folder, in the same window without reopening it.
                            Bediener.Feld(Of Button)(f, "btnCheck").PerformClick()
                            Assert.Equal("Ticket authorisiert", Bediener.Feld(Of TextBox)(f, "txtBemerkung1").Text)
                        End Sub)
        ' Once the UI thread has ended, the file on disk holds the new values, and the check box
        ' is stored as the text True.
        Assert.Equal(neu.Zert, Wert("VerzZert"))
        Assert.Equal("4711", Wert("TermNr"))
        Assert.Equal("PV_3", Wert("TransRolle"))
        Assert.Equal("True", Wert("Kontrollnachweis"))
    End Sub

    <Fact>
    Public Sub FehlerhafteFelderWerdenRotMarkiertUndNichtGespeichert()
        Dim u As New Umgebung
        ' The file's text before the dialog opens, compared with the text after it closes.
        Dim vorher = File.ReadAllText(Umgebung.SettingsDatei)
        Bediener.Ablauf(Sub(b)
                            Dim f As New frmMain
                            f.Show()
                            Einstellung(b, f, Sub(d)
                                                  ' Five invalid entries follow: an empty path, a
                                                  ' number containing a letter, zero, 65536 (one past
                                                  ' 65535) and a type that is not in the list.
                                                  Bediener.Feld(Of TextBox)(d, "txtVerzProt").Text = ""
                                                  Bediener.Feld(Of TextBox)(d, "txtOrtNummer").Text = "12a"
                                                  Bediener.Feld(Of TextBox)(d, "txtOrtOrgID").Text = "0"
                                                  Bediener.Feld(Of TextBox)(d, "txtTermOrgId").Text = "65536"
                                                  Bediener.Feld(Of ComboBox)(d, "cbxTermTyp").Text = "Drehkreuz_7"
                                                  Bediener.Feld(Of Button)(d, "btnSave").PerformClick()
                                                  ' These assertions run inside the step on the UI
                                                  ' thread. If one fails, Bediener records the
                                                  ' exception and closes every window, and Ablauf then
                                                  ' throws it.
                                                  For Each feld In {"txtVerzProt", "txtOrtNummer", "txtOrtOrgID", "txtTermOrgId", "cbxTermTyp"}
                                                      Assert.Equal(Color.Red, Bediener.Feld(Of Control)(d, feld).BackColor)
                                                  Next
                                                  ' Fields left untouched must stay white, so the
                                                  ' marking applies to each field on its own.
                                                  For Each feld In {"txtVerzZert", "txtTermNr", "txtTransOrgId", "cbxOrtTyp", "cbxTransRolle"}
                                                      Assert.Equal(Color.White, Bediener.Feld(Of Control)(d, feld).BackColor)
                                                  Next
                                              End Sub)
                            ' The only message box is the check's summary, and no Daten
                            ' gespeichert follows, which matches the unchanged file.
                            Assert.Equal({"Prüfung: Fehler in den rot markierten Feldern"}, b.Meldungen)
                        End Sub)
        Assert.Equal(vorher, File.ReadAllText(Umgebung.SettingsDatei))
    End Sub

    <Fact>
    Public Sub AbbrechenHoltDieGespeichertenWerteZurueck()
        Dim u As New Umgebung
        Bediener.Ablauf(Sub(b)
                            Dim f As New frmMain
                            f.Show()
                            Einstellung(b, f, Sub(d)
                                                  Bediener.Feld(Of TextBox)(d, "txtTermNr").Text = "99"
                                                  Bediener.Feld(Of ComboBox)(d, "cbxOrtTyp").Text = "Zone_16"
                                                  ' Cancel has to put the stored values back into the
                                                  ' open dialog; the step clicks btnReturn only after
                                                  ' these reads.
                                                  Bediener.Feld(Of Button)(d, "btnCancel").PerformClick()
                                                  ' 815 and Haltestelle_200 are the values held in the
                                                  ' settings file, as the final Wert check confirms
                                                  ' for TermNr.
                                                  Assert.Equal("815", Bediener.Feld(Of TextBox)(d, "txtTermNr").Text)
                                                  Assert.Equal("Haltestelle_200", Bediener.Feld(Of ComboBox)(d, "cbxOrtTyp").Text)
                                              End Sub)
                            ' Cancel raises no message box.
                            Assert.Empty(b.Meldungen)
                        End Sub)
        ' The typed 99 never reached the disk.
        Assert.Equal("815", Wert("TermNr"))
    End Sub
End Class
