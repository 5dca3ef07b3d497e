''' <summary>
''' Closes this window when TButton1 is clicked, with no other logic.
''' </summary>
Public Class About

    Private Sub TButton1_Click(sender As Object, e As EventArgs) Handles TButton1.Click
        Close()
    End Sub
End Class
