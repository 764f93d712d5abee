' Runs one pass of a combination filter over a text file of candidate lines, keeping the lines
' whose numbers relate in the required way to the shared BothLastA array. The constructor does all
' the work. It picks the input and output files from shared state (resume choice, FilterNumber,
' SaveACF, Test_Mode), reads each line, splits it into six two-digit fields and computes 100
' boolean checks into the shared Save1 array. A line is kept when its count of passing checks lies
' between the bounds in SetAnswers.sAF6 and sAF6b and a fixed subset of 47 checks all pass. Kept
' lines are appended to lotto_filter{N}.txt, and FrmPBFS's start handler is then called again to
' chain the next pass or, under AutoRun, to retry with a lower bound. In Test_Mode the pass counts
' and failed check numbers are appended under Database\Previous\TestMode, and later runs can read
' them back to force those checks to pass.
Imports Microsoft.WindowsAPICodePack.Taskbar
Imports System.IO

Namespace Filters
''' <summary>
''' Declares no fields of its own. Everything it reads and writes (filterFile, FileLength,
''' FilterNumber, Save1, the counters, the form controls) is shared state, so creating an instance
''' is what runs the filter.
''' </summary>
Public Class Filter06
    ''' <summary>
    ''' The whole filter runs here. Before returning, the constructor may start the next pass
    ''' through CmdStartm_Click, which then runs with the shared state exactly as this pass left it.
    ''' </summary>
    Sub New()
        ' SaveFilterFile keeps the resolved starting name because filterFile is reassigned further
        ' down (resume file, chained lotto_filterN files, Smart_List.txt), and the AutoRun retry
        ' at the end restores it from here.
        filterFile = GetFilterFile.GetFilterFileName(filterFile)
        SaveFilterFile = filterFile

        'Load filters and get filter line count
        If File.Exists(String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, filterFile)) Then

            ' DbCount leaves the line count in the shared CountTotal, which is read straight
            ' after. The same call-then-read pair recurs every time filterFile changes below.
            Call DbCount(filterFile)
            FileLength = CInt(CountTotal)
        Else
            FileLength = 0
        End If

        ' x, y, z and i are shared indices reused as loop counters below. z later holds the number
        ' of failed-check lines loaded into mmPA, and i the number of input lines read, so both
        ' must start at 0.
        x = 0
        y = 0
        z = 0
        i = 0

        ' Outside a resume, FileLength is forced to 0 here. A normal run therefore only proceeds
        ' if the Smart-list branch below recounts a file, or if SaveACF or Test_Mode is set.
        If FileLength <> 0 AndAlso FilterResumeClicked Then

            '## ADDED 7/11/2020 ##
            Dim ResumeOld As String = String.Format("{0}\Database\Filters\lotto_filter30.txt", My.Application.Info.DirectoryPath)
            ' A resumed file is moved onto the fixed name lotto_filter30.txt and processed as the
            ' input of filter number 1, whose output goes to lotto_filter1.txt.
            Dim ResumeNew As String = String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, filterFile)

            FilterNumber = 1
            FilterFileSave = "lotto_filter1.txt"

            If File.Exists(ResumeNew) Then

                ' An existing lotto_filter30.txt is deleted first so the rename has a free target
                ' name. Both steps are skipped when the chosen file already is lotto_filter30.txt,
                ' because deleting it then would remove the very file being resumed.
                If File.Exists(ResumeOld) AndAlso Not String.Equals(ResumeNew, ResumeOld, StringComparison.OrdinalIgnoreCase) Then File.Delete(ResumeOld)
                If Not String.Equals(ResumeNew, ResumeOld, StringComparison.OrdinalIgnoreCase) Then Rename(ResumeNew, ResumeOld)
                filterFile = "lotto_filter30.txt"
                Call DbCount(filterFile)
                FileLength = CInt(CountTotal)
                ' lblDT shows the lines still in play. It starts at the input's line count, each
                ' rejected line subtracts one, and the closing block reads it to decide whether to
                ' chain.
                FrmPBFS.lblDT.Text = FileLength
                ' Clearing the resume flag and combo keeps the passes chained at the end from
                ' resuming a second time.
                FilterResumeClicked = False
                FrmPBFS.CmbResume.Text = String.Empty
            Else
                FileLength = 0
            End If

        Else
            FileLength = 0
        End If

        ' Keeps the name lotto_filter{FilterNumber - 1} built below from dropping to zero or a
        ' negative number.
        If FilterNumber < 1 Then
            FilterNumber = 1
        End If

        ' DoEvents lets the form repaint these labels before the long, blocking work that follows.
        FrmPBFS.Label5.Text = "Loading Database..."
        FrmPBFS.percent6.Text = "Loading Database..."
        My.Application.DoEvents()

        If SaveACF = False AndAlso Test_Mode = False Then

            ' Only when the input is one of these source lists does the pass chain from the
            ' previous pass's output. Example: FilterNumber 3 reads lotto_filter2.txt and writes
            ' lotto_filter3.txt, while FilterNumber 1 reads the source list itself and writes
            ' lotto_filter1.txt.
            If filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) OrElse
             filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) OrElse
             filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) OrElse
             filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) OrElse
             filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) OrElse
             filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) Then

                If FilterNumber <> 1 Then

                    filterFile = String.Format("lotto_filter{0}.txt", CInt(CStr(FilterNumber - 1)))
                    FilterFileSave = String.Format("lotto_filter{0}.txt", CInt(CStr(FilterNumber)))
                    Call DbCount(filterFile)

                Else
                    FilterFileSave = "lotto_filter1.txt"
                    Call DbCount(filterFile)
                End If

                ' This recount is what makes FileLength nonzero on an ordinary, non-resumed run,
                ' since it was set to 0 above.
                FileLength = CInt(CountTotal)
                FrmPBFS.lblDT.Text = FileLength

            End If

        End If

        ' Normal runs with nothing to read stop here with the finished state shown. With AutoRun
        ' on and FileLength 0, neither branch runs and control falls through to the closing block,
        ' which may start the AutoRun retry.
        If SaveACF = False AndAlso Test_Mode = False AndAlso My.Settings.AutoRun = False AndAlso FileLength <= 0 Then

            Next_File = False

            FrmPBFS.lblFilterName.Text = "Finished..."
            FrmPBFS.Label5.Text = "Finished..."
            FrmPBFS.lblMatch.Text = "..."

            FrmPBFS.WaitC6.Visible = False
            FrmPBFS.picCheck06.Visible = True

            FrmPBFS.EnableControlsFR()

            ' Resetting to the default source means the next manual start begins from the full
            ' list.
            filterFile = "Smart_List.txt"

            FrmPBFS.tabPBFS.SelectedIndex = 0

            Exit Sub

        ElseIf FileLength <> 0 OrElse SaveACF OrElse Test_Mode Then
            FrmPBFS.picCheck06.Visible = False
            FrmPBFS.WaitC6.Visible = True

            ' Results are later appended (StreamWriter with append True), so an old copy of this
            ' pass's output file is deleted first. It is left in place when chkBoxSL is checked or
            ' Test_Mode is on.
            FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFileSave)
            Dim file5 As System.IO.File

            If Not FrmPBFS.chkBoxSL.CheckState = CheckState.Checked AndAlso Not Test_Mode AndAlso File.Exists(FileDel) Then
                Call file5.Delete(FileDel)

            End If

            ' Test_Mode appends to these log files line by line, so they are emptied at the start
            ' of each test run.
            If Test_Mode Then
                FileDel = String.Format("{0}/Database/Previous/TestMode/Filter6.txt", My.Application.Info.DirectoryPath)
                If File.Exists(FileDel) Then
                    Call file5.Delete(FileDel)

                End If

                FileDel = String.Format("{0}/Database/Previous/TestMode/Failed/Filter6.txt", My.Application.Info.DirectoryPath)
                If File.Exists(FileDel) Then
                    Call file5.Delete(FileDel)

                End If

                FileDel = String.Format("{0}/Database/Previous/TestMode/Filter6_All_Answers.txt", My.Application.Info.DirectoryPath)
                If File.Exists(FileDel) Then
                    Call file5.Delete(FileDel)

                End If

            End If

            FrmPBFS.lblFilterName.Text = "(Same Numbers From Last Drawings)"
            FrmPBFS.Label5.Text = "Running Filter..."
            FrmPBFS.Label7.Text = "Calculating Combinations:"
            FrmPBFS.percent6.Text = "Calculating..."
            My.Application.DoEvents()

            Dim Save(17) As Integer
            Dim ResultsFt(61) As Integer

            Dim Ft As Integer = 0
            Dim ResFt As Integer = 0

            Dim n5(61) As Integer
            Dim n1(61) As Integer
            Dim n3(10) As Integer
            Dim n7(10) As Integer
            Dim n9(10) As Integer
            Dim n11(10) As Integer
            Dim pc_1(50) As Integer
            Dim zCount As Integer = 0
            Dim Draw11 As Integer = 0
            Dim Draw22 As Integer = 0
            Dim Draw_1_1 As Integer = 0
            Dim Draw33 As Integer = 0
            Dim Draw44 As Integer = 0
            Dim A1 As Integer = 0
            Dim A2 As Integer = 0
            Dim A3 As Integer = 0
            Dim AllN As Integer = 0

            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0

            '## NEW CODE REPLACE OLD CODE + BOOL CHECK ALL NUMBERS ###
            SALoad = True
            FrmPBFS.Label5.Text = "Calculating Previous Values..."
            FrmPBFS.percent6.Text = "Calculating..."
            My.Application.DoEvents()

            ' When chkAll is checked, the check numbers that failed in an earlier test run are
            ' loaded into mmPA(1..z), and later they force those checks to pass for every line. A
            ' failed line has the layout written further down, e.g. "045 01 12 23 34 45 017", so
            ' Mid(line, 20, 3) yields "017".
            If FrmPBFS.chkAll.CheckState = CheckState.Checked Then
                ' Filters TestMode Failed Answers
                If System.IO.File.Exists(String.Format("{0}/Database/Previous/TestMode/Failed/Filter6.txt", My.Application.Info.DirectoryPath)) Then

                    ' Sized from the file's line count. Entries start at index 1, and VB's
                    ' inclusive upper bound supplies the extra slot that the last line needs.
                    Dim lienInp6(System.IO.File.ReadAllLines(String.Format("{0}/Database/Previous/TestMode/Failed/Filter6.txt", My.Application.Info.DirectoryPath)).Length) As String

                    z = 0
                    Using sr As New StreamReader(String.Format("{0}/Database/Previous/TestMode/Failed/Filter6.txt", My.Application.Info.DirectoryPath))

                        ' Peek returns -1 at end of file, which ends the loop.
                        Do While sr.Peek >= 0
                            z += 1
                            lienInp6(z) = sr.ReadLine
                            mmPA(z) = Mid(lienInp6(z), 20, 3)
                        Loop

                    End Using

                End If
            End If

            FrmPBFS.Label5.Text = "Running Filter..."
            FrmPBFS.percent6.Text = "Running Filter..."
            My.Application.DoEvents()

            'Load filters to run 
            i = 0

            ' Test_Mode always reads the test list, whatever was chosen, and recounts it for the
            ' array sizes and progress figures.
            If Test_Mode Then
                filterFile = "Smart_List--(Test).txt"
                Call DbCount(filterFile)
                FileLength = CInt(CountTotal)
                FrmPBFS.lblDT.Text = FileLength
                Start_Total = 0
            End If

            ' SaveACF runs skipped the recount above, and FileLength may have been zeroed earlier,
            ' so the current input is counted again before the arrays are sized.
            If SaveACF OrElse Test_Mode Then
                Call DbCount(filterFile)
                FileLength = CInt(CountTotal)
            End If

            ' Both arrays are 1-based with FileLength + 1 slots. input(i) holds the i-th line
            ' read, and iO(ResultsSave) collects the kept lines for the save step.
            Dim input(FileLength) As String
            Dim iO(FileLength) As String
            Using sr4F As New StreamReader(String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, filterFile))
                Do While sr4F.Peek >= 0
                    ' In Test_Mode, Last15WithSingles and Last15WithSingles_Second_Pass run once
                    ' for every line read, before that line is judged.
                    If Test_Mode Then
                        TestModeiCount += 1
                        TestModeiCount_T += 1
                        Dim L15 As New Last15()
                        L15.Last15WithSingles()
                        Dim L15SP As New Last15SecondPass()
                        L15SP.Last15WithSingles_Second_Pass()
                    End If
                    i += 1
                    input(i) = sr4F.ReadLine
                    ' Each line is fixed-width, with two-digit fields starting at columns 1, 4, 7,
                    ' 10, 13 and 16. Example: "03 14 22 35 41 09" gives X88(1..6) = "03", "14",
                    ' "22", "35", "41", "09". Only X88(1..5) are tested, and X88(6) is carried
                    ' into the output and the form labels.
                    Dim X88(6) As String               'Split the string And add it to temp()
                    X88(6) = Microsoft.VisualBasic.Mid(input(i), 16, 2)    'Split the string And add it to temp()
                    X88(5) = Microsoft.VisualBasic.Mid(input(i), 13, 2)
                    X88(4) = Microsoft.VisualBasic.Mid(input(i), 10, 2)
                    X88(3) = Microsoft.VisualBasic.Mid(input(i), 7, 2)
                    X88(2) = Microsoft.VisualBasic.Mid(input(i), 4, 2)
                    X88(1) = Microsoft.VisualBasic.Mid(input(i), 1, 2)

                    ' special(k) is the tens digit and special1_30(k) the units digit of field k;
                    ' for "41" these are "4" and "1".
                    Dim special(6) As String
                    special(1) = Microsoft.VisualBasic.Mid(X88(1), 1, 1)
                    special(2) = Microsoft.VisualBasic.Mid(X88(2), 1, 1)
                    special(3) = Microsoft.VisualBasic.Mid(X88(3), 1, 1)
                    special(4) = Microsoft.VisualBasic.Mid(X88(4), 1, 1)
                    special(5) = Microsoft.VisualBasic.Mid(X88(5), 1, 1)

                    Dim special1_30(6) As String
                    special1_30(1) = Microsoft.VisualBasic.Mid(X88(1), 2, 1)
                    special1_30(2) = Microsoft.VisualBasic.Mid(X88(2), 2, 1)
                    special1_30(3) = Microsoft.VisualBasic.Mid(X88(3), 2, 1)
                    special1_30(4) = Microsoft.VisualBasic.Mid(X88(4), 2, 1)
                    special1_30(5) = Microsoft.VisualBasic.Mid(X88(5), 2, 1)

                    ' BothLastA is read as consecutive groups of five, group g occupying indices
                    ' 5g-4..5g. ResFt counts how often the third field equals the first or second
                    ' entry of groups 1 to 20 (indices 1, 2, 6, 7, ..., 96, 97). Save1(5) passes
                    ' when that count is 3 or less.
                    If Val(X88(3)) = Val(BothLastA(1)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(2)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(6)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(7)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(11)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(12)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(16)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(17)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(21)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(22)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(26)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(27)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(31)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(32)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(36)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(37)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(41)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(42)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(46)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(47)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(51)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(52)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(56)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(57)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(61)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(62)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(66)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(67)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(71)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(72)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(76)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(77)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(81)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(82)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(86)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(87)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(91)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(92)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(96)) Then ResFt += 1
                    If Val(X88(3)) = Val(BothLastA(97)) Then ResFt += 1

                    '###############################
                    If Val(X88(4)) = Val(BothLastA(1)) Then n5(1) = 1
                    ' Together with the line above, this block tests the fourth field against the
                    ' same 40 positions, but each hit sets its own flag n5(k) instead of adding to
                    ' a count. Save1(35..75) each require their flag to be 0, so a single hit on a
                    ' checked position fails that check.
                    If Val(X88(4)) = Val(BothLastA(2)) Then n5(2) = 1
                    If Val(X88(4)) = Val(BothLastA(6)) Then n5(3) = 1
                    If Val(X88(4)) = Val(BothLastA(7)) Then n5(4) = 1
                    If Val(X88(4)) = Val(BothLastA(11)) Then n5(5) = 1
                    If Val(X88(4)) = Val(BothLastA(12)) Then n5(6) = 1
                    If Val(X88(4)) = Val(BothLastA(16)) Then n5(7) = 1
                    If Val(X88(4)) = Val(BothLastA(17)) Then n5(8) = 1
                    If Val(X88(4)) = Val(BothLastA(21)) Then n5(9) = 1
                    If Val(X88(4)) = Val(BothLastA(22)) Then n5(10) = 1
                    If Val(X88(4)) = Val(BothLastA(26)) Then n5(11) = 1
                    If Val(X88(4)) = Val(BothLastA(27)) Then n5(12) = 1
                    If Val(X88(4)) = Val(BothLastA(31)) Then n5(13) = 1
                    If Val(X88(4)) = Val(BothLastA(32)) Then n5(14) = 1
                    If Val(X88(4)) = Val(BothLastA(36)) Then n5(15) = 1
                    If Val(X88(4)) = Val(BothLastA(37)) Then n5(16) = 1
                    If Val(X88(4)) = Val(BothLastA(41)) Then n5(17) = 1
                    If Val(X88(4)) = Val(BothLastA(42)) Then n5(18) = 1
                    If Val(X88(4)) = Val(BothLastA(46)) Then n5(19) = 1
                    If Val(X88(4)) = Val(BothLastA(47)) Then n5(20) = 1
                    If Val(X88(4)) = Val(BothLastA(51)) Then n5(21) = 1
                    If Val(X88(4)) = Val(BothLastA(52)) Then n5(22) = 1
                    If Val(X88(4)) = Val(BothLastA(56)) Then n5(23) = 1
                    If Val(X88(4)) = Val(BothLastA(57)) Then n5(24) = 1
                    If Val(X88(4)) = Val(BothLastA(61)) Then n5(25) = 1
                    If Val(X88(4)) = Val(BothLastA(62)) Then n5(26) = 1
                    If Val(X88(4)) = Val(BothLastA(66)) Then n5(27) = 1
                    If Val(X88(4)) = Val(BothLastA(67)) Then n5(28) = 1
                    If Val(X88(4)) = Val(BothLastA(71)) Then n5(29) = 1
                    If Val(X88(4)) = Val(BothLastA(72)) Then n5(30) = 1
                    If Val(X88(4)) = Val(BothLastA(76)) Then n5(31) = 1
                    If Val(X88(4)) = Val(BothLastA(77)) Then n5(32) = 1
                    If Val(X88(4)) = Val(BothLastA(81)) Then n5(33) = 1
                    If Val(X88(4)) = Val(BothLastA(82)) Then n5(34) = 1
                    If Val(X88(4)) = Val(BothLastA(86)) Then n5(35) = 1
                    If Val(X88(4)) = Val(BothLastA(87)) Then n5(36) = 1
                    If Val(X88(4)) = Val(BothLastA(91)) Then n5(38) = 1
                    If Val(X88(4)) = Val(BothLastA(92)) Then n5(39) = 1
                    If Val(X88(4)) = Val(BothLastA(96)) Then n5(40) = 1
                    If Val(X88(4)) = Val(BothLastA(97)) Then n5(41) = 1

                    ' n1 flags the fifth field against the first three entries of groups 1 to 7
                    ' (indices 1, 2, 3, 6, 7, 8, ..., 31, 32, 33), 21 positions in all.
                    ' Save1(6..26) each require their flag to be 0.
                    If Val(X88(5)) = Val(BothLastA(1)) Then n1(1) = 1
                    If Val(X88(5)) = Val(BothLastA(2)) Then n1(2) = 1
                    If Val(X88(5)) = Val(BothLastA(3)) Then n1(3) = 1
                    If Val(X88(5)) = Val(BothLastA(6)) Then n1(4) = 1
                    If Val(X88(5)) = Val(BothLastA(7)) Then n1(5) = 1
                    If Val(X88(5)) = Val(BothLastA(8)) Then n1(6) = 1
                    If Val(X88(5)) = Val(BothLastA(11)) Then n1(7) = 1
                    If Val(X88(5)) = Val(BothLastA(12)) Then n1(8) = 1
                    If Val(X88(5)) = Val(BothLastA(13)) Then n1(9) = 1
                    If Val(X88(5)) = Val(BothLastA(16)) Then n1(10) = 1
                    If Val(X88(5)) = Val(BothLastA(17)) Then n1(11) = 1
                    If Val(X88(5)) = Val(BothLastA(18)) Then n1(12) = 1
                    If Val(X88(5)) = Val(BothLastA(21)) Then n1(13) = 1
                    If Val(X88(5)) = Val(BothLastA(22)) Then n1(14) = 1
                    If Val(X88(5)) = Val(BothLastA(23)) Then n1(15) = 1
                    If Val(X88(5)) = Val(BothLastA(26)) Then n1(16) = 1
                    If Val(X88(5)) = Val(BothLastA(27)) Then n1(17) = 1
                    If Val(X88(5)) = Val(BothLastA(28)) Then n1(18) = 1
                    If Val(X88(5)) = Val(BothLastA(31)) Then n1(19) = 1
                    If Val(X88(5)) = Val(BothLastA(32)) Then n1(20) = 1
                    If Val(X88(5)) = Val(BothLastA(33)) Then n1(21) = 1

                    ' Draw22 flags the second field against the first entry of groups 1 to 6
                    ' (indices 1, 6, 11, 16, 21, 26).
                    For x = 1 To 30 Step 5
                        If Val(X88(2)) = Val(BothLastA(x)) Then Draw22 = 1
                    Next

                    ' Draw_1_1 counts same-position hits against group 1, where field k equals
                    ' BothLastA(k) for k = 1..5. Save1(1) allows at most one.
                    For x = 1 To 5
                        If Val(X88(x)) = Val(BothLastA(x)) Then Draw_1_1 += 1
                    Next

                    '**************************************
                    For y = 1 To 25
                        ' zCount counts how many of the first 25 entries (groups 1 to 5) equal any
                        ' of the five fields, and a value that repeats among those entries counts
                        ' each time it appears. Save1(27) allows at most 4.
                        Select Case Val(BothLastA(y))
                            Case Val(X88(1)), Val(X88(2)), Val(X88(3)), Val(X88(4)), Val(X88(5))
                                zCount += 1
                        End Select
                    Next
                    '****************************************

                    If Val(BothLastA(3)) = Val(X88(3)) Then Draw33 = 1

                    ' With the line above, Draw33 and Draw44 flag a same-position hit of the third
                    ' and fourth fields against group 1.
                    If Val(BothLastA(4)) = Val(X88(4)) Then Draw44 = 1

                    ' Draw11 adds up column hits over groups 1 to 15: field k is compared with
                    ' entry k of each group (indices k, k+5, ..., k+70), so the five loops cover
                    ' 75 entries. Example: if the first field equals the first entry of groups 2,
                    ' 9 and 14, that adds 3. Save1(29) allows up to 8.
                    For x = 1 To 71 Step 5
                        If Val(BothLastA(x)) = Val(X88(1)) Then Draw11 += 1
                    Next

                    For x = 2 To 72 Step 5
                        If Val(BothLastA(x)) = Val(X88(2)) Then Draw11 += 1
                    Next

                    For x = 3 To 73 Step 5
                        If Val(BothLastA(x)) = Val(X88(3)) Then Draw11 += 1
                    Next

                    For x = 4 To 74 Step 5
                        If Val(BothLastA(x)) = Val(X88(4)) Then Draw11 += 1
                    Next

                    For x = 5 To 75 Step 5
                        If Val(BothLastA(x)) = Val(X88(5)) Then Draw11 += 1
                    Next

                    ' A1, A2 and A3 flag whether the first, third or fifth field appears anywhere
                    ' in the first 250 entries.
                    For x = 1 To 250
                        If Val(X88(1)) = Val(BothLastA(x)) Then A1 = 1
                        If Val(X88(3)) = Val(BothLastA(x)) Then A2 = 1
                        If Val(X88(5)) = Val(BothLastA(x)) Then A3 = 1
                    Next

                    ' Each pair test compares text, not numbers. Val drops leading zeros and &
                    ' joins the two values, so fields "01" and "23" become "123", which is
                    ' compared with the same join of the two group-1 entries. The n9 and n11 flags
                    ' feed checks that reject a hit (Save1(78) and Save1(79)).
                    If Val(X88(1)) & Val(X88(2)) = Val(BothLastA(1)) & Val(BothLastA(2)) Then n3(1) = 1

                    If Val(X88(2)) & Val(X88(3)) = Val(BothLastA(2)) & Val(BothLastA(3)) Then n7(1) = 1

                    If Val(X88(3)) & Val(X88(4)) = Val(BothLastA(3)) & Val(BothLastA(4)) Then n9(1) = 1

                    If Val(X88(4)) & Val(X88(5)) = Val(BothLastA(4)) & Val(BothLastA(5)) Then n11(1) = 1

                    '10/2/2024
                    '#######################################
                    For x = 1 To 5

                        ' pc_1 flags whether an entry appears anywhere among the five fields.
                        ' Flags 1-4 cover entries 1-4 of group 1, flags 5-8 cover the first entry
                        ' of groups 2 to 5, and flags 9-16 cover entries 2-5 of groups 2 and 3.
                        If Val(BothLastA(1)) = Val(X88(x)) Then pc_1(1) = 1
                        If Val(BothLastA(2)) = Val(X88(x)) Then pc_1(2) = 1
                        If Val(BothLastA(3)) = Val(X88(x)) Then pc_1(3) = 1
                        If Val(BothLastA(4)) = Val(X88(x)) Then pc_1(4) = 1
                        If Val(BothLastA(6)) = Val(X88(x)) Then pc_1(5) = 1
                        If Val(BothLastA(11)) = Val(X88(x)) Then pc_1(6) = 1
                        If Val(BothLastA(16)) = Val(X88(x)) Then pc_1(7) = 1
                        If Val(BothLastA(21)) = Val(X88(x)) Then pc_1(8) = 1

                        If Val(BothLastA(7)) = Val(X88(x)) Then pc_1(9) = 1
                        If Val(BothLastA(8)) = Val(X88(x)) Then pc_1(10) = 1
                        If Val(BothLastA(9)) = Val(X88(x)) Then pc_1(11) = 1
                        If Val(BothLastA(10)) = Val(X88(x)) Then pc_1(12) = 1
                        If Val(BothLastA(12)) = Val(X88(x)) Then pc_1(13) = 1
                        If Val(BothLastA(13)) = Val(X88(x)) Then pc_1(14) = 1
                        If Val(BothLastA(14)) = Val(X88(x)) Then pc_1(15) = 1
                        If Val(BothLastA(15)) = Val(X88(x)) Then pc_1(16) = 1

                    Next

                    ' pc_1(17) looks for entry 5 of group 1 among the first four fields only.
                    For x = 1 To 4
                        If Val(BothLastA(5)) = Val(X88(x)) Then pc_1(17) = 1
                    Next

                    ' pc_1(18) and pc_1(19) compare the first field with the tens digit of the
                    ' fifth field and with that digit plus one. For a fifth field of "42" and a
                    ' first field of "05", the digit is 4, and 4 + 1 = 5 sets pc_1(19). pc_1(20)
                    ' tests whether the first field equals entry 1 plus 10, and pc_1(21) whether
                    ' it equals entry 3.
                    If Val(special(5)) = Val(X88(1)) Then pc_1(18) = 1
                    If Math.Abs(Val(special(5)) + 1) = Val(X88(1)) Then pc_1(19) = 1
                    If Math.Abs(Val(BothLastA(1)) + 10) = Val(X88(1)) Then pc_1(20) = 1
                    If Val(BothLastA(3)) = Val(X88(1)) Then pc_1(21) = 1

                    'pc_1 -- (Previous Counts)
                    '#######################################

                    Save1(1) = Draw_1_1 <= 1
                    ' Save1(k) turns each measure into a pass/fail value. Checks written as "= 0"
                    ' fail as soon as their flag is set, and Skip_Total below is the number of the
                    ' 100 checks that pass.
                    Save1(2) = AllN = 0  '((Has No Function))
                    Save1(3) = Ft <= 3    '((Has No Function))
                    Save1(4) = Draw22 <= 1
                    Save1(5) = ResFt <= 3

                    Save1(6) = n1(1) = 0
                    Save1(7) = n1(2) = 0
                    Save1(8) = n1(3) = 0

                    Save1(9) = n1(4) = 0
                    Save1(10) = n1(5) = 0
                    Save1(11) = n1(6) = 0

                    Save1(12) = n1(7) = 0
                    Save1(13) = n1(8) = 0
                    Save1(14) = n1(9) = 0

                    Save1(15) = n1(10) = 0
                    Save1(16) = n1(11) = 0
                    Save1(17) = n1(12) = 0

                    Save1(18) = n1(13) = 0
                    Save1(19) = n1(14) = 0
                    Save1(20) = n1(15) = 0

                    Save1(21) = n1(16) = 0
                    Save1(22) = n1(17) = 0
                    Save1(23) = n1(18) = 0

                    Save1(24) = n1(19) = 0
                    Save1(25) = n1(20) = 0
                    Save1(26) = n1(21) = 0

                    Save1(27) = zCount <= 4
                    Save1(28) = Draw33 <= 1
                    Save1(29) = Draw11 <= 8
                    Save1(30) = Draw44 <= 1

                    Save1(31) = A1 <= 1
                    Save1(32) = A2 <= 1
                    Save1(33) = A3 <= 1

                    ' Check 34 is set true here and forced true again in the override loop, so it
                    ' contributes one to both Skip_Total and Skip_Total_TM.
                    Save1(34) = True

                    Save1(35) = n5(1) = 0
                    Save1(36) = n5(2) = 0
                    Save1(37) = n5(3) = 0
                    Save1(38) = n5(4) = 0
                    Save1(39) = n5(5) = 0
                    Save1(40) = n5(6) = 0
                    Save1(41) = n5(7) = 0
                    Save1(42) = n5(8) = 0
                    Save1(43) = n5(9) = 0
                    Save1(44) = n5(10) = 0

                    Save1(45) = n5(11) = 0
                    Save1(46) = n5(12) = 0
                    Save1(47) = n5(13) = 0
                    Save1(48) = n5(14) = 0
                    Save1(49) = n5(15) = 0
                    Save1(50) = n5(16) = 0
                    Save1(51) = n5(17) = 0
                    Save1(52) = n5(18) = 0
                    Save1(53) = n5(19) = 0
                    Save1(54) = n5(20) = 0

                    Save1(55) = n5(21) = 0
                    Save1(56) = n5(22) = 0
                    Save1(57) = n5(23) = 0
                    Save1(58) = n5(24) = 0
                    Save1(59) = n5(25) = 0
                    Save1(60) = n5(26) = 0
                    Save1(61) = n5(27) = 0
                    Save1(62) = n5(28) = 0
                    Save1(63) = n5(29) = 0
                    Save1(64) = n5(30) = 0

                    Save1(65) = n5(31) = 0
                    Save1(66) = n5(32) = 0
                    Save1(67) = n5(33) = 0
                    Save1(68) = n5(34) = 0
                    Save1(69) = n5(35) = 0
                    Save1(70) = n5(36) = 0
                    Save1(71) = n5(37) = 0
                    Save1(72) = n5(38) = 0
                    Save1(73) = n5(39) = 0
                    Save1(74) = n5(40) = 0
                    Save1(75) = n5(41) = 0

                    ' n3 and n7 only feed "<= 1" checks, while n9 and n11 feed checks that require
                    ' no hit.
                    Save1(76) = n3(1) <= 1
                    Save1(77) = n7(1) <= 1
                    Save1(78) = n9(1) = 0
                    Save1(79) = n11(1) = 0

                    '10/2/2024
                    Save1(80) = pc_1(1) <= 1
                    Save1(81) = pc_1(2) <= 1
                    Save1(82) = pc_1(3) <= 1
                    Save1(83) = pc_1(4) = 0
                    '######################################

                    Save1(84) = pc_1(5) <= 1
                    Save1(85) = pc_1(6) = 0
                    Save1(86) = pc_1(7) = 0
                    Save1(87) = pc_1(8) = 0
                    '#################################
                    Save1(88) = pc_1(9) <= 1
                    Save1(89) = pc_1(10) <= 1
                    Save1(90) = pc_1(11) <= 1
                    Save1(91) = pc_1(12) <= 1

                    Save1(92) = pc_1(13) = 0
                    Save1(93) = pc_1(14) = 0
                    '#################################
                    Save1(94) = pc_1(15) <= 1
                    Save1(95) = pc_1(16) <= 1
                    Save1(96) = pc_1(17) = 0

                    Save1(97) = pc_1(18) <= 1
                    Save1(98) = pc_1(19) <= 1
                    '#################################
                    Save1(99) = pc_1(20) = 0
                    Save1(100) = pc_1(21) = 0

                    ' Skip_Total is counted over all 100 checks before the failed-answer overrides
                    ' below run. The overrides therefore change Skip_Total_TM and the Test_Mode
                    ' log, but not this count or its range test.
                    For x = 1 To 100

                        If Save1(x) = True Then Skip_Total += 1
                        If Save1(x) = False Then
                            Console.WriteLine("Fail | Filter 6: " & CStr(x))
                        End If

                    Next

                    Console.WriteLine("Skip Total | Filter 6: " & CStr(Skip_Total))

                    ' With this option on, every check number recorded as failed in an earlier
                    ' test run is forced to pass. The last three characters of each line are the
                    ' check number written as yF (e.g. a line ending "017" gives 17). Distinct
                    ' avoids repeating the work for numbers logged many times.
                    If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then
                        Dim Path_Failed As String = My.Application.Info.DirectoryPath & "\Database\Previous\TestMode\Failed\Filter6.txt"
                        Dim Lines As New List(Of String)()

                        Try
                            ' Read all lines from the file
                            Dim lienInput6() As String = File.ReadAllLines(Path_Failed)

                            ' Iterate through each line and add the last three characters if the line has three or more characters
                            Lines.AddRange(lienInput6.Where(Function(line) line.Length >= 3).Select(Function(line) line.Substring(line.Length - 3)))

                            For Each line In Lines.Distinct().ToArray()
                                For x = 1 To 100
                                    ' For a listed x, the assignments below overwrite one another
                                    ' and the last one that applies wins. The counters and flags
                                    ' involved only ever start at 0 and go up in this method, so
                                    ' the result is True. The UBound guards stop indexing past the
                                    ' smaller flag arrays, such as n3 with its bound of 10.
                                    If CInt(line) = x Then Save1(x) = Draw_1_1 >= 0
                                    If CInt(line) = x Then Save1(x) = AllN >= 0
                                    If CInt(line) = x Then Save1(x) = Ft >= 0
                                    If CInt(line) = x Then Save1(x) = Draw22 >= 0
                                    If CInt(line) = x Then Save1(x) = ResFt >= 0
                                    If CInt(line) = x AndAlso x <= UBound(n1) Then Save1(x) = n1(x) >= 0

                                    If CInt(line) = x Then Save1(x) = zCount >= 0
                                    If CInt(line) = x Then Save1(x) = Draw33 >= 0
                                    If CInt(line) = x Then Save1(x) = Draw11 >= 0
                                    If CInt(line) = x Then Save1(x) = Draw44 >= 0

                                    If CInt(line) = x Then Save1(x) = A1 >= 0
                                    If CInt(line) = x Then Save1(x) = A2 >= 0
                                    If CInt(line) = x Then Save1(x) = A3 >= 0

                                    If CInt(line) = x AndAlso x <= UBound(n5) Then Save1(x) = n5(x) >= 0
                                    If CInt(line) = x AndAlso x <= UBound(n3) Then Save1(x) = n3(x) >= 0
                                    If CInt(line) = x AndAlso x <= UBound(n7) Then Save1(x) = n7(x) >= 0
                                    If CInt(line) = x AndAlso x <= UBound(n9) Then Save1(x) = n9(x) >= 0
                                    If CInt(line) = x AndAlso x <= UBound(n11) Then Save1(x) = n11(x) >= 0
                                    If CInt(line) = x AndAlso x <= UBound(pc_1) Then Save1(x) = pc_1(x) >= 0
                                    If x = 34 Then Save1(34) = True
                                Next
                            Next
                        Catch ex As Exception
                            ' A missing file or a line whose last three characters are not a
                            ' number lands here: the error is printed and any numbers not yet
                            ' processed are not overridden.
                            Console.WriteLine("Error: " & ex.Message)

                        End Try
                    End If

                    ' The mmPA numbers loaded at the start (filled only when chkAll was checked)
                    ' also force their checks to pass. Empty entries are skipped, and a z of 0
                    ' leaves the loop empty.
                    If System.IO.File.Exists(String.Format("{0}/Database/Previous/TestMode/Failed/Filter6.txt", My.Application.Info.DirectoryPath)) Then
                        For x = 1 To z
                            If Not mmPA(x) = "" Then
                                Save1(CInt(Val(mmPA(x)))) = True
                            End If
                        Next
                    End If

                    FilterN(6) = x

                    ' In Test_Mode, each failing check of this line is appended to
                    ' Failed\Filter6.txt as "total fields check", and one summary line "total
                    ' fields" goes to Filter6.txt. Both numbers are zero-padded to three digits
                    ' (Skip_Total 7 gives "007", check 45 gives "045"), which puts the check
                    ' number at columns 20-22, where the loaders above read it.
                    If Test_Mode Then

                        For x = 1 To 100
                            If Save1(x) = False Then
                                If x <= 9 Then
                                    yF = "00" & CStr(x)
                                End If

                                If x >= 10 AndAlso x <= 99 Then
                                    yF = "0" & CStr(x)
                                End If

                                If x >= 100 Then
                                    yF = CStr(x)
                                End If

                                If Skip_Total <= 9 Then
                                    sF = "00" & CStr(Skip_Total)
                                End If

                                If Skip_Total >= 10 AndAlso Skip_Total <= 99 Then
                                    sF = "0" & CStr(Skip_Total)
                                End If

                                If Skip_Total >= 100 Then
                                    sF = CStr(Skip_Total)
                                End If
                                Dim filePath As String = String.Format("{0}/Database/Previous/TestMode/Failed/Filter6.txt", My.Application.Info.DirectoryPath)
                                ' Create a StreamWriter to append the text to the file
                                Using sw As New StreamWriter(filePath, True)
                                    ' Write the text to the file
                                    sw.Write(sF & " " & X88(1) & " " & X88(2) & " " & X88(3) & " " & X88(4) & " " & X88(5) & " " & yF & vbCrLf)

                                    ' Close the StreamWriter
                                    sw.Close()
                                End Using

                            End If
                        Next

                        ' The summary line needs the padded total even when no check failed, so it
                        ' is formatted again outside the loop.
                        If Skip_Total <= 9 Then
                            sF = "00" & CStr(Skip_Total)
                        End If

                        If Skip_Total >= 10 AndAlso Skip_Total <= 99 Then
                            sF = "0" & CStr(Skip_Total)
                        End If

                        If Skip_Total >= 100 Then
                            sF = CStr(Skip_Total)
                        End If

                        Dim filePath1 As String = String.Format("{0}/Database/Previous/TestMode/Filter6.txt", My.Application.Info.DirectoryPath)
                        ' Create a StreamWriter to append the text to the file
                        Using sw As New StreamWriter(filePath1, True)
                            ' Write the text to the file
                            sw.Write(sF & " " & X88(1) & " " & X88(2) & " " & X88(3) & " " & X88(4) & " " & X88(5) & " " & vbCrLf)

                            ' Close the StreamWriter
                            sw.Close()
                        End Using
                    End If

                    ' SATM(6) receives this line's pass count as text when AutoSetA and chkBoxSL
                    ' are both on, and ASAF records that a value was set.
                    If AutoSetA = True AndAlso FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                        SATM(6) = CStr(Skip_Total)
                        ASAF = True
                    End If

                    ' When an auto-set option is on, the lower bound sAF6 is replaced from tables:
                    ' a first field in 1..51 is looked up in A6(1..300), and each matching y sets
                    ' sAF6 to pac6(y) (cycle option) or to asCount6 (count option, which wins when
                    ' both are on). This runs before the match test below, so it already affects
                    ' the current line.
                    If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked OrElse SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                        For x = 1 To 51
                            For y = 1 To 300
                                If Val(X88(1)) = x AndAlso x = Val(A6(y)) Then
                                    If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked Then
                                        SetAnswers.sAF6.Text = Val(pac6(y))
                                    End If
                                    If SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                                        SetAnswers.sAF6.Text = Val(asCount6)
                                    End If
                                End If

                            Next
                        Next

                    End If

                    ' Skip_Total_TM counts a fixed list of 47 checks, and the match test requires
                    ' it to reach 47. Every one of these must pass, while the other 53 checks only
                    ' count toward Skip_Total.
                    If Save1(2) = True Then Skip_Total_TM += 1
                    If Save1(3) = True Then Skip_Total_TM += 1
                    If Save1(4) = True Then Skip_Total_TM += 1
                    If Save1(6) = True Then Skip_Total_TM += 1
                    If Save1(9) = True Then Skip_Total_TM += 1

                    If Save1(10) = True Then Skip_Total_TM += 1
                    If Save1(12) = True Then Skip_Total_TM += 1
                    If Save1(13) = True Then Skip_Total_TM += 1
                    If Save1(15) = True Then Skip_Total_TM += 1
                    If Save1(16) = True Then Skip_Total_TM += 1
                    If Save1(18) = True Then Skip_Total_TM += 1

                    If Save1(21) = True Then Skip_Total_TM += 1
                    If Save1(25) = True Then Skip_Total_TM += 1
                    If Save1(28) = True Then Skip_Total_TM += 1
                    If Save1(29) = True Then Skip_Total_TM += 1
                    If Save1(30) = True Then Skip_Total_TM += 1
                    If Save1(31) = True Then Skip_Total_TM += 1
                    If Save1(32) = True Then Skip_Total_TM += 1
                    If Save1(33) = True Then Skip_Total_TM += 1
                    If Save1(34) = True Then Skip_Total_TM += 1
                    If Save1(37) = True Then Skip_Total_TM += 1
                    If Save1(45) = True Then Skip_Total_TM += 1
                    If Save1(50) = True Then Skip_Total_TM += 1
                    If Save1(51) = True Then Skip_Total_TM += 1
                    If Save1(53) = True Then Skip_Total_TM += 1
                    If Save1(55) = True Then Skip_Total_TM += 1
                    If Save1(59) = True Then Skip_Total_TM += 1
                    If Save1(62) = True Then Skip_Total_TM += 1
                    If Save1(69) = True Then Skip_Total_TM += 1
                    If Save1(71) = True Then Skip_Total_TM += 1
                    If Save1(72) = True Then Skip_Total_TM += 1
                    If Save1(74) = True Then Skip_Total_TM += 1
                    If Save1(75) = True Then Skip_Total_TM += 1
                    If Save1(76) = True Then Skip_Total_TM += 1
                    If Save1(77) = True Then Skip_Total_TM += 1
                    If Save1(80) = True Then Skip_Total_TM += 1
                    If Save1(81) = True Then Skip_Total_TM += 1
                    If Save1(82) = True Then Skip_Total_TM += 1
                    If Save1(84) = True Then Skip_Total_TM += 1
                    If Save1(88) = True Then Skip_Total_TM += 1
                    If Save1(89) = True Then Skip_Total_TM += 1
                    If Save1(90) = True Then Skip_Total_TM += 1
                    If Save1(91) = True Then Skip_Total_TM += 1
                    If Save1(94) = True Then Skip_Total_TM += 1
                    If Save1(95) = True Then Skip_Total_TM += 1
                    If Save1(97) = True Then Skip_Total_TM += 1
                    If Save1(98) = True Then Skip_Total_TM += 1

                    Console.WriteLine("Skip Total TM (Filter 6): " & CStr(Skip_Total_TM))
                    ' A line is kept when its pass count lies in the inclusive range sAF6..sAF6b
                    ' and all 47 listed checks pass. Example: with bounds 95 and 100, a line
                    ' passing 96 checks, including all 47, is kept. CInt throws if either box does
                    ' not hold a number.
                    If Skip_Total >= CInt(SetAnswers.sAF6.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF6b.Text) AndAlso Skip_Total_TM >= 47 Then

                        If Save1(x) = False Then
                            Console.Write("Skip Total TM | Filter 6: " & CStr(Skip_Total_TM))
                        End If

                        'Save result to array
                        Next_File = True
                        FrmPBFS.lblMatch.Text = "Match"
                        ' ResultsSave counts kept lines and indexes iO; the save step writes
                        ' iO(1..ResultsSave).
                        ResultsSave += 1
                        iO(ResultsSave) = (String.Format("{0} {1} {2} {3} {4} {5}", X88(1), X88(2), X88(3), X88(4), X88(5), X88(6)))
                        FrmPBFS.Ft += 1
                        FrmPBFS.lblFT.Text = FrmPBFS.Ft

                    Else
                        ' Starting from the count shown earlier, lblDT drops by one for each
                        ' rejected line; the closing block treats "0" there as nothing left to
                        ' chain.
                        Fnm += 1
                        FrmPBFS.lblMatch.Text = "No Match"
                        FrmPBFS.lblFNM.Text = Fnm
                        FrmPBFS.lblDT.Text = Val(FrmPBFS.lblDT.Text) - 1
                    End If

                    ' Per-line state is cleared here because the counters accumulate with += and
                    ' the flags are only ever set to 1. Without this reset, hits from one line
                    ' would carry into the next.
                    AllN = 0
                    Ft = 0
                    ResFt = 0
                    Draw22 = 0
                    Draw_1_1 = 0
                    zCount = 0
                    Draw33 = 0
                    Draw44 = 0
                    Draw11 = 0
                    A1 = 0
                    A2 = 0
                    A3 = 0

                    Skip_Total = 0
                    Skip_Total_TM = 0

                    n11(1) = 0
                    n7(1) = 0
                    n9(1) = 0

                    n11(1) = 0

                    For x = 1 To 60
                        ResultsFt(x) = 0
                    Next

                    For x = 1 To 41
                        n5(x) = 0
                    Next

                    ' Save1 is cleared as well, since the override steps set entries to True that
                    ' the next line must not inherit.
                    For x = 1 To 100
                        Save1(x) = False
                    Next

                    For x = 1 To 21
                        n1(x) = 0
                        pc_1(x) = 0
                    Next

                    ' The progress bar, taskbar, current fields and percentage are refreshed every
                    ' 120th line. For example, the 600th of 1,200 input lines shows 50%.
                    If i Mod 120 = 0 Then

                        'Progressbar
                        With FrmPBFS.PBarMain
                            .Maximum = FileLength
                            .Minimum = 0

                            .Value = i
                            TaskbarManager.Instance.SetProgressValue(i, .Maximum)

                            With FrmPBFS
                                .lblB1.Text = X88(1)
                                .lblB2.Text = X88(2)
                                .lblB3.Text = X88(3)
                                .lblB4.Text = X88(4)
                                .lblB5.Text = X88(5)
                                .lblB6.Text = X88(6)

                                ' Remain_Time is not updated in this method; the label shows
                                ' whatever value the shared field holds.
                                FrmPBFS.lblRemaining_Time.Text = String.Format("Remaining Time: {0}", SecsHhmmss(Remain_Time))
                                FrmPBFS.percentage.Text = String.Format("{0}%", CStr(CInt((i / FileLength) * 100)))
                                'Update Your percentage Label
                                FrmPBFS.percent6.Text = String.Format("Running {0}", FrmPBFS.percentage.Text)
                                FrmPBFS.Label5.Text = String.Format("Running Filter... ({0}) Complete", FrmPBFS.percentage.Text)

                                My.Application.DoEvents()
                            End With

                        End With

                    End If

                Loop

            End Using

            ' With nothing kept, filterFile points back at the previous pass's output,
            ' lotto_filter{FilterNumber - 1}.txt.
            If ResultsSave = 0 Then
                filterFile = String.Format("lotto_filter{0}.txt", CInt(CStr(FilterNumber - 1)))
            End If

            ' Kept lines are appended to the shared Path prefix joined with FilterFileSave. The
            ' old copy was deleted at the start unless chkBoxSL was checked. SaveACF and Test_Mode
            ' runs write nothing here.
            If SaveACF = False AndAlso Test_Mode = False AndAlso ResultsSave <> 0 Then
                FrmPBFS.lblMatch.Text = "(Please Wait...)"

                'Save the results of the filter
                Using sw As StreamWriter = New StreamWriter(String.Format("{0}{1}", Path, FilterFileSave), True)
                    For x = 1 To ResultsSave
                        ' Percentages run from 1/ResultsSave up to 100%. DoEvents runs every 100
                        ' lines to keep the form responsive without repainting on every write.
                        FrmPBFS.percent6.Text = String.Format("Saving {0}%", CStr(CInt((x / ResultsSave) * 100)))
                        FrmPBFS.Label5.Text = String.Format("Saving Results... {0}%", CStr(CInt((x / ResultsSave) * 100)))

                        With FrmPBFS.PBarMain
                            .Maximum = ResultsSave
                            .Minimum = 0

                            .Value = x
                        End With

                        sw.WriteLine(iO(x))
                        ' Each slot is cleared once written, releasing the string before the whole
                        ' array is erased below.
                        iO(x) = vbNullString
                        If x Mod 100 = 0 Then My.Application.DoEvents()
                    Next
                End Using

            End If

            FrmPBFS.lblMatch.Text = "(Please Wait...)"
            FrmPBFS.Label5.Text = "Cleaning..."
            FrmPBFS.percent6.Text = "Cleaning..."
            My.Application.DoEvents()

            ' Erase and the forced collection that follows release the per-file arrays, which
            ' together hold every input line.
            Erase input
            Erase iO

        End If

        With FrmPBFS

            .ChkFilter6.Enabled = True
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."

            .WaitC6.Visible = False
            .picCheck06.Visible = True

            .percent6.Text = "Finished"
            ' Clears the taskbar progress that the read loop set.
            TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)

            GC.Collect()
            GC.WaitForPendingFinalizers()

            ' The text of lblDT decides what follows. Anything but "0" on a normal run chains to
            ' the next filter number, SaveACF and Test_Mode always chain, and "0" ends the run or
            ' triggers the AutoRun retry.
            Dim remainingAtEnd As String = .lblDT.Text
            If Not remainingAtEnd = "0" AndAlso Not SaveACF AndAlso Not Test_Mode Then
                FilterNumber += 1
                ' The next pass starts from inside this constructor, so chained passes nest on the
                ' call stack instead of running one after another.
                .CmdStartm_Click(Nothing, EventArgs.Empty)
            End If

            If SaveACF OrElse Test_Mode Then
                FilterNumber += 1
                .CmdStartm_Click(Nothing, EventArgs.Empty)
            End If

            ' Under AutoRun, a "0" result loosens the lower bound by one and restarts this filter
            ' from the original file. For example, sAF6 of 12 becomes 11, is saved to
            ' Database\Answers\sAf6.txt, and the pass runs again. Once sAF6 reaches 0, the run
            ' ends and the default list is restored.
            If remainingAtEnd = "0" Then
                If My.Settings.AutoRun = True Then 'Coding Added On 5/3/2020
                    filterFile = SaveFilterFile
                    If CInt(SetAnswers.sAF6.Text) <> 0 Then
                        '*****
                        Dim sDecVal4 As Integer = SetAnswers.sAF6.Text
                        sDecVal4 -= 1

                        SetAnswers.sAF6.Text = sDecVal4

                        ' Save the result to a file ' Added 8/6/2019 ************************************
                        Dim File4 As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf6.txt")
                        ' The old file is deleted before writing because the writer appends;
                        ' otherwise the new value would follow the old one in the same file.
                        If File.Exists(File4) Then
                            File.Delete(File4)
                        End If

                        Dim file03 As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf6.txt")

                        ' Write to the file
                        Using sw As StreamWriter = New StreamWriter(file03, True)
                            ' Write the value to the file
                            sw.Write(sDecVal4)
                        End Using
                        '*****

                        FrmPBFS.ChkFilter6.Checked = True
                        filterFile = SaveFilterFile
                        FrmPBFS.CmdStartm_Click(Nothing, EventArgs.Empty)

                    Else
                        ' Nothing further is started, so the form's controls are re-enabled and
                        ' the default source is restored for the next manual start.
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
