' Sends one plain-text email, with optional file attachments, over SMTP. On load, the form copies
' the recipient from Frmdeck and the sender account settings from shared values into labels. The
' send handler then builds the client from those labels, except SSL, which it reads from nutzSSL
' directly. The grid holds one attachment path per row: the file dialog adds rows and a
' double-click removes one. A send attempt asks for confirmation, needs a non-empty SMTP host,
' reports success or the exception text, and then closes the form.
Imports System.Net
Imports System.Net.Mail

Public Class FrmEmail
    Private ReadOnly objMessage As Object
    Private Sub FrmEmail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The labels serve as the account store, and CmdOK_Click reads their Text when it sends.
        tbEmpf.Text = Frmdeck.tbEmail.Text
        lblName.Text = nutzEmail
        lblSMTP.Text = nutzSMTP
        lblBenutzername.Text = nutzBenutzername
        lblKW.Text = nutzKW
        lblPort.Text = nutzPort
        ' Column 0 holds the full file path that CmdOK_Click turns into an attachment.
        Dgvandere.Columns(0).Width = 270
    End Sub

    Private Sub CmdAndere_Click(sender As Object, e As EventArgs) Handles cmdAndere.Click

        OpenFileDialog1.InitialDirectory = Anwendungspfad
        OpenFileDialog1.Title = "Datei zum versenden auswählen"
        OpenFileDialog1.Multiselect = False
        With OpenFileDialog1
            'Datei einlesen, welche verschickt werden soll. 
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Each pick adds a row, so choosing the same file twice attaches it twice.
                Dgvandere.Rows.Add(OpenFileDialog1.FileName)
            End If
        End With
    End Sub

    Private Sub Dgvandere_DoubleClick(sender As Object, e As EventArgs) Handles Dgvandere.DoubleClick
        If Dgvandere.CurrentRow IsNot Nothing Then
            Dgvandere.Rows.RemoveAt(Dgvandere.CurrentRow.Index)
        End If
    End Sub

    Private Sub CmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        'Sicherheitsabfrage
        DialogResult = MessageBox.Show("Email an " & tbEmpf.Text & " senden?", "Email", MessageBoxButtons.YesNo,
        MessageBoxIcon.Question)
        If DialogResult = DialogResult.No Then Exit Sub
        ' Only an empty host is caught here; a wrong host shows up as an exception from Send.
        If lblSMTP.Text.Length = 0 Then
            MessageBox.Show("Kein SMTP - Server angegeben! Email kann nicht gesendet werden.",
                            "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' Send runs synchronously on the UI thread, and the disabled button blocks a second click
        ' meanwhile.
        cmdOK.Enabled = False
        Dim msgData As New MailMessage
        'Credentials mit Absenderdaten füllen.
        Dim credentials As New NetworkCredential With {
            .UserName = lblBenutzername.Text,
            .Password = lblKW.Text
        }
        msgData.IsBodyHtml = False
        Try
            'Eine Mail wird mit Absenderdaten und SMTP-Daten erstellt
            ' A port that is no number fails here, inside the Try.
            Dim smtp As New SmtpClient With {
                .Host = lblSMTP.Text,
                .Port = CType(lblPort.Text, Integer),
                .UseDefaultCredentials = False,
                .Credentials = credentials,
                .EnableSsl = (nutzSSL = "1")
            }

            'Betrifft wird gesetzt
            'Absender, Empfänger und Inhalt der Mail wird gesetzt
            msgData.From = New MailAddress(lblName.Text)
            ' Add parses the text, so comma-separated addresses work, but a malformed one throws
            ' into the Catch.
            msgData.To.Add(tbEmpf.Text)
            msgData.Subject = tbBetr.Text
            msgData.Body = RichTextBox1.Text
            If Dgvandere.Rows.Count > 0 Then
                For i As Integer = 0 To Dgvandere.Rows.Count - 1
                    ' A file that was moved or deleted after being picked throws here, and then
                    ' nothing is sent.
                    Dim attachment As New Attachment(Dgvandere.Item(0, i).Value.ToString)
                    msgData.Attachments.Add(attachment)
                Next
            End If

            'Die Mail wird abgeschickt
            smtp.Send(msgData)
            smtp.Dispose()
            MessageBox.Show("E-Mail gesendet.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' The form still closes after a failure, so a retry means opening it again.
            MessageBox.Show(ex.Message & Environment.NewLine & "Email an '" & tbEmpf.Text & "' fehlgeschlagen!")
        End Try
        ' Releases the attached files.
        msgData.Dispose()
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub


End Class
