' Counts the answers stored in up to 29 test-mode filter files and shows them in a grid as filter,
' answer and count rows. The user can export the grid to CSV or print it. Load builds the counts
' and fills the grid, and save and print read only the grid. Printing spans pages through
' printRowIndex, which the print button resets and the page handler advances.
Imports System.Data
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.ML
Imports Microsoft.WindowsAPICodePack.Shell

Public Class SetAnswersViewStats
    ''' <summary>
    ''' Index of the first grid row still to print, kept between PrintPage calls so each page
    ''' resumes where the last one stopped.
    ''' </summary>
    Private printRowIndex As Integer

    Private Sub SetAnswersViewStats_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim answerCounts As New Dictionary(Of String, Dictionary(Of Integer, Integer))()
        ' Relative path, so it resolves against the process's current directory.
        Dim folderPath As String = "Database/Previous/TestMode"

        ' Missing files are skipped and produce no rows for that filter number.
        For i As Integer = 1 To 29
            Dim answerFilePath As String = IO.Path.Combine(folderPath, $"Filter{i}.txt")
            If File.Exists(answerFilePath) Then
                For Each line As String In File.ReadLines(answerFilePath)
                    ' Only the first space-separated token counts as the answer. Split always
                    ' returns at least one element, so a blank line is counted under an empty
                    ' answer.
                    Dim parts As String() = line.Split(" "c)
                    If parts.Length > 0 Then
                        Dim answerText As String = parts(0).Trim()
                        If Not answerCounts.ContainsKey(answerText) Then
                            answerCounts(answerText) = New Dictionary(Of Integer, Integer)()
                        End If
                        ' For example, "yes" on two lines of Filter3.txt gives
                        ' answerCounts("yes")(3) = 2.
                        If answerCounts(answerText).ContainsKey(i) Then
                            answerCounts(answerText)(i) += 1
                        Else
                            answerCounts(answerText)(i) = 1
                        End If
                    End If
                Next
            End If
        Next

        With dgvViewStats.Columns
            .Clear()
            .Add("Filter", "Filter")
            .Add("Answer", "Answer")
            .Add("Count", "Count")
        End With

        dgvViewStats.Columns.Clear()
        dgvViewStats.Columns.Add("Filter", "Filter")
        dgvViewStats.Columns.Add("Answer", "Answer")
        dgvViewStats.Columns.Add("Count", "Count")


        ' Flattens the nested dictionaries into one row per answer and filter, ordered by filter
        ' number only; answers within a filter are not sorted.
        Dim sortedAnswerCounts = (From kvp As KeyValuePair(Of String, Dictionary(Of Integer, Integer)) In answerCounts
                                  From kvpInner As KeyValuePair(Of Integer, Integer) In kvp.Value
                                  Select New With {.Filter = kvpInner.Key, .Answer = kvp.Key, .Count = kvpInner.Value}).OrderBy(Function(item) item.Filter)

        dgvViewStats.Rows.Clear()

        For Each entry In sortedAnswerCounts
            dgvViewStats.Rows.Add(entry.Filter, entry.Answer, entry.Count)
        Next

        mdlDataGridViewHelper.SetDataGridViewStyles(dgvViewStats)
        btnSASClose.Enabled = True
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim saveFileDialog As New SaveFileDialog()
        saveFileDialog.Filter = "CSV Files (*.csv)|*.csv"
        saveFileDialog.Title = "Save Count Data"

        If saveFileDialog.ShowDialog() = DialogResult.OK Then
            Dim csvContent As New StringBuilder()

            For Each column As DataGridViewColumn In dgvViewStats.Columns
                csvContent.Append(column.HeaderText & ",")
            Next
            ' Removes the trailing comma left by the loop; this relies on the grid having at least
            ' one column.
            csvContent.Length -= 1
            csvContent.AppendLine()

            For Each row As DataGridViewRow In dgvViewStats.Rows
                If Not row.IsNewRow Then
                    For Each cell As DataGridViewCell In row.Cells
                        Dim value As String = If(cell.Value?.ToString(), "")
                        ' A field holding a comma, quote or line break is quoted with its inner
                        ' quotes doubled, so a"b is written as "a""b".
                        If value.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
                            value = """" & value.Replace("""", """""") & """"
                        End If
                        csvContent.Append(value & ",")
                    Next
                    csvContent.Length -= 1
                    csvContent.AppendLine()
                End If
            Next

            File.WriteAllText(saveFileDialog.FileName, csvContent.ToString())
            MessageBox.Show("Data saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Dim printDoc As New PrintDocument()

        AddHandler printDoc.PrintPage, AddressOf PrintCountPageHandler

        Dim printDialog As New PrintDialog()
        printDialog.Document = printDoc

        If printDialog.ShowDialog() = DialogResult.OK Then
            ' Reset so each job starts at the first row, even after an earlier job.
            printRowIndex = 0
            printDoc.Print()
        End If
    End Sub
    Private Sub PrintCountPageHandler(sender As Object, e As PrintPageEventArgs)
        ' Mono's printer draws text in points: with the page in points scaled by 0.72, one unit
        ' stays 1/100 inch for text and shapes alike.
        e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ScaleTransform(0.72F, 0.72F)
        Dim font As New Font("Arial", 10)
        Dim brush As New SolidBrush(Color.Black)

        Dim x As Integer = e.MarginBounds.Left
        Dim y As Integer = e.MarginBounds.Top

        For Each column As DataGridViewColumn In dgvViewStats.Columns
            e.Graphics.DrawString(column.HeaderText, font, brush, x, y)
            ' Columns sit 100 units apart, one inch under the scaling above, whatever their
            ' content width.
            x += 100
        Next

        y += 20

        For Each row As DataGridViewRow In dgvViewStats.Rows
            ' Rows printed on earlier pages are skipped by index.
            If Not row.IsNewRow AndAlso row.Index >= printRowIndex Then
                ' Breaks only once this page holds at least one data row, so a very short page
                ' still makes progress. With margins 100 to 1000, rows print at y 120 through 980,
                ' which is 44 rows a page.
                If y + 20 > e.MarginBounds.Bottom AndAlso y > e.MarginBounds.Top + 20 Then
                    printRowIndex = row.Index
                    e.HasMorePages = True
                    Exit For
                End If
                x = e.MarginBounds.Left
                For Each cell As DataGridViewCell In row.Cells
                    e.Graphics.DrawString(cell.Value?.ToString(), font, brush, x, y)
                    x += 100
                Next
                y += 20
            End If
        Next

        ' If the loop ends without a break, HasMorePages keeps its false default and this is the
        ' last page.
        font.Dispose()
        brush.Dispose()
    End Sub
    Private Sub btnSASClose_Click(sender As Object, e As EventArgs) Handles btnSASClose.Click
        btnSASClose.Enabled = False
        Try
            ' Hiding keeps the form instance, so Load does not run again when it is shown later.
            Me.Hide()
        Finally
            btnSASClose.Enabled = True
        End Try
    End Sub
End Class
