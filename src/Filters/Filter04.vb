Namespace Filters
''' <summary>
''' Filter 4 (Leap Frog): 12 checks of a line against the last two drawings, two places over. The
''' run itself is BaseFilter's.
''' </summary>
Public Class Filter04
    Inherits BaseFilter

    Public Sub New()
        MyBase.New(4, 12, "(Leap Frog Filter)")
        RunFilter()
    End Sub

    ''' <summary>
    ''' For drawing d = 1 and 2 and k = 1 to 3: ball k is ball k+2 of the drawing, or ball k+2 is
    ''' its ball k (checks 6(d-1)+2k-1 and 6(d-1)+2k).
    ''' </summary>
    Protected Overrides Function Score(n() As Integer) As Boolean()
        Dim pass(Checks) As Boolean
        For d As Integer = 1 To 2
            For k As Integer = 1 To 3
                pass(6 * (d - 1) + 2 * k - 1) = n(k) <> Drawn(d, k + 2)
                pass(6 * (d - 1) + 2 * k) = n(k + 2) <> Drawn(d, k)
            Next
        Next
        Return pass
    End Function

End Class
End Namespace
