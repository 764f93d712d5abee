' Runs one pass of a line filter over a lotto-style combination file, and the whole job happens
' inside the Filter16 constructor. It first picks the input: a resumed file, the previous pass
' output lotto_filter{N-1}.txt, the smart list, or the test list. It then splits each line into
' six two-digit fields, scores the first five against two double-digit rules, and keeps a line
' when its pass count falls within the two answer boxes on SetAnswers. Kept lines are buffered and
' appended to the pass output file, while test mode writes report files instead. Shared state
' (filterFile, FilterNumber, FileLength, counters and form labels) carries results between passes,
' and the pass ends by calling FrmPBFS.CmdStartm_Click to advance or stop the chain.
Imports System.IO

Namespace Filters
Public Class Filter16

    ''' <summary>
    ''' Because all the work happens here, each New Filter16 runs a full pass and may start the next
    ''' pass through CmdStartm_Click before returning.
    ''' </summary>
    Sub New()

        ' Per-line counters: dspl counts which listed double-digit numbers appear, and fltdspl
        ' flags a listed leading pair; both are cleared after each line is judged.
        Dim fltdspl As Integer = 0
        Dim dspl As Integer = 0

        ' GetFilterFileName receives the current filterFile and returns the name to read;
        ' SaveFilterFile keeps that name so an AutoRun restart at the end reads the same file
        ' again.
        filterFile = GetFilterFile.GetFilterFileName(filterFile)

        SaveFilterFile = filterFile

        If System.IO.File.Exists($"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}") Then
            ' DbCount leaves the line count in CountTotal, which becomes FileLength and later
            ' sizes the buffers; a missing file gives zero.
            DbCount(filterFile)
            FileLength = CountTotal
        Else
            FileLength = 0
        End If


        x = 0
        y = 0
        z = 0
        i = 0

        ' --------------------------------

        If FileLength <> 0 AndAlso FilterResumeClicked = True Then

            'Rename to lotto_filter30.txt

            Dim FilterFileResume As String = $"{ My.Application.Info.DirectoryPath}\Database\Filters\lotto_filter30.txt"
            ' On the resume path, the chosen file is moved to lotto_filter30.txt and numbering
            ' restarts at 1, so its surviving lines go to lotto_filter1.txt.
            Dim FilterFilePath As String = $"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}"

            FilterNumber = 1

            FilterFileSave = "lotto_filter1.txt"

            If (System.IO.File.Exists(FilterFilePath)) Then
                ' Rename raises an error when the target already exists, so a leftover resume file
                ' is removed first; the path comparison stops the file from being deleted when it
                ' already is the resume file.
                If (System.IO.File.Exists(FilterFileResume)) AndAlso Not String.Equals(FilterFilePath, FilterFileResume, StringComparison.OrdinalIgnoreCase) Then
                    System.IO.File.Delete(FilterFileResume)
                End If
                If Not String.Equals(FilterFilePath, FilterFileResume, StringComparison.OrdinalIgnoreCase) Then Rename(FilterFilePath, FilterFileResume)

                ' lotto_filter30.txt is not one of the smart-list names checked below, so the
                ' chaining block leaves this input and FilterFileSave as set here.
                filterFile = $"lotto_filter30.txt"

                DbCount(filterFile)
                FileLength = CountTotal

                ' lblDT starts at the line count and is reduced for each rejected line; its final
                ' text decides the next step at the end.
                FrmPBFS.lblDT.Text = FileLength
                FilterResumeClicked = False

                FrmPBFS.CmbResume.Text = String.Empty

            Else
                FileLength = 0
            End If


        Else
            ' Without a resume, FileLength is zeroed here, and only the smart-list block, test
            ' mode or SaveACF count the input again; otherwise no lines are read.
            FileLength = 0
        End If

        ' --------------------------------

        If FilterNumber < 1 Then : FilterNumber = 1 : End If

        ' --------------------------------

        FrmPBFS.Label5.Text = "Loading Database..."
        FrmPBFS.percent16.Text = "Loading Database..."
        ' DoEvents lets the new label text repaint before the long read starts.
        My.Application.DoEvents()

        'NEW 2/4/2023 -----------
        If SaveACF = False Then
            If Test_Mode = False Then

                ' When the input is one of these smart-list files, passes are chained: pass N
                ' reads the output of pass N-1 and writes its own numbered file.
                If filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) Then

                    If FilterNumber <> 1 Then

                        ' For example, FilterNumber 3 reads lotto_filter2.txt and saves to
                        ' lotto_filter3.txt; the CInt(CStr()) round trip leaves the number
                        ' unchanged.
                        filterFile = $"lotto_filter{CInt(CStr(FilterNumber - 1))}.txt"
                        FilterFileSave = $"lotto_filter{CInt(CStr(FilterNumber))}.txt"
                        DbCount(filterFile)

                    Else

                        ' The first pass reads the smart list itself and starts the chain at
                        ' lotto_filter1.txt.
                        FilterFileSave = $"lotto_filter1.txt"
                        DbCount(filterFile)
                    End If

                    FileLength = CountTotal
                    FrmPBFS.lblDT.Text = FileLength

                End If


            End If
        End If
        'NEW 2/4/2023 -----------

        If SaveACF = False AndAlso Test_Mode = False AndAlso My.Settings.AutoRun = False AndAlso FileLength <= 0 Then

            ' A normal manual run with nothing to read resets the form to its finished state,
            ' restores the default input name and leaves without touching any file.
            Next_File = False

            FrmPBFS.lblFilterName.Text = "Finished..."
            FrmPBFS.Label5.Text = "Finished..."
            FrmPBFS.lblMatch.Text = "..."

            FrmPBFS.WaitC16.Visible = False
            FrmPBFS.picCheck16.Visible = True

            FrmPBFS.EnableControlsFR()

            filterFile = "Smart_List.txt"

            Dim FormTabCount As Integer = FrmPBFS.tabPBFS.TabPages.Count

            FrmPBFS.tabPBFS.SelectedIndex = 0

            Exit Sub

        Else

            ' FileLength <> Nothing holds for any nonzero count; SaveACF and test mode run
            ' regardless, because they count their input again further down.
            If FileLength <> Nothing OrElse SaveACF = True OrElse Test_Mode = True Then

                FrmPBFS.picCheck16.Visible = False
                FrmPBFS.WaitC16.Visible = True

                ' The pass output is deleted unless chkBoxSL is checked; when it is checked, new
                ' results are appended to what the file already holds.
                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"

                If FrmPBFS.chkBoxSL.CheckState <> CheckState.Checked AndAlso Test_Mode = False Then
                    If File.Exists(FileDel) Then : File.Delete(FileDel) : End If
                End If

                ' Both test-mode report files are opened in append mode for every line, so they
                ' are emptied at the start of each test pass.
                If Test_Mode = True Then

                    FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter16.txt"
                    If (File.Exists(FileDel)) Then
                        File.Delete(FileDel)
                    End If

                    FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter16.txt"
                    If (File.Exists(FileDel)) Then
                        File.Delete(FileDel)
                    End If

                End If

                FrmPBFS.lblFilterName.Text = "(Double Digits)"
                FrmPBFS.Label5.Text = "Running Filter..."
                FrmPBFS.Label7.Text = "Calculating Combinations:"
                FrmPBFS.percent16.Text = "Calculating..."
                FrmPBFS._cFmFt = Nothing
                FrmPBFS._cFmSfn = Nothing

                i = Nothing

                ' Test mode always reads the fixed test list, whatever file was chosen.
                If Test_Mode = True Then
                    filterFile = "Smart_List--(Test).txt"
                    DbCount(filterFile)
                    FileLength = CountTotal
                    FrmPBFS.lblDT.Text = FileLength
                    Start_Total = Nothing
                End If


                If SaveACF = True OrElse Test_Mode = True Then
                    DbCount(filterFile)
                    FileLength = CountTotal
                End If


                Dim FilterAC() As String
                ' Both arrays get upper bound FileLength and are filled from index 1, because i
                ' was reset to zero above and is incremented before each store; a 500-line file
                ' uses slots 1 to 500.
                ReDim FilterAC(FileLength)

                Dim Results() As String
                ReDim Results(FileLength)

                Using sr As New StreamReader($"{My.Application.Info.DirectoryPath}/Database/Filters/{filterFile}")

                    Do While sr.Peek() >= 0


                        If Test_Mode = True Then

                            TestModeiCount += 1
                            TestModeiCount_T += 1

                            Dim l15 As New Last15

                            l15.Last15WithSingles()

                        End If

                        i += 1

                        FilterAC(i) = sr.ReadLine()

                        Dim Ln1(7) As String

                        ' Fixed-width layout: six two-digit fields start at columns 1, 4, 7, 10,
                        ' 13 and 16, so "11 22 35 44 50 07" gives Ln1(1) = "11" through Ln1(6) =
                        ' "07"; only the first five fields are scored.
                        Ln1(6) = Mid(FilterAC(i), 16, 2)
                        Ln1(5) = Mid(FilterAC(i), 13, 2)
                        Ln1(4) = Mid(FilterAC(i), 10, 2)
                        Ln1(3) = Mid(FilterAC(i), 7, 2)
                        Ln1(2) = Mid(FilterAC(i), 4, 2)
                        Ln1(1) = Mid(FilterAC(i), 1, 2)

                        Dim FilterLine(7) As String
                        Dim FilterLine1(7) As String

                        FilterLine(1) = Mid(Ln1(1), 1, 1)
                        FilterLine(2) = Mid(Ln1(2), 1, 1)
                        FilterLine(3) = Mid(Ln1(3), 1, 1)
                        FilterLine(4) = Mid(Ln1(4), 1, 1)
                        FilterLine(5) = Mid(Ln1(5), 1, 1)
                        FilterLine(6) = Mid(Ln1(6), 1, 1)
                        FilterLine1(1) = Mid(Ln1(1), 2, 1)
                        FilterLine1(2) = Mid(Ln1(2), 2, 1)
                        FilterLine1(3) = Mid(Ln1(3), 2, 1)
                        FilterLine1(4) = Mid(Ln1(4), 2, 1)
                        FilterLine1(5) = Mid(Ln1(5), 2, 1)
                        FilterLine1(6) = Mid(Ln1(6), 2, 1)

                        'Calculate digit pairs and singles

                        Dim d11 As Integer = 11
                        Dim d22 As Integer = 22
                        Dim d44 As Integer = 44
                        Dim d55 As Integer = 55
                        Dim d66 As Integer = 66
                        ' Each Select Case matches when its constant equals any of the five
                        ' fields, and it adds at most one per constant even if a value repeats;
                        ' for 11 22 35 44 50, dspl ends at 3.
                        Select Case d11
                            Case Val(Ln1(1)), Val(Ln1(2)), Val(Ln1(3)), Val(Ln1(4)), Val(Ln1(5))
                                dspl += 1
                        End Select
                        Select Case d22
                            Case Val(Ln1(1)), Val(Ln1(2)), Val(Ln1(3)), Val(Ln1(4)), Val(Ln1(5))
                                dspl += 1
                        End Select
                        Select Case d44
                            Case Val(Ln1(1)), Val(Ln1(2)), Val(Ln1(3)), Val(Ln1(4)), Val(Ln1(5))
                                dspl += 1
                        End Select
                        Select Case d55
                            Case Val(Ln1(1)), Val(Ln1(2)), Val(Ln1(3)), Val(Ln1(4)), Val(Ln1(5))
                                dspl += 1
                        End Select
                        Select Case d66
                            Case Val(Ln1(1)), Val(Ln1(2)), Val(Ln1(3)), Val(Ln1(4)), Val(Ln1(5))
                                dspl += 1
                        End Select

                        ' fltdspl becomes 1 when 11 leads with 22 in the second or third field, or
                        ' when 22 leads with 44 in the third, fourth or fifth field; 11 22 35 44
                        ' 50 sets it.
                        If Val(Ln1(1)) = 11 AndAlso Val(Ln1(2)) = 22 Then fltdspl = 1
                        If Val(Ln1(1)) = 11 AndAlso Val(Ln1(3)) = 22 Then fltdspl = 1
                        If Val(Ln1(1)) = 22 AndAlso Val(Ln1(3)) = 44 Then fltdspl = 1
                        If Val(Ln1(1)) = 22 AndAlso Val(Ln1(4)) = 44 Then fltdspl = 1
                        If Val(Ln1(1)) = 22 AndAlso Val(Ln1(5)) = 44 Then fltdspl = 1

                        'DETERMINE
                        Save1(1) = dspl <= 3
                        ' Check 1 passes when at most three listed numbers appear, and check 2
                        ' passes when no flagged pair was found; Skip_Total counts the passes, so
                        ' the example line scores 1 and logs a failure of check 2.
                        Save1(2) = fltdspl = 0
                        For x = 1 To 2
                            If Save1(x) = True Then
                                Skip_Total += 1
                            End If
                            If Save1(x) = False Then
                                Console.WriteLine("Fail | Filter 16: " & x)
                            End If
                        Next
                        Console.WriteLine("Skip Total | Filter 16: " & Skip_Total)

                        If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then
                            ' Define the path to the file
                            Dim filePath As String = $"{My.Application.Info.DirectoryPath}\Database\Previous\TestMode\Failed\Filter16.txt"

                            ' Create a list to hold the last two characters of each line
                            Dim valuesList As New List(Of String)()

                            ' Each line in the failed-answers file ends with the two-character
                            ' check number written by test mode below, such as "02". Each distinct
                            ' value 1 or 2 read here overrides that check, and a missing or
                            ' unreadable file is caught and only logged.
                            Try
                                ' Read all lines from the file
                                Dim lines As String() = File.ReadAllLines(filePath)

                                ' Process each line to extract its last two characters
                                valuesList.AddRange(lines.Where(Function(line) line.Length >= 2).Select(Function(line) line.Substring(line.Length - 2)))

                                ' Get distinct values
                                Dim uniqueValues = valuesList.Distinct().ToArray()

                                For Each Xcy In uniqueValues
                                    x += 1 ' Increment x to count each value
                                    ' dspl and fltdspl start at zero and only increase, so these
                                    ' comparisons are always true and the check counts as passed
                                    ' in Save1; Skip_Total was already summed and does not change.
                                    If CInt(Xcy) = 1 Then Save1(1) = dspl >= 0
                                    If CInt(Xcy) = 2 Then Save1(2) = fltdspl >= 0

                                Next

                            Catch ex As Exception
                                Console.WriteLine("Error: " & ex.Message)
                            End Try
                        End If

                        ' After the For loop above, x is 3, and the failed-answer loop adds one
                        ' for each value it processes, so FilterN(16) receives 3 plus that count,
                        ' or 3 when the option is off.
                        FilterN(16) = x

                        If Test_Mode = True Then

                            For x = 1 To 2
                                If Save1(x) = False Then
                                    ' Each failed check appends a record of Skip_Total, the first
                                    ' five fields and the check number, with both numbers
                                    ' zero-padded up to 2, e.g. "01 11 22 35 44 50 02".
                                    If x = 1 Then yF = "01"
                                    If x = 2 Then yF = "02"
                                    If x > 2 Then yF = x

                                    If Skip_Total = 0 Then sF = "00"
                                    If Skip_Total = 1 Then sF = "01"
                                    If Skip_Total = 2 Then sF = "02"
                                    If Skip_Total > 2 Then sF = Skip_Total

                                    Dim savePath As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter16.txt"
                                    Using writer As StreamWriter = New StreamWriter(savePath, True)
                                        writer.Write(sF & " " & Ln1(1) & " " & Ln1(2) & " " & Ln1(3) & " " & Ln1(4) & " " & Ln1(5) & " " & yF & vbNewLine)
                                        writer.Close()
                                    End Using
                                End If
                            Next

                            ' Every test line is also appended to the general test-mode report,
                            ' with its Skip_Total prefix and no check number.
                            If Skip_Total = 0 Then sF = "00"
                            If Skip_Total = 1 Then sF = "01"
                            If Skip_Total = 2 Then sF = "02"
                            If Skip_Total > 2 Then sF = Skip_Total
                            Dim savePathx As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter16.txt"
                            Using writer As StreamWriter = New StreamWriter(savePathx, True)
                                writer.Write(sF & " " & Ln1(1) & " " & Ln1(2) & " " & Ln1(3) & " " & Ln1(4) & " " & Ln1(5) & vbNewLine)
                                writer.Close()
                            End Using

                        End If


                        ' With auto-set on and chkBoxSL checked, the line's Skip_Total is stored
                        ' in SATM(16) and ASAF is raised.
                        If AutoSetA = True AndAlso FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                            SATM(16) = Skip_Total
                            ASAF = True 'Auto Set Answers Filter #
                        End If

                        If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked OrElse SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                            For x = 1 To 51
                                For y = 1 To 300
                                    ' These loops act only when the first field lies between 1 and
                                    ' 51 and A16(y) holds the same value, so they copy pac16(y) or
                                    ' asCount16 into sAF16 before the range test below; they leave
                                    ' x at 52 and y at 301.
                                    Select Case Val(Ln1(1)) = x AndAlso x = Val(A16(y))
                                        Case True

                                            If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked Then SetAnswers.sAF16.Text = Val(pac16(y))

                                            If SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then SetAnswers.sAF16.Text = Val(asCount16) 'added 3/3/2024

                                    End Select
                                Next
                            Next
                        End If

                        ' Skip_Total_TM is 1 only when check 1 passed, so a line whose
                        ' double-digit count is too high is rejected even when Skip_Total is in
                        ' range.
                        If Save1(1) = True Then : Skip_Total_TM += 1 : End If
                        Console.WriteLine("Skip Total TM (Filter 16): " & Skip_Total_TM)

                        ' A line matches when Skip_Total lies within sAF16..sAF16b inclusive, and
                        ' both boxes must hold integer text for CInt; with bounds 1 and 2, the
                        ' example line (Skip_Total 1, check 1 passed) is kept.
                        If Skip_Total >= CInt(SetAnswers.sAF16.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF16b.Text) AndAlso Skip_Total_TM >= 1 Then
                            Next_File = True
                            FrmPBFS.lblMatch.Text = "Match"
                            ResultsSave += 1
                            ' Kept lines are rebuilt from the six parsed fields, so the stored
                            ' output is always single-space separated.
                            Results(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", Ln1(1), Ln1(2), Ln1(3), Ln1(4), Ln1(5), Ln1(6))
                            With FrmPBFS
                                .Ft += 1
                                .lblFT.Text = .Ft
                            End With
                        Else
                            Fnm += 1
                            With FrmPBFS
                                .lblMatch.Text = "No Match"
                                .lblFNM.Text = Fnm
                                ' lblDT counts down by one for each rejected line, and its final
                                ' text decides at the end whether the chain continues.
                                .lblDT.Text = Val(CInt(.lblDT.Text) - 1)
                            End With
                        End If

                        ' Per-line state is cleared so the next line is scored from zero, and the
                        ' Save1 entries go back to False.
                        dspl = Nothing : fltdspl = Nothing
                        Skip_Total = Nothing
                        Skip_Total_TM = Nothing

                        For x = 1 To 2
                            Save1(x) = False
                        Next

                        x = Nothing

                        ' Progress refreshes every 120 lines; with FileLength 1000 and i at 600,
                        ' the bar reads 600 of 1000 and the labels show 60%.
                        If i Mod 120 = 0 Then
                            Dim Perc = i
                            With FrmPBFS.PBarMain
                                .Maximum = FileLength
                                .Minimum = 0
                                .Value = Perc
                                Microsoft.WindowsAPICodePack.Taskbar.TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                            End With
                            With FrmPBFS
                                .lblB1.Text = Ln1(1)
                                .lblB2.Text = Ln1(2)
                                .lblB3.Text = Ln1(3)
                                .lblB4.Text = Ln1(4)
                                .lblB5.Text = Ln1(5)
                                .lblB6.Text = Ln1(6)
                            End With
                            FrmPBFS.lblRemaining_Time.Text = String.Format("Remaining Time: {0}", SecsHhmmss(Remain_Time))
                            Dim PercText = i
                            Dim TotalRecords = FileLength
                            FrmPBFS.percentage.Text = String.Format("{0}%", CStr(CInt(PercText / TotalRecords * 100)))
                            FrmPBFS.percent16.Text = String.Format("Running {0}", FrmPBFS.percentage.Text)
                            FrmPBFS.Label5.Text = String.Format("Running Filter... ({0}) Complete", FrmPBFS.percentage.Text)
                            My.Application.DoEvents()
                        End If

                    Loop

                End Using


                ' When nothing was kept, filterFile points back at the previous pass output,
                ' lotto_filter{N-1}.txt.
                If ResultsSave = Nothing Then

                    filterFile = $"lotto_filter{CInt(CStr(FilterNumber - 1))}.txt"

                End If

                If SaveACF = False AndAlso Test_Mode = False AndAlso ResultsSave <> Nothing Then

                    FrmPBFS.lblMatch.Text = "(Please Wait...)"

                    ' Only a normal run appends the buffered results, in order, to FilterFileSave;
                    ' ResultsSave is the number of buffered lines.
                    Using sw As New StreamWriter($"{Path}{FilterFileSave}", True)

                        Dim EndNumber As Integer = ResultsSave

                        For x = 1 To EndNumber

                            Dim PercText = x

                            FrmPBFS.percent16.Text = $"Saving {CStr(CInt(PercText / ResultsSave * 100))}%"

                            FrmPBFS.Label5.Text = $"Saving Results... {CStr(CInt(PercText / ResultsSave * 100))}%"

                            With FrmPBFS.PBarMain
                                .Maximum = ResultsSave
                                .Minimum = 0
                                .Value = x
                            End With

                            sw.WriteLine(Results(x))
                            ' Each slot is cleared once it is written, so the buffered strings are
                            ' dropped as the write proceeds.
                            Results(x) = Nothing

                            If x Mod 100 = 0 Then : My.Application.DoEvents() : End If

                        Next

                    End Using

                End If

                FrmPBFS.lblMatch.Text = "(Please Wait...)"
                FrmPBFS.Label5.Text = "Cleaning..."
                FrmPBFS.percent16.Text = "Cleaning..."

                My.Application.DoEvents()

                ' Both arrays are dropped before the GC.Collect below, so their memory can be
                ' reclaimed before the next pass starts.
                FilterAC = Nothing
                Results = Nothing

            End If
        End If

        With FrmPBFS

            .ChkFilter16.Enabled = True

            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."

            .WaitC16.Visible = False
            .picCheck16.Visible = True
            .percent16.Text = "Finished"

            Microsoft.WindowsAPICodePack.Taskbar.TaskbarManager.Instance.SetProgressState(Microsoft.WindowsAPICodePack.Taskbar.TaskbarProgressBarState.NoProgress)

            GC.Collect()
            GC.WaitForPendingFinalizers()

            ' In a normal run, a nonzero lblDT advances FilterNumber and starts another pass;
            ' SaveACF and test mode always advance.
            Dim remainingAtEnd As String = .lblDT.Text
            If remainingAtEnd <> "0" Then
                If SaveACF = False Then
                    If Test_Mode = False Then
                        FilterNumber += 1
                        .CmdStartm_Click(Nothing, EventArgs.Empty)
                    End If
                End If
            End If
            If SaveACF = True OrElse Test_Mode = True Then
                FilterNumber += 1
                .CmdStartm_Click(Nothing, EventArgs.Empty)
            End If

            If remainingAtEnd = "0" Then

                ' When nothing remains and AutoRun is on, the lower answer bound sAF16 drops by
                ' one, is saved to Answers\sAf16.txt, and the run restarts from the original
                ' input; once sAF16 is zero, the chain stops and the controls are re-enabled.
                If My.Settings.AutoRun = True Then

                    filterFile = SaveFilterFile

                    If CInt(SetAnswers.sAF16.Text) <> 0 Then
                        Dim sAty As Integer = SetAnswers.sAF16.Text
                        sAty -= 1
                        SetAnswers.sAF16.Text = sAty

                        Dim filePath2 As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf16.txt")

                        ' The file is deleted first because the writer opens it in append mode, so
                        ' afterwards it holds only the new value.
                        If File.Exists(filePath2) Then : File.Delete(filePath2) : End If

                        filePath2 = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf16.txt")

                        Using writer As StreamWriter = New StreamWriter(filePath2, True)
                            writer.Write(sAty)
                        End Using

                        FrmPBFS.ChkFilter16.Checked = True

                        filterFile = SaveFilterFile
                        .CmdStartm_Click(Nothing, EventArgs.Empty)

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
