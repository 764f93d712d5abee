''' <summary>
''' Returns the larger argument rounded to Integer; for example 3.5 and 1 give 4.
''' </summary>
Module MdlFindMax

    Public Function FindMax(ByVal num1 As Double, ByVal num2 As Integer) As Integer
        FindMax = CInt(If(num1 > num2, num1, num2))
    End Function
End Module
