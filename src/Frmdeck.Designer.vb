Partial Class Frmdeck
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frmdeck))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CBListen = New System.Windows.Forms.ToolStripComboBox()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GewählteAdresseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GewähltenDatensatzLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinNeuerDatensatzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MehrereNeueDatensätzeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListenzugehörigkeitÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinträgeDieserListeLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GesamteDatenbankLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatenbankImportierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TermineAusGoogleKalenderEinlesenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeburtstageTermineJahreslisteSortiertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatensicherungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SicherungZurückspielenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuchenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BriefAnAusgewählteAdresseSchreibenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandardformularToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VorgedrucktesFormularToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailSendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMKontakteWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeuEinlesenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinstellungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DruckenSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatenDieserListeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatenAusAllenListenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GewähltenDatensatzDruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgramminfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatenbankindoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.ind = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.namex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.zusatzx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ortx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tel1x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tel2x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tel3x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faxx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bankx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.blzx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ktox = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anspx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.emailx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.webx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.son1x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gebx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.autogebx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ltztaktux = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.intervallx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.listenindexx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uhrzeitx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ibanx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GB1 = New System.Windows.Forms.GroupBox()
        Me.RTBSonst = New System.Windows.Forms.RichTextBox()
        Me.GBTermin = New System.Windows.Forms.GroupBox()
        Me.LBLbisMonat = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UPDBis = New System.Windows.Forms.NumericUpDown()
        Me.CHKeinmalig = New System.Windows.Forms.CheckBox()
        Me.CHKDauertermin = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TBTerminname = New System.Windows.Forms.TextBox()
        Me.CBJahrausw = New System.Windows.Forms.ComboBox()
        Me.TBTermin = New System.Windows.Forms.TextBox()
        Me.tbuhrz = New System.Windows.Forms.TextBox()
        Me.lblUhrz = New System.Windows.Forms.Label()
        Me.optViertelj = New System.Windows.Forms.RadioButton()
        Me.optMonatl = New System.Windows.Forms.RadioButton()
        Me.chkIntervall = New System.Windows.Forms.CheckBox()
        Me.GBAdresse = New System.Windows.Forms.GroupBox()
        Me.CHKab50 = New System.Windows.Forms.CheckBox()
        Me.LBLDatIndex = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblGeb = New System.Windows.Forms.Label()
        Me.lblOrt = New System.Windows.Forms.Label()
        Me.lblStr = New System.Windows.Forms.Label()
        Me.lblZusatz = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.ChkAuto = New System.Windows.Forms.CheckBox()
        Me.tbZusatz = New System.Windows.Forms.TextBox()
        Me.tbGeb = New System.Windows.Forms.TextBox()
        Me.tbOrt = New System.Windows.Forms.TextBox()
        Me.tbStr = New System.Windows.Forms.TextBox()
        Me.tbName = New System.Windows.Forms.TextBox()
        Me.cmdWeb = New System.Windows.Forms.Button()
        Me.LBLSon1 = New System.Windows.Forms.Label()
        Me.LBLIBAN = New System.Windows.Forms.Label()
        Me.TbIBAN = New System.Windows.Forms.TextBox()
        Me.LBLKto = New System.Windows.Forms.Label()
        Me.LBLBLZ = New System.Windows.Forms.Label()
        Me.LBLbank = New System.Windows.Forms.Label()
        Me.tbKto = New System.Windows.Forms.TextBox()
        Me.tbBLZ = New System.Windows.Forms.TextBox()
        Me.tbBank = New System.Windows.Forms.TextBox()
        Me.LBLAnsp = New System.Windows.Forms.Label()
        Me.tbAnspr = New System.Windows.Forms.TextBox()
        Me.LBLEmail = New System.Windows.Forms.Label()
        Me.LBLTel2 = New System.Windows.Forms.Label()
        Me.LBLTel1 = New System.Windows.Forms.Label()
        Me.LBLTel3 = New System.Windows.Forms.Label()
        Me.LBLFax = New System.Windows.Forms.Label()
        Me.tbWeb = New System.Windows.Forms.TextBox()
        Me.tbEmail = New System.Windows.Forms.TextBox()
        Me.tbFax = New System.Windows.Forms.TextBox()
        Me.tbTel3 = New System.Windows.Forms.TextBox()
        Me.tbTel2 = New System.Windows.Forms.TextBox()
        Me.tbTel1 = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cmdneu = New System.Windows.Forms.ToolStripButton()
        Me.cmdMehrneu = New System.Windows.Forms.ToolStripButton()
        Me.cmdlösch = New System.Windows.Forms.ToolStripButton()
        Me.cmdspeich = New System.Windows.Forms.ToolStripButton()
        Me.cmdsuch = New System.Windows.Forms.ToolStripButton()
        Me.cmdkop = New System.Windows.Forms.ToolStripButton()
        Me.cmdListänd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDruck = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmdNutzer = New System.Windows.Forms.ToolStripButton()
        Me.cmdListen = New System.Windows.Forms.ToolStripButton()
        Me.cmdAutom = New System.Windows.Forms.ToolStripButton()
        Me.cmdPartner = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Pbtermin = New System.Windows.Forms.PictureBox()
        Me.PbGeb = New System.Windows.Forms.PictureBox()
        Me.TimerOK = New System.Windows.Forms.Timer(Me.components)
        Me.PBOK = New System.Windows.Forms.PictureBox()
        Me.PbSpeich = New System.Windows.Forms.PictureBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.LBLHinweis = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB1.SuspendLayout()
        Me.GBTermin.SuspendLayout()
        CType(Me.UPDBis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBAdresse.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Pbtermin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PbGeb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PbSpeich, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.CBListen, Me.BearbeitenToolStripMenuItem, Me.DatenToolStripMenuItem, Me.ExtrasToolStripMenuItem, Me.DruckenSpeichernToolStripMenuItem, Me.InfoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1103, 30)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BeendenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(46, 26)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Image = CType(resources.GetObject("BeendenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.BeendenToolStripMenuItem.Text = "beenden"
        '
        'CBListen
        '
        Me.CBListen.BackColor = System.Drawing.Color.Linen
        Me.CBListen.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CBListen.ForeColor = System.Drawing.Color.Maroon
        Me.CBListen.Name = "CBListen"
        Me.CBListen.Size = New System.Drawing.Size(170, 26)
        Me.CBListen.Text = "Listenauswahl"
        '
        'BearbeitenToolStripMenuItem
        '
        Me.BearbeitenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KopierenToolStripMenuItem, Me.GewählteAdresseToolStripMenuItem})
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        Me.BearbeitenToolStripMenuItem.Size = New System.Drawing.Size(75, 26)
        Me.BearbeitenToolStripMenuItem.Text = "Bearbeiten"
        '
        'KopierenToolStripMenuItem
        '
        Me.KopierenToolStripMenuItem.Image = CType(resources.GetObject("KopierenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.KopierenToolStripMenuItem.Name = "KopierenToolStripMenuItem"
        Me.KopierenToolStripMenuItem.Size = New System.Drawing.Size(335, 22)
        Me.KopierenToolStripMenuItem.Text = "Textfeldinhalt in die Zwischenablage kopieren"
        '
        'GewählteAdresseToolStripMenuItem
        '
        Me.GewählteAdresseToolStripMenuItem.Image = CType(resources.GetObject("GewählteAdresseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GewählteAdresseToolStripMenuItem.Name = "GewählteAdresseToolStripMenuItem"
        Me.GewählteAdresseToolStripMenuItem.Size = New System.Drawing.Size(335, 22)
        Me.GewählteAdresseToolStripMenuItem.Text = "gewählte Adresse in die Zwischenablage kopieren"
        '
        'DatenToolStripMenuItem
        '
        Me.DatenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GewähltenDatensatzLöschenToolStripMenuItem, Me.EinNeuerDatensatzToolStripMenuItem, Me.MehrereNeueDatensätzeToolStripMenuItem, Me.ListenzugehörigkeitÄndernToolStripMenuItem, Me.EinträgeDieserListeLöschenToolStripMenuItem, Me.GesamteDatenbankLöschenToolStripMenuItem, Me.DatenbankImportierenToolStripMenuItem, Me.TermineAusGoogleKalenderEinlesenToolStripMenuItem})
        Me.DatenToolStripMenuItem.Name = "DatenToolStripMenuItem"
        Me.DatenToolStripMenuItem.Size = New System.Drawing.Size(50, 26)
        Me.DatenToolStripMenuItem.Text = "Daten"
        '
        'GewähltenDatensatzLöschenToolStripMenuItem
        '
        Me.GewähltenDatensatzLöschenToolStripMenuItem.Image = CType(resources.GetObject("GewähltenDatensatzLöschenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GewähltenDatensatzLöschenToolStripMenuItem.Name = "GewähltenDatensatzLöschenToolStripMenuItem"
        Me.GewähltenDatensatzLöschenToolStripMenuItem.Size = New System.Drawing.Size(327, 22)
        Me.GewähltenDatensatzLöschenToolStripMenuItem.Text = "gewählten Datensatz löschen"
        '
        'EinNeuerDatensatzToolStripMenuItem
        '
        Me.EinNeuerDatensatzToolStripMenuItem.Image = CType(resources.GetObject("EinNeuerDatensatzToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EinNeuerDatensatzToolStripMenuItem.Name = "EinNeuerDatensatzToolStripMenuItem"
        Me.EinNeuerDatensatzToolStripMenuItem.Size = New System.Drawing.Size(327, 22)
        Me.EinNeuerDatensatzToolStripMenuItem.Text = "ein neuer Datensatz"
        '
        'MehrereNeueDatensätzeToolStripMenuItem
        '
        Me.MehrereNeueDatensätzeToolStripMenuItem.Image = CType(resources.GetObject("MehrereNeueDatensätzeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MehrereNeueDatensätzeToolStripMenuItem.Name = "MehrereNeueDatensätzeToolStripMenuItem"
        Me.MehrereNeueDatensätzeToolStripMenuItem.Size = New System.Drawing.Size(327, 22)
        Me.MehrereNeueDatensätzeToolStripMenuItem.Text = "mehrere neue Datensätze"
        '
        'ListenzugehörigkeitÄndernToolStripMenuItem
        '
        Me.ListenzugehörigkeitÄndernToolStripMenuItem.Image = CType(resources.GetObject("ListenzugehörigkeitÄndernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ListenzugehörigkeitÄndernToolStripMenuItem.Name = "ListenzugehörigkeitÄndernToolStripMenuItem"
        Me.ListenzugehörigkeitÄndernToolStripMenuItem.Size = New System.Drawing.Size(327, 22)
        Me.ListenzugehörigkeitÄndernToolStripMenuItem.Text = "Listenzugehörigkeit ändern"
        '
        'EinträgeDieserListeLöschenToolStripMenuItem
        '
        Me.EinträgeDieserListeLöschenToolStripMenuItem.Image = CType(resources.GetObject("EinträgeDieserListeLöschenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EinträgeDieserListeLöschenToolStripMenuItem.Name = "EinträgeDieserListeLöschenToolStripMenuItem"
        Me.EinträgeDieserListeLöschenToolStripMenuItem.Size = New System.Drawing.Size(327, 22)
        Me.EinträgeDieserListeLöschenToolStripMenuItem.Text = "Einträge dieser Liste löschen"
        '
        'GesamteDatenbankLöschenToolStripMenuItem
        '
        Me.GesamteDatenbankLöschenToolStripMenuItem.Image = CType(resources.GetObject("GesamteDatenbankLöschenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GesamteDatenbankLöschenToolStripMenuItem.Name = "GesamteDatenbankLöschenToolStripMenuItem"
        Me.GesamteDatenbankLöschenToolStripMenuItem.Size = New System.Drawing.Size(327, 22)
        Me.GesamteDatenbankLöschenToolStripMenuItem.Text = "gesamte Datenbank löschen"
        '
        'DatenbankImportierenToolStripMenuItem
        '
        Me.DatenbankImportierenToolStripMenuItem.Name = "DatenbankImportierenToolStripMenuItem"
        Me.DatenbankImportierenToolStripMenuItem.Size = New System.Drawing.Size(327, 22)
        Me.DatenbankImportierenToolStripMenuItem.Text = "beliebige Datenbank importieren (Excel, Access)"
        '
        'TermineAusGoogleKalenderEinlesenToolStripMenuItem
        '
        Me.TermineAusGoogleKalenderEinlesenToolStripMenuItem.Image = CType(resources.GetObject("TermineAusGoogleKalenderEinlesenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TermineAusGoogleKalenderEinlesenToolStripMenuItem.Name = "TermineAusGoogleKalenderEinlesenToolStripMenuItem"
        Me.TermineAusGoogleKalenderEinlesenToolStripMenuItem.Size = New System.Drawing.Size(327, 22)
        Me.TermineAusGoogleKalenderEinlesenToolStripMenuItem.Text = "Termine aus Google-Kalender einlesen"
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeburtstageTermineJahreslisteSortiertToolStripMenuItem, Me.DatensicherungToolStripMenuItem, Me.SicherungZurückspielenToolStripMenuItem, Me.SuchenToolStripMenuItem, Me.BriefAnAusgewählteAdresseSchreibenToolStripMenuItem, Me.EmailSendenToolStripMenuItem, Me.TSMKontakteWebsite, Me.EinstellungenToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Size = New System.Drawing.Size(50, 26)
        Me.ExtrasToolStripMenuItem.Text = "Extras"
        '
        'GeburtstageTermineJahreslisteSortiertToolStripMenuItem
        '
        Me.GeburtstageTermineJahreslisteSortiertToolStripMenuItem.Name = "GeburtstageTermineJahreslisteSortiertToolStripMenuItem"
        Me.GeburtstageTermineJahreslisteSortiertToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.GeburtstageTermineJahreslisteSortiertToolStripMenuItem.Text = "Geburtstage/Termine (Jahresliste sortiert)"
        '
        'DatensicherungToolStripMenuItem
        '
        Me.DatensicherungToolStripMenuItem.Name = "DatensicherungToolStripMenuItem"
        Me.DatensicherungToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.DatensicherungToolStripMenuItem.Text = "Datensicherung"
        '
        'SicherungZurückspielenToolStripMenuItem
        '
        Me.SicherungZurückspielenToolStripMenuItem.Name = "SicherungZurückspielenToolStripMenuItem"
        Me.SicherungZurückspielenToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.SicherungZurückspielenToolStripMenuItem.Text = "Sicherung zurückspielen"
        '
        'SuchenToolStripMenuItem
        '
        Me.SuchenToolStripMenuItem.Image = CType(resources.GetObject("SuchenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SuchenToolStripMenuItem.Name = "SuchenToolStripMenuItem"
        Me.SuchenToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.SuchenToolStripMenuItem.Text = "suchen"
        '
        'BriefAnAusgewählteAdresseSchreibenToolStripMenuItem
        '
        Me.BriefAnAusgewählteAdresseSchreibenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StandardformularToolStripMenuItem, Me.VorgedrucktesFormularToolStripMenuItem})
        Me.BriefAnAusgewählteAdresseSchreibenToolStripMenuItem.Image = CType(resources.GetObject("BriefAnAusgewählteAdresseSchreibenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BriefAnAusgewählteAdresseSchreibenToolStripMenuItem.Name = "BriefAnAusgewählteAdresseSchreibenToolStripMenuItem"
        Me.BriefAnAusgewählteAdresseSchreibenToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.BriefAnAusgewählteAdresseSchreibenToolStripMenuItem.Text = "Brief an ausgewählte Adresse schreiben"
        '
        'StandardformularToolStripMenuItem
        '
        Me.StandardformularToolStripMenuItem.Name = "StandardformularToolStripMenuItem"
        Me.StandardformularToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.StandardformularToolStripMenuItem.Text = "Standardformular"
        '
        'VorgedrucktesFormularToolStripMenuItem
        '
        Me.VorgedrucktesFormularToolStripMenuItem.Name = "VorgedrucktesFormularToolStripMenuItem"
        Me.VorgedrucktesFormularToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.VorgedrucktesFormularToolStripMenuItem.Text = "vorgedrucktes Formular"
        '
        'EmailSendenToolStripMenuItem
        '
        Me.EmailSendenToolStripMenuItem.Image = CType(resources.GetObject("EmailSendenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EmailSendenToolStripMenuItem.Name = "EmailSendenToolStripMenuItem"
        Me.EmailSendenToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.EmailSendenToolStripMenuItem.Text = "Email senden"
        '
        'TSMKontakteWebsite
        '
        Me.TSMKontakteWebsite.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuEinlesenToolStripMenuItem, Me.BearbeitenToolStripMenuItem1})
        Me.TSMKontakteWebsite.Image = CType(resources.GetObject("TSMKontakteWebsite.Image"), System.Drawing.Image)
        Me.TSMKontakteWebsite.Name = "TSMKontakteWebsite"
        Me.TSMKontakteWebsite.Size = New System.Drawing.Size(289, 22)
        Me.TSMKontakteWebsite.Text = "Kontaktliste für Handy-App"
        Me.TSMKontakteWebsite.ToolTipText = "Website für Handy-App erstellen"
        '
        'NeuEinlesenToolStripMenuItem
        '
        Me.NeuEinlesenToolStripMenuItem.Name = "NeuEinlesenToolStripMenuItem"
        Me.NeuEinlesenToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.NeuEinlesenToolStripMenuItem.Text = "neu einlesen"
        '
        'BearbeitenToolStripMenuItem1
        '
        Me.BearbeitenToolStripMenuItem1.Name = "BearbeitenToolStripMenuItem1"
        Me.BearbeitenToolStripMenuItem1.Size = New System.Drawing.Size(188, 22)
        Me.BearbeitenToolStripMenuItem1.Text = "letzte Liste bearbeiten"
        '
        'EinstellungenToolStripMenuItem
        '
        Me.EinstellungenToolStripMenuItem.Name = "EinstellungenToolStripMenuItem"
        Me.EinstellungenToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.EinstellungenToolStripMenuItem.Text = "Einstellungen"
        '
        'DruckenSpeichernToolStripMenuItem
        '
        Me.DruckenSpeichernToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatenDieserListeToolStripMenuItem, Me.DatenAusAllenListenToolStripMenuItem, Me.GewähltenDatensatzDruckenToolStripMenuItem})
        Me.DruckenSpeichernToolStripMenuItem.Image = CType(resources.GetObject("DruckenSpeichernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DruckenSpeichernToolStripMenuItem.Name = "DruckenSpeichernToolStripMenuItem"
        Me.DruckenSpeichernToolStripMenuItem.Size = New System.Drawing.Size(136, 26)
        Me.DruckenSpeichernToolStripMenuItem.Text = "Drucken/Speichern"
        '
        'DatenDieserListeToolStripMenuItem
        '
        Me.DatenDieserListeToolStripMenuItem.Image = CType(resources.GetObject("DatenDieserListeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DatenDieserListeToolStripMenuItem.Name = "DatenDieserListeToolStripMenuItem"
        Me.DatenDieserListeToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.DatenDieserListeToolStripMenuItem.Text = "Daten dieser Liste"
        '
        'DatenAusAllenListenToolStripMenuItem
        '
        Me.DatenAusAllenListenToolStripMenuItem.Image = CType(resources.GetObject("DatenAusAllenListenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DatenAusAllenListenToolStripMenuItem.Name = "DatenAusAllenListenToolStripMenuItem"
        Me.DatenAusAllenListenToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.DatenAusAllenListenToolStripMenuItem.Text = "Daten aus allen Listen"
        '
        'GewähltenDatensatzDruckenToolStripMenuItem
        '
        Me.GewähltenDatensatzDruckenToolStripMenuItem.Image = CType(resources.GetObject("GewähltenDatensatzDruckenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GewähltenDatensatzDruckenToolStripMenuItem.Name = "GewähltenDatensatzDruckenToolStripMenuItem"
        Me.GewähltenDatensatzDruckenToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.GewähltenDatensatzDruckenToolStripMenuItem.Text = "gewählten Datensatz drucken"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgramminfoToolStripMenuItem, Me.DatenbankindoToolStripMenuItem})
        Me.InfoToolStripMenuItem.Image = CType(resources.GetObject("InfoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(56, 26)
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'ProgramminfoToolStripMenuItem
        '
        Me.ProgramminfoToolStripMenuItem.Image = CType(resources.GetObject("ProgramminfoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ProgramminfoToolStripMenuItem.Name = "ProgramminfoToolStripMenuItem"
        Me.ProgramminfoToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ProgramminfoToolStripMenuItem.Text = "Programminfo"
        '
        'DatenbankindoToolStripMenuItem
        '
        Me.DatenbankindoToolStripMenuItem.Image = CType(resources.GetObject("DatenbankindoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DatenbankindoToolStripMenuItem.Name = "DatenbankindoToolStripMenuItem"
        Me.DatenbankindoToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.DatenbankindoToolStripMenuItem.Text = "Datenbankindo"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Dgv1
        '
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        Me.Dgv1.AllowUserToResizeColumns = False
        Me.Dgv1.AllowUserToResizeRows = False
        Me.Dgv1.BackgroundColor = System.Drawing.Color.FloralWhite
        Me.Dgv1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv1.ColumnHeadersHeight = 30
        Me.Dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ind, Me.namex, Me.zusatzx, Me.strx, Me.ortx, Me.tel1x, Me.tel2x, Me.tel3x, Me.faxx, Me.bankx, Me.blzx, Me.ktox, Me.anspx, Me.emailx, Me.webx, Me.son1x, Me.gebx, Me.autogebx, Me.ltztaktux, Me.intervallx, Me.listenindexx, Me.uhrzeitx, Me.ibanx, Me.Column1, Me.Column3})
        Me.Dgv1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Dgv1.EnableHeadersVisualStyles = False
        Me.Dgv1.Location = New System.Drawing.Point(26, 50)
        Me.Dgv1.MultiSelect = False
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.ReadOnly = True
        Me.Dgv1.RowHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FloralWhite
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DarkSalmon
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dgv1.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.Dgv1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv1.Size = New System.Drawing.Size(435, 401)
        Me.Dgv1.TabIndex = 23
        Me.ToolTip2.SetToolTip(Me.Dgv1, "aktuelles Datum")
        '
        'ind
        '
        Me.ind.HeaderText = "Index"
        Me.ind.Name = "ind"
        Me.ind.ReadOnly = True
        Me.ind.Visible = False
        '
        'namex
        '
        Me.namex.HeaderText = "Bezeichnung"
        Me.namex.Name = "namex"
        Me.namex.ReadOnly = True
        Me.namex.Width = 250
        '
        'zusatzx
        '
        Me.zusatzx.HeaderText = "Zusatz"
        Me.zusatzx.Name = "zusatzx"
        Me.zusatzx.ReadOnly = True
        Me.zusatzx.Visible = False
        '
        'strx
        '
        Me.strx.HeaderText = "Straße"
        Me.strx.Name = "strx"
        Me.strx.ReadOnly = True
        Me.strx.Visible = False
        '
        'ortx
        '
        Me.ortx.HeaderText = "Ort"
        Me.ortx.Name = "ortx"
        Me.ortx.ReadOnly = True
        Me.ortx.Visible = False
        '
        'tel1x
        '
        Me.tel1x.HeaderText = "Telefon 1"
        Me.tel1x.Name = "tel1x"
        Me.tel1x.ReadOnly = True
        Me.tel1x.Visible = False
        '
        'tel2x
        '
        Me.tel2x.HeaderText = "Telefon 2"
        Me.tel2x.Name = "tel2x"
        Me.tel2x.ReadOnly = True
        Me.tel2x.Visible = False
        '
        'tel3x
        '
        Me.tel3x.HeaderText = "Telefon 3"
        Me.tel3x.Name = "tel3x"
        Me.tel3x.ReadOnly = True
        Me.tel3x.Visible = False
        '
        'faxx
        '
        Me.faxx.HeaderText = "Fax"
        Me.faxx.Name = "faxx"
        Me.faxx.ReadOnly = True
        Me.faxx.Visible = False
        '
        'bankx
        '
        Me.bankx.HeaderText = "Bank"
        Me.bankx.Name = "bankx"
        Me.bankx.ReadOnly = True
        Me.bankx.Visible = False
        '
        'blzx
        '
        Me.blzx.HeaderText = "BLZ"
        Me.blzx.Name = "blzx"
        Me.blzx.ReadOnly = True
        Me.blzx.Visible = False
        '
        'ktox
        '
        Me.ktox.HeaderText = "Konto"
        Me.ktox.Name = "ktox"
        Me.ktox.ReadOnly = True
        Me.ktox.Visible = False
        '
        'anspx
        '
        Me.anspx.HeaderText = "Ansprechpartner"
        Me.anspx.Name = "anspx"
        Me.anspx.ReadOnly = True
        Me.anspx.Visible = False
        '
        'emailx
        '
        Me.emailx.HeaderText = "Email"
        Me.emailx.Name = "emailx"
        Me.emailx.ReadOnly = True
        Me.emailx.Visible = False
        '
        'webx
        '
        Me.webx.HeaderText = "Homepage"
        Me.webx.Name = "webx"
        Me.webx.ReadOnly = True
        Me.webx.Visible = False
        '
        'son1x
        '
        Me.son1x.HeaderText = "Sonstiges"
        Me.son1x.Name = "son1x"
        Me.son1x.ReadOnly = True
        Me.son1x.Visible = False
        '
        'gebx
        '
        Me.gebx.HeaderText = "Geburtstag"
        Me.gebx.Name = "gebx"
        Me.gebx.ReadOnly = True
        Me.gebx.Width = 80
        '
        'autogebx
        '
        Me.autogebx.HeaderText = "automatische Anzeige"
        Me.autogebx.Name = "autogebx"
        Me.autogebx.ReadOnly = True
        Me.autogebx.Visible = False
        '
        'ltztaktux
        '
        Me.ltztaktux.HeaderText = "ltzt. Akt."
        Me.ltztaktux.Name = "ltztaktux"
        Me.ltztaktux.ReadOnly = True
        Me.ltztaktux.Width = 80
        '
        'intervallx
        '
        Me.intervallx.HeaderText = "Intervall"
        Me.intervallx.Name = "intervallx"
        Me.intervallx.ReadOnly = True
        Me.intervallx.Visible = False
        '
        'listenindexx
        '
        Me.listenindexx.HeaderText = "Listenindex"
        Me.listenindexx.Name = "listenindexx"
        Me.listenindexx.ReadOnly = True
        Me.listenindexx.Visible = False
        '
        'uhrzeitx
        '
        Me.uhrzeitx.HeaderText = "Uhrzeit"
        Me.uhrzeitx.Name = "uhrzeitx"
        Me.uhrzeitx.ReadOnly = True
        Me.uhrzeitx.Visible = False
        '
        'ibanx
        '
        Me.ibanx.HeaderText = "IBAN"
        Me.ibanx.Name = "ibanx"
        Me.ibanx.ReadOnly = True
        Me.ibanx.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "Endtag"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Visible = False
        '
        'Column3
        '
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column3.HeaderText = "sortDatum"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.CellTemplate.ValueType = GetType(Date)
        Me.Column3.Visible = False
        '
        'GB1
        '
        Me.GB1.Controls.Add(Me.LBLHinweis)
        Me.GB1.Controls.Add(Me.RTBSonst)
        Me.GB1.Controls.Add(Me.GBTermin)
        Me.GB1.Controls.Add(Me.GBAdresse)
        Me.GB1.Controls.Add(Me.cmdWeb)
        Me.GB1.Controls.Add(Me.LBLSon1)
        Me.GB1.Controls.Add(Me.LBLIBAN)
        Me.GB1.Controls.Add(Me.TbIBAN)
        Me.GB1.Controls.Add(Me.LBLKto)
        Me.GB1.Controls.Add(Me.LBLBLZ)
        Me.GB1.Controls.Add(Me.LBLbank)
        Me.GB1.Controls.Add(Me.tbKto)
        Me.GB1.Controls.Add(Me.tbBLZ)
        Me.GB1.Controls.Add(Me.tbBank)
        Me.GB1.Controls.Add(Me.LBLAnsp)
        Me.GB1.Controls.Add(Me.tbAnspr)
        Me.GB1.Controls.Add(Me.LBLEmail)
        Me.GB1.Controls.Add(Me.LBLTel2)
        Me.GB1.Controls.Add(Me.LBLTel1)
        Me.GB1.Controls.Add(Me.LBLTel3)
        Me.GB1.Controls.Add(Me.LBLFax)
        Me.GB1.Controls.Add(Me.tbWeb)
        Me.GB1.Controls.Add(Me.tbEmail)
        Me.GB1.Controls.Add(Me.tbFax)
        Me.GB1.Controls.Add(Me.tbTel3)
        Me.GB1.Controls.Add(Me.tbTel2)
        Me.GB1.Controls.Add(Me.tbTel1)
        Me.GB1.Controls.Add(Me.Dgv1)
        Me.GB1.Location = New System.Drawing.Point(140, 68)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(935, 616)
        Me.GB1.TabIndex = 15
        Me.GB1.TabStop = False
        Me.GB1.Text = "Liste + Datensätze"
        '
        'RTBSonst
        '
        Me.RTBSonst.BackColor = System.Drawing.Color.FloralWhite
        Me.RTBSonst.Location = New System.Drawing.Point(26, 489)
        Me.RTBSonst.Name = "RTBSonst"
        Me.RTBSonst.Size = New System.Drawing.Size(435, 96)
        Me.RTBSonst.TabIndex = 55
        Me.RTBSonst.Text = ""
        '
        'GBTermin
        '
        Me.GBTermin.Controls.Add(Me.LBLbisMonat)
        Me.GBTermin.Controls.Add(Me.Label4)
        Me.GBTermin.Controls.Add(Me.UPDBis)
        Me.GBTermin.Controls.Add(Me.CHKeinmalig)
        Me.GBTermin.Controls.Add(Me.CHKDauertermin)
        Me.GBTermin.Controls.Add(Me.Label3)
        Me.GBTermin.Controls.Add(Me.Label2)
        Me.GBTermin.Controls.Add(Me.TBTerminname)
        Me.GBTermin.Controls.Add(Me.CBJahrausw)
        Me.GBTermin.Controls.Add(Me.TBTermin)
        Me.GBTermin.Controls.Add(Me.tbuhrz)
        Me.GBTermin.Controls.Add(Me.lblUhrz)
        Me.GBTermin.Controls.Add(Me.optViertelj)
        Me.GBTermin.Controls.Add(Me.optMonatl)
        Me.GBTermin.Controls.Add(Me.chkIntervall)
        Me.GBTermin.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBTermin.Location = New System.Drawing.Point(100, 242)
        Me.GBTermin.Name = "GBTermin"
        Me.GBTermin.Size = New System.Drawing.Size(416, 209)
        Me.GBTermin.TabIndex = 19
        Me.GBTermin.TabStop = False
        Me.GBTermin.Text = "Termine"
        Me.GBTermin.Visible = False
        '
        'LBLbisMonat
        '
        Me.LBLbisMonat.AutoSize = True
        Me.LBLbisMonat.Location = New System.Drawing.Point(343, 59)
        Me.LBLbisMonat.Name = "LBLbisMonat"
        Me.LBLbisMonat.Size = New System.Drawing.Size(32, 17)
        Me.LBLbisMonat.TabIndex = 92
        Me.LBLbisMonat.Text = ".12."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(262, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 17)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "bis"
        '
        'UPDBis
        '
        Me.UPDBis.BackColor = System.Drawing.SystemColors.Control
        Me.UPDBis.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UPDBis.ForeColor = System.Drawing.Color.Maroon
        Me.UPDBis.Location = New System.Drawing.Point(294, 57)
        Me.UPDBis.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.UPDBis.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDBis.Name = "UPDBis"
        Me.UPDBis.Size = New System.Drawing.Size(43, 23)
        Me.UPDBis.TabIndex = 90
        Me.UPDBis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDBis.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CHKeinmalig
        '
        Me.CHKeinmalig.AutoSize = True
        Me.CHKeinmalig.BackColor = System.Drawing.SystemColors.Control
        Me.CHKeinmalig.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHKeinmalig.ForeColor = System.Drawing.Color.Maroon
        Me.CHKeinmalig.Location = New System.Drawing.Point(20, 113)
        Me.CHKeinmalig.Name = "CHKeinmalig"
        Me.CHKeinmalig.Size = New System.Drawing.Size(157, 21)
        Me.CHKeinmalig.TabIndex = 89
        Me.CHKeinmalig.Text = "einmaliger Termin"
        Me.CHKeinmalig.UseVisualStyleBackColor = False
        '
        'CHKDauertermin
        '
        Me.CHKDauertermin.AutoSize = True
        Me.CHKDauertermin.BackColor = System.Drawing.SystemColors.Control
        Me.CHKDauertermin.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHKDauertermin.ForeColor = System.Drawing.Color.Maroon
        Me.CHKDauertermin.Location = New System.Drawing.Point(20, 140)
        Me.CHKDauertermin.Name = "CHKDauertermin"
        Me.CHKDauertermin.Size = New System.Drawing.Size(116, 21)
        Me.CHKDauertermin.TabIndex = 88
        Me.CHKDauertermin.Text = "Dauertermin"
        Me.CHKDauertermin.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(113, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 20)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "Termin"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.TabIndex = 82
        Me.Label2.Text = "Bezeichnung"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TBTerminname
        '
        Me.TBTerminname.BackColor = System.Drawing.SystemColors.Window
        Me.TBTerminname.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBTerminname.Location = New System.Drawing.Point(116, 24)
        Me.TBTerminname.Name = "TBTerminname"
        Me.TBTerminname.Size = New System.Drawing.Size(273, 23)
        Me.TBTerminname.TabIndex = 81
        '
        'CBJahrausw
        '
        Me.CBJahrausw.BackColor = System.Drawing.SystemColors.Window
        Me.CBJahrausw.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBJahrausw.ForeColor = System.Drawing.Color.Maroon
        Me.CBJahrausw.FormattingEnabled = True
        Me.CBJahrausw.Location = New System.Drawing.Point(23, 56)
        Me.CBJahrausw.Name = "CBJahrausw"
        Me.CBJahrausw.Size = New System.Drawing.Size(84, 24)
        Me.CBJahrausw.TabIndex = 0
        '
        'TBTermin
        '
        Me.TBTermin.BackColor = System.Drawing.SystemColors.Window
        Me.TBTermin.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBTermin.Location = New System.Drawing.Point(172, 56)
        Me.TBTermin.Name = "TBTermin"
        Me.TBTermin.Size = New System.Drawing.Size(84, 23)
        Me.TBTermin.TabIndex = 80
        '
        'tbuhrz
        '
        Me.tbuhrz.BackColor = System.Drawing.SystemColors.Window
        Me.tbuhrz.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbuhrz.ForeColor = System.Drawing.Color.Maroon
        Me.tbuhrz.Location = New System.Drawing.Point(294, 86)
        Me.tbuhrz.Name = "tbuhrz"
        Me.tbuhrz.Size = New System.Drawing.Size(44, 23)
        Me.tbuhrz.TabIndex = 79
        '
        'lblUhrz
        '
        Me.lblUhrz.AutoSize = True
        Me.lblUhrz.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUhrz.ForeColor = System.Drawing.Color.Maroon
        Me.lblUhrz.Location = New System.Drawing.Point(235, 89)
        Me.lblUhrz.Name = "lblUhrz"
        Me.lblUhrz.Size = New System.Drawing.Size(53, 17)
        Me.lblUhrz.TabIndex = 78
        Me.lblUhrz.Text = "Uhrzeit"
        '
        'optViertelj
        '
        Me.optViertelj.AutoSize = True
        Me.optViertelj.BackColor = System.Drawing.SystemColors.Control
        Me.optViertelj.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optViertelj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.optViertelj.Location = New System.Drawing.Point(229, 166)
        Me.optViertelj.Name = "optViertelj"
        Me.optViertelj.Size = New System.Drawing.Size(109, 21)
        Me.optViertelj.TabIndex = 77
        Me.optViertelj.Text = "vierteljährlich"
        Me.optViertelj.UseVisualStyleBackColor = False
        '
        'optMonatl
        '
        Me.optMonatl.AutoSize = True
        Me.optMonatl.BackColor = System.Drawing.SystemColors.Control
        Me.optMonatl.Checked = True
        Me.optMonatl.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMonatl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.optMonatl.Location = New System.Drawing.Point(137, 166)
        Me.optMonatl.Name = "optMonatl"
        Me.optMonatl.Size = New System.Drawing.Size(86, 21)
        Me.optMonatl.TabIndex = 76
        Me.optMonatl.TabStop = True
        Me.optMonatl.Text = "monatlich"
        Me.optMonatl.UseVisualStyleBackColor = False
        '
        'chkIntervall
        '
        Me.chkIntervall.AutoSize = True
        Me.chkIntervall.BackColor = System.Drawing.SystemColors.Control
        Me.chkIntervall.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIntervall.ForeColor = System.Drawing.Color.DarkBlue
        Me.chkIntervall.Location = New System.Drawing.Point(20, 167)
        Me.chkIntervall.Name = "chkIntervall"
        Me.chkIntervall.Size = New System.Drawing.Size(85, 21)
        Me.chkIntervall.TabIndex = 75
        Me.chkIntervall.Text = "Intervall"
        Me.chkIntervall.UseVisualStyleBackColor = False
        '
        'GBAdresse
        '
        Me.GBAdresse.Controls.Add(Me.CHKab50)
        Me.GBAdresse.Controls.Add(Me.LBLDatIndex)
        Me.GBAdresse.Controls.Add(Me.Label1)
        Me.GBAdresse.Controls.Add(Me.lblGeb)
        Me.GBAdresse.Controls.Add(Me.lblOrt)
        Me.GBAdresse.Controls.Add(Me.lblStr)
        Me.GBAdresse.Controls.Add(Me.lblZusatz)
        Me.GBAdresse.Controls.Add(Me.lblName)
        Me.GBAdresse.Controls.Add(Me.ChkAuto)
        Me.GBAdresse.Controls.Add(Me.tbZusatz)
        Me.GBAdresse.Controls.Add(Me.tbGeb)
        Me.GBAdresse.Controls.Add(Me.tbOrt)
        Me.GBAdresse.Controls.Add(Me.tbStr)
        Me.GBAdresse.Controls.Add(Me.tbName)
        Me.GBAdresse.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBAdresse.Location = New System.Drawing.Point(495, 44)
        Me.GBAdresse.Name = "GBAdresse"
        Me.GBAdresse.Size = New System.Drawing.Size(416, 226)
        Me.GBAdresse.TabIndex = 19
        Me.GBAdresse.TabStop = False
        '
        'CHKab50
        '
        Me.CHKab50.Location = New System.Drawing.Point(219, 172)
        Me.CHKab50.Name = "CHKab50"
        Me.CHKab50.Size = New System.Drawing.Size(185, 24)
        Me.CHKab50.TabIndex = 80
        Me.CHKab50.Text = "nur ab 50 alle 5 Jahre"
        Me.CHKab50.UseVisualStyleBackColor = True
        '
        'LBLDatIndex
        '
        Me.LBLDatIndex.ForeColor = System.Drawing.Color.Maroon
        Me.LBLDatIndex.Location = New System.Drawing.Point(96, 175)
        Me.LBLDatIndex.Name = "LBLDatIndex"
        Me.LBLDatIndex.Size = New System.Drawing.Size(52, 20)
        Me.LBLDatIndex.TabIndex = 79
        Me.LBLDatIndex.Text = "index"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(0, 175)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "Datenindex:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblGeb
        '
        Me.lblGeb.Location = New System.Drawing.Point(3, 142)
        Me.lblGeb.Name = "lblGeb"
        Me.lblGeb.Size = New System.Drawing.Size(87, 20)
        Me.lblGeb.TabIndex = 76
        Me.lblGeb.Text = "Geburtstag"
        Me.lblGeb.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblOrt
        '
        Me.lblOrt.Location = New System.Drawing.Point(14, 112)
        Me.lblOrt.Name = "lblOrt"
        Me.lblOrt.Size = New System.Drawing.Size(77, 17)
        Me.lblOrt.TabIndex = 75
        Me.lblOrt.Text = "PLZ, Ort"
        Me.lblOrt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStr
        '
        Me.lblStr.Location = New System.Drawing.Point(14, 85)
        Me.lblStr.Name = "lblStr"
        Me.lblStr.Size = New System.Drawing.Size(77, 17)
        Me.lblStr.TabIndex = 74
        Me.lblStr.Text = "Straße"
        Me.lblStr.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblZusatz
        '
        Me.lblZusatz.Location = New System.Drawing.Point(14, 55)
        Me.lblZusatz.Name = "lblZusatz"
        Me.lblZusatz.Size = New System.Drawing.Size(77, 21)
        Me.lblZusatz.TabIndex = 73
        Me.lblZusatz.Text = "Zusatz"
        Me.lblZusatz.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(17, 29)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(75, 20)
        Me.lblName.TabIndex = 72
        Me.lblName.Text = "Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ChkAuto
        '
        Me.ChkAuto.Location = New System.Drawing.Point(219, 141)
        Me.ChkAuto.Name = "ChkAuto"
        Me.ChkAuto.Size = New System.Drawing.Size(185, 42)
        Me.ChkAuto.TabIndex = 71
        Me.ChkAuto.Text = "jährliche autom. Anzeige"
        Me.ChkAuto.UseVisualStyleBackColor = True
        '
        'tbZusatz
        '
        Me.tbZusatz.Location = New System.Drawing.Point(96, 55)
        Me.tbZusatz.Name = "tbZusatz"
        Me.tbZusatz.Size = New System.Drawing.Size(284, 23)
        Me.tbZusatz.TabIndex = 70
        '
        'tbGeb
        '
        Me.tbGeb.Location = New System.Drawing.Point(96, 139)
        Me.tbGeb.Name = "tbGeb"
        Me.tbGeb.Size = New System.Drawing.Size(93, 23)
        Me.tbGeb.TabIndex = 69
        '
        'tbOrt
        '
        Me.tbOrt.Location = New System.Drawing.Point(96, 112)
        Me.tbOrt.Name = "tbOrt"
        Me.tbOrt.Size = New System.Drawing.Size(284, 23)
        Me.tbOrt.TabIndex = 68
        '
        'tbStr
        '
        Me.tbStr.Location = New System.Drawing.Point(96, 85)
        Me.tbStr.Name = "tbStr"
        Me.tbStr.Size = New System.Drawing.Size(284, 23)
        Me.tbStr.TabIndex = 67
        '
        'tbName
        '
        Me.tbName.Location = New System.Drawing.Point(96, 28)
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(284, 23)
        Me.tbName.TabIndex = 66
        '
        'cmdWeb
        '
        Me.cmdWeb.FlatAppearance.BorderSize = 0
        Me.cmdWeb.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.cmdWeb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdWeb.Location = New System.Drawing.Point(525, 533)
        Me.cmdWeb.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdWeb.Name = "cmdWeb"
        Me.cmdWeb.Size = New System.Drawing.Size(84, 29)
        Me.cmdWeb.TabIndex = 54
        Me.cmdWeb.Text = "Homepage"
        Me.cmdWeb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdWeb.UseVisualStyleBackColor = True
        '
        'LBLSon1
        '
        Me.LBLSon1.AutoSize = True
        Me.LBLSon1.Location = New System.Drawing.Point(23, 471)
        Me.LBLSon1.Name = "LBLSon1"
        Me.LBLSon1.Size = New System.Drawing.Size(64, 15)
        Me.LBLSon1.TabIndex = 50
        Me.LBLSon1.Text = "Sonstiges:"
        '
        'LBLIBAN
        '
        Me.LBLIBAN.Location = New System.Drawing.Point(554, 379)
        Me.LBLIBAN.Name = "LBLIBAN"
        Me.LBLIBAN.Size = New System.Drawing.Size(45, 15)
        Me.LBLIBAN.TabIndex = 45
        Me.LBLIBAN.Text = "IBAN"
        Me.LBLIBAN.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TbIBAN
        '
        Me.TbIBAN.Location = New System.Drawing.Point(615, 376)
        Me.TbIBAN.Name = "TbIBAN"
        Me.TbIBAN.Size = New System.Drawing.Size(284, 21)
        Me.TbIBAN.TabIndex = 44
        '
        'LBLKto
        '
        Me.LBLKto.Location = New System.Drawing.Point(554, 352)
        Me.LBLKto.Name = "LBLKto"
        Me.LBLKto.Size = New System.Drawing.Size(45, 15)
        Me.LBLKto.TabIndex = 43
        Me.LBLKto.Text = "Konto"
        Me.LBLKto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBLBLZ
        '
        Me.LBLBLZ.Location = New System.Drawing.Point(554, 325)
        Me.LBLBLZ.Name = "LBLBLZ"
        Me.LBLBLZ.Size = New System.Drawing.Size(45, 15)
        Me.LBLBLZ.TabIndex = 42
        Me.LBLBLZ.Text = "BLZ"
        Me.LBLBLZ.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBLbank
        '
        Me.LBLbank.Location = New System.Drawing.Point(554, 298)
        Me.LBLbank.Name = "LBLbank"
        Me.LBLbank.Size = New System.Drawing.Size(45, 15)
        Me.LBLbank.TabIndex = 41
        Me.LBLbank.Text = "Bank"
        Me.LBLbank.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbKto
        '
        Me.tbKto.Location = New System.Drawing.Point(615, 349)
        Me.tbKto.Name = "tbKto"
        Me.tbKto.Size = New System.Drawing.Size(284, 21)
        Me.tbKto.TabIndex = 40
        '
        'tbBLZ
        '
        Me.tbBLZ.Location = New System.Drawing.Point(615, 322)
        Me.tbBLZ.Name = "tbBLZ"
        Me.tbBLZ.Size = New System.Drawing.Size(284, 21)
        Me.tbBLZ.TabIndex = 39
        '
        'tbBank
        '
        Me.tbBank.Location = New System.Drawing.Point(615, 295)
        Me.tbBank.Name = "tbBank"
        Me.tbBank.Size = New System.Drawing.Size(284, 21)
        Me.tbBank.TabIndex = 38
        '
        'LBLAnsp
        '
        Me.LBLAnsp.Location = New System.Drawing.Point(546, 564)
        Me.LBLAnsp.Name = "LBLAnsp"
        Me.LBLAnsp.Size = New System.Drawing.Size(63, 41)
        Me.LBLAnsp.TabIndex = 37
        Me.LBLAnsp.Text = "Ansprech-partner"
        Me.LBLAnsp.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbAnspr
        '
        Me.tbAnspr.Location = New System.Drawing.Point(615, 564)
        Me.tbAnspr.Name = "tbAnspr"
        Me.tbAnspr.Size = New System.Drawing.Size(284, 21)
        Me.tbAnspr.TabIndex = 36
        '
        'LBLEmail
        '
        Me.LBLEmail.Location = New System.Drawing.Point(533, 513)
        Me.LBLEmail.Name = "LBLEmail"
        Me.LBLEmail.Size = New System.Drawing.Size(76, 21)
        Me.LBLEmail.TabIndex = 34
        Me.LBLEmail.Text = "Email"
        Me.LBLEmail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBLTel2
        '
        Me.LBLTel2.Location = New System.Drawing.Point(533, 429)
        Me.LBLTel2.Name = "LBLTel2"
        Me.LBLTel2.Size = New System.Drawing.Size(76, 21)
        Me.LBLTel2.TabIndex = 33
        Me.LBLTel2.Text = "Telefon 2"
        Me.LBLTel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBLTel1
        '
        Me.LBLTel1.Location = New System.Drawing.Point(533, 405)
        Me.LBLTel1.Name = "LBLTel1"
        Me.LBLTel1.Size = New System.Drawing.Size(76, 21)
        Me.LBLTel1.TabIndex = 32
        Me.LBLTel1.Text = "Telefon 1"
        Me.LBLTel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBLTel3
        '
        Me.LBLTel3.Location = New System.Drawing.Point(533, 456)
        Me.LBLTel3.Name = "LBLTel3"
        Me.LBLTel3.Size = New System.Drawing.Size(76, 21)
        Me.LBLTel3.TabIndex = 31
        Me.LBLTel3.Text = "Telefon 3"
        Me.LBLTel3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBLFax
        '
        Me.LBLFax.Location = New System.Drawing.Point(554, 486)
        Me.LBLFax.Name = "LBLFax"
        Me.LBLFax.Size = New System.Drawing.Size(51, 21)
        Me.LBLFax.TabIndex = 30
        Me.LBLFax.Text = "Fax"
        Me.LBLFax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbWeb
        '
        Me.tbWeb.Location = New System.Drawing.Point(615, 537)
        Me.tbWeb.Name = "tbWeb"
        Me.tbWeb.Size = New System.Drawing.Size(284, 21)
        Me.tbWeb.TabIndex = 29
        '
        'tbEmail
        '
        Me.tbEmail.Location = New System.Drawing.Point(615, 510)
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(284, 21)
        Me.tbEmail.TabIndex = 28
        '
        'tbFax
        '
        Me.tbFax.Location = New System.Drawing.Point(615, 483)
        Me.tbFax.Name = "tbFax"
        Me.tbFax.Size = New System.Drawing.Size(284, 21)
        Me.tbFax.TabIndex = 27
        '
        'tbTel3
        '
        Me.tbTel3.Location = New System.Drawing.Point(615, 456)
        Me.tbTel3.Name = "tbTel3"
        Me.tbTel3.Size = New System.Drawing.Size(284, 21)
        Me.tbTel3.TabIndex = 26
        '
        'tbTel2
        '
        Me.tbTel2.Location = New System.Drawing.Point(615, 429)
        Me.tbTel2.Name = "tbTel2"
        Me.tbTel2.Size = New System.Drawing.Size(284, 21)
        Me.tbTel2.TabIndex = 25
        '
        'tbTel1
        '
        Me.tbTel1.Location = New System.Drawing.Point(615, 402)
        Me.tbTel1.Name = "tbTel1"
        Me.tbTel1.Size = New System.Drawing.Size(284, 21)
        Me.tbTel1.TabIndex = 24
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.cmdneu, Me.cmdMehrneu, Me.cmdlösch, Me.cmdspeich, Me.cmdsuch, Me.cmdkop, Me.cmdListänd, Me.ToolStripButtonDruck, Me.ToolStripLabel1, Me.cmdNutzer, Me.cmdListen, Me.cmdAutom, Me.cmdPartner, Me.ToolStripSeparator1})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 68)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(2)
        Me.ToolStrip1.Size = New System.Drawing.Size(100, 655)
        Me.ToolStrip1.TabIndex = 16
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.AutoSize = False
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(95, 30)
        Me.ToolStripLabel2.Text = "Daten"
        Me.ToolStripLabel2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cmdneu
        '
        Me.cmdneu.AutoSize = False
        Me.cmdneu.BackColor = System.Drawing.Color.DarkKhaki
        Me.cmdneu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdneu.Image = CType(resources.GetObject("cmdneu.Image"), System.Drawing.Image)
        Me.cmdneu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdneu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdneu.Name = "cmdneu"
        Me.cmdneu.Padding = New System.Windows.Forms.Padding(2)
        Me.cmdneu.Size = New System.Drawing.Size(98, 50)
        Me.cmdneu.Text = "ToolStripButton6"
        Me.cmdneu.ToolTipText = "ein neuer Datensatz"
        '
        'cmdMehrneu
        '
        Me.cmdMehrneu.AutoSize = False
        Me.cmdMehrneu.BackColor = System.Drawing.Color.DarkKhaki
        Me.cmdMehrneu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdMehrneu.Image = CType(resources.GetObject("cmdMehrneu.Image"), System.Drawing.Image)
        Me.cmdMehrneu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdMehrneu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdMehrneu.Name = "cmdMehrneu"
        Me.cmdMehrneu.Padding = New System.Windows.Forms.Padding(2)
        Me.cmdMehrneu.Size = New System.Drawing.Size(98, 50)
        Me.cmdMehrneu.Text = "ToolStripButton5"
        Me.cmdMehrneu.ToolTipText = "mehrere neue Datensätze"
        '
        'cmdlösch
        '
        Me.cmdlösch.AutoSize = False
        Me.cmdlösch.BackColor = System.Drawing.Color.LightCoral
        Me.cmdlösch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdlösch.Image = CType(resources.GetObject("cmdlösch.Image"), System.Drawing.Image)
        Me.cmdlösch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdlösch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdlösch.Name = "cmdlösch"
        Me.cmdlösch.Size = New System.Drawing.Size(98, 50)
        Me.cmdlösch.Text = "ToolStripButton4"
        Me.cmdlösch.ToolTipText = "Datensatz löschen"
        '
        'cmdspeich
        '
        Me.cmdspeich.AutoSize = False
        Me.cmdspeich.BackColor = System.Drawing.Color.GreenYellow
        Me.cmdspeich.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdspeich.Image = CType(resources.GetObject("cmdspeich.Image"), System.Drawing.Image)
        Me.cmdspeich.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdspeich.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdspeich.Name = "cmdspeich"
        Me.cmdspeich.Size = New System.Drawing.Size(98, 50)
        Me.cmdspeich.Text = "ToolStripButton1"
        Me.cmdspeich.ToolTipText = "Datensatz speichern"
        '
        'cmdsuch
        '
        Me.cmdsuch.AutoSize = False
        Me.cmdsuch.BackColor = System.Drawing.Color.LightGray
        Me.cmdsuch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdsuch.Image = CType(resources.GetObject("cmdsuch.Image"), System.Drawing.Image)
        Me.cmdsuch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdsuch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsuch.Name = "cmdsuch"
        Me.cmdsuch.Padding = New System.Windows.Forms.Padding(2)
        Me.cmdsuch.Size = New System.Drawing.Size(98, 50)
        Me.cmdsuch.Text = "ToolStripButton3"
        Me.cmdsuch.ToolTipText = "Eintrag suchen"
        '
        'cmdkop
        '
        Me.cmdkop.AutoSize = False
        Me.cmdkop.BackColor = System.Drawing.Color.LightGray
        Me.cmdkop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdkop.Image = CType(resources.GetObject("cmdkop.Image"), System.Drawing.Image)
        Me.cmdkop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdkop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdkop.Name = "cmdkop"
        Me.cmdkop.Size = New System.Drawing.Size(98, 50)
        Me.cmdkop.Text = "ToolStripButton2"
        Me.cmdkop.ToolTipText = "Adresse in die Zwischenablage kopieren"
        '
        'cmdListänd
        '
        Me.cmdListänd.AutoSize = False
        Me.cmdListänd.BackColor = System.Drawing.Color.LightGray
        Me.cmdListänd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmdListänd.Image = CType(resources.GetObject("cmdListänd.Image"), System.Drawing.Image)
        Me.cmdListänd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdListänd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdListänd.Name = "cmdListänd"
        Me.cmdListänd.Size = New System.Drawing.Size(98, 50)
        Me.cmdListänd.ToolTipText = "Listenzugehörigkeit ändern"
        '
        'ToolStripButtonDruck
        '
        Me.ToolStripButtonDruck.AutoSize = False
        Me.ToolStripButtonDruck.BackColor = System.Drawing.Color.Tan
        Me.ToolStripButtonDruck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonDruck.Image = CType(resources.GetObject("ToolStripButtonDruck.Image"), System.Drawing.Image)
        Me.ToolStripButtonDruck.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonDruck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonDruck.Name = "ToolStripButtonDruck"
        Me.ToolStripButtonDruck.Size = New System.Drawing.Size(98, 50)
        Me.ToolStripButtonDruck.ToolTipText = "Daten aus dieser Liste drucken /speichern"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(98, 50)
        Me.ToolStripLabel1.Text = "Verwaltung"
        Me.ToolStripLabel1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cmdNutzer
        '
        Me.cmdNutzer.AutoSize = False
        Me.cmdNutzer.BackColor = System.Drawing.Color.LightGray
        Me.cmdNutzer.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmdNutzer.Image = CType(resources.GetObject("cmdNutzer.Image"), System.Drawing.Image)
        Me.cmdNutzer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNutzer.Name = "cmdNutzer"
        Me.cmdNutzer.Size = New System.Drawing.Size(98, 25)
        Me.cmdNutzer.Text = "Nutzer"
        Me.cmdNutzer.ToolTipText = "Nutzer verwalten"
        '
        'cmdListen
        '
        Me.cmdListen.AutoSize = False
        Me.cmdListen.BackColor = System.Drawing.Color.LightGray
        Me.cmdListen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdListen.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmdListen.Image = CType(resources.GetObject("cmdListen.Image"), System.Drawing.Image)
        Me.cmdListen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdListen.Name = "cmdListen"
        Me.cmdListen.Size = New System.Drawing.Size(98, 25)
        Me.cmdListen.Text = "Listen"
        Me.cmdListen.ToolTipText = "Listen verwalten"
        '
        'cmdAutom
        '
        Me.cmdAutom.AutoSize = False
        Me.cmdAutom.BackColor = System.Drawing.Color.LightGray
        Me.cmdAutom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdAutom.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmdAutom.Image = CType(resources.GetObject("cmdAutom.Image"), System.Drawing.Image)
        Me.cmdAutom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAutom.Name = "cmdAutom"
        Me.cmdAutom.Size = New System.Drawing.Size(98, 25)
        Me.cmdAutom.Text = "autom. Anzeige"
        Me.cmdAutom.ToolTipText = "autom. Anzeige verwalten"
        '
        'cmdPartner
        '
        Me.cmdPartner.AutoSize = False
        Me.cmdPartner.BackColor = System.Drawing.Color.LightGray
        Me.cmdPartner.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmdPartner.Image = CType(resources.GetObject("cmdPartner.Image"), System.Drawing.Image)
        Me.cmdPartner.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPartner.Name = "cmdPartner"
        Me.cmdPartner.Size = New System.Drawing.Size(95, 20)
        Me.cmdPartner.Text = "PartnerDB"
        Me.cmdPartner.ToolTipText = "Partnerdatenbank verwalten"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(95, 6)
        '
        'Pbtermin
        '
        Me.Pbtermin.Image = CType(resources.GetObject("Pbtermin.Image"), System.Drawing.Image)
        Me.Pbtermin.Location = New System.Drawing.Point(905, 27)
        Me.Pbtermin.Name = "Pbtermin"
        Me.Pbtermin.Size = New System.Drawing.Size(16, 16)
        Me.Pbtermin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pbtermin.TabIndex = 17
        Me.Pbtermin.TabStop = False
        Me.Pbtermin.Visible = False
        '
        'PbGeb
        '
        Me.PbGeb.Image = CType(resources.GetObject("PbGeb.Image"), System.Drawing.Image)
        Me.PbGeb.Location = New System.Drawing.Point(927, 27)
        Me.PbGeb.Name = "PbGeb"
        Me.PbGeb.Size = New System.Drawing.Size(16, 16)
        Me.PbGeb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PbGeb.TabIndex = 18
        Me.PbGeb.TabStop = False
        Me.PbGeb.Visible = False
        '
        'TimerOK
        '
        Me.TimerOK.Interval = 1000
        '
        'PBOK
        '
        Me.PBOK.Image = CType(resources.GetObject("PBOK.Image"), System.Drawing.Image)
        Me.PBOK.Location = New System.Drawing.Point(97, 274)
        Me.PBOK.Name = "PBOK"
        Me.PBOK.Size = New System.Drawing.Size(37, 34)
        Me.PBOK.TabIndex = 19
        Me.PBOK.TabStop = False
        Me.PBOK.Visible = False
        '
        'PbSpeich
        '
        Me.PbSpeich.Image = CType(resources.GetObject("PbSpeich.Image"), System.Drawing.Image)
        Me.PbSpeich.Location = New System.Drawing.Point(97, 243)
        Me.PbSpeich.Name = "PbSpeich"
        Me.PbSpeich.Size = New System.Drawing.Size(37, 34)
        Me.PbSpeich.TabIndex = 20
        Me.PbSpeich.TabStop = False
        Me.PbSpeich.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'LBLHinweis
        '
        Me.LBLHinweis.AutoSize = True
        Me.LBLHinweis.BackColor = System.Drawing.Color.Yellow
        Me.LBLHinweis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBLHinweis.ForeColor = System.Drawing.Color.Red
        Me.LBLHinweis.Location = New System.Drawing.Point(477, 496)
        Me.LBLHinweis.Name = "LBLHinweis"
        Me.LBLHinweis.Size = New System.Drawing.Size(53, 17)
        Me.LBLHinweis.TabIndex = 56
        Me.LBLHinweis.Text = "Hinweis"
        Me.LBLHinweis.Visible = False
        '
        'Frmdeck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1103, 712)
        Me.Controls.Add(Me.PbSpeich)
        Me.Controls.Add(Me.PBOK)
        Me.Controls.Add(Me.PbGeb)
        Me.Controls.Add(Me.Pbtermin)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GB1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Maroon
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Frmdeck"
        Me.Text = "habu - Adressbuch"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.GBTermin.ResumeLayout(False)
        Me.GBTermin.PerformLayout()
        CType(Me.UPDBis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBAdresse.ResumeLayout(False)
        Me.GBAdresse.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Pbtermin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbGeb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbSpeich, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
