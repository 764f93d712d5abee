Public Class ViewResults
    Private Sub ViewResults_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DgvView_Results.ColumnCount = 8
        DgvView_Results.Columns(0).Name = "WB 1"
        DgvView_Results.Columns(1).Name = "WB 2"
        DgvView_Results.Columns(2).Name = "WB 3"
        DgvView_Results.Columns(3).Name = "WB 4"
        DgvView_Results.Columns(4).Name = "WB 5"
        DgvView_Results.Columns(5).Name = "PB"
        DgvView_Results.Columns(6).Name = "Winnings"
        DgvView_Results.Columns(7).Name = "PowerPlay"

        ' One row per line of the last check that matched a number, with the totals up to that
        ' line. Numbers it did not match are null and show the grid's NullValue, "00".
        For k As Integer = 1 To x_Count
            If WB1_DgV(k) & WB2_DgV(k) & WB3_DgV(k) & WB4_DgV(k) & WB5_DgV(k) & PB_DgV(k) <> String.Empty Then
                DgvView_Results.Rows.Add(WB1_DgV(k), WB2_DgV(k), WB3_DgV(k), WB4_DgV(k), WB5_DgV(k), PB_DgV(k),
                                         Format(Win_Total_DG(k), "Currency"), Format(Win_Total_PowerP_DG(k), "Currency"))
            End If
        Next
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
