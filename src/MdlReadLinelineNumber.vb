''' <summary>
''' Returns a line by its one-based position, so lineNumber 1 gives lines(0).
''' </summary>
Module MdlReadLinelineNumber
    Public Function ReadLine(ByVal lineNumber As Integer, ByVal lines As List(Of String)) As String
        Return lines(lineNumber - 1)
    End Function
End Module
