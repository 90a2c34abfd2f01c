' Handlers of the main form that keep the Access table Daten and the grid Dgv1 in step, plus the
' file and data menu commands. Saving inserts a row when neu is set (by Cmdneu_Click) and
' otherwise updates the row at aktIndex, then writes the same values into the grid, reselects the
' saved row and, when sharing is on outside development mode, calls PartnerDB_aktualisieren. Every
' database step reuses the shared con, cmd and reader, opening and closing con around each
' command. Deletes remove the database rows first and then refresh the grid through Flexeinlesen
' or Dgv1_Click. The remaining handlers show other forms, copy the database file for backup or
' restore, or fill the clipboard.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class Frmdeck
    Inherits Form


#Region "Datenpflege"
    ''' <summary>
    ''' Builds the shared values Bezeichnung, tempGebDat, Endtag, Interv and sortDatum from the
    ''' mask, checked differently for the "Termine" list and for address lists, then writes them to
    ''' the database and to the grid. Each validation failure shows a message, focuses the field and
    ''' leaves before anything is written.
    ''' </summary>
    Private Sub Cmdspeich_Click(sender As Object, e As EventArgs) Handles cmdspeich.Click
        Dim gesIndex As Integer = Dgv1.Rows.Count       'Zählerkontrolle
        ' mehrNeu is copied first because showing the saved row further down ends multi-entry
        ' mode; weiterNeu keeps the state it had when the save began.
        Dim weiterNeu As Boolean = mehrNeu
        GebAktualisiert = False
        Dim tempGebDat As String

        ' An appointment always needs a date, while an address only needs one when one of the
        ' display boxes is checked.
        If aktListenname = "Termine" Then

            If TBTermin.Text = "" Then
                MessageBox.Show("Kein Datum eingegeben!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TBTermin.Select()
                Exit Sub
            End If

            Dim ergTermin As String = TBTermin.Text
            ' A six-character day-and-month entry gets a year appended so CDate accepts it, e.g.
            ' "29.02." becomes "29.02.2000", a leap year. The text stored in geb stays as typed.
            If ergTermin.Length = 6 Then ergTermin = ergTermin & "2000"
            Try
                sortDatum = CDate(ergTermin)
            Catch ex As Exception
                MessageBox.Show("Falsches Datumsformat!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TBTermin.Select()
                Exit Sub
            End Try
            ' A day and month sorts in the shown year, as Flexeinlesen sorts it after a reload.
            If TBTermin.Text.Length = 6 Then sortDatum = DateSerial(aktJahr, sortDatum.Month, sortDatum.Day)

            Bezeichnung = TBTerminname.Text
            ' The end day is stored as two-digit text, e.g. a spinner value of 5 gives "05".
            Endtag = Format(UPDBis.Value, "00")
            tempGebDat = TBTermin.Text       'z.B. "28.02."
            ' Later checks override earlier ones: Dauertermin replaces a monthly or quarterly
            ' interval, and with CHKeinmalig set Interv becomes a year whatever else is checked.
            If chkIntervall.Checked Then
                If optMonatl.Checked Then Interv = "monatlich"
                If optViertelj.Checked Then Interv = "vierteljährlich"
            End If
            If CHKDauertermin.Checked Then Interv = "jährlich"
            ' A one-time appointment is kept under its year, the shown year for a day and month.
            If CHKeinmalig.Checked Then Interv = If(TBTermin.Text.Length = 6, CStr(aktJahr), CStr(sortDatum.Year))

        Else


            ' An address without a date is accepted as long as neither automatic display nor the
            ' from-50 display is wanted.
            If tbGeb.Text = "" Then
                If ChkAuto.Checked = True Or CHKab50.Checked = True Then    'Nur wenn keine Eingabe erfolgt

                    MessageBox.Show("Anzeige gewünscht, aber kein Datum eingegeben!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    tbGeb.Select()
                    Exit Sub
                End If
            End If
            tempGebDat = tbGeb.Text
            Bezeichnung = tbName.Text       'tbName'

            ' Address entries have no end day; the empty text keeps the column filled for the grid
            ' and database.
            Endtag = ""
            If tbGeb.Text <> "" Then            'Bilde sortDatum
                Dim ergDatum As String = tbGeb.Text
                ' The same year rule as for appointments, but here sortDatum keeps the year 2000
                ' for a day and month.
                If ergDatum.Length = 6 Then ergDatum = ergDatum & "2000"
                Try
                    sortDatum = CDate(ergDatum)
                Catch ex As Exception
                    MessageBox.Show("Falsches Datumsformat!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    tbGeb.Select()
                    Exit Sub
                End Try
            End If

            ' "0" means no display; with both boxes checked "ab50" wins because it is assigned
            ' last.
            Interv = "0"
            If ChkAuto.Checked = True Then Interv = "Geb"
            If CHKab50.Checked = True Then Interv = "ab50"
        End If
        Me.Cursor = Cursors.WaitCursor

        Try
            ' neu is set by Cmdneu_Click; without it the update below is run against the row at
            ' aktIndex.
            If neu Then
                ' Jet 4.0 provider on the database file named by DatenDB.
                con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB          'zieht die Datenbnka adrlist.mdb'
                cmd.Connection = con
                con.Open()

                ' OLE DB binds "?" placeholders by position only, so the value array below must
                ' follow this column order. listenindex is written into the text as a number, so
                ' 22 columns get 21 parameters.
                cmd.CommandText = "insert into Daten (name, zusatz, str, ort, geb,tel1,tel2,tel3,fax,email,web,ansp,son1,bank,blz,kto,
                                   ltztaktu, intervall, listenindex, uhrzeit, iban, endtag) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & aktListindex & ", ?, ?, ?)"
                cmd.Parameters.Clear()
                For Each wert As String In New String() {Bezeichnung, tbZusatz.Text, tbStr.Text, tbOrt.Text, tempGebDat, tbTel1.Text, tbTel2.Text, tbTel3.Text, tbFax.Text, tbEmail.Text, tbWeb.Text, tbAnspr.Text, RTBSonst.Text, tbBank.Text, tbBLZ.Text, tbKto.Text, Format(Now, "dd.MM.yyyy"), Interv, tbuhrz.Text, TbIBAN.Text, Endtag}
                    ' A Nothing entry is sent as an empty string.
                    cmd.Parameters.AddWithValue("?", If(wert, ""))
                Next
                cmd.ExecuteNonQuery()


                ' Finds the key of the row just inserted by name, today's update date and list.
                ' When several rows match, the loop leaves the last one read in errMitID; when
                ' none match, errMitID stays "" and CInt below throws into the Catch.
                cmd.CommandText = "select * from Daten where name = ? and ltztaktu = ? and listenindex = " & aktListindex
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", If(Bezeichnung, ""))
                cmd.Parameters.AddWithValue("?", Format(Now, "dd.MM.yyyy"))
                reader = cmd.ExecuteReader()
                Dim errMitID As String = ""
                Do Until reader.Read = False
                    errMitID = reader.Item("index").ToString
                Loop
                reader.Close()
                cmd.Parameters.Clear()

                con.Close()         'grundsätzlich die Verbindung schliessen


                ' Values follow the grid's column order, not the database order: 0 key, 1 name,
                ' bank, BLZ and account at 9 to 11, 16 date text, 17 left empty, 18 update date,
                ' 19 interval, 20 list index, 21 time, 22 IBAN, 23 end day, 24 sortDatum.
                Dgv1.Rows.Add(CInt(errMitID), Bezeichnung, tbZusatz.Text, tbStr.Text, tbOrt.Text, tbTel1.Text, tbTel2.Text, tbTel3.Text, tbFax.Text, tbBank.Text, tbBLZ.Text, tbKto.Text, tbAnspr.Text, tbEmail.Text, tbWeb.Text, RTBSonst.Text, tempGebDat, "", Format(Now, "dd.MM.yyyy"), Interv, aktListindex, tbuhrz.Text, TbIBAN.Text, Endtag, sortDatum)
                AktListendatenzahl = AktListendatenzahl + 1
                GB1.Text = "Liste '" & aktListenname & "'  " & AktListendatenzahl & " Datensätze"

                Dgv1.Rows(Dgv1.Rows.Count - 1).Visible = True
                'Anzeige sortiert:
                If aktTerminart = "Term" Then
                    Dgv1.Sort(Dgv1.Columns(24), System.ComponentModel.ListSortDirection.Ascending)
                Else
                    Dgv1.Sort(Dgv1.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
                End If

                ' The list holds an entry now and offers what a list with entries offers.
                Listeneinträge_anbieten()
            Else
                con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB          'zieht die Datenbnka adrlist.mdb'
                cmd.Connection = con
                con.Open()

                ' Here son1 comes after kto, so the array below has RTBSonst in 16th place, unlike
                ' the insert; both arrays must stay aligned with their own SQL.
                cmd.CommandText = "update Daten set name = ?, zusatz = ?, str = ?, ort = ?, geb = ?, tel1 = ?, tel2 = ?, tel3 = ?, fax = ?, email = ?, web = ?, ansp = ?, bank = ?, blz = ?, kto = ?, son1 = ?, ltztaktu = ?, intervall = ?, listenindex = " & aktListindex & ", uhrzeit = ?, iban = ?, endtag = ? where index = " & aktIndex
                cmd.Parameters.Clear()
                For Each wert As String In New String() {Bezeichnung, tbZusatz.Text, tbStr.Text, tbOrt.Text, tempGebDat, tbTel1.Text, tbTel2.Text, tbTel3.Text, tbFax.Text, tbEmail.Text, tbWeb.Text, tbAnspr.Text, tbBank.Text, tbBLZ.Text, tbKto.Text, RTBSonst.Text, Format(Now, "dd.MM.yyyy"), Interv, tbuhrz.Text, TbIBAN.Text, Endtag}
                    cmd.Parameters.AddWithValue("?", If(wert, ""))
                Next
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()

                con.Close()

                ' Updates the selected row in place with the column numbers used by Rows.Add;
                ' columns 0, 17 and 20 keep their values.
                Dgv1.Item(1, Dgv1.CurrentRow.Index).Value = Bezeichnung
                Dgv1.Item(2, Dgv1.CurrentRow.Index).Value = tbZusatz.Text
                Dgv1.Item(3, Dgv1.CurrentRow.Index).Value = tbStr.Text
                Dgv1.Item(4, Dgv1.CurrentRow.Index).Value = tbOrt.Text
                Dgv1.Item(5, Dgv1.CurrentRow.Index).Value = tbTel1.Text
                Dgv1.Item(6, Dgv1.CurrentRow.Index).Value = tbTel2.Text
                Dgv1.Item(7, Dgv1.CurrentRow.Index).Value = tbTel3.Text
                Dgv1.Item(8, Dgv1.CurrentRow.Index).Value = tbFax.Text
                Dgv1.Item(9, Dgv1.CurrentRow.Index).Value = tbBank.Text
                Dgv1.Item(10, Dgv1.CurrentRow.Index).Value = tbBLZ.Text
                Dgv1.Item(11, Dgv1.CurrentRow.Index).Value = tbKto.Text
                Dgv1.Item(12, Dgv1.CurrentRow.Index).Value = tbAnspr.Text
                Dgv1.Item(13, Dgv1.CurrentRow.Index).Value = tbEmail.Text
                Dgv1.Item(14, Dgv1.CurrentRow.Index).Value = tbWeb.Text
                Dgv1.Item(15, Dgv1.CurrentRow.Index).Value = RTBSonst.Text
                Dgv1.Item(16, Dgv1.CurrentRow.Index).Value = tempGebDat
                Dgv1.Item(18, Dgv1.CurrentRow.Index).Value = Format(Now, "dd.MM.yyyy")
                Dgv1.Item(19, Dgv1.CurrentRow.Index).Value = Interv
                Dgv1.Item(21, Dgv1.CurrentRow.Index).Value = tbuhrz.Text
                Dgv1.Item(22, Dgv1.CurrentRow.Index).Value = TbIBAN.Text
                Dgv1.Item(23, Dgv1.CurrentRow.Index).Value = Endtag
                Dgv1.Item(24, Dgv1.CurrentRow.Index).Value = sortDatum
            End If
        Catch ex As Exception
            ' Any failure in either branch lands here: the shared command, reader and connection
            ' are reset and the handler leaves before the grid is reselected or the partner
            ' database touched.
            MessageBox.Show(ex.Message & Environment.NewLine & "Fehler beim Speichern! Das Programm muss neu gestartet werden.")
            cmd.Parameters.Clear()
            reader.Close()
            con.Close()
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        'Partnerdatenbank aktualisieren
        If Entwicklungsmodus = False And nutzDBteilen = "1" Then
            ' Fehler is read right after this call to report a failed update.
            Call PartnerDB_aktualisieren()
            ' The entry is saved in any case: the failed upload is reported and the saved row is
            ' shown below, so the next save does not insert it again.
            If Fehler Then
                MessageBox.Show("Partnerdatenbank konnte nicht aktualisiert werden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        'Suche gerade gespeicherten Datensatz und markiere ihn. 
        'Ist er mit neuer Liste aufzurufen, soll seine Zeilzugehörigkeit erhalten bleiben.
        For i As Integer = 0 To Dgv1.RowCount - 1
            ' The saved row is recognised by its name and today's date in column 18. A match in
            ' another list (column 20) is hidden and the search goes on; a match in the shown list
            ' ends the search and becomes Zeilmerker.
            If Dgv1.Item(1, i).Value.ToString = Bezeichnung And Dgv1.Item(18, i).Value.ToString() = Format(Now, "dd.MM.yyyy") Then       '=aktualisiert am .. (für ADDresse)
                If Dgv1.Rows(i).Visible = True Then
                    Zeilmerker = i
                    If CInt(Dgv1.Item(20, Zeilmerker).Value.ToString) <> aktListindex Then
                        Dgv1.Rows(Zeilmerker).Visible = False
                    Else
                        ' Scrolls so that the first visible row at or above ten rows earlier is on
                        ' top, e.g. Zeilmerker 15 starts the search at row 5; for 9 or 10 the loop
                        ' starts below 0 and does not run.
                        If Zeilmerker > 8 Then      'Zeile scrollen gegf.: gewählt Zeile in 1. Zeile
                            For k = Zeilmerker - 10 To 0 Step -1
                                If Dgv1.Rows(k).Visible = True Then
                                    Dgv1.FirstDisplayedCell = Dgv1.Rows(k).Cells(1)
                                    Exit For
                                End If
                            Next
                        End If
                        Exit For
                    End If
                End If
            End If
        Next

        ' Zeilmerker must point at an existing row here; Dgv1_Click then runs as if the user
        ' clicked that row.
        Dgv1.CurrentCell = Dgv1.Rows(Zeilmerker).Cells(1)
        Call Dgv1_Click(sender, e)

        ' Further saves update the record just written until a new mask is requested.
        neu = False
        cmdneu.Enabled = True
        cmdMehrneu.Enabled = True
        cmdspeich.Image = PBOK.Image
        TimerOK.Start()
        If weiterNeu Then
            ' In multi-entry mode the mask is cleared again after each insert; showing the saved
            ' row above has ended the mode, so it is set again.
            mehrNeu = True
            Call Cmdneu_Click(sender, e)
        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Empties the mask and sets neu, so the next Cmdspeich_Click inserts instead of updating.
    ''' cmdneu stays disabled until a save enables it again.
    ''' </summary>
    Private Sub Cmdneu_Click(sender As Object, e As EventArgs) Handles cmdneu.Click        'Maske für neue Adresse leeren

        tbName.Text = ""
        TBTerminname.Text = ""
        tbZusatz.Text = ""
        tbStr.Text = ""
        tbOrt.Text = ""
        tbBank.Text = ""
        tbBLZ.Text = ""
        tbKto.Text = ""
        tbGeb.Text = ""
        tbTel1.Text = ""
        tbTel2.Text = ""
        tbTel3.Text = ""
        tbFax.Text = ""
        tbEmail.Text = ""
        tbWeb.Text = ""
        RTBSonst.Text = ""
        tbAnspr.Text = ""
        tbuhrz.Text = ""
        TbIBAN.Text = ""
        LBLDatIndex.Text = "" : ChkAuto.Checked = False : CHKab50.Checked = False
        cmdspeich.Enabled = True

        neu = True
        merkCheck = 0                                       'Check bleibt immer !
        cmdneu.Enabled = False      'Keine Doppeleinträge (Zeitabstand)

        'Zusatzkommandos Termine:
        If aktListenname = "Termine" Then
            chkIntervall.Checked = False : chkIntervall.Enabled = True
            CHKDauertermin.Checked = False : CHKDauertermin.Enabled = True
            ' A new appointment starts as one-time; the interval options end up checked off and
            ' disabled, with the end-day spinner back at 1.
            CHKeinmalig.Checked = True : CHKeinmalig.Enabled = True
            optMonatl.Checked = False : optMonatl.Enabled = True
            optViertelj.Checked = False : optViertelj.Enabled = True
            TBTermin.Text = "" : TBTerminname.Text = "" : tbuhrz.Text = ""
            optMonatl.Enabled = False : optViertelj.Enabled = False
            UPDBis.Value = 1

        Else
            ChkAuto.Checked = False
        End If
        'Focus setzen auf Zeile 'Name' leer
        tbName.Select()
    End Sub

    ''' <summary>
    ''' Deletes the record at aktIndex and removes grid row Zeilmerker, so both must refer to the
    ''' same entry when the handler runs.
    ''' </summary>
    Private Sub Cmdlösch_Click(sender As Object, e As EventArgs) Handles cmdlösch.Click

        DialogResult = MessageBox.Show("Wollen Sie den Eintrag '" & tbName.Text & "' aus der Liste '" & aktListenname & "' löschen?", "Eintrag löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If DialogResult = Windows.Forms.DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        aktDB = DatenDB     'für Datenbank-Befehle
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        cmd.Connection = con
        con.Open()

        Try
            ' The key is written into the SQL text as a number.
            cmd.CommandText = "delete from Daten where index = " & aktIndex
            cmd.ExecuteNonQuery()

            Call con.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Der ausgewählte Eintrag konnte in der Liste '" & aktListenname & "' nicht gelöscht werden!")
            Call con.Close()
            Exit Sub
        End Try

        'Reaktion der Maske/Labels:
        AktListendatenzahl = AktListendatenzahl - 1
        GB1.Text = "Liste '" & aktListenname & "'  " & AktListendatenzahl & " Datensätze"

        ' Zeilmerker is the grid row of the entry being deleted.
        Dgv1.Rows.RemoveAt(Zeilmerker)              'gelöschte Zeile weg
        If Dgv1.RowCount = 0 Then               'Alle Zeilen weg: Alles löschen
            cmdlösch.Enabled = False
            ChkAuto.Checked = False
            ' The text boxes sit in the group boxes, not among the form's own controls: the list
            ' is shown anew, which empties them as for any empty list.
            Flexeinlesen()

        Else
            gefunden = False

            Try
                ' Shows whichever row is now current; an exception skips to Fehler so the partner
                ' database is still updated.
                Call Dgv1_Click(sender, e)

            Catch ex As Exception
                GoTo Fehler
            End Try

        End If

' Reached from both branches, so the partner update runs after every successful delete.
Fehler:     'Partnerdatenbank aktualisieren
        If Entwicklungsmodus = False And nutzDBteilen = "1" Then Call PartnerDB_aktualisieren()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Deletes every row whose listenindex is the shown list, then empties the mask, freezes the
    ''' list commands and reloads the grid.
    ''' </summary>
    Private Sub EinträgeDieserListeLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EinträgeDieserListeLöschenToolStripMenuItem.Click

        DialogResult = MessageBox.Show("Wollen Sie wirklich alle Eintragungen von '" & aktListenname & "' löschen?", "Liste löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If DialogResult = Windows.Forms.DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB          'zieht die Datenbnka adrlist.mdb'
        cmd.Connection = con

        Try
            con.Open()
            cmd.CommandText = "delete from Daten where listenindex = " & aktListindex
            ' The count of deleted rows feeds the message below.
            Anzahl = cmd.ExecuteNonQuery()           '.ExecuteNonQuery()   ist die Anzahl gelöschter Zeilen

            ' The partner database is updated right after the delete, before the mask is reset.
            If Entwicklungsmodus = False And nutzDBteilen = "1" Then Call PartnerDB_aktualisieren()

            'Button einfrieren
            ListenzugehörigkeitÄndernToolStripMenuItem.Enabled = False
            GewähltenDatensatzLöschenToolStripMenuItem.Enabled = False
            EinträgeDieserListeLöschenToolStripMenuItem.Enabled = False
            cmdlösch.Enabled = False
            cmdsuch.Enabled = False
            cmdspeich.Enabled = False

            'Alle Beschriftungen auf leer
            tbName.Text = "" : tbZusatz.Text = "" : tbStr.Text = "" : tbOrt.Text = "" : tbTel1.Text = "" : tbTel2.Text = ""
            tbTel3.Text = "" : tbFax.Text = "" : tbBank.Text = "" : tbBLZ.Text = "" : tbKto.Text = "" : tbAnspr.Text = ""
            tbEmail.Text = "" : tbWeb.Text = "" : RTBSonst.Text = ""
            tbGeb.Text = "" : tbAnspr.Text = "" : tbuhrz.Text = "" : TbIBAN.Text = ""
            ChkAuto.Checked = False : chkIntervall.Checked = False : CHKDauertermin.Checked = False : optMonatl.Checked = False : optViertelj.Checked = False

            GB1.Text = "Liste " & aktListenname & "   0 Datensätze"

            Call MessageBox.Show(Anzahl & " Datensätze aus " & aktListenname & " gelöscht")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Closed after the Try in both the success and error cases.
        con.Close()
        ' The list is shown anew, now empty.
        Flexeinlesen()
        Me.Cursor = Cursors.Default

    End Sub

#End Region


#Region "Menü Datei"


    ''' <summary>
    ''' The choice is made by the last characters of the path, compared case-sensitively: "a.xlsx"
    ''' matches by its last four, "a.MDB" is rejected. zielpfad is set before FrmQuelle is shown.
    ''' </summary>
    Private Sub DatenbankImportierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatenbankImportierenToolStripMenuItem.Click

        OpenFileDialog1.InitialDirectory = Anwendungspfad
        OpenFileDialog1.Title = "Datei auswählen"
        OpenFileDialog1.Multiselect = False

        With OpenFileDialog1
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                zielpfad = OpenFileDialog1.FileName
                If zielpfad.Substring(zielpfad.Length - 3, 3) = "mdb" Then
                    FrmQuelle.Show()         'Eintrag in vorhandene Datei einfügen oder in neue Datei
                ElseIf zielpfad.Substring(zielpfad.Length - 3, 3) = "xls" Or zielpfad.Substring(zielpfad.Length - 4, 4) = "xlsx" Then
                    DialogResult = MessageBox.Show("Im weiteren Verlauf werden sämtliche Excel-Instanzen, die derzeit auf diesem Rechner laufen, ungespeichert geschlossen." & Environment.NewLine & "Schließen Sie deshalb vor dem weitermachen alle Excel - Anwendungen. Weitermachen?", "Hinweis", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    If DialogResult = Windows.Forms.DialogResult.Yes Then FrmQuelle.Show()
                Else
                    ' The last three characters are shown as the extension, e.g. "csv".
                    MessageBox.Show("Falsches Datenbankformat (." & zielpfad.Substring(zielpfad.Length - 3, 3) & ")!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End With

    End Sub

    Private Sub GeburtstageTermineJahreslisteSortiertToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeburtstageTermineJahreslisteSortiertToolStripMenuItem.Click

        FrmTermin.Show()

    End Sub

    Private Sub DatensicherungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatensicherungToolStripMenuItem.Click

        ' The backup name is the current day followed by "adrlist.mdb", so a second backup on the
        ' same day overwrites the first.
        System.IO.File.Copy(Anwendungspfad & "Daten\adrlist.mdb", Anwendungspfad & "bckp\" & Format(Now, "dd.MM.yyyy") & "adrlist.mdb", True)
        MessageBox.Show("Datenbank wurde in '\bckp\' gesichert!", "Datensicherung", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub SuchenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SuchenToolStripMenuItem.Click

        FrmSuch.Show()

    End Sub

    Private Sub StandardformularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StandardformularToolStripMenuItem.Click

        ' Formular is set before FrmBrief is shown; the next handler sets 2.
        Formular = 1
        FrmBrief.Show()

    End Sub

    Private Sub VorgedrucktesFormularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VorgedrucktesFormularToolStripMenuItem.Click

        Formular = 2
        FrmBrief.Show()

    End Sub

    Private Sub EmailSendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmailSendenToolStripMenuItem.Click

        FrmEmail.Show()

    End Sub

    Private Sub DatenDieserListeToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles DatenDieserListeToolStripMenuItem.Click

        ' Only the shown list: alle is False; all three flags are set before FrmJournal is shown.
        alle = False
        AdrListeErstellen = True
        JournalEinlesen = True

        Me.Cursor = Cursors.WaitCursor
        FrmJournal.Show()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub DatenAusAllenListenToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles DatenAusAllenListenToolStripMenuItem.Click

        ' Same as the handler above, with alle True for all lists.
        alle = True
        AdrListeErstellen = True
        JournalEinlesen = True

        Me.Cursor = Cursors.WaitCursor
        FrmJournal.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Handles the same Click as SuchenToolStripMenuItem_Click, so both handlers run on each click.
    ''' </summary>
    Private Sub SuchenToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles SuchenToolStripMenuItem.Click
        FrmSuch.Show()
    End Sub

    ''' <summary>
    ''' End stops the process at once, without running the forms' closing events.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles BeendenToolStripMenuItem.Click
        End
    End Sub

    Private Sub KopierenToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles KopierenToolStripMenuItem.Click
        Clipboard.Clear()
        ' Clipboard.SetText throws on an empty string, so an empty control leaves the clipboard empty.
        Meldung = Me.ActiveControl.Text
        If Meldung <> "" Then Clipboard.SetText(Meldung)
    End Sub

#End Region


#Region "Menü Daten"

    Private Sub GewähltenDatensatzLöschenToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles GewähltenDatensatzLöschenToolStripMenuItem.Click
        Call Cmdlösch_Click(sender, e)
    End Sub

    Private Sub EinNeuerDatensatzToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles EinNeuerDatensatzToolStripMenuItem.Click
        Call Cmdneu_Click(sender, e)
    End Sub

    Private Sub MehrereNeueDatensätzeToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles MehrereNeueDatensätzeToolStripMenuItem.Click
        ' mehrNeu is set before the mask is emptied, so the next save picks it up in weiterNeu and
        ' clears the mask again.
        mehrNeu = True
        Call Cmdneu_Click(sender, e)
    End Sub

    Private Sub ListenzugehörigkeitÄndernToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ListenzugehörigkeitÄndernToolStripMenuItem.Click
        FrmListzuord.Show()
    End Sub

    ''' <summary>
    ''' Replaces the working database with a chosen backup file, overwriting it, and reloads the
    ''' list.
    ''' </summary>
    Private Sub SicherungZurückspielenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SicherungZurückspielenToolStripMenuItem.Click

        DialogResult = MessageBox.Show("Die aktuelle Datenbank wird durch eine Rücksicherung überschrieben. Trotzdem durchführen?", "Rücksicherung", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If DialogResult = Windows.Forms.DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        OpenFileDialog1.InitialDirectory = Anwendungspfad & "bckp"
        OpenFileDialog1.Title = "Datenbank '... adrlist.mdb' zur Rücksicherung auswählen"
        OpenFileDialog1.Multiselect = False

        With OpenFileDialog1
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The chosen file is copied over Daten\adrlist.mdb whatever its name.
                System.IO.File.Copy(OpenFileDialog1.FileName, Anwendungspfad & "Daten\adrlist.mdb", True)
                MessageBox.Show("Datenbank wurde in '\Daten\' zurückgesichert!", "Datensicherung", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The list is shown anew from the restored database.
                Flexeinlesen()
            End If
        End With

        'Partnerdatenbank aktualisieren
        If Entwicklungsmodus = False And nutzDBteilen = "1" Then Call PartnerDB_aktualisieren()
        ' The partner update above runs even when the file dialog is cancelled.
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Cmdsuch_Click(sender As Object, e As EventArgs) Handles cmdsuch.Click
        FrmSuch.Show()
    End Sub

    ''' <summary>
    ''' Copies ClpbText, filled elsewhere, to the clipboard.
    ''' </summary>
    Private Sub Cmdkop_Click(sender As Object, e As EventArgs) Handles cmdkop.Click

        Clipboard.Clear()
        ' An empty ClpbText is not copied, for the same reason.
        If ClpbText <> "" Then Clipboard.SetText(ClpbText)

    End Sub

    ''' <summary>
    ''' Removes all entries of all lists after a warning, then reloads the now empty list and
    ''' updates the partner database.
    ''' </summary>
    Private Sub GesamteDatenbankLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GesamteDatenbankLöschenToolStripMenuItem.Click

        DialogResult = MessageBox.Show("Wollen Sie wirklich alle Adresstabellen löschen?", "alle Adressen löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If DialogResult = Windows.Forms.DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatenDB          'zieht die Datenbnka adrlist.mdb'
        cmd.Connection = con
        con.Open()

        Try
            ' Removes every row of Daten regardless of list.
            cmd.CommandText = "delete from Daten *.* "
            ' The returned row count is not kept here.
            cmd.ExecuteNonQuery()             'ist die Anzahl gelöschter Zeilen
            con.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            con.Close()
        End Try
        ' The list is shown anew, now empty.
        Flexeinlesen()

        'Partnerdatenbank aktualisieren
        If Entwicklungsmodus = False And nutzDBteilen = "1" Then Call PartnerDB_aktualisieren()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub GewählteAdresseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GewählteAdresseToolStripMenuItem.Click

        Clipboard.Clear()
        ' Name, street and town of row Zeilmerker, one per line; the text always holds two line
        ' breaks, so it is never empty when passed to SetText.
        row = Dgv1.Item(1, Zeilmerker).Value.ToString & Environment.NewLine & Dgv1.Item(3, Zeilmerker).Value.ToString & Environment.NewLine & Dgv1.Item(4, Zeilmerker).Value.ToString
        Clipboard.SetText(row)

    End Sub

#End Region


End Class
