''' <summary>
''' Lets the user choose which columns go into a printed list and add extra columns of their own,
''' then starts the output. Load fills ChkList with column captions, and DgvSpalten collects the
''' added columns. CmdneuSpalt_Click opens the entry fields and turns OK off. A title of three or
''' more characters enables the width and add controls. Adding a column puts a row in the grid and
''' turns OK back on. OK checks that something is chosen, shows the progress controls, sets
''' AdrListeErstellen and shows FrmJournal.
''' </summary>
Public Class FrmDruList
    Private Sub Frmdrulist_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Frmdeck is enabled again however this form is closed.
        Frmdeck.Enabled = True
    End Sub
    Private Sub FrmDruList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Walks at most 31 entries of Spaltenbez, and the first empty name ends the walk, so
        ' entries after a gap are never reached.
        For i As Integer = 0 To 30
            If Spaltenbez(i) = "" Then Exit For
            ' Columns without a caption (son2 to son4, autogeb) get no checkbox, as in FRMDruckauswahl.
            If Spaltentext(i) = "" Then Continue For
            ' For any aktTerminart other than "Term", these five columns are left out.
            If aktTerminart <> "Term" Then
                If Spaltenbez(i) = "intervall" Or Spaltenbez(i) = "uhrzeit" Or Spaltenbez(i) = "listenindex" Or Spaltenbez(i) = "ltztaktu" Or Spaltenbez(i) = "endtag" Then
                    Continue For
                End If
            End If
            ' Only the caption is added, so ChkList positions stop matching Spaltenbez positions
            ' once any entry is skipped.
            ChkList.Items.Add(Spaltentext(i))
        Next
        ' Pre-checks the first caption actually added to ChkList.
        ChkList.SetItemChecked(0, True)
        DgvSpalten.Columns(0).Width = 140
        DgvSpalten.Columns(1).Width = 40
        tbÜberschr.Text = ""
        chkGitter.Checked = False
        ' The entry controls start off and are turned on by CmdneuSpalt_Click.
        DgvSpalten.Enabled = False
        tbSpTitel.Enabled = False
        updSpBreite.Enabled = False
        lblSpalttitel.Enabled = False
        lblSpbr.Enabled = False
        lblmm.Enabled = False
        cmdSpAnfügen.Enabled = False
        lblnutzNam.Text = nutzNam
        ' alle decides whether the count shown comes from the current list or from the rows of
        ' Frmdeck.Dgv1.
        If alle = False Then
            lbldruausw.Text = "Liste '" & aktListenname & "'"
            LBLRowAnz.Text = AktListendatenzahl & " Datensätze"
        Else
            lbldruausw.Text = "alle Listen"
            LBLRowAnz.Text = Frmdeck.Dgv1.Rows.Count & " Datensätze"
        End If
    End Sub
    Private Sub CmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' Refuses only when no box is checked and the grid holds nothing but its new-row
        ' placeholder.
        If ChkList.CheckedItems.Count = 0 And DgvSpalten.Rows.Cast(Of DataGridViewRow).All(Function(z) z.IsNewRow) Then
            MessageBox.Show("Keine Spalte ausgewählt!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        cmdOK.Enabled = False
        lblMeldung.Visible = True
        ' Each Refresh repaints its control at once instead of waiting for the message loop.
        lblMeldung.Refresh()
        LBLbearbeitet.Visible = True
        LBLbearbeitet.Text = "0"
        LBLbearbeitet.Refresh()
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        ProgressBar1.Refresh()
        ' AdrListeErstellen is set before FrmJournal is shown.
        AdrListeErstellen = True
        FrmJournal.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CmdSpAnfügen_Click(sender As Object, e As EventArgs) Handles cmdSpAnfügen.Click
        If tbSpTitel.Text.Length > 0 Then
            ' The width is stored as text, so a value of 25 becomes "25".
            DgvSpalten.Rows.Add(tbSpTitel.Text, CStr(updSpBreite.Value))
            ' Locks the entry fields again and turns OK and cmdneuSpalt back on, closing the cycle
            ' that CmdneuSpalt_Click opened.
            DgvSpalten.Enabled = False
            tbSpTitel.Enabled = False
            updSpBreite.Enabled = False
            lblSpalttitel.Enabled = False
            lblSpbr.Enabled = False
            lblmm.Enabled = False
            cmdSpAnfügen.Enabled = False
            tbSpTitel.Text = ""
            cmdOK.Enabled = True
            cmdneuSpalt.Enabled = True
        End If
    End Sub

    Private Sub CmdAlle_Click(sender As Object, e As EventArgs) Handles cmdAlle.Click
        For i = 0 To ChkList.Items.Count - 1
            ChkList.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub CmdneuSpalt_Click(sender As Object, e As EventArgs) Handles cmdneuSpalt.Click
        lblSpalttitel.Enabled = True
        tbSpTitel.Enabled = True
        lblmm.Enabled = True
        lblSpbr.Enabled = True
        updSpBreite.Enabled = True
        cmdneuSpalt.Enabled = False
        ' OK stays off until the new column is added.
        cmdOK.Enabled = False
        tbSpTitel.Select()

    End Sub

    Private Sub TbSpTitel_TextChanged(sender As Object, e As EventArgs) Handles tbSpTitel.TextChanged
        ' A title shorter than 3 characters, such as "Nr", keeps the add button off. The Else
        ' branch does not turn OK back on.
        If tbSpTitel.Text.Length >= 3 Then
            updSpBreite.Enabled = True
            updSpBreite.ForeColor = Color.Red
            lblSpbr.Enabled = True
            lblmm.Enabled = True
            lblSpbr.ForeColor = Color.Red
            lblmm.ForeColor = Color.Red
            cmdSpAnfügen.Enabled = True
            cmdSpAnfügen.ForeColor = Color.Red
            cmdOK.Enabled = False
        Else
            cmdSpAnfügen.Enabled = False
            cmdSpAnfügen.ForeColor = Color.Black
            lblSpbr.Enabled = False
            lblmm.Enabled = False
            lblSpbr.ForeColor = Color.Black
            lblmm.ForeColor = Color.Black
            updSpBreite.Enabled = False
            updSpBreite.ForeColor = Color.Black
        End If
    End Sub

    Private Sub ChkList_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles ChkList.ItemCheck
        ' While a new column is being entered, OK stays off until it is added.
        cmdOK.Enabled = Not tbSpTitel.Enabled
    End Sub
End Class
