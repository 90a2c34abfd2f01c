<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSuch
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbSuch = New System.Windows.Forms.TextBox()
        Me.cmdSuch = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Suchtext"
        '
        'tbSuch
        '
        Me.tbSuch.Location = New System.Drawing.Point(18, 38)
        Me.tbSuch.Name = "tbSuch"
        Me.tbSuch.Size = New System.Drawing.Size(260, 22)
        Me.tbSuch.TabIndex = 0
        '
        'cmdSuch
        '
        Me.cmdSuch.Location = New System.Drawing.Point(290, 34)
        Me.cmdSuch.Name = "cmdSuch"
        Me.cmdSuch.Size = New System.Drawing.Size(90, 30)
        Me.cmdSuch.TabIndex = 1
        Me.cmdSuch.Text = "suchen"
        '
        'FrmSuch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(400, 80)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbSuch)
        Me.Controls.Add(Me.cmdSuch)
        Me.AcceptButton = Me.cmdSuch
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSuch"
        Me.Text = "suchen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents tbSuch As TextBox
    Friend WithEvents cmdSuch As Button
End Class
