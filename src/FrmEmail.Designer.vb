<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEmail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEmail))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.tbEmpf = New System.Windows.Forms.TextBox()
        Me.tbBetr = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Dgvandere = New System.Windows.Forms.DataGridView()
        Me.andere = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdAndere = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.lblKW = New System.Windows.Forms.Label()
        Me.lblBenutzername = New System.Windows.Forms.Label()
        Me.lblSMTP = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Dgvandere, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(36, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Empfänger:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(63, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Betrifft:"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(39, 139)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(392, 189)
        Me.RichTextBox1.TabIndex = 2
        Me.RichTextBox1.Text = ""
        '
        'tbEmpf
        '
        Me.tbEmpf.Location = New System.Drawing.Point(111, 47)
        Me.tbEmpf.Name = "tbEmpf"
        Me.tbEmpf.Size = New System.Drawing.Size(320, 21)
        Me.tbEmpf.TabIndex = 3
        '
        'tbBetr
        '
        Me.tbBetr.Location = New System.Drawing.Point(111, 74)
        Me.tbBetr.Name = "tbBetr"
        Me.tbBetr.Size = New System.Drawing.Size(320, 21)
        Me.tbBetr.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Dgvandere)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmdAndere)
        Me.GroupBox1.Location = New System.Drawing.Point(453, 139)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(382, 189)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dateianhänge"
        '
        'Dgvandere
        '
        Me.Dgvandere.AllowUserToAddRows = False
        Me.Dgvandere.AllowUserToDeleteRows = False
        Me.Dgvandere.AllowUserToResizeColumns = False
        Me.Dgvandere.AllowUserToResizeRows = False
        Me.Dgvandere.BackgroundColor = System.Drawing.Color.FloralWhite
        Me.Dgvandere.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgvandere.ColumnHeadersVisible = False
        Me.Dgvandere.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.andere})
        Me.Dgvandere.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Dgvandere.EnableHeadersVisualStyles = False
        Me.Dgvandere.Location = New System.Drawing.Point(157, 20)
        Me.Dgvandere.MultiSelect = False
        Me.Dgvandere.Name = "Dgvandere"
        Me.Dgvandere.ReadOnly = True
        Me.Dgvandere.RowHeadersVisible = False
        Me.Dgvandere.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Dgvandere.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgvandere.Size = New System.Drawing.Size(219, 139)
        Me.Dgvandere.TabIndex = 2
        '
        'andere
        '
        Me.andere.HeaderText = "Column1"
        Me.andere.Name = "andere"
        Me.andere.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(154, 162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(155, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Löschen durch Doppelklick"
        '
        'cmdAndere
        '
        Me.cmdAndere.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdAndere.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAndere.Image = CType(resources.GetObject("cmdAndere.Image"), System.Drawing.Image)
        Me.cmdAndere.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmdAndere.Location = New System.Drawing.Point(19, 37)
        Me.cmdAndere.Name = "cmdAndere"
        Me.cmdAndere.Padding = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.cmdAndere.Size = New System.Drawing.Size(113, 50)
        Me.cmdAndere.TabIndex = 0
        Me.cmdAndere.Text = "Datei  auswählen"
        Me.cmdAndere.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(591, 418)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.cmdOK.Size = New System.Drawing.Size(156, 57)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "senden"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(46, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 15)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Text:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblPort)
        Me.GroupBox2.Controls.Add(Me.lblKW)
        Me.GroupBox2.Controls.Add(Me.lblBenutzername)
        Me.GroupBox2.Controls.Add(Me.lblSMTP)
        Me.GroupBox2.Controls.Add(Me.lblName)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(39, 345)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(392, 162)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "eigene Emaildaten"
        '
        'lblPort
        '
        Me.lblPort.Location = New System.Drawing.Point(117, 113)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(256, 15)
        Me.lblPort.TabIndex = 9
        '
        'lblKW
        '
        Me.lblKW.Location = New System.Drawing.Point(117, 94)
        Me.lblKW.Name = "lblKW"
        Me.lblKW.Size = New System.Drawing.Size(256, 15)
        Me.lblKW.TabIndex = 8
        '
        'lblBenutzername
        '
        Me.lblBenutzername.Location = New System.Drawing.Point(117, 71)
        Me.lblBenutzername.Name = "lblBenutzername"
        Me.lblBenutzername.Size = New System.Drawing.Size(256, 15)
        Me.lblBenutzername.TabIndex = 7
        '
        'lblSMTP
        '
        Me.lblSMTP.Location = New System.Drawing.Point(117, 50)
        Me.lblSMTP.Name = "lblSMTP"
        Me.lblSMTP.Size = New System.Drawing.Size(256, 15)
        Me.lblSMTP.TabIndex = 6
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(117, 29)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(256, 15)
        Me.lblName.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(7, 113)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 15)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Port:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 15)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Emailkennwort:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 15)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Benutzername:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 15)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "SMTP-Server:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Adresse:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(740, 34)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(95, 58)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'frmEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(873, 542)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbBetr)
        Me.Controls.Add(Me.tbEmpf)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEmail"
        Me.Text = "Adressbuch - Email versenden"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Dgvandere, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents tbEmpf As TextBox
    Friend WithEvents tbBetr As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdAndere As Button
    Friend WithEvents cmdOK As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents lblPort As Label
    Friend WithEvents lblKW As Label
    Friend WithEvents lblBenutzername As Label
    Friend WithEvents lblSMTP As Label
    Friend WithEvents lblName As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Dgvandere As DataGridView
    Friend WithEvents andere As DataGridViewTextBoxColumn
End Class
