Imports System.IO

Module mdlSaveDataGridToFile
Public Class DataGridSaver

    ''' <summary>
    ''' Writes the grid as tab-separated text: a header line, then one line per row with cells in
    ''' column-index order. Any existing file at filePath is overwritten.
    ''' </summary>
    Public Shared Sub SaveDataGridToTextFile(dataGridView As DataGridView, filePath As String)
        If dataGridView Is Nothing Then
            Throw New ArgumentNullException(NameOf(dataGridView))
        End If

        Using writer As New StreamWriter(filePath)
            ' Write column headers
            For i As Integer = 0 To dataGridView.Columns.Count - 1
                writer.Write(dataGridView.Columns(i).HeaderText)
                If i < dataGridView.Columns.Count - 1 Then
                    writer.Write(vbTab) ' Separate columns with tabs
                End If
            Next
            writer.WriteLine() ' End the header line

            ' Write data rows
            For Each row As DataGridViewRow In dataGridView.Rows
                ' Skips the empty placeholder row that the grid shows for entering new data.
                If Not row.IsNewRow Then
                    For i As Integer = 0 To dataGridView.Columns.Count - 1
                        ' A cell whose Value is Nothing writes nothing, which leaves an empty
                        ' field between its tabs. Other values are written as-is through ToString.
                        writer.Write(row.Cells(i).Value?.ToString())
                        If i < dataGridView.Columns.Count - 1 Then
                            writer.Write(vbTab) ' Separate columns with tabs
                        End If
                    Next
                    writer.WriteLine() ' End the data line
                End If
            Next
        End Using
    End Sub
End Class
End Module
