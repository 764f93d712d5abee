Module mdlRemoveDuplicates

    ''' <summary>
    ''' Rewrites the file with one copy of each line; lines must match exactly and case-sensitively
    ''' to count as duplicates.
    ''' </summary>
    Public Sub RemoveDuplicateLines(ByVal Path As String)
        Try
            ' Read all lines from the file
            Dim lines = System.IO.File.ReadAllLines(Path)

            ' Use a HashSet to keep track of unique lines
            Dim uniqueLines As New HashSet(Of String)()

            ' Add unique lines to the set
            For Each line As String In lines
                If uniqueLines.Contains(line) = False Then uniqueLines.Add(line)
            Next

            ' Write the unique lines back to the file
            System.IO.File.WriteAllLines(Path, uniqueLines.ToArray)

            Console.WriteLine("Duplicate lines removed successfully!")
        Catch ex As Exception
            Console.WriteLine("Error: " & ex.Message)
        End Try
    End Sub

End Module
