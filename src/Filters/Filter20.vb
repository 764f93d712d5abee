' Filled by issue #8
Namespace Filters
    Public Class Filter20
    End Class
End Namespace
