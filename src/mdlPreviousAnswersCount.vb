' Closes every file opened through FileOpen, then counts the lines of a file under
' Database/Previous/TestMode and stores the count in CountTotal, which DbCount also writes.
Imports Microsoft.VisualBasic.FileIO.FileSystem

Module mdlPreviousAnswersCount

    Public Function DbCountPA(ByVal filterFile As String) As Long
        FileClose()
        CountTotal = System.IO.File.ReadAllLines(String.Format("{0}/Database/Previous/TestMode/{1}", My.Application.Info.DirectoryPath, filterFile)).Length
        DbCountPA = CountTotal

    End Function

End Module
