' Filled by issue #5
Public Class Last15SecondPass
    Public Sub Last15WithSingles_Second_Pass()
    End Sub
End Class
