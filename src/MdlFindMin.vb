''' <summary>
''' Returns the smaller argument rounded to Integer; for example 2.5 and 5 give 2.
''' </summary>
Module MdlFindMin

    Public Function FindMin(ByVal minnum1 As Double, ByVal minnum2 As Integer) As Integer
        FindMin = CInt(If(minnum1 < minnum2, minnum1, minnum2))
    End Function
End Module
