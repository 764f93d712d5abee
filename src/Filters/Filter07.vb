' Filled by issue #7
Namespace Filters
    Public Class Filter07
    End Class
End Namespace
