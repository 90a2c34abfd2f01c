Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Adressenverwaltung.Frmdeck
        End Sub
    End Class
End Namespace
