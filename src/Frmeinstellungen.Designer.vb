<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEinstellungen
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEinstellungen))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdLogosuch = New System.Windows.Forms.Button()
        Me.CMDLogoLösch = New System.Windows.Forms.Button()
        Me.cmdFTPänd = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PartnerDatenbank = New System.Windows.Forms.TabPage()
        Me.lblDBNamEnde = New System.Windows.Forms.Label()
        Me.CmdDBteilen = New System.Windows.Forms.Button()
        Me.TbDBNam = New System.Windows.Forms.TextBox()
        Me.lblDBNam = New System.Windows.Forms.Label()
        Me.ChkDBteilen = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.DatenbankKomprimieren = New System.Windows.Forms.TabPage()
        Me.cmdkomp = New System.Windows.Forms.Button()
        Me.lblkomprimiert = New System.Windows.Forms.Label()
        Me.lblbisher = New System.Windows.Forms.Label()
        Me.automatischeTerminanzeige = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optAus = New System.Windows.Forms.RadioButton()
        Me.optEin = New System.Windows.Forms.RadioButton()
        Me.cmdautomOK = New System.Windows.Forms.Button()
        Me.gbOS = New System.Windows.Forms.GroupBox()
        Me.optW10 = New System.Windows.Forms.RadioButton()
        Me.optand = New System.Windows.Forms.RadioButton()
        Me.optXP = New System.Windows.Forms.RadioButton()
        Me.optW7 = New System.Windows.Forms.RadioButton()
        Me.gbListArt = New System.Windows.Forms.GroupBox()
        Me.CHKkleinerMonitor = New System.Windows.Forms.CheckBox()
        Me.chkaktMonat = New System.Windows.Forms.CheckBox()
        Me.chkganzJahr = New System.Windows.Forms.CheckBox()
        Me.optVerwaltung = New System.Windows.Forms.RadioButton()
        Me.optListe = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.UPDSek = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optEins = New System.Windows.Forms.RadioButton()
        Me.optJed = New System.Windows.Forms.RadioButton()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Listenverwaltung = New System.Windows.Forms.TabPage()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblIndex = New System.Windows.Forms.Label()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.bez = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.termin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.listindex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblHinweis = New System.Windows.Forms.Label()
        Me.tblistNam = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmdListverwOK = New System.Windows.Forms.Button()
        Me.cmdLöschList = New System.Windows.Forms.Button()
        Me.cmdNeuList = New System.Windows.Forms.Button()
        Me.Nutzerverwaltung = New System.Windows.Forms.TabPage()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TBGoogleAdr = New System.Windows.Forms.TextBox()
        Me.TBGoogleKto = New System.Windows.Forms.TextBox()
        Me.tbFax = New System.Windows.Forms.TextBox()
        Me.tbTel = New System.Windows.Forms.TextBox()
        Me.tbOrt = New System.Windows.Forms.TextBox()
        Me.tbStr = New System.Windows.Forms.TextBox()
        Me.tbName = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.PbLogo = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lstDrucker = New System.Windows.Forms.ListBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkSSL = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbPort = New System.Windows.Forms.TextBox()
        Me.tbKW = New System.Windows.Forms.TextBox()
        Me.tbBenutzer = New System.Windows.Forms.TextBox()
        Me.tbSMTP = New System.Windows.Forms.TextBox()
        Me.tbEmail = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmdNutzok = New System.Windows.Forms.Button()
        Me.lsterste_Liste = New System.Windows.Forms.ListBox()
        Me.Tabcontrol1 = New System.Windows.Forms.TabControl()
        Me.FTP = New System.Windows.Forms.TabPage()
        Me.CMDFTPSpeichern = New System.Windows.Forms.Button()
        Me.GBHandylisten = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TBFTPHLServer = New System.Windows.Forms.TextBox()
        Me.TBFTPHLOrdner = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TBFTPHLNutzer = New System.Windows.Forms.TextBox()
        Me.TBFTPHLKW = New System.Windows.Forms.TextBox()
        Me.GBUpdate = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbFTPUpdServer = New System.Windows.Forms.TextBox()
        Me.tbFTPUpdOrdner = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tbFTPUpdNutzer = New System.Windows.Forms.TextBox()
        Me.tbFTPUpdKW = New System.Windows.Forms.TextBox()
        Me.PartnerDatenbank.SuspendLayout()
        Me.DatenbankKomprimieren.SuspendLayout()
        Me.automatischeTerminanzeige.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbOS.SuspendLayout()
        Me.gbListArt.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.UPDSek, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Listenverwaltung.SuspendLayout()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Nutzerverwaltung.SuspendLayout()
        CType(Me.PbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.Tabcontrol1.SuspendLayout()
        Me.FTP.SuspendLayout()
        Me.GBHandylisten.SuspendLayout()
        Me.GBUpdate.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdLogosuch
        '
        Me.cmdLogosuch.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.cmdLogosuch.Image = CType(resources.GetObject("cmdLogosuch.Image"), System.Drawing.Image)
        Me.cmdLogosuch.Location = New System.Drawing.Point(865, 449)
        Me.cmdLogosuch.Name = "cmdLogosuch"
        Me.cmdLogosuch.Size = New System.Drawing.Size(27, 28)
        Me.cmdLogosuch.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.cmdLogosuch, "Logo suchen")
        Me.cmdLogosuch.UseVisualStyleBackColor = False
        '
        'CMDLogoLösch
        '
        Me.CMDLogoLösch.BackColor = System.Drawing.Color.Red
        Me.CMDLogoLösch.Image = CType(resources.GetObject("CMDLogoLösch.Image"), System.Drawing.Image)
        Me.CMDLogoLösch.Location = New System.Drawing.Point(866, 483)
        Me.CMDLogoLösch.Name = "CMDLogoLösch"
        Me.CMDLogoLösch.Size = New System.Drawing.Size(27, 28)
        Me.CMDLogoLösch.TabIndex = 47
        Me.ToolTip1.SetToolTip(Me.CMDLogoLösch, "Logo löschen")
        Me.CMDLogoLösch.UseVisualStyleBackColor = False
        '
        'cmdFTPänd
        '
        Me.cmdFTPänd.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.cmdFTPänd.Image = CType(resources.GetObject("cmdFTPänd.Image"), System.Drawing.Image)
        Me.cmdFTPänd.Location = New System.Drawing.Point(767, 77)
        Me.cmdFTPänd.Name = "cmdFTPänd"
        Me.cmdFTPänd.Size = New System.Drawing.Size(33, 29)
        Me.cmdFTPänd.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.cmdFTPänd, "FTP-Verbindung ändern")
        Me.cmdFTPänd.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PartnerDatenbank
        '
        Me.PartnerDatenbank.BackColor = System.Drawing.Color.Ivory
        Me.PartnerDatenbank.Controls.Add(Me.lblDBNamEnde)
        Me.PartnerDatenbank.Controls.Add(Me.CmdDBteilen)
        Me.PartnerDatenbank.Controls.Add(Me.TbDBNam)
        Me.PartnerDatenbank.Controls.Add(Me.lblDBNam)
        Me.PartnerDatenbank.Controls.Add(Me.ChkDBteilen)
        Me.PartnerDatenbank.Controls.Add(Me.Label14)
        Me.PartnerDatenbank.Location = New System.Drawing.Point(4, 24)
        Me.PartnerDatenbank.Name = "PartnerDatenbank"
        Me.PartnerDatenbank.Padding = New System.Windows.Forms.Padding(3)
        Me.PartnerDatenbank.Size = New System.Drawing.Size(945, 629)
        Me.PartnerDatenbank.TabIndex = 4
        Me.PartnerDatenbank.Text = "Partner - Datenbank"
        '
        'lblDBNamEnde
        '
        Me.lblDBNamEnde.AutoSize = True
        Me.lblDBNamEnde.Enabled = False
        Me.lblDBNamEnde.Location = New System.Drawing.Point(215, 201)
        Me.lblDBNamEnde.Name = "lblDBNamEnde"
        Me.lblDBNamEnde.Size = New System.Drawing.Size(35, 15)
        Me.lblDBNamEnde.TabIndex = 36
        Me.lblDBNamEnde.Text = ".mdb"
        '
        'CmdDBteilen
        '
        Me.CmdDBteilen.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.CmdDBteilen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDBteilen.Image = CType(resources.GetObject("CmdDBteilen.Image"), System.Drawing.Image)
        Me.CmdDBteilen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdDBteilen.Location = New System.Drawing.Point(617, 489)
        Me.CmdDBteilen.Name = "CmdDBteilen"
        Me.CmdDBteilen.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.CmdDBteilen.Size = New System.Drawing.Size(140, 40)
        Me.CmdDBteilen.TabIndex = 30
        Me.CmdDBteilen.Text = "speichern"
        Me.CmdDBteilen.UseVisualStyleBackColor = False
        '
        'TbDBNam
        '
        Me.TbDBNam.Enabled = False
        Me.TbDBNam.ForeColor = System.Drawing.Color.Maroon
        Me.TbDBNam.Location = New System.Drawing.Point(100, 198)
        Me.TbDBNam.Name = "TbDBNam"
        Me.TbDBNam.Size = New System.Drawing.Size(109, 21)
        Me.TbDBNam.TabIndex = 3
        Me.TbDBNam.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDBNam
        '
        Me.lblDBNam.AutoSize = True
        Me.lblDBNam.Enabled = False
        Me.lblDBNam.Location = New System.Drawing.Point(97, 180)
        Me.lblDBNam.Name = "lblDBNam"
        Me.lblDBNam.Size = New System.Drawing.Size(316, 15)
        Me.lblDBNam.TabIndex = 2
        Me.lblDBNam.Text = "gemeinsamer Name für die Datenbank (max. 8 Zeichen)"
        '
        'ChkDBteilen
        '
        Me.ChkDBteilen.AutoSize = True
        Me.ChkDBteilen.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDBteilen.ForeColor = System.Drawing.Color.Maroon
        Me.ChkDBteilen.Location = New System.Drawing.Point(100, 138)
        Me.ChkDBteilen.Name = "ChkDBteilen"
        Me.ChkDBteilen.Size = New System.Drawing.Size(150, 21)
        Me.ChkDBteilen.TabIndex = 1
        Me.ChkDBteilen.Text = "Datenbank teilen"
        Me.ChkDBteilen.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Beige
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Maroon
        Me.Label14.Location = New System.Drawing.Point(230, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Padding = New System.Windows.Forms.Padding(5)
        Me.Label14.Size = New System.Drawing.Size(505, 63)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Sie können Ihre Adress- und Termindatenbank mit einem oder mehreren Partnern teilen. Wenn ein Partner eine Datenänderung vornimmt, gilt - bei bestehender Internetverbindung - diese Änderung für alle."
        '
        'DatenbankKomprimieren
        '
        Me.DatenbankKomprimieren.Controls.Add(Me.cmdkomp)
        Me.DatenbankKomprimieren.Controls.Add(Me.lblkomprimiert)
        Me.DatenbankKomprimieren.Controls.Add(Me.lblbisher)
        Me.DatenbankKomprimieren.Location = New System.Drawing.Point(4, 24)
        Me.DatenbankKomprimieren.Name = "DatenbankKomprimieren"
        Me.DatenbankKomprimieren.Padding = New System.Windows.Forms.Padding(3)
        Me.DatenbankKomprimieren.Size = New System.Drawing.Size(945, 629)
        Me.DatenbankKomprimieren.TabIndex = 3
        Me.DatenbankKomprimieren.Text = "Datenbank komprimieren"
        Me.DatenbankKomprimieren.UseVisualStyleBackColor = True
        '
        'cmdkomp
        '
        Me.cmdkomp.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.cmdkomp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdkomp.Location = New System.Drawing.Point(373, 279)
        Me.cmdkomp.Name = "cmdkomp"
        Me.cmdkomp.Size = New System.Drawing.Size(201, 50)
        Me.cmdkomp.TabIndex = 5
        Me.cmdkomp.Text = "komprimieren"
        Me.cmdkomp.UseVisualStyleBackColor = False
        '
        'lblkomprimiert
        '
        Me.lblkomprimiert.AutoSize = True
        Me.lblkomprimiert.Location = New System.Drawing.Point(370, 352)
        Me.lblkomprimiert.Name = "lblkomprimiert"
        Me.lblkomprimiert.Size = New System.Drawing.Size(73, 15)
        Me.lblkomprimiert.TabIndex = 4
        Me.lblkomprimiert.Text = "komprimiert"
        '
        'lblbisher
        '
        Me.lblbisher.AutoSize = True
        Me.lblbisher.Location = New System.Drawing.Point(370, 243)
        Me.lblbisher.Name = "lblbisher"
        Me.lblbisher.Size = New System.Drawing.Size(41, 15)
        Me.lblbisher.TabIndex = 3
        Me.lblbisher.Text = "bisher"
        '
        'automatischeTerminanzeige
        '
        Me.automatischeTerminanzeige.Controls.Add(Me.GroupBox2)
        Me.automatischeTerminanzeige.Controls.Add(Me.cmdautomOK)
        Me.automatischeTerminanzeige.Controls.Add(Me.gbOS)
        Me.automatischeTerminanzeige.Controls.Add(Me.gbListArt)
        Me.automatischeTerminanzeige.Controls.Add(Me.GroupBox1)
        Me.automatischeTerminanzeige.Location = New System.Drawing.Point(4, 24)
        Me.automatischeTerminanzeige.Name = "automatischeTerminanzeige"
        Me.automatischeTerminanzeige.Padding = New System.Windows.Forms.Padding(3)
        Me.automatischeTerminanzeige.Size = New System.Drawing.Size(945, 629)
        Me.automatischeTerminanzeige.TabIndex = 2
        Me.automatischeTerminanzeige.Text = "automatische Terminanzeige"
        Me.automatischeTerminanzeige.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optAus)
        Me.GroupBox2.Controls.Add(Me.optEin)
        Me.GroupBox2.Location = New System.Drawing.Point(471, 329)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(307, 86)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Updatesuche"
        '
        'optAus
        '
        Me.optAus.AutoSize = True
        Me.optAus.Location = New System.Drawing.Point(159, 42)
        Me.optAus.Name = "optAus"
        Me.optAus.Size = New System.Drawing.Size(45, 19)
        Me.optAus.TabIndex = 1
        Me.optAus.Text = "aus"
        Me.optAus.UseVisualStyleBackColor = True
        '
        'optEin
        '
        Me.optEin.AutoSize = True
        Me.optEin.Checked = True
        Me.optEin.Location = New System.Drawing.Point(49, 42)
        Me.optEin.Name = "optEin"
        Me.optEin.Size = New System.Drawing.Size(42, 19)
        Me.optEin.TabIndex = 0
        Me.optEin.TabStop = True
        Me.optEin.Text = "ein"
        Me.optEin.UseVisualStyleBackColor = True
        '
        'cmdautomOK
        '
        Me.cmdautomOK.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.cmdautomOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdautomOK.Image = CType(resources.GetObject("cmdautomOK.Image"), System.Drawing.Image)
        Me.cmdautomOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdautomOK.Location = New System.Drawing.Point(605, 537)
        Me.cmdautomOK.Name = "cmdautomOK"
        Me.cmdautomOK.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.cmdautomOK.Size = New System.Drawing.Size(173, 65)
        Me.cmdautomOK.TabIndex = 11
        Me.cmdautomOK.Text = "speichern"
        Me.cmdautomOK.UseVisualStyleBackColor = False
        '
        'gbOS
        '
        Me.gbOS.Controls.Add(Me.optW10)
        Me.gbOS.Controls.Add(Me.optand)
        Me.gbOS.Controls.Add(Me.optXP)
        Me.gbOS.Controls.Add(Me.optW7)
        Me.gbOS.Location = New System.Drawing.Point(471, 74)
        Me.gbOS.Name = "gbOS"
        Me.gbOS.Size = New System.Drawing.Size(307, 185)
        Me.gbOS.TabIndex = 1
        Me.gbOS.TabStop = False
        Me.gbOS.Text = "Betriebssystem"
        '
        'optW10
        '
        Me.optW10.AutoSize = True
        Me.optW10.Checked = True
        Me.optW10.Location = New System.Drawing.Point(102, 45)
        Me.optW10.Name = "optW10"
        Me.optW10.Size = New System.Drawing.Size(102, 19)
        Me.optW10.TabIndex = 7
        Me.optW10.TabStop = True
        Me.optW10.Text = "Windows 8/10"
        Me.optW10.UseVisualStyleBackColor = True
        '
        'optand
        '
        Me.optand.AutoSize = True
        Me.optand.Enabled = False
        Me.optand.Location = New System.Drawing.Point(102, 120)
        Me.optand.Name = "optand"
        Me.optand.Size = New System.Drawing.Size(64, 19)
        Me.optand.TabIndex = 6
        Me.optand.Text = "andere"
        Me.optand.UseVisualStyleBackColor = True
        '
        'optXP
        '
        Me.optXP.AutoSize = True
        Me.optXP.Enabled = False
        Me.optXP.Location = New System.Drawing.Point(102, 95)
        Me.optXP.Name = "optXP"
        Me.optXP.Size = New System.Drawing.Size(94, 19)
        Me.optXP.TabIndex = 5
        Me.optXP.Text = "Windows XP"
        Me.optXP.UseVisualStyleBackColor = True
        '
        'optW7
        '
        Me.optW7.AutoSize = True
        Me.optW7.Enabled = False
        Me.optW7.Location = New System.Drawing.Point(102, 70)
        Me.optW7.Name = "optW7"
        Me.optW7.Size = New System.Drawing.Size(85, 19)
        Me.optW7.TabIndex = 4
        Me.optW7.Text = "Windows 7"
        Me.optW7.UseVisualStyleBackColor = True
        '
        'gbListArt
        '
        Me.gbListArt.Controls.Add(Me.CHKkleinerMonitor)
        Me.gbListArt.Controls.Add(Me.chkaktMonat)
        Me.gbListArt.Controls.Add(Me.chkganzJahr)
        Me.gbListArt.Controls.Add(Me.optVerwaltung)
        Me.gbListArt.Controls.Add(Me.optListe)
        Me.gbListArt.Location = New System.Drawing.Point(42, 328)
        Me.gbListArt.Name = "gbListArt"
        Me.gbListArt.Size = New System.Drawing.Size(307, 195)
        Me.gbListArt.TabIndex = 1
        Me.gbListArt.TabStop = False
        Me.gbListArt.Text = "Anzeige"
        '
        'CHKkleinerMonitor
        '
        Me.CHKkleinerMonitor.AutoSize = True
        Me.CHKkleinerMonitor.Location = New System.Drawing.Point(68, 143)
        Me.CHKkleinerMonitor.Name = "CHKkleinerMonitor"
        Me.CHKkleinerMonitor.Size = New System.Drawing.Size(108, 19)
        Me.CHKkleinerMonitor.TabIndex = 25
        Me.CHKkleinerMonitor.Text = "kleiner Monitor"
        Me.CHKkleinerMonitor.UseVisualStyleBackColor = True
        '
        'chkaktMonat
        '
        Me.chkaktMonat.AutoSize = True
        Me.chkaktMonat.Location = New System.Drawing.Point(68, 118)
        Me.chkaktMonat.Name = "chkaktMonat"
        Me.chkaktMonat.Size = New System.Drawing.Size(111, 19)
        Me.chkaktMonat.TabIndex = 18
        Me.chkaktMonat.Text = "aktueller Monat"
        Me.chkaktMonat.UseVisualStyleBackColor = True
        '
        'chkganzJahr
        '
        Me.chkganzJahr.AutoSize = True
        Me.chkganzJahr.Location = New System.Drawing.Point(68, 93)
        Me.chkganzJahr.Name = "chkganzJahr"
        Me.chkganzJahr.Size = New System.Drawing.Size(93, 19)
        Me.chkganzJahr.TabIndex = 17
        Me.chkganzJahr.Text = "ganzes Jahr"
        Me.chkganzJahr.UseVisualStyleBackColor = True
        '
        'optVerwaltung
        '
        Me.optVerwaltung.AutoSize = True
        Me.optVerwaltung.Location = New System.Drawing.Point(19, 68)
        Me.optVerwaltung.Name = "optVerwaltung"
        Me.optVerwaltung.Size = New System.Drawing.Size(123, 19)
        Me.optVerwaltung.TabIndex = 16
        Me.optVerwaltung.TabStop = True
        Me.optVerwaltung.Text = "Terminverwaltung"
        Me.optVerwaltung.UseVisualStyleBackColor = True
        '
        'optListe
        '
        Me.optListe.AutoSize = True
        Me.optListe.Location = New System.Drawing.Point(19, 43)
        Me.optListe.Name = "optListe"
        Me.optListe.Size = New System.Drawing.Size(86, 19)
        Me.optListe.TabIndex = 15
        Me.optListe.TabStop = True
        Me.optListe.Text = "Terminliste"
        Me.optListe.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.UPDSek)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.optEins)
        Me.GroupBox1.Controls.Add(Me.optJed)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(42, 74)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(307, 185)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Terminanzeige bei Rechnerstart"
        '
        'UPDSek
        '
        Me.UPDSek.Location = New System.Drawing.Point(109, 135)
        Me.UPDSek.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.UPDSek.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UPDSek.Name = "UPDSek"
        Me.UPDSek.Size = New System.Drawing.Size(66, 21)
        Me.UPDSek.TabIndex = 14
        Me.UPDSek.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDSek.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 137)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 15)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Anzeigedauer:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(181, 137)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 15)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Sekunden"
        '
        'optEins
        '
        Me.optEins.AutoSize = True
        Me.optEins.Location = New System.Drawing.Point(76, 96)
        Me.optEins.Name = "optEins"
        Me.optEins.Size = New System.Drawing.Size(123, 19)
        Me.optEins.TabIndex = 8
        Me.optEins.TabStop = True
        Me.optEins.Text = "nur einmal täglich"
        Me.optEins.UseVisualStyleBackColor = True
        '
        'optJed
        '
        Me.optJed.AutoSize = True
        Me.optJed.Location = New System.Drawing.Point(76, 71)
        Me.optJed.Name = "optJed"
        Me.optJed.Size = New System.Drawing.Size(165, 19)
        Me.optJed.TabIndex = 7
        Me.optJed.TabStop = True
        Me.optJed.Text = "bei jedem Programmstart"
        Me.optJed.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(51, 46)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(206, 19)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "automatische Terminanzeige ein"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Listenverwaltung
        '
        Me.Listenverwaltung.Controls.Add(Me.Label17)
        Me.Listenverwaltung.Controls.Add(Me.lblIndex)
        Me.Listenverwaltung.Controls.Add(Me.Dgv1)
        Me.Listenverwaltung.Controls.Add(Me.lblHinweis)
        Me.Listenverwaltung.Controls.Add(Me.tblistNam)
        Me.Listenverwaltung.Controls.Add(Me.Label18)
        Me.Listenverwaltung.Controls.Add(Me.cmdListverwOK)
        Me.Listenverwaltung.Controls.Add(Me.cmdLöschList)
        Me.Listenverwaltung.Controls.Add(Me.cmdNeuList)
        Me.Listenverwaltung.Location = New System.Drawing.Point(4, 24)
        Me.Listenverwaltung.Name = "Listenverwaltung"
        Me.Listenverwaltung.Padding = New System.Windows.Forms.Padding(3)
        Me.Listenverwaltung.Size = New System.Drawing.Size(945, 629)
        Me.Listenverwaltung.TabIndex = 1
        Me.Listenverwaltung.Text = "Listenverwaltung"
        Me.Listenverwaltung.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(389, 407)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 15)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "Listenindex"
        '
        'lblIndex
        '
        Me.lblIndex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIndex.Location = New System.Drawing.Point(392, 428)
        Me.lblIndex.Name = "lblIndex"
        Me.lblIndex.Size = New System.Drawing.Size(49, 21)
        Me.lblIndex.TabIndex = 24
        '
        'Dgv1
        '
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        Me.Dgv1.AllowUserToResizeColumns = False
        Me.Dgv1.AllowUserToResizeRows = False
        Me.Dgv1.BackgroundColor = System.Drawing.Color.FloralWhite
        Me.Dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv1.ColumnHeadersVisible = False
        Me.Dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.bez, Me.termin, Me.listindex})
        Me.Dgv1.Location = New System.Drawing.Point(108, 57)
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.RowHeadersVisible = False
        Me.Dgv1.Size = New System.Drawing.Size(252, 323)
        Me.Dgv1.TabIndex = 22
        '
        'bez
        '
        Me.bez.HeaderText = "Column1"
        Me.bez.Name = "bez"
        '
        'termin
        '
        Me.termin.HeaderText = "Column1"
        Me.termin.Name = "termin"
        Me.termin.Visible = False
        '
        'listindex
        '
        Me.listindex.HeaderText = "Column1"
        Me.listindex.Name = "listindex"
        Me.listindex.Visible = False
        '
        'lblHinweis
        '
        Me.lblHinweis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHinweis.ForeColor = System.Drawing.Color.Red
        Me.lblHinweis.Location = New System.Drawing.Point(105, 450)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(255, 31)
        Me.lblHinweis.TabIndex = 21
        Me.lblHinweis.Text = "erlaubt sind Buchstaben, Zahlen und Unterstrich!"
        '
        'tblistNam
        '
        Me.tblistNam.Location = New System.Drawing.Point(105, 426)
        Me.tblistNam.Name = "tblistNam"
        Me.tblistNam.Size = New System.Drawing.Size(255, 21)
        Me.tblistNam.TabIndex = 18
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(102, 405)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(174, 15)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "Listenname (max. 25 Zeichen)"
        '
        'cmdListverwOK
        '
        Me.cmdListverwOK.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.cmdListverwOK.Enabled = False
        Me.cmdListverwOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdListverwOK.Image = CType(resources.GetObject("cmdListverwOK.Image"), System.Drawing.Image)
        Me.cmdListverwOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdListverwOK.Location = New System.Drawing.Point(522, 417)
        Me.cmdListverwOK.Name = "cmdListverwOK"
        Me.cmdListverwOK.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.cmdListverwOK.Size = New System.Drawing.Size(91, 38)
        Me.cmdListverwOK.TabIndex = 16
        Me.cmdListverwOK.Text = "OK"
        Me.cmdListverwOK.UseVisualStyleBackColor = False
        '
        'cmdLöschList
        '
        Me.cmdLöschList.Image = CType(resources.GetObject("cmdLöschList.Image"), System.Drawing.Image)
        Me.cmdLöschList.Location = New System.Drawing.Point(366, 105)
        Me.cmdLöschList.Name = "cmdLöschList"
        Me.cmdLöschList.Size = New System.Drawing.Size(41, 42)
        Me.cmdLöschList.TabIndex = 15
        Me.cmdLöschList.UseVisualStyleBackColor = True
        '
        'cmdNeuList
        '
        Me.cmdNeuList.Image = CType(resources.GetObject("cmdNeuList.Image"), System.Drawing.Image)
        Me.cmdNeuList.Location = New System.Drawing.Point(366, 57)
        Me.cmdNeuList.Name = "cmdNeuList"
        Me.cmdNeuList.Size = New System.Drawing.Size(41, 42)
        Me.cmdNeuList.TabIndex = 14
        Me.cmdNeuList.UseVisualStyleBackColor = True
        '
        'Nutzerverwaltung
        '
        Me.Nutzerverwaltung.Controls.Add(Me.Label24)
        Me.Nutzerverwaltung.Controls.Add(Me.TBGoogleAdr)
        Me.Nutzerverwaltung.Controls.Add(Me.TBGoogleKto)
        Me.Nutzerverwaltung.Controls.Add(Me.tbFax)
        Me.Nutzerverwaltung.Controls.Add(Me.tbTel)
        Me.Nutzerverwaltung.Controls.Add(Me.tbOrt)
        Me.Nutzerverwaltung.Controls.Add(Me.tbStr)
        Me.Nutzerverwaltung.Controls.Add(Me.tbName)
        Me.Nutzerverwaltung.Controls.Add(Me.Label23)
        Me.Nutzerverwaltung.Controls.Add(Me.CMDLogoLösch)
        Me.Nutzerverwaltung.Controls.Add(Me.cmdLogosuch)
        Me.Nutzerverwaltung.Controls.Add(Me.lblLogo)
        Me.Nutzerverwaltung.Controls.Add(Me.PbLogo)
        Me.Nutzerverwaltung.Controls.Add(Me.Label12)
        Me.Nutzerverwaltung.Controls.Add(Me.lstDrucker)
        Me.Nutzerverwaltung.Controls.Add(Me.GroupBox4)
        Me.Nutzerverwaltung.Controls.Add(Me.Label6)
        Me.Nutzerverwaltung.Controls.Add(Me.Label5)
        Me.Nutzerverwaltung.Controls.Add(Me.Label4)
        Me.Nutzerverwaltung.Controls.Add(Me.Label3)
        Me.Nutzerverwaltung.Controls.Add(Me.Label15)
        Me.Nutzerverwaltung.Controls.Add(Me.Label16)
        Me.Nutzerverwaltung.Controls.Add(Me.cmdNutzok)
        Me.Nutzerverwaltung.Controls.Add(Me.lsterste_Liste)
        Me.Nutzerverwaltung.Location = New System.Drawing.Point(4, 24)
        Me.Nutzerverwaltung.Name = "Nutzerverwaltung"
        Me.Nutzerverwaltung.Padding = New System.Windows.Forms.Padding(3)
        Me.Nutzerverwaltung.Size = New System.Drawing.Size(945, 629)
        Me.Nutzerverwaltung.TabIndex = 0
        Me.Nutzerverwaltung.Text = "Nutzerverwaltung"
        Me.Nutzerverwaltung.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(42, 344)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(157, 15)
        Me.Label24.TabIndex = 51
        Me.Label24.Text = "Google-Downloadadresse::"
        '
        'TBGoogleAdr
        '
        Me.TBGoogleAdr.Location = New System.Drawing.Point(205, 341)
        Me.TBGoogleAdr.Name = "TBGoogleAdr"
        Me.TBGoogleAdr.Size = New System.Drawing.Size(691, 21)
        Me.TBGoogleAdr.TabIndex = 50
        '
        'TBGoogleKto
        '
        Me.TBGoogleKto.Location = New System.Drawing.Point(142, 307)
        Me.TBGoogleKto.Name = "TBGoogleKto"
        Me.TBGoogleKto.Size = New System.Drawing.Size(181, 21)
        Me.TBGoogleKto.TabIndex = 48
        '
        'tbFax
        '
        Me.tbFax.Location = New System.Drawing.Point(45, 248)
        Me.tbFax.Name = "tbFax"
        Me.tbFax.Size = New System.Drawing.Size(278, 21)
        Me.tbFax.TabIndex = 27
        '
        'tbTel
        '
        Me.tbTel.Location = New System.Drawing.Point(45, 200)
        Me.tbTel.Name = "tbTel"
        Me.tbTel.Size = New System.Drawing.Size(278, 21)
        Me.tbTel.TabIndex = 26
        '
        'tbOrt
        '
        Me.tbOrt.Location = New System.Drawing.Point(45, 152)
        Me.tbOrt.Name = "tbOrt"
        Me.tbOrt.Size = New System.Drawing.Size(278, 21)
        Me.tbOrt.TabIndex = 25
        '
        'tbStr
        '
        Me.tbStr.Location = New System.Drawing.Point(45, 104)
        Me.tbStr.Name = "tbStr"
        Me.tbStr.Size = New System.Drawing.Size(278, 21)
        Me.tbStr.TabIndex = 24
        '
        'tbName
        '
        Me.tbName.Location = New System.Drawing.Point(45, 50)
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(278, 21)
        Me.tbName.TabIndex = 23
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(42, 310)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(86, 15)
        Me.Label23.TabIndex = 49
        Me.Label23.Text = "Google-Konto:"
        '
        'lblLogo
        '
        Me.lblLogo.Location = New System.Drawing.Point(644, 425)
        Me.lblLogo.Name = "lblLogo"
        Me.lblLogo.Size = New System.Drawing.Size(107, 21)
        Me.lblLogo.TabIndex = 40
        Me.lblLogo.Text = "Logografik"
        '
        'PbLogo
        '
        Me.PbLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PbLogo.Location = New System.Drawing.Point(647, 449)
        Me.PbLogo.Name = "PbLogo"
        Me.PbLogo.Size = New System.Drawing.Size(210, 70)
        Me.PbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PbLogo.TabIndex = 39
        Me.PbLogo.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(42, 431)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(101, 15)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Standarddrucker:"
        '
        'lstDrucker
        '
        Me.lstDrucker.FormattingEnabled = True
        Me.lstDrucker.ItemHeight = 15
        Me.lstDrucker.Location = New System.Drawing.Point(45, 449)
        Me.lstDrucker.Name = "lstDrucker"
        Me.lstDrucker.Size = New System.Drawing.Size(278, 109)
        Me.lstDrucker.TabIndex = 37
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkSSL)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.tbPort)
        Me.GroupBox4.Controls.Add(Me.tbKW)
        Me.GroupBox4.Controls.Add(Me.tbBenutzer)
        Me.GroupBox4.Controls.Add(Me.tbSMTP)
        Me.GroupBox4.Controls.Add(Me.tbEmail)
        Me.GroupBox4.Location = New System.Drawing.Point(368, 32)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(490, 237)
        Me.GroupBox4.TabIndex = 36
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Email"
        '
        'chkSSL
        '
        Me.chkSSL.AutoSize = True
        Me.chkSSL.Location = New System.Drawing.Point(209, 191)
        Me.chkSSL.Name = "chkSSL"
        Me.chkSSL.Size = New System.Drawing.Size(74, 19)
        Me.chkSSL.TabIndex = 10
        Me.chkSSL.Text = "SSL/TLS"
        Me.chkSSL.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Location = New System.Drawing.Point(63, 166)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(140, 16)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Port (Standard 25):"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Location = New System.Drawing.Point(63, 138)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(140, 16)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Emailkennwort:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Location = New System.Drawing.Point(63, 107)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 16)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Benutzername:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(63, 79)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 16)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "SMTP - Server:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(63, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(140, 19)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "eigene Emailadresse:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbPort
        '
        Me.tbPort.Location = New System.Drawing.Point(209, 163)
        Me.tbPort.Name = "tbPort"
        Me.tbPort.Size = New System.Drawing.Size(248, 21)
        Me.tbPort.TabIndex = 4
        '
        'tbKW
        '
        Me.tbKW.Location = New System.Drawing.Point(209, 135)
        Me.tbKW.Name = "tbKW"
        Me.tbKW.Size = New System.Drawing.Size(248, 21)
        Me.tbKW.TabIndex = 3
        '
        'tbBenutzer
        '
        Me.tbBenutzer.Location = New System.Drawing.Point(209, 104)
        Me.tbBenutzer.Name = "tbBenutzer"
        Me.tbBenutzer.Size = New System.Drawing.Size(248, 21)
        Me.tbBenutzer.TabIndex = 2
        '
        'tbSMTP
        '
        Me.tbSMTP.Location = New System.Drawing.Point(209, 76)
        Me.tbSMTP.Name = "tbSMTP"
        Me.tbSMTP.Size = New System.Drawing.Size(248, 21)
        Me.tbSMTP.TabIndex = 1
        '
        'tbEmail
        '
        Me.tbEmail.Location = New System.Drawing.Point(209, 48)
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(248, 21)
        Me.tbEmail.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(366, 412)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(246, 34)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Welche Liste soll beim Programmstart angezeigt werden?"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(51, 230)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 15)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Fax:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(51, 182)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 15)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Telefon:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(51, 134)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 15)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "PLZ, Ort"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(51, 86)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(46, 15)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "Straße:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(51, 32)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 15)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Name:"
        '
        'cmdNutzok
        '
        Me.cmdNutzok.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.cmdNutzok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNutzok.Image = CType(resources.GetObject("cmdNutzok.Image"), System.Drawing.Image)
        Me.cmdNutzok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNutzok.Location = New System.Drawing.Point(721, 566)
        Me.cmdNutzok.Name = "cmdNutzok"
        Me.cmdNutzok.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.cmdNutzok.Size = New System.Drawing.Size(140, 40)
        Me.cmdNutzok.TabIndex = 29
        Me.cmdNutzok.Text = "speichern"
        Me.cmdNutzok.UseVisualStyleBackColor = False
        '
        'lsterste_Liste
        '
        Me.lsterste_Liste.FormattingEnabled = True
        Me.lsterste_Liste.ItemHeight = 15
        Me.lsterste_Liste.Location = New System.Drawing.Point(368, 449)
        Me.lsterste_Liste.Name = "lsterste_Liste"
        Me.lsterste_Liste.Size = New System.Drawing.Size(234, 109)
        Me.lsterste_Liste.TabIndex = 28
        '
        'Tabcontrol1
        '
        Me.Tabcontrol1.Controls.Add(Me.Nutzerverwaltung)
        Me.Tabcontrol1.Controls.Add(Me.Listenverwaltung)
        Me.Tabcontrol1.Controls.Add(Me.automatischeTerminanzeige)
        Me.Tabcontrol1.Controls.Add(Me.DatenbankKomprimieren)
        Me.Tabcontrol1.Controls.Add(Me.PartnerDatenbank)
        Me.Tabcontrol1.Controls.Add(Me.FTP)
        Me.Tabcontrol1.Location = New System.Drawing.Point(21, 27)
        Me.Tabcontrol1.Name = "Tabcontrol1"
        Me.Tabcontrol1.SelectedIndex = 0
        Me.Tabcontrol1.Size = New System.Drawing.Size(953, 657)
        Me.Tabcontrol1.TabIndex = 0
        '
        'FTP
        '
        Me.FTP.BackColor = System.Drawing.SystemColors.Window
        Me.FTP.Controls.Add(Me.CMDFTPSpeichern)
        Me.FTP.Controls.Add(Me.GBHandylisten)
        Me.FTP.Controls.Add(Me.cmdFTPänd)
        Me.FTP.Controls.Add(Me.GBUpdate)
        Me.FTP.Location = New System.Drawing.Point(4, 24)
        Me.FTP.Name = "FTP"
        Me.FTP.Padding = New System.Windows.Forms.Padding(3)
        Me.FTP.Size = New System.Drawing.Size(945, 629)
        Me.FTP.TabIndex = 5
        Me.FTP.Text = "FTP"
        '
        'CMDFTPSpeichern
        '
        Me.CMDFTPSpeichern.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.CMDFTPSpeichern.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDFTPSpeichern.Image = CType(resources.GetObject("CMDFTPSpeichern.Image"), System.Drawing.Image)
        Me.CMDFTPSpeichern.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMDFTPSpeichern.Location = New System.Drawing.Point(767, 406)
        Me.CMDFTPSpeichern.Name = "CMDFTPSpeichern"
        Me.CMDFTPSpeichern.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.CMDFTPSpeichern.Size = New System.Drawing.Size(140, 40)
        Me.CMDFTPSpeichern.TabIndex = 50
        Me.CMDFTPSpeichern.Text = "speichern"
        Me.CMDFTPSpeichern.UseVisualStyleBackColor = False
        '
        'GBHandylisten
        '
        Me.GBHandylisten.Controls.Add(Me.Label13)
        Me.GBHandylisten.Controls.Add(Me.Label25)
        Me.GBHandylisten.Controls.Add(Me.Label26)
        Me.GBHandylisten.Controls.Add(Me.TBFTPHLServer)
        Me.GBHandylisten.Controls.Add(Me.TBFTPHLOrdner)
        Me.GBHandylisten.Controls.Add(Me.Label27)
        Me.GBHandylisten.Controls.Add(Me.TBFTPHLNutzer)
        Me.GBHandylisten.Controls.Add(Me.TBFTPHLKW)
        Me.GBHandylisten.Enabled = False
        Me.GBHandylisten.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBHandylisten.Location = New System.Drawing.Point(53, 291)
        Me.GBHandylisten.Name = "GBHandylisten"
        Me.GBHandylisten.Size = New System.Drawing.Size(622, 155)
        Me.GBHandylisten.TabIndex = 49
        Me.GBHandylisten.TabStop = False
        Me.GBHandylisten.Text = "FTP (Handylisten)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(126, 59)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 17)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "FTP - Ordner:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(129, 32)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(93, 17)
        Me.Label25.TabIndex = 46
        Me.Label25.Text = "FTP - Server:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(112, 113)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(110, 17)
        Me.Label26.TabIndex = 45
        Me.Label26.Text = "FTP - Kennwort:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TBFTPHLServer
        '
        Me.TBFTPHLServer.Enabled = False
        Me.TBFTPHLServer.Location = New System.Drawing.Point(228, 29)
        Me.TBFTPHLServer.Name = "TBFTPHLServer"
        Me.TBFTPHLServer.Size = New System.Drawing.Size(376, 23)
        Me.TBFTPHLServer.TabIndex = 2
        Me.TBFTPHLServer.UseSystemPasswordChar = True
        '
        'TBFTPHLOrdner
        '
        Me.TBFTPHLOrdner.Enabled = False
        Me.TBFTPHLOrdner.Location = New System.Drawing.Point(228, 56)
        Me.TBFTPHLOrdner.Name = "TBFTPHLOrdner"
        Me.TBFTPHLOrdner.Size = New System.Drawing.Size(376, 23)
        Me.TBFTPHLOrdner.TabIndex = 3
        Me.TBFTPHLOrdner.UseSystemPasswordChar = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(129, 86)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(93, 17)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "FTP - Nutzer:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TBFTPHLNutzer
        '
        Me.TBFTPHLNutzer.Enabled = False
        Me.TBFTPHLNutzer.Location = New System.Drawing.Point(228, 83)
        Me.TBFTPHLNutzer.Name = "TBFTPHLNutzer"
        Me.TBFTPHLNutzer.Size = New System.Drawing.Size(376, 23)
        Me.TBFTPHLNutzer.TabIndex = 0
        Me.TBFTPHLNutzer.UseSystemPasswordChar = True
        '
        'TBFTPHLKW
        '
        Me.TBFTPHLKW.Enabled = False
        Me.TBFTPHLKW.Location = New System.Drawing.Point(228, 110)
        Me.TBFTPHLKW.Name = "TBFTPHLKW"
        Me.TBFTPHLKW.Size = New System.Drawing.Size(376, 23)
        Me.TBFTPHLKW.TabIndex = 1
        Me.TBFTPHLKW.UseSystemPasswordChar = True
        '
        'GBUpdate
        '
        Me.GBUpdate.Controls.Add(Me.Label22)
        Me.GBUpdate.Controls.Add(Me.Label21)
        Me.GBUpdate.Controls.Add(Me.Label20)
        Me.GBUpdate.Controls.Add(Me.tbFTPUpdServer)
        Me.GBUpdate.Controls.Add(Me.tbFTPUpdOrdner)
        Me.GBUpdate.Controls.Add(Me.Label19)
        Me.GBUpdate.Controls.Add(Me.tbFTPUpdNutzer)
        Me.GBUpdate.Controls.Add(Me.tbFTPUpdKW)
        Me.GBUpdate.Enabled = False
        Me.GBUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBUpdate.Location = New System.Drawing.Point(53, 59)
        Me.GBUpdate.Name = "GBUpdate"
        Me.GBUpdate.Size = New System.Drawing.Size(622, 155)
        Me.GBUpdate.TabIndex = 47
        Me.GBUpdate.TabStop = False
        Me.GBUpdate.Text = "FTP (alle Updates)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(126, 59)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(96, 17)
        Me.Label22.TabIndex = 47
        Me.Label22.Text = "FTP - Ordner:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(129, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(93, 17)
        Me.Label21.TabIndex = 46
        Me.Label21.Text = "FTP - Server:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(112, 113)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(110, 17)
        Me.Label20.TabIndex = 45
        Me.Label20.Text = "FTP - Kennwort:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbFTPUpdServer
        '
        Me.tbFTPUpdServer.Enabled = False
        Me.tbFTPUpdServer.Location = New System.Drawing.Point(228, 29)
        Me.tbFTPUpdServer.Name = "tbFTPUpdServer"
        Me.tbFTPUpdServer.Size = New System.Drawing.Size(376, 23)
        Me.tbFTPUpdServer.TabIndex = 2
        Me.tbFTPUpdServer.UseSystemPasswordChar = True
        '
        'tbFTPUpdOrdner
        '
        Me.tbFTPUpdOrdner.Enabled = False
        Me.tbFTPUpdOrdner.Location = New System.Drawing.Point(228, 56)
        Me.tbFTPUpdOrdner.Name = "tbFTPUpdOrdner"
        Me.tbFTPUpdOrdner.Size = New System.Drawing.Size(376, 23)
        Me.tbFTPUpdOrdner.TabIndex = 3
        Me.tbFTPUpdOrdner.UseSystemPasswordChar = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(129, 86)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(93, 17)
        Me.Label19.TabIndex = 44
        Me.Label19.Text = "FTP - Nutzer:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbFTPUpdNutzer
        '
        Me.tbFTPUpdNutzer.Enabled = False
        Me.tbFTPUpdNutzer.Location = New System.Drawing.Point(228, 83)
        Me.tbFTPUpdNutzer.Name = "tbFTPUpdNutzer"
        Me.tbFTPUpdNutzer.Size = New System.Drawing.Size(376, 23)
        Me.tbFTPUpdNutzer.TabIndex = 0
        Me.tbFTPUpdNutzer.UseSystemPasswordChar = True
        '
        'tbFTPUpdKW
        '
        Me.tbFTPUpdKW.Enabled = False
        Me.tbFTPUpdKW.Location = New System.Drawing.Point(228, 110)
        Me.tbFTPUpdKW.Name = "tbFTPUpdKW"
        Me.tbFTPUpdKW.Size = New System.Drawing.Size(376, 23)
        Me.tbFTPUpdKW.TabIndex = 1
        Me.tbFTPUpdKW.UseSystemPasswordChar = True
        '
        'FrmEinstellungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(997, 714)
        Me.Controls.Add(Me.Tabcontrol1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEinstellungen"
        Me.Text = "Adressbuch - Einstellungen"
        Me.PartnerDatenbank.ResumeLayout(False)
        Me.PartnerDatenbank.PerformLayout()
        Me.DatenbankKomprimieren.ResumeLayout(False)
        Me.DatenbankKomprimieren.PerformLayout()
        Me.automatischeTerminanzeige.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gbOS.ResumeLayout(False)
        Me.gbOS.PerformLayout()
        Me.gbListArt.ResumeLayout(False)
        Me.gbListArt.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.UPDSek, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Listenverwaltung.ResumeLayout(False)
        Me.Listenverwaltung.PerformLayout()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Nutzerverwaltung.ResumeLayout(False)
        Me.Nutzerverwaltung.PerformLayout()
        CType(Me.PbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Tabcontrol1.ResumeLayout(False)
        Me.FTP.ResumeLayout(False)
        Me.GBHandylisten.ResumeLayout(False)
        Me.GBHandylisten.PerformLayout()
        Me.GBUpdate.ResumeLayout(False)
        Me.GBUpdate.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents PartnerDatenbank As TabPage
    Friend WithEvents lblDBNamEnde As Label
    Friend WithEvents CmdDBteilen As Button
    Friend WithEvents TbDBNam As TextBox
    Friend WithEvents lblDBNam As Label
    Friend WithEvents ChkDBteilen As CheckBox
    Friend WithEvents Label14 As Label
    Friend WithEvents DatenbankKomprimieren As TabPage
    Friend WithEvents cmdkomp As Button
    Friend WithEvents lblkomprimiert As Label
    Friend WithEvents lblbisher As Label
    Friend WithEvents automatischeTerminanzeige As TabPage
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents optAus As RadioButton
    Friend WithEvents optEin As RadioButton
    Friend WithEvents cmdautomOK As Button
    Friend WithEvents gbOS As GroupBox
    Friend WithEvents optW10 As RadioButton
    Friend WithEvents optand As RadioButton
    Friend WithEvents optXP As RadioButton
    Friend WithEvents optW7 As RadioButton
    Friend WithEvents gbListArt As GroupBox
    Friend WithEvents CHKkleinerMonitor As CheckBox
    Friend WithEvents chkaktMonat As CheckBox
    Friend WithEvents chkganzJahr As CheckBox
    Friend WithEvents optVerwaltung As RadioButton
    Friend WithEvents optListe As RadioButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents UPDSek As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents optEins As RadioButton
    Friend WithEvents optJed As RadioButton
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Listenverwaltung As TabPage
    Friend WithEvents Label17 As Label
    Friend WithEvents lblIndex As Label
    Friend WithEvents Dgv1 As DataGridView
    Friend WithEvents bez As DataGridViewTextBoxColumn
    Friend WithEvents termin As DataGridViewTextBoxColumn
    Friend WithEvents listindex As DataGridViewTextBoxColumn
    Friend WithEvents lblHinweis As Label
    Friend WithEvents tblistNam As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents cmdListverwOK As Button
    Friend WithEvents cmdLöschList As Button
    Friend WithEvents cmdNeuList As Button
    Friend WithEvents Nutzerverwaltung As TabPage
    Friend WithEvents Label24 As Label
    Friend WithEvents TBGoogleAdr As TextBox
    Friend WithEvents TBGoogleKto As TextBox
    Friend WithEvents tbFax As TextBox
    Friend WithEvents tbTel As TextBox
    Friend WithEvents tbOrt As TextBox
    Friend WithEvents tbStr As TextBox
    Friend WithEvents tbName As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents CMDLogoLösch As Button
    Friend WithEvents cmdLogosuch As Button
    Friend WithEvents lblLogo As Label
    Friend WithEvents PbLogo As PictureBox
    Friend WithEvents Label12 As Label
    Friend WithEvents lstDrucker As ListBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents chkSSL As CheckBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents tbPort As TextBox
    Friend WithEvents tbKW As TextBox
    Friend WithEvents tbBenutzer As TextBox
    Friend WithEvents tbSMTP As TextBox
    Friend WithEvents tbEmail As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents cmdNutzok As Button
    Friend WithEvents lsterste_Liste As ListBox
    Friend WithEvents Tabcontrol1 As TabControl
    Friend WithEvents FTP As TabPage
    Friend WithEvents cmdFTPänd As Button
    Friend WithEvents GBUpdate As GroupBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents tbFTPUpdServer As TextBox
    Friend WithEvents tbFTPUpdOrdner As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents tbFTPUpdNutzer As TextBox
    Friend WithEvents tbFTPUpdKW As TextBox
    Friend WithEvents GBHandylisten As GroupBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents TBFTPHLServer As TextBox
    Friend WithEvents TBFTPHLOrdner As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents TBFTPHLNutzer As TextBox
    Friend WithEvents TBFTPHLKW As TextBox
    Friend WithEvents CMDFTPSpeichern As Button
End Class
