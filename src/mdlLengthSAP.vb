''' <summary>
''' Counts the lines of a file under Database/Answers and stores the count in CountTotalPrevious,
''' the same variable that DbCountPrevious sets.
''' </summary>
Module mdlLengthSAP

    Public Function DbCountPreviousSA(ByVal filterFilePrevious As String) As Long

        CountTotalPrevious = System.IO.File.ReadAllLines(String.Format("{0}/Database/Answers/{1}", My.Application.Info.DirectoryPath, filterFilePrevious)).Length
        DbCountPreviousSA = CountTotalPrevious

    End Function

End Module
