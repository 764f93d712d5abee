Module MdlFibonacci
    ' Define a Function that uses a loop to return the nth fibonacci number
    Public Function Fibonacci(ByVal n As Integer) As Double
        If n <= 0 Then Return 0
        ' If n is less than or equal to 0, we simply return 0
        If n = 1 Then Return 1
        ' If n is equal to 1, simply return 1

        Dim nMinusTwo As Double = Nothing
        ' A variable which will represent the fibonacci n minus 2 terms
        Dim nMinusOne As Double = Nothing
        ' A variable which will represent the fibonacci n minus 1 terms

        ' For each fibonacci term from 2..n, return n-1 + n-2
        nMinusTwo = 0
        ' Define the first (0th) fibonacci term
        nMinusOne = 1
        ' Define the first (1st) fibonacci term
        Dim nthTerm As Double = Nothing
        ' Define the nth fibonacci term. This is a temporary variable

        For i As Integer = 2 To n
            ' For example, Fibonacci(6) is 8, from the terms 0, 1, 1, 2, 3, 5, 8.
            nthTerm = nMinusTwo + nMinusOne
            ' Standard recurrence relation. The nth fibonacci term is the sum of the previous 2 terms in the sequence

            nMinusTwo = nMinusOne
            ' Set the n-2th term to the n-1th term

            nMinusOne = nthTerm
            ' Set the n-1th term to the nth term
        Next
        ' For n = 2 the loop runs once, giving 1.
        Return nMinusOne
        ' Return the nth fibonacci term

    End Function
End Module
