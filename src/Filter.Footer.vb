''' <summary>
''' FFooter is an empty method and does nothing when called.
''' </summary>
Public Class FilterFooter


    Public Sub FFooter()

    End Sub


End Class
