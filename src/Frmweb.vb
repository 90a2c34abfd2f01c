Public Class Frmweb

    Private Sub Frmweb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The address of the chosen entry, as the button checked it is not empty.
        Me.Text = "Homepage " & Frmdeck.tbWeb.Text
        WebBrowser1.Navigate(Frmdeck.tbWeb.Text)
    End Sub

    ''' <summary>Asked for again while it is open, the form shows the address now chosen.</summary>
    Public Shadows Sub Show()
        If Visible Then Frmweb_Load(Me, EventArgs.Empty)
        MyBase.Show()
    End Sub
End Class
