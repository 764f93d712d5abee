Namespace Filters
''' <summary>
''' Filter 3 (Criss Cross): 22 checks of a line against the last drawing crossed diagonally and
''' digit by digit. The run itself is BaseFilter's.
''' </summary>
Public Class Filter03
    Inherits BaseFilter

    Public Sub New()
        MyBase.New(3, 22, "(Criss Cross Filter)")
        RunFilter()
    End Sub

    ''' <summary>
    ''' With L the last drawing, for k = 1 to 4: checks 2k-1 and 2k, ball k is L(k+1) and ball k+1
    ''' is L(k); checks 7+2k and 8+2k, a ball is the tens of L(k) with the units of L(k+1), or the
    ''' tens of L(k+1) with the units of L(k) (12 and 23 give 13 and 22). Checks 17 to 22: a ball
    ''' is the tens of the last Powerball with the units of L(j), or the tens of L(j) with its
    ''' units, j = 1 to 3.
    ''' </summary>
    Protected Overrides Function Score(n() As Integer) As Boolean()
        Dim pass(Checks) As Boolean
        Dim balls As Integer() = {n(1), n(2), n(3), n(4), n(5)}
        Dim pb As Integer = DrawnPB(1)
        For k As Integer = 1 To 4
            Dim a As Integer = Drawn(1, k)
            Dim b As Integer = Drawn(1, k + 1)
            pass(2 * k - 1) = n(k) <> b
            pass(2 * k) = n(k + 1) <> a
            pass(7 + 2 * k) = Not balls.Contains(10 * (a \ 10) + b Mod 10)
            pass(8 + 2 * k) = Not balls.Contains(10 * (b \ 10) + a Mod 10)
        Next
        For j As Integer = 1 To 3
            Dim a As Integer = Drawn(1, j)
            pass(15 + 2 * j) = Not balls.Contains(10 * (pb \ 10) + a Mod 10)
            pass(16 + 2 * j) = Not balls.Contains(10 * (a \ 10) + pb Mod 10)
        Next
        Return pass
    End Function

End Class
End Namespace
