Imports System.Xml

''' <summary>The program's start, its main window, its menus and the Info dialog.</summary>
Public Class StartTests

    ''' <summary>Runs the program's own entry point, which returns when the main window closes.</summary>
    Private Shared Sub ProgrammStarten()
        ' Passes one empty string array as the entry point's argument list, so the program starts
        ' with no command-line arguments and this call blocks until it finishes.
        GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
    End Sub

    <Fact>
    Public Sub StartOhneSettingsOeffnetEinstellungUndDannEinenLeerenTab()
        ' With no settings file, the start takes its first-run path and writes default settings
        ' before showing the Einstellung dialog.
        File.Delete(Umgebung.SettingsDatei)
        ' Handlers are registered before ProgrammStarten, because that call does not return while
        ' the program's windows are open.
        Bediener.Ablauf(Sub(b)
                            b.Bei("Einstellung", Sub(d)
                                                     Dim xml As New XmlDocument
                                                     ' Reads the file while the dialog is still open,
                                                     ' which shows that the defaults are written before
                                                     ' the dialog appears.
                                                     xml.Load(Umgebung.SettingsDatei)
                                                     Assert.Equal(Application.StartupPath & "\ka_zertifikate\", xml.SelectSingleNode("/SETTINGS/VerzZert").InnerText)
                                                     Assert.Equal("1", xml.SelectSingleNode("/SETTINGS/TransLfdNr").InnerText)
                                                     Assert.Equal("False", xml.SelectSingleNode("/SETTINGS/Kontrollnachweis").InnerText)
                                                     ' The log folder is checked in the dialog's text
                                                     ' box, while the other defaults are checked in the
                                                     ' file.
                                                     Assert.Equal(Application.StartupPath & "\logs\", Bediener.Feld(Of TextBox)(d, "txtVerzProt").Text)
                                                     ' Closing the dialog lets the start go on to the
                                                     ' main window.
                                                     Bediener.Feld(Of Button)(d, "btnReturn").PerformClick()
                                                 End Sub)
                            b.Bei("VDVStatber", Sub(m)
                                                    Dim tabs = Bediener.Feld(Of TabControl)(m, "TabControl")
                                                    ' Single fails unless there is exactly one tab.
                                                    Assert.Equal("Ticket", tabs.TabPages.Cast(Of TabPage)().Single().Text)
                                                    Assert.Equal("", Bediener.Feld(Of TextBox)(m, "txtInstanzNr1").Text)
                                                    Assert.False(Bediener.Feld(Of Button)(m, "btnCheck").Enabled)
                                                    Dim datei = Bediener.Menue(m, "DateiToolStripMenuItem")
                                                    ' Assert.Equal compares the two sequences in order,
                                                    ' so the menu order is part of the check.
                                                    Assert.Equal({"Einstellung", "Scanner", "Beenden"}, datei.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
                                                    Bediener.Menue(m, "BeendenToolStripMenuItem").PerformClick()
                                                End Sub)
                            ' This is the only message expected, and it must start with the
                            ' program's name.
                            ProgrammStarten()
                            ' The default certificate folder does not exist yet.
                            Assert.StartsWith("Bar2Convert: ", b.Meldungen.Single())
                        End Sub)
        ' The default settings file stays on disk after the program exits.
        Assert.True(File.Exists(Umgebung.SettingsDatei))
    End Sub

    <Fact>
    Public Sub BeendenKnopfSchliesstDasHauptfenster()
        ' The prepared settings and certificate folder let the start go straight to the main
        ' window with no messages.
        Dim u As New Umgebung
        Bediener.Ablauf(Sub(b)
                            b.Bei("VDVStatber", Sub(m) Bediener.Feld(Of Button)(m, "btnQuit").PerformClick())
                            ProgrammStarten()
                            Assert.Empty(b.Meldungen)
                        End Sub)
    End Sub

    <Fact>
    Public Sub InfoZeigtDieVersionDesProgramms()
        Dim u As New Umgebung
        Bediener.Ablauf(Sub(b)
                            ' Creating the form directly skips the entry point, so Show returns at
                            ' once.
                            Dim f As New frmMain
                            f.Show()
                            Dim version As String = Nothing
                            b.Bei("Info", Sub(d)
                                              version = Bediener.Feld(Of Label)(d, "lblVersion").Text
                                              Bediener.Feld(Of Button)(d, "btnOK").PerformClick()
                                          End Sub)
                            Bediener.Menue(f, "InfoToolStripMenuItem").PerformClick()
                            ' The expected label text is "Version " followed by the assembly's
                            ' version number.
                            Assert.Equal("Version " & GetType(frmMain).Assembly.GetName().Version.ToString, version)
                        End Sub)
    End Sub
End Class
