<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmDruList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDruList))
        Me.lbldruausw = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.updZeilHöh = New System.Windows.Forms.NumericUpDown()
        Me.chkGitter = New System.Windows.Forms.CheckBox()
        Me.gpSpalte = New System.Windows.Forms.GroupBox()
        Me.cmdneuSpalt = New System.Windows.Forms.Button()
        Me.updSpBreite = New System.Windows.Forms.NumericUpDown()
        Me.DgvSpalten = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSpAnfügen = New System.Windows.Forms.Button()
        Me.lblmm = New System.Windows.Forms.Label()
        Me.lblSpbr = New System.Windows.Forms.Label()
        Me.lblSpalttitel = New System.Windows.Forms.Label()
        Me.tbSpTitel = New System.Windows.Forms.TextBox()
        Me.ChkList = New System.Windows.Forms.CheckedListBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbÜberschr = New System.Windows.Forms.TextBox()
        Me.cmdAlle = New System.Windows.Forms.Button()
        Me.lblnutzNam = New System.Windows.Forms.Label()
        Me.lblMeldung = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LBLRowAnz = New System.Windows.Forms.Label()
        Me.LBLbearbeitet = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        CType(Me.updZeilHöh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpSpalte.SuspendLayout()
        CType(Me.updSpBreite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvSpalten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbldruausw
        '
        Me.lbldruausw.BackColor = System.Drawing.Color.LemonChiffon
        Me.lbldruausw.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldruausw.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldruausw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbldruausw.Location = New System.Drawing.Point(26, 23)
        Me.lbldruausw.Name = "lbldruausw"
        Me.lbldruausw.Size = New System.Drawing.Size(743, 20)
        Me.lbldruausw.TabIndex = 0
        Me.lbldruausw.Text = "Auswahl"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.updZeilHöh)
        Me.GroupBox2.Controls.Add(Me.chkGitter)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox2.Location = New System.Drawing.Point(291, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(478, 67)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Format Zeilen"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(313, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 15)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Zeilenhöhe"
        '
        'updZeilHöh
        '
        Me.updZeilHöh.ForeColor = System.Drawing.Color.Maroon
        Me.updZeilHöh.Location = New System.Drawing.Point(251, 28)
        Me.updZeilHöh.Name = "updZeilHöh"
        Me.updZeilHöh.Size = New System.Drawing.Size(56, 21)
        Me.updZeilHöh.TabIndex = 1
        Me.updZeilHöh.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkGitter
        '
        Me.chkGitter.AutoSize = True
        Me.chkGitter.Location = New System.Drawing.Point(29, 29)
        Me.chkGitter.Name = "chkGitter"
        Me.chkGitter.Size = New System.Drawing.Size(155, 19)
        Me.chkGitter.TabIndex = 0
        Me.chkGitter.Text = "Gitternetzlinien drucken"
        Me.chkGitter.UseVisualStyleBackColor = True
        '
        'gpSpalte
        '
        Me.gpSpalte.Controls.Add(Me.cmdneuSpalt)
        Me.gpSpalte.Controls.Add(Me.updSpBreite)
        Me.gpSpalte.Controls.Add(Me.DgvSpalten)
        Me.gpSpalte.Controls.Add(Me.cmdSpAnfügen)
        Me.gpSpalte.Controls.Add(Me.lblmm)
        Me.gpSpalte.Controls.Add(Me.lblSpbr)
        Me.gpSpalte.Controls.Add(Me.lblSpalttitel)
        Me.gpSpalte.Controls.Add(Me.tbSpTitel)
        Me.gpSpalte.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gpSpalte.Location = New System.Drawing.Point(291, 229)
        Me.gpSpalte.Name = "gpSpalte"
        Me.gpSpalte.Size = New System.Drawing.Size(478, 188)
        Me.gpSpalte.TabIndex = 3
        Me.gpSpalte.TabStop = False
        Me.gpSpalte.Text = "Spalten anfügen"
        '
        'cmdneuSpalt
        '
        Me.cmdneuSpalt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdneuSpalt.Location = New System.Drawing.Point(38, 32)
        Me.cmdneuSpalt.Name = "cmdneuSpalt"
        Me.cmdneuSpalt.Size = New System.Drawing.Size(150, 29)
        Me.cmdneuSpalt.TabIndex = 21
        Me.cmdneuSpalt.Text = "neue Spalte"
        Me.cmdneuSpalt.UseVisualStyleBackColor = True
        '
        'updSpBreite
        '
        Me.updSpBreite.ForeColor = System.Drawing.Color.Black
        Me.updSpBreite.Location = New System.Drawing.Point(84, 137)
        Me.updSpBreite.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.updSpBreite.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.updSpBreite.Name = "updSpBreite"
        Me.updSpBreite.Size = New System.Drawing.Size(48, 21)
        Me.updSpBreite.TabIndex = 20
        Me.updSpBreite.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'DgvSpalten
        '
        Me.DgvSpalten.AllowUserToAddRows = False
        Me.DgvSpalten.AllowUserToDeleteRows = False
        Me.DgvSpalten.AllowUserToResizeColumns = False
        Me.DgvSpalten.AllowUserToResizeRows = False
        Me.DgvSpalten.BackgroundColor = System.Drawing.Color.FloralWhite
        Me.DgvSpalten.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DgvSpalten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvSpalten.ColumnHeadersVisible = False
        Me.DgvSpalten.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.DgvSpalten.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DgvSpalten.EnableHeadersVisualStyles = False
        Me.DgvSpalten.Location = New System.Drawing.Point(251, 32)
        Me.DgvSpalten.MultiSelect = False
        Me.DgvSpalten.Name = "DgvSpalten"
        Me.DgvSpalten.ReadOnly = True
        Me.DgvSpalten.RowHeadersVisible = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FloralWhite
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvSpalten.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvSpalten.Size = New System.Drawing.Size(209, 97)
        Me.DgvSpalten.TabIndex = 19
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 150
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 30
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Visible = False
        '
        'cmdSpAnfügen
        '
        Me.cmdSpAnfügen.Enabled = False
        Me.cmdSpAnfügen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSpAnfügen.Location = New System.Drawing.Point(251, 135)
        Me.cmdSpAnfügen.Name = "cmdSpAnfügen"
        Me.cmdSpAnfügen.Size = New System.Drawing.Size(78, 24)
        Me.cmdSpAnfügen.TabIndex = 15
        Me.cmdSpAnfügen.Text = "anfügen"
        Me.cmdSpAnfügen.UseVisualStyleBackColor = True
        '
        'lblmm
        '
        Me.lblmm.AutoSize = True
        Me.lblmm.ForeColor = System.Drawing.Color.Black
        Me.lblmm.Location = New System.Drawing.Point(135, 139)
        Me.lblmm.Name = "lblmm"
        Me.lblmm.Size = New System.Drawing.Size(29, 15)
        Me.lblmm.TabIndex = 14
        Me.lblmm.Text = "mm"
        '
        'lblSpbr
        '
        Me.lblSpbr.AutoSize = True
        Me.lblSpbr.ForeColor = System.Drawing.Color.Black
        Me.lblSpbr.Location = New System.Drawing.Point(39, 131)
        Me.lblSpbr.Name = "lblSpbr"
        Me.lblSpbr.Size = New System.Drawing.Size(39, 15)
        Me.lblSpbr.TabIndex = 13
        Me.lblSpbr.Text = "Breite"
        '
        'lblSpalttitel
        '
        Me.lblSpalttitel.AutoSize = True
        Me.lblSpalttitel.ForeColor = System.Drawing.Color.Black
        Me.lblSpalttitel.Location = New System.Drawing.Point(35, 90)
        Me.lblSpalttitel.Name = "lblSpalttitel"
        Me.lblSpalttitel.Size = New System.Drawing.Size(120, 15)
        Me.lblSpalttitel.TabIndex = 12
        Me.lblSpalttitel.Text = "Spaltenbezeichnung"
        '
        'tbSpTitel
        '
        Me.tbSpTitel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tbSpTitel.Location = New System.Drawing.Point(38, 108)
        Me.tbSpTitel.Name = "tbSpTitel"
        Me.tbSpTitel.Size = New System.Drawing.Size(150, 21)
        Me.tbSpTitel.TabIndex = 10
        '
        'ChkList
        '
        Me.ChkList.BackColor = System.Drawing.Color.LemonChiffon
        Me.ChkList.CheckOnClick = True
        Me.ChkList.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkList.ForeColor = System.Drawing.Color.Blue
        Me.ChkList.FormattingEnabled = True
        Me.ChkList.Location = New System.Drawing.Point(26, 54)
        Me.ChkList.Name = "ChkList"
        Me.ChkList.Size = New System.Drawing.Size(238, 454)
        Me.ChkList.TabIndex = 4
        '
        'cmdOK
        '
        Me.cmdOK.Enabled = False
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(456, 521)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.cmdOK.Size = New System.Drawing.Size(142, 39)
        Me.cmdOK.TabIndex = 11
        Me.cmdOK.Text = "erstellen"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(468, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 15)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Seitenüberschrift"
        '
        'tbÜberschr
        '
        Me.tbÜberschr.Location = New System.Drawing.Point(434, 85)
        Me.tbÜberschr.Name = "tbÜberschr"
        Me.tbÜberschr.Size = New System.Drawing.Size(164, 21)
        Me.tbÜberschr.TabIndex = 19
        Me.tbÜberschr.Text = "Adressbuch"
        '
        'cmdAlle
        '
        Me.cmdAlle.Location = New System.Drawing.Point(72, 532)
        Me.cmdAlle.Name = "cmdAlle"
        Me.cmdAlle.Size = New System.Drawing.Size(109, 24)
        Me.cmdAlle.TabIndex = 22
        Me.cmdAlle.Text = "alle auswählen"
        Me.cmdAlle.UseVisualStyleBackColor = True
        '
        'lblnutzNam
        '
        Me.lblnutzNam.Location = New System.Drawing.Point(270, 85)
        Me.lblnutzNam.Name = "lblnutzNam"
        Me.lblnutzNam.Size = New System.Drawing.Size(164, 20)
        Me.lblnutzNam.TabIndex = 23
        Me.lblnutzNam.Text = "nutznam"
        Me.lblnutzNam.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMeldung
        '
        Me.lblMeldung.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblMeldung.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMeldung.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeldung.ForeColor = System.Drawing.Color.Red
        Me.lblMeldung.Location = New System.Drawing.Point(291, 420)
        Me.lblMeldung.Name = "lblMeldung"
        Me.lblMeldung.Size = New System.Drawing.Size(478, 33)
        Me.lblMeldung.TabIndex = 24
        Me.lblMeldung.Text = "Die Adressliste wird erstellt ..."
        Me.lblMeldung.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMeldung.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Maroon
        Me.ProgressBar1.Location = New System.Drawing.Point(291, 489)
        Me.ProgressBar1.Maximum = 10000
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(478, 12)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 25
        Me.ProgressBar1.Visible = False
        '
        'LBLRowAnz
        '
        Me.LBLRowAnz.Location = New System.Drawing.Point(288, 466)
        Me.LBLRowAnz.Name = "LBLRowAnz"
        Me.LBLRowAnz.Size = New System.Drawing.Size(195, 20)
        Me.LBLRowAnz.TabIndex = 26
        Me.LBLRowAnz.Text = "Anzahl Datensätze"
        Me.LBLRowAnz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBLbearbeitet
        '
        Me.LBLbearbeitet.Location = New System.Drawing.Point(574, 466)
        Me.LBLbearbeitet.Name = "LBLbearbeitet"
        Me.LBLbearbeitet.Size = New System.Drawing.Size(195, 20)
        Me.LBLbearbeitet.TabIndex = 27
        Me.LBLbearbeitet.Text = "bearbeitet"
        Me.LBLbearbeitet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LBLbearbeitet.Visible = False
        '
        'FrmDruList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(796, 572)
        Me.Controls.Add(Me.LBLbearbeitet)
        Me.Controls.Add(Me.LBLRowAnz)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lblMeldung)
        Me.Controls.Add(Me.lblnutzNam)
        Me.Controls.Add(Me.cmdAlle)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbÜberschr)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.ChkList)
        Me.Controls.Add(Me.gpSpalte)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lbldruausw)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmDruList"
        Me.Text = "Drucklisten"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.updZeilHöh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpSpalte.ResumeLayout(False)
        Me.gpSpalte.PerformLayout()
        CType(Me.updSpBreite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvSpalten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbldruausw As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents gpSpalte As GroupBox
    Friend WithEvents updZeilHöh As NumericUpDown
    Friend WithEvents chkGitter As CheckBox
    Friend WithEvents lblmm As Label
    Friend WithEvents lblSpbr As Label
    Friend WithEvents lblSpalttitel As Label
    Friend WithEvents tbSpTitel As TextBox
    Friend WithEvents ChkList As CheckedListBox
    Friend WithEvents cmdOK As Button
    Friend WithEvents cmdSpAnfügen As Button
    Friend WithEvents DgvSpalten As DataGridView
    Friend WithEvents updSpBreite As NumericUpDown
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents Label7 As Label
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label2 As Label
    Friend WithEvents tbÜberschr As TextBox
    Friend WithEvents cmdAlle As Button
    Friend WithEvents lblnutzNam As Label
    Friend WithEvents cmdneuSpalt As Button
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents lblMeldung As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents LBLRowAnz As Label
    Friend WithEvents LBLbearbeitet As Label
End Class
