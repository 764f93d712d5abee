Namespace Filters
''' <summary>
''' Filter 20 (Add / Sub From Each Other): 12 checks of a line's balls added to and subtracted
''' from each other. The run itself is BaseFilter's.
''' </summary>
Public Class Filter20
    Inherits BaseFilter

    ''' <summary>Checks 1 to 6: ball a plus ball b is ball c, for these (a, b, c).</summary>
    Private Shared ReadOnly Sums As Integer()() = {({1, 2, 3}), ({1, 2, 4}), ({1, 2, 5}), ({2, 3, 4}), ({2, 3, 5}), ({3, 4, 5})}
    ''' <summary>Checks 7 to 12: ball b minus ball a is a ball of the line, for these (a, b).</summary>
    Private Shared ReadOnly Differences As Integer()() = {({1, 2}), ({2, 3}), ({3, 4}), ({4, 5}), ({1, 3}), ({3, 5})}

    Public Sub New()
        MyBase.New(20, 12, "(Add / Sub From Each Other Filter)")
        RunFilter()
    End Sub

    Protected Overrides Function Score(n() As Integer) As Boolean()
        Dim pass(Checks) As Boolean
        Dim balls As Integer() = {n(1), n(2), n(3), n(4), n(5)}
        For c As Integer = 0 To 5
            pass(c + 1) = n(Sums(c)(0)) + n(Sums(c)(1)) <> n(Sums(c)(2))
            pass(c + 7) = Not balls.Contains(n(Differences(c)(1)) - n(Differences(c)(0)))
        Next
        Return pass
    End Function

End Class
End Namespace
