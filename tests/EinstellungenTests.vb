''' <summary>Einstellungen: user data and logo, lists, automatic display, sharing, FTP password.</summary>
Public Class EinstellungenTests

    ''' <summary>
    ''' Gives the user a name and the first list 'privat', and adds one plain entry, Abel, in list
    ''' 1.
    ''' </summary>
    Private Shared Sub MitEintrag()
        Nutzer("update benutzer set name = 'Tester', erste_liste = 'privat'")
        Daten("insert into Daten (name, intervall, listenindex) values ('Abel', '0', 1)")
    End Sub

    ''' <summary>
    ''' The settings form as Formulare gives it at each use. The tests close it and open it again
    ''' through the main form's buttons.
    ''' </summary>
    Private Shared ReadOnly Property Einst As FrmEinstellungen
        Get
            Return Formulare.FrmEinstellungen
        End Get
    End Property

    <Fact>
    Public Sub Nutzerdaten_und_Logo_speichern_und_löschen()
        Starten(AddressOf MitEintrag)
        ' Chosen by a path as Mono's file dialog gives it.
        Dim Logo = Path.Combine(Ordner, "Bilder", "logo.png")
        Directory.CreateDirectory(Path.GetDirectoryName(Logo))
        ' A real 40 by 20 PNG, so the picture box has an image to load.
        Using b As New Bitmap(40, 20)
            b.Save(Logo, Imaging.ImageFormat.Png)
        End Using
        ' Queued twice: once for the first choice and once for choosing the same file again in the
        ' second step.
        Dateien.Enqueue(Logo) : Dateien.Enqueue(Logo)
        Auf(Sub()
                Klicken(Deck.cmdNutzer)
                Einst.tbName.Text = "Anna" : Einst.tbOrt.Text = "Bonn"
                Klicken(Einst.cmdLogosuch)
                Assert.NotNull(Einst.PbLogo.Image)
                Klicken(Einst.cmdNutzok)
                Assert.Equal("Benutzeränderung gespeichert", Meldungen.Last())
            End Sub)
        ' The logo is stored as a copy in the program folder, Pfad & "logo.png", and not under the
        ' path that was chosen.
        Assert.Equal({"Anna", "Bonn", "privat", Pfad & "logo.png"}, Nutzer("select name, ort, erste_liste, logo from benutzer").Single())
        ' The same logo again, not reused: it is copied under another name. Then it is deleted
        ' before saving, and stays deleted.
        Antworten.Enqueue(DialogResult.No)
        ' The No answer refuses reusing the existing copy, so the same image is copied again as
        ' logo1.png, as checked below.
        Auf(Sub()
                Klicken(Einst.cmdLogosuch)
                Klicken(Einst.CMDLogoLösch)
                Klicken(Einst.cmdNutzok)
            End Sub)
        Assert.True(File.Exists(Pfad & "logo1.png"))
        ' Deleting the logo before saving leaves the logo field empty.
        Assert.Equal("", Nutzer("select logo from benutzer").Single()(0))
    End Sub

    <Fact>
    Public Sub Liste_anlegen_mit_ihren_Regeln_und_mit_Einträgen_löschen()
        Starten(AddressOf MitEintrag)
        Auf(Sub()
                Klicken(Deck.cmdListen)
                Klicken(Einst.cmdNeuList)
                ' 26 characters is one more than the 25-character limit.
                Einst.tblistNam.Text = New String("x"c, 26)
                Klicken(Einst.cmdListverwOK)
                Assert.Equal("Der Listenname darf maximal 25 Zeichen enthalten!", Meldungen.Last())
                ' 'privat' already exists, set by MitEintrag.
                Einst.tblistNam.Text = "privat"
                Klicken(Einst.cmdListverwOK)
                Assert.Equal("Listenname schon vorhanden!", Meldungen.Last())
                ' A refused name must leave the cursor back at its default.
                Assert.Equal(Cursors.Default, Einst.Cursor)
                Einst.tblistNam.Text = "Verein"
                Klicken(Einst.cmdListverwOK)
                Assert.Contains("Verein", Deck.CBListen.Items.Cast(Of Object).Select(Function(o) o.ToString()))
                ' Offered at once as a target for an entry.
                Klicken(Deck.cmdListänd)
                Assert.Contains("Verein", Formulare.FrmListzuord.CBList.Items.Cast(Of Object).Select(Function(o) o.ToString()))
                Formulare.FrmListzuord.Close()
            End Sub)
        ' The new list gets listenindex 12 and type 'Adr'.
        Assert.Single(Daten("select * from Listverz where name = 'Verein' and listenindex = 12 and termin = 'Adr'"))
        ' An entry in list 12 checks that deleting the list also deletes the entries in it.
        Daten("insert into Daten (name, intervall, listenindex) values ('Mitglied', '0', 12)")
        Auf(Sub()
                Dim z = Einst.Dgv1.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString() = "Verein").Index
                Einst.Dgv1.CurrentCell = Einst.Dgv1.Rows(z).Cells(0)
                ' The click handler is called directly, with Nothing as event data, because
                ' setting CurrentCell does not raise CellClick.
                Einst.Dgv1_CellClick(Einst.Dgv1, Nothing)
                Klicken(Einst.cmdLöschList)
                Assert.DoesNotContain("Verein", Deck.CBListen.Items.Cast(Of Object).Select(Function(o) o.ToString()))
                Klicken(Deck.cmdListänd)
                Assert.DoesNotContain("Verein", Formulare.FrmListzuord.CBList.Items.Cast(Of Object).Select(Function(o) o.ToString()))
            End Sub)
        Assert.Empty(Daten("select * from Listverz where name = 'Verein'"))
        Assert.Empty(Daten("select * from Daten where listenindex = 12"))
    End Sub

    <Fact>
    Public Sub Automatische_Anzeige_erst_einfügen_dann_ändern_mit_Aktualisierungssuche()
        Starten(AddressOf MitEintrag)
        Auf(Sub()
                Klicken(Deck.cmdAutom)
                ' On a fresh database the form opens with the display switched off.
                Assert.True(Einst.optAus.Checked)
                Einst.CheckBox1.Checked = True : Einst.UPDSek.Value = 30
                Einst.optVerwaltung.Checked = True : Einst.chkganzJahr.Checked = True : Einst.optEin.Checked = True
                Klicken(Einst.cmdautomOK)
            End Sub)
        ' The saved row shows how the form maps to columns: the checkbox to autotermin 1, 30
        ' seconds to timer, the management option to lstart 'Termine', the whole-year box to
        ' ganzjahr 1, and optEin to updatesuche 1.
        Assert.Equal({"1", "30", "Termine", "1", "1"}, Nutzer("select autotermin, timer, lstart, ganzjahr, updatesuche from gebwerte").Single())
        Auf(Sub()
                ' The form is closed and opened again, so optEin being checked shows the saved row
                ' was read back.
                Einst.Close()
                Klicken(Deck.cmdAutom)
                Assert.True(Einst.optEin.Checked)
                Einst.UPDSek.Value = 45
                Klicken(Einst.cmdautomOK)
            End Sub)
        ' Still a single row, now with timer 45 and the update search still on, so the second save
        ' changed the row rather than adding one.
        Assert.Equal({"45", "1"}, Nutzer("select timer, updatesuche from gebwerte").Single())
    End Sub

    <Fact>
    Public Sub Datenbank_teilen_mit_Namensregeln_und_wieder_aus()
        Starten(Sub()
                    MitEintrag()
                    ' Port 2999 has no server, so every upload fails. The local partner.mdb gets
                    ' one extra row so the grid can show it.
                    Nutzer("update benutzer set ftpserver = 'ftp://127.0.0.1:2999/', ftpordner = 'db/'")
                    File.Copy(Pfad & "Daten\adrlist.mdb", Pfad & "Daten\partner.mdb")
                    Sql(Pfad & "Daten\partner.mdb", "insert into Daten (name, intervall, listenindex) values ('Vom Partner', '0', 1)")
                End Sub)
        Auf(Sub()
                Klicken(Deck.cmdPartner)
                Einst.ChkDBteilen.Checked = True
                ' 'ab' has 2 characters, one too few; 'neunzeich' has 9, one too many; 'partner'
                ' with 7 is accepted.
                Einst.TbDBNam.Text = "ab"
                Klicken(Einst.CmdDBteilen)
                Assert.Equal("Datenbankname muss mehr als 2 Zeichen haben!", Meldungen.Last())
                ' A refused name must not switch sharing on.
                Assert.NotEqual("1", nutzDBteilen)
                Einst.TbDBNam.Text = "neunzeich"
                Klicken(Einst.CmdDBteilen)
                Assert.Equal("Datenbankname darf höchstens 8 Zeichen haben!", Meldungen.Last())
                Einst.TbDBNam.Text = "partner"
                Klicken(Einst.CmdDBteilen)
            End Sub)
        Assert.Equal({"1", "partner"}, Nutzer("select dbteilen, dbname from benutzer").Single())
        ' Shared at once: the list comes from the shared database and what is saved goes there.
        ' With no server to take it, each new list reports the failed upload and the next can
        ' still be made.
        Auf(Sub()
                ' Right after sharing is switched on, the grid shows the row that exists only in
                ' the partner database.
                Assert.Contains("Vom Partner", Deck.Dgv1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value.ToString()))
                Klicken(Deck.cmdneu)
                Deck.tbName.Text = "Geteilt"
                Klicken(Deck.cmdspeich)
                Klicken(Deck.cmdListen)
                For Each Liste In {"Eins", "Zwei"}
                    Klicken(Einst.cmdNeuList)
                    Einst.tblistNam.Text = Liste
                    Klicken(Einst.cmdListverwOK)
                    ' Each failed upload reports its failure, and the loop then makes the next
                    ' list anyway.
                    Assert.Equal("Partnerdatenbank konnte nicht aktualisiert werden!", Meldungen.Last())
                Next
                Assert.Equal(Cursors.Default, Einst.Cursor)
            End Sub)
        Assert.Single(Sql(Pfad & "Daten\partner.mdb", "select * from Daten where name = 'Geteilt'"))
        ' Two distinct listenindex values mean the two lists got separate indexes, even though
        ' each upload failed.
        Assert.Equal(2, Sql(Pfad & "Daten\partner.mdb", "select distinct listenindex from Listverz where name in ('Eins', 'Zwei')").Count)
        Auf(Sub()
                Klicken(Deck.cmdPartner)
                Einst.ChkDBteilen.Checked = False
                Klicken(Einst.CmdDBteilen)
            End Sub)
        ' Unchecking the box and confirming sets dbteilen back to '0'.
        Assert.Equal("0", Nutzer("select dbteilen from benutzer").Single()(0))
    End Sub

    <Fact>
    Public Sub FTP_Einstellungen_bleiben_hinter_dem_Kennwort()
        Starten(AddressOf MitEintrag)
        ' Only one answer is queued: the first change attempt gets "falsch", and the second gets
        ' no input and reports that no password was given.
        Eingaben.Enqueue("falsch")
        Auf(Sub()
                Klicken(Deck.cmdNutzer)
                ' The FTP settings are on tab 5.
                Einst.Tabcontrol1.SelectTab(5)
                Klicken(Einst.cmdFTPänd)
                Assert.Equal("Kennwort falsch!", Meldungen.Last())
                ' After a wrong password the update group stays disabled.
                Assert.False(Einst.GBUpdate.Enabled)
                Klicken(Einst.cmdFTPänd)
                Assert.Equal("Kein Kennwort!", Meldungen.Last())
            End Sub)
    End Sub
End Class
