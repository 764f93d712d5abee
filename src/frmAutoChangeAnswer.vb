''' <summary>
''' Closes this form when btnSABFNClose is clicked, then re-enables the button.
''' </summary>
Public Class frmAutoChangeAnswer
    Private Sub btnSABFNClose_Click(sender As Object, e As EventArgs) Handles btnSABFNClose.Click
        btnSABFNClose.Enabled = False
        Try
            Me.Close()
            Me.Hide()
        Finally
            btnSABFNClose.Enabled = True
        End Try
    End Sub
End Class
