' Filled by issue #9
Public Class VisualizationForm
    Inherits Form
    Public Sub New(data As Dictionary(Of Integer, Integer))
    End Sub
End Class
