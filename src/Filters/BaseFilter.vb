Imports System.IO

Namespace Filters
Public MustInherit Class BaseFilter

    ' This is a shared UI update
    Protected Sub UpdateProgress(stepNumber As Integer, totalSteps As Integer, message As String, frm As FrmPBFS)
        frm.Label5.Text = $"{message} ({stepNumber} of {totalSteps})"
        frm.percent25.Text = $"{message} ({stepNumber} of {totalSteps})"
        ' DoEvents lets the labels repaint during long work, but queued UI events can also run
        ' here.
        Application.DoEvents()
    End Sub

    Protected Sub ReplaceFileOperations(filterFile As String, ByRef FileLength As Integer)

        If File.Exists($"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}") Then
            ' DbCount must run before CountTotal is read.
            DbCount(filterFile)
            FileLength = CountTotal
        Else
            FileLength = 0  ' File doesn't exist, set FileLength to 0
        End If
    End Sub

    Protected Sub RefactorProgressUpdates()
        UpdateProgress(1, 6, "Loading Database...", FrmPBFS)
    End Sub

    Protected Sub DeleteFileSafe(filePath As String)
        Try
            If File.Exists(filePath) Then
                File.Delete(filePath)
            End If
        Catch ex As IOException
            ' Only IOException is caught and logged; other exceptions reach the caller.
            Console.WriteLine($"Error deleting file '{filePath}': {ex.Message}")
        End Try
    End Sub

    Protected Sub CreateFileSafe(filePath As String)
        Try
            If Not File.Exists(filePath) Then
                ' The stream closes at once, leaving an empty file; an existing file is never
                ' truncated.
                Using fileStream As FileStream = File.Create(filePath)
                End Using
            End If
        Catch ex As IOException
            Console.WriteLine($"Error creating file '{filePath}': {ex.Message}")
        End Try
    End Sub

    Protected Function IsValidHotColdPattern(hot As Integer, cold As Integer) As Boolean
        Dim validPatterns As New HashSet(Of (Integer, Integer)) From {
        (1, 0),  ' This is most prolific
        (2, 1),  ' This noted
        (3, 0),  ' Noted
        (3, 1),  ' Noted
        (1, 1),  ' Noted
        (2, 0),  ' Noted
        (0, 1),  ' This is new pattern and is huge and missed a lot of draws.
        (2, 2)  ' Testing
        }

        ' Order matters: hot 2, cold 1 is allowed, while hot 1, cold 2 is not.
        Return validPatterns.Contains((hot, cold))
    End Function


End Class
End Namespace
