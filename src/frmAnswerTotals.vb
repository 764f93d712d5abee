''' <summary>
''' Closes and disposes this form when btnATC is clicked, keeping the button disabled while that
''' runs.
''' </summary>
Public Class frmAnswerTotals

    Private Sub frmAnswerTotals_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnATC_Click(sender As Object, e As EventArgs) Handles btnATC.Click
        btnATC.Enabled = False
        Try
            Me.Close()
            Me.Dispose()
        Finally
            btnATC.Enabled = True
        End Try
    End Sub
End Class
