' Runs the start-up of the address book form and fills its list selector. The load handler finds
' the application folder and then the database paths. It makes sure the user database has the FTP
' columns and that the data database has the Handyliste table. It loads the user settings, may
' fetch a shared partner database, and fills the list and year combo boxes. The helper methods get
' their targets through shared fields such as aktDB, aktTab and aktCol, so each field is set
' before its call.
Imports System.IO
Partial Public Class Frmdeck
    Inherits System.Windows.Forms.Form

    Private Sub Frmdeck_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Anwendungspfad = "C:\zendedor - Adressbuch\"
        Entwicklungsmodus = False
        Me.Cursor = Cursors.WaitCursor
        Start = True
        Dim execpfad As String = System.Windows.Forms.Application.ExecutablePath
        ' When the executable path contains "Debug", the loop scans backwards to the last
        ' backslash and takes the folder. For example, "D:\p\bin\Debug\app.exe" gives
        ' "D:\p\bin\Debug\". This folder replaces the fixed install folder and switches on
        ' development mode.
        If execpfad.Contains("Debug") Then
            For i = execpfad.Length - 1 To 0 Step -1
                If execpfad.Substring(i, 1) = "\" Then
                    Anwendungspfad = execpfad.Substring(0, i + 1)
                    Entwicklungsmodus = True
                    Exit For
                End If
            Next
        End If
        DatenDB = Anwendungspfad & "Daten\adrlist.mdb"
        NutzDB = Anwendungspfad & "Daten\adrnutz.mdb"


        If Not File.Exists(NutzDB) Then
            MessageBox.Show("Datenbank 'adrnutz.mdb' existiert nicht!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        aktDB = NutzDB
        aktTab = "benutzer"
        ' The column names are read once, and the four checks below all test against them. Each
        ' check first sets aktCol, because Fieldexist and NeueSpalte take the column from that
        ' shared field.
        Spaltennamen_auslesen()
        aktCol = "ftphlserver"
        If Fieldexist(aktCol) = False Then
            NeueSpalte()
        End If

        aktCol = "ftphlnutzer"
        If Fieldexist(aktCol) = False Then
            NeueSpalte()
        End If

        aktCol = "ftphlordner"
        If Fieldexist(aktCol) = False Then
            NeueSpalte()
        End If

        aktCol = "ftphlkw"
        If Fieldexist(aktCol) = False Then
            NeueSpalte()
        End If

        Nutzerladen()

        ' This branch runs after Nutzerladen. When nutzDBteilen is "1", DatenDB is moved to
        ' nutzDBName inside the Daten folder. Only in development mode can the user skip the
        ' download from the server.
        If nutzDBteilen = "1" Then
            Dim VomServerholen As Boolean = True
            DatenDB = Anwendungspfad & "Daten\" & nutzDBName
            If Entwicklungsmodus = True Then
                DialogResult = MessageBox.Show("Soll die Partnerdatenbank vom Server geladen werden?", "Partnerdatenbank", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If DialogResult = DialogResult.No Then
                    VomServerholen = False
                End If
            End If
            If VomServerholen = True Then
                PartnerDBHolen()
            End If
        End If


        ' From here on the shared fields point at the data database, so the Handyliste table is
        ' checked and created there.
        aktDB = DatenDB
        aktTab = "Handyliste"
        Tableprüf()
        Table_exists()
        If tableexists = False Then
            aktTab = "Handyliste"
            NeueHandyTabelle()
        End If


        aktJahr = Format(Now, "yyyy")
        CBListenFüllen()
        ' Setting SelectedIndex raises CBListen_SelectedIndexChanged. That handler needs the name
        ' arrays that CBListenFüllen has just filled.
        If CBListen.Items.Count > 0 Then
            CBListen.SelectedIndex = 0
        End If
        Gebwerteladen()
        If aktFTPUpdServer.Length > 0 Then
            If updatesuche = "1" Then
                GebVersionsuchen()
            End If
        End If

        With Me
            ' aktJahr is a string and is converted here. For "2025" the years run from 2018 to
            ' 2035.
            For i = 2018 To aktJahr + 10
                CBJahrausw.Items.Add(i)
            Next
            CBJahrausw.Text = aktJahr
        End With
        If Erste_Liste.Length > 0 Then
            CBListen.SelectedItem = Erste_Liste
        Else
            MessageBox.Show("Sie haben keine Startliste ausgewählt (Nutzerverwaltung)!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


        If Not Directory.Exists(Anwendungspfad & "bckp") Then
            Directory.CreateDirectory(Anwendungspfad & "bckp")
        End If

        If Not Directory.Exists(Anwendungspfad & "docs") Then
            Directory.CreateDirectory(Anwendungspfad & "docs")
        End If

        ' The shown version is the last write time of the program file, not an assembly version.
        aktversion = Format(FileSystem.FileDateTime(Anwendungspfad & "Adressenverwaltung.exe"), "dd.MM.yyyy  HH:mm:ss")
        Me.Text = "zendedor - Adressbuch      " & nutzNam & "      Version: " & aktversion
        Me.Cursor = Cursors.Default
        Me.BringToFront()
        Start = False

    End Sub

    Sub CBListenFüllen()
        'Funktion Comboboxen füllen
        '###########################
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenDB
        cmd.Connection = con
        cmd.CommandText = ("select * from Listverz order by listenindex asc")
        con.Open()
        CBListen.Items.Clear()
        Try
            ' Rows are stored from index 1 on, so slot 0 of the arrays stays unused. ListenAnz
            ' ends equal to the number of rows read.
            i = 1 'Index erster Datensatz
            ListenAnz = 0
            reader = cmd.ExecuteReader
            Do While reader.Read
                Listenindex(i) = reader("listenindex").ToString
                Listenname(i) = reader("name").ToString
                Terminart(i) = reader("termin").ToString
                ' The list named "Termine" is kept in the arrays but left out of the combo box.
                ' After the loop it comes back as the single entry "Termine " plus the year.
                If Listenname(i) <> "Termine" Then
                    CBListen.Items.Add(Listenname(i))
                End If
                i += 1
                ListenAnz += 1
            Loop
            reader.Close()
            con.Close()
            CBListen.Items.Add("Termine " & aktJahr)
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbNewLine & "Einlesen der Adresslisten fehlgeschlagen!")
            con.Close()
        End Try

    End Sub

    Private Sub CBListen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBListen.SelectedIndexChanged
        ' Funktion Listenauswahl geändert
        ' The appointments are offered as "Termine" and the year; a list of its own name is that list.
        If CBListen.SelectedItem.ToString.Contains("Termine") AndAlso Array.IndexOf(Listenname, CBListen.SelectedItem.ToString) < 0 Then
            aktListenname = "Termine"
        Else
            aktListenname = CBListen.SelectedItem.ToString
        End If

        Me.Text = "zendedor - Adressbuch      " & nutzNam & "         Liste '" & aktListenname & "'     Version: " & aktversion
        ' The loop looks up the index and the appointment type of the chosen list. If no name
        ' matches, aktListindex and aktTerminart keep their earlier values.
        For i As Integer = 0 To 100 'Index der ausgewählten Liste in Listentabelle 'Listverz' ermitteln
            If Listenname(i) = aktListenname Then
                aktListindex = Listenindex(i)
                aktTerminart = Terminart(i)
                Exit For
            End If
        Next
        Zeilmerker = 0
        ChkAuto.Checked = False
        chkIntervall.Checked = False
        CHKDauertermin.Checked = False
        ' Only the appointments list cannot be changed through cmdListänd. New entries stay
        ' possible for every list.
        If aktListenname = "Termine" Then
            cmdneu.Enabled = True
            cmdMehrneu.Enabled = True
            cmdListänd.Enabled = False
        Else
            cmdneu.Enabled = True
            cmdMehrneu.Enabled = True
            cmdListänd.Enabled = True
        End If
        ' The grid is reloaded only after the list fields and check boxes have been reset.
        Flexeinlesen()
        EinträgeDieserListeLöschenToolStripMenuItem.Text = "alle Einträge der Liste '" & aktListenname & "' löschen"
        DatenDieserListeToolStripMenuItem.Text = "Daten der Liste '" & aktListenname & "'"

    End Sub

End Class
