''' <summary>
''' Keeps one shared list of StreamWriters so that writers registered from anywhere can be closed
''' together later.
''' </summary>
Module StreamManager
    Private ReadOnly streamWriters As New List(Of System.IO.StreamWriter)()

    Public Sub AddStream(ByVal writer As System.IO.StreamWriter)
        streamWriters.Add(writer)
    End Sub

    ''' <summary>
    ''' Each failed close is reported and the loop keeps going. The list is emptied at the end, even
    ''' if some closes failed.
    ''' </summary>
    Public Sub CloseAllStreams()
        For Each writer As System.IO.StreamWriter In streamWriters
            Try
                If writer IsNot Nothing Then
                    writer.Close()
                End If
            Catch ex As Exception
                MessageBox.Show("Error closing file: " & ex.Message)
            End Try
        Next
        streamWriters.Clear()
    End Sub
End Module
