Imports System.Threading
Imports Mono.Data.Sqlite
Imports Adressenverwaltung.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program as its start does, on one UI thread (the default form instances belong to the
''' thread that made them): a fresh run folder with the shipped databases, then Frmdeck. Message
''' boxes are answered from the queue Antworten (Yes or OK when it is empty); their texts are kept
''' in Meldungen. File dialogs take the next name of Dateien.
''' </summary>
Public Module Programm
    Public ReadOnly Meldungen As New List(Of String)
    Public ReadOnly Antworten As New Queue(Of DialogResult)
    Public ReadOnly Dateien As New Queue(Of String)
    Public ReadOnly Eingaben As New Queue(Of String)
    ''' <summary>"Print to file" is ticked in the next print dialogs.</summary>
    Public InDatei As Boolean
    ''' <summary>The print range of the next print dialogs: pages such as "2-2", "Auswahl" (the selection), or all.</summary>
    Public Druckbereich As String
    ''' <summary>The first page of the last preview, as the user sees it.</summary>
    Public Vorschauseite As Bitmap
    ''' <summary>The words of the last Gedruckt with their places in points (pdftotext -bbox).</summary>
    Public Wörter As String
    Public Const Pfad As String = "C:\zendedor - Adressbuch\"
    ''' <summary>Folders of the stand-in servers that test.sh starts (FTP on 2122, SMTP on 2526).</summary>
    Public ReadOnly FtpOrdner As String = If(Environment.GetEnvironmentVariable("ADR_FTP"), "/tmp/adr-test-ftp")
    Public ReadOnly Postfach As String = If(Environment.GetEnvironmentVariable("ADR_MAIL"), "/tmp/adr-test-mail")
    Public ReadOnly PdfOrdner As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
    Public Ordner As String
    Private Oberfläche As Control
    Private ReadOnly Bereit As New ManualResetEvent(False)

    Private Startfehler As Exception

    Private Sub UIThread()
        Try
            ' The program is German: dates such as "24.12.2026" are read and written as on a German system.
            Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("de-DE")
            Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.DefaultThreadCurrentCulture
            Oberfläche = New Control()
            Oberfläche.CreateControl()
            Dim Uhr As New System.Windows.Forms.Timer With {.Interval = 40}
            AddHandler Uhr.Tick, AddressOf Antworten_geben
            Uhr.Start()
        Catch ex As Exception
            Startfehler = ex
        End Try
        Bereit.Set()
        If Startfehler Is Nothing Then System.Windows.Forms.Application.Run()
    End Sub

    ''' <summary>Runs the action on the UI thread and passes on what it throws.</summary>
    Public Sub Auf(ByVal Aktion As Action)
        If Oberfläche Is Nothing Then
            Dim t As New Thread(AddressOf UIThread) With {.IsBackground = True}
            t.SetApartmentState(ApartmentState.STA)
            t.Start()
            Dim Gestartet = Bereit.WaitOne(TimeSpan.FromMinutes(1))
            If Not Gestartet OrElse Startfehler IsNot Nothing Then
                Dim Grund = If(Startfehler Is Nothing, "keine Antwort", Startfehler.ToString())
                Oberfläche = Nothing : Startfehler = Nothing : Bereit.Reset()
                Throw New TimeoutException("Die Oberfläche startet nicht: " & Grund)
            End If
        End If
        Dim Fehler As Exception = Nothing
        Dim Lauf = Oberfläche.BeginInvoke(New MethodInvoker(Sub()
                                                                Try
                                                                    Aktion()
                                                                Catch ex As Exception
                                                                    Fehler = ex
                                                                End Try
                                                            End Sub))
        If Not Lauf.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(2)) Then
            ' The UI thread hangs (a dialog nobody answers): the next test starts a new one.
            Dim Offen = String.Join(", ", System.Windows.Forms.Application.OpenForms.Cast(Of Form).Select(Function(f) f.Text))
            Oberfläche = Nothing : Bereit.Reset()
            Throw New TimeoutException("Keine Antwort der Oberfläche nach 2 Minuten; offen: " & Offen)
        End If
        If Fehler IsNot Nothing Then Throw New Exception(Fehler.Message, Fehler)
    End Sub

    Private ReadOnly Beantwortet As New List(Of Form)

    Private Sub Antworten_geben(sender As Object, e As EventArgs)
        ' A dialog that was closed may be shown again (the same file dialog): it is answered anew.
        For Each f In Beantwortet.Where(Function(b) Not b.Visible).ToList()
            f.Tag = Nothing
            Beantwortet.Remove(f)
        Next
        For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).Where(Function(o) Not o.InvokeRequired).ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso f.Tag Is Nothing Then
                f.Tag = "beantwortet" : Beantwortet.Add(f)
                Meldungen.Add(CStr(Feld(f, "msgbox_text")))
                Dim Knöpfe = Feld(f, "msgbox_buttons").ToString()
                Dim Antwort As DialogResult = If(Antworten.Count > 0, Antworten.Dequeue(), DialogResult.None)
                If Antwort = DialogResult.None Then Antwort = If(Knöpfe.StartsWith("YesNo"), DialogResult.Yes, DialogResult.OK)
                f.DialogResult = Antwort
            ElseIf f.GetType().Name = "DialogForm" AndAlso f.Visible AndAlso f.Tag Is Nothing AndAlso Steuerelemente(f).Any(Function(c) c.GetType().Name = "MWFFileView") Then
                ' A file dialog: its name box gets the next file, then Open or Save is pressed. Mono's
                ' file view makes thumbnails of pictures on a thread that holds a lock while it waits
                ' for this thread, and closing the dialog takes that lock: the dialog is answered
                ' holding the lock, or at a later tick while the thread waits.
                Dim Alle = Steuerelemente(f)
                Dim Vorschau = Feld(Alle.First(Function(c) c.GetType().Name = "MWFFileView"), "thumbCreator")
                Dim Sperre = If(Vorschau Is Nothing, New Object(), Feld(Vorschau, "lockobject"))
                If Not Monitor.TryEnter(Sperre) Then Continue For
                Try
                    f.Tag = "beantwortet" : Beantwortet.Add(f)
                    If Dateien.Count = 0 Then f.DialogResult = DialogResult.Cancel : Continue For
                    Alle.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = Dateien.Dequeue()
                    Alle.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                Finally
                    Monitor.Exit(Sperre)
                End Try
            ElseIf f.GetType().Name = "DialogForm" AndAlso f.Text = "Print" AndAlso f.Visible AndAlso f.Tag Is Nothing Then
                ' The print dialog starts on the printer the program asks for, as on Windows (Mono's
                ' dialog always shows the default printer); that printer is noted, then OK.
                f.Tag = "beantwortet" : Beantwortet.Add(f)
                Dim Dialog = CType(Feld(f, "owner"), PrintDialog)
                Dim Liste = Steuerelemente(f).OfType(Of ComboBox).First()
                If Liste.Items.Contains(Dialog.PrinterSettings.PrinterName) Then Liste.SelectedItem = Dialog.PrinterSettings.PrinterName
                Steuerelemente(f).OfType(Of CheckBox).First(Function(c) c.Text.StartsWith("Print to fil")).Checked = InDatei
                Dim Bereich = Steuerelemente(f).Where(Function(c) c.Parent IsNot Nothing AndAlso c.Parent.Text = "Print range").ToList()
                Dim Seiten = If(Druckbereich, "").Split("-"c)
                Bereich.OfType(Of RadioButton).First(Function(r) r.Text = If(Seiten.Length = 2, "Pa&ges", If(Druckbereich = "Auswahl", "&Selection", "&All"))).Checked = True
                If Seiten.Length = 2 Then
                    Dim Felder = Bereich.OfType(Of TextBox).OrderBy(Function(t) t.Left).ToList()
                    Felder(0).Text = Seiten(0) : Felder(1).Text = Seiten(1)
                End If
                Meldungen.Add("Drucker: " & Liste.Text)
                Steuerelemente(f).OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            ElseIf TypeOf f Is PrintPreviewDialog AndAlso f.Visible AndAlso f.Tag Is Nothing AndAlso Feld(CType(f, PrintPreviewDialog).PrintPreviewControl, "page_infos") IsNot Nothing Then
                ' The preview is closed once it has made its pages, as the user sees them.
                f.Tag = "beantwortet" : Beantwortet.Add(f)
                Dim Seiten = CType(Feld(CType(f, PrintPreviewDialog).PrintPreviewControl, "page_infos"), Printing.PreviewPageInfo())
                Vorschauseite = New Bitmap(Seiten(0).Image)
                Meldungen.Add("Vorschau: " & CType(f, PrintPreviewDialog).Document.DocumentName & ", " & Seiten.Length & " Seiten")
                f.DialogResult = DialogResult.OK
            ElseIf f Is Module1.Inputbox AndAlso f.Visible AndAlso f.Tag Is Nothing Then
                f.Tag = "beantwortet" : Beantwortet.Add(f)
                Meldungen.Add(Module1.Label.Text)
                Module1.Textbox.Text = If(Eingaben.Count > 0, Eingaben.Dequeue(), "")
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>A private field of a Mono WinForms object.</summary>
    Private Function Feld(ByVal o As Object, ByVal Name As String) As Object
        Return o.GetType().GetField(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(o)
    End Function

    Public Function Steuerelemente(ByVal f As Control) As List(Of Control)
        Dim Alle As New List(Of Control)
        Dim Stapel As New Stack(Of Control)(New Control() {f})
        While Stapel.Count > 0
            Dim c = Stapel.Pop() : Alle.Add(c)
            For Each k As Control In c.Controls : Stapel.Push(k) : Next
        End While
        Return Alle
    End Function

    ''' <summary>Lets the UI thread work (closing is posted under Mono) until the condition holds.</summary>
    Public Sub Warten(ByVal Bedingung As Func(Of Boolean))
        Dim Ende = Now.AddSeconds(20)
        While Not Bedingung() AndAlso Now < Ende
            System.Windows.Forms.Application.DoEvents()
            Thread.Sleep(20)
        End While
        Assert.True(Bedingung())
    End Sub

    ''' <summary>Clicks a button, menu item or any control as the user does.</summary>
    Public Sub Klicken(ByVal c As Object)
        If TypeOf c Is ToolStripItem Then
            CType(c, ToolStripItem).PerformClick()
        ElseIf TypeOf c Is Button Then
            CType(c, Button).PerformClick()
        Else
            c.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        End If
    End Sub

    ''' <summary>Runs the action and gives the text of the PDF file that it makes the printer write.</summary>
    Public Function Gedruckt(ByVal Aktion As Action) As String
        Dim Vorher = Directory.GetFiles(PdfOrdner, "*.pdf").ToList()
        Aktion()
        ' The printer writes its files a little later; all new files count once no size changes.
        Dim Ende = Now.AddSeconds(30)
        Dim Stand = ""
        Do
            Thread.Sleep(1500)
            Dim Jetzt = String.Join("|", Directory.GetFiles(PdfOrdner, "*.pdf").Except(Vorher).Select(Function(f) f & New FileInfo(f).Length))
            If Jetzt.Length > 0 AndAlso Jetzt = Stand Then Exit Do
            Stand = Jetzt
        Loop While Now < Ende
        Dim Text = ""
        Wörter = ""
        For Each PdfDatei As String In Directory.GetFiles(PdfOrdner, "*.pdf").Except(Vorher)
            For Each Art In {"-layout", "-bbox"}
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", Art & " """ & PdfDatei & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                If Art = "-layout" Then Text &= p.StandardOutput.ReadToEnd() Else Wörter &= p.StandardOutput.ReadToEnd()
                p.WaitForExit()
            Next
        Next
        Assert.False(String.IsNullOrWhiteSpace(Text))
        Return Text
    End Function

    ''' <summary>Where the printed word Wort starts, each time, in points from the paper's left edge.</summary>
    Public Function Links(ByVal Wort As String) As Double()
        Return Text.RegularExpressions.Regex.Matches(Wörter, "<word xMin=""([\d.]+)""[^>]*>" & Text.RegularExpressions.Regex.Escape(Wort) & "</word>").Cast(Of Text.RegularExpressions.Match).Select(Function(m) Double.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)).ToArray()
    End Function

    ''' <summary>Lays out a new run folder and starts the main window on it.</summary>
    Public Sub Starten(Optional ByVal Vorbereiten As Action = Nothing)
        Auf(Sub()
                For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).Where(Function(o) Not o.InvokeRequired).ToList()
                    f.Dispose()
                Next
                Module1.con.Close()
                Neu_wie_beim_Start(GetType(Module1))
                Neu_wie_beim_Start(GetType(modDB))
                MyProject.Forms.Frmdeck = Nothing
                Ordner = Path.Combine(Path.GetTempPath(), "adr" & Guid.NewGuid().ToString("N"))
                Directory.CreateDirectory(Ordner)
                Environment.CurrentDirectory = Ordner
                Dim Quelle As String = Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "src", "Daten")
                For Each db In {"adrnutz", "adrlist"}
                    Sql(Pfad & "Daten\" & db & ".mdb", File.ReadAllText(Path.Combine(Quelle, db & ".sql")))
                Next
                File.Copy(GetType(Frmdeck).Assembly.Location, Pfad & "Adressenverwaltung.exe")
                Meldungen.Clear()
                Antworten.Clear() : Dateien.Clear() : Eingaben.Clear() : InDatei = False : Druckbereich = Nothing
                If Vorbereiten IsNot Nothing Then Vorbereiten()
                MyProject.Forms.Frmdeck.Show()
            End Sub)
    End Sub

    ''' <summary>The module's globals as a new start of the program has them.</summary>
    Private Sub Neu_wie_beim_Start(ByVal Modul As Type)
        For Each f In Modul.GetFields(Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
            If f.IsLiteral OrElse f.IsInitOnly Then Continue For
            Dim Wert = f.GetValue(Nothing)
            If f.FieldType.IsArray AndAlso Wert IsNot Nothing Then
                f.SetValue(Nothing, Array.CreateInstance(f.FieldType.GetElementType(), CType(Wert, Array).Length))
            ElseIf Wert IsNot Nothing AndAlso Not f.FieldType.IsValueType AndAlso f.FieldType IsNot GetType(String) AndAlso f.FieldType.GetConstructor(Type.EmptyTypes) IsNot Nothing AndAlso Not GetType(Control).IsAssignableFrom(f.FieldType) Then
                f.SetValue(Nothing, Activator.CreateInstance(f.FieldType))
            Else
                f.SetValue(Nothing, If(f.FieldType.IsValueType, Activator.CreateInstance(f.FieldType), Nothing))
            End If
        Next
    End Sub

    ''' <summary>Runs SQL on a database file of the run folder; returns the rows of a query.</summary>
    Public Function Sql(ByVal Datei As String, ByVal Text As String, ParamArray Werte() As Object) As List(Of Object())
        Dim Zeilen As New List(Of Object())
        Using c As New SqliteConnection("Data Source=" & Datei)
            c.Open()
            Using cmd As New SqliteCommand(Text, c)
                For n = 0 To Werte.Length - 1
                    cmd.Parameters.AddWithValue("@" & n, Werte(n))
                Next
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        Dim z(r.FieldCount - 1) As Object
                        r.GetValues(z)
                        Zeilen.Add(z)
                    End While
                End Using
            End Using
        End Using
        Return Zeilen
    End Function

    Public Function Daten(ByVal Text As String, ParamArray Werte() As Object) As List(Of Object())
        Return Sql(Pfad & "Daten\adrlist.mdb", Text, Werte)
    End Function

    Public Function Nutzer(ByVal Text As String, ParamArray Werte() As Object) As List(Of Object())
        Return Sql(Pfad & "Daten\adrnutz.mdb", Text, Werte)
    End Function

    Friend ReadOnly Property Formulare As MyProject.MyForms
        Get
            Return MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property Deck As Frmdeck
        Get
            Return MyProject.Forms.Frmdeck
        End Get
    End Property
End Module
