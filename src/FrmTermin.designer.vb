<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTermin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTermin))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.optGeb = New System.Windows.Forms.RadioButton()
        Me.optTerm = New System.Windows.Forms.RadioButton()
        Me.optBeides = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbbrechenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgrammBeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DruckansichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DruckenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NachBezeichnungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AusDerAutomatischenAnzeigeNehmenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.UPDJahr = New System.Windows.Forms.NumericUpDown()
        Me.optAlle = New System.Windows.Forms.RadioButton()
        Me.NachTermindatumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDJahr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'optGeb
        '
        Me.optGeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optGeb.ForeColor = System.Drawing.Color.DarkBlue
        Me.optGeb.Location = New System.Drawing.Point(14, 124)
        Me.optGeb.Name = "optGeb"
        Me.optGeb.Size = New System.Drawing.Size(170, 39)
        Me.optGeb.TabIndex = 1
        Me.optGeb.Text = "Geburtstage (autom. Anzeige)"
        Me.optGeb.UseVisualStyleBackColor = True
        '
        'optTerm
        '
        Me.optTerm.AutoSize = True
        Me.optTerm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTerm.ForeColor = System.Drawing.Color.DarkGreen
        Me.optTerm.Location = New System.Drawing.Point(14, 344)
        Me.optTerm.Name = "optTerm"
        Me.optTerm.Size = New System.Drawing.Size(92, 19)
        Me.optTerm.TabIndex = 2
        Me.optTerm.Text = "Termine ()"
        Me.optTerm.UseVisualStyleBackColor = True
        '
        'optBeides
        '
        Me.optBeides.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBeides.ForeColor = System.Drawing.Color.DarkBlue
        Me.optBeides.Location = New System.Drawing.Point(14, 169)
        Me.optBeides.Name = "optBeides"
        Me.optBeides.Size = New System.Drawing.Size(137, 72)
        Me.optBeides.TabIndex = 3
        Me.optBeides.Text = "Geburtstage (autom. Anzeige) und Termine"
        Me.optBeides.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(217, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(316, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Anzahl Datensätze"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.DruckenToolStripMenuItem, Me.SortierenToolStripMenuItem, Me.ExtrasToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(899, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbbrechenToolStripMenuItem, Me.ProgrammBeendenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'AbbrechenToolStripMenuItem
        '
        Me.AbbrechenToolStripMenuItem.Name = "AbbrechenToolStripMenuItem"
        Me.AbbrechenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AbbrechenToolStripMenuItem.Text = "abbrechen"
        '
        'ProgrammBeendenToolStripMenuItem
        '
        Me.ProgrammBeendenToolStripMenuItem.Name = "ProgrammBeendenToolStripMenuItem"
        Me.ProgrammBeendenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ProgrammBeendenToolStripMenuItem.Text = "Programm beenden"
        '
        'DruckenToolStripMenuItem
        '
        Me.DruckenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DruckansichtToolStripMenuItem, Me.DruckenToolStripMenuItem1})
        Me.DruckenToolStripMenuItem.Image = CType(resources.GetObject("DruckenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DruckenToolStripMenuItem.Name = "DruckenToolStripMenuItem"
        Me.DruckenToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.DruckenToolStripMenuItem.Text = "drucken"
        '
        'DruckansichtToolStripMenuItem
        '
        Me.DruckansichtToolStripMenuItem.Image = CType(resources.GetObject("DruckansichtToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DruckansichtToolStripMenuItem.Name = "DruckansichtToolStripMenuItem"
        Me.DruckansichtToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DruckansichtToolStripMenuItem.Text = "Druckansicht"
        '
        'DruckenToolStripMenuItem1
        '
        Me.DruckenToolStripMenuItem1.Image = CType(resources.GetObject("DruckenToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.DruckenToolStripMenuItem1.Name = "DruckenToolStripMenuItem1"
        Me.DruckenToolStripMenuItem1.Size = New System.Drawing.Size(143, 22)
        Me.DruckenToolStripMenuItem1.Text = "Drucken"
        '
        'SortierenToolStripMenuItem
        '
        Me.SortierenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NachBezeichnungToolStripMenuItem, Me.NachTermindatumToolStripMenuItem})
        Me.SortierenToolStripMenuItem.Name = "SortierenToolStripMenuItem"
        Me.SortierenToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.SortierenToolStripMenuItem.Text = "sortieren"
        '
        'NachBezeichnungToolStripMenuItem
        '
        Me.NachBezeichnungToolStripMenuItem.Name = "NachBezeichnungToolStripMenuItem"
        Me.NachBezeichnungToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NachBezeichnungToolStripMenuItem.Text = "nach Bezeichnung"
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AusDerAutomatischenAnzeigeNehmenToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ExtrasToolStripMenuItem.Text = "Extras"
        '
        'AusDerAutomatischenAnzeigeNehmenToolStripMenuItem
        '
        Me.AusDerAutomatischenAnzeigeNehmenToolStripMenuItem.Name = "AusDerAutomatischenAnzeigeNehmenToolStripMenuItem"
        Me.AusDerAutomatischenAnzeigeNehmenToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.AusDerAutomatischenAnzeigeNehmenToolStripMenuItem.Text = "aus der automatischen Anzeige nehmen"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        '
        'Dgv1
        '
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        Me.Dgv1.AllowUserToResizeRows = False
        Me.Dgv1.BackgroundColor = System.Drawing.Color.Linen
        Me.Dgv1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.PeachPuff
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.PeachPuff
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv1.ColumnHeadersHeight = 30
        Me.Dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.Dgv1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Dgv1.EnableHeadersVisualStyles = False
        Me.Dgv1.Location = New System.Drawing.Point(220, 68)
        Me.Dgv1.MultiSelect = False
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.Dgv1.RowHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Linen
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Peru
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dgv1.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.Dgv1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv1.Size = New System.Drawing.Size(664, 515)
        Me.Dgv1.TabIndex = 8
        '
        'UPDJahr
        '
        Me.UPDJahr.BackColor = System.Drawing.SystemColors.Info
        Me.UPDJahr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UPDJahr.ForeColor = System.Drawing.Color.Maroon
        Me.UPDJahr.Location = New System.Drawing.Point(42, 68)
        Me.UPDJahr.Name = "UPDJahr"
        Me.UPDJahr.Size = New System.Drawing.Size(120, 26)
        Me.UPDJahr.TabIndex = 12
        Me.UPDJahr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'optAlle
        '
        Me.optAlle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAlle.ForeColor = System.Drawing.Color.Firebrick
        Me.optAlle.Location = New System.Drawing.Point(14, 247)
        Me.optAlle.Name = "optAlle"
        Me.optAlle.Size = New System.Drawing.Size(170, 71)
        Me.optAlle.TabIndex = 17
        Me.optAlle.TabStop = True
        Me.optAlle.Text = "alle Geburtstage, auch außerhalb der automatischen Anzeige"
        Me.optAlle.UseVisualStyleBackColor = True
        '
        'NachTermindatumToolStripMenuItem
        '
        Me.NachTermindatumToolStripMenuItem.Name = "NachTermindatumToolStripMenuItem"
        Me.NachTermindatumToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NachTermindatumToolStripMenuItem.Text = "nach Termindatum"
        '
        'Column1
        '
        Me.Column1.HeaderText = "Index"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "Bezeichnung"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 230
        '
        'Column3
        '
        Me.Column3.HeaderText = "Datum"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 120
        '
        'Column4
        '
        Me.Column4.HeaderText = "Liste"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 120
        '
        'Column5
        '
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column5.HeaderText = "sortieren"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.CellTemplate.ValueType = GetType(Date)
        Me.Column5.Visible = False
        Me.Column5.Width = 120
        '
        'Column6
        '
        Me.Column6.HeaderText = "Intervall"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FrmTermin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(899, 595)
        Me.Controls.Add(Me.optAlle)
        Me.Controls.Add(Me.UPDJahr)
        Me.Controls.Add(Me.Dgv1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.optBeides)
        Me.Controls.Add(Me.optTerm)
        Me.Controls.Add(Me.optGeb)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "FrmTermin"
        Me.Text = "Geburtstage und Termine - Jahresliste"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDJahr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optGeb As RadioButton
    Friend WithEvents optTerm As RadioButton
    Friend WithEvents optBeides As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents DateiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AbbrechenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProgrammBeendenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DruckenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents PrintDocument1 As Printing.PrintDocument


    Friend WithEvents Dgv1 As DataGridView


    Friend WithEvents SortierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NachBezeichnungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UPDJahr As NumericUpDown
    Friend WithEvents ExtrasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AusDerAutomatischenAnzeigeNehmenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DruckansichtToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DruckenToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents optAlle As RadioButton
    Friend WithEvents NachTermindatumToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
End Class
