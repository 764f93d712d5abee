Imports System.Drawing.Printing

Public Class frmBetweenLastSetAnswers
    Dim toolTip As New ToolTip()

    Private Sub frmBLSA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadBLSAData()
    End Sub

    Private Sub LoadBLSAData()
        dgvBLSA.Rows.Clear()

        ' Track occurrences of each answer across filters
        Dim updatedAnswerOccurrences As New Dictionary(Of String, List(Of Integer)) ' Key: Answer, Value: List of filter numbers

        ' Relative path, so it resolves against the process's current working directory, not the
        ' executable's folder.
        Dim baseFolderPath As String = "Database/Previous/TestMode"

        ' Loop through Filter1.txt to Filter29.txt
        For filterNumber As Integer = 1 To 29
            Dim filePath As String = System.IO.Path.Combine(baseFolderPath, $"Filter{filterNumber}.txt")
            ' If the file doesn't exist, skip to next
            If Not IO.File.Exists(filePath) Then
                Continue For
            End If

            ' Each line counts separately, so an answer listed twice in one file adds that filter
            ' number twice and raises Count by two.
            For Each line As String In IO.File.ReadLines(filePath)
                Dim values() As String = line.Split(" "c)
                If values.Length > 0 Then
                    Dim answer As String = values(0).Trim()
                    ' Add the filter number to the answer's occurrence list
                    If Not updatedAnswerOccurrences.ContainsKey(answer) Then
                        ' Every key gets at least one filter number here, so each occurrence list
                        ' is never empty and First and Last below always have a value.
                        updatedAnswerOccurrences(answer) = New List(Of Integer)()
                    End If
                    updatedAnswerOccurrences(answer).Add(filterNumber)
                End If
            Next
        Next

        ' Define DataGridView columns
        With dgvBLSA.Columns
            ' Columns are rebuilt on every load so that reloading never duplicates them.
            .Clear()
            .Add("Filter", "Filter")
            .Add("Answer", "Answer")
            .Add("Count", "Count")
            .Add("Last Seen", "Last Seen")
            .Add("Gap", "Gap")
        End With

        ' Sort the updated answers by smallest filter number
        Dim sortedBLSAnswers = updatedAnswerOccurrences _
        .Select(Function(kvp) New With {
            .Answer = kvp.Key,
            .Occurrences = kvp.Value.OrderBy(Function(x) x).ToList()
        }) _
        .OrderBy(Function(item) item.Occurrences.First())

        ' Populate the DataGridView
        dgvBLSA.Rows.Clear()
        For Each item In sortedBLSAnswers
            ' Files are read in ascending filter order, so the occurrence list is already sorted,
            ' and its first value is the ordering key.
            Dim Answer As String = item.Answer
            Dim occurrences As List(Of Integer) = item.Occurrences
            Dim count As Integer = occurrences.Count

            ' Calculate Last Seen (latest filter number)
            Dim lastSeen As Integer = occurrences.Last()

            ' Calculate Gap (difference between last two occurrences, or the last seen filter if only one occurrence)
            Dim gap As Integer = If(occurrences.Count > 1, occurrences(occurrences.Count - 2), 0)
            ' For occurrences 3, 7, 12: Last Seen is 12 and Gap is 12 - 7 = 5. For a single
            ' occurrence of 9, Gap is 9 - 0 = 9. A repeat within one filter gives a Gap of 0.
            gap = lastSeen - gap

            ' Calculate Average Gap
            Dim avgGap As Double = If(occurrences.Count > 1,
                                  occurrences.Skip(1).Select(Function(x, i) x - occurrences(i)).Average(),
                                  0)

            ' Add data to the DataGridView
            ' The grid has no column for the average gap: Windows drops such a value, Mono throws.
            dgvBLSA.Rows.Add(lastSeen, Answer, count, lastSeen, gap)
        Next

        mdlDataGridViewHelper.SetDataGridViewStyles(dgvBLSA)
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim saveFileDialog As New SaveFileDialog()
        saveFileDialog.Filter = "CSV Files (*.csv)|*.csv"
        saveFileDialog.Title = "Save Between Last Data"

        If saveFileDialog.ShowDialog() = DialogResult.OK Then
            Dim csvContent As New System.Text.StringBuilder()

            ' Add headers from the DataGridView columns
            For Each column As DataGridViewColumn In dgvBLSA.Columns
                csvContent.Append(column.HeaderText & ",")
            Next
            ' The grid always has columns after load, so there is a trailing comma to drop.
            csvContent.Length -= 1 ' Remove the last comma
            csvContent.AppendLine()

            ' Add data rows from the DataGridView
            For Each row As DataGridViewRow In dgvBLSA.Rows
                If Not row.IsNewRow Then
                    For Each cell As DataGridViewCell In row.Cells
                        ' Empty cells become empty fields, so each row keeps the same field count
                        ' as the header.
                        csvContent.Append(cell.Value?.ToString() & ",")
                    Next
                    csvContent.Length -= 1 ' Remove the last comma
                    csvContent.AppendLine()
                End If
            Next

            ' Save the CSV content to the file
            System.IO.File.WriteAllText(saveFileDialog.FileName, csvContent.ToString())
            MessageBox.Show("Data saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Create a PrintDocument and set up the print handler
        Dim printDoc As New PrintDocument()
        AddHandler printDoc.PrintPage, AddressOf PrintBLSAPageHandler

        ' Show the print dialog
        Dim printDialog As New PrintDialog()
        printDialog.Document = printDoc
        If printDialog.ShowDialog() = DialogResult.OK Then
            printDoc.Print()
        End If
    End Sub

    ''' <summary>
    ''' HasMorePages is never set, so everything is drawn on a single page.
    ''' </summary>
    Private Sub PrintBLSAPageHandler(sender As Object, e As PrintPageEventArgs)
        ' Mono's printer draws text in points: with the page in points scaled by 0.72, one unit
        ' stays 1/100 inch for text and shapes alike.
        e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ScaleTransform(0.72F, 0.72F)
        ' Define the font and brush for drawing text
        Dim printFont As New Font("Arial", 10)
        Dim printBrush As New SolidBrush(Color.Black)

        ' Start at the top-left corner of the printable area
        Dim xPos As Integer = e.MarginBounds.Left
        Dim yPos As Integer = e.MarginBounds.Top

        ' Print the column headers
        For Each column As DataGridViewColumn In dgvBLSA.Columns
            e.Graphics.DrawString(column.HeaderText, printFont, printBrush, xPos, yPos)
            ' Each column gets a fixed 100-unit slot, so longer text can run into the next column.
            xPos += 100 ' Adjust the spacing as needed
        Next

        ' Move to the next line
        yPos += 20

        ' Print the data rows
        For Each row As DataGridViewRow In dgvBLSA.Rows
            If Not row.IsNewRow Then
                xPos = e.MarginBounds.Left
                For Each cell As DataGridViewCell In row.Cells
                    e.Graphics.DrawString(cell.Value?.ToString(), printFont, printBrush, xPos, yPos)
                    xPos += 100 ' Adjust the spacing as needed
                Next
                yPos += 20 ' Move to the next line
            End If
        Next
        printFont.Dispose()
        printBrush.Dispose()
    End Sub

    Private Sub btnBLClose_Click(sender As Object, e As EventArgs) Handles btnBLClose.Click
        btnBLClose.Enabled = False
        Try
            Me.Dispose()
        Finally
            btnBLClose.Enabled = True
        End Try
    End Sub

    Private Sub dgvBLSA_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvBLSA.CellMouseMove
        ' The tooltip is attached to the whole grid, so the last header text shown also appears
        ' while hovering over data cells.
        If e.RowIndex = -1 Then ' Check if the mouse is hovering over the header row
            Dim columnName As String = dgvBLSA.Columns(e.ColumnIndex).Name
            Select Case columnName
                Case "Filter"
                    ' The 1-29 range matches the file loop in LoadBLSAData.
                    toolTip.SetToolTip(dgvBLSA, "Indicates the filter number (1-29) where the answer was found.")
                Case "Answer"
                    toolTip.SetToolTip(dgvBLSA, "Extracted number from the dataset.")
                Case "Count"
                    toolTip.SetToolTip(dgvBLSA, "Total occurrences of this answer across all filters.")
                Case "Last Seen"
                    toolTip.SetToolTip(dgvBLSA, "The most recent filter where this answer appeared.")
                Case "Gap"
                    toolTip.SetToolTip(dgvBLSA, "Difference between the last two appearances of this answer.")
                Case "Average Gap"
                    toolTip.SetToolTip(dgvBLSA, "Average interval between occurrences of this answer.")
            End Select
        End If
    End Sub
End Class
