<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.tabOrtID = New System.Windows.Forms.TabPage()
        Me.cbxOrtTyp = New System.Windows.Forms.ComboBox()
        Me.txtOrtOrgID = New System.Windows.Forms.TextBox()
        Me.txtOrtNummer = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tabTerminalID = New System.Windows.Forms.TabPage()
        Me.cbxTermTyp = New System.Windows.Forms.ComboBox()
        Me.txtTermOrgId = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTermNr = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tabOperatorID = New System.Windows.Forms.TabPage()
        Me.cbxTransRolle = New System.Windows.Forms.ComboBox()
        Me.txtTransLfdNr = New System.Windows.Forms.TextBox()
        Me.txtTransOrgId = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.txtVerzZert = New System.Windows.Forms.TextBox()
        Me.txtVerzProt = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnReturn = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnVerzZert = New System.Windows.Forms.Button()
        Me.btnVerzProt = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkKontrollnachweis = New System.Windows.Forms.CheckBox()
        Me.TabControl.SuspendLayout()
        Me.tabOrtID.SuspendLayout()
        Me.tabTerminalID.SuspendLayout()
        Me.tabOperatorID.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 23)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ordner Zertifikate:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 58)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Ordner Protokolle:"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.tabOrtID)
        Me.TabControl.Controls.Add(Me.tabTerminalID)
        Me.TabControl.Controls.Add(Me.tabOperatorID)
        Me.TabControl.Location = New System.Drawing.Point(173, 96)
        Me.TabControl.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(379, 191)
        Me.TabControl.TabIndex = 2
        '
        'tabOrtID
        '
        Me.tabOrtID.Controls.Add(Me.cbxOrtTyp)
        Me.tabOrtID.Controls.Add(Me.txtOrtOrgID)
        Me.tabOrtID.Controls.Add(Me.txtOrtNummer)
        Me.tabOrtID.Controls.Add(Me.Label5)
        Me.tabOrtID.Controls.Add(Me.Label4)
        Me.tabOrtID.Controls.Add(Me.Label3)
        Me.tabOrtID.Location = New System.Drawing.Point(4, 25)
        Me.tabOrtID.Margin = New System.Windows.Forms.Padding(4)
        Me.tabOrtID.Name = "tabOrtID"
        Me.tabOrtID.Padding = New System.Windows.Forms.Padding(4)
        Me.tabOrtID.Size = New System.Drawing.Size(371, 162)
        Me.tabOrtID.TabIndex = 0
        Me.tabOrtID.Text = "Ort ID"
        Me.tabOrtID.UseVisualStyleBackColor = True
        '
        'cbxOrtTyp
        '
        Me.cbxOrtTyp.FormattingEnabled = True
        Me.cbxOrtTyp.Items.AddRange(New Object() {"Area-List_202", "Bahnhof_2", "Bushaltestelle_0", "Fahrzeug_203", "Haltestelle_200", "Linie_205", "Tarifgebiet_210", "Tarifpunkt_211", "Teilzone_207", "Touch-Point_204", "Tram-Haltestelle_3", "U-Bahn-Station_1", "Verkaufsstelle_11", "Wabe_209", "Zone_16"})
        Me.cbxOrtTyp.Location = New System.Drawing.Point(132, 18)
        Me.cbxOrtTyp.Margin = New System.Windows.Forms.Padding(4)
        Me.cbxOrtTyp.Name = "cbxOrtTyp"
        Me.cbxOrtTyp.Size = New System.Drawing.Size(160, 24)
        Me.cbxOrtTyp.Sorted = True
        Me.cbxOrtTyp.TabIndex = 9
        '
        'txtOrtOrgID
        '
        Me.txtOrtOrgID.Location = New System.Drawing.Point(132, 96)
        Me.txtOrtOrgID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOrtOrgID.Name = "txtOrtOrgID"
        Me.txtOrtOrgID.Size = New System.Drawing.Size(160, 22)
        Me.txtOrtOrgID.TabIndex = 8
        '
        'txtOrtNummer
        '
        Me.txtOrtNummer.Location = New System.Drawing.Point(132, 54)
        Me.txtOrtNummer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOrtNummer.Name = "txtOrtNummer"
        Me.txtOrtNummer.Size = New System.Drawing.Size(160, 22)
        Me.txtOrtNummer.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 96)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 17)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Ort OrgID:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 54)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Ort Nummer:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 18)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Ort Typ:"
        '
        'tabTerminalID
        '
        Me.tabTerminalID.Controls.Add(Me.cbxTermTyp)
        Me.tabTerminalID.Controls.Add(Me.txtTermOrgId)
        Me.tabTerminalID.Controls.Add(Me.Label8)
        Me.tabTerminalID.Controls.Add(Me.txtTermNr)
        Me.tabTerminalID.Controls.Add(Me.Label7)
        Me.tabTerminalID.Controls.Add(Me.Label6)
        Me.tabTerminalID.Location = New System.Drawing.Point(4, 25)
        Me.tabTerminalID.Margin = New System.Windows.Forms.Padding(4)
        Me.tabTerminalID.Name = "tabTerminalID"
        Me.tabTerminalID.Padding = New System.Windows.Forms.Padding(4)
        Me.tabTerminalID.Size = New System.Drawing.Size(371, 162)
        Me.tabTerminalID.TabIndex = 1
        Me.tabTerminalID.Text = "Terminal ID"
        Me.tabTerminalID.UseVisualStyleBackColor = True
        '
        'cbxTermTyp
        '
        Me.cbxTermTyp.FormattingEnabled = True
        Me.cbxTermTyp.Items.AddRange(New Object() {"CICO/BIBO_1", "Einstiegskontrollgerät_6", "Fahrerterminal_15", "Kontrollterminal-mobil_3", "Kontrollterminal-personalbed_19", "Unbestimmt_0", "Verkaufsautomat_2", "Vertriebsterminal_14"})
        Me.cbxTermTyp.Location = New System.Drawing.Point(132, 16)
        Me.cbxTermTyp.Margin = New System.Windows.Forms.Padding(4)
        Me.cbxTermTyp.Name = "cbxTermTyp"
        Me.cbxTermTyp.Size = New System.Drawing.Size(160, 24)
        Me.cbxTermTyp.Sorted = True
        Me.cbxTermTyp.TabIndex = 12
        '
        'txtTermOrgId
        '
        Me.txtTermOrgId.Location = New System.Drawing.Point(132, 94)
        Me.txtTermOrgId.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTermOrgId.Name = "txtTermOrgId"
        Me.txtTermOrgId.Size = New System.Drawing.Size(160, 22)
        Me.txtTermOrgId.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 98)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 17)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Term.OrgtID:"
        '
        'txtTermNr
        '
        Me.txtTermNr.Location = New System.Drawing.Point(132, 52)
        Me.txtTermNr.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTermNr.Name = "txtTermNr"
        Me.txtTermNr.Size = New System.Drawing.Size(160, 22)
        Me.txtTermNr.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 59)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 17)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Term.Nummer::"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 20)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 17)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Term.Typ:"
        '
        'tabOperatorID
        '
        Me.tabOperatorID.Controls.Add(Me.chkKontrollnachweis)
        Me.tabOperatorID.Controls.Add(Me.cbxTransRolle)
        Me.tabOperatorID.Controls.Add(Me.txtTransLfdNr)
        Me.tabOperatorID.Controls.Add(Me.txtTransOrgId)
        Me.tabOperatorID.Controls.Add(Me.Label11)
        Me.tabOperatorID.Controls.Add(Me.Label10)
        Me.tabOperatorID.Controls.Add(Me.Label9)
        Me.tabOperatorID.Location = New System.Drawing.Point(4, 25)
        Me.tabOperatorID.Margin = New System.Windows.Forms.Padding(4)
        Me.tabOperatorID.Name = "tabOperatorID"
        Me.tabOperatorID.Padding = New System.Windows.Forms.Padding(4)
        Me.tabOperatorID.Size = New System.Drawing.Size(371, 162)
        Me.tabOperatorID.TabIndex = 2
        Me.tabOperatorID.Text = "Transaktions ID"
        Me.tabOperatorID.UseVisualStyleBackColor = True
        '
        'cbxTransRolle
        '
        Me.cbxTransRolle.FormattingEnabled = True
        Me.cbxTransRolle.Items.AddRange(New Object() {"AH_4", "ALISE_31", "DL_2", "Keine Angabe_0", "KOSE_5", "KVP_1", "PV_3", "Vermittlungsstelle_254"})
        Me.cbxTransRolle.Location = New System.Drawing.Point(97, 57)
        Me.cbxTransRolle.Margin = New System.Windows.Forms.Padding(4)
        Me.cbxTransRolle.Name = "cbxTransRolle"
        Me.cbxTransRolle.Size = New System.Drawing.Size(160, 24)
        Me.cbxTransRolle.Sorted = True
        Me.cbxTransRolle.TabIndex = 15
        '
        'txtTransLfdNr
        '
        Me.txtTransLfdNr.Location = New System.Drawing.Point(97, 100)
        Me.txtTransLfdNr.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTransLfdNr.Name = "txtTransLfdNr"
        Me.txtTransLfdNr.Size = New System.Drawing.Size(160, 22)
        Me.txtTransLfdNr.TabIndex = 14
        Me.ToolTip.SetToolTip(Me.txtTransLfdNr, "Transaktionszähler für Kontrollnachweis")
        '
        'txtTransOrgId
        '
        Me.txtTransOrgId.Location = New System.Drawing.Point(97, 14)
        Me.txtTransOrgId.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTransOrgId.Name = "txtTransOrgId"
        Me.txtTransOrgId.Size = New System.Drawing.Size(160, 22)
        Me.txtTransOrgId.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 103)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 17)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "lfdNr:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 60)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 17)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Rolle:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 17)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 17)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Org ID:"
        '
        'txtVerzZert
        '
        Me.txtVerzZert.Location = New System.Drawing.Point(173, 20)
        Me.txtVerzZert.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVerzZert.Name = "txtVerzZert"
        Me.txtVerzZert.Size = New System.Drawing.Size(324, 22)
        Me.txtVerzZert.TabIndex = 3
        Me.txtVerzZert.Text = My.MySettings.Default.KeyPfad
        '
        'txtVerzProt
        '
        Me.txtVerzProt.Location = New System.Drawing.Point(173, 54)
        Me.txtVerzProt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVerzProt.Name = "txtVerzProt"
        Me.txtVerzProt.Size = New System.Drawing.Size(324, 22)
        Me.txtVerzProt.TabIndex = 4
        Me.txtVerzProt.Text = My.MySettings.Default.LogPfad
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(85, 305)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 39)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Abbrechen"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnReturn
        '
        Me.btnReturn.Location = New System.Drawing.Point(440, 305)
        Me.btnReturn.Margin = New System.Windows.Forms.Padding(4)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(112, 39)
        Me.btnReturn.TabIndex = 6
        Me.btnReturn.Text = "&Zurück"
        Me.btnReturn.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(255, 305)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(112, 39)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "&Speichern"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'ErrorProvider
        '
        Me.ErrorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.AlwaysBlink
        Me.ErrorProvider.ContainerControl = Me
        '
        'btnVerzZert
        '
        Me.btnVerzZert.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerzZert.Location = New System.Drawing.Point(502, 14)
        Me.btnVerzZert.Name = "btnVerzZert"
        Me.btnVerzZert.Size = New System.Drawing.Size(40, 30)
        Me.btnVerzZert.TabIndex = 10
        Me.btnVerzZert.Text = "..."
        Me.btnVerzZert.UseVisualStyleBackColor = True
        '
        'btnVerzProt
        '
        Me.btnVerzProt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerzProt.Location = New System.Drawing.Point(502, 48)
        Me.btnVerzProt.Name = "btnVerzProt"
        Me.btnVerzProt.Size = New System.Drawing.Size(40, 30)
        Me.btnVerzProt.TabIndex = 11
        Me.btnVerzProt.Text = "..."
        Me.btnVerzProt.UseVisualStyleBackColor = True
        '
        'chkKontrollnachweis
        '
        Me.chkKontrollnachweis.AutoSize = True
        Me.chkKontrollnachweis.Location = New System.Drawing.Point(97, 134)
        Me.chkKontrollnachweis.Name = "chkKontrollnachweis"
        Me.chkKontrollnachweis.Size = New System.Drawing.Size(202, 21)
        Me.chkKontrollnachweis.TabIndex = 16
        Me.chkKontrollnachweis.Text = "Kontrollnachweise erstellen"
        Me.chkKontrollnachweis.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(615, 374)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnVerzProt)
        Me.Controls.Add(Me.btnVerzZert)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnReturn)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txtVerzProt)
        Me.Controls.Add(Me.txtVerzZert)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmSettings"
        Me.Text = "Einstellung"
        Me.TabControl.ResumeLayout(False)
        Me.tabOrtID.ResumeLayout(False)
        Me.tabOrtID.PerformLayout()
        Me.tabTerminalID.ResumeLayout(False)
        Me.tabTerminalID.PerformLayout()
        Me.tabOperatorID.ResumeLayout(False)
        Me.tabOperatorID.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents tabOrtID As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tabTerminalID As System.Windows.Forms.TabPage
    Friend WithEvents cbxOrtTyp As System.Windows.Forms.ComboBox
    Friend WithEvents txtOrtOrgID As System.Windows.Forms.TextBox
    Friend WithEvents txtOrtNummer As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxTermTyp As System.Windows.Forms.ComboBox
    Friend WithEvents txtTermOrgId As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTermNr As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tabOperatorID As System.Windows.Forms.TabPage
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtVerzZert As System.Windows.Forms.TextBox
    Friend WithEvents txtVerzProt As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnReturn As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cbxTransRolle As System.Windows.Forms.ComboBox
    Friend WithEvents txtTransLfdNr As System.Windows.Forms.TextBox
    Friend WithEvents txtTransOrgId As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnVerzProt As System.Windows.Forms.Button
    Friend WithEvents btnVerzZert As System.Windows.Forms.Button
    Friend WithEvents chkKontrollnachweis As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
