<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmJournal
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
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.TBÜberschrift = New System.Windows.Forms.TextBox()
        Me.UPDRandoben = New System.Windows.Forms.NumericUpDown()
        Me.UPDRandlinks = New System.Windows.Forms.NumericUpDown()
        Me.updzeilhöh = New System.Windows.Forms.NumericUpDown()
        Me.updSize = New System.Windows.Forms.NumericUpDown()
        Me.opthoch = New System.Windows.Forms.RadioButton()
        Me.optquer = New System.Windows.Forms.RadioButton()
        Me.chkGitter = New System.Windows.Forms.CheckBox()
        Me.CHKDruck = New System.Windows.Forms.CheckBox()
        Me.chkExport = New System.Windows.Forms.CheckBox()
        Me.PBDruck = New System.Windows.Forms.PictureBox()
        Me.CMDAnsehen = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LBLAnz = New System.Windows.Forms.Label()
        Me.BTNAlle = New System.Windows.Forms.Button()
        Me.BTNKeine = New System.Windows.Forms.Button()
        Me.LBLAusw = New System.Windows.Forms.Label()
        Me.LBLAuswAnz = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDRandoben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDRandlinks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updzeilhöh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBDruck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Dgv1
        '
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        Me.Dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv1.BackgroundColor = System.Drawing.Color.FloralWhite
        Me.Dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv1.Location = New System.Drawing.Point(12, 110)
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.RowHeadersVisible = False
        Me.Dgv1.Size = New System.Drawing.Size(960, 440)
        Me.Dgv1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Überschrift"
        '
        'TBÜberschrift
        '
        Me.TBÜberschrift.Location = New System.Drawing.Point(110, 9)
        Me.TBÜberschrift.Name = "TBÜberschrift"
        Me.TBÜberschrift.Size = New System.Drawing.Size(400, 22)
        Me.TBÜberschrift.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Rand oben (mm)"
        '
        'UPDRandoben
        '
        Me.UPDRandoben.Location = New System.Drawing.Point(130, 42)
        Me.UPDRandoben.Name = "UPDRandoben"
        Me.UPDRandoben.Size = New System.Drawing.Size(55, 22)
        Me.UPDRandoben.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(200, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Rand links (mm)"
        '
        'UPDRandlinks
        '
        Me.UPDRandlinks.Location = New System.Drawing.Point(315, 42)
        Me.UPDRandlinks.Name = "UPDRandlinks"
        Me.UPDRandlinks.Size = New System.Drawing.Size(55, 22)
        Me.UPDRandlinks.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(385, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Zeilenhöhe (mm)"
        '
        'updzeilhöh
        '
        Me.updzeilhöh.Location = New System.Drawing.Point(500, 42)
        Me.updzeilhöh.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.updzeilhöh.Name = "updzeilhöh"
        Me.updzeilhöh.Size = New System.Drawing.Size(55, 22)
        Me.updzeilhöh.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(570, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Schriftgröße"
        '
        'updSize
        '
        Me.updSize.Location = New System.Drawing.Point(665, 42)
        Me.updSize.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.updSize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.updSize.Name = "updSize"
        Me.updSize.Size = New System.Drawing.Size(55, 22)
        Me.updSize.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 78)
        Me.Label7.Size = New System.Drawing.Size(60, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Format"
        '
        'opthoch
        '
        Me.opthoch.Checked = True
        Me.opthoch.Location = New System.Drawing.Point(80, 76)
        Me.opthoch.Size = New System.Drawing.Size(70, 24)
        Me.opthoch.Name = "opthoch"
        Me.opthoch.Text = "hoch"
        '
        'optquer
        '
        Me.optquer.Location = New System.Drawing.Point(155, 76)
        Me.optquer.Size = New System.Drawing.Size(70, 24)
        Me.optquer.Name = "optquer"
        Me.optquer.Text = "quer"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(235, 78)
        Me.Label8.Size = New System.Drawing.Size(70, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Ausgabe"
        '
        'chkGitter
        '
        Me.chkGitter.Location = New System.Drawing.Point(310, 76)
        Me.chkGitter.Size = New System.Drawing.Size(100, 24)
        Me.chkGitter.Name = "chkGitter"
        Me.chkGitter.Text = "Gitternetz"
        '
        'CHKDruck
        '
        Me.CHKDruck.Checked = True
        Me.CHKDruck.Location = New System.Drawing.Point(415, 76)
        Me.CHKDruck.Size = New System.Drawing.Size(90, 24)
        Me.CHKDruck.Name = "CHKDruck"
        Me.CHKDruck.Text = "drucken"
        '
        'chkExport
        '
        Me.chkExport.Location = New System.Drawing.Point(510, 76)
        Me.chkExport.Size = New System.Drawing.Size(110, 24)
        Me.chkExport.Name = "chkExport"
        Me.chkExport.Text = "exportieren"
        '
        'PBDruck
        '
        Me.PBDruck.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PBDruck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PBDruck.Location = New System.Drawing.Point(630, 70)
        Me.PBDruck.Name = "PBDruck"
        Me.PBDruck.Size = New System.Drawing.Size(32, 32)
        '
        'CMDAnsehen
        '
        Me.CMDAnsehen.Location = New System.Drawing.Point(672, 72)
        Me.CMDAnsehen.Name = "CMDAnsehen"
        Me.CMDAnsehen.Size = New System.Drawing.Size(100, 28)
        Me.CMDAnsehen.Text = "Vorschau"
        '
        'LBLAnz
        '
        Me.LBLAnz.AutoSize = True
        Me.LBLAnz.Location = New System.Drawing.Point(540, 12)
        Me.LBLAnz.Name = "LBLAnz"
        Me.LBLAnz.Text = "0 Datensätze"
        '
        'BTNAlle
        '
        Me.BTNAlle.Location = New System.Drawing.Point(760, 8)
        Me.BTNAlle.Name = "BTNAlle"
        Me.BTNAlle.Size = New System.Drawing.Size(100, 28)
        Me.BTNAlle.Text = "alle"
        '
        'BTNKeine
        '
        Me.BTNKeine.Location = New System.Drawing.Point(870, 8)
        Me.BTNKeine.Name = "BTNKeine"
        Me.BTNKeine.Size = New System.Drawing.Size(100, 28)
        Me.BTNKeine.Text = "keine"
        '
        'LBLAusw
        '
        Me.LBLAusw.Location = New System.Drawing.Point(800, 78)
        Me.LBLAusw.Size = New System.Drawing.Size(100, 24)
        Me.LBLAusw.Name = "LBLAusw"
        Me.LBLAusw.Text = "ausgewählt:"
        '
        'LBLAuswAnz
        '
        Me.LBLAuswAnz.Location = New System.Drawing.Point(905, 78)
        Me.LBLAuswAnz.Size = New System.Drawing.Size(60, 24)
        Me.LBLAuswAnz.Name = "LBLAuswAnz"
        Me.LBLAuswAnz.Text = "0"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Text für Excel (*.csv)|*.csv"
        '
        'FrmJournal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.Dgv1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TBÜberschrift)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.UPDRandoben)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.UPDRandlinks)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.updzeilhöh)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.updSize)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.opthoch)
        Me.Controls.Add(Me.optquer)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.chkGitter)
        Me.Controls.Add(Me.CHKDruck)
        Me.Controls.Add(Me.chkExport)
        Me.Controls.Add(Me.PBDruck)
        Me.Controls.Add(Me.CMDAnsehen)
        Me.Controls.Add(Me.LBLAnz)
        Me.Controls.Add(Me.BTNAlle)
        Me.Controls.Add(Me.BTNKeine)
        Me.Controls.Add(Me.LBLAusw)
        Me.Controls.Add(Me.LBLAuswAnz)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FrmJournal"
        Me.Text = "Journal"
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDRandoben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDRandlinks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updzeilhöh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBDruck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Dgv1 As DataGridView
    Friend WithEvents TBÜberschrift As TextBox
    Friend WithEvents UPDRandoben As NumericUpDown
    Friend WithEvents UPDRandlinks As NumericUpDown
    Friend WithEvents updzeilhöh As NumericUpDown
    Friend WithEvents updSize As NumericUpDown
    Friend WithEvents opthoch As RadioButton
    Friend WithEvents optquer As RadioButton
    Friend WithEvents chkGitter As CheckBox
    Friend WithEvents CHKDruck As CheckBox
    Friend WithEvents chkExport As CheckBox
    Friend WithEvents PBDruck As PictureBox
    Friend WithEvents CMDAnsehen As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents LBLAnz As Label
    Friend WithEvents BTNAlle As Button
    Friend WithEvents BTNKeine As Button
    Friend WithEvents LBLAusw As Label
    Friend WithEvents LBLAuswAnz As Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
End Class
