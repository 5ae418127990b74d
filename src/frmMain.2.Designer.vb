Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDateiname = New System.Windows.Forms.TextBox()
        Me.opnDialog = New System.Windows.Forms.OpenFileDialog()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.btnQuit = New System.Windows.Forms.Button()
        Me.txtBemerkung1 = New System.Windows.Forms.TextBox()
        Me.chkHexLog = New System.Windows.Forms.CheckBox()
        Me.chkBinLog = New System.Windows.Forms.CheckBox()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.chkAscii = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinstellungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScannerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtName1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtVersion1 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtCHR_Org1 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtTerminalID1 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtMitnahme21 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtMitnahme11 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtZielort1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtSAMId1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSamSeqNr1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtGebdat1 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtGeschlecht1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPreis1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtKontrollMedium1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtErstellungsdatum1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtStartOrtID1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtGueltigBis1 = New System.Windows.Forms.TextBox()
        Me.txtGueltiAb1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtProdId1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPvID1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtInstanzNr1 = New System.Windows.Forms.TextBox()
        Me.txtOrgId1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtName2 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtVersion2 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtCHR_Org2 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtBemerkung2 = New System.Windows.Forms.TextBox()
        Me.txtTerminalID2 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtMitnahme22 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtMitnahme12 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtZielort2 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtSAMId2 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtSamSeqNr2 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtGebdat2 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtGeschlecht2 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtPreis2 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtKontrollMedium2 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TxtErstellungsdatum2 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtStartOrtID2 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtGueltigBis2 = New System.Windows.Forms.TextBox()
        Me.txtGueltiAb2 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtProdId2 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtPvID2 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtInstanzNr2 = New System.Windows.Forms.TextBox()
        Me.txtOrgId2 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtName3 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtVersion3 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtCHR_Org3 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtBemerkung3 = New System.Windows.Forms.TextBox()
        Me.txtTerminalID3 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtMitnahme23 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtMitnahme13 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtZielort3 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtSAMId3 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtSamSeqNr3 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtGebdat3 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtGeschlecht3 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtPreis3 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtKontrollMedium3 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.TxtErstellungsdatum3 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtStartOrtID3 = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtGueltigBis3 = New System.Windows.Forms.TextBox()
        Me.txtGueltiAb3 = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtProdId3 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtPvID3 = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtInstanzNr3 = New System.Windows.Forms.TextBox()
        Me.txtOrgId3 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtName4 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtVersion4 = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtCHR_Org4 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtBemerkung4 = New System.Windows.Forms.TextBox()
        Me.txtTerminalID4 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtMitnahme24 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtMitnahme14 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtZielort4 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txtSAMId4 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtSamSeqNr4 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtGebdat4 = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtGeschlecht4 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.txtPreis4 = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtKontrollMedium4 = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.TxtErstellungsdatum4 = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtStartOrtID4 = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.txtGueltigBis4 = New System.Windows.Forms.TextBox()
        Me.txtGueltiAb4 = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.txtProdId4 = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.txtPvID4 = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.txtInstanzNr4 = New System.Windows.Forms.TextBox()
        Me.txtOrgId4 = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtName5 = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txtVersion5 = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txtCHR_Org5 = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.txtBemerkung5 = New System.Windows.Forms.TextBox()
        Me.txtTerminalID5 = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.txtMitnahme25 = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txtMitnahme15 = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtZielort5 = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.txtSAMId5 = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.txtSamSeqNr5 = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.txtGebdat5 = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.txtGeschlecht5 = New System.Windows.Forms.TextBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.txtPreis5 = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.txtKontrollMedium5 = New System.Windows.Forms.TextBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.TxtErstellungsdatum5 = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.txtStartOrtID5 = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.txtGueltigBis5 = New System.Windows.Forms.TextBox()
        Me.txtGueltiAb5 = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.txtProdId5 = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.txtPvID5 = New System.Windows.Forms.TextBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.txtInstanzNr5 = New System.Windows.Forms.TextBox()
        Me.txtOrgId5 = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 29)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Scan-Datei:"
        '
        'txtDateiname
        '
        Me.txtDateiname.Location = New System.Drawing.Point(142, 31)
        Me.txtDateiname.Name = "txtDateiname"
        Me.txtDateiname.Size = New System.Drawing.Size(365, 27)
        Me.txtDateiname.TabIndex = 1
        '
        'opnDialog
        '
        Me.opnDialog.FileName = "OpenFileDialog1"
        '
        'btnCheck
        '
        Me.btnCheck.Enabled = False
        Me.btnCheck.Location = New System.Drawing.Point(52, 628)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(108, 34)
        Me.btnCheck.TabIndex = 4
        Me.btnCheck.Text = "&Check"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'btnQuit
        '
        Me.btnQuit.Location = New System.Drawing.Point(478, 628)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(108, 34)
        Me.btnQuit.TabIndex = 5
        Me.btnQuit.Text = "&Beenden"
        Me.btnQuit.UseVisualStyleBackColor = True
        '
        'txtBemerkung1
        '
        Me.txtBemerkung1.BackColor = System.Drawing.SystemColors.Window
        Me.txtBemerkung1.Enabled = False
        Me.txtBemerkung1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBemerkung1.Location = New System.Drawing.Point(164, 423)
        Me.txtBemerkung1.Name = "txtBemerkung1"
        Me.txtBemerkung1.Size = New System.Drawing.Size(289, 28)
        Me.txtBemerkung1.TabIndex = 6
        Me.txtBemerkung1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkHexLog
        '
        Me.chkHexLog.AutoSize = True
        Me.chkHexLog.Location = New System.Drawing.Point(34, 80)
        Me.chkHexLog.Name = "chkHexLog"
        Me.chkHexLog.Size = New System.Drawing.Size(97, 24)
        Me.chkHexLog.TabIndex = 7
        Me.chkHexLog.Text = "Text-Log"
        Me.ToolTip.SetToolTip(Me.chkHexLog, "Logdatei in ASCII-HEX")
        Me.chkHexLog.UseVisualStyleBackColor = True
        '
        'chkBinLog
        '
        Me.chkBinLog.AutoSize = True
        Me.chkBinLog.Location = New System.Drawing.Point(138, 80)
        Me.chkBinLog.Name = "chkBinLog"
        Me.chkBinLog.Size = New System.Drawing.Size(90, 24)
        Me.chkBinLog.TabIndex = 8
        Me.chkBinLog.Text = "Bin-Log"
        Me.ToolTip.SetToolTip(Me.chkBinLog, "binäre Ticketdaten")
        Me.chkBinLog.UseVisualStyleBackColor = True
        '
        'txtBarcode
        '
        Me.txtBarcode.Location = New System.Drawing.Point(403, 78)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(100, 27)
        Me.txtBarcode.TabIndex = 9
        Me.txtBarcode.Visible = False
        '
        'chkAscii
        '
        Me.chkAscii.AutoSize = True
        Me.chkAscii.Location = New System.Drawing.Point(232, 80)
        Me.chkAscii.Name = "chkAscii"
        Me.chkAscii.Size = New System.Drawing.Size(139, 24)
        Me.chkAscii.TabIndex = 10
        Me.chkAscii.Text = "ASCII-Eingabe"
        Me.ToolTip.SetToolTip(Me.chkAscii, "Daten ASCII-HEX ")
        Me.chkAscii.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(656, 28)
        Me.MenuStrip1.TabIndex = 11
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EinstellungToolStripMenuItem, Me.ScannerToolStripMenuItem, Me.BeendenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(57, 24)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'EinstellungToolStripMenuItem
        '
        Me.EinstellungToolStripMenuItem.Name = "EinstellungToolStripMenuItem"
        Me.EinstellungToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.EinstellungToolStripMenuItem.Text = "Einstellung"
        '
        'ScannerToolStripMenuItem
        '
        Me.ScannerToolStripMenuItem.Name = "ScannerToolStripMenuItem"
        Me.ScannerToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.ScannerToolStripMenuItem.Text = "Scanner"
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InfoToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(28, 24)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(110, 26)
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'btnOpen
        '
        Me.btnOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpen.Location = New System.Drawing.Point(511, 31)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(33, 27)
        Me.btnOpen.TabIndex = 12
        Me.btnOpen.Text = "..."
        Me.ToolTip.SetToolTip(Me.btnOpen, "Datei öffnen")
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Controls.Add(Me.TabPage5)
        Me.TabControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl.Location = New System.Drawing.Point(30, 110)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(596, 512)
        Me.TabControl.TabIndex = 50
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(588, 479)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Ticket"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtName1)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.txtVersion1)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtCHR_Org1)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.txtBemerkung1)
        Me.GroupBox1.Controls.Add(Me.txtTerminalID1)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.txtMitnahme21)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtMitnahme11)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtZielort1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtSAMId1)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtSamSeqNr1)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtGebdat1)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtGeschlecht1)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtPreis1)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtKontrollMedium1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TxtErstellungsdatum1)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtStartOrtID1)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtGueltigBis1)
        Me.GroupBox1.Controls.Add(Me.txtGueltiAb1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtProdId1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtPvID1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtInstanzNr1)
        Me.GroupBox1.Controls.Add(Me.txtOrgId1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(582, 470)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ticketdaten"
        '
        'txtName1
        '
        Me.txtName1.Location = New System.Drawing.Point(109, 190)
        Me.txtName1.Name = "txtName1"
        Me.txtName1.Size = New System.Drawing.Size(431, 27)
        Me.txtName1.TabIndex = 43
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(7, 194)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(58, 20)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "Name:"
        '
        'txtVersion1
        '
        Me.txtVersion1.Location = New System.Drawing.Point(379, 372)
        Me.txtVersion1.Name = "txtVersion1"
        Me.txtVersion1.Size = New System.Drawing.Size(161, 27)
        Me.txtVersion1.TabIndex = 41
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(274, 373)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 20)
        Me.Label21.TabIndex = 40
        Me.Label21.Text = "Version:"
        '
        'txtCHR_Org1
        '
        Me.txtCHR_Org1.Location = New System.Drawing.Point(112, 370)
        Me.txtCHR_Org1.Name = "txtCHR_Org1"
        Me.txtCHR_Org1.Size = New System.Drawing.Size(152, 27)
        Me.txtCHR_Org1.TabIndex = 39
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(7, 371)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(91, 20)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "CHR/CAR:"
        '
        'txtTerminalID1
        '
        Me.txtTerminalID1.Location = New System.Drawing.Point(378, 292)
        Me.txtTerminalID1.Name = "txtTerminalID1"
        Me.txtTerminalID1.Size = New System.Drawing.Size(164, 27)
        Me.txtTerminalID1.TabIndex = 35
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(274, 298)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(79, 20)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "Terminal:"
        '
        'txtMitnahme21
        '
        Me.txtMitnahme21.Location = New System.Drawing.Point(378, 154)
        Me.txtMitnahme21.Name = "txtMitnahme21"
        Me.txtMitnahme21.Size = New System.Drawing.Size(162, 27)
        Me.txtMitnahme21.TabIndex = 33
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(274, 160)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(101, 20)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "Mitnahme 2:"
        '
        'txtMitnahme11
        '
        Me.txtMitnahme11.Location = New System.Drawing.Point(110, 154)
        Me.txtMitnahme11.Name = "txtMitnahme11"
        Me.txtMitnahme11.Size = New System.Drawing.Size(155, 27)
        Me.txtMitnahme11.TabIndex = 31
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 160)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(101, 20)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "Mitnahme 1:"
        '
        'txtZielort1
        '
        Me.txtZielort1.Location = New System.Drawing.Point(378, 122)
        Me.txtZielort1.Name = "txtZielort1"
        Me.txtZielort1.Size = New System.Drawing.Size(162, 27)
        Me.txtZielort1.TabIndex = 29
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(273, 127)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 20)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Zielort:"
        '
        'txtSAMId1
        '
        Me.txtSAMId1.Location = New System.Drawing.Point(378, 336)
        Me.txtSAMId1.Name = "txtSAMId1"
        Me.txtSAMId1.Size = New System.Drawing.Size(162, 27)
        Me.txtSAMId1.TabIndex = 27
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(273, 339)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 20)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "SAM_ID"
        '
        'txtSamSeqNr1
        '
        Me.txtSamSeqNr1.Location = New System.Drawing.Point(109, 332)
        Me.txtSamSeqNr1.Name = "txtSamSeqNr1"
        Me.txtSamSeqNr1.Size = New System.Drawing.Size(155, 27)
        Me.txtSamSeqNr1.TabIndex = 25
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 335)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(106, 20)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "SAM_SeqNr:"
        '
        'txtGebdat1
        '
        Me.txtGebdat1.Location = New System.Drawing.Point(110, 261)
        Me.txtGebdat1.Name = "txtGebdat1"
        Me.txtGebdat1.Size = New System.Drawing.Size(154, 27)
        Me.txtGebdat1.TabIndex = 23
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 264)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(78, 20)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Geb-Dat:"
        '
        'txtGeschlecht1
        '
        Me.txtGeschlecht1.Location = New System.Drawing.Point(378, 228)
        Me.txtGeschlecht1.Name = "txtGeschlecht1"
        Me.txtGeschlecht1.Size = New System.Drawing.Size(162, 27)
        Me.txtGeschlecht1.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(271, 231)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(99, 20)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Geschlecht:"
        '
        'txtPreis1
        '
        Me.txtPreis1.Location = New System.Drawing.Point(378, 261)
        Me.txtPreis1.Name = "txtPreis1"
        Me.txtPreis1.Size = New System.Drawing.Size(162, 27)
        Me.txtPreis1.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(273, 268)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 20)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Preis:"
        '
        'txtKontrollMedium1
        '
        Me.txtKontrollMedium1.Location = New System.Drawing.Point(110, 227)
        Me.txtKontrollMedium1.Name = "txtKontrollMedium1"
        Me.txtKontrollMedium1.Size = New System.Drawing.Size(155, 27)
        Me.txtKontrollMedium1.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 234)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 20)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "K-Medium:"
        '
        'TxtErstellungsdatum1
        '
        Me.TxtErstellungsdatum1.Location = New System.Drawing.Point(109, 295)
        Me.TxtErstellungsdatum1.Name = "TxtErstellungsdatum1"
        Me.TxtErstellungsdatum1.Size = New System.Drawing.Size(155, 27)
        Me.TxtErstellungsdatum1.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 298)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 20)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Erst.Dat:"
        '
        'txtStartOrtID1
        '
        Me.txtStartOrtID1.Location = New System.Drawing.Point(109, 121)
        Me.txtStartOrtID1.Name = "txtStartOrtID1"
        Me.txtStartOrtID1.Size = New System.Drawing.Size(155, 27)
        Me.txtStartOrtID1.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 20)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Startort:"
        '
        'txtGueltigBis1
        '
        Me.txtGueltigBis1.Location = New System.Drawing.Point(378, 88)
        Me.txtGueltigBis1.Name = "txtGueltigBis1"
        Me.txtGueltigBis1.Size = New System.Drawing.Size(162, 27)
        Me.txtGueltigBis1.TabIndex = 11
        '
        'txtGueltiAb1
        '
        Me.txtGueltiAb1.Location = New System.Drawing.Point(109, 88)
        Me.txtGueltiAb1.Name = "txtGueltiAb1"
        Me.txtGueltiAb1.Size = New System.Drawing.Size(155, 27)
        Me.txtGueltiAb1.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(273, 91)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 20)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "GültigBis:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 20)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "GültigAb:"
        '
        'txtProdId1
        '
        Me.txtProdId1.Location = New System.Drawing.Point(109, 53)
        Me.txtProdId1.Name = "txtProdId1"
        Me.txtProdId1.Size = New System.Drawing.Size(155, 27)
        Me.txtProdId1.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 20)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "ProdId:"
        '
        'txtPvID1
        '
        Me.txtPvID1.Location = New System.Drawing.Point(109, 20)
        Me.txtPvID1.Name = "txtPvID1"
        Me.txtPvID1.Size = New System.Drawing.Size(60, 27)
        Me.txtPvID1.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "PV_OrgID:"
        '
        'txtInstanzNr1
        '
        Me.txtInstanzNr1.Location = New System.Drawing.Point(378, 50)
        Me.txtInstanzNr1.Name = "txtInstanzNr1"
        Me.txtInstanzNr1.Size = New System.Drawing.Size(162, 27)
        Me.txtInstanzNr1.TabIndex = 3
        '
        'txtOrgId1
        '
        Me.txtOrgId1.Location = New System.Drawing.Point(378, 17)
        Me.txtOrgId1.Name = "txtOrgId1"
        Me.txtOrgId1.Size = New System.Drawing.Size(60, 27)
        Me.txtOrgId1.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(273, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 20)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "InstanzNr:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(258, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "KVP_OrgID:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(588, 479)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtName2)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.txtVersion2)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.txtCHR_Org2)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.txtBemerkung2)
        Me.GroupBox2.Controls.Add(Me.txtTerminalID2)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.txtMitnahme22)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.txtMitnahme12)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.txtZielort2)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.txtSAMId2)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.txtSamSeqNr2)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.txtGebdat2)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.txtGeschlecht2)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.txtPreis2)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.txtKontrollMedium2)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.TxtErstellungsdatum2)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.txtStartOrtID2)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.txtGueltigBis2)
        Me.GroupBox2.Controls.Add(Me.txtGueltiAb2)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.txtProdId2)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.txtPvID2)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.txtInstanzNr2)
        Me.GroupBox2.Controls.Add(Me.txtOrgId2)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(582, 470)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ticketdaten"
        '
        'txtName2
        '
        Me.txtName2.Location = New System.Drawing.Point(109, 190)
        Me.txtName2.Name = "txtName2"
        Me.txtName2.Size = New System.Drawing.Size(431, 27)
        Me.txtName2.TabIndex = 43
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(7, 194)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(58, 20)
        Me.Label23.TabIndex = 42
        Me.Label23.Text = "Name:"
        '
        'txtVersion2
        '
        Me.txtVersion2.Location = New System.Drawing.Point(379, 372)
        Me.txtVersion2.Name = "txtVersion2"
        Me.txtVersion2.Size = New System.Drawing.Size(161, 27)
        Me.txtVersion2.TabIndex = 41
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(274, 373)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(71, 20)
        Me.Label24.TabIndex = 40
        Me.Label24.Text = "Version:"
        '
        'txtCHR_Org2
        '
        Me.txtCHR_Org2.Location = New System.Drawing.Point(112, 370)
        Me.txtCHR_Org2.Name = "txtCHR_Org2"
        Me.txtCHR_Org2.Size = New System.Drawing.Size(152, 27)
        Me.txtCHR_Org2.TabIndex = 39
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(7, 371)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(91, 20)
        Me.Label25.TabIndex = 38
        Me.Label25.Text = "CHR/CAR:"
        '
        'txtBemerkung2
        '
        Me.txtBemerkung2.Enabled = False
        Me.txtBemerkung2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBemerkung2.Location = New System.Drawing.Point(164, 423)
        Me.txtBemerkung2.Name = "txtBemerkung2"
        Me.txtBemerkung2.Size = New System.Drawing.Size(289, 28)
        Me.txtBemerkung2.TabIndex = 6
        Me.txtBemerkung2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTerminalID2
        '
        Me.txtTerminalID2.Location = New System.Drawing.Point(378, 292)
        Me.txtTerminalID2.Name = "txtTerminalID2"
        Me.txtTerminalID2.Size = New System.Drawing.Size(164, 27)
        Me.txtTerminalID2.TabIndex = 35
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(274, 298)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(79, 20)
        Me.Label26.TabIndex = 34
        Me.Label26.Text = "Terminal:"
        '
        'txtMitnahme22
        '
        Me.txtMitnahme22.Location = New System.Drawing.Point(378, 154)
        Me.txtMitnahme22.Name = "txtMitnahme22"
        Me.txtMitnahme22.Size = New System.Drawing.Size(162, 27)
        Me.txtMitnahme22.TabIndex = 33
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(274, 160)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(101, 20)
        Me.Label27.TabIndex = 32
        Me.Label27.Text = "Mitnahme 2:"
        '
        'txtMitnahme12
        '
        Me.txtMitnahme12.Location = New System.Drawing.Point(110, 154)
        Me.txtMitnahme12.Name = "txtMitnahme12"
        Me.txtMitnahme12.Size = New System.Drawing.Size(155, 27)
        Me.txtMitnahme12.TabIndex = 31
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 160)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(101, 20)
        Me.Label28.TabIndex = 30
        Me.Label28.Text = "Mitnahme 1:"
        '
        'txtZielort2
        '
        Me.txtZielort2.Location = New System.Drawing.Point(378, 122)
        Me.txtZielort2.Name = "txtZielort2"
        Me.txtZielort2.Size = New System.Drawing.Size(162, 27)
        Me.txtZielort2.TabIndex = 29
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(273, 127)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(60, 20)
        Me.Label29.TabIndex = 28
        Me.Label29.Text = "Zielort:"
        '
        'txtSAMId2
        '
        Me.txtSAMId2.Location = New System.Drawing.Point(378, 336)
        Me.txtSAMId2.Name = "txtSAMId2"
        Me.txtSAMId2.Size = New System.Drawing.Size(162, 27)
        Me.txtSAMId2.TabIndex = 27
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(273, 339)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(71, 20)
        Me.Label30.TabIndex = 26
        Me.Label30.Text = "SAM_ID"
        '
        'txtSamSeqNr2
        '
        Me.txtSamSeqNr2.Location = New System.Drawing.Point(109, 332)
        Me.txtSamSeqNr2.Name = "txtSamSeqNr2"
        Me.txtSamSeqNr2.Size = New System.Drawing.Size(155, 27)
        Me.txtSamSeqNr2.TabIndex = 25
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 335)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(106, 20)
        Me.Label31.TabIndex = 24
        Me.Label31.Text = "SAM_SeqNr:"
        '
        'txtGebdat2
        '
        Me.txtGebdat2.Location = New System.Drawing.Point(110, 261)
        Me.txtGebdat2.Name = "txtGebdat2"
        Me.txtGebdat2.Size = New System.Drawing.Size(154, 27)
        Me.txtGebdat2.TabIndex = 23
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(7, 264)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(78, 20)
        Me.Label32.TabIndex = 22
        Me.Label32.Text = "Geb-Dat:"
        '
        'txtGeschlecht2
        '
        Me.txtGeschlecht2.Location = New System.Drawing.Point(378, 228)
        Me.txtGeschlecht2.Name = "txtGeschlecht2"
        Me.txtGeschlecht2.Size = New System.Drawing.Size(162, 27)
        Me.txtGeschlecht2.TabIndex = 21
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(271, 231)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(99, 20)
        Me.Label33.TabIndex = 20
        Me.Label33.Text = "Geschlecht:"
        '
        'txtPreis2
        '
        Me.txtPreis2.Location = New System.Drawing.Point(378, 261)
        Me.txtPreis2.Name = "txtPreis2"
        Me.txtPreis2.Size = New System.Drawing.Size(162, 27)
        Me.txtPreis2.TabIndex = 19
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(273, 268)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(53, 20)
        Me.Label34.TabIndex = 18
        Me.Label34.Text = "Preis:"
        '
        'txtKontrollMedium2
        '
        Me.txtKontrollMedium2.Location = New System.Drawing.Point(110, 227)
        Me.txtKontrollMedium2.Name = "txtKontrollMedium2"
        Me.txtKontrollMedium2.Size = New System.Drawing.Size(155, 27)
        Me.txtKontrollMedium2.TabIndex = 17
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(7, 234)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(90, 20)
        Me.Label35.TabIndex = 16
        Me.Label35.Text = "K-Medium:"
        '
        'TxtErstellungsdatum2
        '
        Me.TxtErstellungsdatum2.Location = New System.Drawing.Point(109, 295)
        Me.TxtErstellungsdatum2.Name = "TxtErstellungsdatum2"
        Me.TxtErstellungsdatum2.Size = New System.Drawing.Size(155, 27)
        Me.TxtErstellungsdatum2.TabIndex = 15
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 298)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(76, 20)
        Me.Label36.TabIndex = 14
        Me.Label36.Text = "Erst.Dat:"
        '
        'txtStartOrtID2
        '
        Me.txtStartOrtID2.Location = New System.Drawing.Point(109, 121)
        Me.txtStartOrtID2.Name = "txtStartOrtID2"
        Me.txtStartOrtID2.Size = New System.Drawing.Size(155, 27)
        Me.txtStartOrtID2.TabIndex = 13
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 128)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(70, 20)
        Me.Label37.TabIndex = 12
        Me.Label37.Text = "Startort:"
        '
        'txtGueltigBis2
        '
        Me.txtGueltigBis2.Location = New System.Drawing.Point(378, 88)
        Me.txtGueltigBis2.Name = "txtGueltigBis2"
        Me.txtGueltigBis2.Size = New System.Drawing.Size(162, 27)
        Me.txtGueltigBis2.TabIndex = 11
        '
        'txtGueltiAb2
        '
        Me.txtGueltiAb2.Location = New System.Drawing.Point(109, 88)
        Me.txtGueltiAb2.Name = "txtGueltiAb2"
        Me.txtGueltiAb2.Size = New System.Drawing.Size(155, 27)
        Me.txtGueltiAb2.TabIndex = 10
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(273, 91)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(83, 20)
        Me.Label38.TabIndex = 9
        Me.Label38.Text = "GültigBis:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 91)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(78, 20)
        Me.Label39.TabIndex = 8
        Me.Label39.Text = "GültigAb:"
        '
        'txtProdId2
        '
        Me.txtProdId2.Location = New System.Drawing.Point(109, 53)
        Me.txtProdId2.Name = "txtProdId2"
        Me.txtProdId2.Size = New System.Drawing.Size(155, 27)
        Me.txtProdId2.TabIndex = 7
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(6, 56)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(62, 20)
        Me.Label40.TabIndex = 6
        Me.Label40.Text = "ProdId:"
        '
        'txtPvID2
        '
        Me.txtPvID2.Location = New System.Drawing.Point(109, 20)
        Me.txtPvID2.Name = "txtPvID2"
        Me.txtPvID2.Size = New System.Drawing.Size(60, 27)
        Me.txtPvID2.TabIndex = 5
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(90, 20)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "PV_OrgID:"
        '
        'txtInstanzNr2
        '
        Me.txtInstanzNr2.Location = New System.Drawing.Point(378, 50)
        Me.txtInstanzNr2.Name = "txtInstanzNr2"
        Me.txtInstanzNr2.Size = New System.Drawing.Size(162, 27)
        Me.txtInstanzNr2.TabIndex = 3
        '
        'txtOrgId2
        '
        Me.txtOrgId2.Location = New System.Drawing.Point(378, 17)
        Me.txtOrgId2.Name = "txtOrgId2"
        Me.txtOrgId2.Size = New System.Drawing.Size(60, 27)
        Me.txtOrgId2.TabIndex = 2
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(273, 53)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(86, 20)
        Me.Label42.TabIndex = 1
        Me.Label42.Text = "InstanzNr:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(258, 23)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(101, 20)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "KVP_OrgID:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(588, 479)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtName3)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.txtVersion3)
        Me.GroupBox3.Controls.Add(Me.Label45)
        Me.GroupBox3.Controls.Add(Me.txtCHR_Org3)
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Controls.Add(Me.txtBemerkung3)
        Me.GroupBox3.Controls.Add(Me.txtTerminalID3)
        Me.GroupBox3.Controls.Add(Me.Label47)
        Me.GroupBox3.Controls.Add(Me.txtMitnahme23)
        Me.GroupBox3.Controls.Add(Me.Label48)
        Me.GroupBox3.Controls.Add(Me.txtMitnahme13)
        Me.GroupBox3.Controls.Add(Me.Label49)
        Me.GroupBox3.Controls.Add(Me.txtZielort3)
        Me.GroupBox3.Controls.Add(Me.Label50)
        Me.GroupBox3.Controls.Add(Me.txtSAMId3)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Controls.Add(Me.txtSamSeqNr3)
        Me.GroupBox3.Controls.Add(Me.Label52)
        Me.GroupBox3.Controls.Add(Me.txtGebdat3)
        Me.GroupBox3.Controls.Add(Me.Label53)
        Me.GroupBox3.Controls.Add(Me.txtGeschlecht3)
        Me.GroupBox3.Controls.Add(Me.Label54)
        Me.GroupBox3.Controls.Add(Me.txtPreis3)
        Me.GroupBox3.Controls.Add(Me.Label55)
        Me.GroupBox3.Controls.Add(Me.txtKontrollMedium3)
        Me.GroupBox3.Controls.Add(Me.Label56)
        Me.GroupBox3.Controls.Add(Me.TxtErstellungsdatum3)
        Me.GroupBox3.Controls.Add(Me.Label57)
        Me.GroupBox3.Controls.Add(Me.txtStartOrtID3)
        Me.GroupBox3.Controls.Add(Me.Label58)
        Me.GroupBox3.Controls.Add(Me.txtGueltigBis3)
        Me.GroupBox3.Controls.Add(Me.txtGueltiAb3)
        Me.GroupBox3.Controls.Add(Me.Label59)
        Me.GroupBox3.Controls.Add(Me.Label60)
        Me.GroupBox3.Controls.Add(Me.txtProdId3)
        Me.GroupBox3.Controls.Add(Me.Label61)
        Me.GroupBox3.Controls.Add(Me.txtPvID3)
        Me.GroupBox3.Controls.Add(Me.Label62)
        Me.GroupBox3.Controls.Add(Me.txtInstanzNr3)
        Me.GroupBox3.Controls.Add(Me.txtOrgId3)
        Me.GroupBox3.Controls.Add(Me.Label63)
        Me.GroupBox3.Controls.Add(Me.Label64)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(582, 470)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ticketdaten"
        '
        'txtName3
        '
        Me.txtName3.Location = New System.Drawing.Point(109, 190)
        Me.txtName3.Name = "txtName3"
        Me.txtName3.Size = New System.Drawing.Size(431, 27)
        Me.txtName3.TabIndex = 43
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(7, 194)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(58, 20)
        Me.Label44.TabIndex = 42
        Me.Label44.Text = "Name:"
        '
        'txtVersion3
        '
        Me.txtVersion3.Location = New System.Drawing.Point(379, 372)
        Me.txtVersion3.Name = "txtVersion3"
        Me.txtVersion3.Size = New System.Drawing.Size(161, 27)
        Me.txtVersion3.TabIndex = 41
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(274, 373)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(71, 20)
        Me.Label45.TabIndex = 40
        Me.Label45.Text = "Version:"
        '
        'txtCHR_Org3
        '
        Me.txtCHR_Org3.Location = New System.Drawing.Point(112, 370)
        Me.txtCHR_Org3.Name = "txtCHR_Org3"
        Me.txtCHR_Org3.Size = New System.Drawing.Size(152, 27)
        Me.txtCHR_Org3.TabIndex = 39
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(7, 371)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(91, 20)
        Me.Label46.TabIndex = 38
        Me.Label46.Text = "CHR/CAR:"
        '
        'txtBemerkung3
        '
        Me.txtBemerkung3.Enabled = False
        Me.txtBemerkung3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBemerkung3.Location = New System.Drawing.Point(164, 423)
        Me.txtBemerkung3.Name = "txtBemerkung3"
        Me.txtBemerkung3.Size = New System.Drawing.Size(289, 28)
        Me.txtBemerkung3.TabIndex = 6
        Me.txtBemerkung3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTerminalID3
        '
        Me.txtTerminalID3.Location = New System.Drawing.Point(378, 292)
        Me.txtTerminalID3.Name = "txtTerminalID3"
        Me.txtTerminalID3.Size = New System.Drawing.Size(164, 27)
        Me.txtTerminalID3.TabIndex = 35
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(274, 298)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(79, 20)
        Me.Label47.TabIndex = 34
        Me.Label47.Text = "Terminal:"
        '
        'txtMitnahme23
        '
        Me.txtMitnahme23.Location = New System.Drawing.Point(378, 154)
        Me.txtMitnahme23.Name = "txtMitnahme23"
        Me.txtMitnahme23.Size = New System.Drawing.Size(162, 27)
        Me.txtMitnahme23.TabIndex = 33
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(274, 160)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(101, 20)
        Me.Label48.TabIndex = 32
        Me.Label48.Text = "Mitnahme 2:"
        '
        'txtMitnahme13
        '
        Me.txtMitnahme13.Location = New System.Drawing.Point(110, 154)
        Me.txtMitnahme13.Name = "txtMitnahme13"
        Me.txtMitnahme13.Size = New System.Drawing.Size(155, 27)
        Me.txtMitnahme13.TabIndex = 31
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 160)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(101, 20)
        Me.Label49.TabIndex = 30
        Me.Label49.Text = "Mitnahme 1:"
        '
        'txtZielort3
        '
        Me.txtZielort3.Location = New System.Drawing.Point(378, 122)
        Me.txtZielort3.Name = "txtZielort3"
        Me.txtZielort3.Size = New System.Drawing.Size(162, 27)
        Me.txtZielort3.TabIndex = 29
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(273, 127)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(60, 20)
        Me.Label50.TabIndex = 28
        Me.Label50.Text = "Zielort:"
        '
        'txtSAMId3
        '
        Me.txtSAMId3.Location = New System.Drawing.Point(378, 336)
        Me.txtSAMId3.Name = "txtSAMId3"
        Me.txtSAMId3.Size = New System.Drawing.Size(162, 27)
        Me.txtSAMId3.TabIndex = 27
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(273, 339)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(71, 20)
        Me.Label51.TabIndex = 26
        Me.Label51.Text = "SAM_ID"
        '
        'txtSamSeqNr3
        '
        Me.txtSamSeqNr3.Location = New System.Drawing.Point(109, 332)
        Me.txtSamSeqNr3.Name = "txtSamSeqNr3"
        Me.txtSamSeqNr3.Size = New System.Drawing.Size(155, 27)
        Me.txtSamSeqNr3.TabIndex = 25
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 335)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(106, 20)
        Me.Label52.TabIndex = 24
        Me.Label52.Text = "SAM_SeqNr:"
        '
        'txtGebdat3
        '
        Me.txtGebdat3.Location = New System.Drawing.Point(110, 261)
        Me.txtGebdat3.Name = "txtGebdat3"
        Me.txtGebdat3.Size = New System.Drawing.Size(154, 27)
        Me.txtGebdat3.TabIndex = 23
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(7, 264)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(78, 20)
        Me.Label53.TabIndex = 22
        Me.Label53.Text = "Geb-Dat:"
        '
        'txtGeschlecht3
        '
        Me.txtGeschlecht3.Location = New System.Drawing.Point(378, 228)
        Me.txtGeschlecht3.Name = "txtGeschlecht3"
        Me.txtGeschlecht3.Size = New System.Drawing.Size(162, 27)
        Me.txtGeschlecht3.TabIndex = 21
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(271, 231)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(99, 20)
        Me.Label54.TabIndex = 20
        Me.Label54.Text = "Geschlecht:"
        '
        'txtPreis3
        '
        Me.txtPreis3.Location = New System.Drawing.Point(378, 261)
        Me.txtPreis3.Name = "txtPreis3"
        Me.txtPreis3.Size = New System.Drawing.Size(162, 27)
        Me.txtPreis3.TabIndex = 19
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(273, 268)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(53, 20)
        Me.Label55.TabIndex = 18
        Me.Label55.Text = "Preis:"
        '
        'txtKontrollMedium3
        '
        Me.txtKontrollMedium3.Location = New System.Drawing.Point(110, 227)
        Me.txtKontrollMedium3.Name = "txtKontrollMedium3"
        Me.txtKontrollMedium3.Size = New System.Drawing.Size(155, 27)
        Me.txtKontrollMedium3.TabIndex = 17
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(7, 234)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(90, 20)
        Me.Label56.TabIndex = 16
        Me.Label56.Text = "K-Medium:"
        '
        'TxtErstellungsdatum3
        '
        Me.TxtErstellungsdatum3.Location = New System.Drawing.Point(109, 295)
        Me.TxtErstellungsdatum3.Name = "TxtErstellungsdatum3"
        Me.TxtErstellungsdatum3.Size = New System.Drawing.Size(155, 27)
        Me.TxtErstellungsdatum3.TabIndex = 15
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(6, 298)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(76, 20)
        Me.Label57.TabIndex = 14
        Me.Label57.Text = "Erst.Dat:"
        '
        'txtStartOrtID3
        '
        Me.txtStartOrtID3.Location = New System.Drawing.Point(109, 121)
        Me.txtStartOrtID3.Name = "txtStartOrtID3"
        Me.txtStartOrtID3.Size = New System.Drawing.Size(155, 27)
        Me.txtStartOrtID3.TabIndex = 13
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(6, 128)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(70, 20)
        Me.Label58.TabIndex = 12
        Me.Label58.Text = "Startort:"
        '
        'txtGueltigBis3
        '
        Me.txtGueltigBis3.Location = New System.Drawing.Point(378, 88)
        Me.txtGueltigBis3.Name = "txtGueltigBis3"
        Me.txtGueltigBis3.Size = New System.Drawing.Size(162, 27)
        Me.txtGueltigBis3.TabIndex = 11
        '
        'txtGueltiAb3
        '
        Me.txtGueltiAb3.Location = New System.Drawing.Point(109, 88)
        Me.txtGueltiAb3.Name = "txtGueltiAb3"
        Me.txtGueltiAb3.Size = New System.Drawing.Size(155, 27)
        Me.txtGueltiAb3.TabIndex = 10
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(273, 91)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(83, 20)
        Me.Label59.TabIndex = 9
        Me.Label59.Text = "GültigBis:"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(6, 91)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(78, 20)
        Me.Label60.TabIndex = 8
        Me.Label60.Text = "GültigAb:"
        '
        'txtProdId3
        '
        Me.txtProdId3.Location = New System.Drawing.Point(109, 53)
        Me.txtProdId3.Name = "txtProdId3"
        Me.txtProdId3.Size = New System.Drawing.Size(155, 27)
        Me.txtProdId3.TabIndex = 7
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(6, 56)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(62, 20)
        Me.Label61.TabIndex = 6
        Me.Label61.Text = "ProdId:"
        '
        'txtPvID3
        '
        Me.txtPvID3.Location = New System.Drawing.Point(109, 20)
        Me.txtPvID3.Name = "txtPvID3"
        Me.txtPvID3.Size = New System.Drawing.Size(60, 27)
        Me.txtPvID3.TabIndex = 5
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(6, 20)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(90, 20)
        Me.Label62.TabIndex = 4
        Me.Label62.Text = "PV_OrgID:"
        '
        'txtInstanzNr3
        '
        Me.txtInstanzNr3.Location = New System.Drawing.Point(378, 50)
        Me.txtInstanzNr3.Name = "txtInstanzNr3"
        Me.txtInstanzNr3.Size = New System.Drawing.Size(162, 27)
        Me.txtInstanzNr3.TabIndex = 3
        '
        'txtOrgId3
        '
        Me.txtOrgId3.Location = New System.Drawing.Point(378, 17)
        Me.txtOrgId3.Name = "txtOrgId3"
        Me.txtOrgId3.Size = New System.Drawing.Size(60, 27)
        Me.txtOrgId3.TabIndex = 2
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(273, 53)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(86, 20)
        Me.Label63.TabIndex = 1
        Me.Label63.Text = "InstanzNr:"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(258, 23)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(101, 20)
        Me.Label64.TabIndex = 0
        Me.Label64.Text = "KVP_OrgID:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 29)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(588, 479)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtName4)
        Me.GroupBox4.Controls.Add(Me.Label65)
        Me.GroupBox4.Controls.Add(Me.txtVersion4)
        Me.GroupBox4.Controls.Add(Me.Label66)
        Me.GroupBox4.Controls.Add(Me.txtCHR_Org4)
        Me.GroupBox4.Controls.Add(Me.Label67)
        Me.GroupBox4.Controls.Add(Me.txtBemerkung4)
        Me.GroupBox4.Controls.Add(Me.txtTerminalID4)
        Me.GroupBox4.Controls.Add(Me.Label68)
        Me.GroupBox4.Controls.Add(Me.txtMitnahme24)
        Me.GroupBox4.Controls.Add(Me.Label69)
        Me.GroupBox4.Controls.Add(Me.txtMitnahme14)
        Me.GroupBox4.Controls.Add(Me.Label70)
        Me.GroupBox4.Controls.Add(Me.txtZielort4)
        Me.GroupBox4.Controls.Add(Me.Label71)
        Me.GroupBox4.Controls.Add(Me.txtSAMId4)
        Me.GroupBox4.Controls.Add(Me.Label72)
        Me.GroupBox4.Controls.Add(Me.txtSamSeqNr4)
        Me.GroupBox4.Controls.Add(Me.Label73)
        Me.GroupBox4.Controls.Add(Me.txtGebdat4)
        Me.GroupBox4.Controls.Add(Me.Label74)
        Me.GroupBox4.Controls.Add(Me.txtGeschlecht4)
        Me.GroupBox4.Controls.Add(Me.Label75)
        Me.GroupBox4.Controls.Add(Me.txtPreis4)
        Me.GroupBox4.Controls.Add(Me.Label76)
        Me.GroupBox4.Controls.Add(Me.txtKontrollMedium4)
        Me.GroupBox4.Controls.Add(Me.Label77)
        Me.GroupBox4.Controls.Add(Me.TxtErstellungsdatum4)
        Me.GroupBox4.Controls.Add(Me.Label78)
        Me.GroupBox4.Controls.Add(Me.txtStartOrtID4)
        Me.GroupBox4.Controls.Add(Me.Label79)
        Me.GroupBox4.Controls.Add(Me.txtGueltigBis4)
        Me.GroupBox4.Controls.Add(Me.txtGueltiAb4)
        Me.GroupBox4.Controls.Add(Me.Label80)
        Me.GroupBox4.Controls.Add(Me.Label81)
        Me.GroupBox4.Controls.Add(Me.txtProdId4)
        Me.GroupBox4.Controls.Add(Me.Label82)
        Me.GroupBox4.Controls.Add(Me.txtPvID4)
        Me.GroupBox4.Controls.Add(Me.Label83)
        Me.GroupBox4.Controls.Add(Me.txtInstanzNr4)
        Me.GroupBox4.Controls.Add(Me.txtOrgId4)
        Me.GroupBox4.Controls.Add(Me.Label84)
        Me.GroupBox4.Controls.Add(Me.Label85)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(582, 470)
        Me.GroupBox4.TabIndex = 15
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ticketdaten"
        '
        'txtName4
        '
        Me.txtName4.Location = New System.Drawing.Point(109, 190)
        Me.txtName4.Name = "txtName4"
        Me.txtName4.Size = New System.Drawing.Size(431, 27)
        Me.txtName4.TabIndex = 43
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(7, 194)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(58, 20)
        Me.Label65.TabIndex = 42
        Me.Label65.Text = "Name:"
        '
        'txtVersion4
        '
        Me.txtVersion4.Location = New System.Drawing.Point(379, 372)
        Me.txtVersion4.Name = "txtVersion4"
        Me.txtVersion4.Size = New System.Drawing.Size(161, 27)
        Me.txtVersion4.TabIndex = 41
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(274, 373)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(71, 20)
        Me.Label66.TabIndex = 40
        Me.Label66.Text = "Version:"
        '
        'txtCHR_Org4
        '
        Me.txtCHR_Org4.Location = New System.Drawing.Point(112, 370)
        Me.txtCHR_Org4.Name = "txtCHR_Org4"
        Me.txtCHR_Org4.Size = New System.Drawing.Size(152, 27)
        Me.txtCHR_Org4.TabIndex = 39
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(7, 371)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(91, 20)
        Me.Label67.TabIndex = 38
        Me.Label67.Text = "CHR/CAR:"
        '
        'txtBemerkung4
        '
        Me.txtBemerkung4.Enabled = False
        Me.txtBemerkung4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBemerkung4.Location = New System.Drawing.Point(164, 423)
        Me.txtBemerkung4.Name = "txtBemerkung4"
        Me.txtBemerkung4.Size = New System.Drawing.Size(289, 28)
        Me.txtBemerkung4.TabIndex = 6
        Me.txtBemerkung4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTerminalID4
        '
        Me.txtTerminalID4.Location = New System.Drawing.Point(378, 292)
        Me.txtTerminalID4.Name = "txtTerminalID4"
        Me.txtTerminalID4.Size = New System.Drawing.Size(164, 27)
        Me.txtTerminalID4.TabIndex = 35
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(274, 298)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(79, 20)
        Me.Label68.TabIndex = 34
        Me.Label68.Text = "Terminal:"
        '
        'txtMitnahme24
        '
        Me.txtMitnahme24.Location = New System.Drawing.Point(378, 154)
        Me.txtMitnahme24.Name = "txtMitnahme24"
        Me.txtMitnahme24.Size = New System.Drawing.Size(162, 27)
        Me.txtMitnahme24.TabIndex = 33
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(274, 160)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(101, 20)
        Me.Label69.TabIndex = 32
        Me.Label69.Text = "Mitnahme 2:"
        '
        'txtMitnahme14
        '
        Me.txtMitnahme14.Location = New System.Drawing.Point(110, 154)
        Me.txtMitnahme14.Name = "txtMitnahme14"
        Me.txtMitnahme14.Size = New System.Drawing.Size(155, 27)
        Me.txtMitnahme14.TabIndex = 31
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(6, 160)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(101, 20)
        Me.Label70.TabIndex = 30
        Me.Label70.Text = "Mitnahme 1:"
        '
        'txtZielort4
        '
        Me.txtZielort4.Location = New System.Drawing.Point(378, 122)
        Me.txtZielort4.Name = "txtZielort4"
        Me.txtZielort4.Size = New System.Drawing.Size(162, 27)
        Me.txtZielort4.TabIndex = 29
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(273, 127)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(60, 20)
        Me.Label71.TabIndex = 28
        Me.Label71.Text = "Zielort:"
        '
        'txtSAMId4
        '
        Me.txtSAMId4.Location = New System.Drawing.Point(378, 336)
        Me.txtSAMId4.Name = "txtSAMId4"
        Me.txtSAMId4.Size = New System.Drawing.Size(162, 27)
        Me.txtSAMId4.TabIndex = 27
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(273, 339)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(71, 20)
        Me.Label72.TabIndex = 26
        Me.Label72.Text = "SAM_ID"
        '
        'txtSamSeqNr4
        '
        Me.txtSamSeqNr4.Location = New System.Drawing.Point(109, 332)
        Me.txtSamSeqNr4.Name = "txtSamSeqNr4"
        Me.txtSamSeqNr4.Size = New System.Drawing.Size(155, 27)
        Me.txtSamSeqNr4.TabIndex = 25
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(6, 335)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(106, 20)
        Me.Label73.TabIndex = 24
        Me.Label73.Text = "SAM_SeqNr:"
        '
        'txtGebdat4
        '
        Me.txtGebdat4.Location = New System.Drawing.Point(110, 261)
        Me.txtGebdat4.Name = "txtGebdat4"
        Me.txtGebdat4.Size = New System.Drawing.Size(154, 27)
        Me.txtGebdat4.TabIndex = 23
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(7, 264)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(78, 20)
        Me.Label74.TabIndex = 22
        Me.Label74.Text = "Geb-Dat:"
        '
        'txtGeschlecht4
        '
        Me.txtGeschlecht4.Location = New System.Drawing.Point(378, 228)
        Me.txtGeschlecht4.Name = "txtGeschlecht4"
        Me.txtGeschlecht4.Size = New System.Drawing.Size(162, 27)
        Me.txtGeschlecht4.TabIndex = 21
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(271, 231)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(99, 20)
        Me.Label75.TabIndex = 20
        Me.Label75.Text = "Geschlecht:"
        '
        'txtPreis4
        '
        Me.txtPreis4.Location = New System.Drawing.Point(378, 261)
        Me.txtPreis4.Name = "txtPreis4"
        Me.txtPreis4.Size = New System.Drawing.Size(162, 27)
        Me.txtPreis4.TabIndex = 19
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(273, 268)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(53, 20)
        Me.Label76.TabIndex = 18
        Me.Label76.Text = "Preis:"
        '
        'txtKontrollMedium4
        '
        Me.txtKontrollMedium4.Location = New System.Drawing.Point(110, 227)
        Me.txtKontrollMedium4.Name = "txtKontrollMedium4"
        Me.txtKontrollMedium4.Size = New System.Drawing.Size(155, 27)
        Me.txtKontrollMedium4.TabIndex = 17
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(7, 234)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(90, 20)
        Me.Label77.TabIndex = 16
        Me.Label77.Text = "K-Medium:"
        '
        'TxtErstellungsdatum4
        '
        Me.TxtErstellungsdatum4.Location = New System.Drawing.Point(109, 295)
        Me.TxtErstellungsdatum4.Name = "TxtErstellungsdatum4"
        Me.TxtErstellungsdatum4.Size = New System.Drawing.Size(155, 27)
        Me.TxtErstellungsdatum4.TabIndex = 15
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(6, 298)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(76, 20)
        Me.Label78.TabIndex = 14
        Me.Label78.Text = "Erst.Dat:"
        '
        'txtStartOrtID4
        '
        Me.txtStartOrtID4.Location = New System.Drawing.Point(109, 121)
        Me.txtStartOrtID4.Name = "txtStartOrtID4"
        Me.txtStartOrtID4.Size = New System.Drawing.Size(155, 27)
        Me.txtStartOrtID4.TabIndex = 13
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(6, 128)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(70, 20)
        Me.Label79.TabIndex = 12
        Me.Label79.Text = "Startort:"
        '
        'txtGueltigBis4
        '
        Me.txtGueltigBis4.Location = New System.Drawing.Point(378, 88)
        Me.txtGueltigBis4.Name = "txtGueltigBis4"
        Me.txtGueltigBis4.Size = New System.Drawing.Size(162, 27)
        Me.txtGueltigBis4.TabIndex = 11
        '
        'txtGueltiAb4
        '
        Me.txtGueltiAb4.Location = New System.Drawing.Point(109, 88)
        Me.txtGueltiAb4.Name = "txtGueltiAb4"
        Me.txtGueltiAb4.Size = New System.Drawing.Size(155, 27)
        Me.txtGueltiAb4.TabIndex = 10
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(273, 91)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(83, 20)
        Me.Label80.TabIndex = 9
        Me.Label80.Text = "GültigBis:"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(6, 91)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(78, 20)
        Me.Label81.TabIndex = 8
        Me.Label81.Text = "GültigAb:"
        '
        'txtProdId4
        '
        Me.txtProdId4.Location = New System.Drawing.Point(109, 53)
        Me.txtProdId4.Name = "txtProdId4"
        Me.txtProdId4.Size = New System.Drawing.Size(155, 27)
        Me.txtProdId4.TabIndex = 7
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(6, 56)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(62, 20)
        Me.Label82.TabIndex = 6
        Me.Label82.Text = "ProdId:"
        '
        'txtPvID4
        '
        Me.txtPvID4.Location = New System.Drawing.Point(109, 20)
        Me.txtPvID4.Name = "txtPvID4"
        Me.txtPvID4.Size = New System.Drawing.Size(60, 27)
        Me.txtPvID4.TabIndex = 5
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(6, 20)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(90, 20)
        Me.Label83.TabIndex = 4
        Me.Label83.Text = "PV_OrgID:"
        '
        'txtInstanzNr4
        '
        Me.txtInstanzNr4.Location = New System.Drawing.Point(378, 50)
        Me.txtInstanzNr4.Name = "txtInstanzNr4"
        Me.txtInstanzNr4.Size = New System.Drawing.Size(162, 27)
        Me.txtInstanzNr4.TabIndex = 3
        '
        'txtOrgId4
        '
        Me.txtOrgId4.Location = New System.Drawing.Point(378, 17)
        Me.txtOrgId4.Name = "txtOrgId4"
        Me.txtOrgId4.Size = New System.Drawing.Size(60, 27)
        Me.txtOrgId4.TabIndex = 2
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(273, 53)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(86, 20)
        Me.Label84.TabIndex = 1
        Me.Label84.Text = "InstanzNr:"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(258, 23)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(101, 20)
        Me.Label85.TabIndex = 0
        Me.Label85.Text = "KVP_OrgID:"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 29)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(588, 479)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtName5)
        Me.GroupBox5.Controls.Add(Me.Label86)
        Me.GroupBox5.Controls.Add(Me.txtVersion5)
        Me.GroupBox5.Controls.Add(Me.Label87)
        Me.GroupBox5.Controls.Add(Me.txtCHR_Org5)
        Me.GroupBox5.Controls.Add(Me.Label88)
        Me.GroupBox5.Controls.Add(Me.txtBemerkung5)
        Me.GroupBox5.Controls.Add(Me.txtTerminalID5)
        Me.GroupBox5.Controls.Add(Me.Label89)
        Me.GroupBox5.Controls.Add(Me.txtMitnahme25)
        Me.GroupBox5.Controls.Add(Me.Label90)
        Me.GroupBox5.Controls.Add(Me.txtMitnahme15)
        Me.GroupBox5.Controls.Add(Me.Label91)
        Me.GroupBox5.Controls.Add(Me.txtZielort5)
        Me.GroupBox5.Controls.Add(Me.Label92)
        Me.GroupBox5.Controls.Add(Me.txtSAMId5)
        Me.GroupBox5.Controls.Add(Me.Label93)
        Me.GroupBox5.Controls.Add(Me.txtSamSeqNr5)
        Me.GroupBox5.Controls.Add(Me.Label94)
        Me.GroupBox5.Controls.Add(Me.txtGebdat5)
        Me.GroupBox5.Controls.Add(Me.Label95)
        Me.GroupBox5.Controls.Add(Me.txtGeschlecht5)
        Me.GroupBox5.Controls.Add(Me.Label96)
        Me.GroupBox5.Controls.Add(Me.txtPreis5)
        Me.GroupBox5.Controls.Add(Me.Label97)
        Me.GroupBox5.Controls.Add(Me.txtKontrollMedium5)
        Me.GroupBox5.Controls.Add(Me.Label98)
        Me.GroupBox5.Controls.Add(Me.TxtErstellungsdatum5)
        Me.GroupBox5.Controls.Add(Me.Label99)
        Me.GroupBox5.Controls.Add(Me.txtStartOrtID5)
        Me.GroupBox5.Controls.Add(Me.Label100)
        Me.GroupBox5.Controls.Add(Me.txtGueltigBis5)
        Me.GroupBox5.Controls.Add(Me.txtGueltiAb5)
        Me.GroupBox5.Controls.Add(Me.Label101)
        Me.GroupBox5.Controls.Add(Me.Label102)
        Me.GroupBox5.Controls.Add(Me.txtProdId5)
        Me.GroupBox5.Controls.Add(Me.Label103)
        Me.GroupBox5.Controls.Add(Me.txtPvID5)
        Me.GroupBox5.Controls.Add(Me.Label104)
        Me.GroupBox5.Controls.Add(Me.txtInstanzNr5)
        Me.GroupBox5.Controls.Add(Me.txtOrgId5)
        Me.GroupBox5.Controls.Add(Me.Label105)
        Me.GroupBox5.Controls.Add(Me.Label106)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(582, 470)
        Me.GroupBox5.TabIndex = 15
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Ticketdaten"
        '
        'txtName5
        '
        Me.txtName5.Location = New System.Drawing.Point(109, 190)
        Me.txtName5.Name = "txtName5"
        Me.txtName5.Size = New System.Drawing.Size(431, 27)
        Me.txtName5.TabIndex = 43
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(7, 194)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(58, 20)
        Me.Label86.TabIndex = 42
        Me.Label86.Text = "Name:"
        '
        'txtVersion5
        '
        Me.txtVersion5.Location = New System.Drawing.Point(379, 372)
        Me.txtVersion5.Name = "txtVersion5"
        Me.txtVersion5.Size = New System.Drawing.Size(161, 27)
        Me.txtVersion5.TabIndex = 41
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(274, 373)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(71, 20)
        Me.Label87.TabIndex = 40
        Me.Label87.Text = "Version:"
        '
        'txtCHR_Org5
        '
        Me.txtCHR_Org5.Location = New System.Drawing.Point(112, 370)
        Me.txtCHR_Org5.Name = "txtCHR_Org5"
        Me.txtCHR_Org5.Size = New System.Drawing.Size(152, 27)
        Me.txtCHR_Org5.TabIndex = 39
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(7, 371)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(91, 20)
        Me.Label88.TabIndex = 38
        Me.Label88.Text = "CHR/CAR:"
        '
        'txtBemerkung5
        '
        Me.txtBemerkung5.Enabled = False
        Me.txtBemerkung5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBemerkung5.Location = New System.Drawing.Point(164, 423)
        Me.txtBemerkung5.Name = "txtBemerkung5"
        Me.txtBemerkung5.Size = New System.Drawing.Size(289, 28)
        Me.txtBemerkung5.TabIndex = 6
        Me.txtBemerkung5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTerminalID5
        '
        Me.txtTerminalID5.Location = New System.Drawing.Point(378, 292)
        Me.txtTerminalID5.Name = "txtTerminalID5"
        Me.txtTerminalID5.Size = New System.Drawing.Size(164, 27)
        Me.txtTerminalID5.TabIndex = 35
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(274, 298)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(79, 20)
        Me.Label89.TabIndex = 34
        Me.Label89.Text = "Terminal:"
        '
        'txtMitnahme25
        '
        Me.txtMitnahme25.Location = New System.Drawing.Point(378, 154)
        Me.txtMitnahme25.Name = "txtMitnahme25"
        Me.txtMitnahme25.Size = New System.Drawing.Size(162, 27)
        Me.txtMitnahme25.TabIndex = 33
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(274, 160)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(101, 20)
        Me.Label90.TabIndex = 32
        Me.Label90.Text = "Mitnahme 2:"
        '
        'txtMitnahme15
        '
        Me.txtMitnahme15.Location = New System.Drawing.Point(110, 154)
        Me.txtMitnahme15.Name = "txtMitnahme15"
        Me.txtMitnahme15.Size = New System.Drawing.Size(155, 27)
        Me.txtMitnahme15.TabIndex = 31
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(6, 160)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(101, 20)
        Me.Label91.TabIndex = 30
        Me.Label91.Text = "Mitnahme 1:"
        '
        'txtZielort5
        '
        Me.txtZielort5.Location = New System.Drawing.Point(378, 122)
        Me.txtZielort5.Name = "txtZielort5"
        Me.txtZielort5.Size = New System.Drawing.Size(162, 27)
        Me.txtZielort5.TabIndex = 29
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(273, 127)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(60, 20)
        Me.Label92.TabIndex = 28
        Me.Label92.Text = "Zielort:"
        '
        'txtSAMId5
        '
        Me.txtSAMId5.Location = New System.Drawing.Point(378, 336)
        Me.txtSAMId5.Name = "txtSAMId5"
        Me.txtSAMId5.Size = New System.Drawing.Size(162, 27)
        Me.txtSAMId5.TabIndex = 27
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(273, 339)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(71, 20)
        Me.Label93.TabIndex = 26
        Me.Label93.Text = "SAM_ID"
        '
        'txtSamSeqNr5
        '
        Me.txtSamSeqNr5.Location = New System.Drawing.Point(109, 332)
        Me.txtSamSeqNr5.Name = "txtSamSeqNr5"
        Me.txtSamSeqNr5.Size = New System.Drawing.Size(155, 27)
        Me.txtSamSeqNr5.TabIndex = 25
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(6, 335)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(106, 20)
        Me.Label94.TabIndex = 24
        Me.Label94.Text = "SAM_SeqNr:"
        '
        'txtGebdat5
        '
        Me.txtGebdat5.Location = New System.Drawing.Point(110, 261)
        Me.txtGebdat5.Name = "txtGebdat5"
        Me.txtGebdat5.Size = New System.Drawing.Size(154, 27)
        Me.txtGebdat5.TabIndex = 23
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(7, 264)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(78, 20)
        Me.Label95.TabIndex = 22
        Me.Label95.Text = "Geb-Dat:"
        '
        'txtGeschlecht5
        '
        Me.txtGeschlecht5.Location = New System.Drawing.Point(378, 228)
        Me.txtGeschlecht5.Name = "txtGeschlecht5"
        Me.txtGeschlecht5.Size = New System.Drawing.Size(162, 27)
        Me.txtGeschlecht5.TabIndex = 21
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(271, 231)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(99, 20)
        Me.Label96.TabIndex = 20
        Me.Label96.Text = "Geschlecht:"
        '
        'txtPreis5
        '
        Me.txtPreis5.Location = New System.Drawing.Point(378, 261)
        Me.txtPreis5.Name = "txtPreis5"
        Me.txtPreis5.Size = New System.Drawing.Size(162, 27)
        Me.txtPreis5.TabIndex = 19
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(273, 268)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(53, 20)
        Me.Label97.TabIndex = 18
        Me.Label97.Text = "Preis:"
        '
        'txtKontrollMedium5
        '
        Me.txtKontrollMedium5.Location = New System.Drawing.Point(110, 227)
        Me.txtKontrollMedium5.Name = "txtKontrollMedium5"
        Me.txtKontrollMedium5.Size = New System.Drawing.Size(155, 27)
        Me.txtKontrollMedium5.TabIndex = 17
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(7, 234)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(90, 20)
        Me.Label98.TabIndex = 16
        Me.Label98.Text = "K-Medium:"
        '
        'TxtErstellungsdatum5
        '
        Me.TxtErstellungsdatum5.Location = New System.Drawing.Point(109, 295)
        Me.TxtErstellungsdatum5.Name = "TxtErstellungsdatum5"
        Me.TxtErstellungsdatum5.Size = New System.Drawing.Size(155, 27)
        Me.TxtErstellungsdatum5.TabIndex = 15
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(6, 298)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(76, 20)
        Me.Label99.TabIndex = 14
        Me.Label99.Text = "Erst.Dat:"
        '
        'txtStartOrtID5
        '
        Me.txtStartOrtID5.Location = New System.Drawing.Point(109, 121)
        Me.txtStartOrtID5.Name = "txtStartOrtID5"
        Me.txtStartOrtID5.Size = New System.Drawing.Size(155, 27)
        Me.txtStartOrtID5.TabIndex = 13
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(6, 128)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(70, 20)
        Me.Label100.TabIndex = 12
        Me.Label100.Text = "Startort:"
        '
        'txtGueltigBis5
        '
        Me.txtGueltigBis5.Location = New System.Drawing.Point(378, 88)
        Me.txtGueltigBis5.Name = "txtGueltigBis5"
        Me.txtGueltigBis5.Size = New System.Drawing.Size(162, 27)
        Me.txtGueltigBis5.TabIndex = 11
        '
        'txtGueltiAb5
        '
        Me.txtGueltiAb5.Location = New System.Drawing.Point(109, 88)
        Me.txtGueltiAb5.Name = "txtGueltiAb5"
        Me.txtGueltiAb5.Size = New System.Drawing.Size(155, 27)
        Me.txtGueltiAb5.TabIndex = 10
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(273, 91)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(83, 20)
        Me.Label101.TabIndex = 9
        Me.Label101.Text = "GültigBis:"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(6, 91)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(78, 20)
        Me.Label102.TabIndex = 8
        Me.Label102.Text = "GültigAb:"
        '
        'txtProdId5
        '
        Me.txtProdId5.Location = New System.Drawing.Point(109, 53)
        Me.txtProdId5.Name = "txtProdId5"
        Me.txtProdId5.Size = New System.Drawing.Size(155, 27)
        Me.txtProdId5.TabIndex = 7
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(6, 56)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(62, 20)
        Me.Label103.TabIndex = 6
        Me.Label103.Text = "ProdId:"
        '
        'txtPvID5
        '
        Me.txtPvID5.Location = New System.Drawing.Point(109, 20)
        Me.txtPvID5.Name = "txtPvID5"
        Me.txtPvID5.Size = New System.Drawing.Size(60, 27)
        Me.txtPvID5.TabIndex = 5
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(6, 20)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(90, 20)
        Me.Label104.TabIndex = 4
        Me.Label104.Text = "PV_OrgID:"
        '
        'txtInstanzNr5
        '
        Me.txtInstanzNr5.Location = New System.Drawing.Point(378, 50)
        Me.txtInstanzNr5.Name = "txtInstanzNr5"
        Me.txtInstanzNr5.Size = New System.Drawing.Size(162, 27)
        Me.txtInstanzNr5.TabIndex = 3
        '
        'txtOrgId5
        '
        Me.txtOrgId5.Location = New System.Drawing.Point(378, 17)
        Me.txtOrgId5.Name = "txtOrgId5"
        Me.txtOrgId5.Size = New System.Drawing.Size(60, 27)
        Me.txtOrgId5.TabIndex = 2
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(273, 53)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(86, 20)
        Me.Label105.TabIndex = 1
        Me.Label105.Text = "InstanzNr:"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(258, 23)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(101, 20)
        Me.Label106.TabIndex = 0
        Me.Label106.Text = "KVP_OrgID:"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(656, 667)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.chkAscii)
        Me.Controls.Add(Me.txtBarcode)
        Me.Controls.Add(Me.chkBinLog)
        Me.Controls.Add(Me.chkHexLog)
        Me.Controls.Add(Me.btnQuit)
        Me.Controls.Add(Me.btnCheck)
        Me.Controls.Add(Me.txtDateiname)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "VDVStatber"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
