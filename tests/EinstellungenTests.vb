''' <summary>Einstellungen: user data and logo, lists, automatic display, sharing, FTP password.</summary>
Public Class EinstellungenTests

    Private Shared Sub MitEintrag()
        Nutzer("update benutzer set name = 'Tester', erste_liste = 'privat'")
        Daten("insert into Daten (name, intervall, listenindex) values ('Abel', '0', 1)")
    End Sub

    Private Shared ReadOnly Property Einst As FrmEinstellungen
        Get
            Return Formulare.FrmEinstellungen
        End Get
    End Property

    <Fact>
    Public Sub Nutzerdaten_und_Logo_speichern_und_löschen()
        Starten(AddressOf MitEintrag)
        Dim Logo = Path.Combine(Ordner, "C:\Bilder\logo.png")
        Using b As New Bitmap(40, 20)
            b.Save(Logo, Imaging.ImageFormat.Png)
        End Using
        Dateien.Enqueue(Logo)
        Auf(Sub()
                Klicken(Deck.cmdNutzer)
                Einst.tbName.Text = "Anna" : Einst.tbOrt.Text = "Bonn"
                Klicken(Einst.cmdLogosuch)
                Assert.NotNull(Einst.PbLogo.Image)
                Klicken(Einst.cmdNutzok)
                Assert.Equal("Benutzeränderung gespeichert", Meldungen.Last())
            End Sub)
        Assert.Equal({"Anna", "Bonn", "privat", Pfad & "logo.png"}, Nutzer("select name, ort, erste_liste, logo from benutzer").Single())
        Auf(Sub() Klicken(Einst.CMDLogoLösch))
        Assert.Equal("", Nutzer("select logo from benutzer").Single()(0))
    End Sub

    <Fact>
    Public Sub Liste_anlegen_mit_ihren_Regeln_und_mit_Einträgen_löschen()
        Starten(AddressOf MitEintrag)
        Auf(Sub()
                Klicken(Deck.cmdListen)
                Klicken(Einst.cmdNeuList)
                Einst.tblistNam.Text = New String("x"c, 26)
                Klicken(Einst.cmdListverwOK)
                Assert.Equal("Der Listenname darf maximal 25 Zeichen enthalten!", Meldungen.Last())
                Einst.tblistNam.Text = "privat"
                Klicken(Einst.cmdListverwOK)
                Assert.Equal("Listenname schon vorhanden!", Meldungen.Last())
                Einst.tblistNam.Text = "Verein"
                Klicken(Einst.cmdListverwOK)
                Assert.Contains("Verein", Deck.CBListen.Items.Cast(Of Object).Select(Function(o) o.ToString()))
            End Sub)
        Assert.Single(Daten("select * from Listverz where name = 'Verein' and listenindex = 12 and termin = 'Adr'"))
        Daten("insert into Daten (name, intervall, listenindex) values ('Mitglied', '0', 12)")
        Auf(Sub()
                Dim z = Einst.Dgv1.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString() = "Verein").Index
                Einst.Dgv1.CurrentCell = Einst.Dgv1.Rows(z).Cells(0)
                Einst.Dgv1_CellClick(Einst.Dgv1, Nothing)
                Klicken(Einst.cmdLöschList)
                Assert.DoesNotContain("Verein", Deck.CBListen.Items.Cast(Of Object).Select(Function(o) o.ToString()))
            End Sub)
        Assert.Empty(Daten("select * from Listverz where name = 'Verein'"))
        Assert.Empty(Daten("select * from Daten where listenindex = 12"))
    End Sub

    <Fact>
    Public Sub Automatische_Anzeige_erst_einfügen_dann_ändern_mit_Aktualisierungssuche()
        Starten(AddressOf MitEintrag)
        Auf(Sub()
                Klicken(Deck.cmdAutom)
                Assert.True(Einst.optAus.Checked)
                Einst.CheckBox1.Checked = True : Einst.UPDSek.Value = 30
                Einst.optVerwaltung.Checked = True : Einst.chkganzJahr.Checked = True : Einst.optEin.Checked = True
                Klicken(Einst.cmdautomOK)
            End Sub)
        Assert.Equal({"1", "30", "Termine", "1", "1"}, Nutzer("select autotermin, timer, lstart, ganzjahr, updatesuche from gebwerte").Single())
        Auf(Sub()
                Einst.Close()
                Klicken(Deck.cmdAutom)
                Assert.True(Einst.optEin.Checked)
                Einst.UPDSek.Value = 45
                Klicken(Einst.cmdautomOK)
            End Sub)
        Assert.Equal({"45", "1"}, Nutzer("select timer, updatesuche from gebwerte").Single())
    End Sub

    <Fact>
    Public Sub Datenbank_teilen_mit_Namensregeln_und_wieder_aus()
        Starten(AddressOf MitEintrag)
        Auf(Sub()
                Klicken(Deck.cmdPartner)
                Einst.ChkDBteilen.Checked = True
                Einst.TbDBNam.Text = "ab"
                Klicken(Einst.CmdDBteilen)
                Assert.Equal("Datenbankname muss mehr als 2 Zeichen haben!", Meldungen.Last())
                Einst.TbDBNam.Text = "neunzeich"
                Klicken(Einst.CmdDBteilen)
                Assert.Equal("Datenbankname darf höchstens 8 Zeichen haben!", Meldungen.Last())
                Einst.TbDBNam.Text = "partner"
                Klicken(Einst.CmdDBteilen)
            End Sub)
        Assert.Equal({"1", "partner"}, Nutzer("select dbteilen, dbname from benutzer").Single())
        Assert.True(File.Exists(Pfad & "Daten\partner.mdb"))
        Auf(Sub()
                Klicken(Deck.cmdPartner)
                Einst.ChkDBteilen.Checked = False
                Klicken(Einst.CmdDBteilen)
            End Sub)
        Assert.Equal("0", Nutzer("select dbteilen from benutzer").Single()(0))
    End Sub

    <Fact>
    Public Sub FTP_Einstellungen_bleiben_hinter_dem_Kennwort()
        Starten(AddressOf MitEintrag)
        Eingaben.Enqueue("falsch")
        Auf(Sub()
                Klicken(Deck.cmdNutzer)
                Einst.Tabcontrol1.SelectTab(5)
                Klicken(Einst.cmdFTPänd)
                Assert.Equal("Kennwort falsch!", Meldungen.Last())
                Assert.False(Einst.GBUpdate.Enabled)
                Klicken(Einst.cmdFTPänd)
                Assert.Equal("Kein Kennwort!", Meldungen.Last())
            End Sub)
    End Sub
End Class
