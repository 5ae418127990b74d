''' <summary>
''' A certificate folder (root, sub-CA A signed by the root, sub-CA B plain) and a log folder of
''' their own, named in settings.xml in the program folder.
''' </summary>
Public Class Umgebung

    Public ReadOnly Ordner As String = Path.Combine(Path.GetTempPath(), "valrolix-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Zert As String = Ordner & "/ka/"
    Public ReadOnly Prot As String = Ordner & "/logs/"
    Public Shared ReadOnly SettingsDatei As String = Path.Combine(Application.StartupPath, "settings.xml")

    Public Sub New(Optional Kontrollnachweis As Boolean = False, Optional RootAblauf As Date = Nothing)
        Directory.CreateDirectory(Zert)
        Directory.CreateDirectory(Prot)
        SchreibeRoot(Zert, If(RootAblauf = Nothing, Date.Today.AddYears(10), RootAblauf))
        SchreibeSubCaSigniert(Zert, "CA-A-iso9796.cv", CarA, SubKeyA)
        SchreibeSubCaPlain(Zert, "CA-B-iso9796.cv", CarB, SubKeyB)
        File.WriteAllText(SettingsDatei,
            "<?xml version=""1.0"" encoding=""UTF-8""?><SETTINGS>" &
            "<VerzZert>" & Zert & "</VerzZert><VerzProt>" & Prot & "</VerzProt>" &
            "<OrtTyp>Haltestelle_200</OrtTyp><OrtNummer>1000</OrtNummer><OrtOrgID>57</OrtOrgID>" &
            "<TermTyp>Kontrollterminal-mobil_3</TermTyp><TermNr>815</TermNr><TermOrgID>57</TermOrgID>" &
            "<TransOrgID>57</TransOrgID><TransRolle>KVP_1</TransRolle><TransLfdNr>7</TransLfdNr>" &
            "<Kontrollnachweis>" & Kontrollnachweis.ToString() & "</Kontrollnachweis></SETTINGS>")
    End Sub

    ''' <summary>Writes a scan file and returns its path.</summary>
    Public Function Scan(Daten() As Byte) As String
        Dim datei = Ordner & "/scan" & Directory.GetFiles(Ordner).Length & ".dat"
        File.WriteAllBytes(datei, Daten)
        Return datei
    End Function

    ''' <summary>
    ''' Shows a new main window (or Fenster, one already open), ticks the log boxes that Log names
    ''' ("bin", "hex"), checks the scan file as btnOpen and Check do, and returns the window.
    ''' </summary>
    Public Function Pruefen(b As Bediener, Daten() As Byte, Optional Log As String = "", Optional Fenster As frmMain = Nothing) As frmMain
        Dim f = If(Fenster, New frmMain)
        f.Show()
        Bediener.Feld(Of CheckBox)(f, "chkBinLog").Checked = Log.Contains("bin")
        Bediener.Feld(Of CheckBox)(f, "chkHexLog").Checked = Log.Contains("hex")
        Bediener.Feld(Of TextBox)(f, "txtDateiname").Text = Scan(Daten)
        Bediener.Feld(Of Button)(f, "btnCheck").Enabled = True
        Bediener.Feld(Of Button)(f, "btnCheck").PerformClick()
        Return f
    End Function
End Class
