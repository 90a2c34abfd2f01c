''' <summary>Mail, FTP (partner database, update of the automatic display), start-up shortcut and compacting.</summary>
Public Class DienstTests

    ''' <summary>
    ''' Sets up the mail settings that the send test later breaks one at a time: the SSL flag, the
    ''' password, the server and the port. It also adds one entry, Abel with an address in list 1,
    ''' whose address the mail form must fill in as recipient.
    ''' </summary>
    Private Shared Sub MitAbel()
        Nutzer("update benutzer set name = 'Tester', erste_liste = 'privat', email = 'tester@localhost', smtp = 'localhost', port = '2526', emailnutznam = 'adr', emailkw = 'geheim', ssl = '1'")
        Daten("insert into Daten (name, email, intervall, listenindex, ltztaktu) values ('Abel', 'abel@localhost', '0', 1, '01.01.2026')")
    End Sub

    ''' <summary>
    ''' Points the FTP settings at a local server on the given port. The tests pass 2122 where a
    ''' server is expected to answer and 2999 where none does, so the port alone decides whether
    ''' transfers succeed.
    ''' </summary>
    Private Shared Sub FtpEinstellen(ByVal Port As Integer)
        Nutzer("update benutzer set ftpserver = @0, ftpordner = 'db/', ftpnutznam = 'adr', ftpkw = 'geheim'", "ftp://127.0.0.1:" & Port & "/")
    End Sub

    ''' <summary>
    ''' Reads every message delivered to the "new" subfolder of the mailbox folder. Before the first
    ''' delivery that folder may not exist, and then an empty array is returned rather than letting
    ''' GetFiles throw.
    ''' </summary>
    Private Shared Function Mails() As String()
        Dim Neu = Path.Combine(Postfach, "new")
        Return If(Directory.Exists(Neu), Directory.GetFiles(Neu).Select(Function(f) File.ReadAllText(f)).ToArray(), {})
    End Function

    <Fact>
    Public Sub Email_mit_Anhang_kommt_an_ohne_Server_oder_SSL_nicht()
        Starten(AddressOf MitAbel)
        ' The attachment file must exist before its path is queued, so the arriving mail can name
        ' anhang.txt.
        Dim Anhang = Path.Combine(Ordner, "anhang.txt")
        File.WriteAllText(Anhang, "Inhalt des Anhangs")
        Dateien.Enqueue(Anhang)
        ' A fresh GUID in the subject lets Single pick exactly this message out of the mailbox,
        ' even if earlier mails lie there.
        Dim Betreff = "Gruss " & Guid.NewGuid().ToString("N")
        Auf(Sub()
                Klicken(Deck.EmailSendenToolStripMenuItem)
                Dim Mail = Formulare.FrmEmail
                Assert.Equal("abel@localhost", Mail.tbEmpf.Text)
                Mail.tbBetr.Text = Betreff : Mail.RichTextBox1.Text = "Hallo Abel"
                Klicken(Mail.cmdAndere)
                Klicken(Mail.cmdOK)
            End Sub)
        ' Only the newest message is checked, so each step below reads the outcome of its own
        ' send.
        Assert.Equal("E-Mail gesendet.", Meldungen.Last())
        Dim Angekommen = Mails().Single(Function(m) m.Contains(Betreff))
        Assert.Contains("anhang.txt", Angekommen)
        ' Each of the following sends breaks one setting while the others stay valid, so each
        ' failure is caused by that one setting.
        nutzSSL = "0"
        Auf(Sub()
                Klicken(Deck.EmailSendenToolStripMenuItem)
                Formulare.FrmEmail.tbBetr.Text = "ohne SSL"
                Klicken(Formulare.FrmEmail.cmdOK)
            End Sub)
        Assert.EndsWith("Email an 'abel@localhost' fehlgeschlagen!", Meldungen.Last())
        ' A wrong password is refused at once.
        nutzSSL = "1" : nutzKW = "falsch"
        ' The 20-second bound below only passes if the refused login ends the send at once rather
        ' than after a long timeout.
        Dim Uhr = Stopwatch.StartNew()
        Auf(Sub()
                Klicken(Deck.EmailSendenToolStripMenuItem)
                Klicken(Formulare.FrmEmail.cmdOK)
            End Sub)
        Assert.True(Uhr.Elapsed.TotalSeconds < 20)
        Assert.EndsWith("Email an 'abel@localhost' fehlgeschlagen!", Meldungen.Last())
        ' An empty server name gives a message of its own, which starts with the missing-server
        ' notice instead of ending with the recipient.
        nutzSMTP = ""
        Auf(Sub()
                Klicken(Deck.EmailSendenToolStripMenuItem)
                Klicken(Formulare.FrmEmail.cmdOK)
            End Sub)
        Assert.StartsWith("Kein SMTP - Server angegeben!", Meldungen.Last())
        ' A port that is no number fails like any other send.
        nutzSMTP = "localhost" : nutzPort = "abc"
        Auf(Sub()
                ' The form is closed first so the next menu click opens it afresh under the
                ' changed port.
                Formulare.FrmEmail.Close()
                Klicken(Deck.EmailSendenToolStripMenuItem)
                Klicken(Formulare.FrmEmail.cmdOK)
            End Sub)
        Assert.EndsWith("Email an 'abel@localhost' fehlgeschlagen!", Meldungen.Last())
        ' No failed send may deliver anything; only sends that had to fail used the subject "ohne
        ' SSL".
        Assert.DoesNotContain(Mails(), Function(m) m.Contains("ohne SSL"))
    End Sub

    <Fact>
    Public Sub Partnerdatenbank_wird_geholt_und_nach_Änderungen_hochgeladen()
        ' The server copy lies under the FTP root in db/, the folder FtpEinstellen sets, and is
        ' named after dbname with .mdb.
        Dim Server = Path.Combine(FtpOrdner, "db", "partner.mdb")
        Starten(Sub()
                    MitAbel()
                    FtpEinstellen(2122)
                    Nutzer("update benutzer set dbteilen = '1', dbname = 'partner'")
                    Directory.CreateDirectory(Path.GetDirectoryName(Server))
                    ' The server copy starts as the local database plus one row. Seeing VomServer
                    ' in the grid after start therefore shows that the downloaded file is the one
                    ' in use.
                    File.Copy(Pfad & "Daten\adrlist.mdb", Server, True)
                    Sql(Server, "insert into Daten (name, intervall, listenindex) values ('VomServer', '0', 1)")
                End Sub)
        Auf(Sub()
                ' Cells(1) holds the name, so the grid must list Abel and then VomServer.
                Assert.Equal({"Abel", "VomServer"}, Deck.Dgv1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value.ToString()).ToArray())
                Klicken(Deck.cmdneu)
                Deck.tbName.Text = "Neu im Team"
                Klicken(Deck.cmdspeich)
            End Sub)
        Assert.Contains("PartnerDB erfolgreich hochgeladen!", Meldungen)
        ' Exactly one such row in the server file shows that the save was uploaded.
        Assert.Single(Sql(Server, "select * from Daten where name = 'Neu im Team'"))
    End Sub

    <Fact>
    Public Sub Partnerdatenbank_ohne_antwortenden_Server_meldet_es()
        Starten(Sub()
                    MitAbel()
                    ' Port 2999 has no server, so the download at start fails and is reported, and
                    ' the partner.mdb copied below is used instead.
                    FtpEinstellen(2999)
                    Nutzer("update benutzer set dbteilen = '1', dbname = 'partner'")
                    File.Copy(Pfad & "Daten\adrlist.mdb", Pfad & "Daten\partner.mdb")
                End Sub)
        Assert.Contains(Meldungen, Function(m) m.EndsWith("Partnerdatenbank auf dem Server fehlt!"))
        Auf(Sub()
                Klicken(Deck.cmdneu)
                Deck.tbName.Text = "Neu"
                Klicken(Deck.cmdspeich)
                ' Saved all the same: the entry is shown, and saving again changes it.
                Assert.Equal({"Neu", Cursors.Default}, {Deck.Dgv1.CurrentRow.Cells(1).Value, Deck.Cursor})
                Klicken(Deck.cmdspeich)
            End Sub)
        ' The second save tries to upload again and fails. The check below finds the row only once
        ' in the local file, so the second save changed the entry instead of adding another.
        Assert.Equal("Partnerdatenbank konnte nicht aktualisiert werden!", Meldungen.Last())
        Assert.Single(Sql(Pfad & "Daten\partner.mdb", "select * from Daten where name = 'Neu'"))
    End Sub

    <Fact>
    Public Sub Neuere_Anzeige_vom_Server_ersetzt_die_eigene_ältere_nicht()
        ' The server offers a display file with new content. Each run gives the local copy a
        ' different write time, and that time decides whether the file is replaced.
        Dim Server = Path.Combine(FtpOrdner, "db", "geb.exe")
        Directory.CreateDirectory(Path.GetDirectoryName(Server))
        File.WriteAllText(Server, "neue Anzeige")
        Dim Vorbereiten = Sub(Lokal As Date)
                              MitAbel()
                              FtpEinstellen(2122)
                              ' With updatesuche set to '1', the start is expected to compare the
                              ' local display file with the server's.
                              Nutzer("insert into gebwerte (autotermin, updatesuche) values ('0', '1')")
                              File.WriteAllText(Pfad & "geb.exe", "alte Anzeige")
                              ' The local file's UTC write time is what the server file is
                              ' compared against; an old date makes the server copy the newer one.
                              File.SetLastWriteTimeUtc(Pfad & "geb.exe", Lokal)
                          End Sub
        ' The display program is running: it is ended before its file is replaced.
        Dim Anzeige As Process = Nothing
        Starten(Sub()
                    Vorbereiten(New Date(2020, 1, 1))
                    ' A copy of sleep named geb runs for 300 seconds. WaitForExit with a 10-second
                    ' bound only passes if the program ended that process.
                    File.Copy("/bin/sleep", Path.Combine(Ordner, "geb"))
                    Anzeige = Process.Start(Path.Combine(Ordner, "geb"), "300")
                End Sub)
        Assert.True(Anzeige.WaitForExit(10000))
        Assert.Equal("neue Anzeige", File.ReadAllText(Pfad & "geb.exe"))
        Assert.Contains("Die neueste Version der automatischen Anzeige wurde erfolgreich installiert!", Meldungen)
        ' A write time one day ahead makes the local copy the newer one, so its content must stay
        ' unchanged.
        Starten(Sub() Vorbereiten(Date.UtcNow.AddDays(1)))
        Assert.Equal("alte Anzeige", File.ReadAllText(Pfad & "geb.exe"))
        ' An FTP setting that is no address (saved from empty fields) is reported; the start goes on.
        Starten(Sub()
                    Vorbereiten(New Date(2020, 1, 1))
                    Nutzer("update benutzer set ftpserver = 'ftp:///', ftpordner = '/'")
                End Sub)
        Assert.Contains(Meldungen, Function(m) m.Contains("Aktualisierung der automatischen Anzeige fehlgeschlagen!"))
        Auf(Sub() Assert.True(Deck.Visible))
    End Sub

    <Fact>
    Public Sub Verknüpfung_der_automatischen_Anzeige_an_und_ab()
        Starten(AddressOf MitAbel)
        ' The test reads this exact file, so the name must match the link the settings create in
        ' the Startup folder.
        Dim Link = Environment.GetFolderPath(Environment.SpecialFolder.Startup) + "\geb.lnk"
        Auf(Sub()
                Klicken(Deck.cmdAutom)
                Dim Einst = Formulare.FrmEinstellungen
                Einst.CheckBox1.Checked = True : Einst.optW10.Checked = True
                Klicken(Einst.cmdautomOK)
                ' Save writes the target as a line "TargetPath=...", so the link must point at
                ' geb.exe in the program folder.
                Assert.Contains("TargetPath=" & Pfad & "geb.exe", File.ReadAllText(Link))
                Einst.CheckBox1.Checked = False
                Klicken(Einst.cmdautomOK)
            End Sub)
        Assert.False(File.Exists(Link))
        Assert.Equal("Automatische Anzeige abgeschaltet!", Meldungen.Last())
    End Sub

    <Fact>
    Public Sub Datenbank_komprimieren()
        Starten(Sub()
                    MitAbel()
                    ' 300 rows, each holding a 200-character son1 value, are added and then
                    ' deleted again. The space they took stays in the file until it is compacted.
                    For n = 1 To 300
                        Daten("insert into Daten (name, son1, intervall, listenindex) values ('Weg', @0, '0', 2)", New String("x"c, 200))
                    Next
                    Daten("delete from Daten where listenindex = 2")
                End Sub)
        ' The size after start and before compacting, for comparison below.
        Dim Vorher = New FileInfo(Pfad & "Daten\adrlist.mdb").Length
        Auf(Sub()
                Klicken(Deck.cmdNutzer)
                Dim Einst = Formulare.FrmEinstellungen
                Einst.Tabcontrol1.SelectTab(3)
                Klicken(Einst.cmdkomp)
                ' The label must report the file's actual size in bytes after compacting.
                Assert.Equal("komprimierte Größe: " & New FileInfo(Pfad & "Daten\adrlist.mdb").Length & " bytes", Einst.lblkomprimiert.Text)
            End Sub)
        Assert.True(New FileInfo(Pfad & "Daten\adrlist.mdb").Length < Vorher)
        ' Compacting must keep the remaining data, so the one Abel row is still there.
        Assert.Single(Daten("select * from Daten where name = 'Abel'"))
    End Sub
End Class
