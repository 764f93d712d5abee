Imports System.IO

''' <summary>
''' Form that loads five text files from Database/HotCold under the application folder into
''' read-only grids, one per tab.
''' </summary>
Public Class HotColdNeutralStats

    ''' <summary>
    ''' Reads "key: value" lines into a two-column string table. Lines without a colon are skipped
    ''' silently.
    ''' </summary>
    Private Function ReadDataFromFile(filePath As String) As DataTable
        Dim dataTable As New DataTable()
        dataTable.Columns.Add("Number", GetType(String))
        dataTable.Columns.Add("Value", GetType(String))

        Dim lines() As String
        Try
            lines = File.ReadAllLines(filePath)
        Catch ex As Exception
            MessageBox.Show($"Error reading file: {filePath}{Environment.NewLine}{ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Returning the empty table keeps its columns, so the grid still shows headers after a
            ' read failure.
            Return dataTable
        End Try

        For Each line As String In lines
            ' The count of 2 splits only at the first colon, so a value that itself contains
            ' colons is kept whole.
            Dim parts() As String = line.Split(New Char() {":"c}, 2, StringSplitOptions.None)
            If parts.Length = 2 Then
                dataTable.Rows.Add(parts(0).Trim(), parts(1).Trim())
            End If
        Next

        Return dataTable
    End Function

    ''' <summary>
    ''' Parses lines of space-separated tokens whose last three tokens hold the Hot, Cold and
    ''' Neutral fields ("Hot:h Cold:c Neutral:n", as filter 25 writes them).
    ''' </summary>
    Private Function ReadComparisonResults(filePath As String) As DataTable
        Dim dataTable As New DataTable()
        dataTable.Columns.Add("Numbers", GetType(String))
        dataTable.Columns.Add("Hot", GetType(Integer))
        dataTable.Columns.Add("Cold", GetType(Integer))
        dataTable.Columns.Add("Neutral", GetType(Integer))

        Dim lines() As String
        Try
            lines = File.ReadAllLines(filePath)
        Catch ex As Exception
            MessageBox.Show($"Error reading file: {filePath}{Environment.NewLine}{ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return dataTable
        End Try

        For Each line As String In lines
            ' Debug: Print raw line to console
            Console.WriteLine($"Processing line: {line}")

            ' Split the line, preserving the structure of the data
            Dim parts() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            ' Debug: Print parts of the line to console
            Console.WriteLine("Parts of the line:")
            For Each part In parts
                Console.WriteLine(part)
            Next

            ' Nine tokens are needed: the six numbers of the line, then the three counts.
            If parts.Length >= 9 Then
                Try
                    ' Combine parts for "Numbers" (all parts before the "Hot:" portion)
                    Dim numbers As String = String.Join(" ", parts.Take(parts.Length - 3))

                    ' Parse the portions before adding them
                    Dim hotPart = parts(parts.Length - 3).Split(":"c)
                    Dim coldPart = parts(parts.Length - 2).Split(":"c)
                    Dim neutralPart = parts(parts.Length - 1).Split(":"c)

                    If hotPart.Length > 1 AndAlso coldPart.Length > 1 AndAlso neutralPart.Length > 1 Then
                        Dim hot As Integer = 0
                        Dim cold As Integer = 0
                        Dim neutral As Integer = 0

                        ' A failed parse sets the count to 0, so the row is still added rather
                        ' than dropped.
                        Integer.TryParse(hotPart(1), hot)
                        Integer.TryParse(coldPart(1), cold)
                        Integer.TryParse(neutralPart(1), neutral)

                        ' Add the row with parsed values
                        dataTable.Rows.Add(numbers, hot, cold, neutral)

                        ' Debug: Print added row to console
                        Console.WriteLine($"Added row: {numbers}, {hot}, {cold}, {neutral}")
                    Else
                        Console.WriteLine($"Line parts do not have expected structure: {line}")
                    End If
                Catch ex As Exception
                    ' A malformed line is only written to the console and skipped; the user sees
                    ' no message.
                    Console.WriteLine($"Error processing line: {line}{Environment.NewLine}{ex.Message}")
                End Try
            Else
                Console.WriteLine($"Line does not have enough parts: {line}")
            End If
        Next

        Return dataTable
    End Function



    Private Sub BindDataToDataGridView(dataGridView As DataGridView, dataTable As DataTable)
        Try
            ' Clear any existing data and reset columns
            dataGridView.DataSource = Nothing
            ' The DataSource must be cleared first, because Rows.Clear throws on a data-bound
            ' grid.
            dataGridView.Rows.Clear()
            dataGridView.Columns.Clear()

            ' Bind the data to the DataGridView
            dataGridView.DataSource = dataTable

            ' Adjust the column widths to the content
            dataGridView.AutoResizeColumns()
        Catch ex As Exception
            MessageBox.Show($"Error binding data to DataGridView: {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' Load the data files into the DataGridViews
    Private Sub HotColdNeutralStats_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Load and bind ComparisonResults.txt
            Console.WriteLine("Reading ComparisonResults.txt")
            ' A missing file is reported inside the reader, so the remaining tabs still load.
            Dim comparisonTable As DataTable = ReadComparisonResults($"{My.Application.Info.DirectoryPath}/Database/HotCold/ComparisonResults.txt")
            Console.WriteLine("Binding ComparisonResultsDataGridView")
            BindDataToDataGridView(ComparisonResultsDataGridView, comparisonTable)

            ' Load NumberPredictions.txt
            Console.WriteLine("Reading NumberPredictions.txt")
            Dim numberPredictionsTable As DataTable = ReadDataFromFile($"{My.Application.Info.DirectoryPath}/Database/HotCold/NumberPredictions.txt")
            BindDataToDataGridView(NumberPredictionsDataGridView, numberPredictionsTable)

            ' Load NumberPredictionsHighScale.txt
            Console.WriteLine("Reading NumberPredictionsHighScale.txt")
            Dim numberPredictionsHighScaleTable As DataTable = ReadDataFromFile($"{My.Application.Info.DirectoryPath}/Database/HotCold/NumberPredictionsHighScale.txt")
            BindDataToDataGridView(NumberPredictionsHighScaleDataGridView, numberPredictionsHighScaleTable)

            ' Load NumberPredictionsScale.txt
            Console.WriteLine("Reading NumberPredictionsScale.txt")
            Dim numberPredictionsScaleTable As DataTable = ReadDataFromFile($"{My.Application.Info.DirectoryPath}/Database/HotCold/NumberPredictionsScale.txt")
            BindDataToDataGridView(NumberPredictionsScaleDataGridView, numberPredictionsScaleTable)

            ' Load NumberScaleResults.txt
            Console.WriteLine("Reading NumberScaleResults.txt")
            Dim numberScaleResultsTable As DataTable = ReadDataFromFile($"{My.Application.Info.DirectoryPath}/Database/HotCold/NumberScaleResults.txt")
            BindDataToDataGridView(NumberScaleResultsDataGridView, numberScaleResultsTable)

        Catch ex As Exception
            MessageBox.Show($"Error loading data: {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
