''' <summary>
''' Computes num! recursively and stops at 1; for example 4 gives 4*3*2*1 = 24.
''' </summary>
Module MdlFactorial
    Public Function Factorial(ByVal num As Integer) As Integer
        Select Case num
            Case 1
                Return 1
            Case Else
                Return Factorial(num - 1) * num
        End Select
    End Function

End Module
