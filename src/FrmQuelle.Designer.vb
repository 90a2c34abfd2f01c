<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmQuelle
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmQuelle))
        Me.lblDatbank = New System.Windows.Forms.Label()
        Me.lstTab = New System.Windows.Forms.ListBox()
        Me.GBAusw = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LstIndex = New System.Windows.Forms.ListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.updvon = New System.Windows.Forms.NumericUpDown()
        Me.updbis = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdVonBis = New System.Windows.Forms.Button()
        Me.cmdKeine = New System.Windows.Forms.Button()
        Me.cmdAlle = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblAnz = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.GBImport = New System.Windows.Forms.GroupBox()
        Me.DGVListen = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.optNeu = New System.Windows.Forms.RadioButton()
        Me.optvorh = New System.Windows.Forms.RadioButton()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.GBneuList = New System.Windows.Forms.GroupBox()
        Me.optTerm = New System.Windows.Forms.RadioButton()
        Me.optAllg = New System.Windows.Forms.RadioButton()
        Me.tbName = New System.Windows.Forms.TextBox()
        Me.GBSpzuord = New System.Windows.Forms.GroupBox()
        Me.chkGebu = New System.Windows.Forms.CheckBox()
        Me.chkSonst4 = New System.Windows.Forms.CheckBox()
        Me.chkSonst3 = New System.Windows.Forms.CheckBox()
        Me.chkSonst2 = New System.Windows.Forms.CheckBox()
        Me.chkSonst1 = New System.Windows.Forms.CheckBox()
        Me.chkAnsp = New System.Windows.Forms.CheckBox()
        Me.chkKto = New System.Windows.Forms.CheckBox()
        Me.chkBLZ = New System.Windows.Forms.CheckBox()
        Me.chkBank = New System.Windows.Forms.CheckBox()
        Me.chkWeb = New System.Windows.Forms.CheckBox()
        Me.chkEmail = New System.Windows.Forms.CheckBox()
        Me.chkFax = New System.Windows.Forms.CheckBox()
        Me.chkTel3 = New System.Windows.Forms.CheckBox()
        Me.chkZusatz = New System.Windows.Forms.CheckBox()
        Me.chkTel2 = New System.Windows.Forms.CheckBox()
        Me.chkTel1 = New System.Windows.Forms.CheckBox()
        Me.chkOrt = New System.Windows.Forms.CheckBox()
        Me.chkStr = New System.Windows.Forms.CheckBox()
        Me.chkName = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GBAusw.SuspendLayout()
        CType(Me.updvon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updbis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBImport.SuspendLayout()
        CType(Me.DGVListen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBneuList.SuspendLayout()
        Me.GBSpzuord.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDatbank
        '
        Me.lblDatbank.ForeColor = System.Drawing.Color.Blue
        Me.lblDatbank.Location = New System.Drawing.Point(31, 9)
        Me.lblDatbank.Name = "lblDatbank"
        Me.lblDatbank.Size = New System.Drawing.Size(1126, 24)
        Me.lblDatbank.TabIndex = 0
        Me.lblDatbank.Text = "gewählte Datenbank"
        '
        'lstTab
        '
        Me.lstTab.BackColor = System.Drawing.SystemColors.Info
        Me.lstTab.FormattingEnabled = True
        Me.lstTab.ItemHeight = 15
        Me.lstTab.Location = New System.Drawing.Point(32, 81)
        Me.lstTab.Name = "lstTab"
        Me.lstTab.Size = New System.Drawing.Size(169, 124)
        Me.lstTab.TabIndex = 2
        '
        'GBAusw
        '
        Me.GBAusw.Controls.Add(Me.Label4)
        Me.GBAusw.Controls.Add(Me.LstIndex)
        Me.GBAusw.Controls.Add(Me.Label6)
        Me.GBAusw.Controls.Add(Me.updvon)
        Me.GBAusw.Controls.Add(Me.updbis)
        Me.GBAusw.Controls.Add(Me.Label3)
        Me.GBAusw.Controls.Add(Me.Label2)
        Me.GBAusw.Controls.Add(Me.cmdVonBis)
        Me.GBAusw.Controls.Add(Me.cmdKeine)
        Me.GBAusw.Controls.Add(Me.cmdAlle)
        Me.GBAusw.Enabled = False
        Me.GBAusw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBAusw.Location = New System.Drawing.Point(34, 222)
        Me.GBAusw.Name = "GBAusw"
        Me.GBAusw.Size = New System.Drawing.Size(167, 336)
        Me.GBAusw.TabIndex = 6
        Me.GBAusw.TabStop = False
        Me.GBAusw.Text = "Datensätze auswählen"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(43, 218)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 15)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "nach Listindex:"
        '
        'LstIndex
        '
        Me.LstIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstIndex.ForeColor = System.Drawing.Color.Blue
        Me.LstIndex.FormattingEnabled = True
        Me.LstIndex.ItemHeight = 15
        Me.LstIndex.Location = New System.Drawing.Point(55, 244)
        Me.LstIndex.Name = "LstIndex"
        Me.LstIndex.Size = New System.Drawing.Size(54, 79)
        Me.LstIndex.Sorted = True
        Me.LstIndex.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(10, 203)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "bei Access"
        '
        'updvon
        '
        Me.updvon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updvon.Location = New System.Drawing.Point(86, 89)
        Me.updvon.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.updvon.Name = "updvon"
        Me.updvon.Size = New System.Drawing.Size(61, 21)
        Me.updvon.TabIndex = 8
        Me.updvon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.updvon.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'updbis
        '
        Me.updbis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updbis.Location = New System.Drawing.Point(86, 116)
        Me.updbis.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.updbis.Name = "updbis"
        Me.updbis.Size = New System.Drawing.Size(61, 21)
        Me.updbis.TabIndex = 7
        Me.updbis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.updbis.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "bis Zeile"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "von Zeile"
        '
        'cmdVonBis
        '
        Me.cmdVonBis.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdVonBis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVonBis.Location = New System.Drawing.Point(46, 143)
        Me.cmdVonBis.Name = "cmdVonBis"
        Me.cmdVonBis.Size = New System.Drawing.Size(75, 28)
        Me.cmdVonBis.TabIndex = 2
        Me.cmdVonBis.Text = "auswählen"
        Me.cmdVonBis.UseVisualStyleBackColor = False
        '
        'cmdKeine
        '
        Me.cmdKeine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeine.Location = New System.Drawing.Point(87, 33)
        Me.cmdKeine.Name = "cmdKeine"
        Me.cmdKeine.Size = New System.Drawing.Size(60, 32)
        Me.cmdKeine.TabIndex = 1
        Me.cmdKeine.Text = "keine"
        Me.cmdKeine.UseVisualStyleBackColor = True
        '
        'cmdAlle
        '
        Me.cmdAlle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAlle.Location = New System.Drawing.Point(13, 33)
        Me.cmdAlle.Name = "cmdAlle"
        Me.cmdAlle.Size = New System.Drawing.Size(61, 32)
        Me.cmdAlle.TabIndex = 0
        Me.cmdAlle.Text = "alle"
        Me.cmdAlle.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(444, 425)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(713, 10)
        Me.ProgressBar1.TabIndex = 8
        '
        'lblAnz
        '
        Me.lblAnz.Location = New System.Drawing.Point(221, 420)
        Me.lblAnz.Name = "lblAnz"
        Me.lblAnz.Size = New System.Drawing.Size(222, 15)
        Me.lblAnz.TabIndex = 7
        Me.lblAnz.Text = "Anzahl"
        Me.lblAnz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(31, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 15)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Quelltabellen"
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.BackgroundColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.ColumnHeadersHeight = 30
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv1.ColumnHeadersVisible = False
        Me.dgv1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgv1.EnableHeadersVisualStyles = False
        Me.dgv1.Location = New System.Drawing.Point(224, 36)
        Me.dgv1.MultiSelect = False
        Me.dgv1.Name = "dgv1"
        Me.dgv1.ReadOnly = True
        Me.dgv1.RowHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv1.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv1.RowTemplate.Height = 30
        Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgv1.Size = New System.Drawing.Size(933, 379)
        Me.dgv1.TabIndex = 32
        '
        'GBImport
        '
        Me.GBImport.Controls.Add(Me.DGVListen)
        Me.GBImport.Controls.Add(Me.optNeu)
        Me.GBImport.Controls.Add(Me.optvorh)
        Me.GBImport.Controls.Add(Me.cmdOK)
        Me.GBImport.Controls.Add(Me.GBneuList)
        Me.GBImport.Enabled = False
        Me.GBImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBImport.Location = New System.Drawing.Point(32, 582)
        Me.GBImport.Name = "GBImport"
        Me.GBImport.Size = New System.Drawing.Size(1125, 173)
        Me.GBImport.TabIndex = 33
        Me.GBImport.TabStop = False
        Me.GBImport.Text = "in Adressbuch importieren"
        '
        'DGVListen
        '
        Me.DGVListen.AllowUserToAddRows = False
        Me.DGVListen.AllowUserToDeleteRows = False
        Me.DGVListen.AllowUserToResizeColumns = False
        Me.DGVListen.AllowUserToResizeRows = False
        Me.DGVListen.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DGVListen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGVListen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVListen.ColumnHeadersVisible = False
        Me.DGVListen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.DGVListen.Location = New System.Drawing.Point(448, 45)
        Me.DGVListen.MultiSelect = False
        Me.DGVListen.Name = "DGVListen"
        Me.DGVListen.ReadOnly = True
        Me.DGVListen.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.DGVListen.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGVListen.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVListen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVListen.Size = New System.Drawing.Size(229, 110)
        Me.DGVListen.TabIndex = 38
        '
        'Column1
        '
        Me.Column1.HeaderText = "Name"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column2.HeaderText = "Index"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'optNeu
        '
        Me.optNeu.AutoSize = True
        Me.optNeu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNeu.Location = New System.Drawing.Point(15, 20)
        Me.optNeu.Name = "optNeu"
        Me.optNeu.Size = New System.Drawing.Size(165, 19)
        Me.optNeu.TabIndex = 37
        Me.optNeu.Text = "neue Adressliste erstellen"
        Me.optNeu.UseVisualStyleBackColor = True
        '
        'optvorh
        '
        Me.optvorh.AutoSize = True
        Me.optvorh.Checked = True
        Me.optvorh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optvorh.Location = New System.Drawing.Point(446, 20)
        Me.optvorh.Name = "optvorh"
        Me.optvorh.Size = New System.Drawing.Size(231, 19)
        Me.optvorh.TabIndex = 36
        Me.optvorh.TabStop = True
        Me.optvorh.Text = "in vorhandene Adressliste importieren"
        Me.optvorh.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(916, 73)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.cmdOK.Size = New System.Drawing.Size(179, 62)
        Me.cmdOK.TabIndex = 33
        Me.cmdOK.Text = "importieren"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'GBneuList
        '
        Me.GBneuList.Controls.Add(Me.optTerm)
        Me.GBneuList.Controls.Add(Me.optAllg)
        Me.GBneuList.Controls.Add(Me.tbName)
        Me.GBneuList.Enabled = False
        Me.GBneuList.Location = New System.Drawing.Point(15, 45)
        Me.GBneuList.Name = "GBneuList"
        Me.GBneuList.Size = New System.Drawing.Size(339, 101)
        Me.GBneuList.TabIndex = 32
        Me.GBneuList.TabStop = False
        '
        'optTerm
        '
        Me.optTerm.AutoSize = True
        Me.optTerm.Enabled = False
        Me.optTerm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTerm.Location = New System.Drawing.Point(125, 71)
        Me.optTerm.Name = "optTerm"
        Me.optTerm.Size = New System.Drawing.Size(86, 19)
        Me.optTerm.TabIndex = 8
        Me.optTerm.Text = "Terminliste"
        Me.optTerm.UseVisualStyleBackColor = True
        '
        'optAllg
        '
        Me.optAllg.AutoSize = True
        Me.optAllg.Checked = True
        Me.optAllg.Enabled = False
        Me.optAllg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAllg.Location = New System.Drawing.Point(21, 71)
        Me.optAllg.Name = "optAllg"
        Me.optAllg.Size = New System.Drawing.Size(75, 19)
        Me.optAllg.TabIndex = 6
        Me.optAllg.TabStop = True
        Me.optAllg.Text = "Standard"
        Me.optAllg.UseVisualStyleBackColor = True
        '
        'tbName
        '
        Me.tbName.BackColor = System.Drawing.SystemColors.Info
        Me.tbName.Location = New System.Drawing.Point(21, 28)
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(286, 21)
        Me.tbName.TabIndex = 5
        '
        'GBSpzuord
        '
        Me.GBSpzuord.Controls.Add(Me.chkGebu)
        Me.GBSpzuord.Controls.Add(Me.chkSonst4)
        Me.GBSpzuord.Controls.Add(Me.chkSonst3)
        Me.GBSpzuord.Controls.Add(Me.chkSonst2)
        Me.GBSpzuord.Controls.Add(Me.chkSonst1)
        Me.GBSpzuord.Controls.Add(Me.chkAnsp)
        Me.GBSpzuord.Controls.Add(Me.chkKto)
        Me.GBSpzuord.Controls.Add(Me.chkBLZ)
        Me.GBSpzuord.Controls.Add(Me.chkBank)
        Me.GBSpzuord.Controls.Add(Me.chkWeb)
        Me.GBSpzuord.Controls.Add(Me.chkEmail)
        Me.GBSpzuord.Controls.Add(Me.chkFax)
        Me.GBSpzuord.Controls.Add(Me.chkTel3)
        Me.GBSpzuord.Controls.Add(Me.chkZusatz)
        Me.GBSpzuord.Controls.Add(Me.chkTel2)
        Me.GBSpzuord.Controls.Add(Me.chkTel1)
        Me.GBSpzuord.Controls.Add(Me.chkOrt)
        Me.GBSpzuord.Controls.Add(Me.chkStr)
        Me.GBSpzuord.Controls.Add(Me.chkName)
        Me.GBSpzuord.Enabled = False
        Me.GBSpzuord.Location = New System.Drawing.Point(224, 456)
        Me.GBSpzuord.Name = "GBSpzuord"
        Me.GBSpzuord.Size = New System.Drawing.Size(933, 102)
        Me.GBSpzuord.TabIndex = 34
        Me.GBSpzuord.TabStop = False
        Me.GBSpzuord.Text = "Spalten zuordnen"
        '
        'chkGebu
        '
        Me.chkGebu.AutoSize = True
        Me.chkGebu.Location = New System.Drawing.Point(481, 20)
        Me.chkGebu.Name = "chkGebu"
        Me.chkGebu.Size = New System.Drawing.Size(86, 19)
        Me.chkGebu.TabIndex = 49
        Me.chkGebu.Text = "Geburtstag"
        Me.chkGebu.UseVisualStyleBackColor = True
        '
        'chkSonst4
        '
        Me.chkSonst4.AutoSize = True
        Me.chkSonst4.Location = New System.Drawing.Point(753, 70)
        Me.chkSonst4.Name = "chkSonst4"
        Me.chkSonst4.Size = New System.Drawing.Size(90, 19)
        Me.chkSonst4.TabIndex = 48
        Me.chkSonst4.Text = "Sonstiges 4"
        Me.chkSonst4.UseVisualStyleBackColor = True
        '
        'chkSonst3
        '
        Me.chkSonst3.AutoSize = True
        Me.chkSonst3.Location = New System.Drawing.Point(619, 70)
        Me.chkSonst3.Name = "chkSonst3"
        Me.chkSonst3.Size = New System.Drawing.Size(90, 19)
        Me.chkSonst3.TabIndex = 47
        Me.chkSonst3.Text = "Sonstiges 3"
        Me.chkSonst3.UseVisualStyleBackColor = True
        '
        'chkSonst2
        '
        Me.chkSonst2.AutoSize = True
        Me.chkSonst2.Location = New System.Drawing.Point(481, 70)
        Me.chkSonst2.Name = "chkSonst2"
        Me.chkSonst2.Size = New System.Drawing.Size(90, 19)
        Me.chkSonst2.TabIndex = 46
        Me.chkSonst2.Text = "Sonstiges 2"
        Me.chkSonst2.UseVisualStyleBackColor = True
        '
        'chkSonst1
        '
        Me.chkSonst1.AutoSize = True
        Me.chkSonst1.Location = New System.Drawing.Point(375, 70)
        Me.chkSonst1.Name = "chkSonst1"
        Me.chkSonst1.Size = New System.Drawing.Size(90, 19)
        Me.chkSonst1.TabIndex = 45
        Me.chkSonst1.Text = "Sonstiges 1"
        Me.chkSonst1.UseVisualStyleBackColor = True
        '
        'chkAnsp
        '
        Me.chkAnsp.AutoSize = True
        Me.chkAnsp.Location = New System.Drawing.Point(619, 20)
        Me.chkAnsp.Name = "chkAnsp"
        Me.chkAnsp.Size = New System.Drawing.Size(116, 19)
        Me.chkAnsp.TabIndex = 44
        Me.chkAnsp.Text = "Ansprechpartner"
        Me.chkAnsp.UseVisualStyleBackColor = True
        '
        'chkKto
        '
        Me.chkKto.AutoSize = True
        Me.chkKto.Location = New System.Drawing.Point(264, 70)
        Me.chkKto.Name = "chkKto"
        Me.chkKto.Size = New System.Drawing.Size(58, 19)
        Me.chkKto.TabIndex = 43
        Me.chkKto.Text = "Konto"
        Me.chkKto.UseVisualStyleBackColor = True
        '
        'chkBLZ
        '
        Me.chkBLZ.AutoSize = True
        Me.chkBLZ.Location = New System.Drawing.Point(133, 70)
        Me.chkBLZ.Name = "chkBLZ"
        Me.chkBLZ.Size = New System.Drawing.Size(48, 19)
        Me.chkBLZ.TabIndex = 42
        Me.chkBLZ.Text = "BLZ"
        Me.chkBLZ.UseVisualStyleBackColor = True
        '
        'chkBank
        '
        Me.chkBank.AutoSize = True
        Me.chkBank.Location = New System.Drawing.Point(11, 70)
        Me.chkBank.Name = "chkBank"
        Me.chkBank.Size = New System.Drawing.Size(54, 19)
        Me.chkBank.TabIndex = 41
        Me.chkBank.Text = "Bank"
        Me.chkBank.UseVisualStyleBackColor = True
        '
        'chkWeb
        '
        Me.chkWeb.AutoSize = True
        Me.chkWeb.Location = New System.Drawing.Point(619, 45)
        Me.chkWeb.Name = "chkWeb"
        Me.chkWeb.Size = New System.Drawing.Size(88, 19)
        Me.chkWeb.TabIndex = 40
        Me.chkWeb.Text = "Homepage"
        Me.chkWeb.UseVisualStyleBackColor = True
        '
        'chkEmail
        '
        Me.chkEmail.AutoSize = True
        Me.chkEmail.Location = New System.Drawing.Point(481, 45)
        Me.chkEmail.Name = "chkEmail"
        Me.chkEmail.Size = New System.Drawing.Size(58, 19)
        Me.chkEmail.TabIndex = 39
        Me.chkEmail.Text = "Email"
        Me.chkEmail.UseVisualStyleBackColor = True
        '
        'chkFax
        '
        Me.chkFax.AutoSize = True
        Me.chkFax.Location = New System.Drawing.Point(375, 45)
        Me.chkFax.Name = "chkFax"
        Me.chkFax.Size = New System.Drawing.Size(46, 19)
        Me.chkFax.TabIndex = 38
        Me.chkFax.Text = "Fax"
        Me.chkFax.UseVisualStyleBackColor = True
        '
        'chkTel3
        '
        Me.chkTel3.AutoSize = True
        Me.chkTel3.Location = New System.Drawing.Point(264, 45)
        Me.chkTel3.Name = "chkTel3"
        Me.chkTel3.Size = New System.Drawing.Size(77, 19)
        Me.chkTel3.TabIndex = 37
        Me.chkTel3.Text = "Telefon 3"
        Me.chkTel3.UseVisualStyleBackColor = True
        '
        'chkZusatz
        '
        Me.chkZusatz.AutoSize = True
        Me.chkZusatz.Location = New System.Drawing.Point(133, 20)
        Me.chkZusatz.Name = "chkZusatz"
        Me.chkZusatz.Size = New System.Drawing.Size(62, 19)
        Me.chkZusatz.TabIndex = 36
        Me.chkZusatz.Text = "Zusatz"
        Me.chkZusatz.UseVisualStyleBackColor = True
        '
        'chkTel2
        '
        Me.chkTel2.AutoSize = True
        Me.chkTel2.Location = New System.Drawing.Point(133, 45)
        Me.chkTel2.Name = "chkTel2"
        Me.chkTel2.Size = New System.Drawing.Size(77, 19)
        Me.chkTel2.TabIndex = 35
        Me.chkTel2.Text = "Telefon 2"
        Me.chkTel2.UseVisualStyleBackColor = True
        '
        'chkTel1
        '
        Me.chkTel1.AutoSize = True
        Me.chkTel1.Location = New System.Drawing.Point(11, 45)
        Me.chkTel1.Name = "chkTel1"
        Me.chkTel1.Size = New System.Drawing.Size(77, 19)
        Me.chkTel1.TabIndex = 34
        Me.chkTel1.Text = "Telefon 1"
        Me.chkTel1.UseVisualStyleBackColor = True
        '
        'chkOrt
        '
        Me.chkOrt.AutoSize = True
        Me.chkOrt.Location = New System.Drawing.Point(375, 20)
        Me.chkOrt.Name = "chkOrt"
        Me.chkOrt.Size = New System.Drawing.Size(42, 19)
        Me.chkOrt.TabIndex = 33
        Me.chkOrt.Text = "Ort"
        Me.chkOrt.UseVisualStyleBackColor = True
        '
        'chkStr
        '
        Me.chkStr.AutoSize = True
        Me.chkStr.Location = New System.Drawing.Point(264, 20)
        Me.chkStr.Name = "chkStr"
        Me.chkStr.Size = New System.Drawing.Size(62, 19)
        Me.chkStr.TabIndex = 32
        Me.chkStr.Text = "Straße"
        Me.chkStr.UseVisualStyleBackColor = True
        '
        'chkName
        '
        Me.chkName.AutoSize = True
        Me.chkName.Location = New System.Drawing.Point(11, 20)
        Me.chkName.Name = "chkName"
        Me.chkName.Size = New System.Drawing.Size(60, 19)
        Me.chkName.TabIndex = 31
        Me.chkName.Text = "Name"
        Me.chkName.UseVisualStyleBackColor = True
        '
        'FrmQuelle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1183, 777)
        Me.Controls.Add(Me.GBSpzuord)
        Me.Controls.Add(Me.GBImport)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAnz)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.GBAusw)
        Me.Controls.Add(Me.lstTab)
        Me.Controls.Add(Me.lblDatbank)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmQuelle"
        Me.Text = "Adressbuch - externe Datenbank einlesen"
        Me.GBAusw.ResumeLayout(False)
        Me.GBAusw.PerformLayout()
        CType(Me.updvon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updbis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBImport.ResumeLayout(False)
        Me.GBImport.PerformLayout()
        CType(Me.DGVListen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBneuList.ResumeLayout(False)
        Me.GBneuList.PerformLayout()
        Me.GBSpzuord.ResumeLayout(False)
        Me.GBSpzuord.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblDatbank As Label
    Friend WithEvents lstTab As ListBox
    Friend WithEvents GBAusw As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmdVonBis As Button
    Friend WithEvents cmdKeine As Button
    Friend WithEvents cmdAlle As Button
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents lblAnz As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents dgv1 As DataGridView
    Friend WithEvents GBImport As GroupBox
    Friend WithEvents cmdOK As Button
    Friend WithEvents GBneuList As GroupBox
    Friend WithEvents optTerm As RadioButton
    Friend WithEvents optAllg As RadioButton
    Friend WithEvents tbName As TextBox
    Friend WithEvents optNeu As RadioButton
    Friend WithEvents optvorh As RadioButton
    Friend WithEvents updvon As NumericUpDown
    Friend WithEvents updbis As NumericUpDown
    Friend WithEvents GBSpzuord As GroupBox
    Friend WithEvents chkGebu As CheckBox
    Friend WithEvents chkSonst4 As CheckBox
    Friend WithEvents chkSonst3 As CheckBox
    Friend WithEvents chkSonst2 As CheckBox
    Friend WithEvents chkSonst1 As CheckBox
    Friend WithEvents chkAnsp As CheckBox
    Friend WithEvents chkKto As CheckBox
    Friend WithEvents chkBLZ As CheckBox
    Friend WithEvents chkBank As CheckBox
    Friend WithEvents chkWeb As CheckBox
    Friend WithEvents chkEmail As CheckBox
    Friend WithEvents chkFax As CheckBox
    Friend WithEvents chkTel3 As CheckBox
    Friend WithEvents chkZusatz As CheckBox
    Friend WithEvents chkTel2 As CheckBox
    Friend WithEvents chkTel1 As CheckBox
    Friend WithEvents chkOrt As CheckBox
    Friend WithEvents chkStr As CheckBox
    Friend WithEvents chkName As CheckBox
    Friend WithEvents DGVListen As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents LstIndex As ListBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
End Class
