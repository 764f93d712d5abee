' Filled by issue #7
Namespace Filters
    Public Class Filter04
    End Class
End Namespace
