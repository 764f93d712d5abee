''' <summary>
''' Reads the numbered files answers-ind-1.txt, answers-ind-2.txt and onward from
''' Database/Answers/AnswersAll, and stops at the first missing number. In each file, every line
''' with exactly two space-separated fields contributes its first field as an integer, and
''' ProcessAnswers prints each one. Read and parse errors are logged per file, and the loop moves on
''' to the next number.
''' </summary>
Module mdlProcessAnswers
    Sub Main()
        Dim path As String = String.Format("{0}\Database\Answers\AnswersAll\", My.Application.Info.DirectoryPath)
        Dim counter As Integer = 1
        Dim fileName As String = String.Format("{0}answers-ind-{1}.txt", path, counter)

        While System.IO.File.Exists(fileName)
            Try
                Dim lines As String() = System.IO.File.ReadAllLines(fileName)
                Dim answerArrays As New List(Of Integer())

                For Each line As String In lines
                    Dim values As String() = line.Split(" "c)
                    ' A line such as "12 7" is kept as 12, while a line with one field or with a
                    ' doubled space is skipped.
                    If values.Length = 2 Then
                        ' One bad first field abandons the rest of that file, because parsing sits
                        ' inside the per-file Try.
                        Dim ansTest = Integer.Parse(values(0))
                        answerArrays.Add(New Integer() {ansTest})
                    End If
                Next

                ' Process the answers
                ProcessAnswers(answerArrays)

                Console.WriteLine(String.Format("Processed file {0}.", fileName))
            Catch ex As IO.IOException
                Console.WriteLine(String.Format("Error reading file {0}: {1}", fileName, ex.Message))
            Catch ex As FormatException
                Console.WriteLine(String.Format("Error reading file {0}: {1}", fileName, ex.Message))
            End Try

            ' Increment counter and update file name
            counter += 1
            fileName = String.Format("{0}answers-ind-{1}.txt", path, counter)
        End While
    End Sub

    Sub ProcessAnswers(answerArrays As List(Of Integer()))
        For Each answerArray As Integer() In answerArrays
            Console.WriteLine(String.Format("Processing answer: {0}", answerArray(0)))
        Next
    End Sub

End Module
