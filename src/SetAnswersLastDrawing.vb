Public Class SetAnswersLastDrawing
    Public Sub AutoSetAnswersLD()
        Dim i As Integer = 0
        Dim sAnswer(100000) As String
        Dim sACPA(100000) As String
        Dim sAcpaTextFile As String = $"{SetAnswersOptions.cmbACPA.Text}.txt"
        Using reader As New System.IO.StreamReader(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database/Answers", sAcpaTextFile))
            While reader.Peek >= 0 'This part reads the file up until it get to the last row
                ' Counting up before the read leaves index 0 empty; the file must hold at most
                ' 100000 lines.
                i += 1 'adds one value to the counter to get a new line
                sAnswer(i) = reader.ReadLine() 'sets the data in sAnswer to the record
                sACPA(i) = Mid(sAnswer(i), 1, 3) 'Reads the first three digits of the answer code
                sACPA(i) = RemoveUnneededZeros(sACPA(i)) 'Removes any unneeded zeros
                AutoCalculateAnswersCode.UpdateSetAnswersText(i, sACPA(i))
            End While
        End Using
        mdlPublic.iTab = FrmPBFS.tabPBFS.TabPages.Count
        ' Index 4 is the fifth tab, so this depends on the tab order.
        FrmPBFS.tabPBFS.SelectedIndex = 4
        SetAnswers.Visible = True
    End Sub

    Private Function RemoveUnneededZeros(ByVal acpa As String) As String 'This function will remove the unneeded zeros
        ' Expects three characters: "007" gives "7", "042" gives "42"; text that Val reads as 0
        ' keeps only the third character.
        Select Case Val(acpa)
            Case Is <= 9
                RemoveUnneededZeros = Mid(acpa, 3, 1)
            Case Is <= 99
                RemoveUnneededZeros = Mid(acpa, 2, 2)
            Case Else
                RemoveUnneededZeros = acpa
        End Select
    End Function
End Class
