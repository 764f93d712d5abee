''' <summary>
''' Closes and disposes the form from its close button; the load handler is empty.
''' </summary>
Public Class SetAnswersLastFailed

    Private Sub SetAnswersMostCommonFailed_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnSAMCFClose_Click(sender As Object, e As EventArgs) Handles btnSAMCFClose.Click

        ' Disabled while closing; Finally re-enables it even if Close or Dispose throws.
        btnSAMCFClose.Enabled = False

        Try
            Close()
            Dispose()
        Finally
            btnSAMCFClose.Enabled = True
        End Try

    End Sub
End Class
