<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMDruckauswahl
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblnutzNam = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbÜberschr = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(13, 101)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(793, 247)
        Me.Panel1.TabIndex = 0
        '
        'lblnutzNam
        '
        Me.lblnutzNam.Location = New System.Drawing.Point(72, 52)
        Me.lblnutzNam.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblnutzNam.Name = "lblnutzNam"
        Me.lblnutzNam.Size = New System.Drawing.Size(219, 25)
        Me.lblnutzNam.TabIndex = 26
        Me.lblnutzNam.Text = "nutznam"
        Me.lblnutzNam.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Info
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(326, 28)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(147, 20)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Seitenüberschrift"
        '
        'tbÜberschr
        '
        Me.tbÜberschr.Location = New System.Drawing.Point(291, 52)
        Me.tbÜberschr.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbÜberschr.Name = "tbÜberschr"
        Me.tbÜberschr.Size = New System.Drawing.Size(217, 23)
        Me.tbÜberschr.TabIndex = 24
        Me.tbÜberschr.Text = "Adressbuch"
        '
        'FRMDruckauswahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(823, 460)
        Me.Controls.Add(Me.lblnutzNam)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbÜberschr)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "FRMDruckauswahl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FRMDruckauswahl"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblnutzNam As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents tbÜberschr As TextBox
End Class
