Module MdlOddEven

    Public Function CheckOddNumber(ByVal lNumber As Integer) As Boolean
        ' Odd negative numbers give -1 from Mod, which is still not 0.
        Return lNumber Mod 2 <> 0 ' If the number mod 2 is not equal to 0, then it IS odd
    End Function

End Module
