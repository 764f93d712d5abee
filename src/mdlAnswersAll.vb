''' <summary>
''' Writes one answer file for every way of picking one value from each pair below. There are 29
''' pairs of 2, so 2^29 = 536,870,912 files.
''' </summary>
Module mdlAnswersAll
    Sub Main()
        Try
            ' Define the answer options for each question
            Dim answerOptions As New List(Of Integer()) From {
            New Integer() {1, 1},       ' Rank Worst Case Scenario: A
            New Integer() {29, 35},     ' App Feature: A
            New Integer() {21, 22},     ' Rank in Challenges: A
            New Integer() {11, 12},     ' Filter Decision: C
            New Integer() {32, 35},     ' Past Lottery Wins: B
            New Integer() {98, 100},    ' Playing Duration: B
            New Integer() {40, 41},     ' Dedication Level: A
            New Integer() {11, 13},     ' Analysis Satisfaction: A
            New Integer() {126, 129},   ' Future Improvements: B
            New Integer() {31, 32},     ' Evolution Over Time: B
            New Integer() {12, 12},     ' Or Individually: A
            New Integer() {7, 7},       ' Further Your Experience: A
            New Integer() {16, 17},     ' Filter's Outcome: A
            New Integer() {1, 1},       ' Most Important Info?: A
            New Integer() {3, 3},       ' Frequency of Use: A
            New Integer() {2, 2},       ' Options That Could Change Everything: A
            New Integer() {8, 8},       ' Filter By Number All Day: A
            New Integer() {1, 1},       ' How would you want your lottery results?: A
            New Integer() {26, 29},     ' Integration Desire: C
            New Integer() {11, 12},     ' Updating Your System: Option B
            New Integer() {314, 322},   ' Adoption Readiness: A
            New Integer() {41, 42},     ' Lottery in Life: B
            New Integer() {23, 24},     ' Functionality Wants: A
            New Integer() {2, 3},       ' Filtering Thoughts: B
            New Integer() {3, 3},       ' Aid in Picking Options: C
            New Integer() {6, 7},       ' Fit Into Lifestyle: A
            New Integer() {2, 2},       ' Face Difficulties With Lottery System: B
            New Integer() {235, 236},   ' Urgency to Add Changes: B
            New Integer() {27, 28}
            }

            ' Initialize file index
            Dim fileIndex As Integer = 1

            ' Output directory
            Dim outputDirectory As String = String.Format("{0}\Database\Answers\AnswersAll\", My.Application.Info.DirectoryPath)

            ' Generate combinations and write to files
            GenerateCombinations(answerOptions, New List(Of Integer)(), 0, fileIndex, outputDirectory)
        Catch ex As Exception
            ' Handle any other potential exceptions
            Console.WriteLine($"An error occurred: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Recurses one question per level, depth first. fileIndex is ByRef so every call shares one
    ''' counter, and files are numbered 1, 2, 3… in visiting order.
    ''' </summary>
    Sub GenerateCombinations(answerOptions As List(Of Integer()), currentCombination As List(Of Integer), currentIndex As Integer, ByRef fileIndex As Integer, basePath As String)
        ' Every question has a value, so write this combination out.
        If currentIndex = answerOptions.Count Then
            Dim fileName As String = $"{basePath}answers-ind-{fileIndex}.txt"
            ' StreamWriter does not create folders. A missing AnswersAll folder raises
            ' DirectoryNotFoundException, an IOException, so it is logged here and the run goes
            ' on.
            Try
                Using writer As New IO.StreamWriter(fileName, False)
                    For Each num As Integer In currentCombination
                        ' Each value goes out twice on its own line, e.g. 29 becomes "29 29".
                        writer.WriteLine($"{num} {num}")
                    Next
                End Using
                Console.WriteLine($"File {fileName} created.")
            Catch ex As IO.IOException
                ' Handle potential I/O errors
                Console.WriteLine($"Error writing to file {fileName}: {ex.Message}")
            End Try
            ' The counter advances even when the write failed, so a failed file leaves a gap in
            ' the numbering.
            fileIndex += 1
        Else
            ' Iterate through each possible choice for the current question
            For Each num As Integer In answerOptions(currentIndex)
                ' Copied so that sibling branches never see each other's values. A pair with equal
                ' values such as {1, 1} still gives two branches.
                Dim newCombination As New List(Of Integer)(currentCombination)
                newCombination.Add(num)
                ' Recur for the next question
                GenerateCombinations(answerOptions, newCombination, currentIndex + 1, fileIndex, basePath)
            Next
        End If
    End Sub
End Module
