Imports System.Threading

Module mdlElapsedTime

    Private startTime As DateTime

    ''' <summary>
    ''' Never returns. It blocks its thread forever and updates the label once a second.
    ''' </summary>
    Sub Main()
        ' Set the start time
        startTime = DateTime.Now

        ' Continuously update the elapsed time
        While True
            UpdateElapsedTime()
            Application.DoEvents()
            Thread.Sleep(1000) ' Wait for 1 second before updating again
        End While
    End Sub

    ''' <summary>
    ''' TimeSpan text looks like "00:01:05.1234567", days first when the span is over 24 hours.
    ''' </summary>
    Sub UpdateElapsedTime()
        ' Calculate the elapsed time
        Dim elapsedTime As TimeSpan = DateTime.Now - startTime

        ' Update the elapsed time on the form
        FrmPBFS.Elapse_Time.Text = "Elapsed time: " & elapsedTime.ToString()
    End Sub

End Module
