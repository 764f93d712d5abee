Imports System.Drawing.Printing
Imports System.IO

Public Class frmSetAnswersFailedCount
    Private printRowIndex As Integer

#Region "Form Load"
    Private Sub frmSetAnswersFailedCount_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgvFailedCount.Rows.Clear()
        lblWaitSaMccf.Visible = True

        ' This lets the wait label paint before the scan blocks the UI thread.
        Application.DoEvents()
        SetupDataGridView()

        Dim SPss = New List(Of Integer) From {1, 33, 21, 12, 33, 99, 40, 12, 128, 31, 12, 7, 17, 1, 3, 2, 5, 1, 26, 11, 317, 41, 23, 3, 3, 7, 2, 235, 28}
        Dim SPos = New List(Of Integer) From {1, 34, 22, 12, 35, 100, 41, 13, 129, 32, 12, 7, 17, 1, 3, 2, 5, 1, 29, 12, 324, 42, 24, 3, 4, 7, 2, 236, 28}

        ' Counts are keyed by position and answer, and they add up across all files.
        Dim failedCounts As New Dictionary(Of (Filter As Integer, Answer As Integer), Integer)

        ' This throws if the Answers folder does not exist.
        For Each file In Directory.GetFiles($"{My.Application.Info.DirectoryPath}/Database/Answers/", "SAP*.txt")
            Using reader As New StreamReader(file)
                ' The position counter restarts at 1 for each file and wraps from 29 back to 1.
                Dim ctr = 1
                While Not reader.EndOfStream
                    Dim line = reader.ReadLine().Trim().Split(" "c)
                    ' Lines with fewer than 8 space-separated fields, or a non-numeric first
                    ' field, do not advance the position counter.
                    If line.Length < 8 Then Continue While
                    Dim ans As Integer
                    If Integer.TryParse(line(0), ans) Then
                        ' A zero after position 1 is skipped but still advances the position. A
                        ' zero at position 1 is below its minimum, so it is counted for filter 1.
                        If ctr <> 1 AndAlso ans = 0 Then
                            ctr = If(ctr = 29, 1, ctr + 1) : Continue While
                        End If
                        ' An answer is counted when it lies outside the min/max pair for its own
                        ' position. For example, 12 at position 2 is counted, while 12 at position
                        ' 4 is not.
                        If ans < SPss(ctr - 1) OrElse ans > SPos(ctr - 1) Then
                            Dim key = (Filter:=ctr, Answer:=ans)
                            If failedCounts.ContainsKey(key) Then
                                failedCounts(key) += 1
                            Else
                                failedCounts(key) = 1
                            End If
                        End If
                        ctr = If(ctr = 29, 1, ctr + 1)
                    End If
                End While
            End Using
        Next

        For Each kvp In failedCounts
            dgvFailedCount.Rows.Add(kvp.Key.Filter, kvp.Key.Answer, kvp.Value)
        Next

        SetDataGridViewStyles(dgvFailedCount)
        lblWaitSaMccf.Visible = False
    End Sub


    Private Sub SetupDataGridView()
        ' The guard stops the columns from being added twice.
        If dgvFailedCount.Columns.Count() = 0 Then
            ' Mono sizes each added column over rows that lack its cell yet: size once all are in.
            dgvFailedCount.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            dgvFailedCount.Columns.Add("Filter", "Filter")
            dgvFailedCount.Columns.Add("Answer", "Answer")
            dgvFailedCount.Columns.Add("FailedCount", "Failed Count")
            dgvFailedCount.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        End If
    End Sub


#End Region

#Region "Save"
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Using saveFileDialog As New SaveFileDialog()
            saveFileDialog.Filter = "CSV Files (*.csv)|*.csv|Text Files (*.txt)|*.txt"
            saveFileDialog.Title = "Save Failed Answers Data"

            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                Using writer As New StreamWriter(saveFileDialog.FileName)
                    writer.WriteLine("Filter,Answer,Failed Count")

                    ' Iterate over each row in the DataGridView
                    For Each row As DataGridViewRow In dgvFailedCount.Rows
                        ' Skips the blank row the grid shows for adding new entries.
                        If Not row.IsNewRow Then
                            ' Values are written unquoted and comma-separated, even when the .txt
                            ' type is chosen.
                            Dim line As String = String.Join(",", row.Cells.OfType(Of DataGridViewCell)().Select(Function(cell) If(cell.Value IsNot Nothing, cell.Value.ToString(), "")))
                            writer.WriteLine(line)
                        End If
                    Next
                End Using

                MessageBox.Show("Data saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
    End Sub

#End Region

#Region "Print"

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Initialize the PrintDocument
        Dim printDoc As New PrintDocument()

        ' Set up the print page event
        AddHandler printDoc.PrintPage, AddressOf PrintDataGridView

        ' Show the print dialog
        Dim printDialog As New PrintDialog()
        printDialog.Document = printDoc

        If printDialog.ShowDialog() = DialogResult.OK Then
            ' Print the document
            printRowIndex = 0
            printDoc.Print()
        End If
    End Sub

    ''' <summary>
    ''' Rows that do not fit above the bottom margin continue on the next page.
    ''' </summary>
    Private Sub PrintDataGridView(sender As Object, e As PrintPageEventArgs)
        ' Mono's printer draws text in points: with the page in points scaled by 0.72, one unit
        ' stays 1/100 inch for text and shapes alike.
        e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ScaleTransform(0.72F, 0.72F)
        ' Define font and initial positions
        Dim font As New Font("Arial", 10)
        Dim yPos As Integer = e.MarginBounds.Top
        Dim xPos As Integer = e.MarginBounds.Left

        ' Print column headers
        Dim headerText As String = "Filter | Answer | Failed Count"
        e.Graphics.DrawString(headerText, font, Brushes.Black, xPos, yPos)
        yPos += font.Height + 5

        ' Print each row of data
        For Each row As DataGridViewRow In dgvFailedCount.Rows
            If Not row.IsNewRow AndAlso row.Index >= printRowIndex Then
                If yPos + font.Height > e.MarginBounds.Bottom AndAlso row.Index > printRowIndex Then
                    printRowIndex = row.Index
                    e.HasMorePages = True
                    font.Dispose()
                    Return
                End If
                Dim rowText As String = String.Join(" | ", row.Cells.OfType(Of DataGridViewCell)().Select(Function(cell) If(cell.Value IsNot Nothing, cell.Value.ToString(), "")))
                e.Graphics.DrawString(rowText, font, Brushes.Black, xPos, yPos)
                yPos += font.Height + 2
            End If
        Next

        ' Flag that there are no more pages
        e.HasMorePages = False
        font.Dispose()
    End Sub

#End Region

#Region "Close"
    Private Sub btnSAMCcFClose_Click(sender As Object, e As EventArgs) Handles btnSAMCcFClose.Click
        btnSAMCcFClose.Enabled = False

        Try
            Me.Close()
            Me.Dispose()
        Finally
            btnSAMCcFClose.Enabled = True
        End Try
    End Sub
#End Region
End Class
