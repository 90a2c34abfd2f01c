''' <summary>
''' Moves or copies the address record currently open in Frmdeck into another address list. On load,
''' the combo box is filled with every list name except the current one. On OK, the chosen name's
''' listenindex is looked up in Listverz. Then either the current Daten row gets that index (move)
''' or a new Daten row is inserted from Frmdeck's text boxes (copy). Afterwards Frmdeck's grid Dgv1
''' is adjusted to match. It shares the connection con, command cmd, reader and several counters
''' with the rest of the program, and needs Frmdeck open with a current grid row.
''' </summary>
Public Class FrmListzuord

    Private Sub FrmListzuord_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Screen position is the sum of Frmdeck's position and GB1's offset inside it, e.g.
        ' Frmdeck.Left 100 plus GB1.Left 12 places this form at 112.
        Me.Left = Frmdeck.Left + Frmdeck.GB1.Left
        Me.Top = Frmdeck.Top + Frmdeck.GB1.Top
        ' With no lists, the controls are disabled but the form stays open, so the user can only
        ' close it.
        If ListenAnz = 0 Then
            MessageBox.Show("Keine Adressliste angelegt!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            CBList.Enabled = False
            cmdOK.Enabled = False
            Return
        End If
        Dim z As Integer
        z = 1
        ' List names start at index 1; a list made in this session stands at its own list index,
        ' so every slot up to 100 is scanned and empty ones are skipped. The current list is left
        ' out as a target.
        Do Until z > 100
            If Listenname(z) <> "" And Listenname(z) <> aktListenname Then
                CBList.Items.Add(Listenname(z))
            End If
            z = z + 1
        Loop
        ' If the current list is the only one, the combo stays empty and OK runs into the failing
        ' CInt path.
        If CBList.Items.Count > 0 Then
            CBList.Text = CBList.Items(0).ToString
        End If

    End Sub

    Private Sub CmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Dim listindex As String = ""
        ' Both counters start at zero, so after the Try only the branch whose ExecuteNonQuery
        ' reported affected rows updates the grid.
        Anzahl = 0
        Anzahl2 = 0
        Cursor = Cursors.WaitCursor
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
        cmd.Connection = con
        cmd.CommandText = "select * from Listverz"
        ' Parameters left over from earlier commands on the shared cmd would otherwise be bound to
        ' this parameterless select.
        cmd.Parameters.Clear()
        Try
            con.Open()
            reader = cmd.ExecuteReader
            Do While reader.Read
                ' If no list name matches, listindex stays empty; in either branch CInt then
                ' throws and the Catch reports it without changing anything.
                If reader("name").ToString = CBList.Text Then
                    listindex = reader("listenindex").ToString
                    Exit Do
                End If
            Loop
            reader.Close()
            ' Checked means move: the existing row identified by aktIndex is relabelled. Otherwise
            ' a copy is inserted.
            If optVersch.Checked = True Then
                cmd.CommandText = "update Daten set listenindex = " & CInt(listindex) & ", ltztaktu = '" & Format(Now, "dd.MM.yyyy") & "' where index = " & aktIndex
                Anzahl = cmd.ExecuteNonQuery()
            Else
                ' OleDb binds ? placeholders by position, not name, so the seventeen AddWithValue
                ' calls below must stay in the same order as the column list. autogeb and
                ' intervall are fixed to '0'.
                cmd.CommandText = "insert into Daten (name, zusatz, str, ort, geb,tel1,tel2,tel3,fax,email,web,ansp,son1,bank,blz,kto,iban,autogeb,ltztaktu,intervall, listenindex) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, '0', '" & Format(Now, "dd.MM.yyyy") & "', '0', '" & CInt(listindex) & "')"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@name", Frmdeck.tbName.Text)
                cmd.Parameters.AddWithValue("@zusatz", Frmdeck.tbZusatz.Text)
                cmd.Parameters.AddWithValue("@str", Frmdeck.tbStr.Text)
                cmd.Parameters.AddWithValue("@ort", Frmdeck.tbOrt.Text)
                cmd.Parameters.AddWithValue("@geb", Frmdeck.tbGeb.Text)
                cmd.Parameters.AddWithValue("@tel1", Frmdeck.tbTel1.Text)
                cmd.Parameters.AddWithValue("@tel2", Frmdeck.tbTel2.Text)
                cmd.Parameters.AddWithValue("@tel3", Frmdeck.tbTel3.Text)
                cmd.Parameters.AddWithValue("@fax", Frmdeck.tbFax.Text)
                cmd.Parameters.AddWithValue("@email", Frmdeck.tbEmail.Text)
                cmd.Parameters.AddWithValue("@web", Frmdeck.tbWeb.Text)
                cmd.Parameters.AddWithValue("@ansp", Frmdeck.tbAnspr.Text)
                cmd.Parameters.AddWithValue("@son1", Frmdeck.RTBSonst.Text)
                cmd.Parameters.AddWithValue("@bank", Frmdeck.tbBank.Text)
                cmd.Parameters.AddWithValue("@blz", Frmdeck.tbBLZ.Text)
                cmd.Parameters.AddWithValue("@kto", Frmdeck.tbKto.Text)
                cmd.Parameters.AddWithValue("@iban", Frmdeck.TbIBAN.Text)
                Anzahl2 = cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                ' The whole Daten table is read to find the largest index.
                cmd.CommandText = "select * from Daten"
                reader = cmd.ExecuteReader()
                indexmerker = 0
                Do While reader.Read
                    ' indexmerker ends as the highest index, the one the insert just gave, and that
                    ' value becomes the id of the new grid row.
                    If CInt(reader("index").ToString) > indexmerker Then indexmerker = CInt(reader("index").ToString)
                Loop
                reader.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Eintrag ändern fehlgeschlagen!")
            cmd.Parameters.Clear()
            con.Close()
            Cursor = Cursors.Default
            Exit Sub
        End Try
        con.Close()
        If Anzahl > 0 Then
            ' i is a shared variable that is reused below as the start of the search.
            i = Frmdeck.Dgv1.CurrentRow.Index
            ' Column 20 holds the list index and column 18 the last-update date, the same
            ' dd.MM.yyyy text written to the database.
            Frmdeck.Dgv1.Item(20, i).Value = listindex
            Frmdeck.Dgv1.Item(18, i).Value = Format(Now, "dd.MM.yyyy")
            ' The moved row is hidden rather than removed, and the record count in the group box
            ' caption drops by one.
            Frmdeck.Dgv1.CurrentRow.Visible = False
            AktListendatenzahl -= 1
            Frmdeck.GB1.Text = "Liste '" & aktListenname & "'  " & AktListendatenzahl & " Datensätze"
            ' Row i is now hidden, so the first visible row found lies after it. RowCount ends the
            ' search before the bound of 1000. Dgv1_Click loads that row into the detail fields.
            For z = i To 1000
                If z >= Frmdeck.Dgv1.RowCount Then Exit For
                If Frmdeck.Dgv1.Rows(z).Visible = True Then
                    Frmdeck.Dgv1.CurrentCell = Frmdeck.Dgv1.Rows(z).Cells(1)
                    Frmdeck.Dgv1_Click(sender, e)
                    Exit For
                End If
            Next
            ' Without a visible row after it, the list is shown anew: its first row, or the empty list.
            If Frmdeck.Dgv1.CurrentRow Is Nothing OrElse Not Frmdeck.Dgv1.CurrentRow.Visible Then Frmdeck.Flexeinlesen()
            MessageBox.Show("Ein Datensatz wurde von '" & aktListenname & "' nach '" & CBList.Text & "' verschoben.", "Listenänderung", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        If Anzahl2 > 0 Then
            ' Values follow grid column order, which differs from the insert's column order, e.g.
            ' tel1 is column 5 and geb is column 16.
            Frmdeck.Dgv1.Rows.Add(CStr(indexmerker), Frmdeck.tbName.Text, Frmdeck.tbZusatz.Text, Frmdeck.tbStr.Text, Frmdeck.tbOrt.Text, Frmdeck.tbTel1.Text, Frmdeck.tbTel2.Text, Frmdeck.tbTel3.Text, Frmdeck.tbFax.Text, Frmdeck.tbBank.Text, Frmdeck.tbBLZ.Text, Frmdeck.tbKto.Text, Frmdeck.tbAnspr.Text, Frmdeck.tbEmail.Text, Frmdeck.tbWeb.Text, Frmdeck.RTBSonst.Text, Frmdeck.tbGeb.Text, "0", Format(Now, "dd.MM.yyyy"), "0", listindex)
            ' The copy belongs to the other list, so it is hidden in this view, and the grid is
            ' re-sorted ascending by column 1.
            Frmdeck.Dgv1.Rows(Frmdeck.Dgv1.RowCount - 1).Visible = False
            Frmdeck.Dgv1.Sort(Frmdeck.Dgv1.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            MessageBox.Show("Ein Datensatz wurde von '" & aktListenname & "' nach '" & CBList.Text & "' kopiert.")
        End If
        ' The partner database is touched only outside development mode and when sharing is set to
        ' "1". Fehler is read afterwards to report failure.
        If Entwicklungsmodus = False And nutzDBteilen = "1" Then
            PartnerDB_aktualisieren()
            If Fehler = True Then MessageBox.Show("Partnerdatenbank konnte nicht aktualisiert werden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Cursor = Cursors.Default
        Me.Close()
    End Sub

End Class
