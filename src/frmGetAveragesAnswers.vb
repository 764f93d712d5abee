Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
''' <summary>
''' Counts how often each answer occurs in each test-mode filter file, Filter1 to Filter29, and
''' lists each count with its average over the 29 filters.
''' </summary>
Public Class frmGetAveragesAnswers
    Private printRowIndex As Integer

    Private Sub frmGetAveragesAnswers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Dictionary to store answers and their count for each filter
        Dim answersByFilter As New Dictionary(Of String, Dictionary(Of Int32, Int32))()

        ' Define the directory path
        Dim directoryPath As String = "Database/Previous/TestMode"

        ' Loop through each filter file
        For filterIndex As Int32 = 1 To 29
            ' The relative path resolves against the current working directory. A missing file is
            ' skipped without notice.
            Dim filePath As String = IO.Path.Combine(directoryPath, $"Filter{filterIndex}.txt")

            ' Process the file if it exists
            If File.Exists(filePath) Then
                For Each line As String In File.ReadLines(filePath)
                    ' Split always returns at least one element, so every line, blank ones
                    ' included, is counted under its first space-separated token.
                    Dim parts() As String = line.Split(" "c)
                    If parts.Length > 0 Then
                        Dim answer As String = parts(0).Trim()
                        ' The outer key is the answer and the inner key is the filter number. An
                        ' answer seen in three filters gives three rows.
                        If Not answersByFilter.ContainsKey(answer) Then
                            answersByFilter(answer) = New Dictionary(Of Int32, Int32)()
                        End If

                        If answersByFilter(answer).ContainsKey(filterIndex) Then
                            answersByFilter(answer)(filterIndex) += 1
                        Else
                            answersByFilter(answer)(filterIndex) = 1
                        End If
                    End If
                Next
            End If
        Next

        ' Populate DataGridView
        With dgvGetAverageAnswer
            ' The column order here must match the order of the values in the Rows.Add arrays
            ' below.
            .Columns.Clear()
            .Columns.Add("Filter", "Filter")
            .Columns.Add("Answer", "Answer")
            .Columns.Add("Count", "Count")
            .Columns.Add("Average", "Average")

            ' Flatten answers by filter
            Dim flatData = From kvp In answersByFilter
                           From fileNum In kvp.Value
                           Select New With {
                               .Filter = fileNum.Key,
                               .Answer = kvp.Key,
                               .Count = fileNum.Value
                           }

            ' Sort data by filter number
            Dim sortedData = flatData.OrderBy(Function(item) item.Filter).ToList()

            ' Populate DataGridView with sorted data
            dgvGetAverageAnswer.Rows.Clear()
            ' The average is the answer's count over all filters divided by 29, however many files
            ' exist. For example, a total of 10 gives 10 / 29, shown as 0.34.
            For Each item In sortedData
                ' Calculate the average
                Dim average As Double = answersByFilter(item.Answer).Values.Sum() / 29.0

                ' Add the row to the DataGridView
                dgvGetAverageAnswer.Rows.Add(New Object() {item.Filter, item.Answer, item.Count, Math.Round(average, 2).ToString()})
            Next


            ' Apply styles
            SetDataGridViewStyles(dgvGetAverageAnswer)
        End With
    End Sub

#Region "Save And Print Section"

    ''' <summary>
    ''' Nothing is written if the dialog is cancelled. File.WriteAllText replaces any existing file.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Show SaveFileDialog to specify save location and filename
        Dim saveFileDialog As New SaveFileDialog()
        saveFileDialog.Filter = "CSV Files (*.csv)|*.csv"
        saveFileDialog.Title = "Save Average Answers Data"
        If saveFileDialog.ShowDialog() = DialogResult.OK Then
            ' Use StringBuilder to build CSV content
            Dim csvContent As New StringBuilder()

            ' Add headers
            For Each column As DataGridViewColumn In dgvGetAverageAnswer.Columns
                csvContent.Append(column.HeaderText & ",")
            Next
            ' This assumes at least one column; with none, Length would become -1 and throw.
            csvContent.Length -= 1 ' Remove last comma
            csvContent.AppendLine()

            ' Add rows
            For Each row As DataGridViewRow In dgvGetAverageAnswer.Rows
                ' This skips the placeholder row the grid keeps for user entry.
                If Not row.IsNewRow Then
                    For Each cell As DataGridViewCell In row.Cells
                        csvContent.Append(cell.Value?.ToString() & ",")
                    Next
                    csvContent.Length -= 1 ' Remove last comma
                    csvContent.AppendLine()
                End If
            Next

            ' Write CSV content to file
            File.WriteAllText(saveFileDialog.FileName, csvContent.ToString())

            MessageBox.Show("Data saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Dim printDocument As New PrintDocument()
        AddHandler printDocument.PrintPage, AddressOf PrintPageHandler
        Dim printDialog As New PrintDialog()
        printDialog.Document = printDocument
        If printDialog.ShowDialog() = DialogResult.OK Then
            printRowIndex = 0
            printDocument.Print()
        End If
    End Sub

    Private Sub PrintPageHandler(sender As Object, e As PrintPageEventArgs)
        ' Mono's printer draws text in points: with the page in points scaled by 0.72, one unit
        ' stays 1/100 inch for text and shapes alike.
        e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ScaleTransform(0.72F, 0.72F)
        Dim printFont As New Font("Arial", 10)
        Dim printBrush As New SolidBrush(Color.Black)
        Dim xPos As Integer = e.MarginBounds.Left
        Dim yPos As Integer = e.MarginBounds.Top

        ' Print headers
        For Each column As DataGridViewColumn In dgvGetAverageAnswer.Columns
            e.Graphics.DrawString(column.HeaderText, printFont, printBrush, xPos, yPos)
            ' Printer graphics default to hundredths of an inch, so each column is one inch wide
            ' and each line below is 0.2 inch high.
            xPos += 100 ' Adjust as needed for column width
        Next
        yPos += 20

        ' Print rows
        For Each row As DataGridViewRow In dgvGetAverageAnswer.Rows
            If Not row.IsNewRow AndAlso row.Index >= printRowIndex Then
                If yPos + 20 > e.MarginBounds.Bottom AndAlso yPos > e.MarginBounds.Top + 20 Then
                    printRowIndex = row.Index
                    e.HasMorePages = True
                    Exit For
                End If
                xPos = e.MarginBounds.Left
                For Each cell As DataGridViewCell In row.Cells
                    e.Graphics.DrawString(cell.Value?.ToString(), printFont, printBrush, xPos, yPos)
                    xPos += 100 ' Adjust as needed for column width
                Next
                yPos += 20
            End If
        Next
        printFont.Dispose()
        printBrush.Dispose()
    End Sub
#End Region

    Private Sub btnGAAClose_Click(sender As Object, e As EventArgs) Handles btnGAAClose.Click
        btnGAAClose.Enabled = False
        Try
            Me.Close()
            Me.Hide()
        Finally
            btnGAAClose.Enabled = True
        End Try
    End Sub

End Class
