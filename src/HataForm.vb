''' <summary>
''' Form whose exit button closes it; its load handler does nothing.
''' </summary>
Public Class HataForm

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub HataForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
