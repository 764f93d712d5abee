''' <summary>
''' Closes and disposes the form when its close button is clicked.
''' </summary>
Public Class SetAnswersList

    Private Sub SetAnswersList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnSALClose_Click(sender As Object, e As EventArgs) Handles btnSALClose.Click

        ' Stays disabled until Finally, which runs even if Close or Dispose throws.
        btnSALClose.Enabled = False

        Try
            Close()
            Dispose()
        Finally
            btnSALClose.Enabled = True
        End Try

    End Sub
End Class
