' Constructing a Filter21 runs one whole filter pass inside the constructor, on the caller's
' thread. It first picks the input file: a resumed file, the previous step's lotto_filterN output,
' the chosen list itself, or a fixed test list. It then reads the file line by line and splits
' each line into six two-digit numbers. Those numbers are tested against numbered conditions built
' from the shared BothLastA, FirstLastA and SecondLastA arrays and from the line itself. A line is
' kept when the count of conditions it passes falls between the two SetAnswers bounds and a second
' count, taken over a fixed subset, reaches 181. Kept lines are appended to FilterFileSave,
' rejected ones lower the lblDT counter, and test mode logs per-line results instead. All state is
' shared with the rest of the program, and the pass ends by invoking CmdStartm_Click again, either
' to chain the next filter or, under AutoRun, to retry with a looser bound.
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Taskbar
Namespace Filters
''' <summary>
''' Holds no fields of its own. Every value the pass reads or writes lives outside the class,
''' including filterFile, FilterNumber, FileLength, Save1, Skip_Total and the BothLastA, FirstLastA
''' and SecondLastA arrays. Creating an instance is therefore what triggers a run, and its results
''' are left in that shared state and on FrmPBFS.
''' </summary>
Public Class Filter21
    ''' <summary>
    ''' The My.Application.DoEvents calls spread through this method let the form repaint its labels
    ''' and progress bar while the long loop runs. The method produces no return value; it ends by
    ''' starting the next step through the form's start command.
    ''' </summary>
    Sub New()
        ' combo is local and starts at all zeros. Each check below only ever sets an entry to 1,
        ' so an entry of 1 means that numbered condition hit for the current line. Indexes 1 to
        ' 324 are read and reset per line; the rest of the 0 to 500 range stays at 0.
        Dim combo(0 To 500) As Integer
        ' SaveFilterFile keeps the name chosen here so that the AutoRun retry at the end can
        ' restore it. By then filterFile may have been switched to a resume file or to a chained
        ' lotto_filter file.
        filterFile = GetFilterFileName(filterFile)
        SaveFilterFile = filterFile
        ' FileLength is taken from CountTotal right after DbCount runs, so those two calls must
        ' stay in this order. A missing input file yields 0, which later sends the method down the
        ' finished path.
        If IO.File.Exists(String.Format("{0}\Database\Filters\{1}",
                My.Application.Info.DirectoryPath, filterFile)) Then
            ' FileLength later sizes the line and result arrays and scales the progress
            ' percentage, so it must be at least the number of lines the reader will return.
            DbCount(filterFile)
            FileLength = CountTotal
        Else
            FileLength = 0
        End If
        ' x, y, z and i are not declared in this method, so they would otherwise keep whatever the
        ' previous filter left. i counts lines for progress, and x is reused as a loop index in
        ' many places further on, including inside the per-line checks.
        x = 0
        y = 0
        z = 0
        i = 0
        ' Resume applies only when the chosen file has content and FilterResumeClicked is set. In
        ' that case the file is moved to lotto_filter30.txt, and this run restarts the chain at
        ' FilterNumber 1, writing to lotto_filter1.txt.
        If FileLength <> 0 AndAlso FilterResumeClicked Then
            Dim FilterFilePBFS As String = String.Format("{0}\Database\Filters\lotto_filter30.txt",
                My.Application.Info.DirectoryPath)
            Dim FileSave As String = String.Format("{0}\Database\Filters\{1}",
                My.Application.Info.DirectoryPath, filterFile)
            FilterNumber = 1
            FilterFileSave = "lotto_filter1.txt"
            If IO.File.Exists(FileSave) Then
                ' The path comparison stops the file from being deleted and then renamed onto
                ' itself when the resume source already is lotto_filter30.txt. Otherwise any old
                ' lotto_filter30.txt is removed first so the rename has a free target.
                If IO.File.Exists(FilterFilePBFS) AndAlso Not String.Equals(FileSave, FilterFilePBFS, StringComparison.OrdinalIgnoreCase) Then IO.File.Delete(FilterFilePBFS)
                If Not String.Equals(FileSave, FilterFilePBFS, StringComparison.OrdinalIgnoreCase) Then Rename(FileSave, FilterFilePBFS)
                ' After the rename the count is taken again from the renamed file and shown in
                ' lblDT. lblDT is later lowered once per rejected line, so it has to start at the
                ' line count. FilterResumeClicked is cleared so that the next chained run does not
                ' resume again, and the resume combo box is emptied.
                filterFile = "lotto_filter30.txt"
                DbCount(filterFile)
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
                FilterResumeClicked = False
                FrmPBFS.CmbResume.Text = String.Empty
            Else
                ' A file that vanished between the two existence checks is treated like an empty
                ' one.
                FileLength = 0
            End If
        Else
            FileLength = 0
        End If
        ' FilterNumber is used to build the names lotto_filter{FilterNumber - 1}.txt and
        ' lotto_filter{FilterNumber}.txt, so it is held at 1 or more.
        If FilterNumber < 1 Then FilterNumber = 1
        ' Both status labels switch to loading text, and DoEvents lets them paint before the input
        ' is examined.
        FrmPBFS.Label5.Text = "Loading Database..."
        FrmPBFS.percent21.Text = "Loading Database..."
        My.Application.DoEvents()
        ' Chaining to a previous filter's output is skipped in SaveACF and test modes, which pick
        ' their own input further on. After a resume, filterFile is lotto_filter30.txt, so this
        ' branch does not apply either.
        If SaveACF = False AndAlso Test_Mode = False Then
            If filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) OrElse
                filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) OrElse
                filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) OrElse
                filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) OrElse
                filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) OrElse
                filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) Then
                ' When the chosen file is one of the listed smart lists, the input is chained from
                ' the previous filter. With FilterNumber 3, the input becomes lotto_filter2.txt
                ' and the output lotto_filter3.txt.
                If FilterNumber <> 1 Then
                    filterFile = String.Format("lotto_filter{0}.txt", CInt((FilterNumber - 1)))
                    FilterFileSave = String.Format("lotto_filter{0}.txt", CInt(FilterNumber))
                    DbCount(filterFile)
                Else
                    ' At FilterNumber 1 the chosen list itself is read unchanged and only
                    ' recounted, with the output going to lotto_filter1.txt.
                    FilterFileSave = "lotto_filter1.txt"
                    DbCount(filterFile)
                End If
                ' lblDT is reset to the new count on both branches, since the end of the method
                ' compares it with "0".
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
            End If
        End If
        With FrmPBFS
            ' With nothing to read in an ordinary manual run, the pass ends here: the form is put
            ' back into its finished state and the first tab is selected. With AutoRun, SaveACF or
            ' test mode set, execution falls through instead. With an empty file, the work block
            ' is then skipped and only the final finishing and restart logic runs.
            If SaveACF = False AndAlso Test_Mode = False AndAlso My.Settings.AutoRun = False Then
                If FileLength <= 0 Then
                    Next_File = False
                    .lblFilterName.Text = "Finished..."
                    .Label5.Text = "Finished..."
                    .lblMatch.Text = "..."
                    .WaitC21.Visible = False
                    .picCheck21.Visible = True
                    .EnableControlsFR()
                    ' filterFile is reset to Smart_List.txt so the next run started from the form
                    ' begins from the default list rather than from a chained lotto_filter file.
                    filterFile = "Smart_List.txt"
                    .tabPBFS.SelectedIndex = 0
                    Exit Sub
                End If
            End If
        End With
        ' The main work runs whenever there is input, or when SaveACF or test mode force it. In
        ' those two modes FileLength is recounted further on, because the earlier branches may
        ' have left it at 0.
        If FileLength <> 0 OrElse SaveACF OrElse Test_Mode Then
            With FrmPBFS
                .picCheck21.Visible = False
                .WaitC21.Visible = True
                ' Outside test mode, any existing file named by FilterFileSave under
                ' Database/Filters is removed before the run starts, since the results for
                ' FilterFileSave are later written in append mode.
                FileDel = String.Format("{0}/Database/Filters/{1}",
                    My.Application.Info.DirectoryPath, FilterFileSave)
                If Test_Mode = False Then
                    If IO.File.Exists(FileDel) Then IO.File.Delete(FileDel)
                End If
                ' The two Test_Keep files under Database/Previous are removed on every run,
                ' whatever the mode.
                FileDel = String.Format("{0}/Database/Previous/{1}",
                    My.Application.Info.DirectoryPath, "Test_Keep.txt")
                If IO.File.Exists(FileDel) Then IO.File.Delete(FileDel)
                FileDel = String.Format("{0}/Database/Previous/{1}",
                    My.Application.Info.DirectoryPath, "Test_Keep_Powerball.txt")
                If IO.File.Exists(FileDel) Then IO.File.Delete(FileDel)
                ' In test mode the per-line logs are started fresh. Both Filter21.txt logs are
                ' appended to for every line, so deleting them here stops one run's records from
                ' piling onto the last. Deleting Failed/Filter21.txt also empties the list that
                ' the skip-failed-answers option reads back during this run.
                If Test_Mode Then
                    FileDel = String.Format("{0}/Database/Previous/TestMode/Failed/Filter21.txt",
                        My.Application.Info.DirectoryPath)
                    If IO.File.Exists(FileDel) Then IO.File.Delete(FileDel)
                    FileDel = String.Format("{0}/Database/Previous/TestMode/Filter21.txt",
                        My.Application.Info.DirectoryPath)
                    If IO.File.Exists(FileDel) Then IO.File.Delete(FileDel)
                    FileDel = String.Format("{0}/Database/Previous/TestMode/Diff_Between_Skip_Failed.txt",
                        My.Application.Info.DirectoryPath)
                    If IO.File.Exists(FileDel) Then IO.File.Delete(FileDel)
                End If
                ' The Filter21_Dynamic failure log is removed on every run, not just in test mode.
                FileDel = String.Format("{0}/Database/Previous/TestMode/Failed/Filter21_Dynamic.txt",
                    My.Application.Info.DirectoryPath)
                If IO.File.Exists(FileDel) Then IO.File.Delete(FileDel)
                .lblFilterName.Text = "(Difference Between)"
                .Label5.Text = "Calculating Previous Values..."
                .Label7.Text = "Calculating Combinations:"
                My.Application.DoEvents()
                .lblFilterName.Text = "(Difference Between)"
                .Label5.Text = "Running Filter..."
                .Label7.Text = "Calculating Combinations:"
                .percent21.Text = "Calculating..."
                ._cFmFt = 0
                ._cFmSfn = 0
                My.Application.DoEvents()
                i = 0
                ' Test mode always reads Smart_List--(Test).txt, whatever file was chosen earlier.
                ' lblDT is set to that file's count and Start_Total is cleared.
                If Test_Mode = True Then
                    filterFile = "Smart_List--(Test).txt"
                    DbCount(filterFile)
                    FileLength = CountTotal
                    .lblDT.Text = FileLength
                    Start_Total = 0
                End If
                ' The recount in SaveACF and test modes covers the case where FileLength was
                ' forced to 0 earlier, even though the work block still runs.
                If SaveACF OrElse Test_Mode Then DbCount(filterFile) : FileLength = CountTotal
                ' BothLastADynamic is cleared before the loop and again in the finishing block, so
                ' this pass always leaves it False.
                BothLastADynamic = False
                ' Both arrays are sized FileLength + 1 and used from index 1. lines(i) holds the
                ' i-th line read and results(n) the n-th kept line, so the file must not yield
                ' more lines than FileLength counted. Only results is read back later, when
                ' saving.
                Dim lines(0 To (FileLength)) As String, results(0 To (FileLength)) As String
                Using filterDatabase As New StreamReader(
                        String.Format("{0}/Database/Filters/{1}",
                        My.Application.Info.DirectoryPath, filterFile))
                    i = 0
                    ' Peek returns -1 once no characters remain, so each pass of this loop handles
                    ' exactly one line until the file is exhausted.
                    While filterDatabase.Peek >= 0
                        ' In test mode, before each line, two counters are advanced and the Last15
                        ' and Last15SecondPass routines run on fresh instances. Nothing from those
                        ' instances is kept here, so any effect they have reaches this loop only
                        ' through shared state.
                        If Test_Mode Then
                            TestModeiCount += 1
                            TestModeiCount_T += 1
                            With New Last15
                                .Last15WithSingles()
                            End With
                            With New Last15SecondPass
                                .Last15WithSingles_Second_Pass()
                            End With
                        End If
                        ' i is advanced before the read, so the first line lands in lines(1) and i
                        ' ends equal to the number of lines read.
                        i += 1
                        lines(i) = filterDatabase.ReadLine
                        ' Each line is read as fixed-width text with two-character fields starting
                        ' at columns 1, 4, 7, 10, 13 and 16. A line such as "03 12 25 33 41 07"
                        ' gives balls(1) = "03" through balls(6) = "07". On short lines Mid
                        ' returns short or empty strings, and Val turns those into 0. No check
                        ' reads balls(6); it is only carried into saved results and the display.
                        Dim balls(7) As String
                        balls(6) = Mid(lines(i), 16, 2)
                        balls(5) = Mid(lines(i), 13, 2)
                        balls(4) = Mid(lines(i), 10, 2)
                        balls(3) = Mid(lines(i), 7, 2)
                        balls(2) = Mid(lines(i), 4, 2)
                        balls(1) = Mid(lines(i), 1, 2)
                        ' Each check takes a BothLastA value, adds or subtracts a fixed offset,
                        ' folds a negative result to positive with Math.Abs, and compares it with
                        ' one ball. With BothLastA(5) = "12", this check tests balls(2) against
                        ' |12 - 3| = 9, and the next tests balls(1) against |12 - 28| = 16. A hit
                        ' sets that condition's combo entry to 1, which later counts as a failure.
                        If Math.Abs(Val(BothLastA(5)) - 3) = Val(balls(2)) Then combo(4) = 1
                        If Math.Abs(Val(BothLastA(5)) - 28) = Val(balls(1)) Then combo(5) = 1
                        If Math.Abs(Val(BothLastA(5)) - 28) = Val(balls(5)) Then combo(6) = 1
                        ' A large subtraction still gives a positive target through Math.Abs: with
                        ' BothLastA(3) = 5, the -41 checks further on look for |5 - 41| = 36 in
                        ' balls(2) to balls(5).
                        If Math.Abs(Val(BothLastA(3)) + 1) = Val(balls(3)) Then combo(7) = 1
                        If Math.Abs(Val(BothLastA(6)) - 2) = Val(balls(1)) Then combo(8) = 1
                        If Math.Abs(Val(BothLastA(3)) + 1) = Val(balls(5)) Then combo(9) = 1
                        If Math.Abs(Val(BothLastA(3)) - 41) = Val(balls(2)) Then combo(10) = 1
                        If Math.Abs(Val(BothLastA(3)) - 41) = Val(balls(3)) Then combo(11) = 1
                        If Math.Abs(Val(BothLastA(3)) - 41) = Val(balls(4)) Then combo(12) = 1
                        If Math.Abs(Val(BothLastA(3)) - 41) = Val(balls(5)) Then combo(13) = 1
                        If Math.Abs(Val(BothLastA(3)) - 6) = Val(balls(2)) Then combo(14) = 1
                        If Math.Abs(Val(BothLastA(3)) - 6) = Val(balls(4)) Then combo(15) = 1
                        If Math.Abs(Val(BothLastA(3)) - 6) = Val(balls(5)) Then combo(16) = 1
                        ' The entry index, not the position of a check in the code, decides which
                        ' Save1 slot and which logged number a condition maps to. Renumbering an
                        ' entry therefore changes what Skip_Total_TM and the failed-answer list
                        ' refer to.
                        If Math.Abs(Val(BothLastA(1)) + 10) = Val(balls(2)) Then combo(17) = 1
                        If Math.Abs(Val(BothLastA(4)) - 2) = Val(balls(1)) Then combo(18) = 1
                        If Math.Abs(Val(BothLastA(4)) - 2) = Val(balls(2)) Then combo(19) = 1
                        If Math.Abs(Val(BothLastA(4)) - 2) = Val(balls(4)) Then combo(20) = 1
                        If Math.Abs(Val(BothLastA(4)) + 3) = Val(balls(1)) Then combo(21) = 1
                        If Math.Abs(Val(BothLastA(4)) + 3) = Val(balls(4)) Then combo(22) = 1
                        ' With BothLastA(4) = 30, the -23 checks look for 7, the -27 checks for 3
                        ' and the -24 checks for 6, each only in the positions listed.
                        If Math.Abs(Val(BothLastA(4)) - 23) = Val(balls(4)) Then combo(23) = 1
                        If Math.Abs(Val(BothLastA(4)) - 23) = Val(balls(5)) Then combo(24) = 1
                        If Math.Abs(Val(BothLastA(4)) - 27) = Val(balls(2)) Then combo(25) = 1
                        If Math.Abs(Val(BothLastA(4)) - 27) = Val(balls(5)) Then combo(26) = 1
                        If Math.Abs(Val(BothLastA(4)) - 24) = Val(balls(1)) Then combo(27) = 1
                        If Math.Abs(Val(BothLastA(4)) - 24) = Val(balls(4)) Then combo(28) = 1
                        If Math.Abs(Val(BothLastA(4)) - 24) = Val(balls(5)) Then combo(29) = 1
                        If Math.Abs(Val(BothLastA(4)) - 25) = Val(balls(3)) Then combo(30) = 1
                        If Math.Abs(Val(BothLastA(4)) - 25) = Val(balls(5)) Then combo(31) = 1
                        ' The +5, +7, +8, +9 and +12 offsets all target balls(2). For BothLastA(4)
                        ' = 3, this group looks for 8, 10, 11, 12 or 15 in that position, each
                        ' value with its own entry.
                        If Math.Abs(Val(BothLastA(4)) + 5) = Val(balls(2)) Then combo(32) = 1
                        If Math.Abs(Val(BothLastA(4)) + 7) = Val(balls(2)) Then combo(33) = 1
                        If Math.Abs(Val(BothLastA(4)) + 8) = Val(balls(2)) Then combo(34) = 1
                        If Math.Abs(Val(BothLastA(4)) + 9) = Val(balls(2)) Then combo(35) = 1
                        If Math.Abs(Val(BothLastA(4)) + 12) = Val(balls(2)) Then combo(36) = 1
                        If Math.Abs(Val(BothLastA(4)) - 10) = Val(balls(1)) Then combo(37) = 1
                        If Math.Abs(Val(BothLastA(4)) - 10) = Val(balls(2)) Then combo(38) = 1
                        If Math.Abs(Val(BothLastA(4)) - 10) = Val(balls(5)) Then combo(39) = 1
                        If Math.Abs(Val(BothLastA(4)) + 30) = Val(balls(1)) Then combo(40) = 1
                        If Math.Abs(Val(BothLastA(4)) + 30) = Val(balls(2)) Then combo(41) = 1
                        If Math.Abs(Val(BothLastA(4)) + 30) = Val(balls(3)) Then combo(42) = 1
                        If Math.Abs(Val(BothLastA(4)) + 25) = Val(balls(1)) Then combo(43) = 1
                        If Math.Abs(Val(BothLastA(4)) + 25) = Val(balls(2)) Then combo(44) = 1
                        If Math.Abs(Val(BothLastA(4)) + 25) = Val(balls(4)) Then combo(45) = 1
                        ' This condition adds a second requirement: |BothLastA(2) - 4| must equal
                        ' balls(1) and also differ from BothLastA(1). With BothLastA(2) = 11 and
                        ' BothLastA(1) = 7 it can never hit, because the value 7 is excluded.
                        If Math.Abs(Val(BothLastA(2)) - 4) = Val(balls(1)) AndAlso Math.Abs(Val(BothLastA(2)) - 4) <> Val(BothLastA(1)) Then combo(46) = 1
                        If Math.Abs(Val(BothLastA(2)) - 15) = Val(balls(1)) Then combo(47) = 1
                        If Math.Abs(Val(BothLastA(1)) + 7) = Val(balls(3)) Then combo(48) = 1
                        If Math.Abs(Val(BothLastA(2)) - 9) = Val(balls(4)) Then combo(49) = 1
                        If Math.Abs(Val(BothLastA(2)) + 11) = Val(balls(2)) Then combo(50) = 1
                        If Math.Abs(Val(BothLastA(2)) + 3) = Val(balls(4)) Then combo(51) = 1
                        If Math.Abs(Val(BothLastA(2)) + 2) = Val(balls(5)) Then combo(52) = 1
                        If Math.Abs(Val(BothLastA(2)) + 19) = Val(balls(1)) Then combo(53) = 1
                        ' Here the offset is itself derived: the gap between the first two
                        ' BothLastA values, for example |20 - 7| = 13, is compared with balls(2)
                        ' to balls(5) in turn, one entry per position.
                        If Math.Abs(Val(BothLastA(2)) - Val(BothLastA(1))) = Val(balls(2)) Then combo(54) = 1
                        If Math.Abs(Val(BothLastA(2)) - Val(BothLastA(1))) = Val(balls(3)) Then combo(55) = 1
                        If Math.Abs(Val(BothLastA(2)) - Val(BothLastA(1))) = Val(balls(4)) Then combo(56) = 1
                        If Math.Abs(Val(BothLastA(2)) - Val(BothLastA(1))) = Val(balls(5)) Then combo(57) = 1
                        If Math.Abs(Val(BothLastA(2)) + 2) = Val(balls(4)) Then combo(58) = 1
                        If Math.Abs(Val(BothLastA(2)) + 2) = Val(balls(5)) Then combo(59) = 1
                        If Math.Abs(Val(BothLastA(1)) + 6) = Val(balls(3)) Then combo(60) = 1
                        If Math.Abs(Val(BothLastA(1)) + 13) = Val(balls(1)) Then combo(61) = 1
                        If Math.Abs(Val(BothLastA(6)) + 6) = Val(balls(3)) Then combo(62) = 1
                        If Math.Abs(Val(BothLastA(1)) - 6) = Val(balls(2)) Then combo(63) = 1
                        If Math.Abs(Val(BothLastA(3)) - 38) = Val(balls(2)) Then combo(64) = 1
                        If Math.Abs(Val(BothLastA(1)) + 26) = Val(balls(1)) Then combo(65) = 1
                        If Math.Abs(Val(BothLastA(1)) + 26) = Val(balls(4)) Then combo(66) = 1
                        If Math.Abs(Val(BothLastA(1)) - 13) = Val(balls(1)) Then combo(67) = 1
                        If Math.Abs(Val(BothLastA(1)) - 30) = Val(balls(1)) Then combo(68) = 1
                        ' From here some checks compare the line with itself rather than with
                        ' BothLastA, so they depend only on the line being tested. Comparing a
                        ' derived value with the ball it came from hits at a single value: this
                        ' one hits only when balls(2) is 9, since |9 - 18| = 9.
                        If Math.Abs(Val(balls(2)) - 18) = Val(balls(2)) Then combo(69) = 1
                        If Math.Abs(Val(balls(2)) - 18) = Val(balls(3)) Then combo(70) = 1
                        If Math.Abs(Val(balls(2)) - 18) = Val(balls(4)) Then combo(71) = 1
                        If Math.Abs(Val(balls(2)) - 18) = Val(balls(5)) Then combo(72) = 1
                        ' The -18, -30, -28, -27 and -22 groups on BothLastA(2) each cover several
                        ' positions. For BothLastA(2) = 40 they look for 22, 10, 12, 13 and 18
                        ' respectively.
                        If Math.Abs(Val(BothLastA(2)) - 18) = Val(balls(2)) Then combo(73) = 1
                        If Math.Abs(Val(BothLastA(2)) - 18) = Val(balls(3)) Then combo(74) = 1
                        If Math.Abs(Val(BothLastA(2)) - 18) = Val(balls(4)) Then combo(75) = 1
                        If Math.Abs(Val(BothLastA(2)) - 18) = Val(balls(5)) Then combo(76) = 1
                        If Math.Abs(Val(BothLastA(2)) - 30) = Val(balls(1)) Then combo(77) = 1
                        If Math.Abs(Val(BothLastA(2)) - 30) = Val(balls(2)) Then combo(78) = 1
                        If Math.Abs(Val(BothLastA(2)) - 30) = Val(balls(3)) Then combo(79) = 1
                        If Math.Abs(Val(BothLastA(2)) - 30) = Val(balls(4)) Then combo(80) = 1
                        If Math.Abs(Val(BothLastA(2)) - 30) = Val(balls(5)) Then combo(81) = 1
                        If Math.Abs(Val(BothLastA(2)) - 28) = Val(balls(2)) Then combo(82) = 1
                        If Math.Abs(Val(BothLastA(2)) - 28) = Val(balls(3)) Then combo(83) = 1
                        If Math.Abs(Val(BothLastA(2)) - 28) = Val(balls(4)) Then combo(84) = 1
                        If Math.Abs(Val(BothLastA(2)) - 28) = Val(balls(5)) Then combo(85) = 1
                        If Math.Abs(Val(BothLastA(2)) - 27) = Val(balls(2)) Then combo(86) = 1
                        If Math.Abs(Val(BothLastA(2)) - 27) = Val(balls(3)) Then combo(87) = 1
                        If Math.Abs(Val(BothLastA(2)) - 27) = Val(balls(4)) Then combo(88) = 1
                        If Math.Abs(Val(BothLastA(2)) - 27) = Val(balls(5)) Then combo(89) = 1
                        If Math.Abs(Val(BothLastA(2)) - 22) = Val(balls(1)) Then combo(90) = 1
                        If Math.Abs(Val(BothLastA(2)) - 22) = Val(balls(3)) Then combo(91) = 1
                        If Math.Abs(Val(BothLastA(2)) - 22) = Val(balls(4)) Then combo(92) = 1
                        If Math.Abs(Val(BothLastA(2)) - 22) = Val(balls(5)) Then combo(93) = 1
                        If Math.Abs(Val(BothLastA(1)) - 27) = Val(balls(2)) Then combo(94) = 1
                        If Math.Abs(Val(BothLastA(1)) - 17) = Val(balls(2)) Then combo(95) = 1
                        If Math.Abs(Val(BothLastA(1)) - 12) = Val(balls(1)) Then combo(96) = 1
                        If Math.Abs(Val(BothLastA(1)) - 10) = Val(balls(3)) Then combo(97) = 1
                        If Math.Abs(Val(BothLastA(1)) - 10) = Val(balls(4)) Then combo(98) = 1
                        If Math.Abs(Val(BothLastA(1)) - 10) = Val(balls(5)) Then combo(99) = 1
                        If Math.Abs(Val(BothLastA(1)) + 2) = Val(balls(3)) Then combo(100) = 1
                        If Math.Abs(Val(BothLastA(1)) - 5) = Val(balls(3)) Then combo(101) = 1
                        If Math.Abs(Val(BothLastA(1)) - 5) = Val(balls(4)) Then combo(102) = 1
                        If Math.Abs(Val(BothLastA(1)) - 5) = Val(balls(5)) Then combo(103) = 1
                        If Math.Abs(Val(BothLastA(1)) - 4) = Val(balls(3)) Then combo(104) = 1
                        If Math.Abs(Val(BothLastA(1)) - 4) = Val(balls(4)) Then combo(105) = 1
                        If Math.Abs(Val(BothLastA(1)) - 4) = Val(balls(5)) Then combo(106) = 1
                        If Math.Abs(Val(BothLastA(3)) - 24) = Val(balls(2)) Then combo(107) = 1
                        If Math.Abs(Val(BothLastA(3)) - 24) = Val(balls(3)) Then combo(108) = 1
                        If Math.Abs(Val(BothLastA(3)) - 24) = Val(balls(4)) Then combo(109) = 1
                        If Math.Abs(Val(BothLastA(6)) + 3) = Val(balls(3)) Then combo(110) = 1
                        If Math.Abs(Val(BothLastA(1)) + 7) = Val(balls(3)) Then combo(111) = 1
                        If Math.Abs(Val(BothLastA(1)) + 7) = Val(balls(5)) Then combo(112) = 1
                        If Math.Abs(Val(BothLastA(6)) + 2) = Val(balls(3)) Then combo(113) = 1
                        If Math.Abs(Val(BothLastA(1)) - 7) = Val(balls(3)) Then combo(114) = 1
                        If Math.Abs(Val(BothLastA(1)) - 7) = Val(balls(4)) Then combo(115) = 1
                        If Math.Abs(Val(BothLastA(1)) - 7) = Val(balls(5)) Then combo(116) = 1
                        If Math.Abs(Val(BothLastA(1)) - 3) = Val(balls(4)) Then combo(117) = 1
                        If Math.Abs(Val(BothLastA(1)) - 3) = Val(balls(5)) Then combo(118) = 1
                        If Math.Abs(Val(BothLastA(2)) - 21) = Val(balls(2)) Then combo(119) = 1
                        If Math.Abs(Val(BothLastA(2)) - 21) = Val(balls(4)) Then combo(120) = 1
                        If Math.Abs(Val(BothLastA(2)) - 21) = Val(balls(5)) Then combo(121) = 1
                        If Math.Abs(Val(BothLastA(1)) + 3) = Val(balls(4)) Then combo(122) = 1
                        If Math.Abs(Val(BothLastA(1)) + 3) = Val(balls(5)) Then combo(123) = 1
                        If Math.Abs(Val(BothLastA(2)) - 14) = Val(balls(2)) Then combo(124) = 1
                        If Math.Abs(Val(BothLastA(2)) - 14) = Val(balls(3)) Then combo(125) = 1
                        If Math.Abs(Val(BothLastA(2)) - 14) = Val(balls(4)) Then combo(126) = 1
                        If Math.Abs(Val(BothLastA(2)) - 14) = Val(balls(5)) Then combo(127) = 1
                        If Math.Abs(Val(BothLastA(1)) + 8) = Val(balls(3)) Then combo(128) = 1
                        If Math.Abs(Val(BothLastA(1)) + 8) = Val(balls(4)) Then combo(129) = 1
                        If Math.Abs(Val(BothLastA(1)) + 8) = Val(balls(5)) Then combo(130) = 1
                        If Math.Abs(Val(BothLastA(1)) + 31) = Val(balls(1)) Then combo(131) = 1
                        If Math.Abs(Val(BothLastA(1)) + 31) = Val(balls(5)) Then combo(132) = 1
                        If Math.Abs(Val(BothLastA(1)) - 1) = Val(balls(2)) Then combo(133) = 1
                        If Math.Abs(Val(BothLastA(1)) - 1) = Val(balls(3)) Then combo(134) = 1
                        If Math.Abs(Val(BothLastA(1)) - 1) = Val(balls(4)) Then combo(135) = 1
                        If Math.Abs(Val(BothLastA(1)) - 1) = Val(balls(5)) Then combo(136) = 1
                        ' |BothLastA(4) - BothLastA(3)| is compared with balls(3) to balls(5);
                        ' with values 30 and 18, the target is 12.
                        If Math.Abs(Val(BothLastA(4)) - Val(BothLastA(3))) = Val(balls(3)) Then combo(137) = 1
                        If Math.Abs(Val(BothLastA(4)) - Val(BothLastA(3))) = Val(balls(4)) Then combo(138) = 1
                        If Math.Abs(Val(BothLastA(4)) - Val(BothLastA(3))) = Val(balls(5)) Then combo(139) = 1
                        If Math.Abs(Val(BothLastA(1)) + 1) = Val(balls(1)) Then combo(141) = 1
                        If Math.Abs(Val(BothLastA(1)) + 4) = Val(balls(1)) Then combo(142) = 1
                        If Math.Abs(Val(BothLastA(1)) + 21) = Val(balls(2)) Then combo(143) = 1
                        If Math.Abs(Val(BothLastA(2)) - 2) = Val(balls(2)) Then combo(144) = 1
                        If Math.Abs(Val(BothLastA(2)) - 2) = Val(balls(3)) Then combo(145) = 1
                        If Math.Abs(Val(BothLastA(2)) - 2) = Val(balls(4)) Then combo(146) = 1
                        If Math.Abs(Val(BothLastA(2)) - 2) = Val(balls(5)) Then combo(147) = 1
                        If Math.Abs(Val(BothLastA(1)) + 5) = Val(balls(1)) Then combo(148) = 1
                        If Math.Abs(Val(BothLastA(2)) + 4) = Val(balls(5)) Then combo(149) = 1
                        If Math.Abs(Val(BothLastA(4)) - 27) = Val(balls(4)) Then combo(150) = 1
                        If Math.Abs(Val(BothLastA(4)) - 27) = Val(balls(5)) Then combo(151) = 1
                        If Math.Abs(Val(BothLastA(5)) - 4) = Val(balls(1)) Then combo(152) = 1
                        ' Small shifts of BothLastA(3), BothLastA(4) and BothLastA(8) are compared
                        ' here with balls(3) to balls(5), each shift and position with its own
                        ' entry.
                        If Math.Abs(Val(BothLastA(5)) - 4) = Val(balls(2)) Then combo(153) = 1
                        If Math.Abs(Val(BothLastA(5)) - 4) = Val(balls(3)) Then combo(154) = 1
                        If Math.Abs(Val(BothLastA(5)) - 20) = Val(balls(1)) Then combo(155) = 1
                        If Math.Abs(Val(BothLastA(5)) - 20) = Val(balls(3)) Then combo(156) = 1
                        If Math.Abs(Val(BothLastA(5)) - 20) = Val(balls(5)) Then combo(157) = 1
                        If Math.Abs(Val(BothLastA(5)) - 40) = Val(balls(4)) Then combo(158) = 1
                        If Math.Abs(Val(BothLastA(5)) - 40) = Val(balls(5)) Then combo(159) = 1
                        If Math.Abs(Val(BothLastA(3)) + 7) = Val(balls(3)) Then combo(160) = 1
                        ' |balls(2) - 24| compared with balls(1) hits when balls(2) is balls(1) +
                        ' 24 or 24 - balls(1). For example, balls(1) = 5 with balls(2) = 29 hits.
                        If Math.Abs(Val(balls(2)) - 24) = Val(balls(1)) Then combo(161) = 1
                        If Math.Abs(Val(BothLastA(2)) - 6) = Val(balls(2)) Then combo(162) = 1
                        If Math.Abs(Val(BothLastA(1)) + 12) = Val(balls(1)) Then combo(163) = 1
                        If Math.Abs(Val(BothLastA(3)) + 14) = Val(balls(3)) Then combo(164) = 1
                        If Math.Abs(Val(BothLastA(2)) - 12) = Val(balls(3)) Then combo(165) = 1
                        If Math.Abs(Val(BothLastA(2)) - 12) = Val(balls(4)) Then combo(166) = 1
                        If Math.Abs(Val(BothLastA(2)) - 12) = Val(balls(5)) Then combo(167) = 1
                        ' Within these groups, |balls(4) - 38| = balls(4) holds only when balls(4)
                        ' is 19, and |balls(3) - 42| = balls(3) only when balls(3) is 21. The
                        ' other positions are compared against the same derived value.
                        If Math.Abs(Val(balls(4)) - 38) = Val(balls(2)) Then combo(168) = 1
                        If Math.Abs(Val(balls(4)) - 38) = Val(balls(3)) Then combo(169) = 1
                        If Math.Abs(Val(balls(4)) - 38) = Val(balls(4)) Then combo(170) = 1
                        If Math.Abs(Val(balls(4)) - 38) = Val(balls(5)) Then combo(171) = 1
                        If Math.Abs(Val(balls(3)) - 42) = Val(balls(1)) Then combo(172) = 1
                        If Math.Abs(Val(balls(3)) - 42) = Val(balls(2)) Then combo(173) = 1
                        If Math.Abs(Val(balls(3)) - 42) = Val(balls(3)) Then combo(174) = 1
                        If Math.Abs(Val(balls(3)) - 42) = Val(balls(4)) Then combo(175) = 1
                        If Math.Abs(Val(balls(3)) - 42) = Val(balls(5)) Then combo(176) = 1
                        If Math.Abs(Val(balls(2)) - 17) = Val(balls(1)) Then combo(177) = 1
                        If Math.Abs(Val(balls(2)) - 17) = Val(balls(2)) Then combo(178) = 1
                        If Math.Abs(Val(balls(2)) - 17) = Val(balls(3)) Then combo(179) = 1
                        If Math.Abs(Val(balls(2)) - 17) = Val(balls(4)) Then combo(180) = 1
                        If Math.Abs(Val(balls(2)) - 17) = Val(balls(5)) Then combo(181) = 1
                        ' The direction flips here: the candidate ball is offset and compared with
                        ' a BothLastA value. So balls(1) = 10 hits when BothLastA(4) or
                        ' BothLastA(5) is 11.
                        If Math.Abs(Val(balls(1)) + 1) = Val(BothLastA(4)) Then combo(182) = 1
                        If Math.Abs(Val(balls(1)) + 1) = Val(BothLastA(5)) Then combo(183) = 1
                        If Math.Abs(Val(balls(2)) + 1) = Val(BothLastA(1)) Then combo(184) = 1
                        If Math.Abs(Val(BothLastA(1)) + 2) = Val(balls(1)) Then combo(185) = 1
                        If Math.Abs(Val(BothLastA(1)) - 9) = Val(balls(1)) Then combo(186) = 1
                        ' With the ball on the left, |balls(1) - 9| = BothLastA(1) hits both when
                        ' balls(1) = BothLastA(1) + 9 and when balls(1) = 9 - BothLastA(1).
                        ' BothLastA(1) = 4 therefore matches a balls(1) of 13 or of 5.
                        If Math.Abs(Val(balls(1)) - 9) = Val(BothLastA(1)) Then combo(187) = 1
                        If Math.Abs(Val(BothLastA(1)) - 8) = Val(balls(1)) Then combo(188) = 1
                        If Math.Abs(Val(balls(1)) - 8) = Val(BothLastA(1)) Then combo(189) = 1
                        If Math.Abs(Val(BothLastA(2)) - 8) = Val(balls(2)) Then combo(190) = 1
                        If Math.Abs(Val(balls(2)) - 8) = Val(BothLastA(2)) Then combo(191) = 1
                        If Math.Abs(Val(BothLastA(2)) - 10) = Val(balls(2)) Then combo(192) = 1
                        If Math.Abs(Val(balls(2)) - 10) = Val(BothLastA(2)) Then combo(193) = 1
                        If Math.Abs(Val(BothLastA(1)) + 6) = Val(balls(1)) Then combo(194) = 1
                        ' This check compares directly, with no offset and no Math.Abs.
                        If Val(BothLastA(6)) = Val(balls(1)) Then combo(195) = 1
                        If Math.Abs(Val(BothLastA(6)) + 1) = Val(balls(1)) Then combo(196) = 1
                        If Math.Abs(Val(BothLastA(6)) + 2) = Val(balls(1)) Then combo(197) = 1
                        ' Some formulas are tested under more than one entry number, such as
                        ' BothLastA(1) - 13 against balls(1). Each copy sets its own entry, so a
                        ' single hit fails several entries at once and lowers Skip_Total by that
                        ' many.
                        If Math.Abs(Val(BothLastA(1)) - 13) = Val(balls(1)) Then combo(198) = 1
                        If Math.Abs(Val(BothLastA(1)) - 11) = Val(balls(1)) Then combo(199) = 1
                        If Math.Abs(Val(BothLastA(1)) - 10) = Val(balls(1)) Then combo(200) = 1
                        If Math.Abs(Val(BothLastA(1)) - 9) = Val(balls(1)) Then combo(201) = 1
                        If Math.Abs(Val(BothLastA(1)) - 11) = Val(balls(1)) Then combo(202) = 1
                        If Math.Abs(Val(BothLastA(1)) - 6) = Val(balls(1)) Then combo(203) = 1
                        If Math.Abs(Val(BothLastA(1)) - 9) = Val(balls(1)) Then combo(204) = 1
                        If Math.Abs(Val(BothLastA(1)) - 8) = Val(balls(1)) Then combo(205) = 1
                        If Math.Abs(Val(balls(1)) - 8) = Val(BothLastA(1)) Then combo(206) = 1
                        If Math.Abs(Val(BothLastA(2)) - 8) = Val(balls(2)) Then combo(207) = 1
                        If Math.Abs(Val(balls(2)) - 8) = Val(BothLastA(2)) Then combo(208) = 1
                        If Math.Abs(Val(BothLastA(2)) - 10) = Val(balls(2)) Then combo(209) = 1
                        If Math.Abs(Val(balls(2)) - 10) = Val(BothLastA(2)) Then combo(210) = 1
                        If Math.Abs(Val(BothLastA(3)) - 21) = Val(balls(2)) Then combo(211) = 1
                        If Math.Abs(Val(BothLastA(3)) - 19) = Val(balls(2)) Then combo(212) = 1
                        If Math.Abs(Val(BothLastA(2)) - 5) = Val(balls(1)) Then combo(213) = 1
                        If Math.Abs(Val(BothLastA(2)) + 5) = Val(balls(1)) Then combo(214) = 1
                        If Math.Abs(Val(BothLastA(2)) + 6) = Val(balls(1)) Then combo(215) = 1
                        If Math.Abs(Val(BothLastA(2)) + 11) = Val(balls(1)) Then combo(216) = 1
                        ' The value here is a sum of three entries from FirstLastA and
                        ' SecondLastA, for example 2 + 3 + 4 = 9, compared with balls(1). Math.Abs
                        ' changes nothing unless a summand is negative.
                        If Math.Abs(Val(FirstLastA(4)) + Val(SecondLastA(4)) + Val(FirstLastA(3))) = Val(balls(1)) Then combo(217) = 1
                        If Math.Abs(Val(BothLastA(1)) - 13) = Val(balls(1)) Then
                            combo(218) = 1
                        End If
                        If Math.Abs(Val(BothLastA(1)) - 11) = Val(balls(1)) Then
                            combo(219) = 1
                        End If
                        If Math.Abs(Val(BothLastA(1)) - 10) = Val(balls(1)) Then
                            combo(220) = 1
                        End If
                        If Math.Abs(Val(BothLastA(1)) - 9) = Val(balls(1)) Then
                            combo(221) = 1
                        End If
                        If Math.Abs(Val(BothLastA(1)) - 11) = Val(balls(1)) Then
                            combo(222) = 1
                        End If
                        If Math.Abs(Val(balls(1)) - 13) = Val(BothLastA(1)) Then
                            combo(223) = 1
                        End If
                        If Math.Abs(Val(balls(2)) - 14) = Val(BothLastA(2)) Then
                            combo(224) = 1
                        End If
                        If Math.Abs(Val(balls(1)) - 27) = Val(BothLastA(1)) Then
                            combo(225) = 1
                        End If
                        If Math.Abs(Val(balls(1)) - 26) = Val(BothLastA(1)) Then
                            combo(226) = 1
                        End If
                        If Math.Abs(Val(balls(1)) - 24) = Val(BothLastA(1)) Then
                            combo(227) = 1
                        End If
                        If Math.Abs(Val(balls(1)) - 21) = Val(BothLastA(1)) Then
                            combo(228) = 1
                        End If
                        If Math.Abs(Val(balls(1)) - 20) = Val(BothLastA(1)) Then
                            combo(229) = 1
                        End If
                        If Math.Abs(Val(balls(1)) - 19) = Val(BothLastA(1)) Then
                            combo(230) = 1
                        End If
                        If Math.Abs(Val(balls(1)) - 15) = Val(BothLastA(1)) Then
                            combo(231) = 1
                        End If
                        If Math.Abs(Val(balls(1)) - 12) = Val(BothLastA(1)) Then
                            combo(232) = 1
                        End If
                        If Math.Abs(Val(balls(2)) - 12) = Val(BothLastA(2)) Then
                            combo(233) = 1
                        End If
                        If Math.Abs(Val(balls(2)) - 11) = Val(BothLastA(2)) Then
                            combo(234) = 1
                        End If
                        If Math.Abs(Val(balls(2)) - 27) = Val(BothLastA(2)) Then
                            combo(235) = 1
                        End If
                        If Math.Abs(Val(BothLastA(1)) - 8) = Val(balls(1)) Then
                            combo(236) = 1
                        End If
                        If Math.Abs(Val(BothLastA(1)) - 13) = Val(balls(1)) Then
                            combo(237) = 1
                        End If
                        If Math.Abs(Val(BothLastA(1)) - 2) = Val(balls(1)) Then
                            combo(238) = 1
                        End If
                        ' Both conditions must hold: FirstLastA(1) is 1 and balls(1) is 1.
                        If Val(FirstLastA(1)) = 1 AndAlso Val(balls(1)) = 1 Then
                            combo(239) = 1
                        End If
                        ' The two values are joined as text before conversion. SecondLastA(4) = 1
                        ' and FirstLastA(4) = 7 give "17", so CInt yields 17, and the condition is
                        ' marked if any of balls(1) to balls(5) equals it. A leading 0 disappears,
                        ' so 0 and 5 give 5.
                        For x = 1 To 5
                            If CInt(Val(SecondLastA(4)) & Val(FirstLastA(4))) = Val(balls(x)) Then
                                combo(240) = 1
                            End If
                        Next
                        If Math.Abs(Val(BothLastA(1)) + 10) = Val(balls(1)) Then
                            combo(241) = 1
                        End If
                        If Math.Abs(Val(BothLastA(1)) + 11) = Val(balls(2)) Then
                            combo(242) = 1
                        End If
                        If Math.Abs(Val(BothLastA(1)) + 12) = Val(balls(2)) Then
                            combo(243) = 1
                        End If
                        ' The same text-joining rule, with SecondLastA(4) before SecondLastA(1),
                        ' is tested against single positions, each with its own entry.
                        If CInt(Val(SecondLastA(4)) & Val(SecondLastA(1))) = Val(balls(1)) Then
                            combo(244) = 1
                        End If
                        If CInt(Val(SecondLastA(4)) & Val(SecondLastA(1))) = Val(balls(3)) Then
                            combo(245) = 1
                        End If
                        If CInt(Val(SecondLastA(4)) & Val(SecondLastA(1))) = Val(balls(4)) Then
                            combo(246) = 1
                        End If
                        If CInt(Val(SecondLastA(4)) & Val(SecondLastA(1))) = Val(balls(5)) Then
                            combo(247) = 1
                        End If
                        If CInt(Val(SecondLastA(4)) & Val(SecondLastA(3))) = Val(balls(3)) Then
                            combo(248) = 1
                        End If
                        If CInt(Val(SecondLastA(4)) & Val(SecondLastA(3))) = Val(balls(4)) Then
                            combo(249) = 1
                        End If
                        If CInt(Val(SecondLastA(4)) & Val(SecondLastA(3))) = Val(balls(5)) Then
                            combo(250) = 1
                        End If
                        ' Here FirstLastA(1) is joined in front of SecondLastA(3); for example, 2
                        ' and 6 give 26.
                        If CInt(Val(FirstLastA(1)) & Val(SecondLastA(3))) = Val(balls(2)) Then
                            combo(251) = 1
                        End If
                        If CInt(Val(FirstLastA(1)) & Val(SecondLastA(3))) = Val(balls(3)) Then
                            combo(252) = 1
                        End If
                        If CInt(Val(FirstLastA(1)) & Val(SecondLastA(3))) = Val(balls(4)) Then
                            combo(253) = 1
                        End If
                        If CInt(Val(FirstLastA(1)) & Val(SecondLastA(3))) = Val(balls(5)) Then
                            combo(254) = 1
                        End If
                        ' From here FirstLastA(1) and SecondLastA(1), either unchanged or shifted
                        ' by 1 to 3 in each direction, are compared with each of the first five
                        ' positions, one entry per value and position.
                        If Val(FirstLastA(1)) = Val(balls(1)) Then
                            combo(255) = 1
                        End If
                        If Val(FirstLastA(1)) = Val(balls(2)) Then
                            combo(256) = 1
                        End If
                        If Val(FirstLastA(1)) = Val(balls(3)) Then
                            combo(257) = 1
                        End If
                        If Val(FirstLastA(1)) = Val(balls(4)) Then
                            combo(258) = 1
                        End If
                        If Val(FirstLastA(1)) = Val(balls(5)) Then
                            combo(259) = 1
                        End If
                        ' Math.Abs lets small values match low balls: with FirstLastA(1) = 1, the
                        ' minus-one form gives |0| = 0, and the minus-two form further on gives
                        ' |-1| = 1.
                        If Math.Abs(Val(FirstLastA(1)) - 1) = Val(balls(1)) Then
                            combo(260) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) - 1) = Val(balls(2)) Then
                            combo(261) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) - 1) = Val(balls(3)) Then
                            combo(262) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) - 1) = Val(balls(4)) Then
                            combo(263) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) - 1) = Val(balls(5)) Then
                            combo(264) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) + 1) = Val(balls(1)) Then
                            combo(265) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) + 1) = Val(balls(2)) Then
                            combo(266) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) + 1) = Val(balls(3)) Then
                            combo(267) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) + 1) = Val(balls(4)) Then
                            combo(268) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) + 1) = Val(balls(5)) Then
                            combo(269) = 1
                        End If
                        If Math.Abs(Val(SecondLastA(1)) - 1) = Val(balls(1)) Then
                            combo(270) = 1
                        End If
                        If Math.Abs(Val(SecondLastA(1)) - 1) = Val(balls(2)) Then
                            combo(271) = 1
                        End If
                        If Math.Abs(Val(SecondLastA(1)) - 1) = Val(balls(3)) Then
                            combo(272) = 1
                        End If
                        If Math.Abs(Val(SecondLastA(1)) - 1) = Val(balls(4)) Then
                            combo(273) = 1
                        End If
                        If Math.Abs(Val(SecondLastA(1)) - 1) = Val(balls(5)) Then
                            combo(274) = 1
                        End If
                        If Math.Abs(Val(SecondLastA(1)) + 1) = Val(balls(1)) Then
                            combo(275) = 1
                        End If
                        If Math.Abs(Val(SecondLastA(1)) + 1) = Val(balls(2)) Then
                            combo(276) = 1
                        End If
                        If Math.Abs(Val(SecondLastA(1)) + 1) = Val(balls(3)) Then
                            combo(277) = 1
                        End If
                        If Math.Abs(Val(SecondLastA(1)) + 1) = Val(balls(4)) Then
                            combo(278) = 1
                        End If
                        If Math.Abs(Val(SecondLastA(1)) + 1) = Val(balls(5)) Then
                            combo(279) = 1
                        End If
                        If Val(SecondLastA(1)) = Val(balls(1)) Then
                            combo(280) = 1
                        End If
                        If Val(SecondLastA(1)) = Val(balls(2)) Then
                            combo(281) = 1
                        End If
                        If Val(SecondLastA(1)) = Val(balls(3)) Then
                            combo(282) = 1
                        End If
                        If Val(SecondLastA(1)) = Val(balls(4)) Then
                            combo(283) = 1
                        End If
                        If Val(SecondLastA(1)) = Val(balls(5)) Then
                            combo(284) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) + 2) = Val(balls(1)) Then
                            combo(285) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) + 2) = Val(balls(2)) Then
                            combo(286) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) + 2) = Val(balls(3)) Then
                            combo(287) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) + 2) = Val(balls(4)) Then
                            combo(288) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) + 2) = Val(balls(5)) Then
                            combo(289) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) - 2) = Val(balls(1)) Then
                            combo(290) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) - 2) = Val(balls(2)) Then
                            combo(291) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) - 2) = Val(balls(3)) Then
                            combo(292) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) - 2) = Val(balls(4)) Then
                            combo(293) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) - 2) = Val(balls(5)) Then
                            combo(294) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) + 3) = Val(balls(1)) Then
                            combo(295) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) + 3) = Val(balls(2)) Then
                            combo(296) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) + 3) = Val(balls(3)) Then
                            combo(297) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) + 3) = Val(balls(4)) Then
                            combo(298) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) + 3) = Val(balls(5)) Then
                            combo(299) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) - 3) = Val(balls(1)) Then
                            combo(300) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) - 3) = Val(balls(2)) Then
                            combo(301) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) - 3) = Val(balls(3)) Then
                            combo(302) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) - 3) = Val(balls(4)) Then
                            combo(303) = 1
                        End If
                        If Math.Abs(Val(FirstLastA(1)) - 3) = Val(balls(5)) Then
                            combo(304) = 1
                        End If
                        If Math.Abs(Val(BothLastA(3)) + 3) = Val(balls(3)) Then
                            combo(305) = 1
                        End If
                        ' BothLastA(8) is used only in this group, always against balls(3) or
                        ' balls(4).
                        If Math.Abs(Val(BothLastA(8)) - 4) = Val(balls(3)) Then
                            combo(306) = 1
                        End If
                        If Math.Abs(Val(BothLastA(8)) + 3) = Val(balls(3)) Then
                            combo(307) = 1
                        End If
                        If Math.Abs(Val(BothLastA(3)) - 5) = Val(balls(3)) Then
                            combo(308) = 1
                        End If
                        If Math.Abs(Val(BothLastA(4)) - 1) = Val(balls(3)) Then
                            combo(309) = 1
                        End If
                        If Math.Abs(Val(BothLastA(4)) - 1) = Val(balls(4)) Then
                            combo(310) = 1
                        End If
                        If Math.Abs(Val(BothLastA(4)) + 1) = Val(balls(3)) Then
                            combo(311) = 1
                        End If
                        If Math.Abs(Val(BothLastA(4)) + 1) = Val(balls(4)) Then
                            combo(312) = 1
                        End If
                        If Math.Abs(Val(BothLastA(4)) + 1) = Val(balls(5)) Then
                            combo(313) = 1
                        End If
                        If Math.Abs(Val(BothLastA(8)) - 1) = Val(balls(3)) Then
                            combo(314) = 1
                        End If
                        If Math.Abs(Val(BothLastA(8)) + 1) = Val(balls(3)) Then
                            combo(315) = 1
                        End If
                        If Math.Abs(Val(BothLastA(8)) + 2) = Val(balls(3)) Then
                            combo(316) = 1
                        End If
                        If Math.Abs(Val(BothLastA(8)) + 2) = Val(balls(4)) Then
                            combo(317) = 1
                        End If
                        If Math.Abs(Val(BothLastA(8)) + 4) = Val(balls(3)) Then
                            combo(318) = 1
                        End If
                        ' BothLastA(2) + 2 is tested against balls(1), then BothLastA(5) shifted
                        ' down by 10 or 3 is tested against the first two positions.
                        If Math.Abs(Val(BothLastA(2)) + 2) = Val(balls(1)) Then
                            combo(319) = 1
                        End If
                        If Math.Abs(Val(BothLastA(5)) - 10) = Val(balls(1)) Then
                            combo(320) = 1
                        End If
                        If Math.Abs(Val(BothLastA(5)) - 10) = Val(balls(2)) Then
                            combo(321) = 1
                        End If
                        If Math.Abs(Val(BothLastA(5)) - 3) = Val(balls(1)) Then
                            combo(322) = 1
                        End If
                        ' The last two checks are plain equality: balls(1) against BothLastA(1),
                        ' and balls(2) against BothLastA(3).
                        If Val(BothLastA(1)) = Val(balls(1)) Then
                            combo(323) = 1
                        End If
                        If Val(BothLastA(3)) = Val(balls(2)) Then
                            combo(324) = 1
                        End If

                        ' Save1(x) = combo(x) = 0 assigns the result of a comparison, so Save1(x)
                        ' becomes True when the condition did not hit. Skip_Total therefore counts
                        ' how many of the 324 entries the line passes, and each failing entry
                        ' number is written to the console.
                        For x = 1 To 324
                            Save1(x) = combo(x) = 0
                            If Save1(x) = True Then Skip_Total += 1
                            If Save1(x) = False Then Console.WriteLine("Fail | Filter 21: " & x)
                        Next

                        ' Skip_Total is logged per line before any forced passes are applied.
                        Console.WriteLine("Skip Total | Filter 21: " & Skip_Total)
                        FilterN(21) = x

                        ' When the skip-failed-answers option is checked, Failed/Filter21.txt is
                        ' read back for every line and each entry number in it is forced to pass.
                        ' This happens after Skip_Total is counted, so it changes the test-mode
                        ' failure log and Skip_Total_TM but not Skip_Total. In test mode that file
                        ' was emptied at the start, so only failures logged for earlier lines of
                        ' this run are seen.
                        If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then
                            Dim Test_Mode_Failed_File As String = $"{My.Application.Info.DirectoryPath}\Database\Previous\TestMode\Failed\Filter21.txt"
                            Dim Test_Mode_Diff_List As New List(Of String)
                            Try
                                ' Each log line ends with a three-digit entry number, so the last
                                ' three characters are taken: "07 03 12 25 33 41 042" yields
                                ' "042", which CInt turns into 42. Shorter lines are dropped and
                                ' Distinct removes repeats. A missing file, or a tail that is not
                                ' a number, throws into the Catch, which reports it; entries
                                ' handled before the error keep their forced pass.
                                Test_Mode_Diff_List.AddRange(
                                File.ReadAllLines(Test_Mode_Failed_File).Where(
                                    Function(line As String) line.Length >= 3).Select(
                                    Function(line As String) line.Substring(line.Length - 3)))

                                For Each Diff_Numbers As String In Test_Mode_Diff_List.Distinct().ToArray
                                    ' The inner loop scans all 324 numbers for the one read from
                                    ' the file, so a number outside 1 to 324 matches nothing and
                                    ' is ignored.
                                    For x = 1 To 324
                                        If CInt(Diff_Numbers) = x Then
                                            ' combo holds only 0 or 1, so combo(x) >= 0 is True
                                            ' and the entry is set to pass.
                                            Save1(x) = combo(x) >= 0
                                        End If
                                    Next
                                    ' Each distinct number is echoed to the console after it has
                                    ' been applied.
                                    Console.WriteLine(Diff_Numbers)
                                Next
                            Catch listex As Exception
                                Console.WriteLine($"Error: {listex.Message}")
                            End Try
                        End If
                        ' In test mode, every entry still failing is appended to
                        ' Failed/Filter21.txt as the two-digit skip total, the five balls and a
                        ' three-digit entry number. One summary line, without an entry number, is
                        ' then appended to TestMode/Filter21.txt. Each write opens its own
                        ' append-mode writer.
                        If Test_Mode Then
                            For x = 1 To 324
                                If Save1(x) = False Then
                                    ' The entry number is padded to three digits so the reader in
                                    ' the skip-failed step can always take the last three
                                    ' characters: 7 becomes "007", 42 becomes "042" and 215 stays
                                    ' "215".
                                    If x <= 9 Then yF = "00" & x
                                    If x > 9 AndAlso x <= 99 Then yF = "0" & x
                                    If x > 99 Then yF = x
                                    ' The skip total is padded to two digits for values 0 to 9, so
                                    ' 5 becomes "05". From 10 upward it is written as is, for
                                    ' example 300.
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
                                    ' sF and yF are shared variables that keep their last values
                                    ' between lines; each write sets both before it uses them.
                                    If Skip_Total > 9 Then sF = Skip_Total
                                    Dim failedLogPath As String = String.Format("{0}/Database/Previous/TestMode/Failed/Filter21.txt",
                                        My.Application.Info.DirectoryPath)
                                    Using filterDate As StreamWriter =
                                    New StreamWriter(failedLogPath, True)
                                        ' balls(6) is not written to either test-mode log.
                                        filterDate.Write(sF & " " & balls(1) & " " & balls(2) & " " & balls(3) & " " &
                                            balls(4) & " " & balls(5) & " " & yF & vbNewLine)
                                        filterDate.Close()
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
                            Dim testModeLogPath As String = String.Format("{0}/Database/Previous/TestMode/Filter21.txt",
                                My.Application.Info.DirectoryPath)
                            Using filterDate As StreamWriter =
                                New StreamWriter(testModeLogPath, True)
                                filterDate.Write(sF & " " & balls(1) & " " & balls(2) & " " & balls(3) & " " &
                                    balls(4) & " " & balls(5) & vbNewLine)
                                filterDate.Close()
                            End Using
                            ' DoEvents after each test-mode line keeps the form responsive while
                            ' the logs grow.
                            My.Application.DoEvents()
                        End If
                        ' SATM(21) receives this line's skip total when AutoSetA is set or
                        ' chkBoxSL is not checked. Because this runs for every line, the value
                        ' left after the loop is the last line's total.
                        If AutoSetA OrElse FrmPBFS.chkBoxSL.CheckState <> CheckState.Checked Then
                            SATM(21) = Skip_Total
                            ASAF = True
                        End If

                        ' With either auto-set option checked, balls(1) is looked up in A21(1) to
                        ' A21(300). For each index y whose A21 value equals balls(1), sAF21 is set
                        ' from pac21(y) under the cycle option or from asCount21 under the count
                        ' option. The count option wins when both are checked, because it is
                        ' assigned second. Only balls(1) values 1 to 51 can match.
                        If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked OrElse
                            SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                            For x = 1 To 51
                                For y = 1 To 300
                                    If Val(balls(1)) = x Then
                                        If x = Val(A21(y)) Then
                                            ' The last matching y decides the cycle value. Since
                                            ' sAF21 is read again in the range check that follows,
                                            ' this change already applies to the current line.
                                            If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked Then SetAnswers.sAF21.Text = Val(pac21(y))
                                            If SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then SetAnswers.sAF21.Text = Val(asCount21)
                                        End If
                                    End If
                                Next
                            Next
                        End If
                        ' Skip_Total_TM adds one for each listed entry that passed, over a fixed
                        ' set of entry numbers. It is compared with 181 in the keep test, so
                        ' adding or removing a listed check shifts what that threshold means.
                        If Save1(1) = True Then Skip_Total_TM += 1
                        If Save1(2) = True Then Skip_Total_TM += 1
                        If Save1(3) = True Then Skip_Total_TM += 1
                        If Save1(3) = True Then Skip_Total_TM += 1
                        If Save1(6) = True Then Skip_Total_TM += 1
                        If Save1(7) = True Then Skip_Total_TM += 1
                        If Save1(9) = True Then Skip_Total_TM += 1
                        If Save1(11) = True Then Skip_Total_TM += 1
                        If Save1(12) = True Then Skip_Total_TM += 1
                        If Save1(13) = True Then Skip_Total_TM += 1
                        If Save1(15) = True Then Skip_Total_TM += 1
                        If Save1(16) = True Then Skip_Total_TM += 1
                        If Save1(19) = True Then Skip_Total_TM += 1
                        If Save1(20) = True Then Skip_Total_TM += 1
                        If Save1(22) = True Then Skip_Total_TM += 1
                        If Save1(24) = True Then Skip_Total_TM += 1
                        If Save1(26) = True Then Skip_Total_TM += 1
                        If Save1(29) = True Then Skip_Total_TM += 1
                        If Save1(31) = True Then Skip_Total_TM += 1
                        If Save1(39) = True Then Skip_Total_TM += 1
                        If Save1(46) = True Then Skip_Total_TM += 1
                        If Save1(49) = True Then Skip_Total_TM += 1
                        If Save1(50) = True Then Skip_Total_TM += 1
                        If Save1(51) = True Then Skip_Total_TM += 1
                        If Save1(52) = True Then Skip_Total_TM += 1
                        If Save1(53) = True Then Skip_Total_TM += 1
                        If Save1(54) = True Then Skip_Total_TM += 1
                        If Save1(55) = True Then Skip_Total_TM += 1
                        If Save1(56) = True Then Skip_Total_TM += 1
                        If Save1(57) = True Then Skip_Total_TM += 1
                        If Save1(59) = True Then Skip_Total_TM += 1
                        If Save1(61) = True Then Skip_Total_TM += 1
                        If Save1(65) = True Then Skip_Total_TM += 1
                        If Save1(57) = True Then Skip_Total_TM += 1
                        If Save1(70) = True Then Skip_Total_TM += 1
                        If Save1(71) = True Then Skip_Total_TM += 1
                        If Save1(72) = True Then Skip_Total_TM += 1
                        If Save1(75) = True Then Skip_Total_TM += 1
                        If Save1(76) = True Then Skip_Total_TM += 1
                        If Save1(81) = True Then Skip_Total_TM += 1
                        If Save1(85) = True Then Skip_Total_TM += 1
                        If Save1(86) = True Then Skip_Total_TM += 1
                        If Save1(89) = True Then Skip_Total_TM += 1
                        If Save1(92) = True Then Skip_Total_TM += 1
                        If Save1(93) = True Then Skip_Total_TM += 1
                        If Save1(97) = True Then Skip_Total_TM += 1
                        If Save1(98) = True Then Skip_Total_TM += 1
                        If Save1(99) = True Then Skip_Total_TM += 1
                        If Save1(100) = True Then Skip_Total_TM += 1
                        If Save1(101) = True Then Skip_Total_TM += 1
                        If Save1(102) = True Then Skip_Total_TM += 1
                        If Save1(103) = True Then Skip_Total_TM += 1
                        If Save1(104) = True Then Skip_Total_TM += 1
                        If Save1(105) = True Then Skip_Total_TM += 1
                        If Save1(106) = True Then Skip_Total_TM += 1
                        If Save1(112) = True Then Skip_Total_TM += 1
                        If Save1(113) = True Then Skip_Total_TM += 1
                        If Save1(114) = True Then Skip_Total_TM += 1
                        If Save1(115) = True Then Skip_Total_TM += 1
                        If Save1(116) = True Then Skip_Total_TM += 1
                        If Save1(117) = True Then Skip_Total_TM += 1
                        If Save1(118) = True Then Skip_Total_TM += 1
                        If Save1(119) = True Then Skip_Total_TM += 1
                        If Save1(120) = True Then Skip_Total_TM += 1
                        If Save1(121) = True Then Skip_Total_TM += 1
                        If Save1(122) = True Then Skip_Total_TM += 1
                        If Save1(123) = True Then Skip_Total_TM += 1
                        If Save1(125) = True Then Skip_Total_TM += 1
                        If Save1(126) = True Then Skip_Total_TM += 1
                        If Save1(127) = True Then Skip_Total_TM += 1
                        If Save1(130) = True Then Skip_Total_TM += 1
                        If Save1(131) = True Then Skip_Total_TM += 1
                        If Save1(133) = True Then Skip_Total_TM += 1
                        If Save1(134) = True Then Skip_Total_TM += 1
                        If Save1(135) = True Then Skip_Total_TM += 1
                        If Save1(136) = True Then Skip_Total_TM += 1
                        If Save1(138) = True Then Skip_Total_TM += 1
                        If Save1(139) = True Then Skip_Total_TM += 1
                        If Save1(140) = True Then Skip_Total_TM += 1
                        If Save1(141) = True Then Skip_Total_TM += 1
                        If Save1(142) = True Then Skip_Total_TM += 1
                        If Save1(144) = True Then Skip_Total_TM += 1
                        If Save1(145) = True Then Skip_Total_TM += 1
                        If Save1(146) = True Then Skip_Total_TM += 1
                        If Save1(147) = True Then Skip_Total_TM += 1
                        If Save1(148) = True Then Skip_Total_TM += 1
                        If Save1(149) = True Then Skip_Total_TM += 1
                        If Save1(151) = True Then Skip_Total_TM += 1
                        If Save1(152) = True Then Skip_Total_TM += 1
                        If Save1(153) = True Then Skip_Total_TM += 1
                        If Save1(160) = True Then Skip_Total_TM += 1
                        If Save1(163) = True Then Skip_Total_TM += 1
                        If Save1(164) = True Then Skip_Total_TM += 1
                        If Save1(165) = True Then Skip_Total_TM += 1
                        If Save1(166) = True Then Skip_Total_TM += 1
                        If Save1(167) = True Then Skip_Total_TM += 1
                        If Save1(171) = True Then Skip_Total_TM += 1
                        If Save1(178) = True Then Skip_Total_TM += 1
                        If Save1(180) = True Then Skip_Total_TM += 1
                        If Save1(181) = True Then Skip_Total_TM += 1
                        If Save1(182) = True Then Skip_Total_TM += 1
                        If Save1(183) = True Then Skip_Total_TM += 1
                        If Save1(184) = True Then Skip_Total_TM += 1
                        If Save1(185) = True Then Skip_Total_TM += 1
                        If Save1(186) = True Then Skip_Total_TM += 1
                        If Save1(187) = True Then Skip_Total_TM += 1
                        If Save1(194) = True Then Skip_Total_TM += 1
                        If Save1(198) = True Then Skip_Total_TM += 1
                        If Save1(199) = True Then Skip_Total_TM += 1
                        If Save1(201) = True Then Skip_Total_TM += 1
                        If Save1(202) = True Then Skip_Total_TM += 1
                        If Save1(204) = True Then Skip_Total_TM += 1
                        If Save1(214) = True Then Skip_Total_TM += 1
                        If Save1(215) = True Then Skip_Total_TM += 1
                        If Save1(216) = True Then Skip_Total_TM += 1
                        If Save1(218) = True Then Skip_Total_TM += 1
                        If Save1(219) = True Then Skip_Total_TM += 1
                        If Save1(221) = True Then Skip_Total_TM += 1
                        If Save1(222) = True Then Skip_Total_TM += 1
                        If Save1(223) = True Then Skip_Total_TM += 1
                        If Save1(225) = True Then Skip_Total_TM += 1
                        If Save1(228) = True Then Skip_Total_TM += 1
                        If Save1(231) = True Then Skip_Total_TM += 1
                        If Save1(234) = True Then Skip_Total_TM += 1
                        If Save1(235) = True Then Skip_Total_TM += 1
                        If Save1(237) = True Then Skip_Total_TM += 1
                        If Save1(239) = True Then Skip_Total_TM += 1
                        If Save1(240) = True Then Skip_Total_TM += 1
                        If Save1(241) = True Then Skip_Total_TM += 1
                        If Save1(245) = True Then Skip_Total_TM += 1
                        If Save1(246) = True Then Skip_Total_TM += 1
                        If Save1(247) = True Then Skip_Total_TM += 1
                        If Save1(249) = True Then Skip_Total_TM += 1
                        If Save1(250) = True Then Skip_Total_TM += 1
                        If Save1(253) = True Then Skip_Total_TM += 1
                        If Save1(254) = True Then Skip_Total_TM += 1
                        If Save1(255) = True Then Skip_Total_TM += 1
                        If Save1(256) = True Then Skip_Total_TM += 1
                        If Save1(257) = True Then Skip_Total_TM += 1
                        If Save1(258) = True Then Skip_Total_TM += 1
                        If Save1(259) = True Then Skip_Total_TM += 1
                        If Save1(261) = True Then Skip_Total_TM += 1
                        If Save1(262) = True Then Skip_Total_TM += 1
                        If Save1(263) = True Then Skip_Total_TM += 1
                        If Save1(264) = True Then Skip_Total_TM += 1
                        If Save1(266) = True Then Skip_Total_TM += 1
                        If Save1(267) = True Then Skip_Total_TM += 1
                        If Save1(268) = True Then Skip_Total_TM += 1
                        If Save1(269) = True Then Skip_Total_TM += 1
                        If Save1(270) = True Then Skip_Total_TM += 1
                        If Save1(271) = True Then Skip_Total_TM += 1
                        If Save1(272) = True Then Skip_Total_TM += 1
                        If Save1(273) = True Then Skip_Total_TM += 1
                        If Save1(274) = True Then Skip_Total_TM += 1
                        If Save1(275) = True Then Skip_Total_TM += 1
                        If Save1(277) = True Then Skip_Total_TM += 1
                        If Save1(278) = True Then Skip_Total_TM += 1
                        If Save1(279) = True Then Skip_Total_TM += 1
                        If Save1(281) = True Then Skip_Total_TM += 1
                        If Save1(282) = True Then Skip_Total_TM += 1
                        If Save1(283) = True Then Skip_Total_TM += 1
                        If Save1(284) = True Then Skip_Total_TM += 1
                        If Save1(287) = True Then Skip_Total_TM += 1
                        If Save1(288) = True Then Skip_Total_TM += 1
                        If Save1(289) = True Then Skip_Total_TM += 1
                        If Save1(290) = True Then Skip_Total_TM += 1
                        If Save1(291) = True Then Skip_Total_TM += 1
                        If Save1(292) = True Then Skip_Total_TM += 1
                        If Save1(293) = True Then Skip_Total_TM += 1
                        If Save1(294) = True Then Skip_Total_TM += 1
                        If Save1(297) = True Then Skip_Total_TM += 1
                        If Save1(298) = True Then Skip_Total_TM += 1
                        If Save1(299) = True Then Skip_Total_TM += 1
                        If Save1(302) = True Then Skip_Total_TM += 1
                        If Save1(303) = True Then Skip_Total_TM += 1
                        If Save1(304) = True Then Skip_Total_TM += 1
                        If Save1(305) = True Then Skip_Total_TM += 1
                        If Save1(308) = True Then Skip_Total_TM += 1
                        If Save1(309) = True Then Skip_Total_TM += 1
                        If Save1(310) = True Then Skip_Total_TM += 1
                        If Save1(311) = True Then Skip_Total_TM += 1
                        If Save1(312) = True Then Skip_Total_TM += 1
                        If Save1(313) = True Then Skip_Total_TM += 1
                        If Save1(319) = True Then Skip_Total_TM += 1
                        If Save1(320) = True Then Skip_Total_TM += 1
                        If Save1(322) = True Then Skip_Total_TM += 1
                        If Save1(323) = True Then Skip_Total_TM += 1
                        If Save1(324) = True Then Skip_Total_TM += 1

                        Console.WriteLine("Skip Total TM (Filter 21): " & Skip_Total_TM)

                        ' A line is kept only when Skip_Total lies in the inclusive range from
                        ' sAF21 to sAF21b and Skip_Total_TM is at least 181. With bounds 290 and
                        ' 320, a line passing 300 conditions and 190 listed ones is kept. CInt
                        ' throws if either text box holds something that is not a number.
                        If Skip_Total >= CInt(SetAnswers.sAF21.Text) AndAlso
                            Skip_Total <= CInt(SetAnswers.sAF21b.Text) AndAlso
                            Skip_Total_TM >= 181 Then
                            FrmPBFS.lblMatch.Text = "Match"
                            ' ResultsSave is both the count of kept lines and the index into
                            ' results, so the first kept line lands at index 1 when the counter
                            ' enters the pass at 0. Each line is stored as its six balls separated
                            ' by single spaces.
                            ResultsSave += 1
                            results(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", balls(1), balls(2),
                                                       balls(3), balls(4), balls(5), balls(6))
                            With FrmPBFS
                                ' FrmPBFS.Ft counts kept lines and is shown in lblFT, while
                                ' lblMatch only shows the verdict for the latest line.
                                .Ft += 1
                                .lblFT.Text = .Ft
                            End With
                        Else
                            ' A rejected line raises the shared Fnm count and lowers lblDT by one.
                            ' When lblDT started at the file's line count, reaching 0 means every
                            ' line was rejected, which the end of the method uses to decide
                            ' whether to chain on or retry.
                            Fnm += 1
                            With FrmPBFS
                                .lblMatch.Text = "No Match"
                                .lblFNM.Text = Fnm
                                .lblDT.Text = (Val(.lblDT.Text) - 1)
                            End With
                        End If
                        ' Per-line state is cleared for the next line. The checks only ever set
                        ' combo entries to 1, so without this reset a hit would carry over to
                        ' every later line.
                        Skip_Total = 0
                        Skip_Total_TM = 0
                        For x = 1 To 324
                            Save1(x) = False
                            combo(x) = 0
                        Next
                        x = 0
                        ' Progress is refreshed every 150 lines to limit UI work. With i = 300 and
                        ' FileLength = 1200, the bar shows 300 of 1200 and the label shows 25%.
                        ' The taskbar progress mirrors the bar through TaskbarManager, and the
                        ' ball labels show the line just processed.
                        If i Mod 150 = 0 Then
                            With FrmPBFS.PBarMain
                                .Maximum = FileLength
                                .Minimum = 0
                                .Value = i
                                TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                            End With
                            With FrmPBFS
                                .lblB1.Text = balls(1)
                                .lblB2.Text = balls(2)
                                .lblB3.Text = balls(3)
                                .lblB4.Text = balls(4)
                                .lblB5.Text = balls(5)
                                .lblB6.Text = balls(6)
                            End With
                            ' Remain_Time is only formatted here through SecsHhmmss; it is not
                            ' computed in this method.
                            FrmPBFS.lblRemaining_Time.Text = $"Remaining Time: {SecsHhmmss(Remain_Time)}"
                            FrmPBFS.percentage.Text =
                                $"{CInt(((i / FileLength) * 100))}%"
                            FrmPBFS.percent21.Text = $"Running {FrmPBFS.percentage.Text}"
                            FrmPBFS.Label5.Text = $"Running Filter... ({FrmPBFS.percentage.Text}) Complete"

                            My.Application.DoEvents()
                        End If
                    End While
                End Using

                ' With no kept lines, filterFile points back at the previous step's file, for
                ' example lotto_filter3.txt when FilterNumber is 4, and nothing is written.
                If ResultsSave = 0 Then
                    filterFile =
                    String.Format("lotto_filter{0}.txt", CInt(FilterNumber - 1))
                End If
                ' Results are written only in an ordinary run. In SaveACF or test mode the kept
                ' lines stay in memory and are dropped with the array. The writer targets Path
                ' followed by FilterFileSave and opens it in append mode.
                If SaveACF = False AndAlso Test_Mode = False AndAlso ResultsSave <> 0 Then
                    FrmPBFS.lblMatch.Text = "(Please Wait...)"
                    Using filter As StreamWriter =
                        New StreamWriter(
                            String.Format("{0}{1}",
                                Path,
                                FilterFileSave), True)
                        ' Stored lines are written in the order they were kept. The progress bar
                        ' and labels are scaled to ResultsSave, so x = 50 of 200 shows 25%, and
                        ' the UI is pumped every 100 lines.
                        For x = 1 To ResultsSave
                            FrmPBFS.percent21.Text = $"Saving {CInt((x / ResultsSave) * 100)}%"
                            FrmPBFS.Label5.Text = $"Saving Results... {CInt((x / ResultsSave) * 100)}%"
                            With FrmPBFS.PBarMain
                                .Maximum = ResultsSave
                                .Minimum = 0
                                .Value = x
                            End With
                            filter.WriteLine(results(x))
                            ' Clearing each slot as soon as it is written lets its string be
                            ' reclaimed before the whole array is erased.
                            results(x) = Nothing
                            If x Mod 100 = 0 Then
                                My.Application.DoEvents()
                            End If
                        Next
                    End Using
                End If
                FrmPBFS.lblMatch.Text = "(Please Wait...)"
                FrmPBFS.Label5.Text = "Cleaning..."
                FrmPBFS.percent21.Text = "Cleaning..."
                My.Application.DoEvents()
                ' Erase releases the local arrays ahead of the forced collection in the finishing
                ' block; the next run allocates fresh ones.
                Erase combo
                Erase lines
                Erase results
            End With
        End If
        ' The finishing block runs on every path that reaches it, including when the work block
        ' was skipped. It resets this filter's UI, clears the taskbar progress and then decides
        ' what starts next.
        With FrmPBFS
            .ChkFilter21.Enabled = True
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .WaitC21.Visible = False
            .picCheck21.Visible = True
            .percent21.Text = "Finished"
            BothLastADynamic = False
            ' NoProgress removes the taskbar progress indicator set during the loop.
            TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)
            ' GC.Collect followed by WaitForPendingFinalizers requests that the large per-run
            ' arrays be reclaimed before the next filter starts.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            ' The decision uses the lblDT text exactly as shown, so only the string "0" counts as
            ' nothing remaining.
            Dim remainingAtEnd As String = .lblDT.Text
            ' In an ordinary run with lines remaining, FilterNumber advances and the start command
            ' is invoked again, so the next filter reads this one's output.
            If remainingAtEnd <> "0" Then
                If SaveACF = False AndAlso Test_Mode = False Then
                    FilterNumber += 1
                    ' The handler is called directly with Nothing as the sender and
                    ' EventArgs.Empty, so it must not depend on either argument.
                    .CmdStartm_Click(Nothing, EventArgs.Empty)
                End If
            End If

            ' In SaveACF or test mode the next filter always starts, whatever remains.
            If SaveACF = True OrElse Test_Mode = True Then
                FilterNumber += 1
                .CmdStartm_Click(Nothing, EventArgs.Empty)
            End If

            ' When nothing remains and AutoRun is on, a nonzero lower bound sAF21 is loosened by
            ' one, for example from 5 to 4, saved, and the same filter is rerun. Once the bound is
            ' already 0, or without AutoRun, the controls are re-enabled and filterFile returns to
            ' Smart_List.txt.
            If remainingAtEnd = "0" Then
                If My.Settings.AutoRun = True Then
                    filterFile = SaveFilterFile
                    If CInt(SetAnswers.sAF21.Text) <> 0 Then
                        Dim iiii As Integer = CInt(SetAnswers.sAF21.Text)
                        iiii -= 1
                        SetAnswers.sAF21.Text = iiii
                        ' The old answer file is deleted before writing because the writer
                        ' appends; afterwards Database/Answers/sAf21.txt holds only the new bound,
                        ' such as "4".
                        Dim answerFilePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf21.txt")
                        If File.Exists(answerFilePath) Then
                            File.Delete(answerFilePath)
                        End If
                        Dim newAnswerFilePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf21.txt")
                        Using sAfDate As StreamWriter =
                        New StreamWriter(newAnswerFilePath, True)
                            sAfDate.Write(iiii)
                        End Using
                        ' Filter 21 is checked again and filterFile is restored from
                        ' SaveFilterFile, so the restart repeats this filter on the same input
                        ' with the lower bound.
                        FrmPBFS.ChkFilter21.Checked = True
                        filterFile = SaveFilterFile
                        FrmPBFS.CmdStartm_Click(Nothing, EventArgs.Empty)
                    Else
                        ' With the bound already at 0, the retries stop here and the form controls
                        ' are handed back to the user.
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
