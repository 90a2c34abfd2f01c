''' <summary>Imports from Excel and Access, the calendar file, and moving entries between lists.</summary>
Public Class ImportTests

    ''' <summary>
    ''' Seeds a user with a calendar account and calendar address, which the calendar test reads,
    ''' and one list-1 entry, Zorn.
    ''' </summary>
    Private Shared Sub MitListePrivat()
        Nutzer("update benutzer set name = 'Tester', erste_liste = 'privat', googlekto = 'tester@example.org', googleadr = 'http://localhost/kalender'")
        Daten("insert into Daten (name, ort, geb, intervall, listenindex, ltztaktu) values ('Zorn', 'Ulm', '', '0', 1, '01.01.2026')")
    End Sub

    ''' <summary>
    ''' Read anew at each use, so each call reaches the form Formulare holds at that moment.
    ''' </summary>
    Private Shared ReadOnly Property Quelle As FrmQuelle
        Get
            Return Formulare.FrmQuelle
        End Get
    End Property

    ''' <summary>Chooses the file in the main window's import and opens the named sheet or table.</summary>
    Private Shared Sub Öffnen(ByVal Datei As String, ByVal Tabelle As String)
        ' The source file is copied into Ordner only once; later calls with the same file name
        ' reuse that copy.
        Dim Ziel = Path.Combine(Ordner, Path.GetFileName(Datei))
        If Not File.Exists(Ziel) Then File.Copy(Datei, Ziel)
        ' Queued before the menu click, as the file the import chooses.
        Dateien.Enqueue(Ziel)
        Klicken(Deck.DatenbankImportierenToolStripMenuItem)
        Quelle.lstTab.SelectedItem = Tabelle
        ' Selecting the item and then clicking the list loads that sheet or table into the grid.
        Klicken(Quelle.lstTab)
    End Sub

    ''' <summary>Maps the grid column to a field as the user does: a cell of it, then the field's box.</summary>
    Private Shared Sub Zuordnen(ByVal Spalte As Integer, ByVal Feld As CheckBox)
        ' The column of the current cell decides the mapping, and row 1 serves for any column.
        Quelle.dgv1.CurrentCell = Quelle.dgv1.Rows(1).Cells(Spalte)
        Klicken(Feld)
    End Sub

    Private Shared Function Excel(ByVal Datei As String) As String
        ' The test files sit in a Daten folder three levels above the build output directory.
        Return Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "Daten", Datei)
    End Function

    <Fact>
    Public Sub Excel_Import_in_neue_Liste_mit_ihren_Abweisungen()
        Starten(AddressOf MitListePrivat)
        Auf(Sub()
                Öffnen(Excel("adressen.xlsx"), "Kunden")
                ' The workbook offers its two sheets by name.
                Assert.Equal({"Kunden", "Lieferanten"}, Quelle.lstTab.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
                ' The cell at column 1, row 2 holds the first name.
                Assert.Equal("Abel", Quelle.dgv1.Item(1, 2).Value)
                ' The rows go into a new list, so a list name is checked later.
                Quelle.optNeu.Checked = True
                ' A box clicked while the mark column is current maps nothing and stays unchecked.
                Zuordnen(0, Quelle.chkStr)
                Assert.False(Quelle.chkStr.Checked)
                ' Column 3 is mapped to the place.
                Zuordnen(3, Quelle.chkOrt)
                Klicken(Quelle.cmdOK)
                ' Without a name mapping the import is refused.
                Assert.Equal("Namensfeld wurde nicht ausgewählt!", Meldungen.Last())
                ' Name comes from column 1, web address from column 6, and the extra field from
                ' column 8.
                Zuordnen(1, Quelle.chkName) : Zuordnen(6, Quelle.chkWeb) : Zuordnen(8, Quelle.chkSonst1)
                Klicken(Quelle.cmdOK)
                ' Mapped columns alone are not enough; rows must be marked.
                Assert.Equal("Keine Daten markiert!", Meldungen.Last())
                Quelle.updvon.Value = 3 : Quelle.updbis.Value = 6
                ' Marking rows 3 to 6 inclusive marks 4 rows.
                Klicken(Quelle.cmdVonBis)
                Assert.EndsWith(" - 4 ausgewählt", Quelle.lblAnz.Text)
                ' Three names the new list may not take: an empty one, one of 21 characters
                ' against the limit of 20, and the name of an existing list.
                For Each Name In {"", New String("l"c, 21), "privat"}
                    Quelle.tbName.Text = Name
                    Klicken(Quelle.cmdOK)
                Next
                ' The last three messages answer the three names in turn.
                Assert.Equal({"Kein Listenname eingetragen!", "Listenname ist zu lang (max. 20 Zeichen)!", "Die Liste 'privat' existiert schon!"}, Meldungen.Skip(Meldungen.Count - 3).ToArray())
                Quelle.tbName.Text = "Kunden"
                Klicken(Quelle.cmdOK)
            End Sub)
        ' Values from column 8 longer than 255 characters are cut with a warning, as Berg's value
        ' shows below.
        Assert.Contains("Die Zeichenlänge der Spalte 'Sonstiges 1' wird auf 255 gekürzt!", Meldungen)
        Assert.Equal("Adressliste erfolgreich importiert!", Meldungen.Last())
        ' The new list is offered at once, under its kind, and its name is taken.
        Auf(Sub() Assert.Contains("Kunden", Deck.CBListen.Items.Cast(Of Object).Select(Function(o) o.ToString())))
        Assert.Contains("Kunden", Listenname)
        ' The new list is an address list, termin 'Adr', and its index finds the imported rows.
        Dim Index = Daten("select listenindex from Listverz where name = 'Kunden' and termin = 'Adr'").Single()(0)
        Assert.Equal({"Abel", "Berg", "Cäsar"}, Daten("select name from Daten where listenindex = @0 order by name", Index).Select(Function(z) CStr(z(0))).ToArray())
        ' Place and web address came from the mapped columns 3 and 6.
        Assert.Equal({"Köln", "http://abel.example.org"}, Daten("select ort, web from Daten where name = 'Abel'").Single())
        Assert.Equal(255L, Daten("select length(son1) from Daten where name = 'Berg'").Single()(0))
    End Sub

    <Fact>
    Public Sub Excel_xls_und_Access_Import_in_vorhandene_Listen()
        Starten(AddressOf MitListePrivat)
        Dim Mdb = Path.Combine(Ordner, "fremd.mdb")
        ' An Access file with a Kunden table, whose text column listenindex holds 5 and 6, and a
        ' table Alt for the failure case below.
        Sql(Mdb, "create table Kunden (nr integer primary key, name text, ort text, listenindex text)")
        Sql(Mdb, "insert into Kunden (name, ort, listenindex) values ('Amsel', 'Hof', '5'), ('Drossel', 'Gera', '6'), ('Fink', 'Suhl', '5')")
        Sql(Mdb, "create table Alt (name text)")
        Auf(Sub()
                Klicken(Deck.cmdListen)
                Öffnen(Excel("adressen.xls"), "Kunden")
                Zuordnen(1, Quelle.chkName) : Zuordnen(2, Quelle.chkStr)
                ' cmdAlle marks every row of the sheet.
                Klicken(Quelle.cmdAlle)
                ' Without a list chosen the import asks for one.
                Quelle.DGVListen.CurrentCell = Nothing
                Klicken(Quelle.cmdOK)
                Assert.Equal("Keine Liste ausgewählt!", Meldungen.Last())
                ' Row 0 of the list grid is list 1, where these rows land.
                Quelle.DGVListen.CurrentCell = Quelle.DGVListen.Rows(0).Cells(0)
                Klicken(Quelle.cmdOK)
                Assert.Contains("Abel", Deck.Dgv1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value.ToString()))
                Öffnen(Mdb, "Kunden")
                ' The distinct values of the source's listenindex column are offered.
                Assert.Equal({"5", "6"}, Quelle.LstIndex.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
                ' Choosing 5 takes Amsel and Fink; Drossel, with 6, stays out.
                Quelle.LstIndex.SelectedItem = "5"
                Zuordnen(1, Quelle.chkName) : Zuordnen(2, Quelle.chkOrt)
                ' Row 1 of the list grid is list 3, as the query below shows.
                Quelle.DGVListen.CurrentCell = Quelle.DGVListen.Rows(1).Cells(0)
                Klicken(Quelle.cmdOK)
                ' A table gone since the file was chosen is reported, and the program goes on.
                Dateien.Enqueue(Mdb)
                Klicken(Deck.DatenbankImportierenToolStripMenuItem)
                ' The table is dropped after the file is chosen but before the table is read.
                Sql(Mdb, "drop table Alt")
                Quelle.lstTab.SelectedItem = "Alt"
                Klicken(Quelle.lstTab)
                Assert.EndsWith("Accesstabelle einlesen fehlgeschlagen!", Meldungen.Last())
                ' The source form is closed by hand after the failure.
                Quelle.Close()
                ' A list made in Einstellungen, open all the while, gets an index that no list has.
                Klicken(Formulare.FrmEinstellungen.cmdNeuList)
                Formulare.FrmEinstellungen.tblistNam.Text = "Verein"
                Klicken(Formulare.FrmEinstellungen.cmdListverwOK)
            End Sub)
        ' The new list from the settings form gets 12; the lists these tests use have the indexes
        ' 1, 3 and 11.
        Assert.Equal(12L, Daten("select listenindex from Listverz where name = 'Verein'").Single()(0))
        ' The header row of the sheet is imported too when all rows are marked, as the code does.
        Assert.Equal({"Abel", "Berg", "Cäsar", "Name", "Zorn"}, Daten("select name from Daten where listenindex = 1 order by name").Select(Function(z) CStr(z(0))).ToArray())
        Assert.Equal({"Amsel", "Fink"}, Daten("select name from Daten where listenindex = 3 order by name").Select(Function(z) CStr(z(0))).ToArray())
        ' The place came from the mapped column 2.
        Assert.Equal("Hof", Daten("select ort from Daten where name = 'Amsel'").Single()(0))
        File.WriteAllText(Path.Combine(Ordner, "liste.txt"), "x")
        Dateien.Enqueue(Path.Combine(Ordner, "liste.txt"))
        Auf(Sub() Klicken(Deck.DatenbankImportierenToolStripMenuItem))
        ' A file with another extension is refused, and the message names that extension.
        Assert.Equal("Falsches Datenbankformat (.txt)!", Meldungen.Last())
    End Sub

    ''' <summary>
    ''' Five events: two yearly all-day dates, one timed event in the past, one timed UTC event in
    ''' the future, and a monthly one whose rule stands on a line of its own.
    ''' </summary>
    Private Const Kalender As String =
        "BEGIN:VCALENDAR" & vbCrLf &
        "BEGIN:VEVENT" & vbCrLf & "DTSTART;VALUE=DATE:19800317" & vbCrLf & "RRULE:FREQ=YEARLY;INTERVAL=1" & vbCrLf & "SUMMARY:Geburtstag Anna" & vbCrLf & "END:VEVENT" & vbCrLf &
        "BEGIN:VEVENT" & vbCrLf & "DTSTART;VALUE=DATE:20100612" & vbCrLf & "RRULE:FREQ=YEARLY;INTERVAL=1" & vbCrLf & "SUMMARY:Hochzeitstag" & vbCrLf & "END:VEVENT" & vbCrLf &
        "BEGIN:VEVENT" & vbCrLf & "DTSTART:20200101T100000Z" & vbCrLf & "SUMMARY:Vorbei" & vbCrLf & "END:VEVENT" & vbCrLf &
        "BEGIN:VEVENT" & vbCrLf & "DTSTART:20991224T233000Z" & vbCrLf & "SUMMARY:Konzert" & vbCrLf & "END:VEVENT" & vbCrLf &
        "BEGIN:VEVENT" & vbCrLf & "DTSTART;VALUE=DATE:20200115" & vbCrLf & "RRULE:FREQ=MONTHLY;BYMONTHDAY=15" & vbCrLf & "SUMMARY:Miete" & vbCrLf & "END:VEVENT" & vbCrLf &
        "END:VCALENDAR" & vbCrLf

    <Fact>
    Public Sub Kalender_ohne_Konto_gesperrt_mit_Konto_eingelesen()
        Starten(Sub()
                    MitListePrivat()
                    Nutzer("update benutzer set googlekto = ''")
                End Sub)
        Auf(Sub()
                Klicken(Deck.TermineAusGoogleKalenderEinlesenToolStripMenuItem)
                ' With no account, the OK button stays disabled.
                Assert.False(Formulare.FRMGoogleKalender.CMDOK.Enabled)
            End Sub)
        Starten(AddressOf MitListePrivat)
        ' The file in the Downloads folder of the user who runs the program.
        Dim Datei = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads", "basic.ics")
        ' The folder is created if it is missing before the file is written.
        Directory.CreateDirectory(Path.GetDirectoryName(Datei))
        File.WriteAllText(Datei, Kalender)
        ' 23:30 UTC on 24 December is half past midnight the next day in German winter time.
        Daten("insert into Daten (name, geb, uhrzeit, intervall, listenindex, endtag) values ('Konzert', '25.12.2099', '09:00', '2099', 11, '')")
        Auf(Sub()
                Klicken(Deck.TermineAusGoogleKalenderEinlesenToolStripMenuItem)
                Dim Kal = Formulare.FRMGoogleKalender
                ' The form finds the file written above.
                Assert.Equal("Die Kalenderdatei ist vorhanden.", Kal.LBLVorhanden.Text)
                Klicken(Kal.CMDKalHolen)
                ' Fetching fills the address from the seeded user row.
                Assert.Equal("http://localhost/kalender", Kal.TBGoogleAdr.Text)
                Klicken(Kal.CMDOK)
            End Sub)
        ' The file is deleted before the checks, so a failing check leaves no file behind.
        File.Delete(Datei)
        ' The existing Konzert entry is reported by date and name.
        Assert.Contains(Meldungen, Function(m) m.StartsWith("In der Datenbank vorhanden: 25.12.2099  Konzert"))
        ' "Geburtstag Anna" goes into list 3 under the name Anna, with day and month only and
        ' interval jährlich.
        Assert.Equal({"17.03.", "jährlich", 3L}, Daten("select geb, intervall, listenindex from Daten where name = 'Anna'").Single())
        ' A yearly event without that prefix lands in list 11.
        Assert.Equal({"12.06.", "jährlich", 11L}, Daten("select geb, intervall, listenindex from Daten where name = 'Hochzeitstag'").Single())
        ' One Konzert row remains, now holding the converted time from the file.
        Assert.Equal({"00:30", "2099", 11L}, Daten("select uhrzeit, intervall, listenindex from Daten where name = 'Konzert'").Single())
        ' A monthly appointment begun years ago still runs; its rule stands on a line of its own.
        Assert.Equal({"15.01.", "monatlich", "15", 11L}, Daten("select geb, intervall, endtag, listenindex from Daten where name = 'Miete'").Single())
        ' The 2020 one-off event is past and is not imported.
        Assert.Empty(Daten("select * from Daten where name = 'Vorbei'"))
    End Sub

    <Fact>
    Public Sub Listenzugehörigkeit_verschieben_und_kopieren()
        Starten(Sub()
                    MitListePrivat()
                    ' Abel sorts before Zorn, so Abel is the current entry that cmdListänd acts
                    ' on.
                    Daten("insert into Daten (name, ort, iban, intervall, listenindex, ltztaktu) values ('Abel', 'Bonn', 'DE02120300000000202051', '0', 1, '01.01.2026')")
                End Sub)
        Auf(Sub()
                Klicken(Deck.cmdListänd)
                Dim Zuord = Formulare.FrmListzuord
                ' Copying puts Abel into Geburtstage and keeps it in privat.
                Zuord.CBList.Text = "Geburtstage" : Zuord.optKop.Checked = True
                Klicken(Zuord.cmdOK)
                ' A name that is no list takes no copy.
                Klicken(Deck.cmdListänd)
                Zuord = Formulare.FrmListzuord
                Zuord.CBList.Text = "Keine Liste" : Zuord.optKop.Checked = True
                Klicken(Zuord.cmdOK)
                ' A failed change is reported; the form stays open and is closed by hand.
                Assert.EndsWith("Eintrag ändern fehlgeschlagen!", Meldungen.Last())
                Zuord.Close()
                Klicken(Deck.cmdListänd)
                Zuord = Formulare.FrmListzuord
                ' Moving removes Abel from privat, so only Zorn remains and the mask shows Zorn.
                Zuord.CBList.Text = "Geburtstage" : Zuord.optVersch.Checked = True
                Klicken(Zuord.cmdOK)
                Assert.Equal({"Zorn"}, Deck.Dgv1.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) r.Cells(1).Value.ToString()).ToArray())
                Assert.Equal("Zorn", Deck.tbName.Text)
                Assert.EndsWith("  1 Datensätze", Deck.GB1.Text)
                ' The last row moved: the list shown is empty, its mask too.
                Klicken(Deck.cmdListänd)
                Zuord = Formulare.FrmListzuord
                Zuord.CBList.Text = "Geburtstage" : Zuord.optVersch.Checked = True
                ' Zorn, the last row, is moved as well.
                Klicken(Zuord.cmdOK)
                Assert.Equal({"", "Liste 'privat'  0 Datensätze"}, {Deck.tbName.Text, Deck.GB1.Text})
            End Sub)
        Assert.Contains("Ein Datensatz wurde von 'privat' nach 'Geburtstage' kopiert.", Meldungen)
        Assert.Equal("Ein Datensatz wurde von 'privat' nach 'Geburtstage' verschoben.", Meldungen.Last())
        ' Two Abel rows are in list 3, the copy and the moved one, and both keep the IBAN.
        Assert.Equal(2L, Daten("select count(*) from Daten where name = 'Abel' and listenindex = 3 and iban = 'DE02120300000000202051'").Single()(0))
        Assert.Empty(Daten("select * from Daten where name = 'Abel' and listenindex = 1"))
        ' The failed copy left no row without a list.
        Assert.Empty(Daten("select * from Daten where listenindex = ''"))
    End Sub
End Class
