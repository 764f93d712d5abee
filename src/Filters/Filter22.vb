Namespace Filters
''' <summary>
''' Filter 22 (Half Or Double): 42 checks of a line against halves and doubles of the last four
''' drawings' balls and the last Powerball. The run itself is BaseFilter's.
''' </summary>
Public Class Filter22
    Inherits BaseFilter

    Public Sub New()
        MyBase.New(22, 42, "(Half Or Double Filter)")
        RunFilter()
    End Sub

    ''' <summary>
    ''' Sources s = 1 to 20 are the white balls of the last four drawings, s = 21 the last
    ''' Powerball. Check 2s-1 fails when a ball is twice the source, check 2s when a ball is half an
    ''' even source (12 gives 24 and 6). A result outside 1 to 69 matches no ball.
    ''' </summary>
    Protected Overrides Function Score(n() As Integer) As Boolean()
        Dim pass(Checks) As Boolean
        Dim balls As Integer() = {n(1), n(2), n(3), n(4), n(5)}
        For s As Integer = 1 To 21
            Dim v As Integer = If(s <= 20, CInt(Val(BothLastA(s))), DrawnPB(1))
            pass(2 * s - 1) = Not balls.Contains(2 * v)
            pass(2 * s) = v Mod 2 <> 0 OrElse Not balls.Contains(v \ 2)
        Next
        Return pass
    End Function

End Class
End Namespace
