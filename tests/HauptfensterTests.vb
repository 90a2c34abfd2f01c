''' <summary>The main window's data jobs, each through the program's own forms.</summary>
Public Class HauptfensterTests

    Private Shared Sub Adresse(ByVal Name As String, Optional ByVal Ort As String = "", Optional ByVal Geb As String = "", Optional ByVal Liste As Integer = 1, Optional ByVal Intervall As String = "0", Optional ByVal Web As String = "")
        Daten("insert into Daten (name, zusatz, str, ort, tel1, tel2, tel3, fax, bank, blz, kto, ansp, email, web, son1, geb, ltztaktu, intervall, listenindex, uhrzeit, iban, endtag)
               values (@0, '', 'Weg 1', @1, '', '', '', '', '', '', '', '', '', @5, '', @2, '01.01.2026', @4, @3, '', '', '')", Name, Ort, Geb, Liste, Intervall, Web)
    End Sub

    ''' <summary>
    ''' Seeds the user row and four addresses. Zeller, Abel and Meier go into list 1 out of
    ''' alphabetical order. A leap-day birthday with interval "Geb" goes into list 3, the list the
    ''' tests open as "Geburtstage".
    ''' </summary>
    Private Shared Sub MitListePrivat()
        Nutzer("update benutzer set name = 'Tester', erste_liste = 'privat'")
        Adresse("Zeller", "Ulm") : Adresse("Abel", "Bonn") : Adresse("Meier", "Köln")
        Adresse("Geburtstagskind", "Jena", "29.02.", 3, "Geb")
    End Sub

    Private Shared Function Namen() As String()
        ' Reads column 1 of the visible grid rows in display order, so an assertion on it checks
        ' both which entries the list shows and how they are sorted.
        Return Deck.Dgv1.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) r.Cells(1).Value.ToString()).ToArray()
    End Function

    <Fact>
    Public Sub Liste_wählen_zeigt_ihre_Einträge_nach_Namen_und_ein_Eintrag_füllt_die_Felder()
        Starten(Sub()
                    MitListePrivat()
                    ' With the seeded birthday these give list 3 four entries, checked once the
                    ' Geburtstage list is chosen.
                    Adresse("Ziegler", Liste:=3) : Adresse("Özdemir", Liste:=3) : Adresse("von Bergen", Liste:=3)
                End Sub)
        Auf(Sub()
                ' Only list 1 shows at start, sorted by name whatever the insert order.
                Assert.Equal({"Abel", "Meier", "Zeller"}, Namen())
                ' The mask is filled from the first sorted row.
                Assert.Equal("Abel", Deck.tbName.Text)
                ' The click after setting the current cell loads that row into the mask: row 2 of
                ' Abel, Meier, Zeller is Zeller, hence Ulm.
                Deck.Dgv1.CurrentCell = Deck.Dgv1.Rows(2).Cells(1)
                Klicken(Deck.Dgv1)
                Assert.Equal("Ulm", Deck.tbOrt.Text)
                Deck.CBListen.SelectedItem = "Geburtstage"
                ' Sorted as Jet sorts: without regard to case, in German order.
                Assert.Equal({"Geburtstagskind", "Özdemir", "von Bergen", "Ziegler"}, Namen())
                ' The first Geburtstage entry was seeded with interval "Geb", and that interval
                ' goes with a checked ChkAuto.
                Assert.True(Deck.ChkAuto.Checked)
                ' Column 16 holds the date, and its header follows the kind of list shown; an
                ' appointment list shows "Termin" there, as a later test checks.
                Assert.Equal("Geburtstag", Deck.Dgv1.Columns(16).HeaderText)
            End Sub)
    End Sub

    <Fact>
    Public Sub Neuer_Eintrag_mehrere_und_Änderung_werden_gespeichert()
        Starten(AddressOf MitListePrivat)
        Auf(Sub()
                ' A new entry with a leap-day date is accepted. The frame title then counts 4: the
                ' three seeded list-1 entries plus this one.
                Klicken(Deck.cmdneu)
                Deck.tbName.Text = "Neumann" : Deck.tbGeb.Text = "29.02."
                Klicken(Deck.cmdspeich)
                Assert.EndsWith("  4 Datensätze", Deck.GB1.Text)
                ' With cmdMehrneu each save empties the mask for the next entry, as the check
                ' after "Erster" shows.
                Klicken(Deck.cmdMehrneu)
                Deck.tbName.Text = "Erster" : Klicken(Deck.cmdspeich)
                Assert.Equal("", Deck.tbName.Text)
                Deck.tbName.Text = "Zweiter" : Klicken(Deck.cmdspeich)
            End Sub)
        Assert.Equal("29.02.", Daten("select geb from Daten where name = 'Neumann'").Single()(0))
        ' Both entries land in list 1, the list shown.
        Assert.Equal(2L, Daten("select count(*) from Daten where name in ('Erster', 'Zweiter') and listenindex = 1").Single()(0))
        Auf(Sub()
                ' Neumann's row is found by its position among the sorted names, then clicked to
                ' load it.
                Deck.Dgv1.CurrentCell = Deck.Dgv1.Rows(Array.IndexOf(Namen(), "Neumann")).Cells(1)
                Klicken(Deck.Dgv1)
                ' Checking ChkAuto on an entry of this list stores interval "Geb", seen in grid
                ' column 19 and in the database.
                Deck.tbOrt.Text = "Berlin" : Deck.ChkAuto.Checked = True
                Klicken(Deck.cmdspeich)
                ' After saving, the mask keeps the edited values.
                Assert.Equal("Berlin", Deck.tbOrt.Text)
                Assert.True(Deck.ChkAuto.Checked)
                Assert.Equal("Geb", Deck.Dgv1.CurrentRow.Cells(19).Value)
            End Sub)
        Assert.Equal({"Berlin", "Geb"}, Daten("select ort, intervall from Daten where name = 'Neumann'").Single())
    End Sub

    <Fact>
    Public Sub Falsches_Datum_und_Anzeige_ohne_Datum_werden_abgewiesen()
        Starten(AddressOf MitListePrivat)
        Auf(Sub()
                ' cmdneu resets CHKab50, so a new entry starts with it unchecked.
                Deck.CHKab50.Checked = True
                Klicken(Deck.cmdneu)
                Assert.False(Deck.CHKab50.Checked)
                ' Month 13 is out of range, so the save is refused.
                Deck.tbName.Text = "Falsch" : Deck.tbGeb.Text = "31.13."
                Klicken(Deck.cmdspeich)
                Assert.Equal("Falsches Datumsformat!", Meldungen.Last())
                ' An empty date with ChkAuto checked is refused too, with its own message.
                Deck.tbGeb.Text = "" : Deck.ChkAuto.Checked = True
                Klicken(Deck.cmdspeich)
                Assert.Equal("Anzeige gewünscht, aber kein Datum eingegeben!", Meldungen.Last())
            End Sub)
        ' Neither refused save left a row.
        Assert.Empty(Daten("select * from Daten where name = 'Falsch'"))
    End Sub

    ''' <summary>
    ''' Enters one appointment: name, date and the time "10.30". Art then sets the controls of its
    ''' kind before the save, so those settings go into the same entry.
    ''' </summary>
    Private Shared Sub Termin(ByVal Name As String, ByVal Datum As String, ByVal Art As Action)
        Klicken(Deck.cmdneu)
        Deck.TBTerminname.Text = Name : Deck.TBTermin.Text = Datum : Deck.tbuhrz.Text = "10.30"
        Art()
        Klicken(Deck.cmdspeich)
    End Sub

    <Fact>
    Public Sub Termine_aller_Arten_bleiben_nach_Datum_sortiert_auch_nach_neuem_Einlesen()
        Starten(AddressOf MitListePrivat)
        Auf(Sub()
                ' Appointments are entered in the list of the current year.
                Deck.CBListen.SelectedItem = "Termine " & Now.Year
                ' A one-off appointment with a full date and end day 16. It is stored with the
                ' year as interval, 16 as end day and the time as 10:30.
                Termin("Zahnarzt", "15.03." & Now.Year, Sub() Deck.UPDBis.Value = 16)
                ' chkIntervall alone gives a monthly appointment, stored as "monatlich".
                Termin("Miete", "05.01.", Sub() Deck.chkIntervall.Checked = True)
                ' chkIntervall together with optViertelj gives "vierteljährlich".
                Termin("Steuer", "10.02.", Sub()
                                               Deck.chkIntervall.Checked = True
                                               Deck.optViertelj.Checked = True
                                           End Sub)
                ' A permanent appointment is stored as "jährlich".
                Termin("Heiligabend", "24.12.", Sub() Deck.CHKDauertermin.Checked = True)
                ' The expected order goes by date, not by order of entry or by name: 05.01.,
                ' 10.02., 15.03., 24.12.
                Dim Erwartet = {"Miete", "Steuer", "Zahnarzt", "Heiligabend"}
                Assert.Equal(Erwartet, Namen())
                ' Switching to another list and back reads the list anew, and the order must
                ' survive it.
                Deck.CBListen.SelectedItem = "privat"
                Deck.CBListen.SelectedItem = "Termine " & Now.Year
                Assert.Equal(Erwartet, Namen())
                Assert.Equal("Termin", Deck.Dgv1.Columns(16).HeaderText)
                ' On this list both the time box and its label must show dark text, with
                ' brightness under 0.5.
                Assert.True(Deck.tbuhrz.ForeColor.GetBrightness() < 0.5 And Deck.lblUhrz.ForeColor.GetBrightness() < 0.5)
                ' An appointment changed in the mask keeps its row, under its new name and date; a
                ' time typed with a dot goes on after the colon.
                Deck.Dgv1.CurrentCell = Deck.Dgv1.Rows(Array.IndexOf(Namen(), "Heiligabend")).Cells(1)
                Klicken(Deck.Dgv1)
                Deck.TBTerminname.Text = "Weihnachten" : Deck.TBTermin.Text = "25.12."
                Deck.tbuhrz.Text = "" : Deck.tbuhrz.SelectedText = "9." : Deck.tbuhrz.SelectedText = "15"
                Klicken(Deck.cmdspeich)
                ' Cells 1, 16 and 21 hold the name, date and time of the changed row.
                Assert.Equal({"Weihnachten", "25.12.", "9:15"}, {Deck.Dgv1.CurrentRow.Cells(1).Value, Deck.Dgv1.CurrentRow.Cells(16).Value, Deck.Dgv1.CurrentRow.Cells(21).Value})
                ' A text that starts with no day of a month leaves the end day as it is.
                Deck.TBTermin.Text = "xx.03." : Deck.TBTermin.Text = "45.03."
                ' 25 is the day of the 25.12. typed above, and neither of the following texts
                ' moves it.
                Assert.Equal(25D, Deck.UPDBis.Value)
                Deck.TBTermin.Text = ""
                Klicken(Deck.cmdspeich)
                ' An appointment without a date is refused.
                Assert.Equal("Kein Datum eingegeben!", Meldungen.Last())
            End Sub)
        ' The one-off appointment keeps the current year as interval, its end day, and the dotted
        ' time typed by Termin as 10:30.
        Assert.Equal({CObj(CStr(Now.Year)), "16", "10:30"}, Daten("select intervall, endtag, uhrzeit from Daten where name = 'Zahnarzt'").Single())
        ' Weihnachten is read here because the Heiligabend row was renamed, not added anew.
        Assert.Equal({"monatlich", "vierteljährlich", "jährlich"}, {"Miete", "Steuer", "Weihnachten"}.Select(Function(n) CStr(Daten("select intervall from Daten where name = @0", n).Single()(0))).ToArray())
    End Sub

    <Fact>
    Public Sub Jahreswahl_zeigt_die_Termine_dieses_Jahres()
        Starten(Sub()
                    MitListePrivat()
                    ' Appointments in list 11 carry their year as interval: two for next year and
                    ' one for this year.
                    Adresse("Umzug", "", "01.07." & (Now.Year + 1), 11, CStr(Now.Year + 1))
                    Adresse("Fest", "", "01.06." & (Now.Year + 1), 11, CStr(Now.Year + 1))
                    Adresse("Alt", "", "01.06." & Now.Year, 11, CStr(Now.Year))
                End Sub)
        Auf(Sub()
                Deck.CBListen.SelectedItem = "Termine " & Now.Year
                ' The list named for this year shows only this year's entry.
                Assert.Equal({"Alt"}, Namen())
                Deck.CBJahrausw.SelectedItem = Now.Year + 1
                ' Choosing next year shows its two entries by date, Fest on 01.06. before Umzug on
                ' 01.07.; the mask and the record count follow the new choice.
                Assert.Equal({"Fest", "Umzug"}, Namen())
                Assert.Equal("Fest", Deck.tbName.Text)
                Assert.EndsWith("  2 Datensätze", Deck.GB1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Löschen_eines_Eintrags_einer_Liste_und_der_ganzen_Datenbank()
        Starten(AddressOf MitListePrivat)
        Auf(Sub()
                ' Deleting removes the current entry, Abel, the first sorted row; two of the three
                ' list-1 entries remain.
                Klicken(Deck.cmdlösch)
                Assert.Equal({"Meier", "Zeller"}, Namen())
                Assert.Contains("2 Datensätze", Deck.GB1.Text)
                ' The last entry of a list: the mask is emptied; an empty list shown leaves the
                ' menu items for all lists usable once a list with entries is shown again.
                Deck.CBListen.SelectedItem = "Geburtstage"
                Klicken(Deck.cmdlösch)
                Assert.Equal({"", ""}, {Deck.tbName.Text, Deck.LBLDatIndex.Text})
                Deck.CBListen.SelectedItem = "privat"
                Assert.True(Deck.DatenAusAllenListenToolStripMenuItem.Enabled)
                ' An empty list shown after one with entries offers no entry to delete.
                Deck.CBListen.SelectedItem = "Geburtstage"
                Assert.False(Deck.cmdlösch.Enabled Or Deck.GewähltenDatensatzLöschenToolStripMenuItem.Enabled)
                ' Nor an entry of another list to save or to move: "neu" makes "speichern" usable.
                Assert.False(Deck.cmdspeich.Enabled Or Deck.ListenzugehörigkeitÄndernToolStripMenuItem.Enabled Or Deck.cmdListänd.Enabled)
                Assert.Equal("", Deck.LBLDatIndex.Text)
                Deck.CBListen.SelectedItem = "privat"
            End Sub)
        ' Both deletes reached the database.
        Assert.Empty(Daten("select * from Daten where name in ('Abel', 'Geburtstagskind')"))
        ' A list-3 row inserted straight into the database lets the list delete show that it
        ' touches only the list shown.
        Daten("insert into Daten (name, intervall, listenindex) values ('Anderswo', '0', 3)")
        Auf(Sub() Klicken(Deck.EinträgeDieserListeLöschenToolStripMenuItem))
        ' Only Meier and Zeller, the two entries left in privat, are deleted. The count then finds
        ' just the list-3 row.
        Assert.Contains("2 Datensätze aus privat gelöscht", Meldungen)
        Assert.Equal(1L, Daten("select count(*) from Daten").Single()(0))
        ' An appointment in list 11, for the Termine list shown in the next block.
        Adresse("Müller", "", "25.12.", 11, "jährlich")
        Auf(Sub()
                ' The emptied list is shown anew: a new entry is its first.
                Klicken(Deck.cmdneu)
                Deck.tbName.Text = "Neu"
                Klicken(Deck.cmdspeich)
                Assert.EndsWith("  1 Datensätze", Deck.GB1.Text)
                ' With its first entry the list offers what a list with entries offers.
                Assert.True(Deck.EinträgeDieserListeLöschenToolStripMenuItem.Enabled And Deck.DatenDieserListeToolStripMenuItem.Enabled And Deck.ListenzugehörigkeitÄndernToolStripMenuItem.Enabled And Deck.cmdListänd.Enabled)
                Deck.CBListen.SelectedItem = "Termine " & Now.Year
                ' The Termine list's mask is filled from its one entry.
                Assert.Equal("Müller", Deck.TBTerminname.Text)
                Klicken(Deck.GesamteDatenbankLöschenToolStripMenuItem)
                Assert.Empty(Namen())
                ' The mask of the empty list is empty, the appointment's too.
                Assert.Equal({"", ""}, {Deck.TBTerminname.Text, Deck.TBTermin.Text})
                Assert.False(Deck.CHKDauertermin.Checked)
            End Sub)
        ' Deleting the whole database leaves no row of any list, including the row inserted
        ' directly.
        Assert.Equal(0L, Daten("select count(*) from Daten").Single()(0))
    End Sub

    <Fact>
    Public Sub Kopieren_von_Feld_Textfeld_und_Adresse()
        Starten(AddressOf MitListePrivat)
        Auf(Sub()
                ' Clicking a field makes it the one cmdkop copies; the mask shows Abel, so the
                ' place is Bonn.
                Klicken(Deck.tbOrt)
                Klicken(Deck.cmdkop)
                Assert.Equal("Bonn", Clipboard.GetText())
                ' The menu copy takes the active control, here the street.
                Deck.ActiveControl = Deck.tbStr
                Klicken(Deck.KopierenToolStripMenuItem)
                Assert.Equal("Weg 1", Clipboard.GetText())
                ' The address copy joins name, street and place with line breaks.
                Klicken(Deck.GewählteAdresseToolStripMenuItem)
                Assert.Equal("Abel" & Environment.NewLine & "Weg 1" & Environment.NewLine & "Bonn", Clipboard.GetText())
                ' An empty field copies nothing, by either way.
                Deck.ActiveControl = Deck.tbZusatz
                Klicken(Deck.KopierenToolStripMenuItem)
                Klicken(Deck.tbZusatz)
                Klicken(Deck.cmdkop)
                ' The clipboard is expected to be empty here, not to hold the address copied
                ' before.
                Assert.Equal("", Clipboard.GetText())
            End Sub)
    End Sub

    <Fact>
    Public Sub Datensicherung_und_Rücksicherung()
        Starten(AddressOf MitListePrivat)
        ' The backup name puts today's date as day.month.year before adrlist.mdb, in the bckp
        ' folder under Pfad.
        Dim Sicherung = Pfad & "bckp\" & Format(Now, "dd.MM.yyyy") & "adrlist.mdb"
        Auf(Sub() Klicken(Deck.DatensicherungToolStripMenuItem))
        Assert.True(File.Exists(Sicherung))
        ' The delete between backup and restore lets the restore prove that it brings Abel back.
        Auf(Sub() Klicken(Deck.cmdlösch))
        Assert.Empty(Daten("select * from Daten where name = 'Abel'"))
        ' The backup is queued as the file the restore chooses.
        Dateien.Enqueue(Path.Combine(Ordner, Sicherung))
        Auf(Sub()
                Klicken(Deck.SicherungZurückspielenToolStripMenuItem)
                Assert.Contains("Abel", Namen())
            End Sub)
        ' Abel comes back exactly once, so the restore replaces the data rather than adding to it.
        Assert.Single(Daten("select * from Daten where name = 'Abel'"))
    End Sub

    <Fact>
    Public Sub Datenbankinfo_und_Monatswechsel_beim_Schließen()
        Starten(AddressOf MitListePrivat)
        ' No month change due: the Yes that deleting left copies no partner database over adrlist.mdb.
        Auf(Sub()
                ' The partner database is copied before the delete, so it still holds Abel.
                File.Copy(Pfad & "Daten\adrlist.mdb", Pfad & "Daten\partner.mdb")
                Klicken(Deck.cmdlösch)
                ' Sharing is on and the stored month equals the current one, so closing needs no
                ' month change.
                nutzDBteilen = "1" : nutzDBName = "partner.mdb" : ArbeitsMonat = CInt(Format(Now, "MM"))
                ' The window is held in a local so the wait checks this instance after Close.
                Dim Fenster = Deck
                Fenster.Close()
                Warten(Function() Fenster.IsDisposed)
            End Sub)
        ' Abel stays deleted, so the partner copy did not replace adrlist.mdb.
        Assert.Empty(Daten("select * from Daten where name = 'Abel'"))
        Assert.DoesNotContain(Meldungen, Function(m) m.StartsWith("Monatswechsel!"))
        Starten(AddressOf MitListePrivat)
        Auf(Sub()
                Klicken(Deck.DatenbankindoToolStripMenuItem)
                ' The info message names the path of the standard database.
                Assert.StartsWith("Standarddatenbank '" & Pfad & "Daten\adrlist.mdb'.", Meldungen.Last())
                File.Copy(Pfad & "Daten\adrlist.mdb", Pfad & "Daten\partner.mdb")
                ' Month 0 matches no calendar month, so a month change is due when the window
                ' closes.
                nutzDBteilen = "1" : nutzDBName = "partner.mdb" : ArbeitsMonat = 0
                Dim Fenster = Deck
                Fenster.Close()
                Warten(Function() Fenster.IsDisposed)
            End Sub)
        Assert.StartsWith("Monatswechsel!", Meldungen.Last())
        ' The stored working month is then the current month as two digits.
        Assert.Equal(Format(Now, "MM"), Nutzer("select arbmonat from benutzer").Single()(0))
        ' Without sharing, any change of month keeps a copy of the database in arblist.mdb.
        Starten(AddressOf MitListePrivat)
        Auf(Sub()
                ' Any month but the current one will do: the previous month, or 11 in January.
                ArbeitsMonat = If(Now.Month = 1, 11, Now.Month - 1)
                Dim Fenster = Deck
                Fenster.Close()
                Warten(Function() Fenster.IsDisposed)
            End Sub)
        Assert.StartsWith("Monatswechsel!", Meldungen.Last())
        ' Without sharing, the month change leaves a copy in arblist.mdb, which still holds Abel
        ' because nothing was deleted in this run.
        Assert.Single(Sql(Pfad & "Daten\arblist.mdb", "select * from Daten where name = 'Abel'"))
    End Sub

    <Fact>
    Public Sub Suchen_Homepage_und_Programminfo()
        Starten(Sub()
                    MitListePrivat()
                    ' A fourth list-1 entry with a web address; the sorted rows are Abel, Meier,
                    ' Meiers, Zeller.
                    Adresse("Meiers", "Kiel", Web:="http://localhost/meiers")
                End Sub)
        Auf(Sub()
                Klicken(Deck.cmdsuch)
                Dim Such = Formulare.FrmSuch
                ' A new text searches from the first row, also above the current one.
                Deck.Dgv1.CurrentCell = Deck.Dgv1.Rows(1).Cells(1)
                Klicken(Deck.Dgv1)
                Such.tbSuch.Text = "abel"
                Klicken(Such.cmdSuch)
                Assert.Equal("Abel", Deck.tbName.Text)
                ' Upper-case "MEI" finds Meier first. Each further click goes on from the found
                ' row to Meiers, then reports that nothing more is found.
                Such.tbSuch.Text = "MEI"
                Klicken(Such.cmdSuch)
                Assert.Equal("Meier", Deck.tbName.Text)
                Klicken(Such.cmdSuch)
                Assert.Equal("Meiers", Deck.tbName.Text)
                Klicken(Such.cmdSuch)
                Assert.Equal("'MEI' nicht gefunden!", Meldungen.Last())
                Such.tbSuch.Text = ""
                Klicken(Such.cmdSuch)
                ' An empty search text is refused.
                Assert.Equal("Kein Suchtext eingegeben!", Meldungen.Last())
                ' The web window shows the address of the current entry. After tbWeb is edited it
                ' shows the edited text, with no save in between.
                Klicken(Deck.cmdWeb)
                Assert.Equal("Homepage http://localhost/meiers", Formulare.Frmweb.Text)
                Deck.tbWeb.Text = "http://localhost/anders"
                Klicken(Deck.cmdWeb)
                Assert.Equal("Homepage http://localhost/anders", Formulare.Frmweb.Text)
                Deck.tbWeb.Text = ""
                Klicken(Deck.cmdWeb)
                ' An empty address gives a message.
                Assert.Equal("keine Internetadresse angegeben!", Meldungen.Last())
                Klicken(Deck.ProgramminfoToolStripMenuItem)
                ' The user name comes from the seeded user row, and the version line starts with
                ' today's date.
                Assert.Equal("Nutzer: Tester", Formulare.FrmAbout.lblNutzer.Text)
                Assert.StartsWith("Version: " & Format(Now, "dd.MM.yyyy"), Formulare.FrmAbout.lblVersion.Text)
            End Sub)
    End Sub
End Class
