Namespace Filters
''' <summary>
''' Filter 2 (Reversed Numbers): 34 checks of a line against numbers with their two digits
''' swapped. The run itself is BaseFilter's.
''' </summary>
Public Class Filter02
    Inherits BaseFilter

    Public Sub New()
        MyBase.New(2, 34, "(Reversed Numbers Filter)")
        RunFilter()
    End Sub

    ''' <summary>
    ''' v with its digits swapped (07 gives 70, 23 gives 32), or 0 when that is no ball from 1 to
    ''' 69 other than v itself (11, 10, 48).
    ''' </summary>
    Private Shared Function Reversed(v As Integer) As Integer
        Dim r As Integer = (v Mod 10) * 10 + v \ 10
        Return If(r >= 1 AndAlso r <= 69 AndAlso r <> v, r, 0)
    End Function

    ''' <summary>
    ''' Checks 1-25: ball k is the reversed ball j of the last drawing (check 5(j-1)+k); 26-30: ball
    ''' k is the reversed last Powerball; 31-34: ball k+1 is the reversed ball k. A reversed 0
    ''' matches no ball.
    ''' </summary>
    Protected Overrides Function Score(n() As Integer) As Boolean()
        Dim pass(Checks) As Boolean
        For j As Integer = 1 To 6
            Dim r As Integer = Reversed(If(j <= 5, Drawn(1, j), DrawnPB(1)))
            For k As Integer = 1 To 5
                pass(5 * (j - 1) + k) = n(k) <> r
            Next
        Next
        For k As Integer = 1 To 4
            pass(30 + k) = n(k + 1) <> Reversed(n(k))
        Next
        Return pass
    End Function

End Class
End Namespace
