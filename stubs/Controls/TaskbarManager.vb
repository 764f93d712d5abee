' Stand-in for Microsoft.WindowsAPICodePack.Taskbar (the Windows taskbar progress API; there is no Windows taskbar here):
' TaskbarManager.Instance keeps the progress value and state it is given.
Namespace Microsoft.WindowsAPICodePack.Taskbar
    Public Enum TaskbarProgressBarState
        NoProgress = 0
        Indeterminate = 1
        Normal = 2
        [Error] = 4
        Paused = 8
    End Enum

    Public Class TaskbarManager
        Public Shared ReadOnly Property Instance As New TaskbarManager()
        Public ReadOnly Property ProgressValue As Integer
        Public ReadOnly Property ProgressMaximum As Integer
        Public ReadOnly Property ProgressState As TaskbarProgressBarState

        Public Sub SetProgressValue(currentValue As Integer, maximumValue As Integer)
            _ProgressValue = currentValue
            _ProgressMaximum = maximumValue
        End Sub

        Public Sub SetProgressState(state As TaskbarProgressBarState)
            _ProgressState = state
        End Sub
    End Class
End Namespace
