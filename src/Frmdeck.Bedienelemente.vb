Option Explicit On
Imports System.IO
Partial Public Class Frmdeck
    Inherits Form

    ''' <summary>
    ''' Clicking any data field copies its text into ClpbText; each of the following click handlers
    ''' does the same for its own field.
    ''' </summary>
    Private Sub TbName_Click(sender As Object, e As EventArgs) Handles tbName.Click
        ClpbText = tbName.Text
    End Sub

    Private Sub Tbstr_Click(sender As Object, e As EventArgs) Handles tbStr.Click
        ClpbText = tbStr.Text
    End Sub

    Private Sub Tbzusatz_Click(sender As Object, e As EventArgs) Handles tbZusatz.Click
        ClpbText = tbZusatz.Text
    End Sub

    Private Sub Tbort_Click(sender As Object, e As EventArgs) Handles tbOrt.Click
        ClpbText = tbOrt.Text
    End Sub

    Private Sub Tbtel1_Click(sender As Object, e As EventArgs) Handles tbTel1.Click
        ClpbText = tbTel1.Text
    End Sub

    Private Sub Tbtel2_Click(sender As Object, e As EventArgs) Handles tbTel2.Click
        ClpbText = tbTel2.Text
    End Sub

    Private Sub Tbtel3_Click(sender As Object, e As EventArgs) Handles tbTel3.Click
        ClpbText = tbTel3.Text
    End Sub

    Private Sub Tbfax_Click(sender As Object, e As EventArgs) Handles tbFax.Click
        ClpbText = tbFax.Text
    End Sub

    Private Sub Tbanspr_Click(sender As Object, e As EventArgs) Handles tbAnspr.Click
        ClpbText = tbAnspr.Text
    End Sub

    Private Sub Tbbank_Click(sender As Object, e As EventArgs) Handles tbBank.Click
        ClpbText = tbBank.Text
    End Sub

    Private Sub Tbblz_Click(sender As Object, e As EventArgs) Handles tbBLZ.Click
        ClpbText = tbBLZ.Text
    End Sub

    Private Sub Tbkto_Click(sender As Object, e As EventArgs) Handles tbKto.Click
        ClpbText = tbKto.Text
    End Sub

    Private Sub Tbemail_Click(sender As Object, e As EventArgs) Handles tbEmail.Click
        ClpbText = tbEmail.Text
    End Sub

    Private Sub Tbweb_Click(sender As Object, e As EventArgs) Handles tbWeb.Click
        ClpbText = tbWeb.Text
    End Sub

    Private Sub Tbgeb_Click(sender As Object, e As EventArgs) Handles tbGeb.Click
        ClpbText = tbGeb.Text
    End Sub

    Private Sub RTBSonst_click(sender As Object, e As EventArgs) Handles RTBSonst.Click
        ClpbText = RTBSonst.Text
    End Sub

    Private Sub RTBSonst_TextChanged(sender As Object, e As EventArgs) Handles RTBSonst.TextChanged
        ' Longer text is cut to its first 255 characters; the assignment raises TextChanged again,
        ' but the length is then 255 and nothing more happens.
        If RTBSonst.Text.Length > 255 Then
            MessageBox.Show("Der Text ist zu lang (max. 255 Zeichen)!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            RTBSonst.Text = RTBSonst.Text.Substring(0, 255)
        End If
    End Sub

    Private Sub TBGeb_LostFocus(sender As Object, e As EventArgs) Handles tbGeb.LostFocus

        If tbGeb.Text <> "" Then
            ' 6 or 10 characters are accepted, e.g. "01.02." without a year or "01.02.1990".
            If tbGeb.Text.Length <> 6 And tbGeb.Text.Length <> 10 Then
                MessageBox.Show("Falsches Datumsformat!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Dim ergDatum As String = tbGeb.Text
            If ergDatum.Length = 6 Then
                ' A six-character date gets a year only for the check, e.g. "01.02." becomes
                ' "01.02.2000"; the text in tbGeb is left unchanged.
                ergDatum = ergDatum + "2000"
            End If
            If IsDate(ergDatum) = False Then
                MessageBox.Show("Falsches Datumsformat!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' An invalid date puts the focus back into the box.
                tbGeb.Select()
            Else
            End If
        Else

        End If

    End Sub

    ''' <summary>
    ''' Interval, permanent and one-off appointment exclude one another; only the interval enables
    ''' the monthly and quarterly options.
    ''' </summary>
    Private Sub ChkIntervall_CheckedChanged_1(sender As Object, e As EventArgs) Handles chkIntervall.CheckedChanged
        If chkIntervall.Checked = True Then
            optMonatl.Enabled = True
            optViertelj.Enabled = True
            CHKDauertermin.Checked = False
            CHKeinmalig.Checked = False
            ' A new entry with an interval defaults to monthly.
            If neu Then
                optMonatl.Checked = True
            End If

        Else
            optMonatl.Enabled = False
            optViertelj.Enabled = False
            ' Without an interval the options are disabled and the date box can be edited.
            TBTermin.Enabled = True
        End If
    End Sub

    Private Sub CHKDauertermin_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKDauertermin.CheckedChanged
        If CHKDauertermin.Checked = True Then
            optMonatl.Enabled = False
            optViertelj.Enabled = False
            TBTermin.Enabled = True
            ' Unchecking the others fires their handlers, and of those only chkIntervall's else
            ' branch acts, disabling the options once more.
            chkIntervall.Checked = False
            CHKeinmalig.Checked = False
        End If
    End Sub

    Private Sub CHKeinmalig_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKeinmalig.CheckedChanged
        If CHKeinmalig.Checked = True Then
            optMonatl.Enabled = False
            optViertelj.Enabled = False
            TBTermin.Enabled = True
            ' Same exclusion as for the permanent appointment, seen from the one-off box.
            chkIntervall.Checked = False
            CHKDauertermin.Checked = False
        End If
    End Sub

    Private Sub CmdMehrneu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMehrneu.Click
        ' The button runs the same code as the menu entry.
        MehrereNeueDatensätzeToolStripMenuItem_Click_1(sender, e)
    End Sub

    Private Sub CmdListänd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdListänd.Click
        FrmListzuord.Show()
    End Sub

    Private Sub CmdWeb_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdWeb.Click
        ' An empty web address is reported and Frmweb is not opened.
        If tbWeb.Text.Length = 0 Then
            MessageBox.Show("keine Internetadresse angegeben!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Frmweb.Show()
        End If
    End Sub

    Private Sub EinstellungenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EinstellungenToolStripMenuItem.Click
        FrmEinstellungen.Show()
    End Sub

    Private Sub CmdNutzer_Click(sender As Object, e As EventArgs) Handles cmdNutzer.Click
        ' Each of these buttons opens the settings with a fixed tab: 0 user, 1 lists, 2 automatic,
        ' 4 partner.
        FrmEinstellungen.Show()
        FrmEinstellungen.Tabcontrol1.SelectTab(0)
    End Sub

    Private Sub CmdListen_Click(sender As Object, e As EventArgs) Handles cmdListen.Click
        FrmEinstellungen.Show()
        FrmEinstellungen.Tabcontrol1.SelectTab(1)
    End Sub

    Private Sub CmdAutom_Click(sender As Object, e As EventArgs) Handles cmdAutom.Click
        FrmEinstellungen.Show()
        FrmEinstellungen.Tabcontrol1.SelectTab(2)
    End Sub

    Private Sub CmdPartner_Click(sender As Object, e As EventArgs) Handles cmdPartner.Click
        FrmEinstellungen.Show()
        FrmEinstellungen.Tabcontrol1.SelectTab(4)
    End Sub

    ''' <summary>
    ''' Compares the write time of the local geb.exe with the server's timestamp and, when the
    ''' server copy is newer, downloads it, ends running geb processes and replaces the file.
    ''' </summary>
    Private Sub GebVersionsuchen()

        If File.Exists(Anwendungspfad & "geb.exe") Then
            ' The local time is taken in UTC and formatted to the minute like the server date;
            ' with no local file, a fixed early date makes any server date newer.
            Anwdatum = File.GetLastWriteTimeUtc(Anwendungspfad & "geb.exe").ToString("dd.MM.yyyy HH:mm")
        Else
            Anwdatum = "01.01.1900 10:00"
        End If

        FTP_USERID = aktFTPUpdNutzer
        FTP_PASSWORT = aktFTPUpdKW
        FTPPfad = aktFTPUpdServer & aktFTPUpdOrdner & "geb.exe"
        Zähler = 0
        Try 'Verbindung zum Ftp-server aufbauen()
            FtpReq = DirectCast(System.Net.FtpWebRequest.Create(FTPPfad), System.Net.FtpWebRequest)
            With FtpReq
                .Credentials = New System.Net.NetworkCredential(FTP_USERID, FTP_PASSWORT)
                FtpReq.Method = System.Net.WebRequestMethods.Ftp.ListDirectoryDetails

                FtpReq.KeepAlive = True
                ' The request asks for the file's timestamp, which the response returns in
                ' LastModified.
                .Method = System.Net.WebRequestMethods.Ftp.GetDateTimestamp
            End With
            FtpResp = DirectCast(FtpReq.GetResponse, System.Net.FtpWebResponse)
            ' Formatted the same way as Anwdatum, so equal strings mean the same minute.
            Serverdatum = FtpResp.LastModified.ToString("dd.MM.yyyy HH:mm")
            FtpResp.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Aktualisierung der automatischen Anzeige fehlgeschlagen! Möglicherweise ist keine gültige FTP-Verbindung angelegt (Einstellungen/Nutzer).")
            If FtpReq IsNot Nothing Then FtpReq.Abort()
            ' If the server cannot be reached, nothing is downloaded or replaced.
            Exit Sub
        End Try

        ' Dates that differ are parsed back, and only a later server date leads to a download.
        If Anwdatum <> Serverdatum Then

            Dim DTAnw As DateTime = CDate(Anwdatum)
            Dim DTServ As DateTime = CDate(Serverdatum)
            If DTServ > DTAnw Then
                Fehler = False
                Try
                    Dim myWebClient As New System.Net.WebClient
                    myWebClient.Credentials = New System.Net.NetworkCredential(aktFTPUpdNutzer, aktFTPUpdKW)

                    ' The download goes to a separate file first, so geb.exe stays in place until
                    ' the download has succeeded.
                    File.WriteAllBytes(Anwendungspfad & "geb.$xe", myWebClient.DownloadData(FTPPfad))

                    myWebClient.Dispose()
                    FtpReq.Abort()
                Catch ex As Exception
                    MessageBox.Show(ex.Message & Environment.NewLine & "Aktualisierung der automatischen Anzeige fehlgeschlagen!")
                    FtpReq.Abort()
                    Fehler = True
                End Try

                If Fehler = False Then
                    Dim Processes As System.Diagnostics.Process()
                    ' All running geb processes are ended and waited for, so that the exe can be
                    ' deleted and replaced.
                    Processes = System.Diagnostics.Process.GetProcessesByName("geb")

                    For Each proc As System.Diagnostics.Process In Processes
                        proc.Kill()
                        proc.WaitForExit()
                    Next

                    If File.Exists(Anwendungspfad & "geb.exe") Then
                        File.Delete(Anwendungspfad & "geb.exe")
                    End If

                    ' The new file is copied into place with overwrite and the temporary copy is
                    ' then removed.
                    File.Copy(Anwendungspfad & "geb.$xe", Anwendungspfad & "geb.exe", True)
                    File.Delete(Anwendungspfad & "geb.$xe")
                    MessageBox.Show("Die neueste Version der automatischen Anzeige wurde erfolgreich installiert!", "Aktualisierung", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If

        End If

    End Sub

    Private Sub Frmdeck_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing  'programm beenden

        ' A new starter waiting in Temp is installed on closing: desktop shortcuts in both
        ' spellings and Start.exe are removed, and AdrStart.exe is copied into the program folder.
        If File.Exists(Anwendungspfad & "Temp\AdrStart.exe") Then 'Update starten
            If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & "zendedor-Adressbuch.lnk") Then
                File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & "zendedor-Adressbuch.lnk")
            End If
            If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & "zendedor-adressbuch.lnk") Then
                File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & "zendedor-adressbuch.lnk")
            End If
            If File.Exists(Anwendungspfad & "Start.exe") Then
                File.Delete(Anwendungspfad & "Start.exe")
            End If
            File.Copy(Anwendungspfad & "Temp\AdrStart.exe", Anwendungspfad & "AdrStart.exe", True)
            ' The temporary copy is deleted one second after copying.
            Threading.Thread.Sleep(1000)
            File.Delete(Anwendungspfad & "Temp\AdrStart.exe")
        End If

        ' A shared partner database outside development mode takes the first branch; any other
        ' setup takes the second.
        If Entwicklungsmodus = False And nutzDBteilen = "1" Then
            ' Any other month is a change, also from December to January.
            If ArbeitsMonat <> CInt(Format(Now, "MM")) Then 'ArchivDB aktualisieren
                ' The answer is kept in the form's DialogResult and checked again below.
                DialogResult = MessageBox.Show("Monatswechsel! Die Adressdatenbank wird in '" & Anwendungspfad & "Daten\arblist.mdb' gesichert.", "Monatswechsel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            End If

            ' Only a Yes to that question copies, not one that another question left in DialogResult.
            If ArbeitsMonat <> CInt(Format(Now, "MM")) AndAlso DialogResult = Windows.Forms.DialogResult.Yes Then
                ' The database file named in nutzDBName is copied over Daten\adrlist.mdb.
                File.Copy(Anwendungspfad & "Daten\" & nutzDBName, Anwendungspfad & "Daten\adrlist.mdb", True)
                con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & NutzDB
                cmd.Connection = con
                con.Open()
                Try
                    ' The month is stored as two-digit text, e.g. "03", in every row of benutzer.
                    cmd.CommandText = "update benutzer set arbmonat = '" & Format(Now, "MM") & "'"
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show(ex.Message & Environment.NewLine & "Eintrag des neuen Arbeitsmonats fehlgeschlagen!")
                End Try
                con.Close()
            End If
        Else
            If ArbeitsMonat <> CInt(Format(Now, "MM")) Then 'ArchivDB aktualisieren
                DialogResult = MessageBox.Show("Monatswechsel! Die Adressdatenbank wird in '" & Anwendungspfad & "Daten\arblist.mdb' gesichert.", "Monatswechsel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ' A No leaves the stored month unchanged, so the question comes again at the next
                ' closing.
                If DialogResult = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                ' The current address database is copied over Daten\arblist.mdb.
                File.Copy(DatenDB, Anwendungspfad & "Daten\arblist.mdb", True)
                con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & NutzDB
                cmd.Connection = con
                con.Open()
                Try
                    cmd.CommandText = "update benutzer set arbmonat = '" & Format(Now, "MM") & "'"
                    cmd.ExecuteNonQuery()
                    con.Close()
                Catch ex As Exception
                    MessageBox.Show(ex.Message & Environment.NewLine & "Eintrag des neuen Arbeitsmonats fehlgeschlagen!")
                    con.Close()
                End Try

            End If
        End If

    End Sub

    Private Sub ToolStripButtonDruck_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDruck.Click
        ' The print list then shows only the current list, not all lists.
        alle = False
        FrmDruList.Show()
    End Sub

    Private Sub TBTermin_TextChanged(sender As Object, e As EventArgs) Handles TBTermin.TextChanged
        If neueListe = False Then
            ' Only a day that the end-day box can show is taken over.
            Dim Tag As Integer
            ' The first two characters are read as the day, e.g. "15.03." gives 15; "5.3." fails
            ' to parse and leaves UPDBis unchanged.
            If TBTermin.Text.Length > 1 AndAlso Integer.TryParse(TBTermin.Text.Substring(0, 2), Tag) AndAlso Tag >= UPDBis.Minimum AndAlso Tag <= UPDBis.Maximum Then
                UPDBis.Value = Tag
            End If
        End If
    End Sub

    Private Sub ProgramminfoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProgramminfoToolStripMenuItem.Click
        FrmAbout.Show()
    End Sub

    Private Sub DatenbankindoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatenbankindoToolStripMenuItem.Click
        If File.Exists(DatenDB) Then
            LastWriteDate = File.GetLastWriteTime(DatenDB)
        End If
        If nutzDBteilen = "1" And Entwicklungsmodus = False Then
            MessageBox.Show("Partnerdatenbank '" & DatenDB & "'." & Environment.NewLine & Environment.NewLine & "Letzte Bearbeitung: " & LastWriteDate.ToString("dd.MM.yyyy   HH:mm"))
        End If
        If Entwicklungsmodus = False And nutzDBteilen = "0" Then
            MessageBox.Show("Standarddatenbank '" & DatenDB & "'. " & Environment.NewLine & Environment.NewLine & "Letzte Bearbeitung: " & LastWriteDate.ToString("dd.MM.yyyy   HH:mm"))
        End If
        If Entwicklungsmodus Then
            MessageBox.Show("Entwicklungsmodus! Standarddatenbank '" & Anwendungspfad & "Daten\adrlist.mdb'." & Environment.NewLine & Environment.NewLine & "Letzte Bearbeitung: " & LastWriteDate.ToString("dd.MM.yyyy   HH:mm"))
        End If

    End Sub

    Private Sub TermineAusGoogleKalenderEinlesenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TermineAusGoogleKalenderEinlesenToolStripMenuItem.Click
        FRMGoogleKalender.Show()
    End Sub

    Private Sub TBUhrz_TextChanged(sender As Object, e As EventArgs) Handles tbuhrz.TextChanged
        ' The caret stays where it was, so the digits typed after a dot follow the colon.
        Dim Stelle As Integer = tbuhrz.SelectionStart
        ' A dot becomes a colon, e.g. "14.30" becomes "14:30"; setting Text fires the event again,
        ' but the second pass finds no dot.
        tbuhrz.Text = tbuhrz.Text.Replace(".", ":")
        tbuhrz.SelectionStart = Stelle
    End Sub

    Private Sub TimerOK_Tick(sender As Object, e As EventArgs) Handles TimerOK.Tick
        ' The save button gets its normal image back and the timer stops, so it runs only once for
        ' each start.
        cmdspeich.Image = PbSpeich.Image
        TimerOK.Stop()
    End Sub

    Private Sub ChkAuto_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAuto.CheckedChanged
        If ChkAuto.Checked Then
            ' ChkAuto and CHKab50 exclude each other; checking one unchecks the other.
            CHKab50.Checked = False
        End If
    End Sub

    Private Sub CHKab50_CheckedChanged(sender As Object, e As EventArgs) Handles CHKab50.CheckedChanged
        If CHKab50.Checked Then
            ChkAuto.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Sets up FrmJournal's grid for phone lists with five columns (mark, name, birthday, phone,
    ''' address) and disables its print and export controls.
    ''' </summary>
    Private Sub JournalFürHandylistenVorbereiten()

        FrmJournal.TBÜberschrift.Text = "Daten für die Handy - Webliste"
        FrmJournal.Dgv1.Rows.Clear()
        FrmJournal.Dgv1.Columns.Clear()
        ' Only column 1 is given a name; the rest are addressed by index.
        FrmJournal.Dgv1.Columns.Add("", "")
        FrmJournal.Dgv1.Columns.Add("", "")
        FrmJournal.Dgv1.Columns.Add("", "")
        FrmJournal.Dgv1.Columns.Add("", "")
        FrmJournal.Dgv1.Columns.Add("", "")
        FrmJournal.Dgv1.ColumnHeadersVisible = True
        ' Column X stays narrow, and the data columns start at 200 px before they are fitted to
        ' their contents.
        FrmJournal.Dgv1.Columns(0).Width = 40
        FrmJournal.Dgv1.Columns(1).Width = 200
        FrmJournal.Dgv1.Columns(2).Width = 200
        FrmJournal.Dgv1.Columns(3).Width = 200
        FrmJournal.Dgv1.Columns(4).Width = 200
        FrmJournal.Dgv1.Columns(0).HeaderText = "X"
        ' Column X is marked and unmarked by clicks only.
        FrmJournal.Dgv1.Columns(0).ReadOnly = True
        FrmJournal.Dgv1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        FrmJournal.Dgv1.Columns(1).HeaderText = "Name"
        FrmJournal.Dgv1.Columns(1).Name = "Name"
        FrmJournal.Dgv1.Columns(2).HeaderText = "Geburtstag"
        FrmJournal.Dgv1.Columns(3).HeaderText = "Telefon"
        FrmJournal.Dgv1.Columns(4).HeaderText = "Adresse"

        ' The phone list is only edited and written, so layout and print controls are disabled and
        ' export is unchecked.
        FrmJournal.UPDRandoben.Enabled = False
        FrmJournal.UPDRandlinks.Enabled = False
        FrmJournal.chkGitter.Enabled = False
        FrmJournal.chkExport.Checked = False
        FrmJournal.chkExport.Enabled = False
        FrmJournal.CMDAnsehen.Enabled = False
        FrmJournal.PBDruck.Visible = False
        FrmJournal.CHKDruck.Visible = False
        FrmJournal.opthoch.Enabled = False
        FrmJournal.optquer.Enabled = False
        FrmJournal.Label2.Enabled = False
        FrmJournal.Label3.Enabled = False
        FrmJournal.Label4.Enabled = False
        FrmJournal.Label5.Enabled = False
        FrmJournal.Label6.Enabled = False
        FrmJournal.Label7.Enabled = False
        FrmJournal.Label8.Enabled = False
        FrmJournal.updzeilhöh.Enabled = False
        FrmJournal.updSize.Enabled = False

    End Sub

    Private Sub NeuEinlesenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuEinlesenToolStripMenuItem.Click
        'Handyliste aus allen vorhandenen Datenbanken zusammenstellen

        DialogResult = MessageBox.Show("Es werden aus allen im Adressbuch verfügbaren Datenbanken Geburtstags- und Adresslisten gelesen." & vbCrLf & "Die Daten können bearbeitet werden." & vbCrLf & "Je nach Größe der Datenbank kann der Vorgang einige Sekunden dauern. Weitermachen?", "Handyliste", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        ' Only Yes continues, since the dialog offers only Yes or No.
        If DialogResult = Windows.Forms.DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        ' These flags keep FrmJournal's Load from reading an address list and make the X column
        ' and the question on closing active.
        AdrListeErstellen = False
        HandyListeErstellen = True
        HandyListeSchreiben = False

        JournalFürHandylistenVorbereiten()

        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
        cmd.Connection = con
        con.Open()
        ' Only entries whose intervall is '0' or 'Geb' are read.
        cmd.CommandText = "select * from Daten where intervall = '0' or intervall = 'Geb'"
        reader = cmd.ExecuteReader()

        Try
            While reader.Read()
                Dim str As String = ""
                Dim ort As String = ""
                Dim tel1 As String = ""
                ' A stored "0" in street, town or phone counts as no value.
                If reader.Item("str").ToString <> "0" Then
                    str = reader.Item("str").ToString
                End If
                If reader.Item("ort").ToString <> "0" Then
                    ort = reader.Item("ort").ToString
                End If
                If reader.Item("tel1").ToString <> "0" Then
                    tel1 = reader.Item("tel1").ToString
                End If
                ' New rows start unmarked; street and town share the address cell on two lines.
                FrmJournal.Dgv1.Rows.Add("", reader.Item("name").ToString, reader.Item("geb").ToString, tel1, str & vbCrLf & ort)
                For s As Integer = 1 To 4
                    ' Columns 1 to 4 are fitted to their contents; column X keeps its width of 40.
                    FrmJournal.Dgv1.AutoResizeColumn(s)
                Next

            End While
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Einlesen der Datenbank fehlgeschlagen!")
        End Try

        ' The reader and connection are closed after the loop, whether or not reading failed.
        reader.Close()
        con.Close()
        ' Rows are sorted by name, because the query has no order.
        FrmJournal.Dgv1.Sort(FrmJournal.Dgv1.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        If FrmJournal.Dgv1.Rows.Count > 0 Then
            FrmJournal.LBLAnz.Text = FrmJournal.Dgv1.Rows.Count & " Datensätze"
            FrmJournal.BTNAlle.Enabled = True
            ' No row is marked yet, so only "Alle" is enabled.
            FrmJournal.BTNKeine.Enabled = False
            Dim Zelle As DataGridViewCell
            For Zeile As Integer = 0 To FrmJournal.Dgv1.Rows.Count - 1
                Zelle = FrmJournal.Dgv1.Rows(Zeile).Cells(0)
                ' Centers the X in each row and gives the mark cell a white background.
                Zelle.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Zelle.Style.BackColor = Color.White
            Next
        Else
            FrmJournal.LBLAnz.Text = "0 Datensätze"
            FrmJournal.LBLAusw.Text = "0 ausgewählt"
            FrmJournal.BTNKeine.Enabled = False
            FrmJournal.BTNAlle.Enabled = False
        End If

        FrmJournal.Show()
        FrmJournal.BringToFront()
        LBLHinweis.Visible = False
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub BearbeitenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BearbeitenToolStripMenuItem1.Click
        'Handyliste bearbeiten
        Me.Cursor = Cursors.WaitCursor
        ' The grid is rebuilt, then filled with the entries of the last written phone list.
        JournalFürHandylistenVorbereiten()

        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
        cmd.Connection = con
        con.Open()
        cmd.CommandText = "select * from Handyliste"
        Try
            reader = cmd.ExecuteReader()
            While reader.Read()

                ' Stored rows come back marked, with their saved address text in the last column.
                FrmJournal.Dgv1.Rows.Add("X", reader.Item("name").ToString, reader.Item("geb").ToString, reader.Item("tel").ToString, reader.Item("ort").ToString)
                For s As Integer = 1 To 4
                    FrmJournal.Dgv1.AutoResizeColumn(s)
                Next
            End While
            FrmJournal.Dgv1.Sort(FrmJournal.Dgv1.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Einlesen der Datenbank fehlgeschlagen!")
        End Try
        reader.Close()
        con.Close()
        ' The rows of the last list count as chosen, so that its edits are written.
        FrmJournal.LBLAnz.Text = FrmJournal.Dgv1.Rows.Count & " Datensätze"
        ' The count of chosen rows is shown before FrmJournal_Auswahl recounts the marks.
        FrmJournal.LBLAuswAnz.Text = CStr(FrmJournal.Dgv1.Rows.Count)
        ' Set here so that clicks in column X and the question on closing are active for the
        ' loaded list.
        HandyListeErstellen = True
        ' Recounts the marks and sets the selection labels and both buttons from them.
        FrmJournal.FrmJournal_Auswahl()
        FrmJournal.Show()
        FrmJournal.BringToFront()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub GewähltenDatensatzDruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GewähltenDatensatzDruckenToolStripMenuItem.Click
        ' The dialog offers only the whole document, with printing to a file allowed.
        PrintDialog1.AllowCurrentPage = False
        PrintDialog1.AllowPrintToFile = True
        PrintDialog1.AllowSelection = False
        PrintDialog1.AllowSomePages = False

        If (PrintDialog1.ShowDialog() = DialogResult.OK) Then
            ' The printer chosen in the dialog is passed to the document before Drucken is called.
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            Drucken(PrintDocument1)
        End If

    End Sub

End Class
