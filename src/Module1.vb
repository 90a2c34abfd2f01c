' Holds the program's shared state as public fields and the routines that fill or use it. These
' routines load the user's settings and the "gebwerte" values from a Jet database, save those
' values back, and help Mono with previewing and printing documents. They also check text input,
' keep a shared database in step with an FTP server, show a simple input dialog and rewrite
' umlauts. Methods mostly talk through these fields rather than parameters, so callers set fields
' such as NutzDB, Anwendungspfad, FTPZweck, Inputtext or Umlaut first. Nutzerladen has to run
' before the FTP routines, because it fills the FTP credentials and nutzDBName that they read.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Net
Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Linq

Module Module1
    Public Vordruck As Boolean
    ''' <summary>
    ''' One connection and one command serve every database routine in this module. Each routine
    ''' resets ConnectionString and CommandText before use and closes the connection afterwards, so
    ''' two such routines must never run at the same time.
    ''' </summary>
    Public con As New OleDbConnection
    Public cmd As OleDbCommand = New OleDbCommand()
    Public i As Integer
    Public ii As Integer
    Public z As Integer
    Public zz As Integer
    Public üü As Integer
    Public ä As Integer
    Public BLZ As String
    Public aktJahr As Integer
    Public Terminjahr As Integer
    Public Tabname As String
    Public indexmerker As Integer
    Public Autgeb As String
    Public AutoGeb As String
    Public ganzJahr As String

    Public Zeilmerker As Integer
    Public TabAnz As Integer
    Public TabImportAnz As Integer
    ''' <summary>
    ''' 100 slots, indexes 0 to 99.
    ''' </summary>
    Public Tabs(99) As String
    Public reader As OleDbDataReader
    ''' <summary>
    ''' Starts with 20 slots (0 to 19); Drucker_einlesen clears them and grows the array when more
    ''' printers are installed.
    ''' </summary>
    Public Drucker(19) As String
    ''' <summary>
    ''' Drucker_einlesen sets its PrinterName to each installed printer in turn, so afterwards it
    ''' names the last one listed.
    ''' </summary>
    Public Printer As New PrinterSettings
    Public Spaltentext(30) As String
    Public Spaltenbez(30) As String
    Public DruAnz As Integer
    Public gefunden As Boolean
    Public neuListindex As Integer
    Public ArbeitsMonat As Integer
    Public SpaltAnz As Integer
    Public RowAnz As Integer
    Public SpaNam(1000) As String
    Public aktListindex As Integer
    Public aktTerminart As String
    Public aktIndex As Integer
    Public aktName As String
    Public zielpfad As String
    Public Anwendungspfad As String
    Public mehrNeu As Boolean
    Public neu As Boolean
    Public änd As Boolean
    Public AktListendatenzahl As Integer
    Public Gesamtdatenzahl As Integer
    Public Anzahl As Integer
    Public Anzahl2 As Integer
    Public Zähler As Integer
    Public row As String
    Public aktFTPUpdNutzer As String
    Public aktFTPUpdKW As String
    Public aktFTPUpdServer As String
    Public aktFTPUpdOrdner As String
    Public aktFTPHLNutzer As String
    Public aktFTPHLKW As String
    Public aktFTPHLServer As String
    Public aktFTPHLOrdner As String
    Public nutzIndex As String
    Public OS As String
    Public LstArt As String
    Public ltztZeil As Integer
    Public ltztSpalt As Integer
    Public Suchtext As String
    Public Formular As Integer
    Public Indic As String
    Public Name As String
    Public Zusatz As String
    Public Str As String
    Public Ort As String
    Public Tel1 As String
    Public Tel2 As String
    Public Tel3 As String
    Public Fax As String
    Public Terminart(100) As String
    Public Bank As String
    Public Kto As String
    Public Ansp As String
    Public Email As String
    Public Web As String
    Public Son1 As String
    Public Geb As String
    Public Einmal As String
    Public interv As String
    Public ltztAkt As String
    Public Lisind As String
    Public Pfad As String
    Public Quelllistind As String
    Public alle As Boolean
    Public Meldung As String
    Public nutzNam As String
    Public nutzStr As String
    Public nutzOrt As String
    Public nutzTel As String
    Public nutzFax As String
    Public nutzDrucker As String
    Public Erste_Liste As String
    Public excel As Boolean
    Public rowmerker1 As Integer
    Public rowmerker2 As Integer
    Public nutzEmail As String
    Public nutzSMTP As String
    Public Terminauswahl As Integer
    Public CurTerminIndex As Integer
    Public neuTermin As Integer
    Public nutzPort As String
    Public TermListenIndex As String
    Public GebListenIndex As String
    Public Tage As Integer
    Public Monat As Integer
    Public Jahr As Integer
    Public nutzSSL As String
    Public gebtag As Integer
    Public gebmonat As Integer
    Public gebjahr As Integer
    ''' <summary>
    ''' Set to True when PartnerDB_aktualisieren finds no local file or UploadFile fails; the caller
    ''' reads it afterwards to decide whether to report success.
    ''' </summary>
    Public Fehler As Boolean
    Public nutzDBteilen As String
    ''' <summary>
    ''' nutzDBName holds the dbname column with ".mdb" appended, so a blank column gives ".mdb"
    ''' alone; PartnerDBHolen tests for exactly that value.
    ''' </summary>
    Public nutzLogo As String
    Public nutzBenutzername As String
    Public nutzKW As String
    Public tableexists As Boolean
    Public Listenname(100) As String
    Public Listenindex(100) As String
    Public updatesuche As String
    Public aktListenname As String
    Public uhrzeit As String
    Public aktDB As String
    Public NutzDB As String
    Public DatenDB As String
    Public aktTab As String
    Public aktCol As String
    Public aktversion As String
    Public ListenAnz As Integer
    Public Vers As Version
    Public nutzDBBenutzer As String
    Public nutzDBName As String
    Public aktAnzSpbr As Integer
    Public aktAnzZh As Integer
    Public IBAN As String
    Public nutzGoogleKto As String
    Public nutzGoogleAdr As String
    Public Entwicklungsmodus As Boolean
    Public Termin As String
    Public DateiAttribute As String
    Public Dateiname As String
    Public Dateigroesse As String
    Public Dateidatum As String
    Public DateiZuletztGeaendert As String
    Public Serverdatum As String
    Public Anwdatum As String
    Public FTPPfad As String
    Public FTPPfadkurz As String
    ''' <summary>
    ''' Chooses which credential pair UploadFile sends: "Handyliste" uses the aktFTPHL fields and
    ''' "PartnerDB" uses the aktFTPUpd fields. Any other value sends empty credentials.
    ''' </summary>
    Public FTPZweck As String
    Public FTP_SERVER As String
    Public FTP_USERID As String
    Public FTP_PASSWORT As String
    Public FTP_ORDNER As String
    Public FtpReq As System.Net.FtpWebRequest
    Public FtpResp As System.Net.FtpWebResponse
    Public LastWriteDate As Date
    Public autoTermin As Integer
    Public autoDatum As String
    Public sender As System.Object
    Public e As System.EventArgs
    Public w As System.Windows.Forms.DataGridViewCellEventArgs
    Public gebJed As Integer
    ''' <summary>
    ''' Gebwerteladen sets this to 60 when the stored column is empty.
    ''' </summary>
    Public Timer As Integer
    Public klMonitor As String
    Public Inputbox As Form
    Public Textbox As TextBox
    Public Label As Label
    Public OKButton As Button
    Public CancelButton As Button
    Public Input As String
    ''' <summary>
    ''' Label text for ShowInputDialog, which reads it from here rather than from a parameter.
    ''' </summary>
    Public Inputtext As String
    Public JournalEinlesen As Boolean
    Public AdrListeErstellen As Boolean
    Public HandyListeErstellen As Boolean
    Public HandyListeSchreiben As Boolean
    Public HandyListeVorhanden As Boolean
    ''' <summary>
    ''' Input and output of Umlaute_einfügen and UEändern, which both rewrite this field in place.
    ''' </summary>
    Public Umlaut As String




    Public sLinkFile As String
    ''' <summary>
    ''' Target path for the shortcut that CreateLink writes.
    ''' </summary>
    Public sTargetFile As String
    Public sArguments As String
    Public sDescription As String
    Public sWorkingDir As String


    ''' <summary>
    ''' Fills the nutz* and FTP fields from the benutzer table in NutzDB. The loop keeps overwriting
    ''' the same fields, so with several rows the last row read wins, and with no rows every field
    ''' keeps its earlier value.
    ''' </summary>
    Sub Nutzerladen()
        aktDB = NutzDB
        aktTab = "benutzer"
        ' aktDB and aktTab are set just before this, and the result of the check comes back
        ' through the shared tableexists field.
        modDB.Tableprüf()                              'schaut, ob in der Datenbank die benötigte Tabellenstruktur schon vorhanden ist, erweitert sie notfalls
        modDB.Table_exists() 'überprüft, ob Tabelle schon angelegt ist, gibt tableexists = true zurück
        If tableexists = False Then
            MessageBox.Show("Tabelle 'benutzer' nicht gefunden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & NutzDB
        cmd.Connection = con
        cmd.CommandText = "select * from benutzer"
        Try
            ' The connection is closed after the Try block, so it is closed whether reading
            ' succeeded or an error was shown.
            con.Open()
            reader = cmd.ExecuteReader()
            While reader.Read()
                nutzNam = reader("name").ToString
                nutzStr = reader("str").ToString
                nutzOrt = reader("ort").ToString
                nutzTel = reader("tel").ToString
                nutzFax = reader("fax").ToString
                nutzIndex = reader("index").ToString
                Erste_Liste = reader("erste_liste").ToString
                nutzDrucker = reader("drucker").ToString
                nutzEmail = reader("email").ToString
                nutzSMTP = reader("smtp").ToString
                nutzBenutzername = reader("emailnutznam").ToString
                nutzPort = reader("port").ToString
                nutzKW = reader("emailkw").ToString
                nutzLogo = reader("logo").ToString
                ' Turns the stored flag into exactly "0" or "1": empty or "0" gives "0", and any
                ' other text, such as "1" or "True", gives "1".
                If reader("ssl").ToString.Length = 0 Or reader("ssl").ToString = "0" Then
                    nutzSSL = "0"
                Else
                    nutzSSL = "1"
                End If
                aktFTPUpdNutzer = reader("ftpnutznam").ToString
                aktFTPUpdKW = reader("ftpkw").ToString
                aktFTPUpdServer = reader("ftpserver").ToString
                aktFTPUpdOrdner = reader("ftpordner").ToString
                aktFTPHLNutzer = reader("ftphlnutzer").ToString
                aktFTPHLKW = reader("ftphlkw").ToString
                aktFTPHLServer = reader("ftphlserver").ToString
                aktFTPHLOrdner = reader("ftphlordner").ToString
                nutzDBteilen = reader("dbteilen").ToString
                ' The ".mdb" extension is added here, so the rest of the module always uses the
                ' name together with its extension.
                nutzDBName = reader("dbname").ToString & ".mdb"
                nutzDBBenutzer = reader("dbbenutzer").ToString
                nutzGoogleKto = reader("googlekto").ToString
                nutzGoogleAdr = reader("googleadr").ToString

                If reader("arbmonat").ToString.Length > 0 Then
                    ' Late-bound conversion from text to Integer; text that is not numeric throws
                    ' and lands in the Catch below.
                    ArbeitsMonat = reader("arbmonat").ToString
                Else
                    ArbeitsMonat = 0
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        con.Close()
    End Sub

    ''' <summary>
    ''' Saves the automatic-display settings to gebwerte. An empty table gets one new row; otherwise
    ''' the UPDATE has no WHERE clause and so sets every row, and the benutzer table gets a time
    ''' stamp as well. updatesuche is taken from the optEin option on FrmEinstellungen, not from its
    ''' current field value.
    ''' </summary>
    Sub Gebwertespeichern()
        aktDB = NutzDB
        aktTab = "gebwerte"
        modDB.Tableprüf()                              'schaut, ob in der Datenbank die benötigte Tabellenstruktur schon vorhanden ist, erweitert sie notfalls
        modDB.Table_exists() 'überprüft, ob Tabelle schon angelegt ist, gibt tableexists = true zurück
        If tableexists = False Then
            MessageBox.Show("Tabelle 'gebwerte' nicht gefunden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If FrmEinstellungen.optEin.Checked = True Then
            updatesuche = "1"
        Else : updatesuche = "0"
        End If
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & NutzDB
        cmd.Connection = con
        cmd.CommandText = "select * from gebwerte"
        ' The connection is opened outside any Try, so a failure here propagates to the caller.
        con.Open()
        reader = cmd.ExecuteReader()
        ' HasRows only decides between insert and update; the reader is closed before the command
        ' is reused, because an OleDb connection cannot run a second command while a reader is
        ' still open.
        If reader.HasRows = False Then
            reader.Close()
            Try
                ' OleDb matches "?" placeholders by position, so GebwerteParameter must add its
                ' values in the same order as this column list and the one in the UPDATE below.
                cmd.CommandText = "insert into gebwerte(autotermin, autodatum, gebjed, timer,os, lstart, ganzjahr, updatesuche, klmonitor) values (?, ?, ?, ?, ?, ?, ?, ?, ?)"
                GebwerteParameter()
                cmd.ExecuteNonQuery()
                MessageBox.Show("Neue Werte gespeichert!", "Automatische Terminanzeige speichern", MessageBoxButtons.OK, MessageBoxIcon.Information)
                neu = False
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                ' Clearing in Finally means the next statement on the shared cmd starts with no
                ' leftover parameters, even after a failure.
                cmd.Parameters.Clear()
            End Try
        Else
            reader.Close()
            Try
                cmd.CommandText = "update gebwerte set autotermin = ?, autodatum = ?, gebjed = ?, timer = ?, os = ?, lstart = ?, ganzjahr = ?, updatesuche = ?, klmonitor = ?"
                GebwerteParameter()
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                con.Close()
            Finally
                cmd.Parameters.Clear()
            End Try
            Try
                ' Stamps versionautanz in every benutzer row with the current time, for example
                ' "05.03.2024  14:07", with two spaces between date and time as the format string
                ' gives.
                cmd.CommandText = "update benutzer set versionautanz = '" & (Format$(Now, "dd.MM.yyyy  HH:mm")) & "'"
                cmd.ExecuteNonQuery()
                MessageBox.Show("Neue Werte gespeichert!", "Automatische Terminanzeige speichern", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
        con.Close()
    End Sub

    ''' <summary>
    ''' Adds the nine values in the fixed column order used by both the INSERT and the UPDATE in
    ''' Gebwertespeichern. Integers are passed as text, and Nothing strings become "" so that no
    ''' parameter is left without a value.
    ''' </summary>
    Private Sub GebwerteParameter()
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("autotermin", CStr(autoTermin))
        cmd.Parameters.AddWithValue("autodatum", If(autoDatum, ""))
        cmd.Parameters.AddWithValue("gebjed", CStr(gebJed))
        cmd.Parameters.AddWithValue("timer", CStr(Timer))
        cmd.Parameters.AddWithValue("os", If(OS, ""))
        cmd.Parameters.AddWithValue("lstart", If(LstArt, ""))
        cmd.Parameters.AddWithValue("ganzjahr", If(ganzJahr, ""))
        cmd.Parameters.AddWithValue("updatesuche", If(updatesuche, ""))
        cmd.Parameters.AddWithValue("klmonitor", If(klMonitor, ""))
    End Sub

    ''' <summary>
    ''' Loads the gebwerte row into the shared fields, with the last row winning if there are
    ''' several. Empty columns give autoTermin 0, gebJed 0 and Timer 60. updatesuche ends up as "1"
    ''' only when it is stored exactly as "1", and as "0" in every other case.
    ''' </summary>
    Sub Gebwerteladen()
        aktDB = NutzDB
        aktTab = "gebwerte"
        modDB.Tableprüf()                              'schaut, ob in der Datenbank die benötigte Tabellenstruktur schon vorhanden ist, erweitert sie notfalls
        modDB.Table_exists() 'überprüft, ob Tabelle schon angelegt ist, gibt tableexists = true zurück
        If tableexists = False Then
            MessageBox.Show("Tabelle 'gebwerte' nicht gefunden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & NutzDB
        cmd.Connection = con
        cmd.CommandText = "select * from gebwerte"
        Try
            con.Open()
            reader = cmd.ExecuteReader()
            While reader.Read()
                If reader("autotermin").ToString.Length > 0 Then
                    ' The field value is converted late-bound to Integer; a non-numeric value
                    ' throws and is reported by the Catch.
                    autoTermin = reader("autotermin")
                Else
                    autoTermin = 0
                End If
                autoDatum = reader("autodatum").ToString
                If reader("gebjed").ToString.Length > 0 Then
                    gebJed = reader("gebjed")
                Else
                    gebJed = 0
                End If
                If reader("timer").ToString.Length > 0 Then
                    Timer = reader("timer")
                Else
                    Timer = 60
                End If
                OS = reader("os").ToString
                LstArt = reader("lstart").ToString
                ganzJahr = reader("ganzjahr").ToString
                klMonitor = reader("klmonitor").ToString
                If reader("updatesuche").ToString = "1" Then
                    updatesuche = reader("updatesuche").ToString
                Else
                    updatesuche = "0"
                End If
            End While
            reader.Close()
            con.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the installed printers into the shared Drucker array, starting at index 0. The shared
    ''' counter i ends equal to the number of printers found.
    ''' </summary>
    Sub Drucker_einlesen()
        For i = 0 To 19
            Drucker(i) = ""
        Next

        i = 0
        ' The loop variable hides the module array of the same name, which is why the array is
        ' written as Module1.Drucker inside the loop.
        For Each Drucker As Object In PrinterSettings.InstalledPrinters
            ' More printers than slots get more slots.
            If i > Module1.Drucker.GetUpperBound(0) Then ReDim Preserve Module1.Drucker(i)
            Module1.Drucker(i) = CStr(Drucker)
            i = i + 1
            Printer.PrinterName = Drucker
        Next Drucker
    End Sub

    ''' <summary>
    ''' Mono's print preview and print dialog leave their print controller on the document, a
    ''' PrintControllerWithStatusDialog around the preview or around the earlier controller, where
    ''' .NET puts the earlier one back: a preview would go into that controller again. Before each
    ''' preview the standard one is put back, and "Print to file" of an earlier print is taken off,
    ''' as Mono's preview would ask for a file name for it; the preview shows all pages, whatever
    ''' range an earlier print chose.
    ''' </summary>
    Sub Drucksteuerung_zurücksetzen(ByVal Dokument As PrintDocument)
        If TypeOf Dokument.PrintController Is PrintControllerWithStatusDialog Then Dokument.PrintController = New StandardPrintController()
        Dokument.PrinterSettings.PrintToFile = False
        Dokument.PrinterSettings.PrintRange = PrintRange.AllPages
    End Sub

    ''' <summary>
    ''' Prints with the standard print controller. With "Print to file" ticked in the print dialog,
    ''' Mono's status-dialog controller asks for the file's name, as Windows does (without a name
    ''' Mono ends the process); its Cancel ends this print only. The standard controller is put
    ''' back afterwards, so that a print to a file name that the program sets asks nothing.
    ''' </summary>
    Sub Drucken(ByVal Dokument As PrintDocument)
        Dokument.PrintController = New StandardPrintController()
        If Dokument.PrinterSettings.PrintToFile Then Dokument.PrintController = New PrintControllerWithStatusDialog(Dokument.PrintController)
        Try
            Dokument.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Dokument.PrintController = New StandardPrintController()
        End Try
    End Sub

    ''' <summary>
    ''' Mono reports no printable area and ignores OriginAtMargins. On the printer's page it places
    ''' text in points whatever the page unit, lines in hundredths of an inch: in points, scaled to
    ''' hundredths, both sit where the code computes them in hundredths (the type at 0.72 of its
    ''' size). The preview draws in hundredths already. Both start at the margins where the document
    ''' asks for that. Each page starts anew, as Mono keeps the transform from page to page.
    ''' </summary>
    Sub Druckeinheit_Mono(ByVal Dokument As PrintDocument, ByVal e As PrintPageEventArgs)
        ' A printable-area height of zero is the sign used here that Mono is printing; under .NET
        ' nothing is changed.
        If e.PageSettings.PrintableArea.Height = 0 Then
            ' A hundredth of an inch is 0.72 points. So a coordinate of 100, one inch, becomes 72
            ' points on the printer, which is also one inch, while the preview keeps it at 100.
            Dim Maßstab As Single = If(Dokument.PrintController.IsPreview, 1, 0.72F)
            Dim Rand = If(Dokument.OriginAtMargins, e.PageSettings.Margins, New Margins(0, 0, 0, 0))
            If Not Dokument.PrintController.IsPreview Then e.Graphics.PageUnit = GraphicsUnit.Point
            ' Assigning a new matrix replaces whatever transform the previous page left behind.
            ' The offset is the margin scaled the same way: a left margin of 100 becomes 72 points
            ' when printing and stays 100 in preview.
            e.Graphics.Transform = New Drawing2D.Matrix(Maßstab, 0, 0, Maßstab, Rand.Left * Maßstab, Rand.Top * Maßstab)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only if every character is a letter. An empty string returns True, because the
    ''' loop never runs.
    ''' </summary>
    Public Function IsLetter(ByVal Text As String) As Boolean
        For Each Character As Char In Text
            If Not Char.IsLetter(Character) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Relies on VB's implicit conversion from String to Integer. Empty text, text that is not a
    ''' number, or a value outside the Integer range throws, and the function returns False. Numeric
    ''' text with a fraction converts by rounding and so counts as numeric.
    ''' </summary>
    Public Function IsNumeric(ByVal Text As String) As Boolean
        Try : Dim Value As Integer = Text : Return True
        Catch ex As Exception : Return False
        End Try
    End Function

    ''' <summary>
    ''' True when the text converts to a Date under the current culture's date rules; empty or
    ''' unparseable text returns False.
    ''' </summary>
    Public Function IsDate(ByVal Text As String) As Boolean
        Try : Dim Value As Date = Text : Return True
        Catch ex As Exception : Return False
        End Try
    End Function

    ''' <summary>
    ''' Clears only the ReadOnly bit and keeps all other attributes. It returns True only when a
    ''' re-read shows the bit is gone; when the file is missing, or the bit is still set, the
    ''' function's default value False is returned.
    ''' </summary>
    Public Function SchreibschutzEntfernen(ByVal sFilename As String) As Boolean
        Dim iAttr As FileAttributes

        If IO.File.Exists(sFilename) = True Then
            iAttr = IO.File.GetAttributes(sFilename)
            ' remove ReadOnly attribute 
            iAttr = iAttr And Not IO.FileAttributes.ReadOnly
            SetAttr(sFilename, iAttr)
            iAttr = GetAttr(sFilename)
            If (iAttr And IO.FileAttributes.ReadOnly) = 0 Then
                Return True
            End If
        Else
            MessageBox.Show("Datei '" & sFilename & "' nicht gefunden!", "Fehler")
        End If    ' check if file exists 
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Writes "geb.lnk" into the user's Startup folder through the late-bound WScript.Shell COM
    ''' object, pointing at the path in sTargetFile. Any error jumps to Err_Handler, which leaves
    ''' the return value at its default of False.
    ''' </summary>
    Public Function CreateLink(ByVal sFile As String, ByVal sLinkName As String) As Boolean
        On Error GoTo Err_Handler
        Dim WshShell As Object
        Dim oLink As Object
        WshShell = CreateObject("WScript.Shell")
        oLink = WshShell.CreateShortcut(Environment.GetFolderPath(Environment.SpecialFolder.Startup) + "\geb.lnk")
        With oLink
            .TargetPath = sTargetFile : .Save()
        End With
        oLink = Nothing
        WshShell = Nothing
        CreateLink = True
        On Error GoTo 0
Err_Handler:
    End Function

    ''' <summary>
    ''' Compacts the local copy of the shared database into Temp, copies the result back over the
    ''' original, and uploads it. Fehler is True if the local file is missing or the upload fails.
    ''' If compaction reports False, nothing is copied or uploaded, and Fehler stays False.
    ''' </summary>
    Sub PartnerDB_aktualisieren()
        If File.Exists(Anwendungspfad & "Daten\" & nutzDBName) = False Then
            Fehler = True
            Exit Sub
        End If

        FTPZweck = "PartnerDB"
        Fehler = False
        ' A leftover file in Temp is removed first, so that the compacted copy can be written to
        ' that name.
        If File.Exists(Anwendungspfad & "Temp\" & nutzDBName) = True Then
            File.Delete(Anwendungspfad & "Temp\" & nutzDBName)
        End If
        If modDB.CompactDatabase(Anwendungspfad & "Daten\" & nutzDBName, Anwendungspfad & "Temp\" & nutzDBName) = True Then
            System.IO.File.Copy(Anwendungspfad & "Temp\" & nutzDBName, Anwendungspfad & "Daten\" & nutzDBName, True)
            ' The server, folder and file name are joined with no separator added, so the stored
            ' server and folder values must already end in "/".
            FTPPfad = aktFTPUpdServer & aktFTPUpdOrdner & nutzDBName
            UploadFile(FTPPfad, Anwendungspfad & "Daten\" & nutzDBName)
            If Fehler = False Then
                MessageBox.Show("PartnerDB erfolgreich hochgeladen!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Downloads the shared database only when the server's timestamp is newer than the last write
    ''' time of DatenDB. The download goes to Temp first and is then copied over the file in Daten.
    ''' If the server file cannot be queried, a message is shown and nothing changes.
    ''' </summary>
    Sub PartnerDBHolen()
        Dim iservertime As Date
        Dim iClienttime As Date
        If File.Exists(DatenDB) = True Then
            iClienttime = File.GetLastWriteTime(DatenDB)
        Else
            ' A missing local file is given a very early date, so that any server timestamp counts
            ' as newer and a download follows.
            iClienttime = "01.01.1900"
        End If
        ' A blank dbname is loaded as ".mdb" alone.
        If nutzDBName.Length = 0 Or nutzDBName = ".mdb" Then
            MessageBox.Show("Sie haben angegeben, dass Sie Ihre Datenbank mit jemand teilen wollen. Es ist aber kein Datenbankname 
                                     gespeichert (Einstellungen/Datenbank teilen).", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        FTP_USERID = aktFTPUpdNutzer
        FTP_PASSWORT = aktFTPUpdKW

        FTPPfad = aktFTPUpdServer & aktFTPUpdOrdner & nutzDBName
        If Directory.Exists(Anwendungspfad & "Temp") = False Then
            Directory.CreateDirectory(Anwendungspfad & "Temp")
        End If

        Try
            FtpReq = CType(WebRequest.Create(FTPPfad), FtpWebRequest)
            With FtpReq
                ' Method is set twice; only the later value, GetDateTimestamp, is sent, and that
                ' request returns the file's time in LastModified.
                .Credentials = New NetworkCredential(FTP_USERID, FTP_PASSWORT) : .Method = "LIST" : .KeepAlive = True
                .Method = System.Net.WebRequestMethods.Ftp.GetDateTimestamp
            End With
            FtpResp = FtpReq.GetResponse

            iservertime = FtpResp.LastModified
            FtpResp.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Partnerdatenbank auf dem Server fehlt!")
            If FtpReq IsNot Nothing Then FtpReq.Abort()
            Exit Sub
        End Try

        If iservertime > iClienttime Then
            If File.Exists(Anwendungspfad & "Temp\" & nutzDBName) = True Then
                File.Delete(Anwendungspfad & "Temp\" & nutzDBName)
            End If
            Try
                Dim Webclient As New WebClient
                Webclient.Credentials = New NetworkCredential(aktFTPUpdNutzer, aktFTPUpdKW)
                My.Computer.FileSystem.WriteAllBytes(Anwendungspfad & "Temp\" & nutzDBName, Webclient.DownloadData(FTPPfad), False)
                Webclient.Dispose()

                FtpReq.Abort()

                ' The old file in Daten is deleted only when the download produced a Temp file, so
                ' the Copy below needs no overwrite flag.
                If File.Exists(Anwendungspfad & "Temp\" & nutzDBName) And File.Exists(Anwendungspfad & "Daten\" & nutzDBName) = True Then
                    File.Delete(Anwendungspfad & "Daten\" & nutzDBName)
                End If
                System.IO.File.Copy(Anwendungspfad & "Temp\" & nutzDBName, Anwendungspfad & "Daten\" & nutzDBName)
            Catch ex As Exception
                MessageBox.Show(ex.Message & Environment.NewLine & "Download der Adressliste vom Server fehlgeschlagen!")
                FtpReq.Abort()
                Exit Sub
            End Try
        End If
    End Sub

    Function CentimetersToPoints(ByVal cm As Double) As Double
        ' 2.54 cm equals 72 points, so 1 cm gives 72 / 2.54, about 28.35 points.
        CentimetersToPoints = cm * 72 / 2.54
    End Function
    ''' <summary>
    ''' Shows a modal 400 by 140 window with the Inputtext label and a box that starts with Input.
    ''' Whatever is in the box afterwards is written back to Input and returned, whether OK or
    ''' Cancel closed the window, so the caller cannot tell them apart from the return value.
    ''' </summary>
    Function ShowInputDialog(ByRef Input As String) As String
        Dim size As System.Drawing.Size = New System.Drawing.Size(400, 140)
        Inputbox = New System.Windows.Forms.Form()
        Inputbox.FormBorderStyle = FormBorderStyle.Fixed3D
        Inputbox.ClientSize = size
        Inputbox.Text = "zendedor-Adressbuch"
        Inputbox.StartPosition = FormStartPosition.CenterParent
        Inputbox.MinimizeBox = False
        Inputbox.MaximizeBox = False
        ' Frmdeck must exist already, since its icon and font family are copied.
        Inputbox.Icon = Frmdeck.Icon

        ' Schriftart aus Hauptform übernehmen
        Inputbox.Font = New Font(Frmdeck.Font.FontFamily, 9)

        Label = New Label()
        Label.Size = New Size(size.Width - 10, 40)
        Label.Location = New Point(15, 5)
        Label.Text = Inputtext
        Inputbox.Controls.Add(Label)

        Textbox = New TextBox()
        Textbox.Size = New Size(size.Width - 30, 23)
        Textbox.Location = New Point(15, 60)
        Textbox.Text = Input
        Inputbox.Controls.Add(Textbox)

        Dim Button As Button
        Button = New Button()
        Button.DialogResult = DialogResult.OK
        Button.Name = "okButton"
        Button.Size = New Size(75, 30)
        Button.Text = "OK"
        ' With a width of 400, OK spans 120 to 195 and Cancel spans 205 to 280, so the pair sits
        ' centred on x = 200 with a gap of 10.
        Button.Location = New Point(size.Width / 2 - 80, 100)
        OKButton = Button
        Inputbox.Controls.Add(OKButton)

        Button = New Button()
        Button.DialogResult = DialogResult.Cancel
        Button.Name = "cancelButton"
        Button.Size = New Size(75, 30)
        Button.Text = "Cancel"
        Button.Location = New Point(size.Width / 2 + 5, 100)
        CancelButton = Button
        Inputbox.Controls.Add(CancelButton)

        ' Enter triggers OK and Esc triggers Cancel, because these buttons carry those
        ' DialogResults.
        Inputbox.AcceptButton = OKButton
        Inputbox.CancelButton = CancelButton

        Inputbox.ShowDialog()
        ' The text is read before Dispose, while the control still exists.
        Input = Textbox.Text
        Inputbox.Dispose()
        Return Input
    End Function

    ''' <summary>
    ''' Works the same way as IsNumeric: True whenever the text converts to an Integer.
    ''' </summary>
    Public Function IsZiffer(ByVal Text As String) As Boolean
        Try : Dim Value As Integer = Text : Return True
        Catch ex As Exception : Return False
        End Try
    End Function
    ''' <summary>
    ''' Uploads a local file to the given FTP address, with credentials chosen by FTPZweck. A
    ''' failure is shown in a message and sets Fehler to True; Fehler is never set back to False
    ''' here, so callers reset it beforehand.
    ''' </summary>
    Sub UploadFile(ByVal address As String, ByVal fileName As String)
        Dim userid As String = ""
        Dim kw As String = ""
        If FTPZweck = "Handyliste" Then
            userid = aktFTPHLNutzer
            kw = aktFTPHLKW
        End If
        If FTPZweck = "PartnerDB" Then
            userid = aktFTPUpdNutzer
            kw = aktFTPUpdKW
        End If
        Dim Webclient As New WebClient
        Webclient.Credentials = New NetworkCredential(userid, kw)
        With Webclient
            Try
                .UploadFile(address, fileName)
                ' Waits one second after a successful upload before going on.
                Thread.Sleep(1000)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Fehler = True
            End Try
            .Dispose()
            .Credentials = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Replaces umlauts, ß, apostrophes, parentheses and the acute accent in Umlaut with HTML
    ''' character entities; the acute accent becomes &amp;#39;, the numeric entity for an
    ''' apostrophe. An ampersand that is already in the text is left unchanged, and a Nothing value
    ''' in Umlaut throws.
    ''' </summary>
    Sub Umlaute_einfügen()
        'an den Bezeichnungen
        Umlaut = Umlaut.Replace("ß", "&szlig;")
        Umlaut = Umlaut.Replace("ö", "&ouml;")
        Umlaut = Umlaut.Replace("ü", "&uuml;")
        Umlaut = Umlaut.Replace("ä", "&auml;")
        Umlaut = Umlaut.Replace("'", "&apos;")
        Umlaut = Umlaut.Replace("(", "&lpar;")
        Umlaut = Umlaut.Replace(")", "&rpar;")
        Umlaut = Umlaut.Replace("Ä", "&Auml;")
        Umlaut = Umlaut.Replace("Ü", "&Uuml;")
        Umlaut = Umlaut.Replace("Ö", "&Ouml;")
        Umlaut = Umlaut.Replace("´", "&#39;")
    End Sub

    ''' <summary>
    ''' Replaces every lowercase occurrence of oe, ue and ae anywhere in the text, not just whole
    ''' words. So "Mueller" becomes "Müller", while capitalised forms such as "Oe" stay as they are.
    ''' </summary>
    Sub UEändern()
        'falls Umlaute falsch geschrieben sind
        Umlaut = Umlaut.Replace("oe", "ö")
        Umlaut = Umlaut.Replace("ue", "ü")
        Umlaut = Umlaut.Replace("ae", "ä")
    End Sub

End Module
