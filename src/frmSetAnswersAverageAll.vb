' Reads a space-separated answers file line by line, sorts each line into a group by its position
' modulo 29 and by its leading integer, and shows a count and average per group and answer in a
' grid. The load handler gathers totals in nested dictionaries, copies them into a DataTable and
' binds it to the grid. The save and print buttons read back from the grid's columns and rows, not
' from the table. Printing shares printDoc and printRowIndex between btnPrint_Click and
' PrintPageHandler, so each run resets the index before pages are drawn.
Imports System.Drawing.Printing
Imports System.IO

Public Class frmSetAnswersAverageAll
    Private printDoc As New PrintDocument()
    ''' <summary>
    ''' Index of the next grid row to print; it carries over between PrintPage calls so a multi-page
    ''' print resumes where the last page stopped.
    ''' </summary>
    Private printRowIndex As Integer = 0

    Private Sub frmSetAnswersAverageAll_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim set1Arr() As Integer = {1, 33, 21, 12, 33, 99, 40, 12, 128, 31, 12, 7,
            17, 1, 3, 2, 5, 1, 28, 11, 319, 41, 24, 3, 3, 7, 2, 230, 28}
        Dim set2Arr() As Integer = {1, 34, 22, 12, 35, 100, 41, 13, 129, 32, 12, 7,
            17, 1, 3, 2, 5, 1, 29, 12, 324, 42, 24, 3, 3, 7, 2, 232, 28}
        Dim filePath As String = $"{My.Application.Info.DirectoryPath}/Database/Answers/SAP.txt"

        ' The outer key is the filter group (1 to 29) and the inner key is the answer value; each
        ' tuple holds how many lines had that answer and their running sum.
        Dim answerStats As New Dictionary(Of Integer, Dictionary(Of Integer, (Count As Integer, Sum As Double)))
        ' Counts every line read, including blank or unparsable ones, so a line's group depends on
        ' its physical position in the file.
        Dim lineNumber As Integer = 0

        ' A missing file shows a message and returns, leaving the grid empty and the wait label
        ' visible.
        If Not File.Exists(filePath) Then
            MessageBox.Show("File not found: " & filePath)
            Return
        End If

        Using reader As New StreamReader(filePath)
            While Not reader.EndOfStream
                Dim line As String = reader.ReadLine().Trim()
                ' Only the first space-separated token is used; a blank line yields one empty
                ' token, which fails the parse below and is skipped.
                Dim columns() As String = line.Split(" "c)

                If columns.Length > 0 Then
                    Dim chunk As String = columns(0)
                    Dim validation As Integer = Nothing

                    If Integer.TryParse(chunk, validation) Then
                        Dim category As Integer = Convert.ToInt32(columns(0))
                        Dim firstValue As Double

                        ' firstValue is parsed from the same token as category, so for the token
                        ' "4" both are 4 and the sum grows by 4 for each such line.
                        If Double.TryParse(columns(0), firstValue) Then
                            ' For example, line index 0 goes to group 1, index 28 to group 29, and
                            ' index 29 wraps back to group 1.
                            Dim signal As Integer = (lineNumber Mod 29) + 1 ' Groups lines in sets of 29
                            If Not answerStats.ContainsKey(signal) Then
                                answerStats.Add(signal, New Dictionary(Of Integer, (Count As Integer, Sum As Double)))
                            End If
                            If Not answerStats(signal).ContainsKey(category) Then
                                answerStats(signal).Add(category, (0, 0.0))
                            End If
                            ' Update count and sum
                            Dim current = answerStats(signal)(category)
                            ' Tuples are value types, so the updated pair must be written back
                            ' into the dictionary; changing current alone would leave the stored
                            ' entry unchanged.
                            answerStats(signal)(category) = (current.Count + 1, current.Sum + firstValue)
                        End If
                    End If
                End If
                lineNumber += 1
            End While
        End Using

        Dim dt As New DataTable()
        dt.Columns.Add("Filter Group", GetType(Integer))
        dt.Columns.Add("Answer", GetType(Integer))
        dt.Columns.Add("Count", GetType(Integer))
        dt.Columns.Add("Average", GetType(Double))

        ' An inner entry is only created just before its count is incremented, so Count is at
        ' least 1 and the division below never divides by zero. For example, two lines in group 3
        ' with answer 4 give count 2, sum 8 and average 4.
        For Each signal In answerStats
            For Each category In signal.Value
                Dim row As DataRow = dt.NewRow
                row("Filter Group") = signal.Key
                row("Answer") = category.Key
                row("Count") = category.Value.Item1
                ' Math.Round without a MidpointRounding argument rounds halves to even at the
                ' third decimal.
                row("Average") = Math.Round(category.Value.Item2 / category.Value.Item1, 3)
                dt.Rows.Add(row)
            Next
        Next

        ' Mono sizes each added column over rows that lack its cell yet: size once all are in.
        dgvAverageAll.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        dgvAverageAll.DataSource = dt
        dgvAverageAll.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Application.DoEvents()
        SetDataGridViewStyles(dgvAverageAll)
        lblWaitSaA.Visible = False
    End Sub

    Private Sub btnSAFAFClose_Click(sender As Object, e As EventArgs) Handles btnSAFAFClose.Click
        ' Hide keeps the form instance alive, so the Finally block re-enables the button for the
        ' next time the form is shown.
        btnSAFAFClose.Enabled = False

        Try
            Me.Hide()
        Finally
            btnSAFAFClose.Enabled = True
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim saveFile As New SaveFileDialog()
        saveFile.Filter = "CSV Files (*.csv)|*.csv|All Files (*.*)|*.*"
        saveFile.Title = "Save Set Answers Count"
        If saveFile.ShowDialog() = DialogResult.OK Then
            Try
                Using writer As New StreamWriter(saveFile.FileName)
                    ' Write headers
                    For Each column As DataGridViewColumn In dgvAverageAll.Columns
                        ' Each header and cell is followed by a comma, so every written line ends
                        ' with a trailing comma.
                        writer.Write(column.HeaderText & ",")
                    Next
                    writer.WriteLine()

                    ' Write rows
                    For Each row As DataGridViewRow In dgvAverageAll.Rows
                        If Not row.IsNewRow Then
                            For Each cell As DataGridViewCell In row.Cells
                                ' A cell whose Value is Nothing would throw here, and the Catch
                                ' below reports it.
                                writer.Write(cell.Value.ToString() & ",")
                            Next
                            writer.WriteLine()
                        End If
                    Next
                End Using
                MessageBox.Show("Data saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error saving file: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Removing the handler before adding it keeps exactly one subscription no matter how many
        ' times Print is clicked, so no page is drawn twice.
        RemoveHandler printDoc.PrintPage, AddressOf PrintPageHandler
        AddHandler printDoc.PrintPage, AddressOf PrintPageHandler
        printRowIndex = 0

        Dim printDialog As New PrintDialog With {
            .Document = printDoc
        }

        If printDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            printDoc.Print()
        End If
    End Sub

    Private Sub PrintPageHandler(sender As Object, e As Printing.PrintPageEventArgs)
        ' Mono's printer draws text in points: with the page in points scaled by 0.72, one unit
        ' stays 1/100 inch for text and shapes alike.
        e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ScaleTransform(0.72F, 0.72F)
        Dim font As New Font("Arial", 10)
        Dim startX As Integer = e.MarginBounds.Left
        Dim startY As Integer = e.MarginBounds.Top
        Dim lineHeight As Integer = font.Height + 5

        ' Print headers
        For Each column As DataGridViewColumn In dgvAverageAll.Columns
            e.Graphics.DrawString(column.HeaderText, font, Brushes.Black, startX, startY)
            ' Columns sit at fixed 100-unit steps, one inch apart under the scale set above.
            startX += 100 ' Adjust width as needed
        Next

        ' Print rows
        startY += lineHeight
        startX = e.MarginBounds.Left
        For i As Integer = printRowIndex To dgvAverageAll.Rows.Count - 1
            Dim row As DataGridViewRow = dgvAverageAll.Rows(i)
            If Not row.IsNewRow Then
                ' The fit check runs before a row is drawn. If the row would cross the bottom
                ' margin, its index is stored and another page is requested, so that row starts
                ' the next page under freshly drawn headers.
                If startY + lineHeight > e.MarginBounds.Bottom Then
                    printRowIndex = i
                    e.HasMorePages = True
                    font.Dispose()
                    Return
                End If
                For Each cell As DataGridViewCell In row.Cells
                    e.Graphics.DrawString(cell.Value.ToString(), font, Brushes.Black, startX, startY)
                    startX += 100 ' Adjust width as needed
                Next
                startY += lineHeight
                startX = e.MarginBounds.Left
            End If
        Next
        ' Reached only after the last row is drawn, so the next print run starts from the first
        ' row.
        printRowIndex = 0
        font.Dispose()
    End Sub
End Class
