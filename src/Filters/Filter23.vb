' Runs one pass of a filter over a text list in which each line holds six two-digit numbers. Each
' line is kept or dropped by comparing its first five numbers with reference arrays in mdlPublic
' (FirstLastA, SecondLastA, BothLastA). Everything runs in the constructor, which proceeds in
' order: choose the input and output files from shared state, score each line against 24 checks,
' append kept lines to a numbered output file, then decide whether to start another pass through
' FrmPBFS.CmdStartm_Click. The constructor shares much state with mdlPublic and with the FrmPBFS,
' SetAnswers and SetAnswersOptions forms. The shared counters x, x_Total and i are reused by every
' loop, so no loop can rely on them keeping a value across another loop.
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Taskbar

Namespace Filters
    ''' <summary>
    ''' The class has no members other than its constructor. Creating an instance runs the whole
    ''' pass on the calling thread, and DoEvents calls keep the forms repainting while it works.
    ''' </summary>
    Public Class Filter23

#Region "Filter 23"
        '###############################(   Filter 23   )################################
        '##################################################################################
        'SMART_LIST_TO_LOWEST_WHEEL_GROUPS_MATCHED AND ACTIVE FILTER
        '##################################################################################
        Sub New() '---------------------------(23)

            ' x_F holds one 0/1 flag per check, indexed 1 to 24. x_t_F holds the candidate numbers
            ' that each check compares the balls against. Each array has 1001 slots, so the
            ' per-line reset that clears indices 1 to 100 stays in range.
            Dim Filter(1000), x_F(1000), x_T(1000), x_t_F(1000) As Integer
            Dim yFS(70), zFS(70) As String
            Dim sF, yF, zF As String
            Dim dFilter(70), bFilter(70), cFilter(70), dFRFR(70), bFRFR(70), cFRFR(70), dFRd(70), dFRM(70), dBRBR(70), dBRB(70), dBRM(70), dCRCR(70), dCRC(70), dCRM(70),
                bFRd(70), bFRM(70), cFRd(70), cFRM(70), bBRBR(70), bBRB(70), bBRM(70), cBRBR(70), cBRB(70), cBRM(70),
                bCRCR(70), bCRC(70), bCRM(70), cCRCR(70), cCRC(70), cCRM(70), dFRB(70), bFRB(70), cFRB(70), dBRd(70),
                bBRd(70), cBRd(70), dCRd(70), bCRd(70), cCRd(70), dTotal(70), bTotal(70), cTotal(70), dMatch(70), bMatch(70),
                cMatch(70), dSkip(70), bSkip(70), cSkip(70), dCount(70), bCount(70), ColorF As Integer

            ' The input name comes from GetFilterFileName, which is given the current name.
            ' SaveFilterFile keeps a copy because later steps may switch filterFile to a numbered
            ' file, and the AutoRun restart at the end puts the saved name back.
            mdlPublic.filterFile = GetFilterFile.GetFilterFileName(mdlPublic.filterFile)
            mdlPublic.SaveFilterFile = mdlPublic.filterFile

            ' This first count only decides whether the resume path below may run. Every branch
            ' that follows overwrites FileLength, and it becomes 0 unless a resume was requested.
            If System.IO.File.Exists(String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, mdlPublic.filterFile)) = True Then
                ' DbCount reports its result through mdlPublic.CountTotal rather than a return
                ' value, so CountTotal is read straight after each call.
                Call MdlFileLength.DbCount(mdlPublic.filterFile)
                mdlPublic.FileLength = CInt(mdlPublic.CountTotal)
            Else
                mdlPublic.FileLength = 0
            End If

            mdlPublic.x = 0
            mdlPublic.y = 0
            mdlPublic.z = 0
            mdlPublic.i = 0

            ' Resume path: the chosen file is moved to lotto_filter30.txt and processed as the
            ' input for filter number 1. Without a resume click, FileLength is set to 0 here.
            ' After that, only the starting-list branch below, SaveACF or Test_Mode can give the
            ' pass something to read.
            If mdlPublic.FileLength <> 0 AndAlso mdlPublic.FilterResumeClicked = True Then
                ' This is the fixed name the resumed input is renamed to and then read from.
                Dim LottoFilterFile As String = String.Format("{0}\Database\Filters\lotto_filter30.txt", My.Application.Info.DirectoryPath)
                Dim DatabaseFilterFile As String = String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, mdlPublic.filterFile)

                mdlPublic.FilterNumber = 1
                ' A resumed run always writes its kept lines to lotto_filter1.txt.
                mdlPublic.FilterFileSave = "lotto_filter1.txt"

                If System.IO.File.Exists(DatabaseFilterFile) = True Then
                    ' Any existing lotto_filter30.txt is removed first so the rename has a free
                    ' target. The case-insensitive name comparison stops the file from being
                    ' deleted when the chosen file already is lotto_filter30.txt.
                    If System.IO.File.Exists(LottoFilterFile) = True AndAlso Not String.Equals(DatabaseFilterFile, LottoFilterFile, StringComparison.OrdinalIgnoreCase) Then
                        System.IO.File.Delete(LottoFilterFile)
                    End If

                    ' The rename is skipped when source and target are the same name. The input
                    ' then stays where it is and is counted under its new name.
                    If Not String.Equals(DatabaseFilterFile, LottoFilterFile, StringComparison.OrdinalIgnoreCase) Then FileSystem.Rename(DatabaseFilterFile, LottoFilterFile)
                    mdlPublic.filterFile = "lotto_filter30.txt"
                    Call MdlFileLength.DbCount(mdlPublic.filterFile)
                    mdlPublic.FileLength = CInt(mdlPublic.CountTotal)
                    ' lblDT starts at the line count and loses one for each rejected line during
                    ' the pass. At the end it therefore reads as the number of kept lines, and the
                    ' chaining logic depends on that.
                    FrmPBFS.lblDT.Text = mdlPublic.FileLength
                    ' Clearing the resume flag and the combo text means a chained pass takes the
                    ' numbered-file route instead of renaming again.
                    mdlPublic.FilterResumeClicked = False
                    FrmPBFS.CmbResume.Text = String.Empty
                Else
                    mdlPublic.FileLength = 0
                End If
            Else
                mdlPublic.FileLength = 0
            End If

            ' Guards the numbered-file names below against a zero or negative filter number.
            If mdlPublic.FilterNumber < 1 Then
                mdlPublic.FilterNumber = 1
            End If

            FrmPBFS.Label5.Text = "Loading Database..."
            FrmPBFS.percent23.Text = "Loading Database..."
            ' Lets the status labels repaint before the file work starts.
            My.Application.DoEvents()

            If mdlPublic.SaveACF = False Then
                If mdlPublic.Test_Mode = False Then
                    ' Only the listed starting lists feed the numbered chain. A resumed run reads
                    ' lotto_filter30.txt, so it skips this branch.
                    If mdlPublic.filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) OrElse mdlPublic.filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) OrElse mdlPublic.filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) OrElse mdlPublic.filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) OrElse mdlPublic.filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) OrElse mdlPublic.filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) Then
                        If mdlPublic.FilterNumber <> 1 Then
                            ' With FilterNumber N above 1, input and output move one step along
                            ' the chain. For N = 3 the pass reads lotto_filter2.txt and writes
                            ' lotto_filter3.txt. With N = 1, the starting list itself is read and
                            ' lotto_filter1.txt is written.
                            mdlPublic.filterFile = String.Format("{0}{1}{2}", "lotto_filter", mdlPublic.FilterNumber - 1, ".txt")
                            mdlPublic.FilterFileSave = String.Format("{0}{1}{2}", "lotto_filter", mdlPublic.FilterNumber, ".txt")
                            Call MdlFileLength.DbCount(mdlPublic.filterFile)
                        Else
                            mdlPublic.FilterFileSave = "lotto_filter1.txt"
                            Call MdlFileLength.DbCount(mdlPublic.filterFile)
                        End If

                        ' FileLength is refreshed from the file that will actually be read.
                        mdlPublic.FileLength = CInt(mdlPublic.CountTotal)
                        FrmPBFS.lblDT.Text = mdlPublic.FileLength
                    End If
                End If
            End If

            ' In a manual run (not SaveACF, Test_Mode or AutoRun), an empty input ends here. The
            ' form is set to its finished look, the input name goes back to Smart_List.txt, the
            ' first tab is selected and the constructor returns before any file is opened.
            If mdlPublic.SaveACF = False Then
                If mdlPublic.Test_Mode = False Then
                    If My.Settings.AutoRun = False Then
                        If mdlPublic.FileLength <= 0 Then
                            mdlPublic.Next_File = False
                            FrmPBFS.lblFilterName.Text = "Finished..."
                            FrmPBFS.Label5.Text = "Finished..."
                            FrmPBFS.lblMatch.Text = "..."
                            FrmPBFS.WaitC23.Visible = False
                            FrmPBFS.picCheck23.Visible = True
                            FrmPBFS.EnableControlsFR()
                            ' Resets the input name so the next manual start begins again from the
                            ' starting list.
                            mdlPublic.filterFile = "Smart_List.txt"
                            Dim tabCount As Integer = FrmPBFS.tabPBFS.TabPages.Count
                            FrmPBFS.tabPBFS.SelectedIndex = 0
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' SaveACF and Test_Mode enter the main pass even with a zero count, because both
            ' recount their input below.
            If mdlPublic.FileLength <> 0 Or mdlPublic.SaveACF = True Or mdlPublic.Test_Mode = True Then
                ' !!! Smart List !!!
                FrmPBFS.picCheck23.Visible = False
                FrmPBFS.WaitC23.Visible = True
                ' FileDel is built only to remove an earlier copy of this pass's output file.
                mdlPublic.FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, mdlPublic.FilterFileSave)

                ' The output file is deleted so that the append-mode writer at the end starts from
                ' an empty file. When chkBoxSL is checked the old file stays and kept lines are
                ' added after its contents. Test_Mode never writes this file, so it leaves it
                ' alone.
                If FrmPBFS.chkBoxSL.CheckState <> CheckState.Checked Then
                    If mdlPublic.Test_Mode = False Then
                        If System.IO.File.Exists(mdlPublic.FileDel) Then
                            System.IO.File.Delete(mdlPublic.FileDel)
                        End If
                    End If
                End If

                ' Both test-mode logs are later opened in append mode once per line, so they are
                ' removed here to hold only this run's entries.
                If mdlPublic.Test_Mode = True Then
                    mdlPublic.FileDel = String.Format("{0}/Database/Previous/TestMode/Filter23.txt", My.Application.Info.DirectoryPath)

                    If System.IO.File.Exists(mdlPublic.FileDel) Then
                        System.IO.File.Delete(mdlPublic.FileDel)
                    End If

                    mdlPublic.FileDel = String.Format("{0}/Database/Previous/TestMode/Failed/Filter23.txt", My.Application.Info.DirectoryPath)

                    If System.IO.File.Exists(mdlPublic.FileDel) Then
                        System.IO.File.Delete(mdlPublic.FileDel)
                    End If
                End If
                ' !!! Smart List End !!!

                FrmPBFS.lblFilterName.Text = "(Frontwards / Backwards)"
                FrmPBFS.Label5.Text = "Running Filter..."
                FrmPBFS.Label7.Text = "Calculating Combinations:"
                FrmPBFS.percent23.Text = "Calculating..."
                FrmPBFS._cFmFt = 0
                FrmPBFS._cFmSfn = 0
                My.Application.DoEvents()

                ' i is the 1-based number of the line being read. It indexes FullFRFR and drives
                ' the progress display.
                mdlPublic.i = 0

                If mdlPublic.Test_Mode = True Then
                    ' Test_Mode always reads this fixed test list, whatever file was chosen, and
                    ' clears Start_Total.
                    mdlPublic.filterFile = "Smart_List--(Test).txt"
                    Call MdlFileLength.DbCount(mdlPublic.filterFile)
                    mdlPublic.FileLength = CInt(mdlPublic.CountTotal)
                    FrmPBFS.lblDT.Text = mdlPublic.FileLength
                    mdlPublic.Start_Total = 0
                End If

                ' Recounts the input for SaveACF and Test_Mode, which skipped the earlier counting
                ' branches.
                If mdlPublic.SaveACF = True Or mdlPublic.Test_Mode = True Then
                    Call MdlFileLength.DbCount(mdlPublic.filterFile)
                    mdlPublic.FileLength = CInt(mdlPublic.CountTotal)
                End If

                ' VB sizes these arrays with upper bound FileLength, giving slots 0 to FileLength.
                ' Lines are stored from 1, so the file must hold no more lines than FileLength, or
                ' storing the next line raises an index error. FullFRFRB collects kept lines from
                ' index 1.
                Dim FullFRFR(mdlPublic.FileLength), FullFRFRB(mdlPublic.FileLength) As String

                Using reader As New StreamReader(String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, mdlPublic.filterFile))

                    ' Peek returns -1 once the stream is exhausted, which ends the loop.
                    While (reader.Peek() >= 0)

                        If mdlPublic.Test_Mode = True Then
                            mdlPublic.TestModeiCount = mdlPublic.TestModeiCount + 1
                            ' In Test_Mode a Last15 is created and Last15WithSingles is called
                            ' once per input line, before that line's checks read the reference
                            ' arrays.
                            Dim Win As New Last15
                            Win.Last15WithSingles()
                        End If

                        mdlPublic.i += 1

                        FullFRFR(mdlPublic.i) = reader.ReadLine

                        Dim Ball(7), vBall(7), xBall(7) As String

                        ' Each line is read as fixed columns: two characters at positions 1, 4, 7,
                        ' 10, 13 and 16. So "07 15 23 34 41 12" gives Ball(1) = "07" through
                        ' Ball(6) = "12". Only balls 1 to 5 take part in the checks; Ball(6) is
                        ' carried into the saved line and the display.
                        Ball(6) = Mid(FullFRFR(mdlPublic.i), 16, 2) 'Ball 6 Check
                        Ball(5) = Mid(FullFRFR(mdlPublic.i), 13, 2) 'Ball 5 Check
                        Ball(4) = Mid(FullFRFR(mdlPublic.i), 10, 2) 'Ball 4 Check
                        Ball(3) = Mid(FullFRFR(mdlPublic.i), 7, 2)  'Ball 3 Check
                        Ball(2) = Mid(FullFRFR(mdlPublic.i), 4, 2)  'Ball 2 Check
                        Ball(1) = Mid(FullFRFR(mdlPublic.i), 1, 2)  'Ball 1 Check

                        ' vBall takes the tens digit and xBall the units digit of each ball, so
                        ' "07" gives "0" and "7". Later CInt calls on these digits raise if a line
                        ' is shorter than the columns or has a non-digit in them.
                        vBall(6) = Mid(Ball(6), 1, 1) 'ID
                        vBall(5) = Mid(Ball(5), 1, 1) 'ID
                        vBall(4) = Mid(Ball(4), 1, 1) 'ID
                        vBall(3) = Mid(Ball(3), 1, 1) 'ID
                        vBall(2) = Mid(Ball(2), 1, 1) 'ID
                        vBall(1) = Mid(Ball(1), 1, 1) 'ID

                        xBall(1) = Mid(Ball(1), 2, 1) 'ID2
                        xBall(2) = Mid(Ball(2), 2, 1) 'ID2
                        xBall(3) = Mid(Ball(3), 2, 1) 'ID2
                        xBall(4) = Mid(Ball(4), 2, 1) 'ID2
                        xBall(5) = Mid(Ball(5), 2, 1) 'ID2
                        xBall(6) = Mid(Ball(6), 2, 1) 'ID2

                        'FILTER:8 FRONTWARDS & BACKWARDS VARIOUS ----------(8)

                        mdlPublic.x = 1

                        ' Checks 1 to 3 run for balls 1 to 5. Each takes the absolute difference
                        ' between two reference entries five places apart (1 and 6, 2 and 7, up to
                        ' 5 and 10) and compares it with a digit of the ball.
                        Do
                            ' Check 1 uses SecondLastA and runs only when the tens digit is not
                            ' zero, so a ball such as "07" skips it. Besides the five differences,
                            ' it also accepts the first difference plus 3.
                            If CInt(vBall(mdlPublic.x)) > 0 Then
                                If Math.Abs(Val(mdlPublic.SecondLastA(1)) - Val(mdlPublic.SecondLastA(6))) = Val(vBall(mdlPublic.x)) Then
                                    x_F(1) = 1
                                End If
                                If Math.Abs((Val(mdlPublic.SecondLastA(1)) - Val(mdlPublic.SecondLastA(6))) + 3) = Val(vBall(mdlPublic.x)) Then
                                    x_F(1) = 1
                                End If
                                If Math.Abs(Val(mdlPublic.SecondLastA(2)) - Val(mdlPublic.SecondLastA(7))) = Val(vBall(mdlPublic.x)) Then
                                    x_F(1) = 1
                                End If
                                If Math.Abs(Val(mdlPublic.SecondLastA(3)) - Val(mdlPublic.SecondLastA(8))) = Val(vBall(mdlPublic.x)) Then
                                    x_F(1) = 1
                                End If
                                If Math.Abs(Val(mdlPublic.SecondLastA(4)) - Val(mdlPublic.SecondLastA(9))) = Val(vBall(mdlPublic.x)) Then
                                    x_F(1) = 1
                                End If
                                If Math.Abs(Val(mdlPublic.SecondLastA(5)) - Val(mdlPublic.SecondLastA(10))) = Val(vBall(mdlPublic.x)) Then
                                    x_F(1) = 1
                                End If
                            End If

                            ' Check 2 runs only when the units digit is not zero. It matches
                            ' SecondLastA pair differences against the tens digit, against the
                            ' units digit for pair 3, and against the units digit minus 1 for
                            ' pairs 2 to 5. For ball "23" and a pair-2 difference of 2, the
                            ' minus-1 test matches because 3 - 1 = 2.
                            If CInt(xBall(mdlPublic.x)) <> 0 Then
                                If Math.Abs(Val(mdlPublic.SecondLastA(1)) - Val(mdlPublic.SecondLastA(6))) = Val(vBall(mdlPublic.x)) Then
                                    x_F(2) = 1
                                End If
                                If Math.Abs(Val(mdlPublic.SecondLastA(2)) - Val(mdlPublic.SecondLastA(7))) = Val(vBall(mdlPublic.x)) Then
                                    x_F(2) = 1
                                End If
                                If Math.Abs(Val(mdlPublic.SecondLastA(3)) - Val(mdlPublic.SecondLastA(8))) = Val(xBall(mdlPublic.x)) Then
                                    x_F(2) = 1
                                End If
                                If Math.Abs(Val(mdlPublic.SecondLastA(4)) - Val(mdlPublic.SecondLastA(9))) = Val(vBall(mdlPublic.x)) Then
                                    x_F(2) = 1
                                End If
                                If Math.Abs(Val(mdlPublic.SecondLastA(5)) - Val(mdlPublic.SecondLastA(10))) = Val(vBall(mdlPublic.x)) Then
                                    x_F(2) = 1
                                End If
                                If Math.Abs(Val(mdlPublic.SecondLastA(1)) - Val(mdlPublic.SecondLastA(6))) = Val(vBall(mdlPublic.x)) Then
                                    x_F(2) = 1
                                End If
                                If Math.Abs(Val(mdlPublic.SecondLastA(2)) - Val(mdlPublic.SecondLastA(7))) = (Val(xBall(mdlPublic.x)) - 1) Then
                                    x_F(2) = 1
                                End If
                                If Math.Abs(Val(mdlPublic.SecondLastA(3)) - Val(mdlPublic.SecondLastA(8))) = (Val(xBall(mdlPublic.x)) - 1) Then
                                    x_F(2) = 1
                                End If
                                If Math.Abs(Val(mdlPublic.SecondLastA(4)) - Val(mdlPublic.SecondLastA(9))) = (Val(xBall(mdlPublic.x)) - 1) Then
                                    x_F(2) = 1
                                End If
                                If Math.Abs(Val(mdlPublic.SecondLastA(5)) - Val(mdlPublic.SecondLastA(10))) = (Val(xBall(mdlPublic.x)) - 1) Then
                                    x_F(2) = 1
                                End If
                            End If

                            ' Check 3 has no digit guard. It compares FirstLastA pair differences
                            ' with the tens digit for pairs 1 to 5 and with the units digit for
                            ' pairs 3 to 5.
                            If Math.Abs(Val(mdlPublic.FirstLastA(1)) - Val(mdlPublic.FirstLastA(6))) = Val(vBall(mdlPublic.x)) Then
                                x_F(3) = 1
                            End If
                            If Math.Abs(Val(mdlPublic.FirstLastA(2)) - Val(mdlPublic.FirstLastA(7))) = Val(vBall(mdlPublic.x)) Then
                                x_F(3) = 1
                            End If
                            If Math.Abs(Val(mdlPublic.FirstLastA(3)) - Val(mdlPublic.FirstLastA(8))) = Val(vBall(mdlPublic.x)) Then
                                x_F(3) = 1
                            End If
                            If Math.Abs(Val(mdlPublic.FirstLastA(4)) - Val(mdlPublic.FirstLastA(9))) = Val(vBall(mdlPublic.x)) Then
                                x_F(3) = 1
                            End If
                            If Math.Abs(Val(mdlPublic.FirstLastA(5)) - Val(mdlPublic.FirstLastA(10))) = Val(vBall(mdlPublic.x)) Then
                                x_F(3) = 1
                            End If
                            If Math.Abs(Val(mdlPublic.FirstLastA(1)) - Val(mdlPublic.FirstLastA(6))) = Val(vBall(mdlPublic.x)) Then
                                x_F(3) = 1
                            End If
                            If Math.Abs(Val(mdlPublic.FirstLastA(2)) - Val(mdlPublic.FirstLastA(7))) = Val(vBall(mdlPublic.x)) Then
                                x_F(3) = 1
                            End If
                            If Math.Abs(Val(mdlPublic.FirstLastA(3)) - Val(mdlPublic.FirstLastA(8))) = Val(xBall(mdlPublic.x)) Then
                                x_F(3) = 1
                            End If
                            If Math.Abs(Val(mdlPublic.FirstLastA(4)) - Val(mdlPublic.FirstLastA(9))) = Val(xBall(mdlPublic.x)) Then
                                x_F(3) = 1
                            End If
                            If Math.Abs(Val(mdlPublic.FirstLastA(5)) - Val(mdlPublic.FirstLastA(10))) = Val(xBall(mdlPublic.x)) Then
                                x_F(3) = 1
                            End If

                            ' mdlPublic.x is a shared field used as the loop counter here and in
                            ' almost every loop that follows. Each loop sets it before starting.
                            mdlPublic.x += 1
                        Loop Until mdlPublic.x > 5

                        ' Val(a) & Val(b) joins the two numbers as text, and storing the text in
                        ' the Integer array turns it back into a number. If FirstLastA(1) is "1"
                        ' and FirstLastA(6) is "4", slot 1 gets 14 and slot 2 gets 41. Leading
                        ' zeros vanish, so "05" and "12" give 512. Five pairs, each joined in both
                        ' orders, make ten candidates.
                        x_t_F(1) = Val(Val(mdlPublic.FirstLastA(1))) & Val(Val(mdlPublic.FirstLastA(6)))
                        x_t_F(2) = Val(Val(mdlPublic.FirstLastA(6))) & Val(Val(mdlPublic.FirstLastA(1)))
                        x_t_F(3) = Val(Val(mdlPublic.FirstLastA(2))) & Val(Val(mdlPublic.FirstLastA(7)))
                        x_t_F(4) = Val(Val(mdlPublic.FirstLastA(7))) & Val(Val(mdlPublic.FirstLastA(2)))
                        x_t_F(5) = Val(Val(mdlPublic.FirstLastA(3))) & Val(Val(mdlPublic.FirstLastA(8)))
                        x_t_F(6) = Val(Val(mdlPublic.FirstLastA(8))) & Val(Val(mdlPublic.FirstLastA(3)))
                        x_t_F(7) = Val(Val(mdlPublic.FirstLastA(4))) & Val(Val(mdlPublic.FirstLastA(9)))
                        x_t_F(8) = Val(Val(mdlPublic.FirstLastA(9))) & Val(Val(mdlPublic.FirstLastA(4)))
                        x_t_F(9) = Val(Val(mdlPublic.FirstLastA(5))) & Val(Val(mdlPublic.FirstLastA(10)))
                        x_t_F(10) = Val(Val(mdlPublic.FirstLastA(10))) & Val(Val(mdlPublic.FirstLastA(5)))

                        mdlPublic.x = 1

                        ' Check 4 is set when any of balls 1 to 5 lies within 3 of any of the ten
                        ' candidates. With candidate 14, balls 11 through 17 match. Once a flag is
                        ' 1 it stays 1 for the rest of the line, so further matches change
                        ' nothing.
                        Do
                            mdlPublic.x_Total = 1

                            Do
                                If Val(Ball(mdlPublic.x)) = Val(x_t_F(mdlPublic.x_Total)) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 3) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 3) Then
                                    x_F(4) = 1
                                End If

                                mdlPublic.x_Total += 1
                            Loop Until mdlPublic.x_Total > 10

                            mdlPublic.x += 1
                        Loop Until mdlPublic.x > 5

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 10

                        ' Check 5 builds its candidates the same way from SecondLastA pairs five
                        ' places apart, and also accepts a ball exactly 10 above a candidate.
                        x_t_F(1) = Val(Val(mdlPublic.SecondLastA(1))) & Val(Val(mdlPublic.SecondLastA(6)))
                        x_t_F(2) = Val(Val(mdlPublic.SecondLastA(6))) & Val(Val(mdlPublic.SecondLastA(1)))
                        x_t_F(3) = Val(Val(mdlPublic.SecondLastA(2))) & Val(Val(mdlPublic.SecondLastA(7)))
                        x_t_F(4) = Val(Val(mdlPublic.SecondLastA(7))) & Val(Val(mdlPublic.SecondLastA(2)))
                        x_t_F(5) = Val(Val(mdlPublic.SecondLastA(3))) & Val(Val(mdlPublic.SecondLastA(8)))
                        x_t_F(6) = Val(Val(mdlPublic.SecondLastA(8))) & Val(Val(mdlPublic.SecondLastA(3)))
                        x_t_F(7) = Val(Val(mdlPublic.SecondLastA(4))) & Val(Val(mdlPublic.SecondLastA(9)))
                        x_t_F(8) = Val(Val(mdlPublic.SecondLastA(9))) & Val(Val(mdlPublic.SecondLastA(4)))
                        x_t_F(9) = Val(Val(mdlPublic.SecondLastA(5))) & Val(Val(mdlPublic.SecondLastA(10)))
                        x_t_F(10) = Val(Val(mdlPublic.SecondLastA(10))) & Val(Val(mdlPublic.SecondLastA(5)))

                        mdlPublic.x = 1

                        Do
                            mdlPublic.x_Total = 1

                            Do
                                If Val(Ball(mdlPublic.x)) = Val(x_t_F(mdlPublic.x_Total)) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 3) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 3) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 10) Then
                                    x_F(5) = 1
                                End If

                                mdlPublic.x_Total += 1
                            Loop Until mdlPublic.x_Total > 10

                            mdlPublic.x += 1
                        Loop Until mdlPublic.x > 5

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 10

                        ' Check 6 joins FirstLastA entries six places apart (1 with 7 up to 5 with
                        ' 11) and adds a +6 match to the window of ±3.
                        x_t_F(1) = Val(Val(mdlPublic.FirstLastA(1))) & Val(Val(mdlPublic.FirstLastA(7)))
                        x_t_F(2) = Val(Val(mdlPublic.FirstLastA(7))) & Val(Val(mdlPublic.FirstLastA(1)))
                        x_t_F(3) = Val(Val(mdlPublic.FirstLastA(2))) & Val(Val(mdlPublic.FirstLastA(8)))
                        x_t_F(4) = Val(Val(mdlPublic.FirstLastA(8))) & Val(Val(mdlPublic.FirstLastA(2)))
                        x_t_F(5) = Val(Val(mdlPublic.FirstLastA(3))) & Val(Val(mdlPublic.FirstLastA(9)))
                        x_t_F(6) = Val(Val(mdlPublic.FirstLastA(9))) & Val(Val(mdlPublic.FirstLastA(3)))
                        x_t_F(7) = Val(Val(mdlPublic.FirstLastA(4))) & Val(Val(mdlPublic.FirstLastA(10)))
                        x_t_F(8) = Val(Val(mdlPublic.FirstLastA(10))) & Val(Val(mdlPublic.FirstLastA(4)))
                        x_t_F(9) = Val(Val(mdlPublic.FirstLastA(5))) & Val(Val(mdlPublic.FirstLastA(11)))
                        x_t_F(10) = Val(Val(mdlPublic.FirstLastA(11))) & Val(Val(mdlPublic.FirstLastA(5)))

                        mdlPublic.x = 1

                        Do
                            mdlPublic.x_Total = 1

                            Do
                                If Val(Ball(mdlPublic.x)) = Val(x_t_F(mdlPublic.x_Total)) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 3) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 6) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 3) Then
                                    x_F(6) = 1
                                End If
                                mdlPublic.x_Total += 1
                            Loop Until mdlPublic.x_Total > 10
                            mdlPublic.x += 1
                        Loop Until mdlPublic.x > 5

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 10

                        ' Check 7 joins FirstLastA entries four places apart (2 with 6, 3 with 7,
                        ' up to 6 with 10) in both orders, using the plain window of ±3.
                        x_t_F(1) = Val(Val(mdlPublic.FirstLastA(6))) & Val(Val(mdlPublic.FirstLastA(2)))
                        x_t_F(2) = Val(Val(mdlPublic.FirstLastA(2))) & Val(Val(mdlPublic.FirstLastA(6)))
                        x_t_F(3) = Val(Val(mdlPublic.FirstLastA(7))) & Val(Val(mdlPublic.FirstLastA(3)))
                        x_t_F(4) = Val(Val(mdlPublic.FirstLastA(3))) & Val(Val(mdlPublic.FirstLastA(7)))
                        x_t_F(5) = Val(Val(mdlPublic.FirstLastA(8))) & Val(Val(mdlPublic.FirstLastA(4)))
                        x_t_F(6) = Val(Val(mdlPublic.FirstLastA(4))) & Val(Val(mdlPublic.FirstLastA(8)))
                        x_t_F(7) = Val(Val(mdlPublic.FirstLastA(9))) & Val(Val(mdlPublic.FirstLastA(5)))
                        x_t_F(8) = Val(Val(mdlPublic.FirstLastA(5))) & Val(Val(mdlPublic.FirstLastA(9)))
                        x_t_F(9) = Val(Val(mdlPublic.FirstLastA(10))) & Val(Val(mdlPublic.FirstLastA(6)))
                        x_t_F(10) = Val(Val(mdlPublic.FirstLastA(6))) & Val(Val(mdlPublic.FirstLastA(10)))

                        mdlPublic.x = 1

                        Do
                            mdlPublic.x_Total = 1

                            Do
                                If Val(Ball(mdlPublic.x)) = Val(x_t_F(mdlPublic.x_Total)) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 3) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 3) Then
                                    x_F(7) = 1
                                End If
                                mdlPublic.x_Total += 1
                            Loop Until mdlPublic.x_Total > 10
                            mdlPublic.x += 1
                        Loop Until mdlPublic.x > 5

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 10

                        ' Check 8 crosses the two arrays, joining FirstLastA(6 to 10) with
                        ' SecondLastA(2 to 6), and adds a +8 match to the window.
                        x_t_F(1) = Val(Val(mdlPublic.FirstLastA(6))) & Val(Val(mdlPublic.SecondLastA(2)))
                        x_t_F(2) = Val(Val(mdlPublic.SecondLastA(2))) & Val(Val(mdlPublic.FirstLastA(6)))
                        x_t_F(3) = Val(Val(mdlPublic.FirstLastA(7))) & Val(Val(mdlPublic.SecondLastA(3)))
                        x_t_F(4) = Val(Val(mdlPublic.SecondLastA(3))) & Val(Val(mdlPublic.FirstLastA(7)))
                        x_t_F(5) = Val(Val(mdlPublic.FirstLastA(8))) & Val(Val(mdlPublic.SecondLastA(4)))
                        x_t_F(6) = Val(Val(mdlPublic.SecondLastA(4))) & Val(Val(mdlPublic.FirstLastA(8)))
                        x_t_F(7) = Val(Val(mdlPublic.FirstLastA(9))) & Val(Val(mdlPublic.SecondLastA(5)))
                        x_t_F(8) = Val(Val(mdlPublic.SecondLastA(5))) & Val(Val(mdlPublic.FirstLastA(9)))
                        x_t_F(9) = Val(Val(mdlPublic.FirstLastA(10))) & Val(Val(mdlPublic.SecondLastA(6)))
                        x_t_F(10) = Val(Val(mdlPublic.SecondLastA(6))) & Val(Val(mdlPublic.FirstLastA(10)))

                        mdlPublic.x = 1

                        Do
                            mdlPublic.x_Total = 1

                            Do
                                If Val(Ball(mdlPublic.x)) = Val(x_t_F(mdlPublic.x_Total)) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 3) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 8) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 3) Then
                                    x_F(8) = 1
                                End If
                                mdlPublic.x_Total += 1
                            Loop Until mdlPublic.x_Total > 10
                            mdlPublic.x += 1
                        Loop Until mdlPublic.x > 5

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 10

                        ' Check 9 joins SecondLastA(6 to 9) with FirstLastA(2 to 5) in both
                        ' orders. Its last two candidates pair differently: SecondLastA(10) with
                        ' FirstLastA(10), and FirstLastA(6) with SecondLastA(6).
                        x_t_F(1) = Val(Val(mdlPublic.SecondLastA(6))) & Val(Val(mdlPublic.FirstLastA(2)))
                        x_t_F(2) = Val(Val(mdlPublic.FirstLastA(2))) & Val(Val(mdlPublic.SecondLastA(6)))
                        x_t_F(3) = Val(Val(mdlPublic.SecondLastA(7))) & Val(Val(mdlPublic.FirstLastA(3)))
                        x_t_F(4) = Val(Val(mdlPublic.FirstLastA(3))) & Val(Val(mdlPublic.SecondLastA(7)))
                        x_t_F(5) = Val(Val(mdlPublic.SecondLastA(8))) & Val(Val(mdlPublic.FirstLastA(4)))
                        x_t_F(6) = Val(Val(mdlPublic.FirstLastA(4))) & Val(Val(mdlPublic.SecondLastA(8)))
                        x_t_F(7) = Val(Val(mdlPublic.SecondLastA(9))) & Val(Val(mdlPublic.FirstLastA(5)))
                        x_t_F(8) = Val(Val(mdlPublic.FirstLastA(5))) & Val(Val(mdlPublic.SecondLastA(9)))
                        x_t_F(9) = Val(Val(mdlPublic.SecondLastA(10))) & Val(Val(mdlPublic.FirstLastA(10)))
                        x_t_F(10) = Val(Val(mdlPublic.FirstLastA(6))) & Val(Val(mdlPublic.SecondLastA(6)))

                        mdlPublic.x = 1

                        Do
                            mdlPublic.x_Total = 1

                            Do
                                If Val(Ball(mdlPublic.x)) = Val(x_t_F(mdlPublic.x_Total)) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 3) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 3) Then
                                    x_F(9) = 1
                                End If
                                mdlPublic.x_Total += 1
                            Loop Until mdlPublic.x_Total > 10
                            mdlPublic.x += 1
                        Loop Until mdlPublic.x > 5

                        'FILTER:8 FRONTWARDS & BACKWARDS VARIOUS END ------(8)

                        'FILTER:9 FRONTWARDS  & BACKWARDS FR VARIOUS -----(9)

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 10

                        ' Check 10 joins FirstLastA(1 to 5) with FirstLastA(11 to 15) and adds a
                        ' +4 match to the window.
                        x_t_F(1) = Val(Val(mdlPublic.FirstLastA(1))) & Val(Val(mdlPublic.FirstLastA(11)))
                        x_t_F(2) = Val(Val(mdlPublic.FirstLastA(11))) & Val(Val(mdlPublic.FirstLastA(1)))
                        x_t_F(3) = Val(Val(mdlPublic.FirstLastA(2))) & Val(Val(mdlPublic.FirstLastA(12)))
                        x_t_F(4) = Val(Val(mdlPublic.FirstLastA(12))) & Val(Val(mdlPublic.FirstLastA(2)))
                        x_t_F(5) = Val(Val(mdlPublic.FirstLastA(3))) & Val(Val(mdlPublic.FirstLastA(13)))
                        x_t_F(6) = Val(Val(mdlPublic.FirstLastA(13))) & Val(Val(mdlPublic.FirstLastA(3)))
                        x_t_F(7) = Val(Val(mdlPublic.FirstLastA(4))) & Val(Val(mdlPublic.FirstLastA(14)))
                        x_t_F(8) = Val(Val(mdlPublic.FirstLastA(14))) & Val(Val(mdlPublic.FirstLastA(4)))
                        x_t_F(9) = Val(Val(mdlPublic.FirstLastA(5))) & Val(Val(mdlPublic.FirstLastA(15)))
                        x_t_F(10) = Val(Val(mdlPublic.FirstLastA(15))) & Val(Val(mdlPublic.FirstLastA(5)))

                        mdlPublic.x = 1

                        Do
                            mdlPublic.x_Total = 1

                            Do
                                If Val(Ball(mdlPublic.x)) = Val(x_t_F(mdlPublic.x_Total)) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 3) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 4) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 3) Then
                                    x_F(10) = 1
                                End If
                                mdlPublic.x_Total += 1
                            Loop Until mdlPublic.x_Total > 10
                            mdlPublic.x += 1
                        Loop Until mdlPublic.x > 5

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 10

                        ' Check 11 joins FirstLastA(1 to 5) with SecondLastA(11 to 15) and adds a
                        ' +10 match to the window.
                        x_t_F(1) = Val(Val(mdlPublic.FirstLastA(1))) & Val(Val(mdlPublic.SecondLastA(11)))
                        x_t_F(2) = Val(Val(mdlPublic.SecondLastA(11))) & Val(Val(mdlPublic.FirstLastA(1)))
                        x_t_F(3) = Val(Val(mdlPublic.FirstLastA(2))) & Val(Val(mdlPublic.SecondLastA(12)))
                        x_t_F(4) = Val(Val(mdlPublic.SecondLastA(12))) & Val(Val(mdlPublic.FirstLastA(2)))
                        x_t_F(5) = Val(Val(mdlPublic.FirstLastA(3))) & Val(Val(mdlPublic.SecondLastA(13)))
                        x_t_F(6) = Val(Val(mdlPublic.SecondLastA(13))) & Val(Val(mdlPublic.FirstLastA(3)))
                        x_t_F(7) = Val(Val(mdlPublic.FirstLastA(4))) & Val(Val(mdlPublic.SecondLastA(14)))
                        x_t_F(8) = Val(Val(mdlPublic.SecondLastA(14))) & Val(Val(mdlPublic.FirstLastA(4)))
                        x_t_F(9) = Val(Val(mdlPublic.FirstLastA(5))) & Val(Val(mdlPublic.SecondLastA(15)))
                        x_t_F(10) = Val(Val(mdlPublic.SecondLastA(15))) & Val(Val(mdlPublic.FirstLastA(5)))

                        mdlPublic.x = 1

                        Do
                            mdlPublic.x_Total = 1

                            Do
                                If Val(Ball(mdlPublic.x)) = Val(x_t_F(mdlPublic.x_Total)) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 3) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 10) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 3) Then
                                    x_F(11) = 1
                                End If
                                mdlPublic.x_Total += 1
                            Loop Until mdlPublic.x_Total > 10
                            mdlPublic.x += 1
                        Loop Until mdlPublic.x > 5

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 10

                        ' Check 12 joins SecondLastA(1 to 5) with FirstLastA(11 to 15), using the
                        ' plain window of ±3.
                        x_t_F(1) = Val(Val(mdlPublic.SecondLastA(1))) & Val(Val(mdlPublic.FirstLastA(11)))
                        x_t_F(2) = Val(Val(mdlPublic.FirstLastA(11))) & Val(Val(mdlPublic.SecondLastA(1)))
                        x_t_F(3) = Val(Val(mdlPublic.SecondLastA(2))) & Val(Val(mdlPublic.FirstLastA(12)))
                        x_t_F(4) = Val(Val(mdlPublic.FirstLastA(12))) & Val(Val(mdlPublic.SecondLastA(2)))
                        x_t_F(5) = Val(Val(mdlPublic.SecondLastA(3))) & Val(Val(mdlPublic.FirstLastA(13)))
                        x_t_F(6) = Val(Val(mdlPublic.FirstLastA(13))) & Val(Val(mdlPublic.SecondLastA(3)))
                        x_t_F(7) = Val(Val(mdlPublic.SecondLastA(4))) & Val(Val(mdlPublic.FirstLastA(14)))
                        x_t_F(8) = Val(Val(mdlPublic.FirstLastA(14))) & Val(Val(mdlPublic.SecondLastA(4)))
                        x_t_F(9) = Val(Val(mdlPublic.SecondLastA(5))) & Val(Val(mdlPublic.FirstLastA(15)))
                        x_t_F(10) = Val(Val(mdlPublic.FirstLastA(15))) & Val(Val(mdlPublic.SecondLastA(5)))

                        mdlPublic.x = 1

                        Do
                            mdlPublic.x_Total = 1

                            Do
                                If Val(Ball(mdlPublic.x)) = Val(x_t_F(mdlPublic.x_Total)) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 3) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 3) Then
                                    x_F(12) = 1
                                End If
                                mdlPublic.x_Total += 1
                            Loop Until mdlPublic.x_Total > 10
                            mdlPublic.x += 1
                        Loop Until mdlPublic.x > 5

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 10

                        ' Check 13 joins FirstLastA(1 to 5) with SecondLastA(16 to 20), using the
                        ' plain window of ±3.
                        x_t_F(1) = Val(Val(mdlPublic.FirstLastA(1))) & Val(Val(mdlPublic.SecondLastA(16)))
                        x_t_F(2) = Val(Val(mdlPublic.SecondLastA(16))) & Val(Val(mdlPublic.FirstLastA(1)))
                        x_t_F(3) = Val(Val(mdlPublic.FirstLastA(2))) & Val(Val(mdlPublic.SecondLastA(17)))
                        x_t_F(4) = Val(Val(mdlPublic.SecondLastA(17))) & Val(Val(mdlPublic.FirstLastA(2)))
                        x_t_F(5) = Val(Val(mdlPublic.FirstLastA(3))) & Val(Val(mdlPublic.SecondLastA(18)))
                        x_t_F(6) = Val(Val(mdlPublic.SecondLastA(18))) & Val(Val(mdlPublic.FirstLastA(3)))
                        x_t_F(7) = Val(Val(mdlPublic.FirstLastA(4))) & Val(Val(mdlPublic.SecondLastA(19)))
                        x_t_F(8) = Val(Val(mdlPublic.SecondLastA(19))) & Val(Val(mdlPublic.FirstLastA(4)))
                        x_t_F(9) = Val(Val(mdlPublic.FirstLastA(5))) & Val(Val(mdlPublic.SecondLastA(20)))
                        x_t_F(10) = Val(Val(mdlPublic.SecondLastA(20))) & Val(Val(mdlPublic.FirstLastA(5)))

                        mdlPublic.x = 1

                        Do
                            mdlPublic.x_Total = 1

                            Do
                                If Val(Ball(mdlPublic.x)) = Val(x_t_F(mdlPublic.x_Total)) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 3) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 3) Then
                                    x_F(13) = 1
                                End If
                                mdlPublic.x_Total += 1
                            Loop Until mdlPublic.x_Total > 10
                            mdlPublic.x += 1
                        Loop Until mdlPublic.x > 5

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 10

                        ' Check 14 joins SecondLastA(1 to 5) with FirstLastA(16 to 20).
                        x_t_F(1) = Val(Val(mdlPublic.SecondLastA(1))) & Val(Val(mdlPublic.FirstLastA(16)))
                        x_t_F(2) = Val(Val(mdlPublic.FirstLastA(16))) & Val(Val(mdlPublic.SecondLastA(1)))
                        x_t_F(3) = Val(Val(mdlPublic.SecondLastA(2))) & Val(Val(mdlPublic.FirstLastA(17)))
                        x_t_F(4) = Val(Val(mdlPublic.FirstLastA(17))) & Val(Val(mdlPublic.SecondLastA(2)))
                        x_t_F(5) = Val(Val(mdlPublic.SecondLastA(3))) & Val(Val(mdlPublic.FirstLastA(18)))
                        x_t_F(6) = Val(Val(mdlPublic.FirstLastA(18))) & Val(Val(mdlPublic.SecondLastA(3)))
                        x_t_F(7) = Val(Val(mdlPublic.SecondLastA(4))) & Val(Val(mdlPublic.FirstLastA(19)))
                        x_t_F(8) = Val(Val(mdlPublic.FirstLastA(19))) & Val(Val(mdlPublic.SecondLastA(4)))
                        x_t_F(9) = Val(Val(mdlPublic.SecondLastA(5))) & Val(Val(mdlPublic.FirstLastA(20)))
                        x_t_F(10) = Val(Val(mdlPublic.FirstLastA(20))) & Val(Val(mdlPublic.SecondLastA(5)))

                        mdlPublic.x = 1

                        Do
                            mdlPublic.x_Total = 1

                            Do
                                ' This window differs from the others. It accepts the candidate
                                ' itself, +1, +3, +10, -1, -2, and a ball 5 below the candidate,
                                ' but not +2 or -3. With candidate 30, balls 25, 28, 29, 30, 31,
                                ' 33 and 40 match.
                                If Val(Ball(mdlPublic.x)) = Val(x_t_F(mdlPublic.x_Total)) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 3) OrElse
                                    Val(Ball(mdlPublic.x)) + 5 = Val(x_t_F(mdlPublic.x_Total)) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 10) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 2) Then
                                    x_F(14) = 1
                                End If
                                mdlPublic.x_Total += 1
                            Loop Until mdlPublic.x_Total > 10
                            mdlPublic.x += 1
                        Loop Until mdlPublic.x > 5

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 10

                        'FILTER:9 FRONTWARDS  & BACKWARDS FR VARIOUS END --(9)

                        'FILTER:10 FRONTWARDS & BACKWARDS CROSSOVER -------(10)

                        x_t_F(1) = Val(Val(vBall(1))) & Val(Val(mdlPublic.FirstLastA(1)))
                        ' Check 15 mixes digits of the current line with the references. The tens
                        ' digit of ball k is joined with FirstLastA(k), and the units digit with
                        ' SecondLastA(k), each in both orders, for 20 candidates. Ball "07" with
                        ' FirstLastA(1) = "5" gives "05", stored as 5, and "50".
                        x_t_F(2) = Val(Val(mdlPublic.FirstLastA(1))) & Val(Val(vBall(1)))
                        x_t_F(3) = Val(Val(vBall(2))) & Val(Val(mdlPublic.FirstLastA(2)))
                        x_t_F(4) = Val(Val(mdlPublic.FirstLastA(2))) & Val(Val(vBall(2)))
                        x_t_F(5) = Val(Val(vBall(3))) & Val(Val(mdlPublic.FirstLastA(3)))
                        x_t_F(6) = Val(Val(mdlPublic.FirstLastA(3))) & Val(Val(vBall(3)))
                        x_t_F(7) = Val(Val(vBall(4))) & Val(Val(mdlPublic.FirstLastA(4)))
                        x_t_F(8) = Val(Val(mdlPublic.FirstLastA(4))) & Val(Val(vBall(4)))
                        x_t_F(9) = Val(Val(vBall(5))) & Val(Val(mdlPublic.FirstLastA(5)))
                        x_t_F(10) = Val(Val(mdlPublic.FirstLastA(5))) & Val(Val(vBall(5)))
                        x_t_F(11) = Val(Val(xBall(1))) & Val(Val(mdlPublic.SecondLastA(1)))
                        x_t_F(12) = Val(Val(mdlPublic.SecondLastA(1))) & Val(Val(xBall(1)))
                        x_t_F(13) = Val(Val(xBall(2))) & Val(Val(mdlPublic.SecondLastA(2)))
                        x_t_F(14) = Val(Val(mdlPublic.SecondLastA(2))) & Val(Val(xBall(2)))
                        x_t_F(15) = Val(Val(xBall(3))) & Val(Val(mdlPublic.SecondLastA(3)))
                        x_t_F(16) = Val(Val(mdlPublic.SecondLastA(3))) & Val(Val(xBall(3)))
                        x_t_F(17) = Val(Val(xBall(4))) & Val(Val(mdlPublic.SecondLastA(4)))
                        x_t_F(18) = Val(Val(mdlPublic.SecondLastA(4))) & Val(Val(xBall(4)))
                        x_t_F(19) = Val(Val(xBall(5))) & Val(Val(mdlPublic.SecondLastA(5)))
                        x_t_F(20) = Val(Val(mdlPublic.SecondLastA(5))) & Val(Val(xBall(5)))

                        mdlPublic.x = 1

                        Do
                            mdlPublic.x_Total = 1

                            Do
                                ' Check 15 is set when any of balls 1 to 5 lies within 3 of any of
                                ' the 20 candidates. Its Save1 entry requires the flag to be set.
                                If Val(Ball(mdlPublic.x)) = Val(x_t_F(mdlPublic.x_Total)) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) + 3) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 1) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 2) OrElse
                                    Val(Ball(mdlPublic.x)) = (Val(x_t_F(mdlPublic.x_Total)) - 3) Then
                                    x_F(15) = 1
                                End If
                                mdlPublic.x_Total += 1
                            Loop Until mdlPublic.x_Total > 20
                            mdlPublic.x += 1
                        Loop Until mdlPublic.x > 5

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 20

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 5

                        'FILTER:10 FRONTWARDS & BACKWARDS CROSSOVER END ---(10)

                        'FILTER:11 FRONTWARDS + & BACKWARDS COMBINATIONS FR.

                        x_t_F(1) = Val(mdlPublic.FirstLastA(4)) + Val(mdlPublic.FirstLastA(9))
                        ' Check 17 adds instead of joining: Val returns a Double, so + is numeric
                        ' here. With FirstLastA(4) = 8, (9) = 13 and (14) = 20, the targets are 21
                        ' and 28. A hit on ball 3, 4 or 5 sets the flag, and that makes Save1(17)
                        ' fail.
                        x_t_F(2) = Val(mdlPublic.FirstLastA(4)) + Val(mdlPublic.FirstLastA(14))

                        If Val(Ball(3)) = Val(x_t_F(1)) OrElse
                            Val(Ball(4)) = Val(x_t_F(1)) OrElse
                            Val(Ball(5)) = Val(x_t_F(1)) OrElse
                            Val(Ball(3)) = Val(x_t_F(2)) OrElse
                            Val(Ball(4)) = Val(x_t_F(2)) OrElse
                            Val(Ball(5)) = Val(x_t_F(2)) Then
                            x_F(17) = 1
                        End If

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 2

                        ' Check 18 compares balls 3 to 5 with FirstLastA(5) + FirstLastA(10) and
                        ' with FirstLastA(5) + FirstLastA(15). A hit makes Save1(18) fail.
                        x_t_F(1) = Math.Abs(Val(mdlPublic.FirstLastA(5)) + Val(mdlPublic.FirstLastA(10)))
                        x_t_F(2) = Math.Abs(Val(mdlPublic.FirstLastA(5)) + Val(mdlPublic.FirstLastA(15)))

                        If Val(Ball(3)) = Val(x_t_F(1)) OrElse
                             Val(Ball(3)) = Val(x_t_F(2)) OrElse
                             Val(Ball(4)) = Val(x_t_F(1)) OrElse
                             Val(Ball(4)) = Val(x_t_F(2)) OrElse
                             Val(Ball(5)) = Val(x_t_F(1)) OrElse
                             Val(Ball(5)) = Val(x_t_F(2)) Then
                            x_F(18) = 1
                        End If

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 2

                        ' Check 19 tests every ball from 1 to 5 against FirstLastA(1) +
                        ' FirstLastA(6). The For loop uses the shared mdlPublic.x field as its
                        ' counter.
                        x_t_F(1) = Math.Abs(Val(mdlPublic.FirstLastA(1)) + Val(mdlPublic.FirstLastA(6)))

                        For mdlPublic.x = 1 To 5
                            If Val(Ball(mdlPublic.x)) = Val(x_t_F(1)) Then
                                x_F(19) = 1
                            End If
                        Next

                        x_t_F(1) = 0
                        ' Check 20 sums entries at the same position in both arrays, FirstLastA(k)
                        ' + SecondLastA(k) for k from 1 to 5, and flags a hit on balls 3 to 5.
                        x_t_F(1) = Math.Abs(Val(mdlPublic.FirstLastA(1)) + Val(mdlPublic.SecondLastA(1)))
                        x_t_F(2) = Math.Abs(Val(mdlPublic.FirstLastA(2)) + Val(mdlPublic.SecondLastA(2)))
                        x_t_F(3) = Math.Abs(Val(mdlPublic.FirstLastA(3)) + Val(mdlPublic.SecondLastA(3)))
                        x_t_F(4) = Math.Abs(Val(mdlPublic.FirstLastA(4)) + Val(mdlPublic.SecondLastA(4)))
                        x_t_F(5) = Math.Abs(Val(mdlPublic.FirstLastA(5)) + Val(mdlPublic.SecondLastA(5)))

                        mdlPublic.x_Total = 1

                        Do
                            If Val(Ball(3)) = Val(x_t_F(mdlPublic.x_Total)) OrElse
                            Val(Ball(4)) = Val(x_t_F(mdlPublic.x_Total)) OrElse
                            Val(Ball(5)) = Val(x_t_F(mdlPublic.x_Total)) Then
                                x_F(20) = 1
                            End If
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 5

                        'FILTER:11 FR & BACKWARDS COMBINATIONS FR VARIOUS -(11)

                        'FILTER:12 BOTH BACKWARDS AND BACKWARDS +5 IDS -----(12)

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 5

                        ' Check 21 flags when BothLastA(5) equals any of balls 1 to 4, or when
                        ' BothLastA(5) - 10 equals ball 5. For BothLastA(5) = 27, a ball 5 of 17
                        ' sets it.
                        x_t_F(1) = Val(mdlPublic.BothLastA(5))
                        x_t_F(2) = Math.Abs(Val(mdlPublic.BothLastA(5))) - 10

                        If Val(Ball(1)) = Val(x_t_F(1)) OrElse
                            Val(Ball(2)) = Val(x_t_F(1)) OrElse
                            Val(Ball(3)) = Val(x_t_F(1)) OrElse
                            Val(Ball(4)) = Val(x_t_F(1)) OrElse
                            Val(Ball(5)) = Val(x_t_F(2)) Then
                            x_F(21) = 1
                        End If

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 5

                        ' Check 22 gathers several targets. BothLastA(3) + 10 and BothLastA(4) +
                        ' 10 are tested on balls 1 to 3, BothLastA(2) - 10 on balls 1, 3, 4 and 5,
                        ' and BothLastA(5) + 10 on all five balls.
                        x_t_F(1) = Math.Abs(Val(mdlPublic.BothLastA(2))) - 10
                        x_t_F(2) = Math.Abs(Val(mdlPublic.BothLastA(3))) + 10
                        x_t_F(3) = Math.Abs(Val(mdlPublic.BothLastA(4))) + 10
                        x_t_F(4) = Math.Abs(Val(mdlPublic.BothLastA(5))) + 10

                        If Val(Ball(1)) = Val(x_t_F(2)) OrElse
                            Val(Ball(2)) = Val(x_t_F(2)) OrElse
                            Val(Ball(3)) = Val(x_t_F(2)) OrElse
                            Val(Ball(1)) = Val(x_t_F(3)) OrElse
                            Val(Ball(2)) = Val(x_t_F(3)) OrElse
                            Val(Ball(3)) = Val(x_t_F(3)) Then
                            x_F(22) = 1
                        End If

                        If Val(Ball(1)) = Val(x_t_F(1)) Then
                            x_F(22) = 1
                        End If

                        If Val(Ball(3)) = Val(x_t_F(1)) Then
                            x_F(22) = 1
                        End If

                        If Val(Ball(4)) = Val(x_t_F(1)) Then
                            x_F(22) = 1
                        End If

                        If Val(Ball(5)) = Val(x_t_F(1)) Then
                            x_F(22) = 1
                        End If

                        mdlPublic.x = 1

                        Do
                            If Val(Ball(mdlPublic.x)) = Val(x_t_F(4)) Then
                                x_F(22) = 1
                            End If
                            mdlPublic.x += 1
                        Loop Until mdlPublic.x > 5

                        'FILTER:12 BOTH BACKWARDS AND BACKWARDS +5 IDS -(12)

                        'FILTER:13 BOTH BACKWARDS 7/-7 ----(13)

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 5

                        ' Check 23 subtracts 5 from each value and lifts results below 1 by 10, so
                        ' BothLastA(3) = 3 gives -2 and then 8. The first target is tested on
                        ' balls 1 and 3, the second on balls 1 to 3.
                        x_t_F(1) = Math.Abs(Val(mdlPublic.BothLastA(3))) - 5
                        x_t_F(2) = Math.Abs(Val(mdlPublic.BothLastA(5))) - 5

                        If Val(x_t_F(1)) < 1 Then
                            x_t_F(1) += 10
                        End If

                        If Val(x_t_F(2)) < 1 Then
                            x_t_F(2) += 10
                        End If

                        If Val(Ball(1)) = Val(x_t_F(1)) OrElse
                            Val(Ball(3)) = Val(x_t_F(1)) OrElse
                            Val(Ball(1)) = Val(x_t_F(2)) OrElse
                            Val(Ball(2)) = Val(x_t_F(2)) OrElse
                            Val(Ball(3)) = Val(x_t_F(2)) Then
                            x_F(23) = 1
                        End If

                        'FILTER:13 BOTH BACKWARDS 7/-7 END --(13)

                        'FILTER:14 BACKWARDS +5, 10 IDS -----(14)

                        mdlPublic.x_Total = 1

                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 2

                        x_t_F(1) = Math.Abs(Val(mdlPublic.BothLastA(2))) + 5
                        ' Check 24 compares balls 1 to 3 with BothLastA(5) + 5.
                        x_t_F(2) = Math.Abs(Val(mdlPublic.BothLastA(5))) + 5

                        If Val(Ball(1)) = Val(x_t_F(2)) OrElse
                            Val(Ball(2)) = Val(x_t_F(2)) OrElse
                            Val(Ball(3)) = Val(x_t_F(2)) Then
                            x_F(24) = 1
                        End If

                        'FILTER:14 BACKWARDS +5, 10 IDS END --(14)

                        'FILTER:15 BOTH BACKWARDS RANGE FILTER ------(15)

                        mdlPublic.x_Total = 1

                        ' Clears scratch slots 1 to 25 before scoring. The flags in x_F are kept
                        ' for the tests below.
                        Do
                            x_t_F(mdlPublic.x_Total) = 0
                            mdlPublic.x_Total += 1
                        Loop Until mdlPublic.x_Total > 25

                        ' Each Save1 entry records whether a check passed. Flags are only ever 0
                        ' or 1, so the <= 1 tests pass on every line. Checks 2, 3 and 15 pass only
                        ' when their pattern was found, and checks 16 to 21 pass only when their
                        ' flag is 0.
                        mdlPublic.Save1(1) = x_F(1) <= 1
                        mdlPublic.Save1(2) = x_F(2) = 1
                        mdlPublic.Save1(3) = x_F(3) = 1
                        mdlPublic.Save1(4) = x_F(4) <= 1
                        mdlPublic.Save1(5) = x_F(5) <= 1
                        mdlPublic.Save1(6) = x_F(6) <= 1
                        mdlPublic.Save1(7) = x_F(7) <= 1
                        mdlPublic.Save1(8) = x_F(8) <= 1
                        mdlPublic.Save1(9) = x_F(9) <= 1
                        mdlPublic.Save1(10) = x_F(10) <= 1
                        mdlPublic.Save1(11) = x_F(11) <= 1
                        mdlPublic.Save1(12) = x_F(12) <= 1
                        mdlPublic.Save1(13) = x_F(13) <= 1
                        mdlPublic.Save1(14) = x_F(14) <= 1
                        mdlPublic.Save1(15) = x_F(15) = 1
                        mdlPublic.Save1(16) = x_F(16) = 0
                        mdlPublic.Save1(17) = x_F(17) = 0
                        mdlPublic.Save1(18) = x_F(18) = 0
                        mdlPublic.Save1(19) = x_F(19) = 0
                        mdlPublic.Save1(20) = x_F(20) = 0
                        mdlPublic.Save1(21) = x_F(21) = 0
                        mdlPublic.Save1(22) = x_F(22) <= 1
                        mdlPublic.Save1(23) = x_F(23) <= 1
                        mdlPublic.Save1(24) = x_F(24) <= 1

                        mdlPublic.x = 1

                        ' Skip_Total counts the passing checks out of 24, so it runs from 0 to 24.
                        ' It is the score compared with the SetAnswers range below. The number of
                        ' each failing check goes to the console.
                        Do
                            If mdlPublic.Save1(mdlPublic.x) = True Then
                                mdlPublic.Skip_Total = mdlPublic.Skip_Total + 1
                            End If

                            If mdlPublic.Save1(mdlPublic.x) = False Then
                                Console.WriteLine("Fail | Filter 23: " & mdlPublic.x)
                            End If

                            mdlPublic.x = mdlPublic.x + 1
                        Loop Until mdlPublic.x > 24

                        Console.WriteLine("Skip Total | Filter 23: " & mdlPublic.Skip_Total)

                        ' With this option on, checks listed in the Failed log are forced to pass.
                        ' Each log line ends with the two-digit check number written by the
                        ' Test_Mode block below, so "12 07 15 23 34 41 05" forces check 5. This
                        ' runs after Skip_Total is counted, so it raises only the later
                        ' Skip_Total_TM tally, not Skip_Total.
                        If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then
                            Dim filePath As String = $"{My.Application.Info.DirectoryPath}\Database\Previous\TestMode\Failed\Filter23.txt"
                            Dim failedCharacters As New List(Of String)()

                            ' A missing log, or a tail that CInt cannot read as a number, throws.
                            ' The exception is caught and printed, and the Save1 values stay as
                            ' scored, apart from overrides applied before the failure.
                            Try
                                Dim lines = File.ReadAllLines(filePath)
                                failedCharacters.AddRange(lines.Where(Function(line) line.Length >= 2).[Select](Function(line) line.Substring(line.Length - 2)))
                                Dim uniqueCharacters = failedCharacters.Distinct().ToArray()

                                For Each charToCheck As String In uniqueCharacters
                                    For mdlPublic.x = 1 To 24
                                        If CInt(charToCheck) = mdlPublic.x Then
                                            ' x_F >= 0 holds for any flag value, so a listed check
                                            ' is set to pass.
                                            mdlPublic.Save1(mdlPublic.x) = x_F(mdlPublic.x) >= 0
                                        End If
                                    Next
                                Next
                            Catch ex As Exception
                                Console.WriteLine("Error: " & ex.Message)
                            End Try
                        End If

                        ' FilterN(23) receives the current value of the shared counter, which is
                        ' 25 when the preceding loops over the 24 checks run to their end.
                        mdlPublic.FilterN(23) = mdlPublic.x

                        'FILTER:15 TEST MODE BOTH BACKWARDS RANGE FILTER
                        If mdlPublic.Test_Mode = True Then

                            ' In Test_Mode, Skip_Total_TM first gains one for each passing check.
                            ' The later tally of twenty selected checks adds on top of this, so
                            ' the >= 19 condition below is easier to reach in test runs than in
                            ' normal runs.
                            mdlPublic.x = 1

                            Do
                                If mdlPublic.Save1(mdlPublic.x) = True Then
                                    mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                                End If
                                mdlPublic.x = mdlPublic.x + 1
                            Loop Until mdlPublic.x > 24

                            mdlPublic.x = 1

                            ' Each failing check appends one line to the Failed log: the score as
                            ' two digits, balls 1 to 5, and the check number as two digits. A line
                            ' scoring 21 that failed check 5 gives "21 07 15 23 34 41 05". The If
                            ' chains supply the leading zero; values above 9 become text when
                            ' assigned to the string fields.
                            Do
                                If mdlPublic.Save1(mdlPublic.x) = False Then
                                    If mdlPublic.x = 1 Then
                                        mdlPublic.yF = "01"
                                    End If
                                    If mdlPublic.x = 2 Then
                                        mdlPublic.yF = "02"
                                    End If
                                    If mdlPublic.x = 3 Then
                                        mdlPublic.yF = "03"
                                    End If
                                    If mdlPublic.x = 4 Then
                                        mdlPublic.yF = "04"
                                    End If
                                    If mdlPublic.x = 5 Then
                                        mdlPublic.yF = "05"
                                    End If
                                    If mdlPublic.x = 6 Then
                                        mdlPublic.yF = "06"
                                    End If
                                    If mdlPublic.x = 7 Then
                                        mdlPublic.yF = "07"
                                    End If
                                    If mdlPublic.x = 8 Then
                                        mdlPublic.yF = "08"
                                    End If
                                    If mdlPublic.x = 9 Then
                                        mdlPublic.yF = "09"
                                    End If
                                    If mdlPublic.x > 9 Then
                                        mdlPublic.yF = mdlPublic.x
                                    End If
                                    ' Skip_Total is at most 24, so this chain and the > 9 case
                                    ' always produce two characters.
                                    If mdlPublic.Skip_Total = 0 Then mdlPublic.sF = "00"
                                    If mdlPublic.Skip_Total = 1 Then
                                        mdlPublic.sF = "01"
                                    End If
                                    If mdlPublic.Skip_Total = 2 Then
                                        mdlPublic.sF = "02"
                                    End If
                                    If mdlPublic.Skip_Total = 3 Then
                                        mdlPublic.sF = "03"
                                    End If
                                    If mdlPublic.Skip_Total = 4 Then
                                        mdlPublic.sF = "04"
                                    End If
                                    If mdlPublic.Skip_Total = 5 Then
                                        mdlPublic.sF = "05"
                                    End If
                                    If mdlPublic.Skip_Total = 6 Then
                                        mdlPublic.sF = "06"
                                    End If
                                    If mdlPublic.Skip_Total = 7 Then
                                        mdlPublic.sF = "07"
                                    End If
                                    If mdlPublic.Skip_Total = 8 Then
                                        mdlPublic.sF = "08"
                                    End If
                                    If mdlPublic.Skip_Total = 9 Then
                                        mdlPublic.sF = "09"
                                    End If
                                    If mdlPublic.Skip_Total > 9 Then
                                        mdlPublic.sF = mdlPublic.Skip_Total
                                    End If

                                    Dim f6 As String = String.Format("{0}/Database/Previous/TestMode/Failed/Filter23.txt", My.Application.Info.DirectoryPath)
                                    ' The writer opens in append mode once per failing check, so a
                                    ' line that fails three checks adds three log lines.
                                    Using writer As New StreamWriter(f6, True)
                                        writer.Write(mdlPublic.sF & " " & Ball(1) & " " & Ball(2) & " " & Ball(3) & " " & Ball(4) & " " & Ball(5) & " " & mdlPublic.yF & ControlChars.CrLf)
                                        writer.Close()
                                    End Using
                                End If
                                mdlPublic.x = mdlPublic.x + 1
                            Loop Until mdlPublic.x > 24

                            If mdlPublic.Skip_Total = 0 Then mdlPublic.sF = "00"
                            If mdlPublic.Skip_Total = 1 Then
                                mdlPublic.sF = "01"
                            End If
                            If mdlPublic.Skip_Total = 2 Then
                                mdlPublic.sF = "02"
                            End If
                            If mdlPublic.Skip_Total = 3 Then
                                mdlPublic.sF = "03"
                            End If
                            If mdlPublic.Skip_Total = 4 Then
                                mdlPublic.sF = "04"
                            End If
                            If mdlPublic.Skip_Total = 5 Then
                                mdlPublic.sF = "05"
                            End If
                            If mdlPublic.Skip_Total = 6 Then
                                mdlPublic.sF = "06"
                            End If
                            If mdlPublic.Skip_Total = 7 Then
                                mdlPublic.sF = "07"
                            End If
                            If mdlPublic.Skip_Total = 8 Then
                                mdlPublic.sF = "08"
                            End If
                            If mdlPublic.Skip_Total = 9 Then
                                mdlPublic.sF = "09"
                            End If
                            If mdlPublic.Skip_Total > 9 Then
                                mdlPublic.sF = mdlPublic.Skip_Total
                            End If

                            ' The main Test_Mode log gets one line per input line, holding the
                            ' score and balls 1 to 5 but no check number.
                            Dim f3 As String = String.Format("{0}/Database/Previous/TestMode/Filter23.txt", My.Application.Info.DirectoryPath)

                            Using writer As New StreamWriter(f3, True)
                                writer.Write(mdlPublic.sF & " " & Ball(1) & " " & Ball(2) & " " & Ball(3) & " " & Ball(4) & " " & Ball(5) & ControlChars.CrLf)
                                writer.Close()
                            End Using
                        End If

                        ' When AutoSetA and chkBoxSL are both on, the current line's score is
                        ' stored in SATM(23) and ASAF is raised. This runs for every line, so the
                        ' last line read leaves its score there.
                        If mdlPublic.AutoSetA = True Then
                            If FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                                mdlPublic.SATM(23) = mdlPublic.Skip_Total
                                mdlPublic.ASAF = True
                            End If
                        End If

                        ' Auto-set rewrites the lower bound sAF23 from the current line's first
                        ' ball, before the match test reads it. Text is written only when the
                        ' outer value equals Val(Ball(1)) and A23(y) holds that value; the last
                        ' such y from 1 to 300 wins. With both boxes checked the count is written
                        ' last. A first ball outside 1 to 51 leaves the bound unchanged.
                        If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked OrElse SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                            For mdlPublic.x = 1 To 51
                                For mdlPublic.y = 1 To 300
                                    If Val(Ball(1)) = mdlPublic.x Then
                                        If mdlPublic.x = Val(mdlPublic.A23(mdlPublic.y)) Then

                                            If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked Then
                                                SetAnswers.sAF23.Text = Val(mdlPublic.pac23(mdlPublic.y))
                                            End If

                                            If SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                                                SetAnswers.sAF23.Text = Val(mdlPublic.asCount23)
                                            End If
                                        End If
                                    End If
                                Next
                            Next
                        End If

                        ' Second tally: Skip_Total_TM gains one for each passing check among 1, 3
                        ' to 17 and 21 to 24, twenty checks in all, leaving out 2 and 18 to 20.
                        ' Outside Test_Mode, and starting from zero, the >= 19 condition lets at
                        ' most one of these twenty fail.
                        If mdlPublic.Save1(1) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(3) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(4) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(5) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(6) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(7) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(8) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(9) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(10) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(11) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(12) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(13) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(14) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(15) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(16) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(17) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(21) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(22) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(23) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If
                        If mdlPublic.Save1(24) = True Then
                            mdlPublic.Skip_Total_TM = mdlPublic.Skip_Total_TM + 1
                        End If

                        ' Shows the tally on the console before the match test.
                        Console.WriteLine("Skip Total TM (Filter 23): " & mdlPublic.Skip_Total_TM)

                        ' A line is kept when its score lies in the inclusive range sAF23 to
                        ' sAF23b and the second tally reaches 19. With bounds 20 and 24, a score
                        ' of 22 with 19 tallied passes is kept. CInt raises if either text box
                        ' holds something that is not a number.
                        If mdlPublic.Skip_Total >= CInt(SetAnswers.sAF23.Text) AndAlso
                            mdlPublic.Skip_Total <= CInt(SetAnswers.sAF23b.Text) AndAlso
                                mdlPublic.Skip_Total_TM >= 19 Then
                            ' Next_File records that at least one line in this pass was kept.
                            mdlPublic.Next_File = True
                            FrmPBFS.lblMatch.Text = "Match"
                            ' ResultsSave counts kept lines and indexes FullFRFRB from 1. This
                            ' routine only increments it, so its starting value comes from outside
                            ' the constructor.
                            mdlPublic.ResultsSave = mdlPublic.ResultsSave + 1

                            ' Kept lines are rebuilt from the six parsed fields joined by single
                            ' spaces, so the saved format matches the columns the next pass reads.
                            FullFRFRB(mdlPublic.ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}",
                                Ball(1), Ball(2), Ball(3), Ball(4), Ball(5), Ball(6))

                            With FrmPBFS
                                ' Ft on the form counts kept lines, and lblFT shows that count.
                                .Ft += 1
                                .lblFT.Text = .Ft
                            End With

                        Else
                            ' Fnm counts rejected lines across the pass, and lblFNM shows that
                            ' count.
                            mdlPublic.Fnm += 1

                            With FrmPBFS
                                .lblMatch.Text = "No Match"
                                .lblFNM.Text = mdlPublic.Fnm
                                ' lblDT counts down once per rejected line. Its text at the end
                                ' decides whether another pass is chained.
                                .lblDT.Text = Val(CInt(.lblDT.Text) - 1)
                            End With

                        End If

                        mdlPublic.x = 1

                        ' Per-line reset of flags and of Save1 entries 1 to 100, so Save1 needs at
                        ' least 101 slots. Without this reset, a flag set by one line would carry
                        ' into the next, because x_F is allocated once for the whole pass.
                        Do
                            Filter(mdlPublic.x) = 0
                            mdlPublic.Save1(mdlPublic.x) = False
                            x_F(mdlPublic.x) = 0
                            x_T(mdlPublic.x) = 0
                            mdlPublic.x += 1
                        Loop Until mdlPublic.x > 100

                        ' Both scores are cleared here, after use, rather than when a line starts,
                        ' so the next line begins from zero.
                        mdlPublic.Skip_Total = 0
                        mdlPublic.Skip_Total_TM = 0

                        If mdlPublic.i Mod 120 = 0 Then

                            With FrmPBFS.PBarMain
                                .Maximum = mdlPublic.FileLength
                                .Minimum = 0
                                .Value = mdlPublic.i

                                ' Shows the same progress on the application's taskbar button
                                ' through the Windows API Code Pack TaskbarManager.
                                Call TaskbarManager.Instance.SetProgressValue(mdlPublic.i, .Maximum)

                            End With

                            With FrmPBFS
                                ' Shows the balls of the line just scored, which is the latest one
                                ' at each refresh.
                                .lblB1.Text = Ball(1)
                                .lblB2.Text = Ball(2)
                                .lblB3.Text = Ball(3)
                                .lblB4.Text = Ball(4)
                                .lblB5.Text = Ball(5)
                                .lblB6.Text = Ball(6)
                            End With

                            FrmPBFS.lblRemaining_Time.Text = String.Format(
                                "Remaining Time: {0}",
                                SecsHhmmss(mdlPublic.Remain_Time))

                            FrmPBFS.percentage.Text = String.Format(
                                "{0}%",
                                CInt((mdlPublic.i / mdlPublic.FileLength) * 100))

                            ' The per-filter label repeats the overall percentage computed just
                            ' above.
                            FrmPBFS.percent23.Text = String.Format("Running {0}", FrmPBFS.percentage.Text)

                            FrmPBFS.Label5.Text = String.Format(
                                "Running Filter... ({0}) Complete",
                                FrmPBFS.percentage.Text)

                            ' Processes queued UI messages between lines, so clicks handled here
                            ' run while the pass is still open.
                            My.Application.DoEvents()

                        End If

                    End While

                End Using

                ' With nothing kept, the input name is pointed at the previous numbered file,
                ' lotto_filter(N-1).txt. For N = 1 that gives lotto_filter0.txt.
                If mdlPublic.ResultsSave = 0 Then
                    mdlPublic.filterFile = String.Format("{0}{1}{2}", "lotto_filter", mdlPublic.FilterNumber - 1, ".txt")
                End If

                If mdlPublic.SaveACF = False Then
                    If mdlPublic.Test_Mode = False Then
                        ' Kept lines are appended to mdlPublic.Path plus the output name. Each
                        ' entry is released after it is written, and DoEvents runs every 100
                        ' lines. Percentages use x divided by ResultsSave, so with 400 kept lines
                        ' the 100th shows 25%.
                        If mdlPublic.ResultsSave <> 0 Then
                            FrmPBFS.lblMatch.Text = "(Please Wait...)"

                            ' Append mode keeps any earlier contents that were left in place when
                            ' chkBoxSL was checked.
                            Using writer As New StreamWriter(String.Format("{0}{1}", mdlPublic.Path, mdlPublic.FilterFileSave), True)
                                With FrmPBFS
                                    For mdlPublic.x = 1 To mdlPublic.ResultsSave
                                        .percent23.Text = String.Format("Saving {0}%", CInt((mdlPublic.x / mdlPublic.ResultsSave) * 100))
                                        .Label5.Text = String.Format("Saving Results... {0}%", CInt((mdlPublic.x / mdlPublic.ResultsSave) * 100))

                                        With .PBarMain
                                            .Maximum = mdlPublic.ResultsSave
                                            .Minimum = 0
                                            .Value = mdlPublic.x
                                        End With

                                        writer.WriteLine(FullFRFRB(mdlPublic.x))
                                        FullFRFRB(mdlPublic.x) = Nothing

                                        If mdlPublic.x Mod 100 = 0 Then
                                            My.Application.DoEvents()
                                        End If

                                    Next
                                End With
                            End Using
                        End If

                    End If
                End If

                ' Signals the cleanup phase before memory is released.
                FrmPBFS.lblMatch.Text = "(Please Wait...)"
                FrmPBFS.Label5.Text = "Cleaning..."
                FrmPBFS.percent23.Text = "Cleaning..."
                My.Application.DoEvents()

                ' Dropping the large arrays before the collection below lets their memory be
                ' reclaimed before another pass is started from this same call.
                Filter = Nothing
                x_F = Nothing
                x_T = Nothing
                x_t_F = Nothing
                FullFRFR = Nothing
                FullFRFRB = Nothing

            End If

            With FrmPBFS

                ' Re-enables the filter's checkbox now that the pass has ended.
                .ChkFilter23.Enabled = True

                .lblFilterName.Text = "Finished..."
                .Label5.Text = "Finished..."
                .lblMatch.Text = "..."

                .WaitC23.Visible = False
                .picCheck23.Visible = True

                .percent23.Text = "Finished"
                ' Clears the taskbar progress shown during the pass.
                TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)

                ' Forcing a collection and waiting for finalizers frees memory before a chained
                ' pass allocates its own buffers.
                GC.Collect()
                GC.WaitForPendingFinalizers()

                ' Read once so the decisions below all see the same value. It reads "0" when every
                ' line was rejected; any other text, even text that is not a number, counts as
                ' lines remaining.
                Dim remainingAtEnd As String = .lblDT.Text
                ' Normal runs with lines left chain the next numbered pass. FilterNumber grows by
                ' one and the start handler is called directly, so it runs before this constructor
                ' returns.
                If remainingAtEnd <> "0" Then
                    If mdlPublic.SaveACF = False Then
                        If mdlPublic.Test_Mode = False Then
                            mdlPublic.FilterNumber += 1
                            .CmdStartm_Click(Nothing, EventArgs.Empty)
                        End If
                    End If
                End If

                ' SaveACF and Test_Mode chain the next pass whatever lblDT shows.
                If mdlPublic.SaveACF = True OrElse mdlPublic.Test_Mode = True Then
                    ' !!! SAVE ACF / TEST MODE !!!
                    mdlPublic.FilterNumber += 1
                    .CmdStartm_Click(Nothing, EventArgs.Empty)
                End If

                If remainingAtEnd = "0" Then

                    ' With AutoRun and no kept lines, the lower bound sAF23 is lowered by one,
                    ' saved, and the pass restarts from the saved starting file. From 20 it
                    ' becomes 19, which widens the accepted score range. Once the bound reaches 0,
                    ' the run ends and the controls are enabled again.
                    If My.Settings.AutoRun = True Then
                        mdlPublic.filterFile = mdlPublic.SaveFilterFile

                        If CInt(SetAnswers.sAF23.Text) <> 0 Then
                            Dim dTSA As Integer = CInt(SetAnswers.sAF23.Text)
                            dTSA -= 1
                            SetAnswers.sAF23.Text = CStr(dTSA)
                            ' Path of the saved lower bound, under Database/Answers in the
                            ' application folder.
                            Dim filePath As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf23.txt")

                            ' Deleting first means the append-mode writer produces a file holding
                            ' only the new value.
                            If File.Exists(filePath) = True Then

                                File.Delete(filePath)

                            End If
                            Dim f1 As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf23.txt")

                            Using writer As New StreamWriter(f1, True)

                                writer.Write(dTSA)

                            End Using

                            ' Re-checks the filter and restores the starting list name so that the
                            ' restart runs this filter on the original input.
                            .ChkFilter23.Checked = True
                            mdlPublic.filterFile = mdlPublic.SaveFilterFile
                            .CmdStartm_Click(Nothing, EventArgs.Empty)
                        Else
                            ' The lower bound has reached 0: the controls come back and the input
                            ' name returns to Smart_List.txt.
                            .EnableControlsFR()
                            mdlPublic.filterFile = "Smart_List.txt"
                        End If
                    Else
                        ' Manual finish with no lines left: the controls come back and the input
                        ' name returns to Smart_List.txt for the next run.
                        .EnableControlsFR()
                        mdlPublic.filterFile = "Smart_List.txt"
                    End If
                End If
            End With
        End Sub
#End Region

    End Class
End Namespace
