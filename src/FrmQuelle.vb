' Imports an Excel workbook sheet or an Access table as address rows into the Daten table of
' DatenDB, under a new or an existing address list. The source is named by zielpfad. Load fills
' lstTab with the sheet or table names and DGVListen with the lists in Listverz. A click on lstTab
' fills dgv1. Row 0 of dgv1 is the mapping row, column 0 is the mark column, and data starts at
' row 1, column 1. The checkbox handlers store the grid column for each target field in a …spalte
' field and label row 0. The mark buttons put "X" into column 0. CmdOK_Click then builds one Wert
' set per marked row and inserts it. It uses the shared con, cmd and reader.
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports Excel = Microsoft.Office.Interop.Excel

Public Class FrmQuelle
    ''' <summary>
    ''' Each field holds the dgv1 column index chosen for one target field through its checkbox. It
    ''' starts at 0, and the checkbox guard never stores column 0. Unchecking leaves the index in
    ''' place. CmdOK_Click reads an index only while its checkbox is checked.
    ''' </summary>
    Dim Namspalte, Zusspalte, Strspalte, Ortspalte, Tel1spalte, Tel2spalte, Tel3spalte, Faxspalte, Emailspalte, Gebspalte As Integer
    Dim Webspalte As Integer
    ''' <summary>
    ''' Listindexspalte is the dgv1 column whose source name is "listenindex", or 0 when the table
    ''' has none. When it is above 0, Dgv1_Click and LstIndex_SelectedIndexChanged_1 use it to match
    ''' rows by list index.
    ''' </summary>
    Dim Bankspalte, Blzspalte, Ktospalte, Anspspalte, Son1spalte, Son2spalte, Son3spalte, Son4spalte, Listindexspalte As Integer
    ''' <summary>
    ''' Per-row buffer for the insert in CmdOK_Click. Only slots 0 to 18 are used, in the column
    ''' order of that insert: Name, Zusatz, Str, Ort, Tel1, Tel2, Tel3, Fax, Email, Web, Bank, BLZ,
    ''' Kto, Ansp, Geb, Son1 to Son4. ReadOnly fixes only the array reference; the elements are
    ''' rewritten for every row.
    ''' </summary>
    ReadOnly Wert(255) As String
    Private xlFile As String
    ''' <summary>
    ''' The Excel handles are filled and released within a single call of FrmQuelle_Load or
    ''' Excel_einlesen. No workbook stays open between calls, so each sheet click opens the file
    ''' again.
    ''' </summary>
    Private xlApp As Excel.Application = Nothing
    Private xlWorkBooks As Excel.Workbooks = Nothing
    Private xlWorkBook As Excel.Workbook = Nothing
    Private xlWorkSheet As Excel.Worksheet = Nothing
    Dim xlCells As Excel.Range = Nothing
    ''' <summary>
    ''' The list that the import writes into. Module1's neuListindex stays the next free index,
    ''' with which FrmEinstellungen makes its next list.
    ''' </summary>
    Private neuListindex As Integer


    ''' <summary>
    ''' Sets up the form: lists the sheets or tables of zielpfad, loads the existing address lists,
    ''' and leaves cmdOK disabled until a column is mapped.
    ''' </summary>
    Private Sub FrmQuelle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblDatbank.Text = "gewählte Datenbank: " & zielpfad
        Cursor = Cursors.WaitCursor
        ' Empties every Wert slot so that the buffer holds no Nothing values before the first
        ' import.
        For i = 0 To 255
            Wert(i) = ""
        Next

        ' The extension test compares the last three characters with "xls" and the last four with
        ' "xlsx". For "a.xlsx", "lsx" fails but "xlsx" matches. Or evaluates both Substring calls,
        ' so zielpfad must have at least four characters. The comparison is case-sensitive, so
        ' "A.XLS" takes neither branch.
        If zielpfad.Substring(zielpfad.Length - 3, 3) = "xls" Or zielpfad.Substring(zielpfad.Length - 4, 4) = "xlsx" Then
            xlFile = zielpfad
            xlApp = New Excel.Application
            xlWorkBooks = xlApp.Workbooks
            ' The workbook is opened here only to read its sheet names. Sheets is 1-based, so the
            ' names are added in order 1 to Count.
            xlWorkBook = xlWorkBooks.Open(xlFile)
            Dim sheetanz As Integer = xlWorkBook.Sheets.Count
            For i = 1 To sheetanz
                xlWorkSheet = xlWorkBook.Sheets(i)
                lstTab.Items.Add(xlWorkSheet.Name)
            Next i
            ' With alerts off, Save and Close run without any Excel dialog. The workbook is saved
            ' before it is closed.
            xlWorkBooks.Application.DisplayAlerts = False
            xlWorkBook.Save()
            xlWorkBook.Close()
            xlWorkBooks.Close()
            xlApp.Quit()
            ' Releasing the COM reference and setting the handles to Nothing lets the Excel
            ' instance end once Quit has run.
            If Marshal.IsComObject(xlApp) Then Marshal.ReleaseComObject(xlApp)

            xlWorkBooks = Nothing
            xlApp = Nothing
            'Process abbrechen
            For Each Process As Process In Process.GetProcessesByName("EXCEL")
                Process.Kill()
            Next

        End If

        ' For an .mdb source, the Tabs array is read after Tableprüf runs with aktDB set to this
        ' file. The first empty entry ends the list, and at most 100 names are read.
        If zielpfad.Substring(zielpfad.Length - 3, 3) = "mdb" Then
            aktDB = zielpfad
            Tableprüf()
            For i = 0 To 99
                If Tabs(i).Length = 0 Then Exit For
                lstTab.Items.Add(Tabs(i))
            Next

        End If
        'vorhandene Adresslisten auswählen

        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
        cmd.Connection = con
        cmd.CommandText = ("select * from Listverz")
        Try
            con.Open()
            reader = cmd.ExecuteReader
            Do While reader.Read
                DGVListen.Rows.Add(reader("name").ToString, reader("listenindex").ToString)
            Loop
            reader.Close()
            con.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & _
                            "Einlesen der Adresslisten fehlgeschlagen!")
            con.Close()
            Exit Sub
        End Try
        DGVListen.Columns(0).Width = 150
        DGVListen.Columns(1).Width = 50
        ' Disabled here. Each checkbox handler enables the button again once it maps a column.
        cmdOK.Enabled = False
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds dgv1 from the sheet or table selected in lstTab. It resets the progress bar and
    ''' label, then fills the grid through Excel_einlesen or a direct OleDb read.
    ''' </summary>
    Private Sub LstTab_Click(sender As Object, e As EventArgs) Handles lstTab.Click
        ' No item or no selection means there is nothing to load, so the grid keeps its current
        ' content.
        If lstTab.Items.Count = 0 Or lstTab.SelectedIndex = -1 Then Exit Sub
        dgv1.Rows.Clear()
        dgv1.Columns.Clear()
        Cursor = Cursors.WaitCursor
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        lblAnz.Text = "0 Datensätze eingelesen ..."
        lblAnz.Refresh()


        If zielpfad.Substring(zielpfad.Length - 3, 3) = "xls" Or zielpfad.Substring(zielpfad.Length - 4, 4) = "xlsx" Then
            Excel_einlesen()
            Cursor = Cursors.Default
        ElseIf zielpfad.Substring(zielpfad.Length - 3, 3) = "mdb" Then
            ' aktTab is set first because Spaltennamen_auslesen runs for it. After that call the
            ' code reads SpaNam, SpaltAnz and RowAnz.
            aktTab = lstTab.SelectedItem.ToString
            Spaltennamen_auslesen()
            Listindexspalte = 0 'falls Listindex enthalten
            ' Adds one grid column per SpaNam entry from index 0 through SpaltAnz + 1, each named
            ' after that entry. When an entry is "listenindex", its column is kept in
            ' Listindexspalte and LstIndex is enabled. Otherwise Listindexspalte stays 0.
            For i = 0 To SpaltAnz + 1
                dgv1.Columns.Add(SpaNam(i), SpaNam(i))
                If SpaNam(i) = "listenindex" Then
                    LstIndex.Enabled = True
                    Listindexspalte = i
                End If
            Next
            ' This first added row becomes row 0, the mapping row. Every record from the reader is
            ' appended after it, starting at row 1.
            If dgv1.Columns.Count > 0 Then dgv1.Rows.Add("")
            ' RowAnz sets the bar's end. The guard inside the loop keeps Value from passing
            ' Maximum if more records arrive than RowAnz.
            ProgressBar1.Maximum = RowAnz
            z = 0
            con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & zielpfad
            cmd.Connection = con
            ' The table name is put in brackets so that names with spaces or special characters
            ' still form a valid query.
            cmd.CommandText = ("Select * from [" & lstTab.SelectedItem.ToString & "]")

            Try
                con.Open()
                reader = cmd.ExecuteReader
                Do While reader.Read
                    ' Each record gets a new last row. Its values are read by column name
                    ' SpaNam(i) and written to grid column i, so grid and table column order
                    ' match.
                    dgv1.Rows.Add()
                    For i = 1 To SpaltAnz - 1
                        dgv1.Item(i, dgv1.RowCount - 1).Value = reader(SpaNam(i)).ToString
                        'Listenindexwerte für ausgewählte Spalte in Combobox einstellen (nur wenn vorhanden)
                        If SpaNam(i) = "listenindex" Then
                            For j As Integer = 0 To LstIndex.Items.Count - 1
                                If LstIndex.Items(j).ToString = reader(SpaNam(i)).ToString Then
                                    GoTo ohneAdd
                                End If
                            Next
                            LstIndex.Items.Add(reader(SpaNam(i)).ToString)
ohneAdd:
                        End If
                    Next
                    z += 1
                    ' Raises the bar by one per record only while it is below Maximum.
                    If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value += 1
                    ProgressBar1.Refresh()
                    lblAnz.Text = z & " Datensätze eingelesen ..."
                    lblAnz.Refresh()
                Loop
                reader.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message & Environment.NewLine & _
                                "Accesstabelle einlesen fehlgeschlagen!")
                con.Close()
                Exit Sub
            End Try
            con.Close()
            ' The final count shown is RowAnz, not the number of records counted in the loop.
            lblAnz.Text = RowAnz & " Datensätze ... fertig"
            lblAnz.Refresh()
            ' Column 0 is kept narrow for the "X" marks. Row 0's data cells get a gray background
            ' with red text so that the field labels written there stand apart from the data.
            dgv1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
            If dgv1.Columns.Count > 0 Then
                dgv1.Columns(0).Width = 25
                For w As Integer = 1 To dgv1.Columns.Count - 1
                    dgv1.Columns(w).MinimumWidth = 30
                    dgv1.Rows(0).Cells(w).Style.BackColor = Color.LightSlateGray
                    dgv1.Rows(0).Cells(w).Style.ForeColor = Color.Red
                Next
            End If

            dgv1.Rows(0).Height = 30
            ' Column 0 of every row keeps the same gray when selected, so the white "X" stays
            ' readable on a selected row.
            For i = 0 To dgv1.RowCount - 1
                dgv1.Rows(i).Cells(0).Style.BackColor = Color.LightSlateGray
                dgv1.Rows(i).Cells(0).Style.SelectionBackColor = Color.LightSlateGray
                dgv1.Rows(i).Cells(0).Style.ForeColor = Color.White
            Next
            ' Selection range, mark buttons and the mapping and import groups are usable only when
            ' the grid has rows. updbis is capped at the row count including row 0.
            If dgv1.RowCount > 0 Then
                updvon.Enabled = True
                updbis.Enabled = True
                cmdAlle.Enabled = True
                cmdKeine.Enabled = True
                updbis.Maximum = dgv1.RowCount
                GBSpzuord.Enabled = True
                GBImport.Enabled = True
                GBAusw.Enabled = True
            Else
                updvon.Enabled = False
                updbis.Enabled = False
                cmdAlle.Enabled = False
                cmdKeine.Enabled = False
                GBSpzuord.Enabled = False
                GBImport.Enabled = False
                GBAusw.Enabled = False
            End If
        End If
        ' Runs after either source branch and sets column 0 of every row to "". CmdOK_Click and
        ' the mark handlers rely on this, because they call ToString on column 0 of each row.
        For i = 0 To dgv1.Rows.Count - 1
            dgv1.Item(0, i).Value = ""
        Next
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Reads the sheet named by lstTab.Text into dgv1. Grid row i and column j hold sheet cell (i,
    ''' j), and grid row 0 and column 0 stay free for mapping and marks. Excel is closed and
    ''' released before the method returns, on the empty-sheet path as well.
    ''' </summary>
    Public Sub Excel_einlesen()
        xlFile = zielpfad
        xlApp = New Excel.Application
        xlWorkBooks = xlApp.Workbooks
        xlWorkBook = xlWorkBooks.Open(xlFile)
        xlWorkSheet = xlWorkBook.Sheets(lstTab.Text)
        ' Scans the used range for any cell with non-empty text. The first such cell jumps to
        ' weiter. If none is found, the message below is shown and Excel is shut down without
        ' filling the grid.
        For Each ColMetadata As Excel.Range In xlWorkSheet.UsedRange.Cells
            If CStr(ColMetadata.Value(Missing.Value)) <> "" Then
                GoTo weiter
            End If
        Next

        MessageBox.Show("Die gewählte Tabelle ist leer", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        xlWorkBooks.Application.DisplayAlerts = False
        xlWorkBook.Save()
        xlWorkBook.Close()
        xlWorkBooks.Close()
        xlApp.Quit()
        If Marshal.IsComObject(xlApp) Then Marshal.ReleaseComObject(xlApp)

        xlApp = Nothing
        'Process abbrechen
        For Each Process As Process In Process.GetProcessesByName("EXCEL")
            Process.Kill()
        Next
        Exit Sub
weiter:
        ' Searching "*" backwards finds the last non-empty cell. By rows it gives the bottom-most
        ' row, by columns the right-most column. With data in A1:C5 and in E2, ltztZeil is 5 and
        ' ltztSpalt is 5.
        ltztZeil = xlWorkSheet.Cells.Find("*", SearchOrder:=Global.Microsoft.Office.Interop.Excel.XlSearchOrder.xlByRows,
      SearchDirection:=Global.Microsoft.Office.Interop.Excel.XlSearchDirection.xlPrevious, MatchCase:=False).Row
        ltztSpalt = xlWorkSheet.Cells.Find("*", SearchOrder:=Global.Microsoft.Office.Interop.Excel.XlSearchOrder.xlByColumns,
      SearchDirection:=Global.Microsoft.Office.Interop.Excel.XlSearchDirection.xlPrevious, MatchCase:=False).Column

        ProgressBar1.Maximum = ltztZeil
        ' Adds columns 0 through ltztSpalt, each headed by its own number, so grid column j
        ' matches sheet column j. With ltztSpalt = 3 the columns are 0, 1, 2 and 3.
        For i = 0 To ltztSpalt
            dgv1.Columns.Add(i, i)
            dgv1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
            If i > 0 Then
                dgv1.Columns(dgv1.Columns.Count - 1).MinimumWidth = 30
            Else
                dgv1.Columns(0).Width = 25
            End If
        Next
        ' Adds ltztZeil + 1 rows in one call, so grid row i matches sheet row i and row 0 is the
        ' mapping row. With ltztZeil = 5, rows 0 to 5 exist.
        If dgv1.Columns.Count > 0 Then dgv1.Rows.Add(ltztZeil + 1)
        ' Copies cell by cell through Cells(i, j). Cells whose Value is Nothing leave the grid
        ' cell empty. The label and bar advance once per sheet row.
        For i = 1 To ltztZeil
            For j = 1 To ltztSpalt
                If xlWorkSheet.Cells(i, j).Value IsNot Nothing Then
                    dgv1.Item(j, i).Value = xlWorkSheet.Cells(i, j).value.ToString
                End If
            Next
            If i = ltztZeil Then
                lblAnz.Text = i & " Datensätze ... fertig"
                lblAnz.Refresh()
            Else
                lblAnz.Text = i & " Datensätze eingelesen ..."
                lblAnz.Refresh()
            End If
            If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value += 1
            ProgressBar1.Refresh()
        Next
        ' Row 0 gets the gray and red mapping style across every column, including column 0.
        ' Column 0 of every row gets the mark-column style.
        For i = 0 To dgv1.RowCount - 1
            If i = 0 Then
                For sp As Integer = 0 To dgv1.ColumnCount - 1
                    dgv1.Rows(0).Cells(sp).Style.BackColor = Color.LightSlateGray
                    dgv1.Rows(0).Cells(sp).Style.ForeColor = Color.Red
                Next
            End If
            dgv1.Rows(i).Cells(0).Style.BackColor = Color.LightSlateGray
            dgv1.Rows(i).Cells(0).Style.SelectionBackColor = Color.LightSlateGray
            dgv1.Rows(i).Cells(0).Style.ForeColor = Color.White
        Next
        ' Closes and releases Excel the same way FrmQuelle_Load does, then ends every process
        ' named EXCEL.
        xlWorkBooks.Application.DisplayAlerts = False
        xlWorkBook.Save()
        xlWorkBook.Close()
        xlWorkBooks.Close()
        xlApp.Quit()
        If Marshal.IsComObject(xlApp) Then Marshal.ReleaseComObject(xlApp)

        xlApp = Nothing
        'Process abbrechen
        For Each Process As Process In Process.GetProcessesByName("EXCEL")
            Process.Kill()
        Next
        If dgv1.Columns.Count > 0 Then dgv1.Columns(0).Width = 30
        If dgv1.RowCount > 0 Then
            updvon.Enabled = True
            updbis.Enabled = True
            cmdAlle.Enabled = True
            cmdKeine.Enabled = True
            updbis.Maximum = dgv1.RowCount
            GBSpzuord.Enabled = True
            GBImport.Enabled = True
            GBAusw.Enabled = True
        Else
            updvon.Enabled = False
            updbis.Enabled = False
            cmdAlle.Enabled = False
            cmdKeine.Enabled = False
            GBSpzuord.Enabled = False
            GBImport.Enabled = False
            GBAusw.Enabled = False
        End If
        ' An Excel source never sets Listindexspalte or fills LstIndex, so selection by list index
        ' is switched off.
        LstIndex.Enabled = False
    End Sub

    ''' <summary>
    ''' A checked optNeu enables tbName and the list-type options and puts focus on the name box.
    ''' Otherwise the name is cleared and DGVListen is usable again. OptNeu_CheckedChanged also
    ''' reacts to the same option, for GBneuList.
    ''' </summary>
    Private Sub OptNeu_Click(sender As Object, e As EventArgs) Handles optNeu.Click
        If optNeu.Checked = True Then
            DGVListen.Enabled = False
            tbName.Enabled = True
            optAllg.Enabled = True
            optTerm.Enabled = True
            tbName.Select()
        Else
            DGVListen.Enabled = True
            tbName.Text = ""
            tbName.Enabled = False
            optAllg.Enabled = False
            optTerm.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Marks every data row from row 1 on; row 0 is the mapping row and is never marked. The label
    ''' count is RowCount, which includes row 0.
    ''' </summary>
    Private Sub CmdAlle_Click(sender As Object, e As EventArgs) Handles cmdAlle.Click
        Cursor = Cursors.WaitCursor
        For i = 1 To dgv1.RowCount - 1
            dgv1.Item(0, i).Value = "X"
        Next
        lblAnz.Text = dgv1.RowCount & " Datensätze - alle ausgewählt"
        updbis.Value = updbis.Maximum
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears the mark in every data row and sets updbis back to 1.
    ''' </summary>
    Private Sub CmdKeine_Click(sender As Object, e As EventArgs) Handles cmdKeine.Click
        Cursor = Cursors.WaitCursor
        For i = 1 To dgv1.RowCount - 1
            dgv1.Item(0, i).Value = ""
        Next
        lblAnz.Text = dgv1.RowCount & " Datensätze - keine ausgewählt"
        updbis.Value = 1
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Marks grid rows updvon - 1 through updbis - 1 and clears all others. With updvon 2 and
    ''' updbis 4, rows 1, 2 and 3 are marked and Anzahl is 3. The loop starts at row 1, so updvon 1
    ''' acts like updvon 2.
    ''' </summary>
    Private Sub CmdVonBis_Click(sender As Object, e As EventArgs) Handles cmdVonBis.Click
        Anzahl = 0
        For i = 1 To dgv1.RowCount - 1
            If i >= updvon.Value - 1 And i <= updbis.Value - 1 Then
                dgv1.Item(0, i).Value = "X"
                Anzahl += 1
            Else
                dgv1.Item(0, i).Value = ""
            End If
        Next
        lblAnz.Text = dgv1.RowCount & " Datensätze" & " - " & Anzahl & " ausgewählt"
    End Sub

    ''' <summary>
    ''' A click on row 0 only keeps the mapping colors while selected. A click in column 0 of a data
    ''' row toggles its mark and recounts all marks. Any click on a data row also syncs LstIndex to
    ''' that row's list index when the source has that column.
    ''' </summary>
    Private Sub Dgv1_Click(sender As Object, e As EventArgs) Handles dgv1.Click
        If dgv1.RowCount = 0 Then Exit Sub
        If dgv1.CurrentCell.RowIndex = 0 Then
            dgv1.CurrentCell.Style.SelectionBackColor = Color.LightSlateGray
            dgv1.CurrentCell.Style.SelectionForeColor = Color.Red
        Else
            If dgv1.CurrentCell.ColumnIndex = 0 Then
                ' An empty or Nothing mark becomes "X", and any other value becomes "". Each click
                ' on the cell therefore flips the mark.
                If dgv1.Item(0, dgv1.CurrentRow.Index).Value IsNot Nothing Then
                    If dgv1.Item(0, dgv1.CurrentRow.Index).Value.ToString.Length = 0 Then
                        dgv1.Item(0, dgv1.CurrentRow.Index).Value = "X"
                    Else
                        dgv1.Item(0, dgv1.CurrentRow.Index).Value = ""
                    End If
                Else
                    dgv1.Item(0, dgv1.CurrentRow.Index).Value = "X"
                End If
                ' Recounts the "X" marks over rows 1 and up, so the label shows the total, not
                ' just the change.
                z = 0
                For i = 1 To dgv1.RowCount - 1
                    If dgv1.Item(0, i).Value IsNot Nothing Then
                        If dgv1.Item(0, i).Value.ToString = "X" Then z += 1
                    End If
                Next
                lblAnz.Text = dgv1.RowCount & " Datensätze" & " - " & z & " Zeilen ausgewählt"
            End If
            ' If this changes the selection, LstIndex_SelectedIndexChanged_1 runs and marks every
            ' row with that list index. This can replace the toggle made above.
            If Listindexspalte > 0 Then LstIndex.SelectedItem = dgv1.Item(Listindexspalte, dgv1.CurrentRow.Index).Value.ToString
        End If
    End Sub

    Private Sub ChkName_Click(sender As Object, e As EventArgs) Handles chkName.Click
        ' CheckBox.Click fires after Checked has already toggled, so Checked below holds the new
        ' state. The guard keeps row 0 and the mark column from being mapped, and its early exit
        ' takes the toggle back.
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkName.Checked = Not chkName.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            ' Checking stores the current column as the Name column, writes "Name" into row 0
            ' there, turns that cell silver and shows the column number. Unchecking clears the
            ' label at the stored column. To move a field, uncheck it, select the new column, and
            ' check it again. The Name mapping feeds Wert(0) and is required by CmdOK_Click.
            If chkName.Checked = True Then
                Namspalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Namspalte, 0).Value = "Name"
                dgv1.Rows(0).Cells(Namspalte).Style.BackColor = Color.Silver
                chkName.Text = "Name (Sp " & Namspalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Namspalte, 0).Value = ""
                dgv1.Rows(0).Cells(Namspalte).Style.BackColor = Color.LightSlateGray
                chkName.Text = "Name"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as ChkName_Click for the street column, whose index feeds Wert(2) in
    ''' CmdOK_Click.
    ''' </summary>
    Private Sub ChkStr_Click(sender As Object, e As EventArgs) Handles chkStr.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkStr.Checked = Not chkStr.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            If chkStr.Checked = True Then
                Strspalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Strspalte, 0).Value = "Straße"
                dgv1.Rows(0).Cells(Strspalte).Style.BackColor = Color.Silver
                chkStr.Text = "Straße (Sp " & Strspalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Strspalte, 0).Value = ""
                dgv1.Rows(0).Cells(Strspalte).Style.BackColor = Color.LightSlateGray
                chkStr.Text = "Straße"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the place column, feeding Wert(3).
    ''' </summary>
    Private Sub ChkOrt_Click(sender As Object, e As EventArgs) Handles chkOrt.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkOrt.Checked = Not chkOrt.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            If chkOrt.Checked = True Then
                Ortspalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Ortspalte, 0).Value = "Ort"
                dgv1.Rows(0).Cells(Ortspalte).Style.BackColor = Color.Silver
                chkOrt.Text = "Ort (Sp " & Ortspalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Ortspalte, 0).Value = ""
                dgv1.Rows(0).Cells(Ortspalte).Style.BackColor = Color.LightSlateGray
                chkOrt.Text = "Ort"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the birthday column, feeding Wert(14). The checked caption is "Geb." and
    ''' the unchecked caption is "Geburtstag".
    ''' </summary>
    Private Sub ChkGebu_Click(sender As Object, e As EventArgs) Handles chkGebu.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkGebu.Checked = Not chkGebu.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            If chkGebu.Checked = True Then
                Gebspalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Gebspalte, 0).Value = "Geb"
                dgv1.Rows(0).Cells(Gebspalte).Style.BackColor = Color.Silver
                chkGebu.Text = "Geb. (Sp " & Gebspalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Gebspalte, 0).Value = ""
                dgv1.Rows(0).Cells(Gebspalte).Style.BackColor = Color.LightSlateGray
                chkGebu.Text = "Geburtstag"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the Zusatz column, feeding Wert(1).
    ''' </summary>
    Private Sub ChkZusatz_Click(sender As Object, e As EventArgs) Handles chkZusatz.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkZusatz.Checked = Not chkZusatz.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            If chkZusatz.Checked = True Then
                Zusspalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Zusspalte, 0).Value = "Zusatz"
                dgv1.Rows(0).Cells(Zusspalte).Style.BackColor = Color.Silver
                chkZusatz.Text = "Zusatz (Sp " & Zusspalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Zusspalte, 0).Value = ""
                dgv1.Rows(0).Cells(Zusspalte).Style.BackColor = Color.LightSlateGray
                chkZusatz.Text = "Zusatz"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the first phone column, feeding Wert(4).
    ''' </summary>
    Private Sub ChkTel1_Click(sender As Object, e As EventArgs) Handles chkTel1.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkTel1.Checked = Not chkTel1.Checked : Exit Sub
        If dgv1.RowCount > 0 Then
            If chkTel1.Checked = True Then
                Tel1spalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Tel1spalte, 0).Value = "Tel 1"
                dgv1.Rows(0).Cells(Tel1spalte).Style.BackColor = Color.Silver
                chkTel1.Text = "Tel.1 (Sp " & Tel1spalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Tel1spalte, 0).Value = ""
                dgv1.Rows(0).Cells(Tel1spalte).Style.BackColor = Color.LightSlateGray
                chkTel1.Text = "Telefon 1"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the second phone column, feeding Wert(5).
    ''' </summary>
    Private Sub ChkTel2_Click(sender As Object, e As EventArgs) Handles chkTel2.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkTel2.Checked = Not chkTel2.Checked : Exit Sub
        If dgv1.RowCount > 0 Then
            If chkTel2.Checked = True Then
                Tel2spalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Tel2spalte, 0).Value = "Tel 2"
                dgv1.Rows(0).Cells(Tel2spalte).Style.BackColor = Color.Silver
                chkTel2.Text = "Tel. 2 (Sp " & Tel2spalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Tel2spalte, 0).Value = ""
                dgv1.Rows(0).Cells(Tel2spalte).Style.BackColor = Color.LightSlateGray
                chkTel2.Text = "Telefon 2"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks every data row whose list-index cell text equals the selected LstIndex item and clears
    ''' the mark on all others. The match is on strings, so "1" and "01" differ. Listindexspalte
    ''' must point at a filled column, because each cell's Value is read with ToString.
    ''' </summary>
    Private Sub LstIndex_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles LstIndex.SelectedIndexChanged
        z = 0
        For i = 1 To dgv1.RowCount - 1
            If dgv1.Item(Listindexspalte, i).Value.ToString = LstIndex.SelectedItem.ToString Then
                dgv1.Item(0, i).Value = "X"
                z += 1
            Else
                dgv1.Item(0, i).Value = ""
            End If
        Next

        lblAnz.Text = z & " Datensätze ausgewählt"
    End Sub

    ''' <summary>
    ''' Same pattern for the third phone column, feeding Wert(6).
    ''' </summary>
    Private Sub ChkTel3_Click(sender As Object, e As EventArgs) Handles chkTel3.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkTel3.Checked = Not chkTel3.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            If chkTel3.Checked = True Then
                Tel3spalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Tel3spalte, 0).Value = "Tel 3"
                dgv1.Rows(0).Cells(Tel3spalte).Style.BackColor = Color.Silver
                chkTel3.Text = "Tel. 3 (Sp " & Tel3spalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Tel3spalte, 0).Value = ""
                dgv1.Rows(0).Cells(Tel3spalte).Style.BackColor = Color.LightSlateGray
                chkTel3.Text = "Telefon 3"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the fax column, feeding Wert(7).
    ''' </summary>
    Private Sub Chkfax_Click(sender As Object, e As EventArgs) Handles chkFax.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkFax.Checked = Not chkFax.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            If chkFax.Checked = True Then
                Faxspalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Faxspalte, 0).Value = "Fax"
                dgv1.Rows(0).Cells(Faxspalte).Style.BackColor = Color.Silver
                chkFax.Text = "Fax (Sp " & Faxspalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Faxspalte, 0).Value = ""
                dgv1.Rows(0).Cells(Faxspalte).Style.BackColor = Color.LightSlateGray
                chkFax.Text = "Fax"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the email column, feeding Wert(8).
    ''' </summary>
    Private Sub Chkemail_Click(sender As Object, e As EventArgs) Handles chkEmail.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkEmail.Checked = Not chkEmail.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            If chkEmail.Checked = True Then
                Emailspalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Emailspalte, 0).Value = "Email"
                dgv1.Rows(0).Cells(Emailspalte).Style.BackColor = Color.Silver
                chkEmail.Text = "Email (Sp " & Emailspalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Emailspalte, 0).Value = ""
                dgv1.Rows(0).Cells(Emailspalte).Style.BackColor = Color.LightSlateGray
                chkEmail.Text = "Email"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the homepage column, feeding Wert(9).
    ''' </summary>
    Private Sub ChkWeb_Click(sender As Object, e As EventArgs) Handles chkWeb.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkWeb.Checked = Not chkWeb.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            If chkWeb.Checked = True Then
                Webspalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Webspalte, 0).Value = "Homepage"
                dgv1.Rows(0).Cells(Webspalte).Style.BackColor = Color.Silver
                chkWeb.Text = "Homepage (Sp " & Webspalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Webspalte, 0).Value = ""
                dgv1.Rows(0).Cells(Webspalte).Style.BackColor = Color.LightSlateGray
                chkWeb.Text = "Homepage"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the bank column, feeding Wert(10).
    ''' </summary>
    Private Sub Chkbank_Click(sender As Object, e As EventArgs) Handles chkBank.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkBank.Checked = Not chkBank.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            If chkBank.Checked = True Then
                Bankspalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Bankspalte, 0).Value = "Bank"
                dgv1.Rows(0).Cells(Bankspalte).Style.BackColor = Color.Silver
                chkBank.Text = "Bank (Sp " & Bankspalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Bankspalte, 0).Value = ""
                dgv1.Rows(0).Cells(Bankspalte).Style.BackColor = Color.LightSlateGray
                chkBank.Text = "Bank"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for the BLZ column, feeding Wert(11).
    ''' </summary>
    Private Sub Chkblz_Click(sender As Object, e As EventArgs) Handles chkBLZ.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkBLZ.Checked = Not chkBLZ.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            If chkBLZ.Checked = True Then
                Blzspalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Blzspalte, 0).Value = "BLZ"
                dgv1.Rows(0).Cells(Blzspalte).Style.BackColor = Color.Silver
                chkBLZ.Text = "BLZ (Sp " & Blzspalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Blzspalte, 0).Value = ""
                dgv1.Rows(0).Cells(Blzspalte).Style.BackColor = Color.LightSlateGray
                chkBLZ.Text = "BLZ"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for the account column, feeding Wert(12).
    ''' </summary>
    Private Sub Chkkto_Click(sender As Object, e As EventArgs) Handles chkKto.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkKto.Checked = Not chkKto.Checked : Exit Sub
        If dgv1.RowCount > 0 Then
            If chkKto.Checked = True Then
                Ktospalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Ktospalte, 0).Value = "Konto"
                dgv1.Rows(0).Cells(Ktospalte).Style.BackColor = Color.Silver
                chkKto.Text = "Konto (Sp " & Ktospalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Ktospalte, 0).Value = ""
                dgv1.Rows(0).Cells(Ktospalte).Style.BackColor = Color.LightSlateGray
                chkKto.Text = "Konto"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for the contact-person column, feeding Wert(13).
    ''' </summary>
    Private Sub ChkAnsp_Click(sender As Object, e As EventArgs) Handles chkAnsp.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkAnsp.Checked = Not chkAnsp.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            If chkAnsp.Checked = True Then
                Anspspalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Anspspalte, 0).Value = "Ansprechpartner"
                dgv1.Rows(0).Cells(Anspspalte).Style.BackColor = Color.Silver
                chkAnsp.Text = "Ansprechp. (Sp " & Anspspalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Anspspalte, 0).Value = ""
                dgv1.Rows(0).Cells(Anspspalte).Style.BackColor = Color.LightSlateGray
                chkAnsp.Text = "Ansprechpartner"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for Sonstiges 1, feeding Wert(15). CmdOK_Click cuts this value to 255
    ''' characters.
    ''' </summary>
    Private Sub Chksonst1_Click(sender As Object, e As EventArgs) Handles chkSonst1.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkSonst1.Checked = Not chkSonst1.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            If chkSonst1.Checked = True Then
                Son1spalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Son1spalte, 0).Value = "Sonstiges 1"
                dgv1.Rows(0).Cells(Son1spalte).Style.BackColor = Color.Silver
                chkSonst1.Text = "Sonst. 1 (Sp " & Son1spalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Son1spalte, 0).Value = ""
                dgv1.Rows(0).Cells(Son1spalte).Style.BackColor = Color.LightSlateGray
                chkSonst1.Text = "Sonstiges 1"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for Sonstiges 2, feeding Wert(16), also cut to 255 characters.
    ''' </summary>
    Private Sub Chksonst2_Click(sender As Object, e As EventArgs) Handles chkSonst2.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkSonst2.Checked = Not chkSonst2.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            If chkSonst2.Checked = True Then
                Son2spalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Son2spalte, 0).Value = "Sonstiges 2"
                dgv1.Rows(0).Cells(Son2spalte).Style.BackColor = Color.Silver
                chkSonst2.Text = "Sonst. 2 (Sp " & Son2spalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Son2spalte, 0).Value = ""
                dgv1.Rows(0).Cells(Son2spalte).Style.BackColor = Color.LightSlateGray
                chkSonst2.Text = "Sonstiges 2"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for Sonstiges 3, feeding Wert(17), also cut to 255 characters.
    ''' </summary>
    Private Sub Chksonst3_Click(sender As Object, e As EventArgs) Handles chkSonst3.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkSonst3.Checked = Not chkSonst3.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            If chkSonst3.Checked = True Then
                Son3spalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Son3spalte, 0).Value = "Sonstiges 3"
                dgv1.Rows(0).Cells(Son3spalte).Style.BackColor = Color.Silver
                chkSonst3.Text = "Sonst. 3 (Sp " & Son3spalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Son3spalte, 0).Value = ""
                dgv1.Rows(0).Cells(Son3spalte).Style.BackColor = Color.LightSlateGray
                chkSonst3.Text = "Sonstiges 3"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for Sonstiges 4, feeding Wert(18), also cut to 255 characters.
    ''' </summary>
    Private Sub Chksonst4_Click(sender As Object, e As EventArgs) Handles chkSonst4.Click
        If dgv1.CurrentRow.Index = 0 Or dgv1.CurrentCell.ColumnIndex = 0 Then chkSonst4.Checked = Not chkSonst4.Checked : Exit Sub
        If dgv1.RowCount > 0 Then

            If chkSonst4.Checked = True Then
                Son4spalte = dgv1.CurrentCell.ColumnIndex
                dgv1.Item(Son4spalte, 0).Value = "Sonstiges 4"
                dgv1.Rows(0).Cells(Son4spalte).Style.BackColor = Color.Silver
                chkSonst4.Text = "Sonst. 4 (Sp " & Son4spalte & ")"
                cmdOK.Enabled = True
            Else
                dgv1.Item(Son4spalte, 0).Value = ""
                dgv1.Rows(0).Cells(Son4spalte).Style.BackColor = Color.LightSlateGray
                chkSonst4.Text = "Sonstiges 4"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Filters keys typed into the new list name. KeyDown fires before the key changes the text, so
    ''' the length test sees the text as it was. CmdOK_Click separately rejects names over 20
    ''' characters.
    ''' </summary>
    Private Sub Tbname_KeyDown(sender As Object, e As KeyEventArgs) Handles tbName.KeyDown
        If tbName.Text.Length > 25 Then
            MessageBox.Show("Länge des Namens max. 25 Zeichen!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' These allow checks must stay before the range checks below, because OemMinus, Oemtilde,
        ' OemSemicolon, OemOpenBrackets and OemQuotes lie inside Multiply to OemQuotes and would
        ' otherwise be suppressed.
        If e.KeyCode = Keys.Space Then Exit Sub
        If e.KeyCode = Keys.OemMinus Then Exit Sub
        If e.KeyCode = Keys.OemOpenBrackets Then Exit Sub
        If e.KeyCode = Keys.Back Then Exit Sub
        If e.KeyCode = Keys.ShiftKey Then Exit Sub
        If e.KeyCode = Keys.Oemtilde Then Exit Sub
        If e.KeyCode = Keys.OemSemicolon Then Exit Sub
        If e.KeyCode = Keys.OemQuotes Then Exit Sub 'Ä,ä

        If e.KeyCode = 154 Then Exit Sub
        If e.KeyCode = 153 Then Exit Sub
        If e.KeyCode = 142 Then Exit Sub

        ' Letters A to Z pass. Keys that match no check below, such as the top-row digits D0 to D9
        ' and the number-pad digits, also pass unchanged.
        If e.KeyCode >= Keys.A And e.KeyCode <= Keys.Z Then Exit Sub

        ' Suppresses keys from ControlKey through Delete, such as Enter-adjacent navigation keys,
        ' Escape, the arrows, Insert and Delete, except Space, which was allowed above.
        If e.KeyCode >= Keys.ControlKey And e.KeyCode <= Keys.Delete Then
            e.SuppressKeyPress = True
            Exit Sub
        End If

        ' Suppresses everything from Multiply through OemQuotes that was not allowed above, for
        ' example the number-pad operators, the function keys, comma and period.
        If e.KeyCode >= Keys.Multiply And e.KeyCode <= Keys.OemQuotes Then
            e.SuppressKeyPress = True
            Exit Sub
        End If

        If e.KeyCode = Keys.OemPeriod Then
            e.SuppressKeyPress = True
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Checks the input, picks or creates the target list, then inserts each marked row into Daten.
    ''' Name must be mapped, at least one row must be marked, and a new list needs a unique name of
    ''' 1 to 20 characters. A failure during list creation or during any row insert shows the error
    ''' and leaves the form open.
    ''' </summary>
    Private Sub CmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        If chkName.Checked = False Then
            MessageBox.Show("Namensfeld wurde nicht ausgewählt!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        gefunden = False
        ' Stops at the first data row marked "X". Row 0 is never tested.
        For i = 1 To dgv1.RowCount - 1
            If dgv1.Item(0, i).Value IsNot Nothing Then
                If dgv1.Item(0, i).Value.ToString = "X" Then
                    gefunden = True
                    Exit For
                End If
            End If
        Next
        If gefunden = False Then
            MessageBox.Show("Keine Daten markiert!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' neuTermin goes into Listverz.termin as 'Adr' for optAllg or 'Term' for optTerm.
        If optAllg.Checked = True Then neuTermin = 0
        If optTerm.Checked = True Then neuTermin = 1
        If optNeu.Checked = True Then 'neue Liste anlegen
            ' The length limits run before the duplicate check, so an empty or overlong name never
            ' reaches the database.
            If tbName.Text.Length > 20 Then
                MessageBox.Show("Listenname ist zu lang (max. 20 Zeichen)!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                tbName.Select()
                Exit Sub
            End If
            If tbName.Text.Length = 0 Then
                MessageBox.Show("Kein Listenname eingetragen!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                tbName.Select()
                Exit Sub
            End If
            ' Compares against the names kept in Listenname slots 1 to 100. The match is exact and
            ' case-sensitive.
            For i = 1 To 100
                If Listenname(i) = tbName.Text Then
                    MessageBox.Show("Die Liste '" & tbName.Text & "' existiert schon!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    tbName.SelectAll()
                    Exit Sub
                End If
            Next
            ' The new index is one above the highest listenindex in Listverz, or 1 when the table
            ' is empty. For indexes 4, 1, 3 it goes 1 to 5 on the first row and stays 5, so the
            ' order does not matter. A non-numeric listenindex makes CInt throw, which the Catch
            ' below reports.
            neuListindex = 1
            con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
            cmd.Connection = con
            cmd.CommandText = ("select * from listverz")
            Try
                con.Open()
                reader = cmd.ExecuteReader
                Do While reader.Read
                    If CInt(reader("listenindex").ToString) >= neuListindex Then neuListindex = CInt(reader("listenindex").ToString) + 1
                Loop
                reader.Close()
                ' The parameter values are added in the same order as the column list, because
                ' OleDb fills "?" by position.
                cmd.CommandText = "insert into Listverz (listenindex, name, termin) values (?, ?, ?)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", neuListindex)
                cmd.Parameters.AddWithValue("?", tbName.Text)
                cmd.Parameters.AddWithValue("?", If(neuTermin = 1, "Term", "Adr"))
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                con.Close()
                ' The new list is offered at once, as FrmEinstellungen registers the lists it makes.
                Frmdeck.CBListen.Items.Add(tbName.Text)
                ' The new list is stored under its own index in the module arrays, beside the
                ' entry added to Frmdeck.CBListen.
                Listenindex(neuListindex) = neuListindex.ToString
                Listenname(neuListindex) = tbName.Text
                Terminart(neuListindex) = If(neuTermin = 1, "Term", "Adr")
                Module1.neuListindex = neuListindex + 1
            Catch ex As Exception
                MessageBox.Show(ex.Message & Environment.NewLine & _
                                "Eintragen der neuen Tabelle in die Tabellenliste fehlgeschlagen!")
                cmd.Parameters.Clear()
                con.Close()
                Exit Sub
            End Try
        End If

        ' For an existing list, the target index is taken from column 1 of the selected DGVListen
        ' row. If neither option is checked, neuListindex keeps its prior value, which is 0 on a
        ' fresh form.
        If optvorh.Checked = True Then
            If DGVListen.CurrentRow Is Nothing Then
                MessageBox.Show("Keine Liste ausgewählt!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            neuListindex = CInt(DGVListen.Item(1, DGVListen.CurrentRow.Index).Value.ToString)
        End If

        Cursor = Cursors.WaitCursor
        ' The shared aktTab now names Daten instead of the source table.
        aktTab = "Daten"
        ProgressBar1.Minimum = 0
        ' The bar's end is the number of data rows. It advances once per row, marked or not, but
        ' not for rows skipped because of an empty name.
        ProgressBar1.Maximum = dgv1.RowCount - 1
        ProgressBar1.Value = 0
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
        cmd.Connection = con
        ' One connection stays open for all inserts. It is closed after the loop or on the first
        ' failed insert.
        con.Open()

        For i = 1 To dgv1.RowCount - 1
            ' Calling ToString on column 0 is safe for every row only because LstTab_Click set
            ' that column to "" at its end. Marking tools write only "X" or "".
            If dgv1.Item(0, i).Value.ToString = "X" Then
                If chkName.Checked = True Then
                    If dgv1.Item(Namspalte, i).Value IsNot Nothing Then
                        Wert(0) = dgv1.Item(Namspalte, i).Value.ToString
                    Else
                        Wert(0) = ""
                    End If
                    ' A marked row whose Name cell is empty is skipped completely, so no record
                    ' without a name is inserted.
                    If Wert(0).Length = 0 Then Continue For
                Else
                    Wert(0) = ""
                End If

                If chkZusatz.Checked = True Then
                    If dgv1.Item(Zusspalte, i).Value IsNot Nothing Then
                        Wert(1) = dgv1.Item(Zusspalte, i).Value.ToString
                    Else
                        Wert(1) = ""
                    End If
                Else
                    Wert(1) = ""
                End If

                If chkStr.Checked = True Then
                    If dgv1.Item(Strspalte, i).Value IsNot Nothing Then
                        Wert(2) = dgv1.Item(Strspalte, i).Value.ToString
                    Else
                        Wert(2) = ""
                    End If
                Else
                    Wert(2) = ""
                End If

                If chkOrt.Checked = True Then
                    If dgv1.Item(Ortspalte, i).Value IsNot Nothing Then
                        Wert(3) = dgv1.Item(Ortspalte, i).Value.ToString
                    Else
                        Wert(3) = ""
                    End If
                Else
                    Wert(3) = ""
                End If

                If chkTel1.Checked = True Then
                    If dgv1.Item(Tel1spalte, i).Value IsNot Nothing Then
                        Wert(4) = dgv1.Item(Tel1spalte, i).Value.ToString
                    Else
                        Wert(4) = ""
                    End If
                Else
                    Wert(4) = ""
                End If

                If chkTel2.Checked = True Then
                    If dgv1.Item(Tel2spalte, i).Value IsNot Nothing Then
                        Wert(5) = dgv1.Item(Tel2spalte, i).Value.ToString
                    Else
                        Wert(5) = ""
                    End If
                Else
                    Wert(5) = ""
                End If

                If chkTel3.Checked = True Then
                    If dgv1.Item(Tel3spalte, i).Value IsNot Nothing Then
                        Wert(6) = dgv1.Item(Tel3spalte, i).Value.ToString
                    Else
                        Wert(6) = ""
                    End If
                Else
                    Wert(6) = ""
                End If

                If chkFax.Checked = True Then
                    If dgv1.Item(Faxspalte, i).Value IsNot Nothing Then
                        Wert(7) = dgv1.Item(Faxspalte, i).Value.ToString
                    Else
                        Wert(7) = ""
                    End If
                Else
                    Wert(7) = ""
                End If

                If chkEmail.Checked = True Then
                    If dgv1.Item(Emailspalte, i).Value IsNot Nothing Then
                        Wert(8) = dgv1.Item(Emailspalte, i).Value.ToString
                    Else
                        Wert(8) = ""
                    End If
                Else
                    Wert(8) = ""
                End If

                If chkWeb.Checked = True Then
                    If dgv1.Item(Webspalte, i).Value IsNot Nothing Then
                        Wert(9) = dgv1.Item(Webspalte, i).Value.ToString
                    Else
                        Wert(9) = ""
                    End If
                Else
                    Wert(9) = ""
                End If

                If chkBank.Checked = True Then
                    If dgv1.Item(Bankspalte, i).Value IsNot Nothing Then
                        Wert(10) = dgv1.Item(Bankspalte, i).Value.ToString
                    Else
                        Wert(10) = ""
                    End If
                Else
                    Wert(10) = ""
                End If

                If chkBLZ.Checked = True Then
                    If dgv1.Item(Blzspalte, i).Value IsNot Nothing Then
                        Wert(11) = dgv1.Item(Blzspalte, i).Value.ToString
                    Else
                        Wert(11) = ""
                    End If
                Else
                    Wert(11) = ""
                End If

                If chkKto.Checked = True Then
                    If dgv1.Item(Ktospalte, i).Value IsNot Nothing Then
                        Wert(12) = dgv1.Item(Ktospalte, i).Value.ToString
                    Else
                        Wert(12) = ""
                    End If
                Else
                    Wert(12) = " "
                End If

                If chkAnsp.Checked = True Then
                    If dgv1.Item(Anspspalte, i).Value IsNot Nothing Then
                        Wert(13) = dgv1.Item(Anspspalte, i).Value.ToString
                    Else
                        Wert(13) = ""
                    End If
                Else
                    Wert(13) = ""
                End If

                If chkGebu.Checked = True Then
                    If dgv1.Item(Gebspalte, i).Value IsNot Nothing Then
                        Wert(14) = dgv1.Item(Gebspalte, i).Value.ToString
                    Else
                        Wert(14) = ""
                    End If
                Else
                    Wert(14) = ""
                End If

                If chkSonst1.Checked = True Then
                    If dgv1.Item(Son1spalte, i).Value IsNot Nothing Then
                        ' Values over 255 characters are cut to the first 255, for example 300 to
                        ' 255. The notice appears once for each affected row.
                        If dgv1.Item(Son1spalte, i).Value.ToString.Length > 255 Then
                            MessageBox.Show("Die Zeichenlänge der Spalte 'Sonstiges 1' wird auf 255 gekürzt!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Wert(15) = dgv1.Item(Son1spalte, i).Value.ToString.Substring(0, 255)
                        Else
                            Wert(15) = dgv1.Item(Son1spalte, i).Value.ToString
                        End If
                    Else
                        Wert(15) = ""
                    End If
                Else
                    Wert(15) = ""
                End If

                If chkSonst2.Checked = True Then
                    If dgv1.Item(Son2spalte, i).Value IsNot Nothing Then
                        If dgv1.Item(Son2spalte, i).Value.ToString.Length > 255 Then
                            MessageBox.Show("Die Zeichenlänge der Spalte 'Sonstiges 2' wird auf 255 gekürzt!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Wert(16) = dgv1.Item(Son2spalte, i).Value.ToString.Substring(0, 255)
                        Else
                            Wert(16) = dgv1.Item(Son2spalte, i).Value.ToString
                        End If
                    Else
                        Wert(16) = ""
                    End If
                Else
                    Wert(16) = ""
                End If

                If chkSonst3.Checked = True Then
                    If dgv1.Item(Son3spalte, i).Value IsNot Nothing Then
                        If dgv1.Item(Son3spalte, i).Value.ToString.Length > 255 Then
                            MessageBox.Show("Die Zeichenlänge der Spalte 'Sonstiges 3' wird auf 255 gekürzt!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Wert(17) = dgv1.Item(Son3spalte, i).Value.ToString.Substring(0, 255)
                        Else
                            Wert(17) = dgv1.Item(Son3spalte, i).Value.ToString
                        End If
                    Else
                        Wert(17) = ""
                    End If
                Else
                    Wert(17) = ""
                End If

                If chkSonst4.Checked = True Then
                    If dgv1.Item(Son4spalte, i).Value IsNot Nothing Then
                        If dgv1.Item(Son4spalte, i).Value.ToString.Length > 255 Then
                            MessageBox.Show("Die Zeichenlänge der Spalte 'Sonstiges 4' wird auf 255 gekürzt!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Wert(18) = dgv1.Item(Son4spalte, i).Value.ToString.Substring(0, 255)
                        Else
                            Wert(18) = dgv1.Item(Son4spalte, i).Value.ToString
                        End If
                    Else
                        Wert(18) = ""
                    End If
                Else
                    Wert(18) = ""
                End If

                ' There are 22 placeholders: Wert(0) to Wert(18), then the import day as
                ' dd.MM.yyyy text for ltztaktu, "0" for intervall, and the target list index. The
                ' order of AddWithValue must match this column list.
                Try
                    cmd.CommandText = ("insert into Daten (Name, Zusatz, Str, Ort, Tel1, Tel2, Tel3, Fax, Email, Web, Bank, BLZ, Kto, Ansp, Geb, Son1, Son2, Son3, Son4, ltztaktu, intervall, listenindex) values (" & _
                                       "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
                    cmd.Parameters.Clear()
                    For k As Integer = 0 To 18
                        cmd.Parameters.AddWithValue("?", Wert(k))
                    Next
                    cmd.Parameters.AddWithValue("?", Format(Now, "dd.MM.yyyy"))
                    cmd.Parameters.AddWithValue("?", "0")
                    cmd.Parameters.AddWithValue("?", neuListindex)
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                Catch ex As Exception
                    MessageBox.Show(ex.Message & Environment.NewLine & _
                                    "Eintragen der Tabelleninhalte fehlgeschlagen!")
                    Cursor = Cursors.Default
                    cmd.Parameters.Clear()
                    con.Close()
                    Exit Sub
                End Try
            End If
            ProgressBar1.Value += 1
        Next
        con.Close()

        ' Frmdeck re-reads its data only after all rows are inserted and the connection is closed.
        Frmdeck.Flexeinlesen()
        Cursor = Cursors.Default

        MessageBox.Show("Adressliste erfolgreich importiert!", "Adressenimport", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The partner database update runs only outside Entwicklungsmodus and when nutzDBteilen is
        ' "1". Its result is read from the shared Fehler flag.
        If Entwicklungsmodus = False And nutzDBteilen = "1" Then
            PartnerDB_aktualisieren()
            If Fehler = True Then MessageBox.Show("Partnerdatenbank konnte nicht aktualisiert werden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If
        ' Frmdeck is shown again before this form closes, so the import ends back in the main
        ' view.
        Frmdeck.Visible = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enables the group for a new list's details while optNeu is checked.
    ''' </summary>
    Private Sub OptNeu_CheckedChanged(sender As Object, e As EventArgs) Handles optNeu.CheckedChanged
        If optNeu.Checked = True Then
            GBneuList.Enabled = True
        Else
            GBneuList.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' DGVListen can be used only while optvorh is checked, because CmdOK_Click reads its selected
    ''' row only in that case.
    ''' </summary>
    Private Sub Optvorh_CheckedChanged(sender As Object, e As EventArgs) Handles optvorh.CheckedChanged
        If optvorh.Checked = True Then
            DGVListen.Enabled = True
        Else
            DGVListen.Enabled = False
        End If
    End Sub
End Class
