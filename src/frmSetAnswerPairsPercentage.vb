''' <summary>
''' Form whose buttons either hide it or pass a fixed file path under the application folder to
''' SetAnswerPercentageCode.SaveDataGridAsCsv, disabling each button while its handler runs.
''' </summary>
Public Class frmSetAnswerPairsPercentage
    Private Sub btnSATp_Click(sender As Object, e As EventArgs) Handles btnSATp.Click
        btnSATp.Enabled = False
        Try
            Me.Hide()
        Finally
            btnSATp.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Hiding the form below keeps the instance rather than closing it.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim strFileName As String = String.Format("{0}\Database\Other\PairsPercent.txt", My.Application.Info.DirectoryPath)
        btnSave.Enabled = False
        Try
            Dim setAnswerPercentageCode As New SetAnswerPercentageCode()
            setAnswerPercentageCode.SaveDataGridAsCsv(strFileName)
        Finally
            btnSave.Enabled = True
        End Try
    End Sub
End Class
