Public Class ViewResults
    Private Sub ViewResults_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The designer defines eight columns; setting the count to seven drops the last one,
        ' PowerPlay.
        DgvView_Results.ColumnCount = 7
        DgvView_Results.Columns(0).Name = "WB 1"
        DgvView_Results.Columns(1).Name = "WB 2"
        DgvView_Results.Columns(2).Name = "WB 3"
        DgvView_Results.Columns(3).Name = "WB 4"
        DgvView_Results.Columns(4).Name = "WB 5"
        DgvView_Results.Columns(5).Name = "PB"
        DgvView_Results.Columns(6).Name = "Winnings"

        ' Each row supplies three cells; the remaining four are null and show the grid's
        ' NullValue, "00".
        Dim row As String() = New String() {"", "", ""}
        DgvView_Results.Rows.Add(row)
        row = New String() {"", "", ""}
        DgvView_Results.Rows.Add(row)
        row = New String() {"", "", ""}
        DgvView_Results.Rows.Add(row)
        row = New String() {"", "", ""}
        DgvView_Results.Rows.Add(row)
        Application.DoEvents()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Button1.Enabled = False
        Try
            Me.Close()
            Me.Dispose()
        Finally
            Button1.Enabled = True
        End Try

    End Sub

End Class
