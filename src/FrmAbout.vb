''' <summary>
''' Fills the about box on load with the program name, the version from aktversion and the user from
''' nutzNam, and closes it when OK is clicked.
''' </summary>
Public Class FrmAbout

    Private Sub FrmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblProgramm.Text = "zendedor - Adressbuch"
        lblVersion.Text = "Version: " & aktversion
        lblNutzer.Text = "Nutzer: " & nutzNam
    End Sub

    Private Sub CmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
