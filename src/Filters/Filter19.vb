' Filled by issue #8
Namespace Filters
    Public Class Filter19
    End Class
End Namespace
