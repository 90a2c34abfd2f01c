Public Class FrmJournal
End Class
