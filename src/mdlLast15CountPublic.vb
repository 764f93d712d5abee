' Counts lines of a file under the Database folder, also saving the count in CountTotal15.
Imports System.IO

Module mdlLast15CountPublic

    Public Function DbCountl15(ByVal DBFile As String) As Long

        FileClose()

        CountTotal15 = File.ReadAllLines(String.Format("{0}/Database/{1}", My.Application.Info.DirectoryPath, DBFile)).Length
        Return CountTotal15
    End Function

End Module
