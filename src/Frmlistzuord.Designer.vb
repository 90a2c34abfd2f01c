<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmListzuord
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmListzuord))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optKop = New System.Windows.Forms.RadioButton()
        Me.optVersch = New System.Windows.Forms.RadioButton()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.CBList = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optKop)
        Me.GroupBox1.Controls.Add(Me.optVersch)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(426, 65)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'optKop
        '
        Me.optKop.Location = New System.Drawing.Point(152, 23)
        Me.optKop.Name = "optKop"
        Me.optKop.Size = New System.Drawing.Size(156, 20)
        Me.optKop.TabIndex = 1
        Me.optKop.TabStop = True
        Me.optKop.Text = "kopieren"
        Me.optKop.UseVisualStyleBackColor = True
        '
        'optVersch
        '
        Me.optVersch.Location = New System.Drawing.Point(17, 21)
        Me.optVersch.Name = "optVersch"
        Me.optVersch.Size = New System.Drawing.Size(150, 24)
        Me.optVersch.TabIndex = 0
        Me.optVersch.TabStop = True
        Me.optVersch.Text = "verschieben"
        Me.optVersch.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(348, 138)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.cmdOK.Size = New System.Drawing.Size(90, 36)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'CBList
        '
        Me.CBList.FormattingEnabled = True
        Me.CBList.Location = New System.Drawing.Point(35, 145)
        Me.CBList.Name = "CBList"
        Me.CBList.Size = New System.Drawing.Size(252, 24)
        Me.CBList.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 126)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Zielliste auswählen"
        '
        'FrmListzuord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(464, 192)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CBList)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmListzuord"
        Me.Text = "Listenzuordnung ändern"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents optKop As RadioButton
    Friend WithEvents optVersch As RadioButton
    Friend WithEvents cmdOK As Button
    Friend WithEvents CBList As ComboBox
    Friend WithEvents Label1 As Label
End Class
