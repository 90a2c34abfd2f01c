' Lists birthdays and appointments from the Daten table of the Access database in the grid Dgv1,
' and prints that list page by page. Four option buttons each set one of the flags Gebu, Term,
' GebuTerm and allGebu, clear the other three and call Einlesen, which takes its query and its
' sort order from that flag. Changing the year reloads the grid for three of the options. Printing
' runs through PrintDocument1: BeginPrint splits the grid rows into pages in the pages dictionary,
' and each PrintPage call draws one of those pages, keeping its place in a static page index
' between calls. A menu item can set a birthday's interval to '0', which takes it out of the
' automatic list.
Imports System.Drawing.Printing


Public Class FrmTermin
    Dim rect As Rectangle

    Dim DGVZelle As DataGridViewCell
    Dim DGVHeaderZelle As DataGridViewHeaderCell

    Dim ÜberschrHöhe As Integer
    ''' <summary>
    ''' Heading printed on every page. Each option handler sets it, and the year handler keeps the
    ''' year in it current.
    ''' </summary>
    Dim Überschrift As String
    Dim AuswAnzeigeliste, AuswIntervall, AuswName, AuswGeb, AuswIndex As String
    Dim Starten As Boolean
    ''' <summary>
    ''' At most one of these is true at a time. Each option handler sets its own flag and clears the
    ''' others, and Einlesen picks its query and sort column from them.
    ''' </summary>
    Dim Gebu, Term, allGebu, GebuTerm As Boolean

    ''' <summary>
    ''' Maps a 0-based page index to the first grid row and the row count of that page. BeginPrint
    ''' rebuilds it for each print job and PrintPage reads it.
    ''' </summary>
    Private pages As Dictionary(Of Integer, PageDetails)
    Private Structure PageDetails
        Public columns As Integer
        Public rows As Integer
        Public startCol As Integer
        Public startRow As Integer
    End Structure
    Private maxPagesWide As Integer
    ''' <summary>
    ''' Form-level loop variable of PrintPage's row loop.
    ''' </summary>
    Private r As Integer
    ''' <summary>
    ''' Printable width; the print date in the footer is placed from its right end.
    ''' </summary>
    Private maxWidth As Integer
    ''' <summary>
    ''' Printable height less 250 units kept free. PrintPage adds the 250 back to place the footer.
    ''' </summary>
    Private maxHeight As Integer
    Private columnSum As Integer
    Private RowSum As Integer
    Private pageCounter As Integer


    Private Sub FrmTermin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' While Starten is true, UPDJahr_valueChanged does not load data, because the range and
        ' value of the year control are being set here.
        Starten = True
        Dgv1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        Dgv1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        Dgv1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        Dgv1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        'Spalte 4 wird für die Sortierung benötigt!
        Dgv1.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        ' Years run from 2010 up to one past the current year. Maximum is set before Value, so the
        ' current year already lies inside the range when it is assigned.
        UPDJahr.Minimum = 2010
        UPDJahr.Maximum = aktJahr + 1
        UPDJahr.Value = aktJahr
        Starten = False
    End Sub
    ''' <summary>
    ''' Reloads Dgv1 with the query of the active flag, then sorts the rows, selects the first row
    ''' and updates the count label. If no flag is set, the command keeps the text of its previous
    ''' query.
    ''' </summary>
    Private Sub Einlesen()
        Dim geb As Date
        Dim sGrp As String = ""
        Anzahl = 0
        Dgv1.Rows.Clear()
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
        cmd.Connection = con
        If Gebu Then
            cmd.CommandText = "select * from Daten where intervall = 'Geb' order by name asc"
        End If
        ' Appointments of the chosen year, plus the recurring ones (monthly, quarterly, yearly),
        ' which belong to every year.
        If Term Then
            cmd.CommandText = "select * from Daten where intervall = '" & UPDJahr.Value.ToString & "' or intervall ='monatlich' or intervall = 'vierteljährlich' or intervall = 'jährlich' order by name asc"
        End If
        If allGebu Then
            ' SQL binds AND tighter than OR, so this returns every 'Geb' row plus the rows with
            ' interval '0' (taken out of the automatic list) that have a birthday.
            cmd.CommandText = "select * from Daten where intervall = 'Geb' or intervall = '0' and geb <> '' order by name asc"
        End If
        If GebuTerm Then
            ' The union of the birthday query and the appointment query for the chosen year.
            cmd.CommandText = "select * from Daten where intervall = 'Geb' or intervall = '" & UPDJahr.Value.ToString & "' or intervall ='monatlich' or intervall = 'vierteljährlich' or intervall = 'jährlich' order by name asc"
        End If
        con.Open()
        reader = cmd.ExecuteReader
        Try
            Do While reader.Read
                ' Records whose geb text is shorter than six characters are neither shown nor
                ' counted.
                If reader("geb").ToString.Length < 6 Then
                Else
                    ' Keeps day and month and fixes the year at 2000, so sorting on column 4
                    ' orders by calendar day whatever the birth year. For example, "15.03.1980"
                    ' becomes "15.03.2000". Because 2000 is a leap year, a 29 February date still
                    ' converts.
                    geb = reader("geb").ToString.Substring(0, 6) & "2000"
                    ' A list index that no list has gives no group name.
                    sGrp = ""
                    ' Looks up the record's list index in Listenindex(1..100), and the first match
                    ' supplies the group name.
                    For i As Integer = 1 To 100
                        If Listenindex(i) = reader("listenindex").ToString Then
                            sGrp = Listenname(i)
                            Exit For
                        End If
                    Next
                    ' Cells in order: index, name, birthday text, group name, sort date, interval.
                    Dgv1.Rows.Add(reader("index").ToString, reader("name").ToString, reader("geb").ToString, sGrp, geb, reader("intervall").ToString)
                    Dgv1.Rows(Dgv1.Rows.Count - 1).Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Dgv1.Rows(Dgv1.Rows.Count - 1).Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    Dgv1.Rows(Dgv1.Rows.Count - 1).Cells(2).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Dgv1.Rows(Dgv1.Rows.Count - 1).Cells(4).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    Dgv1.Rows(Dgv1.Rows.Count - 1).Cells(5).Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                    ' Entries of the group named Termine show blue text on light blue in all six
                    ' cells.
                    If sGrp = "Termine" Then
                        For i As Integer = 0 To 5
                            Dgv1.Rows(Dgv1.Rows.Count - 1).Cells(i).Style.BackColor = Color.AliceBlue
                            Dgv1.Rows(Dgv1.Rows.Count - 1).Cells(i).Style.ForeColor = Color.Blue
                        Next
                    End If

                    Anzahl += 1
                End If


            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Datenindex " & reader("index").ToString & "  Einlesen der Adressdaten fehlgeschlagen!")
            con.Close()
            Exit Sub
        End Try
        con.Close()
        ' Birthday-only views are sorted by name, and the views that include appointments are
        ' sorted by calendar day.
        If Dgv1.RowCount > 0 Then
            If Gebu Then Dgv1.Sort(Dgv1.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            If GebuTerm Then Dgv1.Sort(Dgv1.Columns(4), System.ComponentModel.ListSortDirection.Ascending)
            If Term Then Dgv1.Sort(Dgv1.Columns(4), System.ComponentModel.ListSortDirection.Ascending)
            If allGebu Then Dgv1.Sort(Dgv1.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            DruckenToolStripMenuItem.Enabled = True
            ' Selecting the first cell and running the click handler sets the text and state of
            ' the remove menu item for that row.
            Dgv1.CurrentCell = Dgv1.Rows(0).Cells(0)
            Dgv1_CellClick(sender, w)
        Else
            DruckenToolStripMenuItem.Enabled = False
        End If
        ' Anzahl counts only the rows that were added, not the records skipped for a short
        ' birthday text.
        Label1.Text = Anzahl & " Datensätze gefunden"
    End Sub


    ''' <summary>
    ''' Opens the print dialog with page range, current page, selection and print-to-file allowed.
    ''' On OK, PrintDocument1 takes the chosen printer settings and is passed to Drucken.
    ''' </summary>
    Private Sub DruckenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DruckenToolStripMenuItem1.Click
        PrintDialog1.AllowCurrentPage = True
        PrintDialog1.AllowPrintToFile = True
        PrintDialog1.AllowSelection = True
        PrintDialog1.AllowSomePages = True
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            Drucken(PrintDocument1)
        End If
    End Sub

    Private Sub PrintDocument1_BeginPrint(sender As Object, e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        'Merkt sich alle Informationen, die benötigt werden, um die richtige Seite zu
        'drucken, wann immer das PrintPage-Event ausgelöst wird.
        'Dieser Event-Handler wird ausgelöst, wenn das Drucken beginnt. Hier werden
        'die Seiteneinstellungen gesetzt und die Seiten mit ihren Zeilen ermittelt.
        With PrintDocument1
            ' With OriginAtMargins, PrintPage draws from the top-left margin (left 80, top 10), so
            ' x = 0 lies on the left margin.
            .OriginAtMargins = True               'Undruckbarer Bereich
            .DocumentName = "Adressenliste"
            .DefaultPageSettings.Landscape = False
            .PrinterSettings.DefaultPageSettings.Landscape = False
            .DefaultPageSettings.Margins = New Margins(80, 0, 10, 0)
        End With
        maxWidth = CInt(PrintDocument1.DefaultPageSettings.PrintableArea.Width)
        ' The footer is drawn at maxHeight + 250 - 15, inside the 250 units held back here.
        maxHeight = CInt(PrintDocument1.DefaultPageSettings.PrintableArea.Height) - 250
        ' Mono reports no printable area; the page's own size stands in for it.
        If maxWidth = 0 Then maxWidth = PrintDocument1.DefaultPageSettings.Bounds.Width : maxHeight = PrintDocument1.DefaultPageSettings.Bounds.Height - 250

        'Ein Dictionary erstellen, um die Seiten zu speichern
        pages = New Dictionary(Of Integer, PageDetails)

        'Beim Start ist die pageCounter-Nummer 0
        pageCounter = 0
        ' Page 0 always exists, so an empty grid still yields one page that carries only the
        ' headings.
        pages.Add(pageCounter, New PageDetails)
        ' The selection chosen in the print dialog is the marked row, alone on its page.
        If PrintDocument1.PrinterSettings.PrintRange = PrintRange.Selection AndAlso Dgv1.CurrentRow IsNot Nothing Then
            ' Only the current row is printed, as a single page with one row.
            pages(0) = New PageDetails With {.columns = 5, .rows = 1, .startRow = Dgv1.CurrentRow.Index}
            Exit Sub
        End If

        RowSum = 0
        Dim RowZahl As Integer = 0 'Anzahl der Zeilen pro Seite
        For i As Integer = 0 To Dgv1.Rows.Count - 1 'alle Zeilen durchlaufen

            ' Each row counts as 22 units, and a row fits only while the running sum plus one more
            ' row stays below maxHeight - 22. With maxHeight 850, for example, rows fit while (n +
            ' 1) * 22 < 828, so each page holds 37 rows: rows 0-36 go on page 0, and row 37 opens
            ' page 1.
            If RowSum + 22 < maxHeight - 22 Then
                RowSum += 22
                RowZahl += 1
            Else
                'Die Seite ist voll --> bisherige Seite abschließen und neue Seite beginnen
                pages(pageCounter) = New PageDetails With {
                    .columns = 5,
                    .rows = RowZahl,
                    .startCol = pages(pageCounter).startCol, '= 0
                    .startRow = pages(pageCounter).startRow '= 0
                }

                ' The new page starts at row i with 0 rows. It receives its count when it is
                ' closed or when the last row is reached.
                pages.Add(pageCounter + 1, New PageDetails With {
                          .columns = pages(0).columns, 'Alle Seiten sollten die gleiche Anzahl an Spalten haben
                          .rows = 0,
                          .startCol = pages(0).startCol,         '= 0
                          .startRow = i}) 'Start-Zeile = i
                RowSum = 22 'Zeile i steht bereits auf der neuen Seite

                RowZahl = 1
                pageCounter += 1
            End If
            'Am Ende der Schleife muss die letzte Seite auch in das pages-Dictionary gepackt werden, daher die Zeilen mit der höchsten Seitenzahl, auf die letze Seite setzen.
            If i = Dgv1.Rows.Count - 1 Then
                ' Only the page still open has 0 rows here, because a page gets its count only
                ' when it is closed. It receives the rows counted since it began.
                If pages(pageCounter).rows = 0 Then
                    pages(pageCounter) = New PageDetails With {
                .columns = pages(pageCounter).columns,
                .rows = RowZahl,
                .startCol = pages(pageCounter).startCol, '= 0
                .startRow = pages(pageCounter).startRow '= 0
            }
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Draws one page per call: the user name and heading at the top, then the column headings, the
    ''' rows of that page and a footer. It sets HasMorePages until the last page of the range is
    ''' done.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Druckeinheit_Mono(PrintDocument1, e)

        Using Überschriftfont As Font = New Font("Arial", 12, FontStyle.Bold)
            Using nutzNamFont As Font = New Font("Arial", 9, FontStyle.Regular)
                Using Kopffont As Font = New Font("Arial", 9, FontStyle.Bold)
                    Using Fontseite As Font = New Font("Arial", 8, FontStyle.Regular)
                        Dim rect As Rectangle
                        Const normRowHöhe As Integer = 25
                        Const headerHöhe As Integer = 28

                        Dim zellenBreite As Integer

                        Const StartZeile As Integer = 20
                        Dim yOffset As Integer = StartZeile

                        Dim total As Integer

                        rect = New Rectangle(0, yOffset, 200, 20) '1. Zeile, D.h. linker Abstand, obererRand für String,breite, Höhe
                        Dim formatstring As New StringFormat
                        formatstring.Alignment = StringAlignment.Near
                        ' Mono's printing keeps the clip of every DrawString with a layout rectangle, so only the first
                        ' text would reach the page; drawing without clipping prints them all.
                        formatstring.FormatFlags = StringFormatFlags.NoClip
                        ' nutzNam goes top left. The heading is then centred in a box 400 wide
                        ' that starts at x 100.
                        e.Graphics.DrawString(nutzNam, nutzNamFont, Brushes.Black, rect, formatstring)
                        yOffset += 20 'zur nächsten Zeile
                        rect = New Rectangle(100, yOffset, 400, 40) '2. Zeile, D.h. linker Abstand, obererRand für die Überschrift
                        formatstring.Alignment = StringAlignment.Center
                        e.Graphics.DrawString(Überschrift, Überschriftfont, Brushes.Black, rect, formatstring)
                        ' yOffset is now 90 (20 + 20 + 50), where the column headings begin.
                        yOffset += 50
                        total = 0
                        Dim Rahmen As Pen = New Pen(Color.Gray, 0.2)

                        ' Static, so it keeps the index of the next page to draw between PrintPage
                        ' calls. It is reset to 0 after the last page, so the next job starts at
                        ' the first page.
                        Static FirstPageNumber As Integer
                        ' A range of pages chosen in the print dialog prints from its first page to its last.
                        Dim LetzteSeite As Integer = pages.Count - 1
                        If PrintDocument1.PrinterSettings.PrintRange = PrintRange.SomePages Then
                            ' Both bounds are 0-based indexes kept inside the pages dictionary.
                            ' With 5 pages and pages 2 to 3 chosen, LetzteSeite is 2, and the
                            ' first call raises FirstPageNumber from 0 to 1, so "Seite 2" and
                            ' "Seite 3" are printed.
                            LetzteSeite = Math.Max(Math.Min(PrintDocument1.PrinterSettings.ToPage, pages.Count) - 1, 0)
                            FirstPageNumber = Math.Min(Math.Max(FirstPageNumber, PrintDocument1.PrinterSettings.FromPage - 1), LetzteSeite)
                        End If
                        ' Each call draws only one page of this loop: it either sets HasMorePages
                        ' and leaves the handler, or ends the loop on the last page.
                        For m = FirstPageNumber To LetzteSeite
                            formatstring.Alignment = StringAlignment.Center
                            'Kopf schreiben
                            For zei As Integer = 0 To 5
                                ' Only visible columns take space. Columns 0, 1 and 2 are 60, 275
                                ' and 125 wide, and any other visible column keeps the width last
                                ' assigned.
                                If Dgv1.Columns(zei).Visible Then

                                    If zei = 0 Then zellenBreite = 60
                                    If zei = 1 Then zellenBreite = 275
                                    If zei = 2 Then zellenBreite = 125


                                    rect = New Rectangle(total, yOffset, zellenBreite, normRowHöhe)
                                    DGVHeaderZelle = Dgv1.Columns(zei).HeaderCell
                                    e.Graphics.FillRectangle(Brushes.LightGray, rect)
                                    e.Graphics.DrawRectangle(Pens.Black, rect)

                                    If DGVHeaderZelle.Value IsNot Nothing Then
                                        rect = New Rectangle(total, yOffset + 3, zellenBreite, 18)

                                        e.Graphics.DrawString(DGVHeaderZelle.Value.ToString, Kopffont, Brushes.Black, rect, formatstring)

                                    End If
                                    total += zellenBreite
                                End If
                            Next

                            ' The rows start 28 units below the top of the 25-unit heading band.
                            yOffset += headerHöhe 're aufsetzende Zeile auf die Kopfzeile
                            'Rows durchlaufen
                            Dim minimum As Integer = pages(m).startRow
                            Dim maximum As Integer = pages(m).startRow + pages(m).rows - 1
                            For r = minimum To maximum
                                total = 0
                                ' Hidden rows are skipped without moving yOffset.
                                If Dgv1.Rows(r).Visible Then
                                    'Columns durchlaufen
                                    For spalt = 0 To 5
                                        If Dgv1.Columns(spalt).Visible Then

                                            ' The index is right-aligned, the name left-aligned,
                                            ' the birthday centred, and the group and interval
                                            ' left-aligned. Column 4, if visible, takes the width
                                            ' and alignment of the column before it.
                                            If spalt = 0 Then
                                                zellenBreite = 60
                                                formatstring.Alignment = StringAlignment.Far
                                            End If

                                            If spalt = 1 Then
                                                zellenBreite = 275
                                                formatstring.Alignment = StringAlignment.Near
                                            End If

                                            If spalt = 2 Then
                                                zellenBreite = 125
                                                formatstring.Alignment = StringAlignment.Center
                                            End If

                                            If spalt = 3 Or spalt = 5 Then
                                                zellenBreite = 125
                                                formatstring.Alignment = StringAlignment.Near
                                            End If

                                            rect = New Rectangle(total, yOffset, zellenBreite, normRowHöhe)
                                            ' Empty cells draw nothing, but their width still
                                            ' advances total.
                                            If Dgv1(spalt, r).Value.ToString <> "" Then
                                                Dim cell As String = Dgv1(spalt, r).Value.ToString
                                                ' Rows with a recurring interval (monthly,
                                                ' quarterly, yearly) print in blue, and all others
                                                ' print in black.
                                                If Dgv1(5, r).Value.ToString = "monatlich" Or Dgv1(5, r).Value.ToString = "vierteljährlich" Or Dgv1(5, r).Value.ToString = "jährlich" Then
                                                    e.Graphics.DrawString(cell, nutzNamFont, Brushes.Blue, rect, formatstring)
                                                Else
                                                    e.Graphics.DrawString(cell, nutzNamFont, Brushes.Black, rect, formatstring)
                                                End If
                                            End If
                                            total += zellenBreite
                                        End If

                                    Next
                                    yOffset += normRowHöhe
                                End If
                            Next

                            ' The footer sits 15 units above the full printable height, which adds
                            ' back the 250 units kept free in BeginPrint.
                            yOffset = maxHeight + 250 - 15
                            rect = New Rectangle(0, yOffset, 180, 15)
                            formatstring.Alignment = StringAlignment.Near
                            e.Graphics.DrawString("zendedor-Adressbuch", Fontseite, Brushes.Black, rect, formatstring)

                            rect = New Rectangle(300, yOffset, 180, 15)
                            formatstring.Alignment = StringAlignment.Center
                            ' The total counts all pages, even when only a range is printed.
                            e.Graphics.DrawString("Seite " & (m + 1) & " von " & pages.Count, Fontseite, Brushes.Black, rect, formatstring)

                            ' Starts 230 units short of the right end of the printable width.
                            rect = New Rectangle(maxWidth - 230, yOffset, 160, 15)
                            formatstring.Alignment = StringAlignment.Near
                            e.Graphics.DrawString("Ausdruck am " & Format(Now, "dd.MM.yyyy"), Fontseite, Brushes.Black, rect, formatstring)

                            If m <> LetzteSeite Then
                                FirstPageNumber = m + 1
                                e.HasMorePages = True
                                Exit Sub
                            Else
                                FirstPageNumber = 0
                                Exit For
                            End If
                        Next


                    End Using
                End Using
            End Using
        End Using
    End Sub
    Private Sub OptGeb_CheckedChanged(sender As Object, e As EventArgs) Handles optGeb.CheckedChanged
        ' CheckedChanged also fires for the button being cleared, and this test makes only the
        ' newly chosen option reload.
        If optGeb.Checked = True Then
            Gebu = True
            allGebu = False
            Term = False
            GebuTerm = False
            Überschrift = "Adressbuch - Geburtstage (autom. Anzeige)"
            ' The data arrives sorted by name, so only sorting by date is offered.
            NachBezeichnungToolStripMenuItem.Enabled = False
            NachTermindatumToolStripMenuItem.Enabled = True
            Einlesen()
        End If
    End Sub

    Private Sub OptTerm_CheckedChanged(sender As Object, e As EventArgs) Handles optTerm.CheckedChanged
        If optTerm.Checked = True Then
            Gebu = False
            allGebu = False
            Term = True
            GebuTerm = False
            Überschrift = "Adressbuch - Termine " & UPDJahr.Value.ToString
            ' The data arrives sorted by date, so only sorting by name is offered.
            NachBezeichnungToolStripMenuItem.Enabled = True
            NachTermindatumToolStripMenuItem.Enabled = False
            Einlesen()
        End If
    End Sub

    Private Sub OptBeides_CheckedChanged(sender As Object, e As EventArgs) Handles optBeides.CheckedChanged
        If optBeides.Checked = True Then
            Gebu = False
            allGebu = False
            Term = False
            GebuTerm = True
            Überschrift = "Adressbuch - Geburtstage (autom. Anzeige) und Termine " & UPDJahr.Value.ToString
            ' Both sort orders stay available.
            NachBezeichnungToolStripMenuItem.Enabled = True
            NachTermindatumToolStripMenuItem.Enabled = True
            Einlesen()
        End If
    End Sub

    Private Sub OptAlle_CheckedChanged(sender As Object, e As EventArgs) Handles optAlle.CheckedChanged
        If optAlle.Checked = True Then
            Gebu = False
            allGebu = True
            Term = False
            GebuTerm = False
            Überschrift = "Adressbuch - Geburtstage (alle)"
            ' Sorted by name on loading, so only sorting by date is offered.
            NachBezeichnungToolStripMenuItem.Enabled = False
            NachTermindatumToolStripMenuItem.Enabled = True
            Einlesen()
        End If
    End Sub

    Private Sub AbbrechenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbbrechenToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, not just this form.
    ''' </summary>
    Private Sub ProgrammBeendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProgrammBeendenToolStripMenuItem.Click
        End
    End Sub

    Private Sub NachBezeichnungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NachBezeichnungToolStripMenuItem.Click
        ' Sorts by name, then swaps which sort item is enabled.
        Dgv1.Sort(Dgv1.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        NachBezeichnungToolStripMenuItem.Enabled = False
        NachTermindatumToolStripMenuItem.Enabled = True
    End Sub
    Private Sub NachTermindatumToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NachTermindatumToolStripMenuItem.Click
        ' Column 4 holds the birthday fixed to the year 2000, so this sorts by day and month.
        Dgv1.Sort(Dgv1.Columns(4), System.ComponentModel.ListSortDirection.Ascending)
        NachBezeichnungToolStripMenuItem.Enabled = True
        NachTermindatumToolStripMenuItem.Enabled = False
    End Sub
    ''' <summary>
    ''' Sets the current row's interval to '0' in the database and removes the row from the grid.
    ''' The record then appears only under 'all birthdays', whose query includes interval '0'.
    ''' </summary>
    Private Sub AusDerAutomatischenAnzeigeNehmenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AusDerAutomatischenAnzeigeNehmenToolStripMenuItem.Click
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
        cmd.Connection = con
        con.Open()
        Try
            ' The index text passes through CInt, so only a whole number reaches the SQL text. A
            ' value that is not a number throws and ends in the message box.
            cmd.CommandText = "update Daten Set intervall = '0' where index = " & CInt(Dgv1(0, Dgv1.CurrentRow.Index).Value.ToString).ToString
            cmd.ExecuteNonQuery()
            con.Close()

            ' The row is removed only after the update has run without an exception.
            Dgv1.Rows.RemoveAt(Dgv1.CurrentRow.Index)


        Catch ex As Exception
            MessageBox.Show(ex.Message)
            con.Close()
        End Try
    End Sub

    Private Sub DruckansichtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DruckansichtToolStripMenuItem.Click
        Dim printPreviewDialog As New PrintPreviewDialog()
        With printPreviewDialog
            .Document = PrintDocument1
            .WindowState = FormWindowState.Maximized
        End With
        ' Drucksteuerung_zurücksetzen runs on the document before the preview renders it through
        ' BeginPrint and PrintPage.
        Drucksteuerung_zurücksetzen(PrintDocument1)
        printPreviewDialog.ShowDialog()
        printPreviewDialog.Dispose()

    End Sub

    Private Sub Dgv1_CellClick(sender As Object, w As DataGridViewCellEventArgs) Handles Dgv1.CellClick
        ' Puts the current row's name into the text of the remove menu item, and enables that item
        ' only in the birthday view (optGeb). Einlesen also calls this after loading.
        If Dgv1.CurrentCell IsNot Nothing Then
            AusDerAutomatischenAnzeigeNehmenToolStripMenuItem.Text = "'" & Dgv1(1, Dgv1.CurrentCell.RowIndex).Value.ToString & "' aus der autom. Anzeige nehmen"
            If optGeb.Checked = True Then
                AusDerAutomatischenAnzeigeNehmenToolStripMenuItem.Enabled = True
            Else
                AusDerAutomatischenAnzeigeNehmenToolStripMenuItem.Enabled = False
            End If
        End If
    End Sub


    Private Sub UPDJahr_valueChanged(sender As Object, e As EventArgs) Handles UPDJahr.ValueChanged
        UPDJahr.Refresh()
        ' Reloads for the birthday, appointment and combined views, but not while Form_Load sets
        ' the control and not for 'all birthdays'.
        If optGeb.Checked = True Or optTerm.Checked Or optBeides.Checked Then
            If Not Starten Then Einlesen()
        End If
        ' The option labels show the chosen year.
        optTerm.Text = "Termine (" & UPDJahr.Value.ToString & ")"
        optBeides.Text = "Geburtstage und Termine (" & UPDJahr.Value.ToString & ")"
        ' The printed heading names the chosen year, as the option handlers set it.
        If optTerm.Checked Then Überschrift = "Adressbuch - Termine " & UPDJahr.Value.ToString
        If optBeides.Checked Then Überschrift = "Adressbuch - Geburtstage (autom. Anzeige) und Termine " & UPDJahr.Value.ToString
    End Sub


End Class
