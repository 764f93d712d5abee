Namespace Filters
''' <summary>
''' Filter 5 (Sum Or Difference): 35 checks of a line against sums, differences and digit sums of
''' the last drawing. The run itself is BaseFilter's.
''' </summary>
Public Class Filter05
    Inherits BaseFilter

    Public Sub New()
        MyBase.New(5, 35, "(Sum Or Difference Filter)")
        RunFilter()
    End Sub

    ''' <summary>
    ''' Check m fails when a ball equals value m: the sum and the difference of each of the ten
    ''' pairs of the last drawing (1 to 20), each of its balls plus and minus the last Powerball
    ''' (21 to 30) and the digit sum of each of its balls (31 to 35; 45 gives 9). A value outside
    ''' 1 to 69 matches no ball.
    ''' </summary>
    Protected Overrides Function Score(n() As Integer) As Boolean()
        Dim values As New List(Of Integer) From {0}
        For a As Integer = 1 To 4
            For b As Integer = a + 1 To 5
                values.Add(Drawn(1, a) + Drawn(1, b))
                values.Add(Math.Abs(Drawn(1, a) - Drawn(1, b)))
            Next
        Next
        For k As Integer = 1 To 5
            values.Add(Drawn(1, k) + DrawnPB(1))
            values.Add(Math.Abs(Drawn(1, k) - DrawnPB(1)))
        Next
        For k As Integer = 1 To 5
            values.Add(Drawn(1, k) \ 10 + Drawn(1, k) Mod 10)
        Next
        Dim balls As Integer() = {n(1), n(2), n(3), n(4), n(5)}
        Return values.Select(Function(v) Not balls.Contains(v)).ToArray()
    End Function

End Class
End Namespace
