' Closes every file opened through FileOpen, then counts the lines of a file under
' Database/Filters and stores the count in CountTotal.
Imports System.IO.FileSystem

Module MdlFileLength

    Public Function DbCount(ByVal filterFile As String) As Long
        FileClose()
        CountTotal = System.IO.File.ReadAllLines(String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, filterFile)).Length
        DbCount = CountTotal
    End Function

End Module
