<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmBrief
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBrief))
        Me.CMDDruck = New System.Windows.Forms.Button()
        Me.CMDAnsehen = New System.Windows.Forms.Button()
        Me.PBLogo = New System.Windows.Forms.PictureBox()
        Me.LBLAbsklein = New System.Windows.Forms.Label()
        Me.LBLEmpfänger = New System.Windows.Forms.Label()
        Me.TBBetreff = New System.Windows.Forms.TextBox()
        Me.RTBText = New System.Windows.Forms.RichTextBox()
        Me.RBMitfrdlGrüßen = New System.Windows.Forms.RadioButton()
        Me.RBHochachtungsvoll = New System.Windows.Forms.RadioButton()
        Me.RBVieleGrüßeaus = New System.Windows.Forms.RadioButton()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.CHKSpeich = New System.Windows.Forms.CheckBox()
        Me.RBVieleGrüße = New System.Windows.Forms.RadioButton()
        Me.LBLAbsender = New System.Windows.Forms.Label()
        CType(Me.PBLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CMDDruck
        '
        Me.CMDDruck.Image = CType(resources.GetObject("CMDDruck.Image"), System.Drawing.Image)
        Me.CMDDruck.Location = New System.Drawing.Point(685, 800)
        Me.CMDDruck.Margin = New System.Windows.Forms.Padding(4)
        Me.CMDDruck.Name = "CMDDruck"
        Me.CMDDruck.Size = New System.Drawing.Size(58, 54)
        Me.CMDDruck.TabIndex = 0
        Me.CMDDruck.UseVisualStyleBackColor = True
        '
        'CMDAnsehen
        '
        Me.CMDAnsehen.Image = CType(resources.GetObject("CMDAnsehen.Image"), System.Drawing.Image)
        Me.CMDAnsehen.Location = New System.Drawing.Point(619, 800)
        Me.CMDAnsehen.Margin = New System.Windows.Forms.Padding(4)
        Me.CMDAnsehen.Name = "CMDAnsehen"
        Me.CMDAnsehen.Size = New System.Drawing.Size(58, 54)
        Me.CMDAnsehen.TabIndex = 1
        Me.CMDAnsehen.UseVisualStyleBackColor = True
        '
        'PBLogo
        '
        Me.PBLogo.Location = New System.Drawing.Point(78, 27)
        Me.PBLogo.Name = "PBLogo"
        Me.PBLogo.Size = New System.Drawing.Size(300, 100)
        Me.PBLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PBLogo.TabIndex = 2
        Me.PBLogo.TabStop = False
        Me.PBLogo.Visible = False
        '
        'LBLAbsklein
        '
        Me.LBLAbsklein.AutoSize = True
        Me.LBLAbsklein.Font = New System.Drawing.Font("Arial Narrow", 8.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLAbsklein.Location = New System.Drawing.Point(75, 167)
        Me.LBLAbsklein.Name = "LBLAbsklein"
        Me.LBLAbsklein.Size = New System.Drawing.Size(46, 15)
        Me.LBLAbsklein.TabIndex = 5
        Me.LBLAbsklein.Text = "Absender"
        '
        'LBLEmpfänger
        '
        Me.LBLEmpfänger.AutoSize = True
        Me.LBLEmpfänger.Location = New System.Drawing.Point(75, 191)
        Me.LBLEmpfänger.Name = "LBLEmpfänger"
        Me.LBLEmpfänger.Size = New System.Drawing.Size(80, 18)
        Me.LBLEmpfänger.TabIndex = 6
        Me.LBLEmpfänger.Text = "Empfänger"
        '
        'TBBetreff
        '
        Me.TBBetreff.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TBBetreff.Location = New System.Drawing.Point(78, 297)
        Me.TBBetreff.Name = "TBBetreff"
        Me.TBBetreff.Size = New System.Drawing.Size(665, 24)
        Me.TBBetreff.TabIndex = 8
        Me.TBBetreff.Text = "Betreff:"
        '
        'RTBText
        '
        Me.RTBText.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.RTBText.Location = New System.Drawing.Point(78, 361)
        Me.RTBText.Name = "RTBText"
        Me.RTBText.Size = New System.Drawing.Size(665, 384)
        Me.RTBText.TabIndex = 9
        Me.RTBText.Text = "Text:"
        '
        'RBMitfrdlGrüßen
        '
        Me.RBMitfrdlGrüßen.AutoSize = True
        Me.RBMitfrdlGrüßen.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBMitfrdlGrüßen.Location = New System.Drawing.Point(78, 780)
        Me.RBMitfrdlGrüßen.Name = "RBMitfrdlGrüßen"
        Me.RBMitfrdlGrüßen.Size = New System.Drawing.Size(189, 21)
        Me.RBMitfrdlGrüßen.TabIndex = 10
        Me.RBMitfrdlGrüßen.Text = """Mit freundlichen Grüßen"""
        Me.RBMitfrdlGrüßen.UseVisualStyleBackColor = True
        '
        'RBHochachtungsvoll
        '
        Me.RBHochachtungsvoll.AutoSize = True
        Me.RBHochachtungsvoll.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBHochachtungsvoll.Location = New System.Drawing.Point(78, 808)
        Me.RBHochachtungsvoll.Name = "RBHochachtungsvoll"
        Me.RBHochachtungsvoll.Size = New System.Drawing.Size(148, 21)
        Me.RBHochachtungsvoll.TabIndex = 11
        Me.RBHochachtungsvoll.Text = """Hochachtungsvoll"""
        Me.RBHochachtungsvoll.UseVisualStyleBackColor = True
        '
        'RBVieleGrüßeaus
        '
        Me.RBVieleGrüßeaus.AutoSize = True
        Me.RBVieleGrüßeaus.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBVieleGrüßeaus.Location = New System.Drawing.Point(78, 833)
        Me.RBVieleGrüßeaus.Name = "RBVieleGrüßeaus"
        Me.RBVieleGrüßeaus.Size = New System.Drawing.Size(143, 21)
        Me.RBVieleGrüßeaus.TabIndex = 12
        Me.RBVieleGrüßeaus.Text = """Viele Grüße aus """
        Me.RBVieleGrüßeaus.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        '
        'CHKSpeich
        '
        Me.CHKSpeich.AutoSize = True
        Me.CHKSpeich.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHKSpeich.Location = New System.Drawing.Point(542, 861)
        Me.CHKSpeich.Name = "CHKSpeich"
        Me.CHKSpeich.Size = New System.Drawing.Size(201, 20)
        Me.CHKSpeich.TabIndex = 13
        Me.CHKSpeich.Text = "nach dem Drucken speichern"
        Me.CHKSpeich.UseVisualStyleBackColor = True
        '
        'RBVieleGrüße
        '
        Me.RBVieleGrüße.AutoSize = True
        Me.RBVieleGrüße.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBVieleGrüße.Location = New System.Drawing.Point(78, 860)
        Me.RBVieleGrüße.Name = "RBVieleGrüße"
        Me.RBVieleGrüße.Size = New System.Drawing.Size(112, 21)
        Me.RBVieleGrüße.TabIndex = 14
        Me.RBVieleGrüße.Text = """Viele Grüße"""
        Me.RBVieleGrüße.UseVisualStyleBackColor = True
        '
        'LBLAbsender
        '
        Me.LBLAbsender.AutoSize = True
        Me.LBLAbsender.Location = New System.Drawing.Point(515, 27)
        Me.LBLAbsender.Name = "LBLAbsender"
        Me.LBLAbsender.Size = New System.Drawing.Size(70, 18)
        Me.LBLAbsender.TabIndex = 15
        Me.LBLAbsender.Text = "Absender"
        '
        'FrmBrief
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(779, 900)
        Me.Controls.Add(Me.LBLAbsender)
        Me.Controls.Add(Me.RBVieleGrüße)
        Me.Controls.Add(Me.CHKSpeich)
        Me.Controls.Add(Me.RBVieleGrüßeaus)
        Me.Controls.Add(Me.RBHochachtungsvoll)
        Me.Controls.Add(Me.RBMitfrdlGrüßen)
        Me.Controls.Add(Me.RTBText)
        Me.Controls.Add(Me.TBBetreff)
        Me.Controls.Add(Me.LBLEmpfänger)
        Me.Controls.Add(Me.LBLAbsklein)
        Me.Controls.Add(Me.PBLogo)
        Me.Controls.Add(Me.CMDAnsehen)
        Me.Controls.Add(Me.CMDDruck)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "FrmBrief"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vereinsmanager - Brief schreiben"
        CType(Me.PBLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CMDDruck As Button
    Friend WithEvents CMDAnsehen As Button
    Friend WithEvents PBLogo As PictureBox
    Friend WithEvents LBLAbsklein As Label
    Friend WithEvents LBLEmpfänger As Label
    Friend WithEvents TBBetreff As TextBox
    Friend WithEvents RTBText As RichTextBox
    Friend WithEvents RBMitfrdlGrüßen As RadioButton
    Friend WithEvents RBHochachtungsvoll As RadioButton
    Friend WithEvents RBVieleGrüßeaus As RadioButton
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents CHKSpeich As CheckBox
    Friend WithEvents RBVieleGrüße As RadioButton
    Friend WithEvents LBLAbsender As Label
End Class
