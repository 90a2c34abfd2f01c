''' <summary>Printing through the stand-in printer: the chosen entry, letters, the printer setting, the year list.</summary>
Public Class DruckTests

    ''' <summary>
    ''' Gives the user a sender address for letters, and gives Abel an address, a title and a
    ''' birthday with interval 'Geb' in list 1.
    ''' </summary>
    Private Shared Sub MitAbel()
        Nutzer("update benutzer set name = 'Tester', str = 'Hauptstr. 1', ort = '12345 Musterstadt', erste_liste = 'privat'")
        Daten("insert into Daten (name, zusatz, str, ort, geb, intervall, listenindex, ltztaktu) values ('Abel', 'Frau', 'Weg 1', 'Bonn', '17.03.1985', 'Geb', 1, '01.01.2026')")
    End Sub

    <Fact>
    Public Sub Gewählten_Datensatz_drucken()
        Starten(Sub()
                    MitAbel()
                    ' A name this long tests that printing does not cut it off: its last words
                    ' must appear in the printed text.
                    Daten("update Daten set name = 'Abel und Sohn Gartenbau Landschaftsbau Baumschule Ende'")
                End Sub)
        ' Both the end of the name and the birthday must be in the text of this print.
        Dim Text = Gedruckt(Sub() Auf(Sub() Klicken(Deck.GewähltenDatensatzDruckenToolStripMenuItem)))
        Assert.Contains("Baumschule Ende", Text)
        Assert.Contains("17.03.1985", Text)
        ' From the margins: the label 40 past the left margin of 40, 0.8 inch.
        Assert.Equal(57.6, Links("Name:").Single(), 1)
        ' "Print to file": into the file that the user names; a Cancel there ends the print only.
        Dim Datei = Path.Combine(Ordner, "eintrag.ps")
        ' One name is queued for two clicks. The first print writes into that file; the second has
        ' no name left and ends cancelled, as the last message shows.
        Dateien.Enqueue(Datei)
        ' Applies to the two prints below.
        InDatei = True
        Auf(Sub()
                Klicken(Deck.GewähltenDatensatzDruckenToolStripMenuItem)
                Klicken(Deck.GewähltenDatensatzDruckenToolStripMenuItem)
            End Sub)
        ' The file must start with "%!PS", so the output was written as PostScript.
        Assert.StartsWith("%!PS", File.ReadAllText(Datei))
        Assert.Equal("The operation was canceled by the user", Meldungen.Last())
    End Sub

    <Fact>
    Public Sub Brief_umbrochen_mehrseitig_gedruckt_und_als_Kopie_gespeichert()
        ' The logo file that the settings name is gone: the letter prints without it.
        Starten(Sub()
                    MitAbel()
                    ' The logo points at weg.png, which no step creates.
                    Nutzer("update benutzer set logo = @0", Pfad & "weg.png")
                End Sub)
        ' Forty copies of "Wort" make a line far longer than 75 characters, so it must be wrapped.
        ' The 60 numbered lines below push the letter past one page.
        Dim Lang = String.Join(" ", Enumerable.Repeat("Wort", 40))
        Dim Text = Gedruckt(Sub() Auf(Sub()
                                           Klicken(Deck.StandardformularToolStripMenuItem)
                                           Dim Brief = Formulare.FrmBrief
                                           Brief.RTBText.Text = Lang & vbLf & String.Join(vbLf, Enumerable.Range(1, 60).Select(Function(n) "Zeile " & n))
                                           Brief.RBMitfrdlGrüßen.Checked = True
                                           ' Every line must already be wrapped to at most 75
                                           ' characters, and choosing the closing option must add
                                           ' the greeting as the last line.
                                           Assert.True(Brief.RTBText.Lines.All(Function(l) l.Length <= 75))
                                           Assert.Equal("Mit freundlichen Grüßen", Brief.RTBText.Lines.Last())
                                           Klicken(Brief.CMDAnsehen)
                                           Klicken(Brief.CMDDruck)
                                       End Sub))
        Assert.Contains(Meldungen, Function(m) m.StartsWith("Vorschau"))
        ' The preview shows the page as it prints: the footer at its foot.
        Dim Seite = Vorschauseite
        ' Scans the preview page from the bottom up for the first row that has any dark pixel
        ' (brightness under 0.5). That row is taken as the footer's lowest line.
        Dim Unten = Enumerable.Range(0, Seite.Height).Reverse().First(Function(y) Enumerable.Range(0, Seite.Width).Any(Function(x) Seite.GetPixel(x, y).GetBrightness() < 0.5))
        ' It must lie in the lowest 5% of the page; on a page 1000 pixels high, for example, below
        ' row 950.
        Assert.True(Unten > 0.95 * Seite.Height, Unten & " von " & Seite.Height)
        ' Printed after the preview: every line, the whole sender block, footer and page numbers.
        Assert.Contains("12345 Musterstadt", Text)
        ' The \b stops "Zeile 1" from being found inside "Zeile 10" to "Zeile 19", so each number
        ' must really be printed.
        Assert.All(Enumerable.Range(1, 60), Sub(n) Assert.Matches("Zeile " & n & "\b", Text))
        Assert.Contains("Seite 2", Text)
        ' Splitting gives one more piece than there are occurrences, so 3 pieces mean the footer
        ' text appears exactly twice, once on each of two pages.
        Assert.Equal(3, Text.Split({"zendedor-Adressbuch"}, StringSplitOptions.None).Length)
        ' The short recipient header opens each following page.
        Assert.Contains("Abel Weg 1 Bonn   " & Format(Now, "dd.MM.yyyy"), Text)
        Assert.Contains("Mit freundlichen Grüßen", Text)
        ' A PDF copy is saved under docs, named with the recipient's title, name and today's date.
        Assert.True(File.Exists(Pfad & "docs\Brief an Frau Abel (" & Format(Now, "dd.MM.yyyy") & ").pdf"))
    End Sub

    <Fact>
    Public Sub Gewählter_Drucker_bleibt_und_der_Brief_beginnt_auf_ihm()
        Starten(AddressOf MitAbel)
        Auf(Sub()
                Klicken(Deck.cmdNutzer)
                Dim Einst = Formulare.FrmEinstellungen
                ' The printer list must offer a PDF printer before one is chosen.
                Assert.Contains("PDF", Einst.lstDrucker.Items.Cast(Of Object).Select(Function(o) o.ToString()))
                Einst.lstDrucker.SelectedItem = "Microsoft Print to PDF"
                Klicken(Einst.cmdNutzok)
            End Sub)
        ' The choice is stored in the drucker column of the benutzer row.
        Assert.Equal("Microsoft Print to PDF", Nutzer("select drucker from benutzer").Single()(0))
        Gedruckt(Sub() Auf(Sub()
                               Klicken(Deck.VorgedrucktesFormularToolStripMenuItem)
                               Formulare.FrmBrief.RTBText.Text = "Kurz"
                               Klicken(Formulare.FrmBrief.CMDDruck)
                           End Sub))
        ' The letter must report that it prints on the saved printer.
        Assert.Contains("Drucker: Microsoft Print to PDF", Meldungen)
        ' The body starts at the margins that the letter sets: 50 past the left margin of 50, one inch.
        Assert.Equal(72.0, Links("Kurz").Single(), 1)
    End Sub

    <Fact>
    Public Sub Jahresliste_Ansichten_Sortierung_Jahr_Herausnehmen_und_Druck()
        Starten(Sub()
                    MitAbel()
                    ' Zorn has interval 'Geb', so Zorn joins Abel among the birthdays. 'Nur so'
                    ' has '0' and shows only in the view of all entries.
                    Daten("insert into Daten (name, geb, intervall, listenindex) values ('Zorn', '02.01.1970', 'Geb', 1), ('Nur so', '05.05.1990', '0', 1)")
                    ' In list 11, Arzt carries this year, Später last year and Miete 'monatlich'.
                    ' The checks below show Miete in both years and the other two only in their
                    ' own year.
                    Daten("insert into Daten (name, geb, intervall, listenindex) values ('Arzt', '10.02." & Now.Year & "', @0, 11), ('Miete', '01.01.', 'monatlich', 11), ('Später', '01.06.', @1, 11)", CStr(Now.Year), CStr(Now.Year - 1))
                    For n = 1 To 45
                        ' 45 appointments for next year are more than one page holds, which gives
                        ' the two-page preview checked below.
                        Daten("insert into Daten (name, geb, intervall, listenindex) values (@0, '02.02.', @1, 11)", "Termin " & n, CStr(Now.Year + 1))
                    Next
                    ' An entry without a name for next year tests that an empty cell does not
                    ' shift the other cells of its row.
                    Daten("insert into Daten (name, geb, intervall, listenindex) values ('', '16.06.', @0, 11)", CStr(Now.Year + 1))
                End Sub)
        Auf(Sub()
                Klicken(Deck.GeburtstageTermineJahreslisteSortiertToolStripMenuItem)
                Dim T = Formulare.FrmTermin
                Dim Namen = Function() T.Dgv1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value.ToString()).ToArray()
                T.optGeb.Checked = True
                ' Sorted by name the order is Abel, Zorn. Sorting by date puts Zorn (02.01) before
                ' Abel (17.03).
                Assert.Equal({"Abel", "Zorn"}, Namen())
                Klicken(T.NachTermindatumToolStripMenuItem)
                Assert.Equal({"Zorn", "Abel"}, Namen())
                T.optTerm.Checked = True
                Assert.Equal({"Miete", "Arzt"}, Namen())
                ' Changing to last year swaps Arzt for Später, while Miete stays.
                T.UPDJahr.Value = Now.Year - 1
                Assert.Equal({"Miete", "Später"}, Namen())
                T.optBeides.Checked = True
                ' Appointments and birthdays together, ordered by day: Miete 01.01, Zorn 02.01,
                ' Abel 17.03, Später 01.06.
                Assert.Equal({"Miete", "Zorn", "Abel", "Später"}, Namen())
                T.optAlle.Checked = True
                ' This view lists every entry of list 1 whatever its interval, sorted by name.
                Assert.Equal({"Abel", "Nur so", "Zorn"}, Namen())
                T.optGeb.Checked = True
                ' Removing Abel sets its interval to '0', as checked after the block, so Abel
                ' leaves the birthday view.
                Klicken(T.AusDerAutomatischenAnzeigeNehmenToolStripMenuItem)
                Assert.Equal({"Zorn"}, Namen())
                T.optTerm.Checked = True
                T.UPDJahr.Value = Now.Year + 1
                Klicken(T.DruckansichtToolStripMenuItem)
            End Sub)
        Assert.Equal("0", Daten("select intervall from Daten where name = 'Abel'").Single()(0))
        ' Next year has 47 rows (45 appointments, Miete and the unnamed entry), which fill two
        ' pages.
        Assert.Equal("Vorschau: Adressenliste, 2 Seiten", Meldungen.Last())
        ' Printed after the preview, with the heading of the chosen year and every row and column.
        Dim Text = Gedruckt(Sub() Auf(Sub() Klicken(Formulare.FrmTermin.DruckenToolStripMenuItem1)))
        Assert.Contains("Adressbuch - Termine " & (Now.Year + 1), Text)
        Assert.All(Enumerable.Range(1, 45), Sub(n) Assert.Matches("Termin " & n & "\b", Text))
        Assert.Contains("monatlich", Text)
        Assert.Contains("Seite 2 von 2", Text)
        ' A row without Bezeichnung keeps its cells under their headers.
        Assert.Equal(Links("02.02.").First(), Links("16.06.").Single(), 1)
        ' The pages chosen in the print dialog, or the marked row alone.
        Druckbereich = "2-2"
        ' With pages 2-2 chosen, only the second page prints, and its footer still counts two
        ' pages.
        Text = Gedruckt(Sub() Auf(Sub() Klicken(Formulare.FrmTermin.DruckenToolStripMenuItem1)))
        Assert.Contains("Seite 2 von 2", Text)
        Assert.DoesNotContain("Seite 1 von 2", Text)
        ' A preview after a page range still shows both pages.
        Auf(Sub() Klicken(Formulare.FrmTermin.DruckansichtToolStripMenuItem))
        Assert.Equal("Vorschau: Adressenliste, 2 Seiten", Meldungen.Last())
        Druckbereich = "Auswahl"
        ' With "Auswahl" the text has Miete and none of the Termin rows, so only the marked row is
        ' printed.
        Text = Gedruckt(Sub() Auf(Sub() Klicken(Formulare.FrmTermin.DruckenToolStripMenuItem1)))
        Assert.Contains("Miete", Text)
        Assert.DoesNotContain("Termin 1", Text)
        ' Reset so the prints below use the full range again.
        Druckbereich = Nothing
        ' After a print to file the preview shows the pages and asks for no file's name.
        Dateien.Enqueue(Path.Combine(Ordner, "jahr.ps"))
        InDatei = True
        Auf(Sub()
                Klicken(Formulare.FrmTermin.DruckenToolStripMenuItem1)
                ' Only one file name is queued, and the print uses it up, so the preview must run
                ' without asking for another.
                Klicken(Formulare.FrmTermin.DruckansichtToolStripMenuItem)
            End Sub)
        Assert.StartsWith("%!PS", File.ReadAllText(Path.Combine(Ordner, "jahr.ps")))
        Assert.Equal("Vorschau: Adressenliste, 2 Seiten", Meldungen.Last())
    End Sub
End Class
