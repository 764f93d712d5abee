''' <summary>
''' Tests primality by trial division and rejects values below 2.
''' </summary>
Module MdlPrimeNumberTest

    Public Function PrimeNumberCheck(ByVal number As Integer) As Boolean
        Dim isPrime As Boolean = True
        If number < 2 Then Return False
        ' The upper bound rounds half to even: for 9 it is CInt(4.5) = 4, and 3 divides 9.
        For i As Integer = 2 To Math.Abs(CInt(number / 2))
            If number Mod i = 0 Then
                Return False
            End If
        Next
        Return isPrime
    End Function

End Module
