''' <summary>
''' Fills Shielding1 with every record when the form opens; Shielding1 feeds both bound text boxes.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Shielding1.FillAll()
    End Sub

End Class
