' Closes every file opened through FileOpen, then counts the lines of a file in the Database
' folder and stores the count in countTotal15T.
Imports System.IO

Module mdlLast15TopCount

    Public Function DbCountl15Top(ByVal dbFileT As String) As Long
        FileClose()
        countTotal15T = System.IO.File.ReadAllLines(String.Format("{0}/Database/{1}", My.Application.Info.DirectoryPath, dbFileT)).Length
        DbCountl15Top = countTotal15T
    End Function

End Module
