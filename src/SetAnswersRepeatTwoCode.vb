''' <summary>
''' Its constructor and SetAnswersRepeat have empty bodies and change no state.
''' </summary>
Public Class SetAnswersRepeatTwoCode


    Public Sub New()

    End Sub

    Public Sub SetAnswersRepeat()

    End Sub



End Class
