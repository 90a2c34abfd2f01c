Imports System.IO

Public Class FRMGoogleKalender
    Dim GoogleGesText As String
    Dim FileDat As String
    ' The calendar file is saved as basic.ics in the Downloads folder of the user who runs the program.
    ReadOnly Kalenderdatei As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads", "basic.ics")
    Private Sub FRMGoogleKalender_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If File.Exists(Kalenderdatei) Then
            Dim dat As Date
            dat = FileDateTime(Kalenderdatei)
            FileDat = Format(dat, "dd.MM.yyyy  HH:mm")
            LBLLtztDownload.Text = "letzter Download: " & FileDat
            LBLVorhanden.Text = "Die Kalenderdatei ist vorhanden."
        Else
            LBLLtztDownload.Text = "letzter Download:"
            LBLVorhanden.Text = "Keine Kalenderdatei vorhanden!"
        End If
        'Konto vorhanden?
        If Not nutzGoogleKto = "" Then
            GBGoogle.Text = nutzGoogleKto
            GBGoogle.Enabled = True
            GBGoogle.Select()
            TBGoogleAdr.Text = nutzGoogleAdr
        Else
            GBGoogle.Text = "kein Google-Konto gespeichert!"
            TBGoogleAdr.Text = ""
            'ohne Google-Konto kein Zugriff möglich
            For Each cnt As Control In Controls
                cnt.Enabled = False
            Next
        End If
    End Sub

    Private Sub CMDKalHolen_Click(sender As Object, e As EventArgs) Handles CMDKalHolen.Click
        ' CMDOK reads only the user's Downloads folder, so the file must be saved there as basic.ics.
        WebBrowser1.Navigate(nutzGoogleAdr)

    End Sub

    Private Sub CMDOK_Click(sender As Object, e As EventArgs) Handles CMDOK.Click
        CMDOK.Enabled = False
        ' Never re-enabled here; the form closes at the end of a successful run.
        Dim datumindex, geno, z, gleichindex As Integer
        Dim TerminOffen As Boolean
        Dim anz As Integer
        Dim sch As String
        ' Each array has 1001 slots indexed by anz, so at most 1001 counted events fit.
        Dim Bezeichnung(1000), zgebtag(1000), Uhrzeit(1000), endetag(1000) As String
        Dim zgebjahr(1000), spl(), datum, zeit As String
        Dim geb(1000) As Boolean
        Dim SchutzDatum(1000) As Boolean
        Dim spl2() As String
        Dim schutztag, schutzmonat, schutzjahr As String
        Dim listenindex As String
        Dim ende As Integer
        'lesen
        GoogleGesText = File.ReadAllText(Kalenderdatei)
        ProgressBar1.Minimum = 0
        ' The 12-character margin keeps Substring(geno, 12) inside the text, and the same bound
        ' as the loop keeps Value = geno within Maximum.
        ProgressBar1.Maximum = GoogleGesText.Length - 12
        ProgressBar1.Value = 0

        LBLMeldung.Text = "Google-Kalenderdatei einlesen ..."
        LBLMeldung.Refresh()
        For geno = 0 To GoogleGesText.Length - 12
            If GoogleGesText.Substring(geno, 12) = "BEGIN:VEVENT" Then
                datumindex = geno
                TerminOffen = True
            End If

            If TerminOffen And GoogleGesText.Substring(geno, 10) = "END:VEVENT" Then
                ende = geno + 10 'bis Ende eintragen
                Dim lae As Integer
                lae = ende - datumindex 'Eintrag entnehmen
                sch = GoogleGesText.Substring(datumindex, lae)
                'Splitten bei Zeilenumbruch
                spl = sch.Split(vbLf)
                endetag(anz) = ""
                'Termindaten eintragen
                For z = 2 To spl.Length - 1
                    ' The recurrence rule stands on a line of its own, as the yearly one below.
                    If spl(z).Contains("FREQ=MONTHLY;") Then
                        zgebjahr(anz) = "monatlich"
                        ' Kept as day and month like a yearly event, so it is not skipped as past.
                        SchutzDatum(anz) = True
                        gleichindex = spl(z).LastIndexOf("=")
                        ' Takes one or two digits after the last "=": "=5" gives "05", "=15"
                        ' gives "15".
                        endetag(anz) = spl(z).Substring(gleichindex + 1, 1)
                        If IsNumeric(spl(z).Substring(gleichindex + 2, 1)) Then

                            endetag(anz) &= spl(z).Substring(gleichindex + 2, 1)
                        Else
                            endetag(anz) = "0" & endetag(anz)
                        End If
                    End If
                    If spl(z).Contains("SUMMARY") Then
                        ' The name is the title without "Geburtstag" and "SUMMARY:":
                        ' "SUMMARY:Geburtstag Muster" gives "Muster".
                        If spl(z).Contains("Geburtstag") Then
                            Bezeichnung(anz) = spl(z).Replace("Geburtstag", "")
                            Bezeichnung(anz) = Bezeichnung(anz).Replace("SUMMARY:", "").Trim
                            geb(anz) = True
                            Uhrzeit(anz) = ""
                            zgebjahr(anz) = "jährlich"
                        Else
                            'Termintitel
                            Bezeichnung(anz) = spl(z).Replace("SUMMARY:", "").Trim
                        End If
                    End If
                    'Wiederholung jährlich erkennen
                    If spl(z).Contains("FREQ=YEARLY;") Then
                        zgebjahr(anz) = "jährlich"
                        SchutzDatum(anz) = True
                    End If
                Next

                ' spl(1) is taken as the start line, so the second line of each event must carry
                ' the start date. "...:YYYYMMDD" has 8 characters and gives no time;
                ' "...:YYYYMMDDThhmmssZ" is longer than 12 and gives zeit "hhmm".
                spl2 = spl(1).Split(":")
                datum = spl2(1).Substring(0, 8)
                If spl2(1).Length > 12 Then
                    zeit = spl2(1).Substring(spl2(1).IndexOf("T") + 1, 4)
                    ' A time in UTC ("...Z") is turned into local time, its date with it.
                    If spl2(1).Trim.EndsWith("Z") Then
                        Dim Ortszeit As Date = Date.ParseExact(spl2(1).Trim, "yyyyMMdd'T'HHmmss'Z'", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AssumeUniversal)
                        datum = Format(Ortszeit, "yyyyMMdd") : zeit = Format(Ortszeit, "HHmm")
                    End If
                Else
                    zeit = ""
                End If
                schutztag = datum.Substring(6, 2)
                schutzmonat = datum.Substring(4, 2)
                schutzjahr = datum.Substring(0, 4)
                gebmonat = schutzmonat
                gebtag = schutztag
                gebjahr = schutzjahr
                'Termine aus der Vergangenheit nicht eintragen
                'Geburtstag auch mit Jahr?
                If geb(anz) Or SchutzDatum(anz) Then
                    ' Birthdays, yearly and monthly events are stored as "dd.MM." without a year and
                    ' are never skipped as past; lookups match this exact text in geb.
                    zgebtag(anz) = schutztag & "." & schutzmonat & "."
                Else
                    If gebjahr < aktJahr Then
                        GoTo zaehler
                    End If
                    zgebtag(anz) = schutztag & "." & schutzmonat & "." & schutzjahr
                    ' The time as read, or as local time above: "0830" becomes "08:30".
                    If zeit.Length = 4 Then
                        Uhrzeit(anz) = zeit.Substring(0, 2) & ":" & zeit.Substring(2, 2)
                    Else
                        Uhrzeit(anz) = ""
                    End If
                    zgebjahr(anz) = schutzjahr

                End If
                anz += 1
                TerminOffen = False
            End If
' A past appointment jumps here before anz is incremented, so its slot is reused by the next event
' and TerminOffen stays set until the next BEGIN:VEVENT moves datumindex.
zaehler:
            Me.ProgressBar1.Value = geno
            Me.ProgressBar1.Refresh()
        Next

        'Jetzt in DB vergleichen und wenn notwendig, ändern
        ProgressBar1.Maximum = anz + 10
        ProgressBar1.Value = 0
        ProgressBar1.Refresh()
        LBLMeldung.Text = "vergleiche mit Datenbank ..."
        LBLMeldung.Refresh()
        'mit Ablauf fortfahren

        'DB oeffnen
        'Pfad der Datenbank ändern kann in Einstellungen
        If File.Exists(DatenDB) Then
            con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
            cmd.Connection = con

            con.Open()
            Dim selDat As Integer

            'vergleichen jedes eingelesene Datum mit den in der DB
            For selDat = 0 To anz - 1

                ' listenindex
                listenindex = "3"
                ' Birthdays get listenindex "3", all other entries "11".
                If geb(selDat) = False Then
                    listenindex = "11"
                End If
                ' Datenbank auf Termin (Name u Datum) abfragen
                cmd.Parameters.Clear()
                cmd.CommandText = "Select * from Daten where name = ? and geb = ?"
                ' Slots of events without a SUMMARY line stay Nothing and are stored as "".
                cmd.Parameters.AddWithValue("@name", If(Bezeichnung(selDat), ""))
                cmd.Parameters.AddWithValue("@geb", zgebtag(selDat))
                ' The same cmd is reused for insert and update, so the reader is closed before
                ' each of them runs.
                reader = cmd.ExecuteReader

                ' gefunden: monat zum eingelesenen Monat setzen, Termin aktuell markieren, Schleife beenden 

                If reader.HasRows = False Then
                    ' nicht vorhanden: eintragen, wenn noch nicht vorbei (bei Geburtstag eh nicht)
                    reader.Close()
                    Try
                        cmd.Parameters.Clear()
                        ' Imported rows always get autogeb '1'.
                        cmd.CommandText = "insert into Daten" &
                                    " (name, geb, autogeb, ltztaktu, listenindex, uhrzeit, intervall, endtag)" &
                                    " values (?, ?, '1', ?, ?, ?, ?, ?)"
                        cmd.Parameters.AddWithValue("@name", If(Bezeichnung(selDat), ""))
                        cmd.Parameters.AddWithValue("@geb", zgebtag(selDat))
                        cmd.Parameters.AddWithValue("@ltztaktu", Format(Now(), "dd.MM.yyyy"))
                        cmd.Parameters.AddWithValue("@listenindex", listenindex)
                        cmd.Parameters.AddWithValue("@uhrzeit", If(Uhrzeit(selDat), ""))
                        cmd.Parameters.AddWithValue("@intervall", If(zgebjahr(selDat), ""))
                        cmd.Parameters.AddWithValue("@endtag", endetag(selDat))
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        'Datenbankeintrag fehlgeschlagen!!!
                        MessageBox.Show(ex.Message & Environment.NewLine & "Termin '(" & Bezeichnung(selDat) & ")'eintragen fehlgeschlagen!")
                        cmd.Parameters.Clear()
                        con.Close()
                        ' Aborts the remaining entries; CMDOK stays disabled and the form stays
                        ' open.
                        Exit Sub
                    End Try
                Else
                    'Daten vorhanden: vergleichen
                    While reader.Read
                        ' Only a row whose name and geb are string-equal to the read values is
                        ' compared; other returned rows are passed over.
                        If reader("name").ToString = Bezeichnung(selDat) And reader("geb").ToString = zgebtag(selDat) Then

                            'Uhrzeit, intervall, listenindex vergleichen, in ALT anzeigen
                            'wenn neu, fragen, ob ändern
                            If Not reader("listenindex").ToString = listenindex Or
                                    Not reader("uhrzeit").ToString.Replace(".", ":") = Uhrzeit(selDat) Or
                                    Not reader("intervall").ToString = zgebjahr(selDat) Or
                                    Not reader("endtag").ToString = endetag(selDat) Then

                                Dim dbind As String = reader("listenindex").ToString
                                ' Dots become colons so a stored "10.30" equals the read "10:30".
                                Dim dbuh As String = reader("uhrzeit").ToString.Replace(".", ":")
                                Dim dbint As String = reader("intervall").ToString
                                Dim dbend As String = reader("endtag").ToString
                                Dim leind As String = listenindex
                                Dim leuh As String = Uhrzeit(selDat)
                                Dim leint As String = zgebjahr(selDat)
                                Dim leend As String = endetag(selDat)

                                ' Textaufbereitung
                                If Not dbind = "" Then dbind = "Listenindex: " & dbind & " / "
                                If Not dbuh = "" Then dbuh = "Uhrzeit: " & dbuh & " / "
                                If Not dbint = "" Then dbint = "Intervall: " & dbint & "/ "

                                If Not leind = "" Then leind = "Listenindex: " & leind & " / "
                                If Not leuh = "" Then leuh = "Uhrzeit: " & leuh & " / "
                                If Not leint = "" Then leint = "Intervall: " & leint & " / "

                                ' Sets the form's own DialogResult property; on a form shown with
                                ' ShowDialog, a value other than None closes it once the handler
                                ' returns.
                                DialogResult = MessageBox.Show("In der Datenbank vorhanden: " & reader("geb").ToString & "  " & reader("name").ToString & vbCrLf &
                                                        dbind & dbuh & dbint & dbend & vbCrLf & vbCrLf & "Eingelesene Werte: '" & zgebtag(selDat) &
                                                         "'  '" & Bezeichnung(selDat) & vbCrLf & leind & leuh & leint & leend, "Termin ändern?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                If DialogResult = DialogResult.No Then reader.Close() : Exit While
                                If DialogResult = DialogResult.Yes Then
                                    'Aktualisieren: ltztaktu und listenindex
                                    reader.Close()
                                    Try
                                        cmd.Parameters.Clear()
                                        ' Keyed by name and geb, so every row with that pair gets
                                        ' the new values.
                                        cmd.CommandText = "update Daten set ltztaktu = ?, listenindex = ?, uhrzeit = ?" &
                                                       ", intervall = ?" &
                                                       ", endtag = ?" &
                                                       " where name = ? and geb = ?"
                                        cmd.Parameters.AddWithValue("@ltztaktu", Format(Now(), "dd.MM.yyyy"))
                                        cmd.Parameters.AddWithValue("@listenindex", listenindex)
                                        cmd.Parameters.AddWithValue("@uhrzeit", If(Uhrzeit(selDat), ""))
                                        cmd.Parameters.AddWithValue("@intervall", If(zgebjahr(selDat), ""))
                                        cmd.Parameters.AddWithValue("@endtag", endetag(selDat))
                                        cmd.Parameters.AddWithValue("@name", If(Bezeichnung(selDat), ""))
                                        cmd.Parameters.AddWithValue("@geb", zgebtag(selDat))

                                        cmd.ExecuteNonQuery()

                                    Catch ex As Exception
                                        'Datenbankänderung fehlgeschlagen!!!
                                        MessageBox.Show(ex.Message & Environment.NewLine & "Termin '(" & Bezeichnung(selDat) & ")'ändern fehlgeschlagen!")
                                        cmd.Parameters.Clear()
                                        con.Close()
                                        Exit Sub
                                    End Try
                                End If
                            End If
                            ' The Yes branch has already closed the reader.
                            If Not reader.IsClosed Then reader.Close()
                            Exit While
                        End If
                    End While
                    ' A row that matched only without regard to case leaves the reader open.
                    If Not reader.IsClosed Then reader.Close()
                End If
                ' Value ends at anz - 1; the two later +5 steps reach at most anz + 9, within
                ' Maximum anz + 10.
                Me.ProgressBar1.Value = selDat
                Me.ProgressBar1.Refresh()
            Next selDat
            cmd.Parameters.Clear()
            con.Close()
        Else
            'Datenbank nicht gefunden!
            MessageBox.Show("'" & DatenDB & "' nicht gefunden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' Fehler is read only after PartnerDB_aktualisieren has run.
        If Entwicklungsmodus = False And nutzDBteilen = "1" Then

            PartnerDB_aktualisieren()
            Me.ProgressBar1.Value += 5
            ProgressBar1.Refresh()
            If Fehler Then MessageBox.Show("Partnerdatenbank konnte nicht aktualisiert werden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

        'Welche Liste ?
        With Frmdeck
            ' Runs even when the database file was not found.
            .Flexeinlesen()
            .CBListen.SelectedText = Erste_Liste
            Me.ProgressBar1.Value += 5
            ProgressBar1.Refresh()
            ' Index 1 requires at least two items in CBListen.
            .CBListen.SelectedIndex = 1
        End With
        Me.Close()

    End Sub

End Class
