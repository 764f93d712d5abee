''' <summary>
''' Counts the lines of a file in the application's Database folder, stores the count in
''' CountTotalPrevious and returns it.
''' </summary>
Module MdlPreviousLength

    Public Function DbCountPrevious(ByVal filterFilePrevious As String) As Long
        CountTotalPrevious = System.IO.File.ReadAllLines(String.Format("{0}/Database/{1}", My.Application.Info.DirectoryPath, filterFilePrevious)).Length
        DbCountPrevious = CountTotalPrevious

    End Function

End Module
