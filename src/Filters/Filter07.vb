Namespace Filters
''' <summary>
''' Filter 7 (Last Number / Digit): 41 checks of each ball against the same place of the last
''' drawing and its Powerball. The run itself is BaseFilter's.
''' </summary>
Public Class Filter07
    Inherits BaseFilter

    Public Sub New()
        MyBase.New(7, 41, "(Last Number / Digit Filter)")
        RunFilter()
    End Sub

    ''' <summary>
    ''' With L the last drawing and P its Powerball, ball k fails checks 8(k-1)+1 to 8(k-1)+8 when
    ''' it is L(k); is one of L(1) to L(5); has the units of L(k); has the tens of L(k); is L(k)
    ''' plus or minus 1; is L(k) plus or minus 10; is P; has the units of P. Check 41: ball 5 has
    ''' the units of L(5).
    ''' </summary>
    Protected Overrides Function Score(n() As Integer) As Boolean()
        Dim pass(Checks) As Boolean
        Dim last As Integer() = {Drawn(1, 1), Drawn(1, 2), Drawn(1, 3), Drawn(1, 4), Drawn(1, 5)}
        Dim pb As Integer = DrawnPB(1)
        For k As Integer = 1 To 5
            Dim l As Integer = last(k - 1)
            Dim c As Integer = 8 * (k - 1)
            pass(c + 1) = n(k) <> l
            pass(c + 2) = Not last.Contains(n(k))
            pass(c + 3) = n(k) Mod 10 <> l Mod 10
            pass(c + 4) = n(k) \ 10 <> l \ 10
            pass(c + 5) = Math.Abs(n(k) - l) <> 1
            pass(c + 6) = Math.Abs(n(k) - l) <> 10
            pass(c + 7) = n(k) <> pb
            pass(c + 8) = n(k) Mod 10 <> pb Mod 10
        Next
        pass(41) = n(5) Mod 10 <> last(4) Mod 10
        Return pass
    End Function

End Class
End Namespace
