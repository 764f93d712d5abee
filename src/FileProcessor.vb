''' <summary>
''' Reads a file asynchronously, turning each line of six space-separated fields into a result
''' stamped with the given date and time, and reports progress through an optional callback.
''' </summary>
Public Class FileProcessor
    Public Shared Async Function ReadFilteredResults(filePath As String, fileDate As String, fileTime As String, progressCallback As Action(Of Integer)) As Task(Of List(Of FrmPBFS.LottoResult))
        Dim results As New List(Of FrmPBFS.LottoResult)
        Dim lineCounter As Integer = 0

        Using reader As New IO.StreamReader(filePath)
            While Not reader.EndOfStream
                Dim line = Await reader.ReadLineAsync()
                ' Only outer spaces are trimmed, so a doubled space inside yields an empty field
                ' and a count other than six, and that line is dropped.
                Dim components = line.Trim().Split(" "c)
                If components.Length = 6 Then
                    results.Add(New FrmPBFS.LottoResult() With {
                    .WB1 = components(0),
                    .WB2 = components(1),
                    .WB3 = components(2),
                    .WB4 = components(3),
                    .WB5 = components(4),
                    .PB = components(5),
                    .DateCreated = fileDate,
                    .TimeCreated = fileTime
                })
                End If
                ' Dropped lines count too, so the callback gets 1000, 2000 and so on, and a
                ' 999-line file reports nothing.
                lineCounter += 1
                ' Invoke every N lines for Responsive UI - Keeps UI responsive
                If lineCounter Mod 1000 = 0 AndAlso progressCallback IsNot Nothing Then
                    progressCallback.Invoke(lineCounter)
                End If
            End While
        End Using
        Return results
    End Function
End Class
