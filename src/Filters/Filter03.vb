' Filled by issue #7
Namespace Filters
    Public Class Filter03
    End Class
End Namespace
