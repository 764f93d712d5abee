' Filled by issue #9
Public Class frmHotColdViewData
    Inherits Form
End Class
