' Filled by issue #7
Namespace Filters
    Public Class Filter05
    End Class
End Namespace
