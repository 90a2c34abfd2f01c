' Reloads the list data when another year is picked, and prints the current record as a single
' page of label and value pairs. The year handler runs only while Start is False. It takes aktJahr
' from the combo text, calls Flexeinlesen, and then, if AktListendatenzahl is above zero, sorts
' Dgv1. It then opens the first visible row through Dgv1_Click, enables the two list menu items
' and rewrites the GB1 caption. For printing, BeginPrint sets the margins and stores startX,
' startY, maxWidth and maxHeight in shared fields. PrintPage then draws downward from startY and
' advances that field row by row, so it relies on BeginPrint having run first.
Partial Public Class Frmdeck
    Inherits System.Windows.Forms.Form

    Private Sub CBJahrausw_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles CBJahrausw.SelectedIndexChanged
        ' While Start is True, changing the selection does nothing, so the combo box can be filled
        ' or set without loading any data.
        If Start = False Then
            ' daten aus Exceldatei holen
            aktJahr = CInt(CBJahrausw.Text)
            Flexeinlesen()
            ' AktListendatenzahl is read right after Flexeinlesen, so this test uses whatever
            ' count that call leaves behind.
            If AktListendatenzahl > 0 Then
                ' "Term" lists sort by column 24 (sortDatum). Every other list sorts by column 1.
                If aktTerminart = "Term" Then
                    Dgv1.Sort(Dgv1.Columns(24), System.ComponentModel.ListSortDirection.Ascending)
                Else
                    Dgv1.Sort(Dgv1.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
                End If
                ' After sorting, the first visible row in the new order becomes current. Hidden
                ' rows are skipped, and if no row is visible, nothing is selected and Dgv1_Click
                ' is never called.
                For z = 0 To Dgv1.RowCount - 1
                    If Dgv1.Rows(z).Visible = True Then
                        Dgv1.CurrentCell = Dgv1.Rows(z).Cells(1)
                        ' The grid's click handler is called directly, with the combo's sender and
                        ' e, so the chosen row's details load just as if the user had clicked it.
                        Dgv1_Click(sender, e)
                        Exit For
                    End If
                Next
                DatenDieserListeToolStripMenuItem.Enabled = True
                EinträgeDieserListeLöschenToolStripMenuItem.Enabled = True
            End If
            ' This runs even when the count is zero, in which case the caption ends in "0
            ' Datensätze".
            GB1.Text = "Liste '" + aktListenname + "'  " + CBJahrausw.Text + "  " + CStr(AktListendatenzahl) + " Datensätze"
        End If
    End Sub

    Private Sub PrintDocument1_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        PrintDocument1.OriginAtMargins = True
        PrintDocument1.DocumentName = "Datensatz"
        PrintDocument1.PrinterSettings.DefaultPageSettings.Landscape = False
        ' The Margins arguments are left 40, right 10, top 40 and bottom 10, in hundredths of an
        ' inch.
        PrintDocument1.DefaultPageSettings.Margins = New Printing.Margins(40, 10, 40, 10)
        ' PrintableArea is given in hundredths of an inch as a single value, and CInt rounds it to
        ' the nearest whole number.
        maxWidth = CInt(PrintDocument1.DefaultPageSettings.PrintableArea.Width)
        maxHeight = CInt(PrintDocument1.DefaultPageSettings.PrintableArea.Height)
        ' Both start values come from the margins just set, so the first row begins at x 40 and y
        ' 40. With OriginAtMargins True, drawing coordinates are measured from the margin corner.
        startY = PrintDocument1.DefaultPageSettings.Margins.Top
        startX = PrintDocument1.DefaultPageSettings.Margins.Left
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Druckeinheit_Mono receives the document and the page arguments before anything is drawn
        ' on e.Graphics.
        Druckeinheit_Mono(PrintDocument1, e)
        Dim sf As New StringFormat
        Dim Drect As System.Drawing.Rectangle
        Using font As New Font("Arial", 12, FontStyle.Regular)
            Using linepen As New Pen(Color.Gray, 0.2F)
                Static lineNum As Int32 = 0

                sf.Alignment = StringAlignment.Near
                ' Mono's printing keeps the clip of every DrawString with a layout rectangle, so only the first
                ' text would reach the page; drawing without clipping prints them all.
                sf.FormatFlags = StringFormatFlags.NoClip

                ' Each row draws its label at startX in a box 150 wide and its value at x 200 in a
                ' box 500 wide, both 25 high. Starting at 40, the rows fall at 40 (Name), 70
                ' (Zusatz), 100 (Straße), 130 (Ort) and 170 (Geburtstag), because the step after
                ' Ort is 40 instead of 30.
                Drect = New System.Drawing.Rectangle(startX, startY, 150, 25)
                e.Graphics.DrawString("Name:", font, Brushes.Black, Drect, sf)
                Drect = New System.Drawing.Rectangle(200, startY, 500, 25)
                e.Graphics.DrawString(tbName.Text, font, Brushes.Black, Drect, sf)
                startY += 30

                Drect = New System.Drawing.Rectangle(startX, startY, 150, 25)
                e.Graphics.DrawString("Zusatz:", font, Brushes.Black, Drect, sf)
                Drect = New System.Drawing.Rectangle(200, startY, 500, 25)
                e.Graphics.DrawString(tbZusatz.Text, font, Brushes.Black, Drect, sf)
                startY += 30

                Drect = New System.Drawing.Rectangle(startX, startY, 150, 25)
                e.Graphics.DrawString("Straße:", font, Brushes.Black, Drect, sf)
                Drect = New System.Drawing.Rectangle(200, startY, 500, 25)
                e.Graphics.DrawString(tbStr.Text, font, Brushes.Black, Drect, sf)
                startY += 30

                Drect = New System.Drawing.Rectangle(startX, startY, 150, 25)
                e.Graphics.DrawString("Ort:", font, Brushes.Black, Drect, sf)
                Drect = New System.Drawing.Rectangle(200, startY, 500, 25)
                e.Graphics.DrawString(tbOrt.Text, font, Brushes.Black, Drect, sf)
                startY += 40

                Drect = New System.Drawing.Rectangle(startX, startY, 150, 25)
                e.Graphics.DrawString("Geburtstag:", font, Brushes.Black, Drect, sf)
                Drect = New System.Drawing.Rectangle(200, startY, 500, 25)
                e.Graphics.DrawString(tbGeb.Text, font, Brushes.Black, Drect, sf)
                startY += 40

                Drect = New System.Drawing.Rectangle(startX, startY, 150, 25)
                e.Graphics.DrawString("IBAN:", font, Brushes.Black, Drect, sf)
                Drect = New System.Drawing.Rectangle(200, startY, 500, 25)
                e.Graphics.DrawString(TbIBAN.Text, font, Brushes.Black, Drect, sf)
                startY += 40

                Drect = New System.Drawing.Rectangle(startX, startY, 150, 25)
                e.Graphics.DrawString("Telefon 1:", font, Brushes.Black, Drect, sf)
                Drect = New System.Drawing.Rectangle(200, startY, 500, 25)
                e.Graphics.DrawString(tbTel1.Text, font, Brushes.Black, Drect, sf)
                startY += 30

                Drect = New System.Drawing.Rectangle(startX, startY, 150, 25)
                e.Graphics.DrawString("Telefon 2:", font, Brushes.Black, Drect, sf)
                Drect = New System.Drawing.Rectangle(200, startY, 500, 25)
                e.Graphics.DrawString(tbTel2.Text, font, Brushes.Black, Drect, sf)
                startY += 30

                Drect = New System.Drawing.Rectangle(startX, startY, 150, 25)
                e.Graphics.DrawString("Telefon 3:", font, Brushes.Black, Drect, sf)
                Drect = New System.Drawing.Rectangle(200, startY, 500, 25)
                e.Graphics.DrawString(tbTel3.Text, font, Brushes.Black, Drect, sf)
                startY += 40

                Drect = New System.Drawing.Rectangle(startX, startY, 150, 25)
                e.Graphics.DrawString("Fax:", font, Brushes.Black, Drect, sf)
                Drect = New System.Drawing.Rectangle(200, startY, 500, 25)
                e.Graphics.DrawString(tbFax.Text, font, Brushes.Black, Drect, sf)
                startY += 30

                Drect = New System.Drawing.Rectangle(startX, startY, 150, 25)
                e.Graphics.DrawString("Email:", font, Brushes.Black, Drect, sf)
                Drect = New System.Drawing.Rectangle(200, startY, 500, 25)
                e.Graphics.DrawString(tbEmail.Text, font, Brushes.Black, Drect, sf)
                startY += 30

                Drect = New System.Drawing.Rectangle(startX, startY, 150, 25)
                e.Graphics.DrawString("Homepage:", font, Brushes.Black, Drect, sf)
                Drect = New System.Drawing.Rectangle(200, startY, 500, 25)
                e.Graphics.DrawString(tbWeb.Text, font, Brushes.Black, Drect, sf)
                startY += 40

                Drect = New System.Drawing.Rectangle(startX, startY, 150, 25)
                e.Graphics.DrawString("Sonstiges:", font, Brushes.Black, Drect, sf)
                ' This box is 120 high instead of 25, so multi-line text from RTBSonst wraps
                ' within the 500 width. The step of 125 then clears the whole box.
                Drect = New System.Drawing.Rectangle(200, startY, 500, 120)
                e.Graphics.DrawString(RTBSonst.Text, font, Brushes.Black, Drect, sf)
                startY += 125

                Drect = New System.Drawing.Rectangle(startX, startY, 150, 25)
                e.Graphics.DrawString("Sonstiges:", font, Brushes.Black, Drect, sf)

            End Using
        End Using
        ' sf was created outside the Using blocks, so it is disposed here by hand after the font
        ' and pen have been released.
        sf.Dispose()

    End Sub
End Class
