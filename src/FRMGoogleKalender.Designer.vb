<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMGoogleKalender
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMGoogleKalender))
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.GBGoogle = New System.Windows.Forms.GroupBox()
        Me.TBGoogleAdr = New System.Windows.Forms.TextBox()
        Me.LBLVorhanden = New System.Windows.Forms.Label()
        Me.LBLLtztDownload = New System.Windows.Forms.Label()
        Me.CMDKalHolen = New System.Windows.Forms.Button()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LBLMeldung = New System.Windows.Forms.Label()
        Me.CMDOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GBGoogle.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Menu
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Location = New System.Drawing.Point(12, 22)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(591, 43)
        Me.TextBox2.TabIndex = 5
        Me.TextBox2.Text = "Es werden alle Geburtstage ohne Geburtsjahr sowie alle Termine des aktuellen Jahr" &
    "es eingelesen. Geburtstage werden als solche erkannt, wenn im Termintitel ""Gebur" &
    "tstag"" enthalten ist."
        '
        'GBGoogle
        '
        Me.GBGoogle.Controls.Add(Me.TBGoogleAdr)
        Me.GBGoogle.Controls.Add(Me.LBLVorhanden)
        Me.GBGoogle.Controls.Add(Me.LBLLtztDownload)
        Me.GBGoogle.Controls.Add(Me.CMDKalHolen)
        Me.GBGoogle.Controls.Add(Me.WebBrowser1)
        Me.GBGoogle.Controls.Add(Me.ProgressBar1)
        Me.GBGoogle.Controls.Add(Me.LBLMeldung)
        Me.GBGoogle.Controls.Add(Me.CMDOK)
        Me.GBGoogle.Location = New System.Drawing.Point(12, 121)
        Me.GBGoogle.Name = "GBGoogle"
        Me.GBGoogle.Size = New System.Drawing.Size(657, 294)
        Me.GBGoogle.TabIndex = 14
        Me.GBGoogle.TabStop = False
        Me.GBGoogle.Text = "Google-Konto"
        '
        'TBGoogleAdr
        '
        Me.TBGoogleAdr.BackColor = System.Drawing.SystemColors.Menu
        Me.TBGoogleAdr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TBGoogleAdr.Enabled = False
        Me.TBGoogleAdr.Location = New System.Drawing.Point(32, 29)
        Me.TBGoogleAdr.Multiline = True
        Me.TBGoogleAdr.Name = "TBGoogleAdr"
        Me.TBGoogleAdr.Size = New System.Drawing.Size(591, 51)
        Me.TBGoogleAdr.TabIndex = 21
        Me.TBGoogleAdr.Text = "GoogleAdresse"
        '
        'LBLVorhanden
        '
        Me.LBLVorhanden.AutoSize = True
        Me.LBLVorhanden.Location = New System.Drawing.Point(32, 140)
        Me.LBLVorhanden.Name = "LBLVorhanden"
        Me.LBLVorhanden.Size = New System.Drawing.Size(65, 15)
        Me.LBLVorhanden.TabIndex = 20
        Me.LBLVorhanden.Text = "vorhanden"
        '
        'LBLLtztDownload
        '
        Me.LBLLtztDownload.AutoSize = True
        Me.LBLLtztDownload.Location = New System.Drawing.Point(32, 125)
        Me.LBLLtztDownload.Name = "LBLLtztDownload"
        Me.LBLLtztDownload.Size = New System.Drawing.Size(102, 15)
        Me.LBLLtztDownload.TabIndex = 19
        Me.LBLLtztDownload.Text = "letzter Download:"
        '
        'CMDKalHolen
        '
        Me.CMDKalHolen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDKalHolen.Location = New System.Drawing.Point(32, 90)
        Me.CMDKalHolen.Name = "CMDKalHolen"
        Me.CMDKalHolen.Size = New System.Drawing.Size(459, 32)
        Me.CMDKalHolen.TabIndex = 18
        Me.CMDKalHolen.Text = "Kalenderdatei von Google holen und in 'Downloads' speichern"
        Me.CMDKalHolen.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(500, 86)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(91, 54)
        Me.WebBrowser1.TabIndex = 17
        Me.WebBrowser1.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBar1.Location = New System.Drawing.Point(32, 207)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(591, 10)
        Me.ProgressBar1.TabIndex = 15
        '
        'LBLMeldung
        '
        Me.LBLMeldung.AutoSize = True
        Me.LBLMeldung.Location = New System.Drawing.Point(29, 189)
        Me.LBLMeldung.Name = "LBLMeldung"
        Me.LBLMeldung.Size = New System.Drawing.Size(158, 15)
        Me.LBLMeldung.TabIndex = 16
        Me.LBLMeldung.Text = "vergleiche mit Datenbank ..."
        '
        'CMDOK
        '
        Me.CMDOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDOK.Location = New System.Drawing.Point(294, 238)
        Me.CMDOK.Name = "CMDOK"
        Me.CMDOK.Size = New System.Drawing.Size(75, 34)
        Me.CMDOK.TabIndex = 14
        Me.CMDOK.Text = "Starten"
        Me.CMDOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(59, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(316, 15)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Vierteljährliches Intervall ist bei Google nicht vorgesehen!"
        '
        'FRMGoogleKalender
        '
        Me.AcceptButton = Me.CMDKalHolen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 427)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GBGoogle)
        Me.Controls.Add(Me.TextBox2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMGoogleKalender"
        Me.Text = "FRMEinstellungen"
        Me.GBGoogle.ResumeLayout(False)
        Me.GBGoogle.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents GBGoogle As GroupBox
    Friend WithEvents LBLVorhanden As Label
    Friend WithEvents LBLLtztDownload As Label
    Friend WithEvents CMDKalHolen As Button
    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents LBLMeldung As Label
    Friend WithEvents CMDOK As Button
    Friend WithEvents TBGoogleAdr As TextBox
    Friend WithEvents Label1 As Label
End Class
