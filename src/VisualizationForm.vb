''' <summary>
''' Shows the totals of the pattern analysis: one grid row per number with its count, in number
''' order. AnalyzePattern shows it as a dialog; Close ends the dialog.
''' </summary>
Public Class VisualizationForm

    Public Sub New(data As Dictionary(Of Integer, Integer))
        InitializeComponent()

        dgvVisualization.DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
        For Each numberCount In data.OrderBy(Function(pair) pair.Key)
            dgvVisualization.Rows.Add(numberCount.Key, numberCount.Value)
        Next
    End Sub
End Class
