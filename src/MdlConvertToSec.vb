''' <summary>
''' Formats seconds as hh:mm:ss; for example 3725 gives 01:02:05, and hours past 99 take more
''' digits.
''' </summary>
Module MdlConvertToSec
    Public Function SecsHhmmss(ByVal seconds As Integer) As String
        Dim result As String = Format(seconds \ 3600, "00:")
        seconds = seconds Mod 3600
        result &= Format(seconds \ 60, "00:")
        result &= Format(seconds Mod 60, "00")
        SecsHhmmss = result
    End Function
End Module
