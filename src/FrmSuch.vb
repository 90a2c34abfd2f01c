Public Class FrmSuch

    Private Sub FrmSuch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Left = Frmdeck.Left + Frmdeck.GB1.Left
        Me.Top = Frmdeck.Top + Frmdeck.GB1.Top
        tbSuch.Text = Suchtext
    End Sub

    ''' <summary>
    ''' Searches the visible rows of the main list, case-insensitively: a new text from the first
    ''' row, "weiter" from the row after the last hit. A hit becomes the current row and is shown as
    ''' a click on it shows it.
    ''' </summary>
    Private Sub CmdSuch_Click(sender As Object, e As EventArgs) Handles cmdSuch.Click
        Suchtext = tbSuch.Text
        If Suchtext.Length = 0 Then
            MessageBox.Show("Kein Suchtext eingegeben!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            tbSuch.Select()
            Exit Sub
        End If
        Dim Start As Integer = 0
        If cmdSuch.Text = "weiter" AndAlso Frmdeck.Dgv1.CurrentRow IsNot Nothing Then Start = Frmdeck.Dgv1.CurrentRow.Index + 1
        For z = Start To Frmdeck.Dgv1.RowCount - 1
            If Frmdeck.Dgv1.Rows(z).Visible Then
                For Each Zelle As DataGridViewCell In Frmdeck.Dgv1.Rows(z).Cells
                    If Zelle.Value IsNot Nothing AndAlso Zelle.Value.ToString.IndexOf(Suchtext, StringComparison.CurrentCultureIgnoreCase) >= 0 Then
                        Frmdeck.Dgv1.CurrentCell = Frmdeck.Dgv1.Rows(z).Cells(1)
                        Frmdeck.Dgv1_Click(sender, e)
                        cmdSuch.Text = "weiter"
                        Exit Sub
                    End If
                Next
            End If
        Next
        MessageBox.Show("'" & Suchtext & "' nicht gefunden!", "suchen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        cmdSuch.Text = "suchen"
    End Sub

    Private Sub TbSuch_TextChanged(sender As Object, e As EventArgs) Handles tbSuch.TextChanged
        cmdSuch.Text = "suchen"
    End Sub
End Class
