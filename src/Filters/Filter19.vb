Namespace Filters
''' <summary>
''' Filter 19 (Multiple): 29 checks of a line for multiples of the last drawing's balls and of its
''' own. The run itself is BaseFilter's.
''' </summary>
Public Class Filter19
    Inherits BaseFilter

    Public Sub New()
        MyBase.New(19, 29, "(Multiple Filter)")
        RunFilter()
    End Sub

    ''' <summary>
    ''' Checks 5(j-1)+k: ball k is two or more times ball j of the last drawing (24 of 12); checks
    ''' 26 to 29: ball k+1 is a multiple of ball k.
    ''' </summary>
    Protected Overrides Function Score(n() As Integer) As Boolean()
        Dim pass(Checks) As Boolean
        For j As Integer = 1 To 5
            Dim l As Integer = Drawn(1, j)
            For k As Integer = 1 To 5
                pass(5 * (j - 1) + k) = Not (l > 0 AndAlso n(k) >= 2 * l AndAlso n(k) Mod l = 0)
            Next
        Next
        For k As Integer = 1 To 4
            pass(25 + k) = n(k) = 0 OrElse n(k + 1) Mod n(k) <> 0
        Next
        Return pass
    End Function

End Class
End Namespace
