''' <summary>
''' A public class whose single method, bn, takes no arguments and does nothing.
''' </summary>
Public Class TestModeNeverFailedAnswers

    Public Sub bn()

    End Sub

End Class
