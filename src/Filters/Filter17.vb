' Filled by issue #8
Namespace Filters
    Public Class Filter17
    End Class
End Namespace
