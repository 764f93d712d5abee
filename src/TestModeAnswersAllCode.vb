' Filled by issue #5
Public Class TestModeAnswersAllCode
    Public Sub dd()
    End Sub

    Public Sub LoadTestModeAnswerAllTab()
        dd()
    End Sub
End Class
