' Shows and edits the current user's settings, which live in shared module-level variables:
' address and mail data, FTP connections, logo, default printer and first list, the automatic
' display at startup, a shared data database, and the list directory of the data database. Load
' copies those globals into the controls and reads the Listverz table into Dgv1. Each button then
' writes one group back, either to the globals and the benutzer table in NutzDB, or to Listverz
' and Daten in DatenDB. All database work reuses the shared con and cmd: a handler sets the
' connection string, opens, runs commands with positional ? parameters through
' SQLParameter_setzen, clears them and closes. List changes are mirrored into Frmdeck.CBListen and
' the Listenindex, Listenname and Terminart arrays, and Dgv1_CellClick is run after the current
' row changes so the name box, index label and delete button match it.
Imports System.IO
Imports System.ComponentModel
Public Class FrmEinstellungen
    ''' <summary>
    ''' Path of a logo copied by CmdLogosuch_Click but not yet stored; CmdnutzOK_Click moves it into
    ''' nutzLogo only while NeuLogo is set.
    ''' </summary>
    Dim üLogo As String
    ''' <summary>
    ''' Name of the list last selected through Dgv1_CellClick; the delete handler puts it into its
    ''' error message.
    ''' </summary>
    Dim CurVerwName As String
    ''' <summary>
    ''' Whether the startup link is taken to exist: set from autoTermin at load, set True after
    ''' CreateLink succeeds and False after the link is deleted. Cmdautomok_Click deletes the link
    ''' only while it is True.
    ''' </summary>
    Dim Automerker As Boolean
    ''' <summary>
    ''' Set when a logo has been picked and cleared once it is saved or deleted, so an unsaved pick
    ''' can be told apart from the stored nutzLogo.
    ''' </summary>
    Dim NeuLogo As Boolean

    Private Sub FrmEinstellungen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Places the form over Frmdeck's GB1 group box by adding the box's offset inside Frmdeck
        ' to Frmdeck's screen position.
        Me.Left = Frmdeck.Left + Frmdeck.GB1.Left
        Me.Top = Frmdeck.Top + Frmdeck.GB1.Top

        tbName.Text = nutzNam
        tbStr.Text = nutzStr
        tbOrt.Text = nutzOrt
        tbTel.Text = nutzTel
        tbFax.Text = nutzFax
        tbEmail.Text = nutzEmail
        tbSMTP.Text = nutzSMTP
        tbPort.Text = nutzPort
        tbBenutzer.Text = nutzBenutzername
        tbKW.Text = nutzKW

        tbFTPUpdNutzer.Text = aktFTPUpdNutzer
        tbFTPUpdKW.Text = aktFTPUpdKW
        tbFTPUpdServer.Text = aktFTPUpdServer
        tbFTPUpdOrdner.Text = aktFTPUpdOrdner

        TBFTPHLNutzer.Text = aktFTPHLNutzer
        TBFTPHLKW.Text = aktFTPHLKW
        TBFTPHLServer.Text = aktFTPHLServer
        TBFTPHLOrdner.Text = aktFTPHLOrdner

        ' nutzDBName is held with its ".mdb" extension, but the box shows only the base name,
        ' because CmdDBteilen_Click appends ".mdb" itself; for example "kunden.mdb" is shown as
        ' "kunden".
        If nutzDBName.Substring(nutzDBName.Length - 4, 4) = ".mdb" Then
            TbDBNam.Text = nutzDBName.Substring(0, nutzDBName.Length - 4)
        Else
            TbDBNam.Text = nutzDBName
        End If
        TBGoogleKto.Text = nutzGoogleKto
        TBGoogleAdr.Text = nutzGoogleAdr
        ' An empty nutzLogo means no logo; a path whose file is gone is warned about and cleared
        ' in memory only, and the empty value reaches the benutzer table only when CmdnutzOK_Click
        ' saves.
        If nutzLogo.Length > 0 Then
            If File.Exists(nutzLogo) Then
                If nutzLogo.Length > 0 Then
                    ' The image is loaded here only to read its size and is disposed at once; the
                    ' picture box gets its own copy below.
                    Dim img As Image = Image.FromFile(nutzLogo)
                    Dim w As Integer = img.Width
                    Dim h As Integer = img.Height
                    img.Dispose()
                    Dim faktor As Double
                    ' "/" gives a Double, so faktor keeps the exact aspect ratio. Wide or square
                    ' images get a fixed height of 70 and a scaled width: 300×100 gives faktor 3
                    ' and a 210×70 box. Tall images get a fixed width of 210 and a scaled height:
                    ' 100×200 gives faktor 0.5 and a 210×420 box.
                    faktor = w / h
                    If w >= h Then
                        PbLogo.Height = 70
                        PbLogo.Width = CInt(70 * faktor)
                    Else
                        PbLogo.Width = 210
                        PbLogo.Height = CInt(210 / faktor)
                    End If
                    With PbLogo
                        ' Image.FromFile keeps the file open for as long as the image lives, so
                        ' the shown logo file stays locked while the form shows it.
                        .Image = Image.FromFile(nutzLogo)
                        .SizeMode = PictureBoxSizeMode.Zoom
                    End With
                    ToolTip1.SetToolTip(lblLogo, nutzLogo)
                    ' Both logo buttons follow the resized picture box and sit 5 pixels to its
                    ' right.
                    cmdLogosuch.Left = PbLogo.Left + PbLogo.Width + 5
                    CMDLogoLösch.Left = PbLogo.Left + PbLogo.Width + 5
                End If
            Else
                MessageBox.Show("Die Logodatei '" & nutzLogo & "' ist nicht vorhanden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                PbLogo.Image = Nothing
                lblLogo.Text = "Kein Logo ausgewählt!"
                nutzLogo = ""
            End If
        Else
            PbLogo.Image = Nothing
            lblLogo.Text = "Kein Logo ausgewählt!"
        End If

        ' The choice of first list is offered from the names in Frmdeck's list combo. The stored
        ' Erste_Liste is preselected only on an exact match; with no match nothing is selected,
        ' and CmdnutzOK_Click then stores whatever text the list shows.
        For i = 0 To Frmdeck.CBListen.Items.Count - 1
            lsterste_Liste.Items.Add(Frmdeck.CBListen.Items(i).ToString)
        Next
        For i = 0 To lsterste_Liste.Items.Count - 1
            If lsterste_Liste.Items(i).ToString = Erste_Liste Then
                lsterste_Liste.SelectedItem = Erste_Liste
                Exit For
            End If
        Next
        ' Drucker_einlesen fills the Drucker collection that is copied into the list; the stored
        ' printer is selected by index when its name matches exactly.
        Drucker_einlesen()
        For i = 0 To Drucker.Count - 1
            lstDrucker.Items.Add(Drucker(i))
        Next
        For i = 0 To lstDrucker.Items.Count - 1
            If lstDrucker.Items(i).ToString = nutzDrucker Then
                lstDrucker.SelectedIndex = i
                Exit For
            End If
        Next
        ' An empty value and "0" both mean no SSL; any other value checks the box. CmdnutzOK_Click
        ' writes back only "1" or "0".
        If nutzSSL.Length = 0 Or nutzSSL = "0" Then
            chkSSL.Checked = False
        Else
            chkSSL.Checked = True
        End If
        If tbName.Text.Length = 0 Then neu = True Else neu = False
        ' Only "1" checks the box; any other value leaves it as the designer set it.
        If nutzDBteilen = "1" Then
            ChkDBteilen.Checked = True
        End If
        Dgv1.Columns(0).Width = 225
        Dgv1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        lblHinweis.Visible = False
        ' Reads the list directory of the data database in listenindex order, with one grid row
        ' for each list holding its name, termin kind and index.
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
        cmd.Connection = con
        cmd.CommandText = "select * from Listverz order by listenindex asc"
        Try
            con.Open()
            reader = cmd.ExecuteReader()
            ' neuListindex ends one above the highest listenindex read, or at 1 for an empty
            ' table; indexes 1, 2 and 5 give 6. CmdlistverwOK_Click uses it as the index of the
            ' next new list.
            neuListindex = 1
            While reader.Read()
                Dgv1.Rows.Add(reader("name").ToString(), reader("termin").ToString(), reader("listenindex").ToString())
                If CInt(reader("listenindex").ToString()) >= neuListindex Then
                    neuListindex = CInt(reader("listenindex").ToString()) + 1
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Closing outside the Try means the connection is also closed after a read error.
        con.Close()
        ' Selects the first row and runs the click handler by hand so the name box, index label
        ' and delete button match it.
        If Dgv1.RowCount > 0 Then
            Dgv1.CurrentCell = Dgv1.Rows(0).Cells(0)
            Dgv1_CellClick(sender, w)
        Else
            MessageBox.Show("Keine Listen eingetragen!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        neu = False
        ' autoTermin 0 disables and clears every control of the automatic display. Any other value
        ' enables them and restores the list kind, the month or year choice ("1" whole year, "2"
        ' current month) and the small-monitor flag from the globals, with optW10 always checked.
        If autoTermin = 0 Then
            CheckBox1.Checked = False
            Automerker = False
            optJed.Enabled = False
            optEins.Enabled = False
            UPDSek.Enabled = False
            Label1.Enabled = False
            Label2.Enabled = False
            gbListArt.Enabled = False
            optListe.Checked = False
            optVerwaltung.Checked = False
            optW10.Checked = False
            chkganzJahr.Checked = False
            chkaktMonat.Checked = False
            chkganzJahr.Enabled = False
            chkaktMonat.Enabled = False
            CHKkleinerMonitor.Enabled = False
        Else
            CheckBox1.Checked = True
            Automerker = True
            optJed.Enabled = True
            optEins.Enabled = True
            UPDSek.Enabled = True
            Label1.Enabled = True
            Label2.Enabled = True
            gbListArt.Enabled = True
            If LstArt = "Jahresliste" Then
                optListe.Checked = True
            End If
            If LstArt = "Termine" Then
                optVerwaltung.Checked = True
            End If
            optW10.Checked = True
            If ganzJahr = "1" Then
                chkganzJahr.Checked = True
                chkaktMonat.Checked = False
            End If
            If ganzJahr = "2" Then
                chkganzJahr.Checked = False
                chkaktMonat.Checked = True
            End If
            chkganzJahr.Enabled = True
            chkaktMonat.Enabled = True
            CHKkleinerMonitor.Enabled = True
            If klMonitor = "1" Then CHKkleinerMonitor.Checked = True Else CHKkleinerMonitor.Checked = False
        End If
        ' gebJed 0 selects optEins; any other value selects optJed. Cmdautomok_Click writes back 1
        ' or 0.
        If gebJed = 0 Then
            optJed.Checked = False
            optEins.Checked = True
        Else
            optJed.Checked = True
            optEins.Checked = False
        End If
        UPDSek.Text = CStr(Timer)
        If updatesuche = "1" Then optEin.Checked = True Else optAus.Checked = True
        ' Shows the size of the data database before compacting; Cmdkomp_Click fills in the
        ' compacted size.
        Dim fi As FileInfo = New FileInfo(DatenDB)
        lblbisher.Text = "bisherige Größe: " & fi.Length & " bytes"
        lblkomprimiert.Text = "komprimierte Größe: "
    End Sub

    ''' <summary>
    ''' OleDb parameters are matched by position, not by name, so the order of Werte must follow the
    ''' order of the ? marks in CommandText. Clearing first removes parameters left on the shared
    ''' cmd by an earlier command, and Nothing is passed as "" so every value is a string.
    ''' </summary>
    Private Sub SQLParameter_setzen(ParamArray Werte() As String)
        cmd.Parameters.Clear()
        For Each Wert As String In Werte
            cmd.Parameters.AddWithValue("?", If(Wert, ""))
        Next
    End Sub

    ''' <summary>
    ''' Copies the address, printer, mail, Google and first-list fields into the globals, then
    ''' writes all sixteen of them to the benutzer row in NutzDB.
    ''' </summary>
    Private Sub CmdnutzOK_Click(sender As Object, e As EventArgs) Handles cmdNutzok.Click
        nutzNam = tbName.Text
        nutzStr = tbStr.Text
        nutzOrt = tbOrt.Text
        nutzTel = tbTel.Text
        nutzFax = tbFax.Text
        ' With no printer selected an empty name is stored.
        If lstDrucker.SelectedItem IsNot Nothing Then
            nutzDrucker = lstDrucker.SelectedItem.ToString
        Else
            nutzDrucker = ""
        End If
        nutzEmail = tbEmail.Text
        nutzSMTP = tbSMTP.Text
        nutzBenutzername = tbBenutzer.Text
        nutzKW = tbKW.Text
        nutzPort = tbPort.Text
        nutzGoogleKto = TBGoogleKto.Text
        nutzGoogleAdr = TBGoogleAdr.Text

        Erste_Liste = lsterste_Liste.Text
        ' nutzLogo changes only when a logo was picked since the last save; otherwise the stored
        ' path is written back unchanged, or empty after a delete or a missing file at load.
        If NeuLogo Then
            nutzLogo = üLogo
            NeuLogo = False
        End If
        If chkSSL.Checked Then nutzSSL = "1" Else nutzSSL = "0"

        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & NutzDB
        cmd.Connection = con
        con.Open()

        ' neu chooses between inserting a new benutzer row and updating the row whose Index equals
        ' nutzIndex; both use the same sixteen values in the same order.
        If neu Then
            Try
                cmd.CommandText = "insert into benutzer(name, str, ort, tel,fax, erste_liste, drucker, email, emailnutznam, smtp, port, emailkw, logo, ssl, googlekto, googleadr) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
                SQLParameter_setzen(nutzNam, nutzStr, nutzOrt, nutzTel, nutzFax, Erste_Liste, nutzDrucker, nutzEmail, nutzBenutzername, nutzSMTP, nutzPort, nutzKW, nutzLogo, nutzSSL, nutzGoogleKto, nutzGoogleAdr)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                MessageBox.Show("Neuer Benutzer gespeichert!")
                neu = False
            Catch ex As Exception
                ' Parameters are cleared and the connection closed before leaving, so the next
                ' handler finds the shared objects ready. The globals were already set above and
                ' keep the new values even when the save fails.
                cmd.Parameters.Clear()
                MessageBox.Show(ex.Message)
                con.Close()
                Exit Sub
            End Try
        Else
            Try
                cmd.CommandText = "update benutzer set name = ?, str = ?, ort = ?, tel = ?, fax = ?, erste_liste = ?, drucker = ?, email = ?, emailnutznam = ?, smtp = ?, port = ?, emailkw = ?, logo = ?, ssl = ?, googlekto = ?, googleadr = ? where Index = " & nutzIndex
                SQLParameter_setzen(nutzNam, nutzStr, nutzOrt, nutzTel, nutzFax, Erste_Liste, nutzDrucker, nutzEmail, nutzBenutzername, nutzSMTP, nutzPort, nutzKW, nutzLogo, nutzSSL, nutzGoogleKto, nutzGoogleAdr)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                MessageBox.Show("Benutzeränderung gespeichert")
            Catch ex As Exception
                cmd.Parameters.Clear()
                MessageBox.Show(ex.Message)
                con.Close()
                Exit Sub
            End Try
        End If
        con.Close()
    End Sub

    ''' <summary>
    ''' Copies the chosen image into Anwendungspfad under its own file name and shows it. The path
    ''' is only a candidate until CmdnutzOK_Click stores it.
    ''' </summary>
    Private Sub CmdLogosuch_Click(sender As Object, e As EventArgs) Handles cmdLogosuch.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Take the file name after the last backslash or slash, so "C:\Bilder\logo.png" and
            ' "/home/anna/Bilder/logo.png" yield "logo.png".
            For i = OpenFileDialog1.FileName.Length - 1 To 0 Step -1
                If OpenFileDialog1.FileName.Substring(i, 1) = "\" Or OpenFileDialog1.FileName.Substring(i, 1) = "/" Then
                    row = OpenFileDialog1.FileName.Substring(i + 1, OpenFileDialog1.FileName.Length - i - 1)
                    Exit For
                End If
            Next
            ' If a file of that name is already in the application folder, Yes reuses it without
            ' copying. No copies the new image under a name with "1" put before the last four
            ' characters, so "logo.png" becomes "logo1.png", overwriting any file of that name.
            If File.Exists(Anwendungspfad & row) Then
                DialogResult = MessageBox.Show("Die Grafik '" & Anwendungspfad & row & "' existiert bereits! Soll sie verwendet werden?", "Datei vorhanden", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If DialogResult = DialogResult.No Then
                    PbLogo.Image = Nothing
                    row = row.Substring(0, row.Length - 4) & "1" & row.Substring(row.Length - 4, 4)
                    System.IO.File.Copy(OpenFileDialog1.FileName, Anwendungspfad & row, True)
                End If
            Else
                System.IO.File.Copy(OpenFileDialog1.FileName, Anwendungspfad & row, True)
            End If
            üLogo = Anwendungspfad & row
            lblLogo.Text = "Logografik: " & Environment.NewLine & üLogo

            ' Same sizing rule as at load: height 70 for wide images, width 210 for tall ones.
            Dim img As Image = Image.FromFile(üLogo)
            Dim w As Integer = img.Width
            Dim h As Integer = img.Height
            img.Dispose()
            Dim faktor As Double
            faktor = w / h
            If w >= h Then
                PbLogo.Height = 70
                PbLogo.Width = CInt(70 * faktor)
            Else
                PbLogo.Width = 210
                PbLogo.Height = CInt(210 / faktor)
            End If
            With PbLogo
                .Image = Image.FromFile(üLogo)
                .SizeMode = PictureBoxSizeMode.Zoom
            End With
            cmdLogosuch.Left = PbLogo.Left + PbLogo.Width + 5
            CMDLogoLösch.Left = PbLogo.Left + PbLogo.Width + 5
            ToolTip1.SetToolTip(PbLogo, üLogo)
            OpenFileDialog1.Dispose()
            ' Marks the pick as unsaved so the save button moves üLogo into nutzLogo.
            NeuLogo = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the current row rather than the clicked cell from the event arguments, so it can also
    ''' be called directly after code sets CurrentCell. The name box is locked, so an existing list
    ''' cannot be renamed here.
    ''' </summary>
    Public Sub Dgv1_CellClick(sender As Object, w As DataGridViewCellEventArgs) Handles Dgv1.CellClick
        CurVerwName = Dgv1.Item(0, Dgv1.CurrentRow.Index).Value.ToString
        tblistNam.Text = Dgv1.Item(0, Dgv1.CurrentRow.Index).Value.ToString
        tblistNam.Enabled = False
        lblIndex.Text = Dgv1.Item(2, Dgv1.CurrentRow.Index).Value.ToString
        ' The lists "Termine", "Geburtstage" and "privat" cannot be deleted; their delete button
        ' is disabled.
        If Dgv1.Item(0, Dgv1.CurrentRow.Index).Value.ToString = "Termine" Or Dgv1.Item(0, Dgv1.CurrentRow.Index).Value.ToString = "Geburtstage" Or Dgv1.Item(0, Dgv1.CurrentRow.Index).Value.ToString = "privat" Then
            cmdLöschList.Enabled = False
        Else
            cmdLöschList.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Prepares an empty, editable name box for a new list; the hint label stays visible until the
    ''' list is created.
    ''' </summary>
    Private Sub CmdNeulist_Click(sender As Object, e As EventArgs) Handles cmdNeuList.Click
        tblistNam.Enabled = True
        tblistNam.Text = ""
        lblIndex.Text = ""
        lblHinweis.Visible = True
        cmdautomOK.Enabled = True
        cmdListverwOK.Enabled = True
        tblistNam.Select()
    End Sub

    ''' <summary>
    ''' Creates a new address list after checking that the name is not empty, has at most 25
    ''' characters and does not already appear in the grid's name column (exact, case-sensitive
    ''' compare).
    ''' </summary>
    Private Sub CmdlistverwOK_Click(sender As Object, e As EventArgs) Handles cmdListverwOK.Click
        If tblistNam.Text.Length = 0 Then
            MessageBox.Show("Keine Adresslistenbezeichnung eingegeben!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf tblistNam.Text.Length > 25 Then
            MessageBox.Show("Der Listenname darf maximal 25 Zeichen enthalten!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tblistNam.Select()
        Else
            Me.Cursor = Cursors.WaitCursor
            For i = 0 To Dgv1.RowCount - 1
                If Dgv1.Item(0, i).Value.ToString = tblistNam.Text Then
                    MessageBox.Show("Listenname schon vorhanden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    tblistNam.Text = ""
                    tblistNam.Select()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Next
            con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
            cmd.Connection = con
            Try
                con.Open()
                ' The list gets termin kind 'Adr' and the precomputed neuListindex; only the name
                ' goes in as a parameter.
                cmd.CommandText = "insert into Listverz (name, termin, listenindex) values (?, 'Adr', '" & neuListindex & "')"
                SQLParameter_setzen(tblistNam.Text)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                ' The new list is mirrored into the grid, Frmdeck's combo and the three arrays,
                ' using its index as the array position. neuListindex is then raised so the next
                ' list gets the next number.
                Dgv1.Rows.Add(tblistNam.Text, "Adr", neuListindex)
                Frmdeck.CBListen.Items.Add(tblistNam.Text)
                Listenindex(neuListindex) = neuListindex.ToString
                Listenname(neuListindex) = tblistNam.Text
                Terminart(neuListindex) = "Adr"
                neuListindex += 1
                Dgv1.Sort(Dgv1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
                ' With a shared database outside development mode the partner database is
                ' refreshed. If that sets Fehler, the handler stops after a warning, but the list
                ' already exists in this database, the grid and the arrays.
                If Not Entwicklungsmodus And nutzDBteilen = "1" Then
                    PartnerDB_aktualisieren()
                    If Fehler Then
                        MessageBox.Show("Partnerdatenbank konnte nicht aktualisiert werden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        con.Close()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
                ' After sorting, the row whose name equals aktTab is selected again and the click
                ' handler rerun. With no match the current cell stays wherever the sort left it.
                For i = 0 To Dgv1.RowCount - 1
                    If Dgv1.Item(0, i).Value.ToString = aktTab Then
                        Dgv1.CurrentCell = Dgv1.Rows(i).Cells(0)
                        Dgv1_CellClick(sender, w)
                        Exit For
                    End If
                Next
                lblHinweis.Visible = False
                tblistNam.Enabled = False
            Catch ex As Exception
                cmd.Parameters.Clear()
                MessageBox.Show(ex.Message & Environment.NewLine & "Anlegen der neuen Adressliste fehlgeschlagen!")
                con.Close()
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
            con.Close()
            MessageBox.Show("Die neue Adressliste '" & tblistNam.Text & "' wurde angelegt!")
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected list with all its entries, after confirmation.
    ''' </summary>
    Private Sub CmdLöschlist_Click(sender As Object, e As EventArgs) Handles cmdLöschList.Click
        If Dgv1.RowCount = 0 Then Exit Sub
        DialogResult = MessageBox.Show("Wollen sie wirklich die Liste '" & Dgv1.Item(0, Dgv1.CurrentRow.Index).Value.ToString & "' mit allen Einträgen löschen?", "Adressliste löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If DialogResult = DialogResult.No Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' The index and name are read before the row is removed; Name feeds the success message
        ' below.
        Dim IndexX As Integer = CInt(Dgv1.Item(2, Dgv1.CurrentRow.Index).Value)
        Dim Name As String = Dgv1.Item(0, Dgv1.CurrentRow.Index).Value.ToString
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
        cmd.Connection = con
        Try
            con.Open()
            ' Listverz loses the list, and Daten loses every entry carrying its listenindex, so
            ' the entries go with the list.
            cmd.CommandText = "delete from Listverz where listenindex = " & IndexX
            cmd.ExecuteNonQuery()
            cmd.CommandText = "delete from Daten where listenindex = " & IndexX
            cmd.ExecuteNonQuery()
            ' Removes the first combo entry in Frmdeck whose text equals the deleted name.
            For ii = 0 To Frmdeck.CBListen.Items.Count - 1
                If Frmdeck.CBListen.Items(ii).ToString = Dgv1.Item(0, Dgv1.CurrentRow.Index).Value.ToString Then
                    Frmdeck.CBListen.Items.RemoveAt(ii)
                    Exit For
                End If
            Next
            ' Nor is it offered any longer as the target of a move or copy (FrmListzuord).
            For ii = 0 To 100
                If Listenindex(ii) = CStr(IndexX) Then Listenname(ii) = "" : Listenindex(ii) = "" : Terminart(ii) = ""
            Next
            ' After the row is removed, the grid's new current row is selected and the click
            ' handler rerun so the detail fields follow it. With no rows left the delete button is
            ' disabled.
            Dgv1.Rows.RemoveAt(Dgv1.CurrentRow.Index)
            If Dgv1.RowCount > 0 Then
                Dgv1.CurrentCell = Dgv1.Rows(Dgv1.CurrentRow.Index).Cells(0)
                Dgv1_CellClick(sender, w)
                cmdLöschList.Enabled = True
            Else
                cmdLöschList.Enabled = False
            End If
            tblistNam.Enabled = False
            ' The partner database is refreshed as on creation; a failure here only warns, and the
            ' deletion stays.
            If Not Entwicklungsmodus And nutzDBteilen = "1" Then
                PartnerDB_aktualisieren()
                If Fehler Then MessageBox.Show("Partnerdatenbank konnte nicht aktualisiert werden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            MessageBox.Show("Adressliste '" & Name & "' erfolgreich gelöscht!", "löschen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Liste '" & CurVerwName & "' konnte nicht gelöscht werden!")
        End Try
        con.Close()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Filters keys in the list name box. The length test comes before the key takes effect, so it
    ''' blocks every key once the text is already longer than 25 characters. CmdlistverwOK_Click
    ''' checks the length again on saving.
    ''' </summary>
    Private Sub TblistNam_Keydown(sender As Object, e As KeyEventArgs) Handles tblistNam.KeyDown
        If tblistNam.Text.Length > 25 Then
            e.SuppressKeyPress = True
            MessageBox.Show("Länge des Listennamens max. 25 Zeichen!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' The explicit allow list has to be tested before the range checks below, because
            ' OemMinus, Oemtilde, OemSemicolon, OemQuotes and OemOpenBrackets lie inside Multiply to
            ' OemQuotes and would otherwise be suppressed. Digits 48–57 match no branch and pass through.
            If e.KeyCode = Keys.Space Or e.KeyCode = Keys.OemMinus Or e.KeyCode = Keys.OemOpenBrackets Or e.KeyCode = Keys.Back Or e.KeyCode = Keys.ShiftKey Or e.KeyCode = Keys.Oemtilde Or e.KeyCode = Keys.OemSemicolon Or e.KeyCode = Keys.OemQuotes Or e.KeyCode = 154 Or e.KeyCode = 153 Or e.KeyCode = 142 Then
                Exit Sub
            ElseIf e.KeyCode >= Keys.A And e.KeyCode <= Keys.Z Then
                Exit Sub
            ElseIf e.KeyCode >= Keys.ControlKey And e.KeyCode <= Keys.Delete Then
                e.SuppressKeyPress = True
            ElseIf e.KeyCode >= Keys.Multiply And e.KeyCode <= Keys.OemQuotes Then
                e.SuppressKeyPress = True
            ElseIf e.KeyCode = Keys.OemPeriod Then
                e.SuppressKeyPress = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the automatic display settings into the globals, stamps autoDatum with today's date as
    ''' dd.MM.yyyy, persists them through Gebwertespeichern, then creates or removes the startup
    ''' link.
    ''' </summary>
    Private Sub Cmdautomok_Click(sender As Object, e As EventArgs) Handles cmdautomOK.Click
        If CheckBox1.Checked Then autoTermin = 1 Else autoTermin = 0
        If autoTermin = 1 Then
            ' The value of UPDSek is kept only while the automatic display is on; switching it off
            ' stores 0.
            Timer = Convert.ToInt32(UPDSek.Value)
        Else
            Timer = 0
        End If
        If optJed.Checked Then gebJed = 1 Else gebJed = 0
        ' These options are assigned only when checked, so an unchecked box leaves the earlier
        ' value in place; with neither month box checked, ganzJahr keeps its old value.
        If optW10.Checked Then OS = "10"
        If optListe.Checked Then LstArt = "Jahresliste"
        If optVerwaltung.Checked Then LstArt = "Termine"
        If chkganzJahr.Checked Then ganzJahr = "1"
        If chkaktMonat.Checked Then ganzJahr = "2"
        If CHKkleinerMonitor.Checked Then klMonitor = "1"
        autoDatum = Format(Now, "dd.MM.yyyy")
        Gebwertespeichern()
        ' In development mode, answering No stops before any link is touched, but the settings
        ' above are already saved.
        If Entwicklungsmodus Then
            DialogResult = MessageBox.Show("Enwicklungsmodus!" & Environment.NewLine & "Soll die Verknüpfung im Startup geändert werden?", "Verknüpfung ändern", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If DialogResult = DialogResult.No Then
                Exit Sub
            End If
        End If
        ' A link to geb.exe is put into the user's Startup folder only when OS is "10", and
        ' Automerker is set only if CreateLink reports success.
        If autoTermin = 1 Then
            sTargetFile = Anwendungspfad & "geb.exe"
            If OS = "10" Then
                If CreateLink(sTargetFile, System.Environment.GetFolderPath(System.Environment.SpecialFolder.Startup) + "\geb.lnk") Then
                    MessageBox.Show("Verknüpfung für die automatische Terminanzeige wurde erstellt." & Environment.NewLine & "(" & System.Environment.GetFolderPath(System.Environment.SpecialFolder.Startup) & ")", "automatische Terminanzeige", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Automerker = True
                End If
            End If
        End If
        ' Switching off deletes the link only if Automerker says one exists. A delete error is
        ' shown and Automerker is still reset.
        If autoTermin = 0 Then
            If Automerker = True Then
                If File.Exists(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Startup) + "\geb.lnk") Then
                    Try
                        File.Delete(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Startup) + "\geb.lnk")
                        MessageBox.Show("Automatische Anzeige abgeschaltet!", "Anzeige", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message & Environment.NewLine & "Link im Startordner konnte nicht gelöscht werden!")
                    End Try
                    Automerker = False
                Else
                    MessageBox.Show("Keine Verknüpfung vorhanden")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the options of the automatic display. The month and year boxes and the
    ''' small-monitor box are left alone here and follow the list-kind options.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            optJed.Enabled = True
            optEins.Enabled = True
            optW10.Enabled = True
            UPDSek.Enabled = True
            Label1.Enabled = True
            Label2.Enabled = True
            gbListArt.Enabled = True
            gbOS.Enabled = True
        Else
            optJed.Enabled = False
            optEins.Enabled = False
            optW10.Enabled = False
            UPDSek.Enabled = False
            Label1.Enabled = False
            Label2.Enabled = False
            gbListArt.Enabled = False
            gbOS.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The year list has no month or year choice, so both boxes are disabled but keep their checks.
    ''' </summary>
    Private Sub OptListe_CheckedChanged(sender As Object, e As EventArgs) Handles optListe.CheckedChanged
        If optListe.Checked Then
            chkganzJahr.Enabled = False
            chkaktMonat.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The appointment view uses the month or year choice, so both boxes are enabled again.
    ''' </summary>
    Private Sub OptVerwaltung_CheckedChanged(sender As Object, e As EventArgs) Handles optVerwaltung.CheckedChanged
        If optVerwaltung.Checked Then
            chkganzJahr.Enabled = True
            chkaktMonat.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Turns the shared data database on or off for this user, saves the choice to benutzer, closes
    ''' the form and reloads Frmdeck from the database now in effect.
    ''' </summary>
    Private Sub CmdDBteilen_Click(sender As Object, e As EventArgs) Handles CmdDBteilen.Click
        If ChkDBteilen.Checked Then
            ' The name must have 3 to 8 characters and contain none of ". / \ _"; the ".mdb"
            ' extension is added here.
            If TbDBNam.Text.Length < 3 Then
                MessageBox.Show("Datenbankname muss mehr als 2 Zeichen haben!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If TbDBNam.Text.Length > 8 Then
                MessageBox.Show("Datenbankname darf höchstens 8 Zeichen haben!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If TbDBNam.Text.Contains(".") Or TbDBNam.Text.Contains("/") Or TbDBNam.Text.Contains("\") Or TbDBNam.Text.Contains("_") Then
                MessageBox.Show("Im Datenbanknamen sind die Zeichen '. / \ _ ' nicht erlaubt!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            nutzDBteilen = "1"
            nutzDBName = TbDBNam.Text & ".mdb"
            ' A new shared database starts as a copy of Daten\adrlist.mdb; an existing file of
            ' that name is used as it is.
            If Not File.Exists(Anwendungspfad & "Daten\" & nutzDBName) Then File.Copy(Anwendungspfad & "Daten\adrlist.mdb", Anwendungspfad & "Daten\" & nutzDBName, True)
        Else
            nutzDBteilen = "0"
        End If
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & NutzDB
        cmd.Connection = con
        con.Open()
        Try
            ' dbname is stored without the extension while nutzDBName holds it with ".mdb"; the
            ' load code strips the extension, so both forms show the same way. When sharing is
            ' off, nutzDBName stays as it was.
            cmd.CommandText = "update benutzer set dbteilen = ?, dbname= ? where Index = " & nutzIndex
            SQLParameter_setzen(nutzDBteilen, TbDBNam.Text)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            MessageBox.Show("Benutzeränderung gespeichert")
            ' Close does not end this handler; the lines below still switch DatenDB and reload
            ' Frmdeck.
            Close()
        Catch ex As Exception
            cmd.Parameters.Clear()
            MessageBox.Show(ex.Message)
            con.Close()
            Exit Sub
        End Try
        con.Close()
        ' Switched on or off, sharing takes effect at once, as Frmdeck_Load sets it at a start: the
        ' list is shown from the database it names, and what is saved goes there.
        DatenDB = Anwendungspfad & "Daten\" & If(nutzDBteilen = "1", nutzDBName, "adrlist.mdb")
        Frmdeck.Flexeinlesen()
    End Sub

    ''' <summary>
    ''' The database name can be edited only while sharing is checked.
    ''' </summary>
    Private Sub ChkDBteilen_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDBteilen.CheckedChanged
        If ChkDBteilen.Checked = True Then
            lblDBNam.Enabled = True
            lblDBNamEnde.Enabled = True
            TbDBNam.Enabled = True
        Else
            lblDBNam.Enabled = False
            lblDBNamEnde.Enabled = False
            TbDBNam.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Unlocks the FTP settings behind a password prompt. Inputtext is the prompt for
    ''' ShowInputDialog, and the entered text is read back from Input.
    ''' </summary>
    Private Sub CMDFTPänd_Click(sender As Object, e As EventArgs) Handles cmdFTPänd.Click
        Inputtext = "Nutzer - FTP-Verbindung ändern" & Environment.NewLine & "Geben Sie das Administrationskennwort ein."
        If ShowInputDialog(Input).Length <> 0 Then
            ' Only a match with the constant unlocks both FTP groups and shows their fields in
            ' clear. Any other entry disables and masks them again.
            If Input = "<ADMIN_PASSWORD>" Then
                GBUpdate.Enabled = True
                GBHandylisten.Enabled = True
                tbFTPUpdNutzer.Enabled = True
                tbFTPUpdKW.Enabled = True
                tbFTPUpdOrdner.Enabled = True
                tbFTPUpdServer.Enabled = True
                tbFTPUpdNutzer.UseSystemPasswordChar = False
                tbFTPUpdKW.UseSystemPasswordChar = False
                tbFTPUpdOrdner.UseSystemPasswordChar = False
                tbFTPUpdServer.UseSystemPasswordChar = False
                TBFTPHLNutzer.Enabled = True
                TBFTPHLKW.Enabled = True
                TBFTPHLOrdner.Enabled = True
                TBFTPHLServer.Enabled = True
                TBFTPHLNutzer.UseSystemPasswordChar = False
                TBFTPHLKW.UseSystemPasswordChar = False
                TBFTPHLOrdner.UseSystemPasswordChar = False
                TBFTPHLServer.UseSystemPasswordChar = False
            Else
                GBUpdate.Enabled = False
                GBHandylisten.Enabled = False
                tbFTPUpdNutzer.Enabled = False
                tbFTPUpdKW.Enabled = False
                tbFTPUpdOrdner.Enabled = False
                tbFTPUpdServer.Enabled = False
                tbFTPUpdNutzer.UseSystemPasswordChar = True
                tbFTPUpdKW.UseSystemPasswordChar = True
                tbFTPUpdOrdner.UseSystemPasswordChar = True
                tbFTPUpdServer.UseSystemPasswordChar = True
                TBFTPHLNutzer.Enabled = False
                TBFTPHLKW.Enabled = False
                TBFTPHLOrdner.Enabled = False
                TBFTPHLServer.Enabled = False
                TBFTPHLNutzer.UseSystemPasswordChar = True
                TBFTPHLKW.UseSystemPasswordChar = True
                TBFTPHLOrdner.UseSystemPasswordChar = True
                TBFTPHLServer.UseSystemPasswordChar = True
                MessageBox.Show("Kennwort falsch!", "Fehler")
            End If
        Else
            MessageBox.Show("Kein Kennwort!", "Fehler")
        End If
    End Sub

    Private Sub CMDLogoLösch_Click(sender As Object, e As EventArgs) Handles CMDLogoLösch.Click
        DialogResult = MessageBox.Show("Logo wirklich löschen?", "löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If DialogResult = DialogResult.Yes Then
            ' Only the stored path is cleared, also a logo chosen but not yet saved; the copied logo
            ' file stays in the application folder.
            nutzLogo = ""
            NeuLogo = False : üLogo = ""
            PbLogo.Image = Nothing
            ToolTip1.SetToolTip(PbLogo, "kein Logo")
            con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & NutzDB
            cmd.Connection = con
            con.Open()
            Try
                ' Unlike a newly picked logo, which waits for CmdnutzOK_Click, the removal is
                ' written to benutzer at once. nutzLogo is empty here, so the column is set to an
                ' empty string.
                cmd.CommandText = "update benutzer set logo = '" & nutzLogo & "' where Index = " & nutzIndex
                cmd.ExecuteNonQuery()
                MessageBox.Show("Benutzeränderung gespeichert")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            con.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes klMonitor as soon as the box changes, without waiting for cmdautomOK. It also fires
    ''' at load when the box is set from the stored value.
    ''' </summary>
    Private Sub CHKkleinerMonitor_CheckedChanged(sender As Object, e As EventArgs) Handles CHKkleinerMonitor.CheckedChanged
        If CHKkleinerMonitor.Checked Then
            klMonitor = "1"
        Else
            klMonitor = "0"
        End If
    End Sub

    Private Sub CMDFTPSpeichern_Click(sender As Object, e As EventArgs) Handles CMDFTPSpeichern.Click
        aktFTPUpdServer = tbFTPUpdServer.Text
        If Not aktFTPUpdServer.StartsWith("ftp://") Then
            aktFTPUpdServer = "ftp://" & aktFTPUpdServer
            tbFTPUpdServer.Text = aktFTPUpdServer
        End If
        If Not aktFTPUpdServer.EndsWith("/") Then
            aktFTPUpdServer = aktFTPUpdServer & "/"
            tbFTPUpdServer.Text = aktFTPUpdServer
        End If
        aktFTPUpdOrdner = tbFTPUpdOrdner.Text
        If Not aktFTPUpdOrdner.EndsWith("/") Then
            aktFTPUpdOrdner = aktFTPUpdOrdner & "/"
            tbFTPUpdOrdner.Text = aktFTPUpdOrdner
        End If
        aktFTPUpdNutzer = tbFTPUpdNutzer.Text
        aktFTPUpdKW = tbFTPUpdKW.Text

        aktFTPHLServer = TBFTPHLServer.Text
        If Not aktFTPHLServer.StartsWith("ftp://") Then
            aktFTPHLServer = "ftp://" & aktFTPHLServer
            TBFTPHLServer.Text = aktFTPHLServer
        End If
        If Not aktFTPHLServer.EndsWith("/") Then
            aktFTPHLServer = aktFTPHLServer & "/"
            TBFTPHLServer.Text = aktFTPHLServer
        End If
        aktFTPHLOrdner = TBFTPHLOrdner.Text
        If Not aktFTPHLOrdner.EndsWith("/") Then
            aktFTPHLOrdner = aktFTPHLOrdner & "/"
            TBFTPHLOrdner.Text = aktFTPHLOrdner
        End If
        aktFTPHLNutzer = TBFTPHLNutzer.Text
        aktFTPHLKW = TBFTPHLKW.Text

        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & NutzDB
        cmd.Connection = con
        con.Open()
        Try
            ' The eight values are bound in the order of the ? marks: update user, password,
            ' server and folder, then the same four for the mobile lists.
            cmd.CommandText = "update benutzer set ftpnutznam = ?, ftpkw = ?, ftpserver = ?, ftpordner = ?, ftphlnutzer = ?, ftphlkw = ?, ftphlserver = ?, ftphlordner = ? where index = " & CInt(nutzIndex)
            SQLParameter_setzen(aktFTPUpdNutzer, aktFTPUpdKW, aktFTPUpdServer, aktFTPUpdOrdner, aktFTPHLNutzer, aktFTPHLKW, aktFTPHLServer, aktFTPHLOrdner)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            MessageBox.Show("FTP-Verbindungen gespeichert")
        Catch ex As Exception
            cmd.Parameters.Clear()
            MessageBox.Show(ex.Message & "     Speichern fehlgeschlagen")
        End Try
        con.Close()
    End Sub

    ''' <summary>
    ''' The two month boxes exclude each other, though both may be unchecked; setting the other box
    ''' False raises its handler, which then does nothing.
    ''' </summary>
    Private Sub ChkganzJahr_CheckedChanged(sender As Object, e As EventArgs) Handles chkganzJahr.CheckedChanged
        If chkganzJahr.Checked Then chkaktMonat.Checked = False
    End Sub

    Private Sub ChkaktMonat_CheckedChanged(sender As Object, e As EventArgs) Handles chkaktMonat.CheckedChanged
        If chkaktMonat.Checked Then chkganzJahr.Checked = False
    End Sub

    ''' <summary>
    ''' Compacts the data database in place by passing its path as both source and target with
    ''' deletion of the source, then shows the new size.
    ''' </summary>
    Private Sub Cmdkomp_Click(sender As Object, e As EventArgs) Handles cmdkomp.Click
        Dim fi As FileInfo
        CompressAccessDataBase(DatenDB, DatenDB, True)
        fi = New FileInfo(DatenDB)
        lblkomprimiert.Text = "komprimierte Größe: " & fi.Length & " bytes"
    End Sub

    ''' <summary>
    ''' Compacts an Access file through the late-bound COM object JRO.JetEngine. CompactDatabase
    ''' writes a compacted copy to SourceFilename plus ".tmp" (Engine Type 5 is the Jet 4 format).
    ''' The source is then deleted if asked and the copy moved to NewFilename. When NewFilename
    ''' equals SourceFilename, bDeleteSource must be True or the move finds the target in place. Jet
    ''' needs the file closed, so con must not hold it open.
    ''' </summary>
    Private Function CompressAccessDataBase(ByVal SourceFilename As String, ByVal NewFilename As String, Optional ByVal bDeleteSource As Boolean = False) As Boolean

        Dim sSource As String
        Dim sDestination As String
        Dim objJetEngine As Object
        Dim objArguments() As Object
        Try
            sSource = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & SourceFilename
            sDestination = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & SourceFilename & ".tmp ;Jet OLEDB:Engine Type=5"

            objJetEngine = CreateObject("JRO.JetEngine")

            objArguments = New Object() {sSource, sDestination}

            objJetEngine.GetType().InvokeMember("CompactDatabase", Reflection.BindingFlags.InvokeMethod, Nothing, objJetEngine, objArguments)

            If bDeleteSource = True Then
                IO.File.Delete(SourceFilename)
            End If

            IO.File.Move(SourceFilename & ".tmp", NewFilename)

            ' Releases the COM object at once instead of waiting for the garbage collector.
            If Runtime.InteropServices.Marshal.IsComObject(objJetEngine) Then Runtime.InteropServices.Marshal.ReleaseComObject(objJetEngine)
            objJetEngine = Nothing

            ' Reports success as the target file existing after the move; any exception is shown
            ' and gives False.
            Return IO.File.Exists(NewFilename)
        Catch exp As Exception
            MessageBox.Show(exp.Message, "Info")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Frees the picture box and with it the displayed logo when the form closes.
    ''' </summary>
    Private Sub FrmEinstellungen_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        PbLogo.Dispose()
    End Sub
End Class
