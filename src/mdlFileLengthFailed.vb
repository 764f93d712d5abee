' Counts lines in a named file under Database/Previous/TestMode, storing the total in CountTotalF
' and returning it.
Imports System.IO

Module mdlFileLengthFailed

    Public Function DbCountFailed(ByVal TMFileF As String) As Long
        ' **File length**

        FileClose()

        CountTotalF = File.ReadAllLines(String.Format("{0}/Database/Previous/TestMode/{1}", My.Application.Info.DirectoryPath, TMFileF)).Length
        Return CountTotalF
    End Function
End Module
