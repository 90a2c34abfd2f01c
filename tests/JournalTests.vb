''' <summary>FrmJournal: printed and exported address lists, and the contact list for phones.</summary>
Public Class JournalTests

    ''' <summary>
    ''' Two list-1 entries, Abel with a birthday and interval "Geb" and Zorn without one, plus Gast
    ''' in list 3 with no phone number.
    ''' </summary>
    Private Shared Sub MitListen()
        Nutzer("update benutzer set name = 'Tester', erste_liste = 'privat'")
        Daten("insert into Daten (name, str, ort, tel1, geb, intervall, listenindex) values ('Abel', 'Weg 1', 'Köln', '0221', '17.03.1985', 'Geb', 1), ('Zorn', 'Gasse 2', 'Ulm', '0731', '', '0', 1), ('Gast', 'Platz 3', 'Jena', '', '', '0', 3)")
    End Sub

    Private Shared Sub HandyFtp(ByVal Port As Integer)
        For Each Name As String In {"ftphlserver", "ftphlnutzer", "ftphlordner", "ftphlkw"}
            ' Adds the four FTP columns to the user table. It then points the server at the
            ' loopback address on the given port, with a folder web/ that is created under
            ' FtpOrdner.
            Nutzer("alter table benutzer add column " & Name & " text")
        Next
        Nutzer("update benutzer set ftphlserver = @0, ftphlordner = 'web/', ftphlnutzer = 'adr', ftphlkw = 'geheim'", "ftp://127.0.0.1:" & Port & "/")
        Directory.CreateDirectory(Path.Combine(FtpOrdner, "web"))
    End Sub

    Private Shared ReadOnly Property Journal As FrmJournal
        Get
            Return Formulare.FrmJournal
        End Get
    End Property

    Private Shared Function Spalte(ByVal n As Integer) As String()
        ' Reads column n of every row, with empty cells as "".
        Return Journal.Dgv1.Rows.Cast(Of DataGridViewRow).Select(Function(r) If(r.Cells(n).Value, "").ToString()).ToArray()
    End Function

    Private Shared Sub Zelle_klicken(ByVal Zeile As Integer)
        ' Calls the grid's protected OnCellClick for column 0 of the row, raising its CellClick
        ' handlers as a click in the mark column would.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Journal.Dgv1, {New DataGridViewCellEventArgs(0, Zeile)})
    End Sub

    <Fact>
    Public Sub Journal_dieser_Liste_und_aller_Listen()
        Starten(AddressOf MitListen)
        Auf(Sub()
                Klicken(Deck.DatenDieserListeToolStripMenuItem)
                ' This list only: Abel and Zorn, sorted.
                Assert.Equal({"Abel", "Zorn"}, Spalte(0))
                Assert.Equal("Köln", Journal.Dgv1.Rows(0).Cells("ort").Value)
                ' The heading names the list shown.
                Assert.Equal("Adressbuch - Liste 'privat'", Journal.TBÜberschrift.Text)
                Assert.Equal("2 Datensätze", Journal.LBLAnz.Text)
                ' Chosen while the journal is open, it shows the new choice.
                Klicken(Deck.DatenAusAllenListenToolStripMenuItem)
                ' Taking all lists adds Gast from list 3.
                Assert.Equal({"Abel", "Gast", "Zorn"}, Spalte(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub Druckliste_mit_gewählten_und_leeren_Spalten_gedruckt_und_exportiert()
        Starten(Sub()
                    MitListen()
                    For n = 1 To 70
                        ' Two-digit numbers keep the 70 names in numeric order when they are
                        ' sorted as text.
                        Daten("insert into Daten (name, ort, intervall, listenindex) values (@0, 'Dorf', '0', 1)", "Person " & n.ToString("00"))
                    Next
                End Sub)
        Dim Export = Path.Combine(Ordner, "liste.csv")
        Auf(Sub()
                Klicken(Deck.DatenDieserListeToolStripMenuItem)
                Klicken(Deck.ToolStripButtonDruck)
                Dim Wahl = Formulare.FrmDruList
                ' With item 0 unchecked, no column is checked.
                Wahl.ChkList.SetItemChecked(0, False)
                Klicken(Wahl.cmdOK)
                Assert.Equal("Keine Spalte ausgewählt!", Meldungen.Last())
                Wahl.ChkList.SetItemChecked(Wahl.ChkList.Items.IndexOf("Name"), True)
                Wahl.ChkList.SetItemChecked(Wahl.ChkList.Items.IndexOf("Ort"), True)
                Klicken(Wahl.cmdneuSpalt)
                Wahl.tbSpTitel.Text = "Notiz" : Wahl.updSpBreite.Value = 30
                ' Adds an empty user column, Notiz, with width 30.
                Klicken(Wahl.cmdSpAnfügen)
                Wahl.tbÜberschr.Text = "Meine Liste" : Wahl.chkGitter.Checked = True
                Klicken(Wahl.cmdOK)
                Assert.Equal({"Name", "Ort", "Notiz"}, Journal.Dgv1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray())
                ' 72 rows are handled: Abel, Zorn and the 70 added.
                Assert.Equal(72, Wahl.ProgressBar1.Value)
                Assert.Equal("72", Wahl.LBLbearbeitet.Text)
                Assert.True(Journal.chkGitter.Checked)
                Klicken(Journal.CMDAnsehen)
            End Sub)
        Assert.Contains(Meldungen, Function(m) m.StartsWith("Vorschau"))
        ' Gedruckt returns the text printed by the click.
        Dim Text = Gedruckt(Sub() Auf(Sub() Klicken(Journal.PBDruck)))
        Assert.Contains("Meine Liste", Text)
        Assert.Contains("Person 01", Text)
        ' 72 rows need more than one page.
        Assert.Contains("Seite 2", Text)
        ' A preview after the print shows the pages again.
        Auf(Sub() Klicken(Journal.CMDAnsehen))
        Assert.Equal("Vorschau: Meine Liste, 3 Seiten", Meldungen.Last())
        Dateien.Enqueue(Export)
        Auf(Sub()
                ' With print off and export on, the click writes the queued csv file.
                Journal.CHKDruck.Checked = False : Journal.chkExport.Checked = True
                Klicken(Journal.PBDruck)
            End Sub)
        Dim Zeilen = File.ReadAllLines(Export)
        Assert.Equal("Name;Ort;Notiz", Zeilen(0))
        ' Notiz has no data, so each line ends with an empty field after the last semicolon.
        Assert.Equal("Abel;Köln;", Zeilen(1))
        ' The header line plus 72 rows.
        Assert.Equal(73, Zeilen.Length)
    End Sub

    <Fact>
    Public Sub Handyliste_markieren_schreiben_und_hochladen()
        Starten(Sub()
                    MitListen()
                    HandyFtp(2122)
                End Sub)
        Auf(Sub()
                ' Widths of the main grid's columns, compared again after the phone list is
                ' loaded.
                Dim Breiten = Function() Deck.Dgv1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Width).ToArray()
                Dim Vorher = Breiten()
                Klicken(Deck.NeuEinlesenToolStripMenuItem)
                ' Column 0 is the mark column and the names are in column 1; the entries of all
                ' three lists are read.
                Assert.Equal({"Abel", "Gast", "Zorn"}, Spalte(1))
                ' The phone list sizes the journal's columns, not the main window's.
                Assert.Equal(Vorher, Breiten())
                ' Column 4 joins street and place with a line break.
                Assert.Equal("Weg 1" & vbCrLf & "Köln", Spalte(4)(0))
                ' A click in the mark column marks one row.
                Zelle_klicken(0)
                Assert.Equal("1", Journal.LBLAuswAnz.Text)
                ' Column X is not edited, only marked and unmarked by clicks.
                Journal.Dgv1.CurrentCell = Journal.Dgv1.Rows(0).Cells(0)
                Assert.False(Journal.Dgv1.BeginEdit(True))
                ' BTNAlle marks all three rows, and BTNKeine then marks none.
                Klicken(Journal.BTNAlle)
                Assert.Equal("3", Journal.LBLAuswAnz.Text)
                Klicken(Journal.BTNKeine)
                Assert.Equal("0 ausgewählt", Journal.LBLAusw.Text)
                ' Abel is marked again, so closing writes and uploads one entry.
                Zelle_klicken(0)
                Dim Fenster = Journal
                Fenster.Close()
                Warten(Function() Fenster.IsDisposed)
            End Sub)
        Assert.Contains("Die Kontaktliste wurde hochgeladen!", Meldungen)
        ' Handyliste holds only Abel, with birthday, phone and address.
        Assert.Equal({"Abel", "17.03.1985", "0221", "Weg 1" & vbCrLf & "Köln"}, Daten("select name, geb, tel, ort from Handyliste").Single())
        ' The uploaded page encodes ö as an HTML entity.
        Assert.Contains("K&ouml;ln", File.ReadAllText(Path.Combine(FtpOrdner, "web", "kontakte.html")))
        ' After that list the last one is edited: loaded again, marked and written the same way.
        Auf(Sub()
                Klicken(Deck.BearbeitenToolStripMenuItem1)
                ' Bearbeiten loads the last list: Abel only, already marked.
                Assert.Equal({"Abel"}, Spalte(1))
                Assert.Equal({"1 Datensätze", "1 ausgewählt"}, {Journal.LBLAnz.Text, Journal.LBLAusw.Text})
                ' With nothing marked, closing reports this and writes nothing, so the table keeps
                ' Abel.
                Klicken(Journal.BTNKeine)
                Dim Fenster = Journal
                Fenster.Close()
                Warten(Function() Fenster.IsDisposed)
            End Sub)
        Assert.StartsWith("Keine Einträge ausgewählt!", Meldungen.Last())
        Assert.Single(Daten("select * from Handyliste"))
    End Sub

    <Fact>
    Public Sub Journal_dann_letzte_Handyliste_und_gescheiterter_Upload()
        Starten(Sub()
                    MitListen()
                    HandyFtp(2999)
                End Sub)
        ' A last list holding Zorn, written before the window opens.
        Daten("insert into Handyliste (name, geb, tel, ort) values ('Zorn', '', '0731', 'Ulm')")
        Auf(Sub()
                ' A journal is opened and closed first, before the phone list.
                Klicken(Deck.DatenDieserListeToolStripMenuItem)
                Dim Fenster = Journal
                Fenster.Close()
                Warten(Function() Fenster.IsDisposed)
                Klicken(Deck.BearbeitenToolStripMenuItem1)
                Assert.Equal({"Zorn"}, Spalte(1))
                ' The rows of the last list count as chosen: closing writes them.
                Fenster = Journal
                Fenster.Close()
                Warten(Function() Fenster.IsDisposed)
            End Sub)
        ' The upload fails: there is no success message, only one about the failed connection.
        Assert.DoesNotContain("Die Kontaktliste wurde hochgeladen!", Meldungen)
        Assert.Contains(Meldungen, Function(m) m.Contains("Unable to connect") OrElse m.Contains("refused") OrElse m.Contains("Verbindung"))
        ' Without the table of the last list its reading is reported, and the database is let go.
        Daten("drop table Handyliste")
        Auf(Sub()
                Klicken(Deck.BearbeitenToolStripMenuItem1)
                Assert.EndsWith("Einlesen der Datenbank fehlgeschlagen!", Meldungen.Last())
                ' After the failure the connection is closed and the cursor is back to the
                ' default.
                Assert.Equal({ConnectionState.Closed, Cursors.Default}, {Module1.con.State, Deck.Cursor})
            End Sub)
    End Sub
End Class
