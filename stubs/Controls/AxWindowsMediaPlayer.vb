' Stand-in for AxWMPLib.AxWindowsMediaPlayer (the Windows Media Player ActiveX control; Mono has no AxHost/COM):
' a plain Control that keeps the URL, mode and settings it is given and plays nothing.

Namespace AxWMPLib
    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Public Property URL As String
        Public Property uiMode As String
        Public Property OcxState As AxHost.State
        Public ReadOnly Property settings As New PlayerSettings()

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PlayerSettings
        Private ReadOnly modes As New Dictionary(Of String, Boolean)

        Public Sub setMode(mode As String, value As Boolean)
            modes(mode) = value
        End Sub

        Public Function getMode(mode As String) As Boolean
            Return modes.ContainsKey(mode) AndAlso modes(mode)
        End Function
    End Class
End Namespace
