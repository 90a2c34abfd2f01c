' Loads the entries of the current list from the database file DatenDB, through the Jet OLE DB
' provider, into the grid Dgv1 and copies the selected grid row into the form's edit mask.
' Flexeinlesen queries the Daten table for aktListindex, works out a sort date for each row and
' decides which rows to add. It then either selects the first row and calls Dgv1_Click or clears
' the mask, and finally switches the layout between the address view and the "Termine" appointment
' view. Dgv1_Click reads cells by fixed column position, so the order of values passed to
' Dgv1.Rows.Add must stay in step with the indices it reads. Both methods share form-level state
' such as aktListindex, aktJahr, aktListenname, Interv and Endtag, and Dgv1_Click overwrites
' aktListindex with the clicked row's list index, which the next Flexeinlesen call then queries.
Partial Public Class Frmdeck
    Inherits System.Windows.Forms.Form

    Public Sub Flexeinlesen()

        ' Rows are cleared first so that reloading a list replaces its rows rather than appending
        ' to them.
        Dgv1.Rows.Clear()

        LBLbank.Enabled = True
        LBLBLZ.Enabled = True
        LBLKto.Enabled = True
        LBLIBAN.Enabled = True
        LBLTel1.Enabled = True
        LBLTel2.Enabled = True
        LBLTel3.Enabled = True
        LBLEmail.Enabled = True
        LBLAnsp.Enabled = True
        LBLFax.Enabled = True
        LBLSon1.Enabled = True
        cmdWeb.Enabled = True
        tbBank.Enabled = True
        tbBLZ.Enabled = True
        tbKto.Enabled = True
        TbIBAN.Enabled = True
        tbTel1.Enabled = True
        tbTel2.Enabled = True
        tbTel3.Enabled = True
        tbEmail.Enabled = True
        tbAnspr.Enabled = True
        tbFax.Enabled = True
        RTBSonst.Enabled = True
        tbWeb.Enabled = True

        ' con, cmd and reader are shared form fields, and the connection string is rebuilt from
        ' DatenDB on every load.
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
        cmd.Connection = con

        ' Only rows of the current list are fetched, ordered by name; the "Termine" view re-sorts
        ' the grid by its sort-date column afterwards.
        cmd.CommandText = "select * from Daten where Listenindex = " & aktListindex & " order by name asc"

        con.Open()
        reader = cmd.ExecuteReader()
        Zähler = 0
        AktListendatenzahl = 0
        Dim Aufnehmen As Boolean
        ' The first reader pass reads only column names: Spaltenbez gets each field name and
        ' Spaltentext a display label for the known names, while any other name leaves its
        ' Spaltentext slot unchanged. Both arrays must hold at least FieldCount entries.
        For i = 0 To reader.FieldCount - 1
            Spaltenbez(i) = reader.GetName(i)
            If Spaltenbez(i) = "index" Then Spaltentext(i) = "Index"
            If Spaltenbez(i) = "name" Then Spaltentext(i) = "Name"
            If Spaltenbez(i) = "zusatz" Then Spaltentext(i) = "Zusatz"
            If Spaltenbez(i) = "str" Then Spaltentext(i) = "Straße"
            If Spaltenbez(i) = "ort" Then Spaltentext(i) = "Ort"
            If Spaltenbez(i) = "tel1" Then Spaltentext(i) = "Telefon 1"
            If Spaltenbez(i) = "tel2" Then Spaltentext(i) = "Telefon 2"
            If Spaltenbez(i) = "tel3" Then Spaltentext(i) = "Telefon 3"
            If Spaltenbez(i) = "fax" Then Spaltentext(i) = "Fax"
            If Spaltenbez(i) = "bank" Then Spaltentext(i) = "Bank"
            If Spaltenbez(i) = "blz" Then Spaltentext(i) = "BLZ"
            If Spaltenbez(i) = "kto" Then Spaltentext(i) = "Kontonr."
            If Spaltenbez(i) = "ansp" Then Spaltentext(i) = "Ansprechpartner"
            If Spaltenbez(i) = "email" Then Spaltentext(i) = "Email"
            If Spaltenbez(i) = "web" Then Spaltentext(i) = "Homepage"
            If Spaltenbez(i) = "son1" Then Spaltentext(i) = "Sonstiges"
            If Spaltenbez(i) = "geb" Then Spaltentext(i) = "Geburtstag"
            If Spaltenbez(i) = "ltztaktu" Then Spaltentext(i) = "ltzt. Aktualisierung"
            If Spaltenbez(i) = "intervall" Then Spaltentext(i) = "Intervall"
            If Spaltenbez(i) = "uhrzeit" Then Spaltentext(i) = "Uhrzeit"
            If Spaltenbez(i) = "iban" Then Spaltentext(i) = "IBAN"
            If Spaltenbez(i) = "endtag" Then Spaltentext(i) = "Endtag"
            If Spaltenbez(i) = "listenindex" Then Spaltentext(i) = "Listenindex"
            If Spaltenbez(i) = "ab50" Then Spaltentext(i) = "ab 50 Jahren"
        Next
        reader.Close()

        Try
            ' The same command is executed a second time to read the data rows themselves, since
            ' the first reader was used up by the schema pass.
            reader = cmd.ExecuteReader()
            Do While reader.Read()
                ' A column missing from the table makes these lookups throw, which the Catch below
                ' turns into a message box naming the last index read.
                Indic = reader("index").ToString()
                Name = reader("name").ToString()
                Zusatz = reader("zusatz").ToString()
                Str = reader("str").ToString()
                Ort = reader("ort").ToString()
                Tel1 = reader("tel1").ToString()
                Tel2 = reader("tel2").ToString()
                Tel3 = reader("tel3").ToString()
                Fax = reader("fax").ToString()
                Bank = reader("bank").ToString()
                BLZ = reader("blz").ToString()
                Kto = reader("kto").ToString()
                Ansp = reader("ansp").ToString()
                Email = reader("email").ToString()
                Web = reader("web").ToString()
                Son1 = reader("son1").ToString()
                Geb = reader("geb").ToString()
                ltztAkt = reader("ltztaktu").ToString()
                Interv = reader("intervall").ToString()
                uhrzeit = reader("uhrzeit").ToString()
                IBAN = reader("iban").ToString()
                Endtag = reader("endtag").ToString()
                Lisind = reader("listenindex").ToString()

                ' Outside "Termine" every row is added, and only the birthday-like intervals get a
                ' fresh sort date. For example, Geb "24.12." (length 6) with aktJahr 2024 gives
                ' "24.12.2024", a full "24.12.1980" is used as it is, and an empty Geb gives
                ' "01.01.2024".
                If aktListenname <> "Termine" Then
                    If Interv = "Geb" Or Interv = "ab50" Or Interv = "jährlich" Then
                        If Geb = "" Then
                            sortDatum = "01.01." & aktJahr
                        End If
                        Try
                            ' A Geb of any other length, and any row with another interval, leaves
                            ' sortDatum as it was set for the previous row.
                            If Geb.Length = 10 Then sortDatum = Geb
                            If Geb.Length = 6 Then sortDatum = Geb & aktJahr
                        Catch ex As Exception
                            sortDatum = "01.01." & aktJahr
                        End Try
                    End If
                    Aufnehmen = True
                End If

                ' In the "Termine" list, one-time appointments (interval = their year) are added
                ' for the shown year only; monthly, quarterly and yearly ones for every year.
                If aktListenname = "Termine" Then

                    If IsZiffer(Interv) Or Interv = "jährlich" Or Interv = "monatlich" Or Interv = "vierteljährlich" Then
                        If Geb = "" Then
                            sortDatum = "01.01." & aktJahr
                        End If
                        Try
                            If Geb.Length = 10 Then sortDatum = Geb
                            If Geb.Length = 6 Then sortDatum = Geb & aktJahr
                        Catch ex As Exception
                            sortDatum = "01.01." & aktJahr
                        End Try

                        ' Rows whose interval passes IsZiffer are added only when it equals the
                        ' shown year, e.g. "2024" with aktJahr 2024 but not "2023". Non-numeric
                        ' intervals "jährlich", "monatlich" and "vierteljährlich" are always
                        ' added.
                        If Interv = CStr(aktJahr) Or Not IsZiffer(Interv) Then Aufnehmen = True
                    End If

                    If Interv = "vierteljährlich" Then
                        If Geb = "" Then
                            sortDatum = "01.01." & aktJahr
                        End If
                    End If

                    If Interv = "monatlich" Then
                        If Geb = "" Then
                            sortDatum = "01.01." & aktJahr
                        End If
                    End If
                    If Interv = "0" Then
                        sortDatum = "01.01." & aktJahr
                    End If
                End If

                ' Aufnehmen is declared once outside the loop, so it is reset after each added
                ' row; otherwise a skipped "Termine" row would inherit True from the row before.
                If Aufnehmen Then
                    ' The value order here fixes the grid's column layout: 0 index, 1 name, 16
                    ' date, 17 empty, 18 last update, 19 interval, 20 list index, 21 time, 22
                    ' IBAN, 23 end day and 24 sortDatum. Dgv1_Click reads cells by these
                    ' positions.
                    Dgv1.Rows.Add(Indic, Name, Zusatz, Str, Ort, Tel1, Tel2,
                              Tel3, Fax, Bank, BLZ, Kto, Ansp, Email, Web, Son1,
                              Geb, "", ltztAkt, Interv, Lisind, uhrzeit, IBAN, Endtag,
                              sortDatum)

                    AktListendatenzahl = AktListendatenzahl + 1
                    Aufnehmen = False
                End If

            Loop
            reader.Close()

        Catch ex As Exception
            ' On a read error the connection is closed and the method returns before the
            ' empty-list handling, the row count title and the layout switch run.
            MessageBox.Show(ex.Message & vbNewLine & "Datenindex " & Indic _
                            & "  Einlesen der Adressdaten fehlgeschlagen!")
            con.Close()
            Exit Sub
        End Try
        con.Close()


        ' With rows present, the first row's name cell is selected and Dgv1_Click is called
        ' directly, so the mask shows that row exactly as if it had been clicked.
        If Dgv1.RowCount > 0 Then
            Listeneinträge_anbieten()
            Dgv1.CurrentCell = Dgv1.Rows(0).Cells(1)
            Dgv1_Click(sender, e)
        Else
            tbName.Text = ""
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
            ' An empty list shows an empty mask and offers no entry to delete.
            LBLDatIndex.Text = "" : ChkAuto.Checked = False : CHKab50.Checked = False
            TBTermin.Text = "" : TBTerminname.Text = "" : UPDBis.Value = 1 : LBLbisMonat.Text = ""
            chkIntervall.Checked = False : CHKDauertermin.Checked = False : CHKeinmalig.Checked = False : optMonatl.Checked = False : optViertelj.Checked = False
            GewähltenDatensatzLöschenToolStripMenuItem.Enabled = False : cmdlösch.Enabled = False
            ListenzugehörigkeitÄndernToolStripMenuItem.Enabled = False : cmdListänd.Enabled = False : cmdspeich.Enabled = False
            DatenDieserListeToolStripMenuItem.Enabled = False
            DatenAusAllenListenToolStripMenuItem.Enabled = False
            EinträgeDieserListeLöschenToolStripMenuItem.Enabled = False
            GesamteDatenbankLöschenToolStripMenuItem.Enabled = False
        End If

        ' The group box title shows the list name and the grid's row count after loading.
        GB1.Text = "Liste '" & aktListenname & "'  " & Dgv1.Rows.Count & " Datensätze"

        If aktListenname <> "Termine" Then
            GBAdresse.Visible = True
            ' The address group box is right-aligned with the right edge of tbBank.
            GBAdresse.Left = tbBank.Left + tbBank.Width - GBAdresse.Width
            GBTermin.Visible = False
            ' Column 16 holds the date; only its header text changes between the two
            ' views.
            Dgv1.Columns(16).HeaderText = "Geburtstag"
            Dgv1.BackgroundColor = Drawing.Color.FloralWhite
        End If
        If aktListenname = "Termine" Then
            GBAdresse.Visible = False
            ' The appointment box takes the address box's place: the same top, right-aligned with
            ' tbBank.
            GBTermin.Top = GBAdresse.Top
            GBTermin.Left = tbBank.Left + tbBank.Width - GBTermin.Width
            GBTermin.Visible = True
            Dgv1.Columns(16).HeaderText = "Termin"
            ' Column 24 holds the sortDatum strings computed during reading, so the appointment
            ' view is ordered by these instead of by the query's name order.
            Dgv1.Sort(Dgv1.Columns(24), System.ComponentModel _
                                     .ListSortDirection.Ascending)
            chkIntervall.Enabled = True
            CHKDauertermin.Enabled = True
            CHKeinmalig.Enabled = True
            ' The monthly and quarterly options start disabled; Dgv1_Click enables them only for
            ' rows with a "monatlich" or "vierteljährlich" interval.
            optMonatl.Enabled = False
            optViertelj.Enabled = False
            Dgv1.BackgroundColor = Drawing.Color.Linen

            Dgv1.Sort(Dgv1.Columns(24), System.ComponentModel _
                                     .ListSortDirection.Ascending)
        End If

    End Sub

    ''' <summary>What a list with entries offers; the toolbar's list change not in "Termine".</summary>
    Private Sub Listeneinträge_anbieten()
        ' Called from Flexeinlesen only when the grid has rows; the Else branch there disables
        ' most of the same items for an empty list.
        ListenzugehörigkeitÄndernToolStripMenuItem.Enabled = True
        GewähltenDatensatzLöschenToolStripMenuItem.Enabled = True
        EinträgeDieserListeLöschenToolStripMenuItem.Enabled = True
        DatenDieserListeToolStripMenuItem.Enabled = True
        DatenAusAllenListenToolStripMenuItem.Enabled = True
        GesamteDatenbankLöschenToolStripMenuItem.Enabled = True
        cmdlösch.Enabled = True
        cmdsuch.Enabled = True
        cmdspeich.Enabled = True
        cmdListänd.Enabled = aktListenname <> "Termine"
    End Sub

    Public Sub Dgv1_Click(sender As Object, e As EventArgs) Handles Dgv1.Click
        ' With an empty grid there is no CurrentRow, so the method returns before touching any
        ' cell.
        If Dgv1.RowCount = 0 Then Exit Sub

        neu = False
        mehrNeu = False
        ' neueListe is True only while the mask is being filled from the row and is set back to
        ' False at the end of this method.
        neueListe = True
        Zeilmerker = Dgv1.CurrentRow.Index
        ' aktIndex comes from column 0 and is shown in LBLDatIndex at the end; cell 0 must hold an
        ' integer-convertible value.
        aktIndex = CInt(Dgv1.Item(0, Zeilmerker).Value)
        aktName = Dgv1.Item(1, Zeilmerker).Value.ToString()
        tbName.Text = Dgv1.Item(1, Zeilmerker).Value.ToString()
        TBTerminname.Text = Dgv1.Item(1, Zeilmerker).Value.ToString()
        tbZusatz.Text = Dgv1.Item(2, Zeilmerker).Value.ToString()
        tbStr.Text = Dgv1.Item(3, Zeilmerker).Value.ToString()
        tbOrt.Text = Dgv1.Item(4, Zeilmerker).Value.ToString()
        tbTel1.Text = Dgv1.Item(5, Zeilmerker).Value.ToString()
        tbTel2.Text = Dgv1.Item(6, Zeilmerker).Value.ToString()
        tbTel3.Text = Dgv1.Item(7, Zeilmerker).Value.ToString()
        tbFax.Text = Dgv1.Item(8, Zeilmerker).Value.ToString()
        tbBank.Text = Dgv1.Item(9, Zeilmerker).Value.ToString()
        tbBLZ.Text = Dgv1.Item(10, Zeilmerker).Value.ToString()
        tbKto.Text = Dgv1.Item(11, Zeilmerker).Value.ToString()
        tbAnspr.Text = Dgv1.Item(12, Zeilmerker).Value.ToString()
        tbEmail.Text = Dgv1.Item(13, Zeilmerker).Value.ToString()
        tbWeb.Text = Dgv1.Item(14, Zeilmerker).Value.ToString()
        RTBSonst.Text = Dgv1.Item(15, Zeilmerker).Value.ToString()

        ' Cells 16, 21 and 22 are checked for Nothing before being read; the other cells are read
        ' directly.
        If Dgv1.Item(16, Zeilmerker).Value IsNot Nothing Then
            tbGeb.Text = Dgv1.Item(16, Zeilmerker).Value.ToString()
            TBTermin.Text = Dgv1.Item(16, Zeilmerker).Value.ToString()
        Else
            tbGeb.Text = ""
            TBTermin.Text = ""
        End If

        ' aktListindex is taken from the row itself, so the next Flexeinlesen call queries that
        ' row's list.
        aktListindex = CInt(Dgv1.Item(20, Zeilmerker).Value.ToString())

        If Dgv1.Item(21, Zeilmerker).Value IsNot Nothing Then
            tbuhrz.Text = Dgv1.Item(21, Zeilmerker).Value.ToString()
        Else
            tbuhrz.Text = ""
        End If

        If Dgv1.Item(22, Zeilmerker).Value IsNot Nothing Then
            TbIBAN.Text = Dgv1.Item(22, Zeilmerker).Value.ToString()
        Else
            TbIBAN.Text = ""
        End If

        ' TBTermin is assumed to start with "dd.mm", since characters 0 to 1 are the day and 3 to
        ' 4 the month. For TBTermin "05.03." and end day "12", the day differs: TBTermin stays
        ' "05.03.", LBLbisMonat becomes ".03." and UPDBis becomes 12.
        If TBTermin.Text <> "" Then
            If Dgv1.Item(23, Zeilmerker).Value.ToString() <> "" Then
                Endtag = Dgv1.Item(23, Zeilmerker).Value.ToString()
                If Dgv1.Item(23, Zeilmerker).Value.ToString() <> TBTermin.Text.Substring _
                (0, 2) Then
                    TBTermin.Text = TBTermin.Text.Substring(0, 2) & "." & _
                    TBTermin.Text.Substring(3, 2) & "."
                    LBLbisMonat.Text = "." & TBTermin.Text.Substring(3, 2) & "."
                    UPDBis.Value = Endtag
                Else
                    ' When the end day equals the start day, the two-digit day text, e.g. "05", is
                    ' converted implicitly to 5 for UPDBis and TBTermin is left unshortened.
                    UPDBis.Value = TBTermin.Text.Substring(0, 2)
                    LBLbisMonat.Text = "." & TBTermin.Text.Substring(3, 2) & "."
                End If
            Else
                UPDBis.Value = TBTermin.Text.Substring(0, 2)
                LBLbisMonat.Text = "." & TBTermin.Text.Substring(3, 2) & "."
            End If
        Else
            ' A row without a date resets the end-day control to 1 and clears the month label.
            UPDBis.Value = 1
            LBLbisMonat.Text = ""
        End If


        Interv = Dgv1.Item(19, Zeilmerker).Value.ToString()

        ' Only the checkboxes named in the matching case are set; an interval that matches no case
        ' leaves every checkbox as the previous row left it. The cases for "Geb" and "ab50" touch
        ' only the address-view checkboxes.
        Select Case Interv
            Case "Geb"
                ChkAuto.Checked = True
                CHKab50.Checked = False
            Case "ab50"
                ChkAuto.Checked = False
                CHKab50.Checked = True
            Case "jährlich"
                chkIntervall.Checked = False
                optMonatl.Enabled = False
                optViertelj.Enabled = False
                CHKDauertermin.Checked = True
                chkIntervall.Checked = False
                CHKeinmalig.Checked = False
            Case "monatlich"
                chkIntervall.Checked = True
                CHKDauertermin.Checked = False
                CHKeinmalig.Checked = False
                optMonatl.Checked = True
                optMonatl.Enabled = True
                optViertelj.Enabled = True
            Case "vierteljährlich"
                chkIntervall.Checked = True
                CHKDauertermin.Checked = False
                CHKeinmalig.Checked = False
                optViertelj.Checked = True
                optMonatl.Enabled = True
                optViertelj.Enabled = True
            ' VB allows a non-constant Case expression, so the current year is compared at run
            ' time and marks a one-time appointment of the shown year.
            Case CStr(aktJahr)
                chkIntervall.Checked = False
                CHKDauertermin.Checked = False
                CHKeinmalig.Checked = True
                optMonatl.Enabled = False
                optViertelj.Enabled = False
            Case "0"
                ChkAuto.Checked = False
                CHKab50.Checked = False
        End Select

        LBLDatIndex.Text = CStr(aktIndex)

        ' Both menu entries carry the selected name, so the copy/move and delete commands show
        ' which entry they act on.
        ListenzugehörigkeitÄndernToolStripMenuItem.Text = "'" & tbName.Text _
                                            & "' in andere Liste kopieren/verschieben"
        GewähltenDatensatzLöschenToolStripMenuItem.Text = "'" & tbName.Text _
                                            & "' löschen"

        ' A "new" entry can be started only once a row has been shown in the mask.
        cmdneu.Enabled = True
        neueListe = False

    End Sub

End Class
