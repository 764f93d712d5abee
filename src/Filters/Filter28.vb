' Filled by issue #8
Namespace Filters
    Public Class Filter28
    End Class
End Namespace
