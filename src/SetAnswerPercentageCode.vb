''' <summary>
''' Reads the first number on each line of 29 numbered filter files and compares neighbouring files,
''' where pair z is file z+1 against file z+2. For each of the first 100 usable lines, it counts how
''' many lines of the two files hold the same two numbers side by side. SetAnswerPercentage fills
''' the shared sARz, sAR, sARc and sARp arrays in that order and then fills the form's grid from
''' them. ProcessPair is the step that fills sAR and sARc. SaveDataGridAsCsv writes the filled grid
''' to a comma-separated file afterwards.
''' </summary>
Public Class SetAnswerPercentageCode

    'This method calculates and displays the percentage of each answer pair in the filter files.
    Public Sub SetAnswerPercentage()
        Dim dgv = frmSetAnswerPairsPercentage.dgvSATp
        dgv.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)

        ' The grid gets 28 pairs times two columns, a pair column followed by its percent column,
        ' so pair z sits in columns 2z and 2z+1.
        dgv.ColumnCount = 56
        For i = 0 To 27
            dgv.Columns(2 * i).Name = $"Pairs: ({i + 1}-{i + 2})"
            dgv.Columns(2 * i + 1).Name = $"Percent:"
        Next

        Dim sARz As List(Of String)()
        ReDim sARz(29)
        For i = 0 To 28
            sARz(i) = New List(Of String)
        Next

        ' Files 1 to 29 go into slots 0 to 28. The first missing or empty file ends the whole run
        ' before any rows are added.
        For i = 0 To 28
            sARz(i) = ReadFilterFile(i + 1)
            If sARz(i) Is Nothing OrElse sARz(i).Count = 0 Then
                Console.WriteLine($"Error: Filter file {i + 1} is empty or not found.")
                Return
            End If
        Next
        Console.WriteLine("Filter data read successfully.")

        ' These shared per-pair lists are reset here, so a second run does not add to the results
        ' of the first.
        For i = 0 To 27
            sAR(i) = New List(Of String)
        Next

        For i = 0 To 27
            sARc(i) = New List(Of Integer)
        Next

        Dim totalPairs As Integer = 0

        For z As Integer = 0 To 27
            ProcessPair(sARz, sAR, sARc, z, totalPairs)
        Next

        Console.WriteLine("Pairs processed successfully.")

        For i = 0 To 27
            sARp(i) = New List(Of String)
        Next

        ' sARp gets exactly 100 entries per pair, padded with "0", so the row loop below can index
        ' it up to 99. A stored count is at least 1, because the line the pair came from matches
        ' itself.
        For i = 0 To 99
            For z As Integer = 0 To 27
                If i < sARc(z).Count AndAlso sARc(z)(i) > 0 Then
                    ' The divisor is the number of lines the two files share, the lines the
                    ' count was taken over. For example, 5 / 200 = 2.5, which Math.Round takes to
                    ' the even value, 2.
                    Dim percentage As Double = Math.Round((CDbl(sARc(z)(i)) / Math.Min(sARz(z).Count, sARz(z + 1).Count)) * 100)
                    sARp(z).Add(percentage)
                Else
                    sARp(z).Add("0")
                End If
            Next
        Next

        For i = 0 To 99
            Dim rowData As New List(Of String)
            For k As Integer = 0 To 27
                ' sAR and sARp entries for a pair were added together, so index i refers to the
                ' same pair and its percentage. Rows beyond a pair's count show an empty pair and
                ' 0%.
                If i < sAR(k).Count Then
                    rowData.Add(sAR(k)(i))
                    rowData.Add(sARp(k)(i) & "%")
                Else
                    rowData.Add("")
                    rowData.Add("0%")
                End If
            Next
            frmSetAnswerPairsPercentage.dgvSATp.Rows.Add(rowData.ToArray())
        Next
    End Sub

    Private Sub ProcessPair(filterData As List(Of String)(), sAR As List(Of String)(), sARc As List(Of Integer)(), pairIndex As Integer, ByRef totalPairs As Integer)
        Dim c As Integer = 0
        Dim z As Integer = 0

        If filterData(pairIndex) Is Nothing OrElse filterData(pairIndex + 1) Is Nothing Then
            Console.WriteLine($"Error: Filter data for pair index {pairIndex} is not properly initialized.")
            Return
        End If

        ' Only the first 100 lines of the first file are scanned, and a file with 5 lines stops at
        ' z = 4.
        Dim maxIterations As Integer = Math.Min(99, filterData(pairIndex).Count - 1)

        For z = 0 To maxIterations
            If filterData(pairIndex + 1).Count > z Then
                Dim sl1 As Double, sl2 As Double
                If Double.TryParse(filterData(pairIndex)(z), sl1) AndAlso Double.TryParse(filterData(pairIndex + 1)(z), sl2) Then
                    Console.WriteLine($"PairIndex: {pairIndex}, z: {z}, sl1: {sl1}, sl2: {sl2}")

                    ' Negative values are skipped. Each kept line adds one entry to sAR and one to
                    ' sARc in step, so both lists keep the same length.
                    If sl1 >= 0 AndAlso sl2 >= 0 Then
                        sAR(pairIndex).Add($"{sl1} {sl2}")

                        ' These hold the last kept pair once the loop ends.
                        FirstPairNumber(pairIndex) = sl1
                        SecondPairNumber(pairIndex) = sl2

                        ' The count is how many lines hold sl1 in the first file and sl2 in the
                        ' second on the same line.
                        c = 0
                        ' For example, first-file lines "3","5","3" against "7","7","7" give the
                        ' pair "3 7" a count of 2. Every line repeating that pair adds another
                        ' entry with the same count.
                        For k = 0 To Math.Min(filterData(pairIndex).Count, filterData(pairIndex + 1).Count) - 1
                            Dim numVal As Double, numVal2 As Double
                            If Double.TryParse(filterData(pairIndex)(k), numVal) AndAlso numVal = sl1 AndAlso
                                Double.TryParse(filterData(pairIndex + 1)(k), numVal2) AndAlso numVal2 = sl2 Then
                                c += 1
                            End If
                        Next

                        sARc(pairIndex).Add(c)
                        totalPairs += 1
                    End If
                Else
                    Console.WriteLine($"Warning: Conversion failed for pairIndex {pairIndex}, z: {z}")
                End If
            Else
                Console.WriteLine($"Warning: Filter data at pair index {pairIndex} does not have enough elements.")
            End If
        Next
    End Sub

    Private Function ReadFilterFile(filterIndex As Integer) As List(Of String)
        Dim filePath As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter{filterIndex}.txt"
        Dim data As New List(Of String)

        If IO.File.Exists(filePath) Then
            Using reader As New IO.StreamReader(filePath)
                While Not reader.EndOfStream
                    Dim line As String = reader.ReadLine()
                    ' Only the first space-separated token of a line is kept, and blank lines add
                    ' nothing. A missing file gives an empty list, which the caller treats as an
                    ' error.
                    Dim columns() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    If columns.Length > 0 Then
                        data.Add(columns(0))
                    End If
                End While
            End Using
        Else
            Console.WriteLine($"Error: Filter file {filterIndex} does not exist.")
        End If

        Return data
    End Function

    Private Sub SetDataGridViewStyles(dgv As DataGridView)
        SetDataGridViewStyles(frmSetAnswerPairsPercentage.dgvSATp)
    End Sub

    Public Sub SaveDataGridAsCsv(fileName As String)
        Dim dgv As DataGridView = frmSetAnswerPairsPercentage.dgvSATp
        Dim includeHeader As Boolean = True
        ' Any existing file is removed first, so the output holds only the current grid.
        If IO.File.Exists(fileName) Then
            IO.File.Delete(fileName)
        End If
        If dgv Is Nothing Then
            Throw New ArgumentNullException(NameOf(DataGridView))
        End If

        Using writer As New IO.StreamWriter(fileName)
            If includeHeader Then
                For i As Integer = 0 To dgv.Columns.Count - 1
                    writer.Write(dgv.Columns(i).HeaderText)
                    If i < dgv.Columns.Count - 1 Then
                        writer.Write(",")
                    End If
                Next
                writer.WriteLine()
            End If

            For Each row As DataGridViewRow In dgv.Rows
                If Not row.IsNewRow Then
                    For i As Integer = 0 To dgv.Columns.Count - 1
                        ' A cell holding Nothing is written as an empty field, and the grid's
                        ' placeholder new row is left out.
                        writer.Write(If(row.Cells(i).Value?.ToString(), ""))
                        If i < dgv.Columns.Count - 1 Then
                            writer.Write(",")
                        End If
                    Next
                    writer.WriteLine()
                End If
            Next
            MsgBox("Data Saved to " & fileName)
        End Using
    End Sub

End Class
