Imports System.ComponentModel
Imports System.IO

Partial Public Class FrmPBFS
    Inherits Form

    Private Async Sub btnViewResults_Click(sender As Object, e As EventArgs) Handles btnViewResults.Click
        Try
            If String.IsNullOrEmpty(cmbViewResults.Text) Then
                MsgBox("⚠ No filter selected!" & vbCrLf & "Please choose a filter from the list to view results.", MsgBoxStyle.Exclamation, "Filter Selection Required")
                Return
            Else
                ' The file name is the first space-separated word of the selection plus ".txt", so
                ' "Alpha 3 rules" loads "Alpha.txt".
                _filterFile = cmbViewResults.Text.Split(" "c)(0) & ".txt"
            End If

            Invoke(Sub() FileProcessTime())

            ' The path is built under the application folder, so filter files must sit in
            ' Database/Filters next to the executable.
            Dim filterFilePath As String = $"{My.Application.Info.DirectoryPath}/Database/Filters/{_filterFile}"

            ' ✅ Check if the selected filter file exists
            If Not File.Exists(filterFilePath) Then
                ' This return, and the one above, skip the progress setup, but Finally still
                ' restyles the grid and re-enables the button.
                MsgBox($"❌ The selected filter file '{_filterFile}' does not exist." & vbCrLf &
                "Please verify the selection and try again.", MsgBoxStyle.Critical, "File Not Found")
                Return
            End If

            ' ✅ Extract file timestamp
            Dim fileCreationTime As DateTime = File.GetCreationTime(filterFilePath)

            ' The file's creation date and time are passed to the reader as separately formatted
            ' strings.
            Dim creationDate As String = fileCreationTime.ToString("yyyy-MM-dd")
            Dim creationTime As String = fileCreationTime.ToString("HH:mm:ss")

            ' ✅ Optimize DataGridView Before Loading Data
            dgvViewResultsM.VirtualMode = False
            ' DisplayedCells sizes columns from the visible rows only, which keeps large result
            ' files from being measured row by row.
            dgvViewResultsM.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
            EnableDoubleBuffering(dgvViewResultsM)

            ' ✅ Ensure DataGridView columns are auto-generated
            dgvViewResultsM.AutoGenerateColumns = True
            ' The old results are cleared first so they don't stay on screen while the new file
            ' loads.
            dgvViewResultsM.DataSource = Nothing  ' Clear any previous data
            dgvViewResultsM.Visible = True
            gViewResults.Visible = True

            ' ✅ Get total number of lines in the file for accurate progress bar tracking
            Dim totalLines As Integer = File.ReadLines(filterFilePath).Count

            ' The progress callback detects the final line by comparing it with Maximum, so
            ' Maximum must be the file's line count.
            PBarMain.Maximum = totalLines ' Set max value based on the total number of lines
            PBarMain.Value = 0 ' Reset progress bar

            PBarMain.Visible = True ' Ensure the progress bar is visible
            lblLoadingResults.Visible = True ' Show loading text

            ' ✅ Read the filtered results asynchronously with progress updates
            Dim validatedResults = Await FileProcessor.ReadFilteredResults(filterFilePath, creationDate, creationTime, Sub(lineIndex)
                                                                                                                        ' 🔥 Ensure UI updates happen only when necessary
                                                                                                                        If lineIndex Mod 100 = 0 OrElse lineIndex = PBarMain.Maximum Then
                                                                                                                            ' The UI is only touched every 100th line and on the
                                                                                                                            ' last one; a 1050-line file updates at 100, 200 …
                                                                                                                            ' 1000 and 1050.
                                                                                                                            Invoke(Sub()
                                                                                                                                       PBarMain.Value = lineIndex ' ✅ Update progress bar value based on actual file processing
                                                                                                                                       Dim percentage = CInt((lineIndex / PBarMain.Maximum) * 100)
                                                                                                                                       lblLoadingResults.Text = $"Loading File... {percentage}% Complete"
                                                                                                                                   End Sub)
                                                                                                                        End If
                                                                                                                    End Sub)

            ' ✅ Update UI on the main thread
            Invoke(Sub()
                       ' ✅ Initialize UI Controls BEFORE Populating DataGridView
                       dgvViewResultsM.VirtualMode = False
                       dgvViewResultsM.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
                   End Sub)

            ' Step 3: Processing Data
            Dim total As Integer = validatedResults.Count
            Dim current As Integer = 0

            For Each record In validatedResults
                current += 1
                ' Integer assignment rounds the Double result; record 1 of 3 shows 33%. With no
                ' records the loop never runs, so total is never zero here.
                Dim percentage As Integer = (current / total) * 100
                Invoke(Sub()
                           ' This loop only refreshes the label; the grid is bound once, after the
                           ' loop.
                           Application.DoEvents() ' Prevent UI freeze
                           lblLoadingResults.Text = $"Loading Results... {percentage}% Complete"
                       End Sub)
            Next

            Invoke(Sub()
                       ' Step 4: Finalizing Results
                       Application.DoEvents()
                       lblLoadingResults.Text = "Finalizing Results..."
                       Threading.Thread.Sleep(500) ' Simulate small delay for smoother UI updates
                       Application.DoEvents()

                       ' 🔹 Step 5: Optimize Results View
                       lblLoadingResults.Text = "Optimizing Results View..."

                       ' ✅ Ensure the DataGridView is visible before applying styles
                       dgvViewResultsM.DataSource = Nothing ' Reset DataSource
                       ' Clearing DataSource first makes AutoGenerateColumns rebuild the columns
                       ' from LottoResult for the new binding.
                       dgvViewResultsM.DataSource = New BindingList(Of LottoResult)(validatedResults)

                       ' 🔹 Step 6: Completed Successfully
                       lblLoadingResults.Text = "✅ Processing complete!"

                   End Sub)

            ' ✅ Update UI after processing
            lblTotalResults.Text = ("Total Results: (" & validatedResults.Count & ")")

            ' ✅ Hide Loading Label & Show Results
            lblLoadingResults.Visible = False

        Catch ex As IOException
            MsgBox("⚠ An error occurred while reading the file:" & vbCrLf &
               ex.Message & vbCrLf & "Please check the file and try again.",
               MsgBoxStyle.Exclamation, "File Read Error")

        Finally

            ' ✅ Apply DataGridView Styles on UI Thread
            SetDataGridViewStyles(dgvViewResultsM)
            ' Only IOException shows a message, but this block runs on every exit path, including
            ' the early returns.
            btnViewResults.Enabled = True

        End Try
    End Sub

    ''' <summary>
    ''' Shows the loading label before the chosen file is read.
    ''' </summary>
    Private Sub FileProcessTime()
        lblLoadingResults.Text = "Loading Results... (Please Wait)"
        lblLoadingResults.Visible = True
        lblLoadingResults.Refresh()
    End Sub

    ''' <summary>
    ''' Save: the results grid to a text file of the user's choice (a header line, then one
    ''' tab-separated line a row).
    ''' </summary>
    Private Sub BtnSaveResults_Click(sender As Object, e As EventArgs) Handles btnSaveResults.Click
        Using saveFileDialog As New SaveFileDialog With {.Filter = "Text Files (*.txt)|*.txt", .FileName = _filterFile}
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                DataGridSaver.SaveDataGridToTextFile(dgvViewResultsM, saveFileDialog.FileName)
            End If
        End Using
    End Sub

    ' The next grid row to print; PrintPage goes on from it on each new page.
    Private printResultsRow As Integer

    Private Sub BtnPrintResults_Click(sender As Object, e As EventArgs) Handles btnPrintResults.Click
        Using printDialog As New PrintDialog With {.Document = PrintDocument1}
            If printDialog.ShowDialog() = DialogResult.OK Then
                printResultsRow = 0
                PrintDocument1.Print()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Print: the results grid, one line a row, as many pages as it takes.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono's printer draws text in points: with the page in points scaled by 0.72, one unit
        ' stays 1/100 inch for text and shapes alike.
        e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ScaleTransform(0.72F, 0.72F)
        Dim top As Integer = e.MarginBounds.Top
        While printResultsRow < dgvViewResultsM.Rows.Count AndAlso top + 20 <= e.MarginBounds.Bottom
            Dim cells = dgvViewResultsM.Rows(printResultsRow).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.FormattedValue))
            e.Graphics.DrawString(String.Join("   ", cells), dgvViewResultsM.Font, Brushes.Black, e.MarginBounds.Left, top)
            top += 20
            printResultsRow += 1
        End While
        e.HasMorePages = printResultsRow < dgvViewResultsM.Rows.Count
    End Sub
End Class
