' Builds and prints a letter from a sender block, a recipient taken from Frmdeck's text boxes, a
' subject and a free body text. Loading fills the labels and logo when Formular is 1 and derives
' the place name used by one closing phrase. Choosing a closing first rewraps the body to
' 75-character lines and then appends the phrase. Preview and print both hand PrintDocument1 to
' the print pipeline: BeginPrint must reset the shared layout fields before PrintPage draws each
' page, and PrintPage carries Startzeile, StartY and Zähler from one page call to the next. After
' printing, a checked CHKSpeich sends the same document again to a PDF file.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO

Public Class FrmBrief
    ''' <summary>
    ''' Reused for every drawn element; each draw call first builds a fresh rectangle into it.
    ''' </summary>
    Dim rect As Rectangle
    ''' <summary>
    ''' Usable page height set in BeginPrint; the page-break test and the footer position are both
    ''' measured from it.
    ''' </summary>
    Dim maxHeight As Integer
    Dim StartX As Integer
    ''' <summary>
    ''' Current vertical drawing position. PrintPage moves it down line by line and leaves it at 30
    ''' when a page breaks, which is where the next page's continuation header is drawn.
    ''' </summary>
    Dim StartY As Integer
    ''' <summary>
    ''' Index of the first RTBText line still to print; 0 also marks the first page, which gets the
    ''' full letterhead.
    ''' </summary>
    Dim Startzeile As Integer
    ''' <summary>
    ''' Sender's place without a leading five-digit postcode, used by the "Viele Grüße aus" closing.
    ''' </summary>
    Dim AbsOrt As String
    ''' <summary>
    ''' Mirrors CHKSpeich; when True the print button also writes a PDF copy.
    ''' </summary>
    Dim speichern As Boolean

    Private Sub FrmBrief_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Formular = 1 Then

            If nutzLogo.Length > 0 Then
                If File.Exists(nutzLogo) Then
                    ' Only the size is read here, and the image is disposed at once so this copy
                    ' does not keep the file open.
                    Dim Bild As Image = Image.FromFile(nutzLogo)
                    Dim bildBreite As Integer = Bild.Width
                    Dim bildHöhe As Integer = Bild.Height
                    Bild.Dispose()

                    ' Wide logos get height 100 and a scaled width, tall ones width 300. A 400 x
                    ' 200 image gives ratio 2 and a 200 x 100 box; a 200 x 400 image gives ratio
                    ' 0.5 and a 300 x 600 box.
                    Dim Seitenverhältnis As Double = bildBreite / bildHöhe
                    If bildBreite >= bildHöhe Then
                        PBLogo.Height = 100
                        PBLogo.Width = 100 * Seitenverhältnis
                    Else
                        PBLogo.Width = 300
                        PBLogo.Height = 300 / Seitenverhältnis
                    End If
                    With PBLogo
                        ' This second load stays in the picture box, is drawn by PrintPage and is
                        ' released in FrmBrief_Closing.
                        .Image = Image.FromFile(nutzLogo)
                        .SizeMode = PictureBoxSizeMode.Zoom
                    End With
                End If
            End If
            LBLAbsender.Text = nutzNam & Environment.NewLine & nutzStr & Environment.NewLine & nutzOrt & Environment.NewLine & "Tel.: " & nutzTel & Environment.NewLine & Environment.NewLine &
            Format(Now, "dd.MM.yyyy")
            LBLAbsklein.Text = nutzNam & "  " & nutzStr & "  " & nutzOrt
            LBLAbsender.Visible = True
            LBLAbsklein.Visible = True
            PBLogo.Visible = True
        Else
            LBLAbsender.Visible = False
            LBLAbsklein.Visible = False
            PBLogo.Visible = False
        End If
        LBLEmpfänger.Text = Frmdeck.tbZusatz.Text & Environment.NewLine & Frmdeck.tbName.Text & Environment.NewLine & Frmdeck.tbStr.Text & Environment.NewLine & Frmdeck.tbOrt.Text
        ' For "12345 Berlin", when IsZiffer accepts the first five characters, Substring(6) skips
        ' the separator at index 5 and leaves "Berlin". Shorter values, or ones without that
        ' prefix, are used unchanged.
        If nutzOrt.Length >= 6 AndAlso IsZiffer(nutzOrt.Substring(0, 5)) Then
            AbsOrt = nutzOrt.Substring(6, nutzOrt.Length - 6)
        Else
            AbsOrt = nutzOrt
        End If
        RBVieleGrüßeaus.Text = "''Viele Grüße aus " & AbsOrt & "''"
        ' Setting Checked raises CheckedChanged when the value changes, and that handler is what
        ' sets speichern.
        CHKSpeich.Checked = True
    End Sub
    Private Sub Cmdansehen_Click(sender As Object, e As EventArgs) Handles CMDAnsehen.Click
        With New System.Windows.Forms.PrintPreviewDialog()
            .Document = PrintDocument1
            Drucksteuerung_zurücksetzen(PrintDocument1)
            .WindowState = FormWindowState.Maximized
            ' The preview dialog runs the document's BeginPrint and PrintPage handlers itself to
            ' render the pages.
            .ShowDialog()
            .Dispose()
        End With

    End Sub
    Private Sub CMDDruck_Click(sender As Object, e As EventArgs) Handles CMDDruck.Click
        PrintDialog1.AllowCurrentPage = True
        PrintDialog1.AllowPrintToFile = True
        PrintDialog1.AllowSelection = True
        PrintDialog1.AllowSomePages = True
        ' Preselects nutzDrucker as the printer shown in the dialog.
        PrintDialog1.PrinterSettings.PrinterName = nutzDrucker

        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            Startzeile = 0
            ' Copies the dialog's choices into the document before printing.
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings

            Drucken(PrintDocument1)
            PrintDocument1.Dispose()
            If speichern = True Then

                PrintDocument1.PrinterSettings.PrinterName = "Microsoft Print to PDF"
                PrintDocument1.DocumentName = "Brief an " & Frmdeck.tbName.Text & " (" & Format(Now, "dd.MM.yyyy") & ".pdf"
                PrintDocument1.PrinterSettings.PrintToFile = True
                ' The output file is named from Anwendungspfad, a docs folder, the recipient's
                ' Zusatz and name, and today's date.
                PrintDocument1.PrinterSettings.PrintFileName = Anwendungspfad & "docs\" & "Brief an " & Frmdeck.tbZusatz.Text & " " & Frmdeck.tbName.Text & " (" & Format(Now, "dd.MM.yyyy") & ").pdf"
                ' Print raises BeginPrint again, which resets StartY, Startzeile and Zähler, so
                ' the PDF gets the same pages from the first line.
                PrintDocument1.Print()

            End If

        End If
        ' Runs whether the dialog was confirmed or cancelled.
        Close()
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As System.Object,
ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        PrintDocument1.OriginAtMargins = True
        PrintDocument1.DocumentName = "Brief"
        ' StartY is moved during PrintPage, so each print run must reset these values before its
        ' first page.
        StartX = 50
        StartY = 20
        PrintDocument1.DefaultPageSettings.Landscape = False
        PrintDocument1.PrinterSettings.DefaultPageSettings.Landscape = False
        ' Margins takes left, right, top and bottom, so this gives left 50, right 20, top 10 and
        ' bottom 10. With OriginAtMargins the drawing origin sits at the left and top margins.
        PrintDocument1.DefaultPageSettings.Margins = New Margins(StartX, StartY, 10, 10)

        ' PrintableArea.Height is fractional and is rounded into the Integer. A value of 1100 puts
        ' the break test at StartY above 1020 and the footer at 1075.
        maxHeight = PrintDocument1.DefaultPageSettings.PrintableArea.Height
        ' Mono reports no printable area; the page's own size stands in for it.
        If maxHeight = 0 Then maxHeight = PrintDocument1.DefaultPageSettings.Bounds.Height
        Startzeile = 0
        ' Zähler is the page number written into each footer.
        Zähler = 1

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object,
ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Druckeinheit_Mono(PrintDocument1, e)
        Using SF As New StringFormat
            Using Pen1 As New Pen(Color.Black, 0.3)
                Using Font1 As New Font("Arial", 11, FontStyle.Regular)
                    Using FontFett As New Font("Arial", 11, FontStyle.Bold)
                        Using FontKlein As New Font("Arial Narrow", 8, FontStyle.Regular)


                            SF.Alignment = StringAlignment.Near
                            ' Mono's printing keeps the clip of every DrawString with a layout rectangle, so only the first
                            ' text would reach the page; drawing without clipping prints them all.
                            SF.FormatFlags = StringFormatFlags.NoClip
                            ' Startzeile 0 means no body line has been printed yet, so this page
                            ' gets the letterhead and the address block.
                            If Startzeile = 0 Then
                                If Formular = 1 Then
                                    ' A logo file that no longer exists left the box without an image.
                                    If Not nutzLogo.Length = 0 AndAlso PBLogo.Image IsNot Nothing Then
                                        ' The picture box's on-screen size is used as the drawn
                                        ' size of the logo.
                                        rect = New Rectangle(StartX, StartY, PBLogo.Width, PBLogo.Height)
                                        e.Graphics.DrawImage(PBLogo.Image, rect)
                                    End If
                                    ' Right-aligns the sender block: with a printable width of 827
                                    ' and a 200-wide label it starts at 827 - 200 - 60 = 567.
                                    ' Bounds.Width stands in when the printable width is 0.
                                    Dim xposAbsender As Integer = If(PrintDocument1.DefaultPageSettings.PrintableArea.Width > 0, PrintDocument1.DefaultPageSettings.PrintableArea.Width, PrintDocument1.DefaultPageSettings.Bounds.Width) - LBLAbsender.Width - 60
                                    rect = New Rectangle(xposAbsender, StartY + 20, LBLAbsender.Width + 10, LBLAbsender.Height + 10)
                                    Dim StrText = nutzNam & Environment.NewLine & nutzStr & Environment.NewLine & nutzOrt & Environment.NewLine & "Tel.: " & nutzTel & Environment.NewLine & Environment.NewLine &
                                Format(Now, "dd.MM.yyyy")
                                    e.Graphics.DrawString(StrText, Font1, Brushes.Black, rect, SF)
                                    ' A small return-address line sits at y 200, with a rule under
                                    ' it at y 218 running from x 50 to 400.
                                    rect = New Rectangle(StartX, 200, 400, 20)
                                    e.Graphics.DrawString(nutzNam & "  " & nutzStr & "  " & nutzOrt, FontKlein, Brushes.Black, rect, SF)

                                    e.Graphics.DrawLine(Pen1, StartX, 218, 400, 218)
                                End If

                                ' Address lines go to y 230, 250, 270 and, in bold, 300. The body
                                ' then starts 100 below at 400, or at 480 when a subject is
                                ' printed at 400.
                                StartY = 230
                                rect = New Rectangle(StartX, StartY, 240, 20)
                                e.Graphics.DrawString(Frmdeck.tbZusatz.Text, Font1, Brushes.Black, rect, SF)
                                StartY += 20
                                rect = New Rectangle(StartX, StartY, 240, 20)
                                e.Graphics.DrawString(Frmdeck.tbName.Text, Font1, Brushes.Black, rect, SF)
                                StartY += 20
                                rect = New Rectangle(StartX, StartY, 240, 20)
                                e.Graphics.DrawString(Frmdeck.tbStr.Text, Font1, Brushes.Black, rect, SF)
                                StartY += 30
                                rect = New Rectangle(StartX, StartY, 240, 20)
                                e.Graphics.DrawString(Frmdeck.tbOrt.Text, FontFett, Brushes.Black, rect, SF)
                                StartY += 100

                                ' The subject is skipped while it is empty or still shows its
                                ' "Betreff:" placeholder.
                                If TBBetreff.Text.Length > 0 And TBBetreff.Text <> "Betreff:" Then

                                    rect = New Rectangle(StartX, StartY, 700, 20)
                                    e.Graphics.DrawString(TBBetreff.Text, Font1, Brushes.Black, rect, SF)
                                    StartY += 80
                                End If
                            Else
                                ' Continuation pages get a one-line recipient header with today's
                                ' date at y 30, where the page break left StartY, and a rule at y
                                ' 50; the body then resumes at y 100.
                                rect = New Rectangle(StartX, StartY, 700, 20)
                                e.Graphics.DrawString(Frmdeck.tbName.Text & "  " & Frmdeck.tbStr.Text & "  " & Frmdeck.tbOrt.Text & "              " & Format(Now, "dd.MM.yyyy"), FontKlein, Brushes.Black, rect, SF)
                                e.Graphics.DrawLine(Pen1, StartX, 50, 700, 50)
                                StartY = 100
                            End If


                            For i = Startzeile To RTBText.Lines.Count - 1
                                rect = New Rectangle(StartX, StartY, 700, 20)
                                e.Graphics.DrawString(RTBText.Lines(i), Font1, Brushes.Black, rect, SF)

                                ' The line that crosses the limit is already drawn before the
                                ' break, so no line is lost; after the last line no page follows.
                                ' The footer goes 25 units above the printable height.
                                If StartY > maxHeight - 80 And i < RTBText.Lines.Count - 1 Then
                                    StartY = maxHeight - 25
                                    rect = New Rectangle(20, StartY, 200, 15)
                                    e.Graphics.DrawString("zendedor-Adressbuch", FontKlein, Brushes.Black, rect, SF)
                                    rect = New Rectangle(400, StartY, 200, 15)
                                    e.Graphics.DrawString("Seite " & Zähler, FontKlein, Brushes.Black, rect, SF)
                                    ' Remembers the next line, so the following PrintPage call
                                    ' resumes there and takes the continuation-header branch.
                                    Startzeile = i + 1
                                    Zähler += 1
                                    StartY = 30
                                    e.HasMorePages = True
                                    Exit For
                                End If
                                ' The last line ends the page with a footer and leaves
                                ' HasMorePages False, which ends the job. An empty body draws no
                                ' lines and therefore no footer.
                                If i = RTBText.Lines.Count - 1 Then
                                    StartY = maxHeight - 25
                                    rect = New Rectangle(20, StartY, 200, 15)
                                    e.Graphics.DrawString("zendedor-Adressbuch", FontKlein, Brushes.Black, rect, SF)
                                    rect = New Rectangle(400, StartY, 200, 15)
                                    e.Graphics.DrawString("Seite " & Zähler, FontKlein, Brushes.Black, rect, SF)
                                End If

                                StartY += 20
                            Next i
                        End Using
                    End Using
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires for the button being unchecked; the guard lets only the newly
    ''' selected closing act.
    ''' </summary>
    Private Sub RBMitfrdlGrüßen_CheckedChanged(sender As Object, e As EventArgs) Handles RBMitfrdlGrüßen.CheckedChanged
        If RBMitfrdlGrüßen.Checked = True Then
            Call Textformatierung()

            ' Three line breaks leave two blank lines before the closing. Appending does not
            ' remove a closing added by an earlier selection.
            RTBText.Text = RTBText.Text & Environment.NewLine & Environment.NewLine & Environment.NewLine & "Mit freundlichen Grüßen"

        End If
    End Sub

    Private Sub RBHochachtungsvoll_CheckedChanged(sender As Object, e As EventArgs) Handles RBHochachtungsvoll.CheckedChanged
        If RBHochachtungsvoll.Checked = True Then
            Call Textformatierung()
            RTBText.Text = RTBText.Text & Environment.NewLine & Environment.NewLine & Environment.NewLine & "Hochachtungsvoll"
        End If
    End Sub

    Private Sub RBVieleGrüßeaus_CheckedChanged(sender As Object, e As EventArgs) Handles RBVieleGrüßeaus.CheckedChanged
        If RBVieleGrüßeaus.Checked = True Then
            Call Textformatierung()
            ' Uses AbsOrt from FrmBrief_Load, so the phrase names the sender's place without its
            ' postcode.
            RTBText.Text = RTBText.Text & Environment.NewLine & Environment.NewLine & Environment.NewLine & "Viele Grüße aus " & AbsOrt
        End If
    End Sub

    Private Sub RBVieleGrüße_CheckedChanged(sender As Object, e As EventArgs) Handles RBVieleGrüße.CheckedChanged
        If RBVieleGrüße.Checked Then
            Call Textformatierung()
            RTBText.Text = RTBText.Text & Environment.NewLine & Environment.NewLine & Environment.NewLine & "Viele Grüße"
        End If
    End Sub

    ''' <summary>
    ''' Replaces every body line by its wrapped pieces, so short lines stay as they are and long
    ''' ones are broken at spaces.
    ''' </summary>
    Private Sub Textformatierung()
        Dim lines As New List(Of String)
        For Each line As String In RTBText.Lines
            lines.AddRange(SplitIntoPieces(line))
        Next
        RTBText.Lines = lines.ToArray()
    End Sub

    Private Function SplitIntoPieces(ByVal TextLine As String) As IEnumerable(Of String)
        Dim maxLength As Integer = 75

        ' Lines of up to 75 characters, empty ones included, are returned whole.
        If TextLine.Length <= maxLength Then
            Return {TextLine}
        End If

        Dim pieces As New List(Of String)

        ' first found space from maxLength going backwards
        Dim whiteSpace As Integer = TextLine.LastIndexOf(" ", maxLength, StringComparison.CurrentCulture)

        ' LastIndexOf searches backward from index 75, so a space at index 75 still gives a
        ' 75-character first piece. A line with no space in that range stays whole even if it is
        ' longer.
        If whiteSpace = -1 Then
            Return {TextLine}
        End If

        ' The space itself is dropped. A 100-character line whose last space before index 75 is at
        ' 70 yields a 70-character piece and a 29-character rest; recursion splits the rest
        ' further only if it is over 75.
        pieces.Add(TextLine.Substring(0, whiteSpace))

        ' A space at the very end leaves nothing after it, so no empty piece is added.
        If TextLine.Length > whiteSpace + 1 Then
            pieces.AddRange(SplitIntoPieces(TextLine.Substring(whiteSpace + 1)))
        End If

        Return pieces
    End Function

    Private Sub CHKSpeich_CheckedChanged(sender As Object, e As EventArgs) Handles CHKSpeich.CheckedChanged
        If CHKSpeich.Checked = True Then speichern = True Else speichern = False
    End Sub

    Private Sub RTBText_MouseClick(sender As Object, e As MouseEventArgs) Handles RTBText.MouseClick
        ' Clears the "Text:" placeholder on a click and switches to the normal text colour; any
        ' other content is left as typed.
        If RTBText.Text = "Text:" Then
            RTBText.Text = ""
            RTBText.ForeColor = SystemColors.WindowText
        End If
    End Sub

    Private Sub TBBetreff_MouseClick(sender As Object, e As MouseEventArgs) Handles TBBetreff.MouseClick
        ' Same for the "Betreff:" placeholder of the subject.
        If TBBetreff.Text = "Betreff:" Then
            TBBetreff.Text = ""
            TBBetreff.ForeColor = SystemColors.WindowText
        End If
    End Sub

    ''' <summary>
    ''' The logo image is released on close, and with it its file.
    ''' </summary>
    Private Sub FrmBrief_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If PBLogo.Image IsNot Nothing Then PBLogo.Image.Dispose()
        ' Setting the box to Nothing keeps it from painting the disposed image.
        PBLogo.Image = Nothing
    End Sub

    Private Structure PageDetails
        Public columns As Integer
        Public rows As Integer
        Public startCol As Integer
        Public startRow As Integer
    End Structure
End Class
