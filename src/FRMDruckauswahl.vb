''' <summary>
''' Fills Panel1 on load with unchecked check boxes, one per Frmdeck.Dgv1 column with non-empty
''' Spaltentext, laid out in rows, and shows nutzNam.
''' </summary>
Public Class FRMDruckauswahl
    Private Sub FRMDruckauswahl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblnutzNam.Text = nutzNam

        Dim x, y As Integer
        x = 20
        y = 20

        ' Slots for columns with empty heading text stay Nothing.
        Dim CHBox(Frmdeck.Dgv1.Columns.Count - 1) As CheckBox

        For i = 0 To Frmdeck.Dgv1.Columns.Count - 1

            ' Spaltentext is read by column index, so it needs an entry for every Dgv1 column.
            If Spaltentext(i) = "" Then
                Continue For
            End If

            CHBox(i) = New CheckBox
            With CHBox(i)
                .AutoSize = True
                .Checked = False
                .Location = New Point(x, y)
                .Name = "CHBox" & i
                .Size = New Size(160, 20)
                .Text = Spaltentext(i)
            End With

            ' x steps 20, 180, 340, 500, 660, so each row holds five boxes before wrapping.
            If x Mod 660 = 0 Then
                x = 20
                y = y + 30
            Else
                x = x + 160
            End If
        Next

        ' Since x and y advance only for created boxes, skipped columns leave no gaps in the grid.
        For i = 0 To Frmdeck.Dgv1.Columns.Count - 1
            Panel1.Controls.Add(CHBox(i))
        Next

    End Sub

End Class
