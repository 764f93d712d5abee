' Filters a file of number combinations against the last drawing: the constructor picks an input
' list under Database\Filters, reads each line as six two-digit numbers, and scores the first five
' against 32 add/subtract checks, several of them against entries of BothLastA. A line is kept
' when its pass count falls between the two SetAnswers limits and 25 chosen checks all pass. Kept
' lines are appended to lotto_filterN.txt, and FilterNumber links the passes so that each one
' reads lotto_filter(N-1).txt. Test mode instead logs pass counts and failing check numbers under
' Database\Previous\TestMode, and an option reads that failed log back to waive those checks. When
' a pass ends it calls CmdStartm_Click on FrmPBFS directly, so further passes begin inside this
' constructor.
Imports CodeVendor.Controls
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Taskbar
Namespace Filters
Public Class Filter10
    ''' <summary>
    ''' The whole pass runs in the constructor. It reads and writes shared state not declared here,
    ''' such as filterFile, FilterNumber, FilterFileSave, FileLength, CountTotal, Skip_Total,
    ''' ResultsSave and Save1, and it updates FrmPBFS controls as it goes, pumping messages with
    ''' DoEvents.
    ''' </summary>
    Public Sub New()

        ' The resolved name is copied to SaveFilterFile so the AutoRun branch at the end can put
        ' filterFile back after later steps overwrite it.
        filterFile = GetFilterFileName(filterFile)
        SaveFilterFile = filterFile

        ' DbCount reports its result through CountTotal, which is read back straight after each
        ' call; a missing file leaves the count at zero.
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Database\Filters\" & filterFile) Then
            DbCount(filterFile)
            FileLength = CountTotal
        Else
            FileLength = 0
        End If

        ' x, y, z and i are not declared in this method, so they are reset here. i becomes the
        ' 1-based line index into aList20, and x is reused by every loop below.
        x = 0
        y = 0
        z = 0
        i = 0

        ' On resume, the current list is parked as lotto_filter30.txt and numbering restarts at 1,
        ' so the next output is lotto_filter1.txt. Outside a resume, FileLength is set to zero
        ' here and is recounted below only for the named source lists, SaveACF or test mode.
        If FileLength <> 0 AndAlso FilterResumeClicked = True Then
            Dim Last As String = My.Application.Info.DirectoryPath + "\Database\Filters\lotto_filter30.txt"
            Dim CurrentF As String = My.Application.Info.DirectoryPath + "\Database\Filters\" & filterFile
            FilterNumber = 1
            FilterFileSave = "lotto_filter1.txt"
            If IO.File.Exists(CurrentF) Then
                ' An older lotto_filter30.txt is removed first so the rename has a free target.
                ' The name comparison stops the file from deleting or renaming itself when it
                ' already is the parked file.
                If IO.File.Exists(Last) AndAlso Not String.Equals(CurrentF, Last, StringComparison.OrdinalIgnoreCase) Then
                    IO.File.Delete(Last)
                End If
                If Not String.Equals(CurrentF, Last, StringComparison.OrdinalIgnoreCase) Then Rename(CurrentF, Last)
                filterFile = "lotto_filter30.txt"
                DbCount(filterFile)
                FileLength = CountTotal
                ' lblDT holds the remaining count. Each rejected line later subtracts one from it,
                ' and its final value decides whether another pass is started.
                FrmPBFS.lblDT.Text = FileLength
                FilterResumeClicked = False
                FrmPBFS.CmbResume.Text = String.Empty

            Else
                FileLength = 0
            End If
        Else
            FileLength = 0
        End If

        ' Clamped to at least 1. At 1 the source list itself is read; larger values chain from the
        ' previous pass's output.
        If FilterNumber < 1 Then
            FilterNumber = 1
        End If
        FrmPBFS.Label5.Text = "Loading Database..."
        FrmPBFS.percent10.Text = "Loading Database..."
        My.Application.DoEvents()

        If SaveACF = False AndAlso Test_Mode = False Then
            ' Only these named starting lists are redirected. At FilterNumber 1 the list itself is
            ' read and results go to lotto_filter1.txt; otherwise the previous output is read.
            If filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) Then
                If FilterNumber <> 1 Then
                    ' Example: FilterNumber = 3 reads lotto_filter2.txt and writes to
                    ' lotto_filter3.txt.
                    filterFile = "lotto_filter" & CInt(CStr((FilterNumber - 1))) & ".txt"
                    FilterFileSave = "lotto_filter" & CInt(CStr(FilterNumber)) & ".txt"
                    DbCount(filterFile)
                Else
                    FilterFileSave = "lotto_filter1.txt"
                    DbCount(filterFile)
                End If
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
            End If
        End If

        ' There is nothing to read outside SaveACF, test mode and AutoRun, so the form is set to
        ' its finished state and the constructor returns before any file is touched.
        If SaveACF = False AndAlso Test_Mode = False AndAlso My.Settings.AutoRun = False AndAlso FileLength <= 0 Then
            Next_File = False
            FrmPBFS.lblFilterName.Text = "Finished..."
            FrmPBFS.Label5.Text = "Finished..."
            FrmPBFS.lblMatch.Text = "..."
            FrmPBFS.WaitC10.Visible = False 'filter10
            FrmPBFS.picCheck10.Visible = True 'filter10
            FrmPBFS.EnableControlsFR()

            ' filterFile goes back to Smart_List.txt so the next manual start begins from that
            ' list.
            filterFile = "Smart_List.txt"
            Dim tabCount As Integer = FrmPBFS.tabPBFS.TabPages.Count
            FrmPBFS.tabPBFS.SelectedIndex = 0
            Exit Sub
        End If

        'FILTER STARTS HERE
        If FileLength <> 0 OrElse SaveACF = True OrElse Test_Mode = True Then
            FrmPBFS.picCheck10.Visible = False 'filter10
            FrmPBFS.WaitC10.Visible = True 'filter10
            ' FileDel is this pass's output file. It is removed before reading because results are
            ' later appended to it. When chkBoxSL is checked it is kept, so new results add to
            ' what it already holds; test mode never deletes it.
            FileDel = My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFileSave

            If FrmPBFS.chkBoxSL.CheckState <> CheckState.Checked Then
                If Test_Mode = False Then
                    If File.Exists(FileDel) Then
                        File.Delete(FileDel)
                    End If
                End If
            End If

            ' Both test logs are appended to line by line below, so they are emptied here and hold
            ' only this run.
            If Test_Mode = True Then 'Delete File 1 - Save1 ('Filter10.txt)
                FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter10.txt"
                If File.Exists(FileDel) Then File.Delete(FileDel)

                FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter10.txt"
                If File.Exists(FileDel) Then File.Delete(FileDel)
            End If

            ' Index 0 of each array is unused. n(1) to n(6) hold one line's numbers as text, and v
            ' and v2 hold the first and second characters of n(1) to n(5). f(1) to f(32) are 0/1
            ' flags that are cleared after every line.
            Dim n(7), v(7), v2(7) As String
            Dim f(35) As Integer

            FrmPBFS.lblFilterName.Text = "(Numbers Add / Subtract From Last Drawings)"
            FrmPBFS.Label5.Text = "Running Filter..."

            FrmPBFS.Label7.Text = "Calculating Combinations:"
            FrmPBFS.percent10.Text = "Calculating..."
            FrmPBFS._cFmFt = 0
            FrmPBFS._cFmSfn = 0

            i = 0

            'TEST MODE COUNT
            If Test_Mode = True Then
                ' Test mode always reads Smart_List--(Test).txt, whatever list was chosen.
                filterFile = "Smart_List--(Test).txt"
                DbCount(filterFile)
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
                Start_Total = 0
            End If

            ' These modes bypass the FileLength paths above, so the line count is taken here from
            ' the file actually being read.
            If SaveACF = True OrElse Test_Mode = True Then
                DbCount(filterFile)
                FileLength = CountTotal
            End If

            ' Sized FileLength + 1 because index 0 stays empty. The input must hold no more lines
            ' than DbCount reported, or storing line i would run past the end.
            Dim aResults15(FileLength) As String
            Dim aList20(FileLength) As String

            ' Reading stops when Peek returns a negative value at end of stream; each line is
            ' expected to hold six two-digit numbers separated by single characters.
            Using sr As New IO.StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & filterFile)
                Do While sr.Peek >= 0
                    If Test_Mode = True Then
                        TestModeiCount += 1
                        Dim lv As New Last15
                        lv.Last15WithSingles()
                    End If
                    i += 1
                    aList20(i) = sr.ReadLine
                    ' Fields start at columns 1, 4, 7, 10, 13 and 16, so "03 14 22 35 41 07" gives
                    ' n(1) = "03", n(3) = "22" and n(6) = "07". A short line yields empty fields,
                    ' which Val reads as 0.
                    n(6) = Mid(aList20(i), 16, 2)
                    n(5) = Mid(aList20(i), 13, 2)
                    n(4) = Mid(aList20(i), 10, 2)
                    n(3) = Mid(aList20(i), 7, 2)
                    n(2) = Mid(aList20(i), 4, 2)
                    n(1) = Mid(aList20(i), 1, 2)
                    v(1) = Mid(n(1), 1, 1)
                    v(2) = Mid(n(2), 1, 1)
                    v(3) = Mid(n(3), 1, 1)
                    v(4) = Mid(n(4), 1, 1)
                    v(5) = Mid(n(5), 1, 1)
                    v2(1) = Mid(n(1), 2, 1)
                    v2(2) = Mid(n(2), 2, 1)
                    v2(3) = Mid(n(3), 2, 1)
                    v2(4) = Mid(n(4), 2, 1)
                    v2(5) = Mid(n(5), 2, 1)

                    '=============================================================================================================
                    'EXISTS IN ANY COLUMN - ADD - SUBTRACT FROM LAST DRAWING
                    'EXAMPLE Last Drawing 7, N 1 can't = 7, N 1 + 3 can't = 10, N 1 - 2 can't = 5
                    If CInt(Math.Abs(Val(BothLastA(2)) - Val(n(2)))) <= 43 Then f(1) = 1 'Add(Both).
                    ' Example: n(3) = "22" gives iNL3 = 12 and iNP3 = 32, so f(13) is set when
                    ' n(5) is 12 and f(14) when n(1) is 32. Because of the absolute value, n(3) =
                    ' "05" gives iNL3 = 5.
                    Dim iNL3 As String = Math.Abs(Val(n(3)) - 10)
                    Dim iNP3 As String = Math.Abs(Val(n(3)) + 10)
                    If Val(iNL3) = Val(n(5)) Then f(13) = 1 'Add(Both).
                    If Val(iNP3) = Val(n(1)) Then f(14) = 1 'Add(Both).
                    ' f(15) is set when n(1) equals the sum of BothLastA(7) and BothLastA(12).
                    If Math.Abs(Val(BothLastA(7)) + Val(BothLastA(12))) = Val(n(1)) Then f(15) = 1 'Add/Sub(Both).

                    ' f(17) is set when n(3) - n(1) is between 1 and 40; with n(1) = 3 and n(3) =
                    ' 22 it is set at x = 19. A gap of zero, a negative gap or one above 40 leaves
                    ' it at 0.
                    For x = 1 To 40 'Add(N1). 41 - 45 NOT FOUND.
                        If Val(CInt(Val(n(1)) + CInt(x))) = Val(n(3)) Then f(17) = 1
                    Next x

                    ' Same idea with a range of 1 to 69: n(1) = 3 and n(4) = 35 sets f(18) at x =
                    ' 32. Save1(18) and Save1(19) require these flags, so a line whose n(4) or
                    ' n(5) is not above n(1) fails those checks.
                    For x = 1 To 69 'Add(N1 + N3). 70 - 75 NOT FOUND.
                        If Val(CInt(Math.Abs(Val(n(1))) + CInt(x))) = Val(n(4)) Then f(18) = 1
                    Next x

                    For x = 1 To 69 'Add(N1 + N4). 70 - 75 NOT FOUND.
                        If Val(CInt(Math.Abs(Val(n(1))) + CInt(x))) = Val(n(5)) Then f(19) = 1
                    Next x

                    For x = 1 To 5 'Add/Sub(N1 - 4). Right/Left.
                        If Val(n(x)) < 11 Then
                            If Math.Abs(Val(n(x)) + 10) = Val(n(x)) Then f(20) = 1
                        End If

                        If Val(n(x)) > 11 Then
                            If Math.Abs(Val(n(x)) - 10) = Val(n(x)) Then f(21) = 1
                        End If

                        ' f(22) is set when any of n(1) to n(5) equals n(3) + 10, for example n(3)
                        ' = 22 and n(5) = 32. Lines whose n(3) is 33 are exempt.
                        If Val(n(3)) <> 33 Then
                            If Math.Abs(Val(n(3)) + 10) = Val(n(x)) Then f(22) = 1
                        End If
                    Next x

                    ' Each f(25) test asks whether a column lies exactly 10 away from the same
                    ' column of BothLastA. The minus form is wrapped in Math.Abs, so n(1) = 3
                    ' matches both 13 and 7.
                    If Math.Abs(Val(n(1)) + 10) = Val(BothLastA(1)) Then f(25) = 1 '10
                    If Math.Abs(Val(n(1)) - 10) = Val(BothLastA(1)) Then f(25) = 1 '11

                    'Pairs
                    '======
                    If Math.Abs(Val(n(2)) + 10) = Val(BothLastA(2)) Then f(25) = 1 '2,12 & 3,13
                    If Math.Abs(Val(n(2)) - 10) = Val(BothLastA(2)) Then f(25) = 1 '2,12 & 3,13

                    If Math.Abs(Val(n(3)) + 10) = Val(BothLastA(3)) Then f(25) = 1 '4,14 & 5,15
                    If Math.Abs(Val(n(3)) - 10) = Val(BothLastA(3)) Then f(25) = 1 '4,14 & 5,15

                    If Math.Abs(Val(n(4)) + 10) = Val(BothLastA(4)) Then f(25) = 1 '5,16 & 6,18
                    If Math.Abs(Val(n(4)) - 10) = Val(BothLastA(4)) Then f(25) = 1 '5,16 & 6,18

                    ' All ten comparisons set the same flag, so a single hit fails check 25.
                    If Math.Abs(Val(n(5)) + 10) = Val(BothLastA(5)) Then f(25) = 1 '8,18 & 7,17 & 6,16
                    If Math.Abs(Val(n(5)) - 10) = Val(BothLastA(5)) Then f(25) = 1 '8,18 & 7,17 & 6,16

                    '=============================================================================================================

                    'FILTER BOOLEAN
                    Save1(1) = (f(1) = 1)
                    ' Save1(x) is True when check x passes. Checks 1, 18 and 19 pass when their
                    ' flag is set; the rest pass when it is clear. Flags only take 0 or 1, so the
                    ' "<= 1" tests on 17 and 32 pass either way, and "<= 0" on 30 equals "= 0".
                    Save1(2) = (f(2) = 0)
                    Save1(3) = (f(3) = 0)
                    Save1(4) = (f(4) = 0)
                    Save1(5) = (f(5) = 0)
                    Save1(6) = (f(6) = 0)
                    Save1(7) = (f(7) = 0)
                    Save1(8) = (f(8) = 0)
                    Save1(9) = (f(9) = 0)
                    Save1(10) = (f(10) = 0)
                    Save1(11) = (f(11) = 0)
                    Save1(12) = (f(12) = 0)
                    Save1(13) = (f(13) = 0)
                    Save1(14) = (f(14) = 0)
                    Save1(15) = (f(15) = 0)
                    Save1(16) = (f(16) = 0)
                    Save1(17) = (f(17) <= 1)
                    Save1(18) = (f(18) = 1)
                    Save1(19) = (f(19) = 1)
                    Save1(20) = (f(20) = 0)
                    Save1(21) = (f(21) = 0)
                    Save1(22) = (f(22) = 0)
                    Save1(23) = (f(23) = 0)
                    Save1(24) = (f(24) = 0)
                    Save1(25) = (f(25) = 0)
                    Save1(26) = (f(26) = 0)
                    Save1(27) = (f(27) = 0)
                    Save1(28) = (f(28) = 0)
                    Save1(29) = (f(29) = 0)
                    Save1(30) = (f(30) <= 0)
                    Save1(31) = (f(31) = 0)
                    Save1(32) = (f(32) <= 1)


                    ' Skip_Total counts this line's passing checks out of 32; failures are only
                    ' written to the console.
                    For x = 1 To 32
                        If Save1(x) = True Then Skip_Total += 1
                        If Save1(x) = False Then
                            Console.WriteLine("Fail | Filter 10: " & x)
                        End If
                    Next x
                    Console.WriteLine("Skip Total | Filter 10: " & Skip_Total)


                    ' This override runs after Skip_Total is counted, so it never changes
                    ' Skip_Total. It affects only the test-mode failure log and Skip_Total_TM
                    ' below.
                    If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then
                        Dim failedFilePath As String = $"{My.Application.Info.DirectoryPath}\Database\Previous\TestMode\Failed\Filter10.txt"
                        Dim allDigits As New List(Of String)()

                        ' The last two characters of each failed-log line are the check numbers
                        ' written in the yF field by test mode. Every listed check is forced to
                        ' pass, since f(x) >= 0 always holds. A missing file or a non-numeric tail
                        ' raises an exception, which is printed, and the remaining overrides for
                        ' this line are left unapplied.
                        Try
                            ' Read all lines from the file and append them to the list
                            allDigits.AddRange(File.ReadAllLines(failedFilePath).
                     Where(Function(line) line.Length >= 2).
                     Select(Function(line) line.Substring(line.Length - 2)))

                            ' Remove duplicates from the list
                            Dim uniqueDigits = allDigits.Distinct().ToArray()

                            ' Iterate through unique digits
                            For Each digit In uniqueDigits
                                For x = 1 To 32
                                    If CInt(digit) = x Then
                                        Save1(x) = (f(x) >= 0)
                                    End If
                                Next

                            Next

                        Catch ex As Exception
                            Console.WriteLine("Error: " & ex.Message)
                        End Try

                    End If

                    FilterN(10) = x

                    'START TEST MODE
                    If Test_Mode = True Then
                        'failed
                        For x = 1 To 32
                            ' Each failing check adds one failed-log line: the two-digit pass
                            ' count, the five numbers, then the two-digit check number. Example:
                            ' 28 passes with check 25 failing writes "28 03 14 22 35 41 25".
                            If Save1(x) = False Then
                                If x = 1 Then yF = "01"
                                If x = 2 Then yF = "02"
                                If x = 3 Then yF = "03"
                                If x = 4 Then yF = "04"
                                If x = 5 Then yF = "05"
                                If x = 6 Then yF = "06"
                                If x = 7 Then yF = "07"
                                If x = 8 Then yF = "08"
                                If x = 9 Then yF = "09"
                                If x > 9 Then yF = x

                                ' Counts 0 to 9 are padded to two digits; larger values are
                                ' written as they stand.
                                If Skip_Total = 0 Then sF = "00"
                                If Skip_Total = 1 Then sF = "01"
                                If Skip_Total = 2 Then sF = "02"
                                If Skip_Total = 3 Then sF = "03"
                                If Skip_Total = 4 Then sF = "04"
                                If Skip_Total = 5 Then sF = "05"
                                If Skip_Total = 6 Then sF = "06"
                                If Skip_Total = 7 Then sF = "07"
                                If Skip_Total = 8 Then sF = "08"
                                If Skip_Total = 9 Then sF = "09"
                                If Skip_Total > 9 Then sF = Skip_Total

                                Dim file10 As String = $"{My.Application.Info.DirectoryPath }/Database/Previous/TestMode/Failed/Filter10.txt"
                                ' Write to the file synchronously
                                Using sw As New StreamWriter(file10, True)
                                    sw.Write($"{sF} {n(1)} {n(2)} {n(3)} {n(4)} {n(5)} {yF}" & vbNewLine)
                                    sw.Close()
                                End Using

                            End If
                        Next

                        If Skip_Total = 0 Then sF = "00"
                        If Skip_Total = 1 Then sF = "01"
                        If Skip_Total = 2 Then sF = "02"
                        If Skip_Total = 3 Then sF = "03"
                        If Skip_Total = 4 Then sF = "04"
                        If Skip_Total = 5 Then sF = "05"
                        If Skip_Total = 6 Then sF = "06"
                        If Skip_Total = 7 Then sF = "07"
                        If Skip_Total = 8 Then sF = "08"
                        If Skip_Total = 9 Then sF = "09"
                        If Skip_Total > 9 Then sF = Skip_Total

                        ' Every test-mode line is also written to the main test log with its pass
                        ' count, whether or not it matches.
                        Dim file10b As String = $"{My.Application.Info.DirectoryPath }/Database/Previous/TestMode/Filter10.txt"
                        ' Write to the file synchronously
                        Using sw As New StreamWriter(file10b, True)
                            sw.Write($"{sF} {n(1)} {n(2)} {n(3)} {n(4)} {n(5)}" & vbNewLine)
                            sw.Close()
                        End Using

                    End If

                    'AUTO SET ANSWERS
                    If AutoSetA = True Then
                        ' With chkBoxSL checked, the pass count is stored in SATM(10) and ASAF is
                        ' raised. Later lines overwrite it, so the last line's count remains.
                        If FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                            SATM(10) = Skip_Total
                            ASAF = True
                        End If
                    End If

                    'NOW CHECK WHAT METHOD CHOSEN - CYCLE OR COUNT and get answers
                    If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked OrElse SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                        ' The lower limit sAF10 is chosen from n(1). The x loop only matters at x
                        ' = n(1), and every y whose A10 entry equals n(1) writes pac10(y) or
                        ' asCount10, so the last match wins. This runs before the match test, so
                        ' it sets the limit for the same line; an n(1) outside 1 to 51 leaves
                        ' sAF10 unchanged.
                        For x = 1 To 51
                            For y = 1 To 300
                                If Val(n(1)) = x AndAlso x = Val(A10(y)) Then
                                    If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked Then SetAnswers.sAF10.Text = Val(pac10(y))
                                    If SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then SetAnswers.sAF10.Text = Val(asCount10)
                                End If
                            Next y
                        Next x
                    End If

                    ' Skip_Total_TM counts 25 checks (1 to 14, 16, 21, 23, 24 and 26 to 32) and
                    ' leaves out 15, 17, 18, 19, 20, 22 and 25. The match test needs 25, so every
                    ' counted check must pass.
                    If Save1(1) = True Then Skip_Total_TM += 1
                    If Save1(2) = True Then Skip_Total_TM += 1
                    If Save1(3) = True Then Skip_Total_TM += 1
                    If Save1(4) = True Then Skip_Total_TM += 1
                    If Save1(5) = True Then Skip_Total_TM += 1
                    If Save1(6) = True Then Skip_Total_TM += 1
                    If Save1(7) = True Then Skip_Total_TM += 1
                    If Save1(8) = True Then Skip_Total_TM += 1
                    If Save1(9) = True Then Skip_Total_TM += 1
                    If Save1(10) = True Then Skip_Total_TM += 1
                    If Save1(11) = True Then Skip_Total_TM += 1
                    If Save1(12) = True Then Skip_Total_TM += 1
                    If Save1(13) = True Then Skip_Total_TM += 1
                    If Save1(14) = True Then Skip_Total_TM += 1
                    If Save1(16) = True Then Skip_Total_TM += 1
                    If Save1(21) = True Then Skip_Total_TM += 1
                    If Save1(23) = True Then Skip_Total_TM += 1
                    If Save1(24) = True Then Skip_Total_TM += 1
                    If Save1(26) = True Then Skip_Total_TM += 1
                    If Save1(27) = True Then Skip_Total_TM += 1
                    If Save1(28) = True Then Skip_Total_TM += 1
                    If Save1(29) = True Then Skip_Total_TM += 1
                    If Save1(30) = True Then Skip_Total_TM += 1
                    If Save1(31) = True Then Skip_Total_TM += 1
                    If Save1(32) = True Then Skip_Total_TM += 1
                    Console.WriteLine("Skip Total TM (Filter 10): " & Skip_Total_TM)

                    ' A line matches when its pass count lies within sAF10 to sAF10b inclusive and
                    ' all counted checks pass. Example: limits 28 and 30, Skip_Total 29 and
                    ' Skip_Total_TM 25 give a match. Both text boxes must hold integers for CInt.
                    If Skip_Total >= CInt(SetAnswers.sAF10.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF10b.Text) AndAlso Skip_Total_TM >= 25 Then
                        Next_File = True
                        FrmPBFS.lblMatch.Text = "Match"
                        ResultsSave += 1
                        ' ResultsSave is incremented first, so results fill from index 1, the
                        ' range the save loop writes.
                        aResults15(ResultsSave) = (n(1) & " " & n(2) & " " & n(3) & " " & n(4) & " " & n(5) & " " & n(6))
                        FrmPBFS.Ft += 1
                        FrmPBFS.lblFT.Text = FrmPBFS.Ft
                    Else
                        'failed
                        Fnm += 1
                        With FrmPBFS
                            .lblMatch.Text = "No Match"
                            .lblFNM.Text = Fnm
                            ' lblDT drops by one per rejected line, so at the end it holds
                            ' FileLength minus the rejections, which is the number of lines kept.
                            .lblDT.Text = Val(.lblDT.Text) - 1
                        End With
                    End If
                    ' Per-line state is cleared here; flags left set would carry into the next
                    ' line's checks.
                    Skip_Total = 0
                    Skip_Total_TM = 0
                    For x = 1 To 32
                        Save1(x) = False
                        f(x) = 0
                    Next

                    x = 0
                    ' The UI refreshes every 120 lines; for example, i = 600 of a FileLength of
                    ' 1000 shows 60%.
                    If (i Mod 120) = 0 Then
                        With FrmPBFS.PBarMain
                            .Maximum = FileLength
                            .Minimum = 0
                            .Value = i
                            TaskbarManager.Instance.SetProgressValue(i, .Maximum) 'TASKBAR
                        End With
                        With FrmPBFS
                            .lblB1.Text = n(1)
                            .lblB2.Text = n(2)
                            .lblB3.Text = n(3)
                            .lblB4.Text = n(4)
                            .lblB5.Text = n(5)
                            .lblB6.Text = n(6)
                            .lblRemaining_Time.Text = $"Remaining Time: {SecsHhmmss(Remain_Time)}"
                            .percentage.Text = String.Format("{0}%", CStr(CInt((i / FileLength) * 100)))
                            .percent10.Text = $"Running {.percentage.Text}"
                            .Label5.Text = $"Running Filter... ({.percentage.Text}) Complete"
                        End With
                        My.Application.DoEvents()
                    End If
                Loop
            End Using 'END READER

            'CHECK EMPTY FILTER INCASE FILE WAS ERASED
            If ResultsSave = 0 Then filterFile = "lotto_filter" & CInt(CStr((FilterNumber - 1))) & ".txt"

            'SAVE SEARCH RESULTS
            If SaveACF = False AndAlso Test_Mode = False AndAlso ResultsSave <> 0 Then
                ' Results are written only in normal runs; SaveACF and test mode just count and
                ' log.
                FrmPBFS.lblMatch.Text = "(Please Wait...)"

                ' Path and FilterFileSave together name the output. It is opened in append mode,
                ' which is why the file was deleted earlier unless chkBoxSL was checked.
                Using sw As New StreamWriter(Path & FilterFileSave, True)
                    Dim TotalSave As Integer = ResultsSave

                    For x = 1 To TotalSave
                        ' Shows the share of results written so far; x = 50 of 200 shows "Saving
                        ' 25%".
                        FrmPBFS.percent10.Text = String.Format("Saving {0}%", CStr(CInt((x / ResultsSave) * 100)))
                        FrmPBFS.Label5.Text = String.Format("Saving Results... {0}%", CStr(CInt((x / ResultsSave) * 100)))
                        With FrmPBFS.PBarMain
                            .Maximum = ResultsSave
                            .Minimum = 0
                            .Value = x
                        End With
                        sw.WriteLine(aResults15(x))
                        ' Each result is cleared once it is written, so its string is released
                        ' while the save continues.
                        aResults15(x) = Nothing

                        If x Mod 100 = 0 Then
                            My.Application.DoEvents()
                        End If
                    Next x
                End Using
            End If

            FrmPBFS.lblMatch.Text = "(Please Wait...)"
            FrmPBFS.Label5.Text = "Cleaning..."
            FrmPBFS.percent10.Text = "Cleaning..."
            My.Application.DoEvents()
            aList20 = Nothing
            aResults15 = Nothing

        End If  'END OF FILTER PROCESS

        'SHOW RESULTS - MOVE ON TO NEXT FILTER IF AUTO RUN
        With FrmPBFS
            .ChkFilter10.Enabled = True 'filter10
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .WaitC10.Visible = False 'filter10
            .picCheck10.Visible = True 'filter10
            .percent10.Text = "Finished"
            TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress) 'TASKBAR
            ' Collection is forced after the large line and result arrays were dropped above.
            GC.Collect()
            GC.WaitForPendingFinalizers()

            ' Captured once so that all three branches below test the same value.
            Dim remainingAtEnd As String = .lblDT.Text
            If remainingAtEnd <> "0" AndAlso SaveACF = False AndAlso Test_Mode = False Then
                FilterNumber += 1
                ' A nonzero count means lines survived, so the next filter number runs on this
                ' pass's output. The call is direct, so that run begins before this constructor
                ' returns.
                .CmdStartm_Click(Nothing, EventArgs.Empty)
            End If

            ' SaveACF and test mode always advance to the next filter, whatever the count.
            If SaveACF = True OrElse Test_Mode = True Then
                FilterNumber += 1
                .CmdStartm_Click(Nothing, EventArgs.Empty)
            End If

            ' If nothing survived and AutoRun is on, the original list is restored. While the
            ' sAF10 limit is above zero it is lowered by one and the filter reruns; otherwise the
            ' controls are enabled and the list is reset to Smart_List.txt.
            If remainingAtEnd = "0" Then
                If My.Settings.AutoRun = True Then
                    filterFile = SaveFilterFile

                    If CInt(SetAnswers.sAF10.Text) <> 0 Then 'filter10
                        Dim Print As Integer = CInt(SetAnswers.sAF10.Text)
                        ' Example: a limit of 5 is saved as 4 to Database\Answers\sAf10.txt. The
                        ' file is deleted first so it holds only the new value, even though the
                        ' writer appends.
                        Print -= 1
                        SetAnswers.sAF10.Text = Print
                        Dim fileP As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf10.txt")
                        ' Synchronously delete the file
                        If IO.File.Exists(fileP) Then
                            IO.File.Delete(fileP)
                        End If

                        ' Synchronously write the content to the file
                        Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf10.txt")
                        Using sw As New StreamWriter(filePath, True)
                            sw.Write(Print)
                        End Using

                        FrmPBFS.ChkFilter10.Checked = True
                        filterFile = SaveFilterFile
                        ' ChkFilter10 is checked so that the rerun includes this filter with the
                        ' looser limit.
                        FrmPBFS.CmdStartm_Click(Nothing, EventArgs.Empty)
                    Else
                        .EnableControlsFR()
                        filterFile = "Smart_List.txt"
                    End If
                Else
                    .EnableControlsFR()
                    filterFile = "Smart_List.txt"
                End If
            End If
        End With
    End Sub

End Class
End Namespace
