Module GetFilterFile
    ''' <summary>
    ''' The list the first filter of a run reads, picked by the mode boxes of the Filters tab, or
    ''' the list chosen in CmbResume when a resume was asked for. Test mode reads the drawing
    ''' history list. With no box ticked the current name is kept.
    ''' </summary>
    Public Function GetFilterFileName(ByVal current As String) As String
        With FrmPBFS
            Test_Mode = .chkBoxTM.Checked
            If FilterResumeClicked Then Return .CmbResume.Text.Split(" "c)(0) & ".txt"
            If .chkBoxMD.Checked Then Return "Smart_List.txt"
            If .chkBoxSD.Checked Then Return "Smart_List_Small.txt"
            If .chkBoxSL.Checked Then Return "Smart_List_Test.txt"
            If .chkBoxMC.Checked Then Return "MostCommon.txt"
            If .chkBoxCD.Checked OrElse .chkBoxTM.Checked Then Return "Smart_List--(Test).txt"
        End With
        Return current
    End Function
End Module
