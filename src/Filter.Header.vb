''' <summary>
''' Sets up a filter run by choosing the input list, picking the lotto_filterN.txt output name,
''' counting the input with DbCount into FileLength, and updating the FrmPBFS form. An empty count
''' ends the run and restores the form. Otherwise RunFilter is set and the existing output file is
''' deleted. When SaveACF or Test_Mode is set, the count check is skipped and the method goes
''' straight to that setup.
''' </summary>
Public Class FilterHeader

    Public Sub FHeader()
        ' Starts First Filter of System
        filterFile = GetFilterFile.GetFilterFileName(filterFile)
        x = 0 : y = 0 : z = 0 : i = 0
        If SaveACF Or Test_Mode = True Then
            RunFilter = True
        End If

        FrmPBFS.Label44.Enabled = False
        ' A resume request restarts at filter 1 and recounts the current input. The flag is
        ' cleared so the next call does not restart again.
        If FilterResumeClicked = True Then
            FilterNumber = 1
            FilterFileSave = "lotto_filter1.txt"
            DbCount(filterFile)
            FileLength = CInt(CountTotal)
            FrmPBFS.lblDT.Text = FileLength
            FilterResumeClicked = False
            FrmPBFS.CmbResume.Text = String.Empty
        End If

        ' Set the filter number to 1 if it is less than 1.
        If FilterNumber < 1 Then FilterNumber = 1

        FrmPBFS.Label5.Text = "Loading Database..."
        FrmPBFS.percent1.Text = "Loading Database..."
        ' DoEvents lets the form repaint the loading text before the counting work below runs.
        My.Application.DoEvents()

        ' Check if the file is one of the source lists and update the file length.
        If Not SaveACF AndAlso Not Test_Mode AndAlso
            (filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) OrElse
             filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) OrElse
             filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) OrElse
             filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) OrElse
             filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) OrElse
             filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase)) Then
            ' From filter 2 on, the input is the previous filter's output. For example,
            ' FilterNumber 3 reads lotto_filter2.txt and writes lotto_filter3.txt.
            If FilterNumber <> 1 Then
                filterFile = String.Format("lotto_filter{0}.txt", CInt(CStr(FilterNumber - 1)))
                FilterFileSave = String.Format("lotto_filter{0}.txt", CInt(CStr(FilterNumber)))
                DbCount(filterFile)
            Else
                FilterFileSave = "lotto_filter1.txt"
                DbCount(filterFile)
            End If
            FileLength = CInt(CountTotal)
            FrmPBFS.lblDT.Text = FileLength
        End If

        ' Check if the file length is 0 and handle accordingly.
        If Not SaveACF AndAlso Not Test_Mode AndAlso FileLength <= 0 Then
            Next_File = False
            FrmPBFS.lblFilterName.Text = "Finished..."
            FrmPBFS.Label5.Text = "Finished..."
            FrmPBFS.lblMatch.Text = "..."
            FrmPBFS.WaitC1.Visible = False
            FrmPBFS.picCheck01.Visible = True
            FrmPBFS.EnableControlsFR()
            filterFile = "Smart_List.txt"
            Dim tabsCount = FrmPBFS.tabPBFS.TabPages.Count
            FrmPBFS.tabPBFS.SelectedIndex = 0
        ElseIf FileLength <> 0 OrElse SaveACF OrElse Test_Mode Then
            ' Proceed with filter initialization.
            RunFilter = True ' Ensure RunFilter is set to True
            FrmPBFS.picCheck01.Visible = False
            FrmPBFS.WaitC1.Visible = True

            ' Define the file and handle its deletion if necessary.
            FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"
            ' A checked chkBoxSL keeps an existing output file. Test mode never deletes it here
            ' and clears the two TestMode Filter1.txt files below instead.
            If FrmPBFS.chkBoxSL.CheckState <> CheckState.Checked AndAlso Test_Mode = False AndAlso IO.File.Exists(FileDel) Then
                IO.File.Delete(FileDel)
            End If
            If Test_Mode Then
                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter1.txt"
                If IO.File.Exists(FileDel) Then
                    IO.File.Delete(FileDel)
                End If
                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter1.txt"
                If IO.File.Exists(FileDel) Then
                    IO.File.Delete(FileDel)
                End If
            End If
        End If
    End Sub

End Class
