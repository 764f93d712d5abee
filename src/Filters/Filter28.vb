Namespace Filters
''' <summary>
''' Filter 28 (Sorted Numbers): 236 checks of a line's places against the sorted balls of the last
''' 47 drawings. The run itself is BaseFilter's; with more than 99 checks its test-mode scores and
''' failed-check numbers have three digits.
''' </summary>
Public Class Filter28
    Inherits BaseFilter

    Public Sub New()
        MyBase.New(28, 236, "(Sorted Numbers Filter)")
        RunFilter()
    End Sub

    ''' <summary>
    ''' Check 5(d-1)+k fails when ball k is the k-th smallest white ball of drawing d (d = 1 to 47,
    ''' the newest first); check 236 when the Powerball is the last Powerball.
    ''' </summary>
    Protected Overrides Function Score(n() As Integer) As Boolean()
        Dim pass(Checks) As Boolean
        For d As Integer = 1 To 47
            Dim sorted As Integer() = {Drawn(d, 1), Drawn(d, 2), Drawn(d, 3), Drawn(d, 4), Drawn(d, 5)}
            Array.Sort(sorted)
            For k As Integer = 1 To 5
                pass(5 * (d - 1) + k) = n(k) <> sorted(k - 1)
            Next
        Next
        pass(236) = n(6) <> DrawnPB(1)
        Return pass
    End Function

End Class
End Namespace
