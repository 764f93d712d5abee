' Filled by issue #7
Namespace Filters
    Public Class Filter02
    End Class
End Namespace
