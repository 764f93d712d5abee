' Filled by issue #8
Namespace Filters
    Public Class Filter22
    End Class
End Namespace
