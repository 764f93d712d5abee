' Runs one filter pass over a list of six-number lines. For each record it counts how many of the
' first five numbers fall in each of two fixed sets, turns the two limits into a score of 0 to 2
' held in Skip_Total, and keeps the record when that score lies between the bounds in
' SetAnswers.sAF27 and sAF27b. Kept records are appended to lotto_filterN.txt, and the next pass
' reads that file as its input. All the work happens in the constructor, which shares state with
' the rest of the program through variables declared outside this class, such as filterFile,
' FilterNumber, FileLength, Skip_Total and ResultsSave, and reports progress on FrmPBFS. In test
' mode it scores Smart_List--(Test).txt instead and appends score logs under
' Database/Previous/TestMode. When the pass ends it calls FrmPBFS.CmdStartm_Click to start another
' pass, or, with AutoRun on, lowers the sAF27 bound by one and starts over until that bound
' reaches zero.
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Taskbar

Namespace Filters
Public Class Filter27
    Public Sub New()

        filterFile = GetFilterFileName(filterFile)
        ' The starting file name is kept so the AutoRun restart at the end can return to the
        ' original list after the chained lotto_filterN files have been used.
        SaveFilterFile = filterFile
        If File.Exists(String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, filterFile)) Then
            ' FileLength is read from CountTotal after each DbCount call, so every DbCount here is
            ' followed by that read before the count is used.
            DbCount(filterFile)
            FileLength = CInt(CountTotal)
        Else
            FileLength = 0
        End If

        ' x, y, z and i are shared variables rather than locals, so they are cleared before i is
        ' reused as the 1-based record index for this pass.
        x = Nothing
        y = Nothing
        z = Nothing
        i = Nothing
        ' For an Integer, comparing with Nothing is comparing with 0, so this branch needs a
        ' non-empty file and a pending resume.
        If FileLength <> Nothing AndAlso FilterResumeClicked = True Then
            Dim filterFile30 As String = String.Format("{0}\Database\Filters\lotto_filter30.txt", My.Application.Info.DirectoryPath)
            Dim lottoFilterFile As String = String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, filterFile)
            ' A resume restarts the chain: the current file is renamed to lotto_filter30.txt and
            ' becomes the input, and output goes back to lotto_filter1.txt.
            FilterNumber = 1
            FilterFileSave = "lotto_filter1.txt"
            If File.Exists(lottoFilterFile) Then
                ' Any older lotto_filter30.txt is deleted first so the rename has a free target;
                ' when the file already has that name, both the delete and the rename are skipped.
                If File.Exists(filterFile30) AndAlso Not String.Equals(lottoFilterFile, filterFile30, StringComparison.OrdinalIgnoreCase) Then
                    File.Delete(filterFile30)
                End If
                If Not String.Equals(lottoFilterFile, filterFile30, StringComparison.OrdinalIgnoreCase) Then Rename(lottoFilterFile, filterFile30)
                filterFile = "lotto_filter30.txt"
                DbCount(filterFile)
                FileLength = CInt(CountTotal)
                FrmPBFS.lblDT.Text = FileLength
                FilterResumeClicked = False
                FrmPBFS.CmbResume.Text = String.Empty
            Else
                FileLength = 0
            End If
        Else
            FileLength = 0
        End If

        ' This keeps FilterNumber - 1 from going below 0 when the chained input name is built
        ' below.
        If FilterNumber < 1 Then FilterNumber = 1

        FrmPBFS.Label5.Text = "Loading Database..."
        FrmPBFS.percent27.Text = "Loading Database..."
        ' DoEvents lets the form repaint the loading labels before the long read starts.
        My.Application.DoEvents()

        '_____________________________________________________________________
        If SaveACF = False Then ' Select the file to run.
            If Test_Mode = False Then
                If filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) _
                OrElse filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) _
                OrElse filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) _
                OrElse filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) _
                OrElse filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) _
                OrElse filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) _
                Then
                    ' Passes are chained by number. With FilterNumber = 3, the input is
                    ' lotto_filter2.txt and the output is lotto_filter3.txt. Pass 1 reads the base
                    ' list itself and writes lotto_filter1.txt.
                    If FilterNumber <> 1 Then
                        filterFile = "lotto_filter" & CInt(CStr(FilterNumber - 1)) & ".txt"
                        FilterFileSave = "lotto_filter" & CInt(CStr(FilterNumber)) & ".txt"
                        DbCount(filterFile)
                    Else
                        FilterFileSave = "lotto_filter1.txt"
                        DbCount(filterFile)
                    End If
                    FileLength = CInt(CountTotal)
                    FrmPBFS.lblDT.Text = FileLength
                End If
            End If
        End If
        '_____________________________________________________________________
        If SaveACF = False Then
            If Test_Mode = False Then
                If My.Settings.AutoRun = False Then
                    ' When there is nothing to read and AutoRun is off, the form is reset to its
                    ' finished state, filterFile goes back to the base list, and the constructor
                    ' returns before any file is touched.
                    If FileLength <= 0 Then
                        Next_File = CBool(0)
                        FrmPBFS.lblFilterName.Text = "Finished..."
                        FrmPBFS.Label5.Text = "Finished..."
                        FrmPBFS.lblMatch.Text = "..."
                        FrmPBFS.WaitC27.Visible = False
                        FrmPBFS.picCheck27.Visible = True
                        FrmPBFS.EnableControlsFR()
                        filterFile = "Smart_List.txt"
                        Dim tabCount As Integer = FrmPBFS.tabPBFS.TabPages.Count
                        FrmPBFS.tabPBFS.SelectedIndex = 0
                        Exit Sub
                    End If
                End If
            End If
            '_____________________________________________________________________
        End If
        ' The filter body runs when there are records, or always in save or test mode, because
        ' those modes recount their own file below.
        If FileLength <> Nothing OrElse SaveACF = True OrElse Test_Mode = True Then
            FrmPBFS.picCheck27.Visible = False
            FrmPBFS.WaitC27.Visible = True

            FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"
            ' Output is appended later, so an existing output file is deleted first unless
            ' chkBoxSL is checked; otherwise results from an earlier run would stay mixed in.
            If Not FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                If Test_Mode = False Then
                    If File.Exists(FileDel) Then File.Delete(FileDel)
                End If
            End If

            ' Both test logs are appended once per record, so they are cleared here to hold only
            ' this run.
            If Test_Mode = True Then
                FileDel = String.Format("{0}/Database/Previous/TestMode/Filter27.txt", My.Application.Info.DirectoryPath)
                If File.Exists(FileDel) Then
                    File.Delete(FileDel)
                End If
                FileDel = String.Format("{0}/Database/Previous/TestMode/Failed/Filter27.txt", My.Application.Info.DirectoryPath)
                If File.Exists(FileDel) Then
                    File.Delete(FileDel)
                End If
            End If

            FrmPBFS.lblFilterName.Text = "(Least Common Numbers Filter)"
            FrmPBFS.Label5.Text = "Running Filter..."
            FrmPBFS.Label7.Text = "Calculating Combinations:"
            FrmPBFS.percent27.Text = "Calculating..."

            FrmPBFS._cFmFt = Nothing
            FrmPBFS._cFmSfn = Nothing

            Dim primeNumbers As Integer = 0
            Dim nonPrimeNumbers As Integer = 0

            My.Application.DoEvents()
            i = Nothing
            '_____________________________________________________________________
            If Test_Mode = True Then
                ' Test mode always scores the fixed test list, whatever file the chain would
                ' otherwise use.
                filterFile = "Smart_List--(Test).txt"
                DbCount(filterFile)
                FileLength = CInt(CountTotal)
                FrmPBFS.lblDT.Text = FileLength
                Start_Total = CInt(0)
            End If
            '_____________________________________________________________________
            If SaveACF = True OrElse Test_Mode = True Then ' Checking the amount of records for progress bar
                ' The count is taken again because filterFile may have changed above, and it sizes
                ' the arrays and the progress bar.
                DbCount(filterFile)
                FileLength = CInt(CountTotal)
            End If
            ' The arrays run from 0 to FileLength, and records are stored from index 1, so they
            ' hold FileLength lines.
            Dim items(FileLength) As String
            Dim itemSave(FileLength) As String
            Using reader As StreamReader = New StreamReader(String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, filterFile))
                ' Each line is one record. In test mode, Last15.Last15WithSingles runs before each
                ' record is read, and TestModeiCount counts those records.
                Do While reader.Peek >= 0
                    '_____________________________________________________________________
                    If Test_Mode = True Then ' Running each record in Smart_List--(Test).
                        TestModeiCount += 1
                        Dim last15Run As New Last15()
                        last15Run.Last15WithSingles()
                    End If
                    i += 1
                    items(i) = reader.ReadLine
                    Dim bit(7) As String
                    ' The fields are fixed-width: two characters start at positions 1, 4, 7, 10,
                    ' 13 and 16, each followed by a one-character separator.
                    bit(6) = Mid$(items(i), 16, 2) 'Reads a database, and places all 6 numbers in variables of each number
                    bit(5) = Mid$(items(i), 13, 2) 'EX         =    23-14-22-07-24-03
                    bit(4) = Mid$(items(i), 10, 2) 'Numbers = bit(6)-bit(5)-bit(4)-bit(3)-bit(2)-bit(1)
                    bit(3) = Mid$(items(i), 7, 2)
                    bit(2) = Mid$(items(i), 4, 2)
                    bit(1) = Mid$(items(i), 1, 2)
                    Dim dig1(7) As String
                    Dim dig2(7) As String
                    dig1(1) = Mid$(bit(1), 1, 1) ' Separates the digits 1 to 10
                    dig1(2) = Mid$(bit(2), 1, 1) ' into dig1(1) for 2's only.
                    dig1(3) = Mid$(bit(3), 1, 1) ' Separates the digits 10 to 59
                    dig1(4) = Mid$(bit(4), 1, 1) ' into dig2(1) for 2 digit numbers only.
                    dig1(5) = Mid$(bit(5), 1, 1)
                    dig1(6) = Mid$(bit(6), 1, 1)
                    dig2(1) = Mid$(bit(1), 2, 1) 'Example: bit(1) is 11. dig1(1) is 1, and dig2(1) is 1
                    dig2(2) = Mid$(bit(2), 2, 1) 'bit(2) is 38. dig1(2) is 3, and dig2(2) is 8
                    dig2(3) = Mid$(bit(3), 2, 1)
                    dig2(4) = Mid$(bit(4), 2, 1)
                    dig2(5) = Mid$(bit(5), 2, 1)
                    dig2(6) = Mid$(bit(6), 2, 1)

                    ' Only bit(1) to bit(5) are checked, and Val turns text such as "07" into 7
                    ' for the Case lists.
                    For x = 1 To 5

                        Select Case Val(bit(x))

                            Case 4, 11, 13, 22, 26, 35, 38, 43, 44, 60
                                primeNumbers += 1

                        End Select

                        Select Case Val(bit(x))

                            Case 34, 41, 50, 51, 52, 53, 55, 58, 65
                                nonPrimeNumbers += 1

                        End Select

                    Next

                    ' Worked example: 04-11-13-40-50-55 has three values in the first set and two
                    ' in the second, so both conditions hold and Skip_Total becomes 2.
                    Save1(1) = primeNumbers <= 3
                    Save1(2) = nonPrimeNumbers <= 2

                    ' Skip_Total counts the conditions that passed, giving 0, 1 or 2 for each
                    ' record, and it is reset after every record.
                    For x = 1 To 2
                        If Save1(x) = True Then Skip_Total += 1
                        If Save1(x) = False Then
                            Console.WriteLine("Fail | Filter 27: " & x)
                        End If
                    Next

                    Console.WriteLine("Skip Total | Filter 27: " & Skip_Total)

                    '_____________________________________________________________
                    If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then
                        ' The failed log written in test mode ends each line with a two-digit
                        ' condition number. The last two characters of each line are collected to
                        ' find which conditions to override here.
                        Dim FilePath As String = $"{My.Application.Info.DirectoryPath}\Database\Previous\TestMode\Failed\Filter27.txt"
                        Dim inputList As New List(Of String)

                        Try
                            Dim inputLines As String() = File.ReadAllLines(FilePath)
                            ' Lines shorter than two characters are ignored, and Distinct stops a
                            ' condition that failed on many records from being handled more than
                            ' once.
                            inputList.AddRange(inputLines.Where(Function(line) line.Length >= 2).Select(Function(line) line.Substring(line.Length - 2)))

                            Dim filteredNumbers As String() = inputList.Distinct().ToArray()

                            For Each number As String In filteredNumbers
                                For x = 1 To 2
                                    ' The counts are never negative, so this sets Save1 to True
                                    ' for each listed condition. Skip_Total was already added up
                                    ' above, so only the test-mode failure log below is affected.
                                    If CInt(number) = x Then Save1(x) = primeNumbers >= 0
                                    If CInt(number) = x Then Save1(x) = nonPrimeNumbers >= 0
                                Next
                            Next

                        Catch ex As Exception
                            ' A missing log file or a suffix that CInt cannot convert ends the
                            ' override step for this record, and the message is written to the
                            ' console.
                            Console.WriteLine("Error: " & ex.Message)
                        End Try
                    End If
                    '____________________________________________________________

                    FilterN(27) = x

                    '_________________________________________________________________________
                    If Test_Mode = True Then

                        ' Each failed condition adds one log line: the score, the first five
                        ' numbers, and the condition number as yF. Scores from 0 to 2 are padded
                        ' to two digits.
                        For x = 1 To 2
                            If Save1(x) = False Then
                                If x = 1 Then yF = "01"
                                If x = 2 Then yF = "02"
                                If x > 2 Then yF = x
                                If Skip_Total = 0 Then sF = "00"
                                If Skip_Total = 1 Then sF = "01"
                                If Skip_Total = 2 Then sF = "02"
                                If Skip_Total > 2 Then sF = Skip_Total
                                Dim failedPath As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter27.txt"
                                Using writer As StreamWriter = New StreamWriter(failedPath, True)
                                    writer.Write(sF & " " & bit(1) & " " & bit(2) & " " & bit(3) & " " & bit(4) & " " & bit(5) & " " & yF & Chr(13) & Chr(10))
                                    writer.Close()
                                End Using
                            End If
                        Next

                        If Skip_Total = 0 Then sF = "00"
                        If Skip_Total = 1 Then sF = "01"
                        If Skip_Total = 2 Then sF = "02"
                        If Skip_Total > 2 Then sF = Skip_Total
                        ' The main test log gets one line per record with the score and the first
                        ' five numbers, whether the record passed or not.
                        Dim testModePath As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter27.txt"
                        Using writer As StreamWriter = New StreamWriter(testModePath, True)
                            writer.Write(sF & " " & bit(1) & " " & bit(2) & " " & bit(3) & " " & bit(4) & " " & bit(5) & Chr(13) & Chr(10))
                            writer.Close()
                        End Using

                    End If
                    '_________________________________________________________________________        

                    '_______________________________________________________________
                    If AutoSetA = True Then
                        ' When automatic answer setting is on and chkBoxSL is checked, the score
                        ' is copied into SATM(27) as text.
                        Dim chk As CheckState = FrmPBFS.chkBoxSL.CheckState
                        If chk = CheckState.Checked Then
                            SATM(27) = CStr(Skip_Total)
                            ASAF = True
                        End If
                    End If
                    '_______________________________________________________________

                    If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked OrElse SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                        ' This looks for entries of A27 whose value equals the record's first
                        ' number, for numbers 1 to 51. The last matching y decides what ends up in
                        ' sAF27.
                        For x = 1 To 51
                            For y = 1 To 300
                                If Val(bit(1)) = x AndAlso x = Val(A27(y)) Then
                                    If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked Then
                                        SetAnswers.sAF27.Text = Val(pac27(y))
                                    End If
                                    If SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                                        SetAnswers.sAF27.Text = Val(asCount27)
                                    End If
                                End If
                            Next
                        Next
                    End If

                    ' The range is inclusive. With bounds 1 and 2, scores 1 and 2 match and score
                    ' 0 does not. CInt throws if either bound box holds text that is not a number.
                    If Skip_Total >= CInt(SetAnswers.sAF27.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF27b.Text) Then
                        Next_File = CBool(1)
                        FrmPBFS.lblMatch.Text = "Match"
                        ResultsSave += 1
                        ' Matches are stored with a space separator and written out after the
                        ' loop. A record that does not match lowers the remaining count shown in
                        ' lblDT instead.
                        itemSave(ResultsSave) = bit(1) & " " & bit(2) & " " & bit(3) & " " & bit(4) & " " & bit(5) & " " & bit(6)
                        FrmPBFS.Ft += 1
                        FrmPBFS.lblFT.Text = FrmPBFS.Ft
                    Else
                        Fnm += 1
                        FrmPBFS.lblMatch.Text = "No Match"
                        FrmPBFS.lblFNM.Text = Fnm
                        FrmPBFS.lblDT.Text = CStr(Val(FrmPBFS.lblDT.Text) - 1)
                    End If

                    ' The per-record state is cleared so the next record starts with no passed
                    ' conditions and zero counts.
                    For x = 1 To 2
                        Save1(x) = False
                    Next

                    Skip_Total = CInt(0)
                    Skip_Total_TM = CInt(0)
                    primeNumbers = 0
                    nonPrimeNumbers = 0

                    '_____________________________________________________________________
                    If i Mod 120 = 0 Then
                        ' The UI is refreshed only every 120 records to limit redraw cost. For
                        ' example, i = 600 with FileLength = 1200 shows 50%.
                        With FrmPBFS.PBarMain
                            .Maximum = FileLength
                            .Minimum = CInt(0)
                            .Value = i
                            TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                        End With
                        FrmPBFS.lblB1.Text = bit(1)
                        FrmPBFS.lblB2.Text = bit(2)
                        FrmPBFS.lblB3.Text = bit(3)
                        FrmPBFS.lblB4.Text = bit(4)
                        FrmPBFS.lblB5.Text = bit(5)
                        FrmPBFS.lblB6.Text = bit(6)
                        FrmPBFS.lblRemaining_Time.Text = String.Format("Remaining Time: {0}", SecsHhmmss(Remain_Time))
                        FrmPBFS.percentage.Text = String.Format("{0}%", CInt(i / FileLength * 100))
                        FrmPBFS.percent27.Text = String.Format("Running {0}", FrmPBFS.percentage.Text)
                        FrmPBFS.Label5.Text = String.Format("Running Filter... ({0}) Complete", FrmPBFS.percentage.Text)
                        My.Application.DoEvents()
                    End If
                    '_____________________________________________________________________

                Loop
            End Using

            ' When nothing matched, filterFile points back at the previous pass's output.
            If ResultsSave = Nothing Then filterFile = "lotto_filter" & CInt(CStr(FilterNumber - 1)) & ".txt"

            If SaveACF = False Then
                If Test_Mode = False Then
                    If ResultsSave <> Nothing Then
                        FrmPBFS.lblMatch.Text = "(Please Wait...)"
                        ' The results are appended in order 1 to ResultsSave. Each entry is
                        ' cleared after it is written, and DoEvents runs every 100 lines.
                        Using writer As StreamWriter = New StreamWriter((Path & FilterFileSave), True) 'False overwrites and True appends to database file
                            For x = 1 To ResultsSave
                                FrmPBFS.percent27.Text = String.Format("Saving {0}%", CInt(x / ResultsSave * 100))
                                FrmPBFS.Label5.Text = String.Format("Saving Results... {0}%", CInt(x / ResultsSave * 100))
                                With FrmPBFS.PBarMain
                                    .Maximum = ResultsSave
                                    .Minimum = CInt(0)
                                    .Value = x
                                End With
                                writer.WriteLine(itemSave(x))
                                itemSave(x) = Nothing
                                If x Mod 100 = 0 Then My.Application.DoEvents()
                            Next
                        End Using
                    End If
                End If
            End If
            FrmPBFS.lblMatch.Text = "(Please Wait...)"
            FrmPBFS.Label5.Text = "Cleaning..."
            FrmPBFS.percent27.Text = "Cleaning..."
            My.Application.DoEvents()
            ' Erase drops the references to both record arrays before the forced garbage
            ' collection below.
            Erase items
            Erase itemSave
        End If

        With FrmPBFS
            .Label49.Enabled = True
            .ChkFilter27.Enabled = True
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .WaitC27.Visible = False
            .picCheck27.Visible = True
            .percent27.Text = "Finished"
            ' The taskbar progress that was set during the loop is cleared here.
            TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)
            GC.Collect()
            GC.WaitForPendingFinalizers()

            ' lblDT was lowered once for each rejected record, so "0" means nothing is left and
            ' the chain stops here.
            Dim remainingAtEnd As String = .lblDT.Text
            If remainingAtEnd <> "0" Then
                If SaveACF = False Then
                    If Test_Mode = False Then
                        ' FilterNumber is increased before the restart so the next pass reads this
                        ' pass's output and writes the next numbered file.
                        FilterNumber += 1
                        .CmdStartm_Click(Nothing, EventArgs.Empty)
                    End If
                End If
            End If
            ' Save and test modes always start the next pass, whatever the remaining count is.
            If SaveACF = True OrElse Test_Mode = True Then
                FilterNumber += 1
                .CmdStartm_Click(Nothing, EventArgs.Empty)
            End If

            If remainingAtEnd = "0" Then
                If My.Settings.AutoRun = True Then
                    ' AutoRun starts again from the original list with a looser lower bound. For
                    ' example, sAF27 = 2 becomes 1 and the run repeats, and at 0 the controls are
                    ' enabled instead.
                    filterFile = SaveFilterFile
                    If CInt(SetAnswers.sAF27.Text) <> 0 Then
                        Dim decrementedValue As Integer = SetAnswers.sAF27.Text
                        decrementedValue -= 1
                        SetAnswers.sAF27.Text = decrementedValue
                        ' The file is deleted before the append-mode writer opens it, so it ends
                        ' up holding only the new bound.
                        Dim fileNamesA27 As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf27.txt")
                        If File.Exists(fileNamesA27) Then
                            File.Delete(fileNamesA27)
                        End If
                        Dim pATHASAF27 As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf27.txt")
                        Using writer As StreamWriter = New StreamWriter(pATHASAF27, True)
                            writer.Write(decrementedValue)
                        End Using
                        .ChkFilter27.Checked = True
                        filterFile = SaveFilterFile
                        .CmdStartm_Click(Nothing, EventArgs.Empty)
                    Else
                        .EnableControlsFR()
                        filterFile = "Smart_List.txt"
                    End If
                Else
                    ' Without AutoRun the chain ends here: the controls come back and filterFile
                    ' is reset to the base list.
                    .EnableControlsFR()
                    filterFile = "Smart_List.txt"
                End If
            End If

        End With

    End Sub

End Class
End Namespace
