Imports System.Drawing.Printing
Imports System.IO

Public Class FrmJournal
    ''' <summary>
    ''' The Daten column of each journal column; an empty text marks a column added in FrmDruList,
    ''' which is printed empty with its width in mm.
    ''' </summary>
    Dim Felder As New List(Of String)
    ''' <summary>
    ''' Width in mm of each journal column, kept at the same index as Felder; 0 keeps the grid's own
    ''' width on screen and on paper.
    ''' </summary>
    Dim Breiten As New List(Of Integer)
    ''' <summary>
    ''' Index of the next Dgv1 row to print; it carries over from one PrintPage call to the next and
    ''' is set back to 0 in BeginPrint.
    ''' </summary>
    Dim Druckzeile As Integer
    ''' <summary>
    ''' Page number printed in each page heading; BeginPrint sets it to 1 and PrintPage adds one
    ''' after each page.
    ''' </summary>
    Dim Seite As Integer

    ''' <summary>
    ''' The list is read only when an address list was asked for and no phone list is being built,
    ''' because the phone-list callers fill Dgv1 themselves.
    ''' </summary>
    Private Sub FrmJournal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' For the phone list the caller has filled Dgv1 and its labels already.
        If Not HandyListeErstellen And AdrListeErstellen Then Journal_einlesen()
    End Sub

    ''' <summary>Asked for again while it is open, the journal reads what was chosen anew.</summary>
    Public Shadows Sub Show()
        ' Load fires only on the first showing, so a form that is already visible calls its
        ' handler directly to read the current choice again.
        If Visible Then FrmJournal_Load(Me, EventArgs.Empty)
        MyBase.Show()
    End Sub

    ''' <summary>
    ''' Reads the entries of the shown list, or of all lists (alle), into Dgv1: from the menu with the
    ''' address columns, from FrmDruList with the columns, heading, grid and row height chosen there.
    ''' </summary>
    Private Sub Journal_einlesen()
        ' Titel, Felder and Breiten grow together, so index i of all three describes the same grid
        ' column.
        Dim Titel As New List(Of String)
        Felder.Clear()
        Breiten.Clear()
        ' JournalEinlesen picks the fixed menu layout; otherwise the columns, heading, grid and
        ' row height come from FrmDruList.
        If JournalEinlesen Then
            Felder.AddRange({"name", "zusatz", "str", "ort", "tel1", "email"})
            Titel.AddRange({"Name", "Zusatz", "Straße", "Ort", "Telefon 1", "Email"})
            Breiten.AddRange({0, 0, 0, 0, 0, 0})
            TBÜberschrift.Text = If(alle, "Adressbuch - alle Listen", "Adressbuch - Liste '" & aktListenname & "'")
        Else
            For Each Text As String In FrmDruList.ChkList.CheckedItems
                ' The checked column text is looked up in Spaltentext, and the Daten field name at
                ' the same index in Spaltenbez becomes the column's field.
                Felder.Add(Spaltenbez(Array.IndexOf(Spaltentext, Text)))
                Titel.Add(Text)
                Breiten.Add(0)
            Next
            For Each Zeile As DataGridViewRow In FrmDruList.DgvSpalten.Rows
                ' The grid's empty new-entry row has no values and is skipped.
                If Zeile.IsNewRow Then Continue For
                Felder.Add("")
                Titel.Add(Zeile.Cells(0).Value.ToString)
                Breiten.Add(CInt(Zeile.Cells(1).Value))
            Next
            TBÜberschrift.Text = FrmDruList.tbÜberschr.Text
            chkGitter.Checked = FrmDruList.chkGitter.Checked
            ' The row height is clamped to updzeilhöh's range so that setting Value cannot throw;
            ' for example, 3 against a minimum of 4 gives 4.
            updzeilhöh.Value = Math.Max(updzeilhöh.Minimum, Math.Min(updzeilhöh.Maximum, FrmDruList.updZeilHöh.Value))
        End If
        Dgv1.Rows.Clear()
        Dgv1.Columns.Clear()
        For i = 0 To Titel.Count - 1
            ' Empty columns get the name "leer" plus their index, e.g. "leer6" for the seventh
            ' column, so every column name is distinct.
            Dgv1.Columns.Add(If(Felder(i) = "", "leer" & i, Felder(i)), Titel(i))
            ' mm become screen pixels at 96 per inch: 50 mm gives 50*96/25.4, about 189 px.
            If Breiten(i) > 0 Then Dgv1.Columns(i).Width = CInt(Breiten(i) * 96 / 25.4)
        Next

        ' Rows are buffered first, so the connection is closed before the grid and the progress
        ' display are filled.
        Dim Zeilen As New List(Of String())
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
        cmd.Connection = con
        ' Sorted by name; the ? placeholder is positional for OleDb and is filled only when a
        ' single list is read.
        cmd.CommandText = "select * from Daten" & If(alle, "", " where listenindex = ?") & " order by name asc"
        cmd.Parameters.Clear()
        If Not alle Then cmd.Parameters.AddWithValue("?", aktListindex)
        Try
            con.Open()
            reader = cmd.ExecuteReader()
            While reader.Read()
                ' Each field of the row is read by name in column order; empty-field columns get
                ' an empty cell without touching the reader.
                Zeilen.Add(Felder.Select(Function(f) If(f = "", "", reader(f).ToString)).ToArray())
            End While
            reader.Close()
        Catch ex As Exception
            ' On a failure, the rows read up to that point stay in Zeilen and are still shown.
            MessageBox.Show(ex.Message & Environment.NewLine & "Einlesen der Adressliste fehlgeschlagen!")
        End Try
        ' The shared cmd is used elsewhere too, so its parameter is removed to keep it from
        ' reaching the next command.
        cmd.Parameters.Clear()
        con.Close()

        ' FrmDruList shows the progress of the rows taken over.
        If Not JournalEinlesen Then FrmDruList.ProgressBar1.Maximum = Math.Max(1, Zeilen.Count)
        ' When FrmDruList started the read, its progress bar follows the row count; Maximum is at
        ' least 1, so an empty result still gives a valid bar.
        For Each Werte In Zeilen
            Dgv1.Rows.Add(Werte)
            If Not JournalEinlesen Then
                FrmDruList.ProgressBar1.Value = Dgv1.Rows.Count
                FrmDruList.LBLbearbeitet.Text = CStr(Dgv1.Rows.Count)
                ' Refresh repaints the label at once, because the loop gives the message loop no
                ' chance to do so.
                FrmDruList.LBLbearbeitet.Refresh()
            End If
        Next
        LBLAnz.Text = Dgv1.Rows.Count & " Datensätze"
        ' Both flags are cleared so that a later Show does not read again unless a caller sets
        ' them once more.
        AdrListeErstellen = False
        JournalEinlesen = False
    End Sub

    Private Sub PBDruck_Click(sender As Object, e As EventArgs) Handles PBDruck.Click
        ' Printing and export are independent checkboxes, so one click can do both, one after the
        ' other.
        If CHKDruck.Checked Then
            If PrintDialog1.ShowDialog() = DialogResult.OK Then Drucken(PrintDocument1)
        End If
        If chkExport.Checked Then
            ' Apostrophes are dropped from the proposed file name, e.g. "Adressbuch - Liste
            ' 'Familie'" becomes "Adressbuch - Liste Familie.csv".
            SaveFileDialog1.FileName = TBÜberschrift.Text.Replace("'", "") & ".csv"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' Text that Excel reads: one line a row, the columns separated by semicolons.
                Dim Zeilen As New List(Of String) From {String.Join(";", Dgv1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))}
                For Each Zeile As DataGridViewRow In Dgv1.Rows
                    ' Semicolons inside a value become commas and line breaks become spaces, so
                    ' each row stays on one line with as many fields as there are headers; empty
                    ' cells give "".
                    Zeilen.Add(String.Join(";", Zeile.Cells.Cast(Of DataGridViewCell).Select(Function(z) If(z.Value, "").ToString.Replace(";", ",").Replace(vbCrLf, " "))))
                Next
                ' UTF8Encoding(True) writes a byte order mark before the text.
                File.WriteAllLines(SaveFileDialog1.FileName, Zeilen, New System.Text.UTF8Encoding(True))
                MessageBox.Show("Die Liste wurde in '" & SaveFileDialog1.FileName & "' gespeichert!", "Export", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub CMDAnsehen_Click(sender As Object, e As EventArgs) Handles CMDAnsehen.Click
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        Drucksteuerung_zurücksetzen(PrintDocument1)
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub PrintDocument1_BeginPrint(sender As Object, e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Margins are set in mm and kept in hundredths of an inch.
        PrintDocument1.DocumentName = TBÜberschrift.Text
        PrintDocument1.DefaultPageSettings.Landscape = optquer.Checked
        ' The margin boxes give mm and Margins takes hundredths of an inch: 20 mm gives
        ' 20*100/25.4, about 79; right and bottom stay at 40.
        PrintDocument1.DefaultPageSettings.Margins = New Margins(CInt(UPDRandlinks.Value * 100 / 25.4), 40, CInt(UPDRandoben.Value * 100 / 25.4), 40)
        ' Each print or preview run starts again at the first row and page 1.
        Druckzeile = 0
        Seite = 1
    End Sub

    ''' <summary>
    ''' Each page: heading, user, date and page number, the column titles and as many rows as fit;
    ''' grid lines around each cell when chkGitter is set. Drawn in points (Mono places printed text
    ''' in points whatever the unit, so lines and text stay together).
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' MarginBounds comes in hundredths of an inch and one hundredth is 0.72 pt, so a left
        ' margin of 79 becomes about 56.9 pt; the row height is converted from mm, e.g. 5 mm to
        ' about 14.2 pt.
        e.Graphics.PageUnit = GraphicsUnit.Point
        Dim Punkt As Single = 0.72F
        Dim Zeilenhöhe As Single = CSng(updzeilhöh.Value * 72 / 25.4)
        Dim Links As Single = e.MarginBounds.Left * Punkt
        Dim Rechts As Single = e.MarginBounds.Right * Punkt
        Dim Unten As Single = e.MarginBounds.Bottom * Punkt
        Dim y As Single = e.MarginBounds.Top * Punkt
        ' Mono's printing keeps the clip of each DrawString with a layout rectangle, so none is used.
        Dim sf As New StringFormat With {.FormatFlags = StringFormatFlags.NoWrap Or StringFormatFlags.NoClip, .Trimming = StringTrimming.EllipsisCharacter}
        ' updSize gives the body size in points; the heading is 4 points larger and bold.
        Using Schrift As New Font("Arial", updSize.Value), Fett As New Font("Arial", updSize.Value, FontStyle.Bold), Titel As New Font("Arial", updSize.Value + 4, FontStyle.Bold)
            e.Graphics.DrawString(TBÜberschrift.Text, Titel, Brushes.Black, Links, y)
            ' User, date and page number start 200 pt left of the right margin, on the same line
            ' as the heading.
            e.Graphics.DrawString(nutzNam & "   " & Format(Now, "dd.MM.yyyy") & "   Seite " & Seite, Schrift, Brushes.Black, Rechts - 200, y)
            ' One empty row height separates the heading from the column titles.
            y += Titel.GetHeight(e.Graphics) + Zeilenhöhe
            Dim Breite As New List(Of Single)
            For i = 0 To Dgv1.Columns.Count - 1
                ' A width set in mm is converted to points, e.g. 40 mm to about 113 pt; otherwise
                ' the grid's pixel width is scaled by 0.72 (100 px to 72 pt). The Breiten.Count
                ' check covers grids that have more columns than Breiten entries.
                Breite.Add(If(i < Breiten.Count AndAlso Breiten(i) > 0, CSng(Breiten(i) * 72 / 25.4), Dgv1.Columns(i).Width * Punkt))
            Next
            ' Draws one row at the current y, moving x across by each column width, and then moves
            ' the captured y down by one row height.
            Dim Zeile = Sub(Werte As IEnumerable(Of String), f As Font)
                            Dim x As Single = Links
                            Dim n As Integer = 0
                            For Each Wert In Werte
                                If chkGitter.Checked Then e.Graphics.DrawRectangle(Pens.Gray, x, y, Breite(n), Zeilenhöhe)
                                ' The text sits 2 pt inside the cell; with sf it is not wrapped
                                ' and is cut off with an ellipsis.
                                e.Graphics.DrawString(Wert, f, Brushes.Black, New RectangleF(x + 2, y + 1, Breite(n) - 4, Zeilenhöhe), sf)
                                x += Breite(n)
                                n += 1
                            Next
                            y += Zeilenhöhe
                        End Sub
            ' The column titles are repeated in bold at the top of every page.
            Zeile(Dgv1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText), Fett)
            ' A row is printed only if all of it fits above the bottom margin: with y 790, height
            ' 14 and bottom 800, the page ends.
            While Druckzeile < Dgv1.Rows.Count AndAlso y + Zeilenhöhe <= Unten
                Zeile(Dgv1.Rows(Druckzeile).Cells.Cast(Of DataGridViewCell).Select(Function(z) If(z.Value, "").ToString.Replace(vbCrLf, " ")), Schrift)
                Druckzeile += 1
            End While
        End Using
        Seite += 1
        ' Another page is requested while rows remain; that call continues at Druckzeile.
        e.HasMorePages = Druckzeile < Dgv1.Rows.Count
    End Sub

    ''' <summary>Phone list: a click in column X marks or unmarks the row.</summary>
    Private Sub Dgv1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv1.CellClick
        ' Only in phone-list mode, only in column X, and not on the header row, whose RowIndex is
        ' -1.
        If Not HandyListeErstellen OrElse e.ColumnIndex <> 0 OrElse e.RowIndex < 0 Then Exit Sub
        ' Toggles the mark: a row with X loses it, any other value becomes X.
        Dgv1.Item(0, e.RowIndex).Value = If(Markiert(Dgv1.Rows(e.RowIndex)), "", "X")
        FrmJournal_Auswahl()
    End Sub

    Private Sub BTNAlle_Click(sender As Object, e As EventArgs) Handles BTNAlle.Click
        Markieren("X")
    End Sub

    Private Sub BTNKeine_Click(sender As Object, e As EventArgs) Handles BTNKeine.Click
        Markieren("")
    End Sub

    Private Sub Markieren(ByVal Zeichen As String)
        ' Outside phone-list mode the buttons change nothing.
        If Not HandyListeErstellen Then Exit Sub
        For Each Zeile As DataGridViewRow In Dgv1.Rows
            Zeile.Cells(0).Value = Zeichen
        Next
        FrmJournal_Auswahl()
    End Sub

    Private Shared Function Markiert(ByVal Zeile As DataGridViewRow) As Boolean
        ' An empty cell counts as unmarked.
        Return If(Zeile.Cells(0).Value, "").ToString = "X"
    End Function

    ''' <summary>Counts the marked rows into LBLAusw and LBLAuswAnz.</summary>
    Friend Sub FrmJournal_Auswahl()
        Dim Anzahl As Integer = Dgv1.Rows.Cast(Of DataGridViewRow).Count(AddressOf Markiert)
        LBLAusw.Text = Anzahl & " ausgewählt"
        LBLAuswAnz.Text = CStr(Anzahl)
        ' "Alle" stays enabled while any row is unmarked, "Keine" while any row is marked.
        BTNAlle.Enabled = Anzahl < Dgv1.Rows.Count
        BTNKeine.Enabled = Anzahl > 0
    End Sub

    ''' <summary>
    ''' Closing a phone list asks whether to write it: the marked rows become the content of
    ''' Handyliste and of the web page that is uploaded for the phone app.
    ''' </summary>
    Private Sub FrmJournal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If HandyListeErstellen Then
            ' The form's DialogResult holds the answer, and only Yes writes the list.
            DialogResult = MessageBox.Show("Soll die Kontaktliste für die Handy-App geschrieben werden?", "Handyliste", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            HandyListeSchreiben = (DialogResult = DialogResult.Yes)
            If HandyListeSchreiben Then Handyliste_schreiben()
        End If
        ' Every close clears all mode flags, so the next opening depends only on what its caller
        ' sets.
        HandyListeErstellen = False
        HandyListeSchreiben = False
        AdrListeErstellen = False
        JournalEinlesen = False
    End Sub

    Private Sub Handyliste_schreiben()
        Dim Auswahl = Dgv1.Rows.Cast(Of DataGridViewRow).Where(AddressOf Markiert).ToList()
        ' With nothing marked, neither the table nor the web page is touched.
        If Auswahl.Count = 0 Then
            MessageBox.Show("Keine Einträge ausgewählt! Die Kontaktliste wird nicht geschrieben.", "Handyliste", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The lines of the page are collected here; one table row per marked entry is added below.
        Dim Seite As New List(Of String) From {"<!DOCTYPE html>", "<html><head><meta charset=""utf-8""><meta name=""viewport"" content=""width=device-width, initial-scale=1"">", "<title>Kontakte</title></head><body>", "<table>"}
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
        cmd.Connection = con
        Try
            con.Open()
            ' The table is emptied first so that afterwards it holds exactly the marked rows.
            cmd.CommandText = "delete from Handyliste"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "insert into Handyliste (name, geb, tel, ort) values (?, ?, ?, ?)"
            For Each Zeile In Auswahl
                cmd.Parameters.Clear()
                Dim Zelle As New List(Of String)
                ' Grid columns 1 to 4 fill the parameters in the order name, geb, tel, ort.
                For i = 1 To 4
                    cmd.Parameters.AddWithValue("?", If(Zeile.Cells(i).Value, "").ToString)
                    ' The raw value goes to the database; the HTML cell uses the text that
                    ' Umlaute_einfügen leaves in the shared Umlaut variable.
                    Umlaut = If(Zeile.Cells(i).Value, "").ToString
                    Umlaute_einfügen()
                    ' Line breaks, such as those between street and town, become <br> in the cell.
                    Zelle.Add("<td>" & Umlaut.Replace(vbCrLf, "<br>") & "</td>")
                Next
                cmd.ExecuteNonQuery()
                Seite.Add("<tr>" & String.Join("", Zelle) & "</tr>")
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Schreiben der Handyliste fehlgeschlagen!")
            cmd.Parameters.Clear()
            con.Close()
            Exit Sub
        End Try
        cmd.Parameters.Clear()
        con.Close()
        Seite.Add("</table></body></html>")
        Dim Datei As String = Anwendungspfad & "docs\kontakte.html"
        File.WriteAllLines(Datei, Seite)
        FTPZweck = "Handyliste"
        ' Fehler is cleared before the upload and checked afterwards to decide whether the success
        ' message appears.
        Fehler = False
        UploadFile(aktFTPHLServer & aktFTPHLOrdner & "kontakte.html", Datei)
        If Not Fehler Then MessageBox.Show("Die Kontaktliste wurde hochgeladen!", "Handyliste", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
