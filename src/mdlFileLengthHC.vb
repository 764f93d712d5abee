' Returns the line count of a file under the Database folder and keeps it in CountTotalHC.
Imports System.IO

Module mdlFileLengthHC

    Public Function DbCountHC(ByVal filterFHC As String) As Long
        ' **File length**

        FileClose()

        CountTotalHC = File.ReadAllLines(String.Format("{0}/Database/{1}", My.Application.Info.DirectoryPath, filterFHC)).Length
        Return CountTotalHC
    End Function
End Module
