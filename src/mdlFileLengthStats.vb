' Closes every file opened through FileOpen, then counts the lines of a file in the Database
' folder and stores the count in CountTotalStats.
Imports System.IO.FileSystem

Module MdlFileLengthStats

    Public Function DbCountStats(ByVal pbCompareFile As String) As Long
        FileClose()
        CountTotalStats = System.IO.File.ReadAllLines(String.Format("{0}/Database/{1}", My.Application.Info.DirectoryPath, pbCompareFile)).Length
        DbCountStats = CountTotalStats
    End Function

End Module
