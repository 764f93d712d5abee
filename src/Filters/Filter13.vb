' Runs filter 13 as one pass over a list of candidate lines, where each line holds six two-digit
' numbers. The constructor picks the input file: a resumed file renamed to lotto_filter30.txt, a
' smart list, the previous pass output lotto_filter{N-1}.txt, or the test list. It scores each
' line against up to 17 rule flags, using the line's own numbers and the shared BothLastA and
' BothLast_PBA values, and keeps lines whose pass count falls in the sAF13 to sAF13b range. Kept
' lines are appended to lotto_filter{N}.txt, and FrmPBFS is updated. The run then either calls
' CmdStartm_Click to start the next pass or, under AutoRun, lowers sAF13 and runs again. All of
' this works through module-level state such as FilterNumber, filterFile, FilterFileSave,
' Skip_Total, Save1 and ResultsSave, so the order of assignments below matters.
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Taskbar

Namespace Filters
    ''' <summary>
    ''' All of the filter's work happens inside the constructor, so creating an instance runs the
    ''' whole pass, including the UI updates and the possible restart.
    ''' </summary>
    Public Class Filter13

        ''' <summary>
        ''' Reads and writes module-level globals and FrmPBFS controls directly. The caller must set
        ''' FilterNumber, SaveACF, Test_Mode and FilterResumeClicked before constructing it.
        ''' </summary>
        Public Sub New()
            ' Holds one flag per rule, indexed 1 to 17. A value of 0 means the rule did not fire
            ' for the current line and 1 means it fired. The flags carry over between lines, so
            ' they are cleared at the end of each line.
            Dim FiltedRemovedArray3(100) As Integer
            Dim FRDigitsArray(6) As Integer
            Dim FRN_Popped(6) As Integer

            ' SaveFilterFile keeps the originally chosen list, so the AutoRun branch at the end
            ' can restart from that same file after filterFile has been pointed at chained
            ' outputs.
            filterFile = GetFilterFile.GetFilterFileName(filterFile)
            SaveFilterFile = filterFile

            ' FileLength is taken from CountTotal after DbCount runs on the file. A missing file
            ' gives 0, which later ends the pass early unless SaveACF or Test_Mode forces a run.
            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Database\Filters\" & filterFile) = True Then
                DbCount(filterFile)
                FileLength = CInt(CountTotal)
            Else

                FileLength = 0

            End If

            ' These counters are shared globals. i counts the lines read and is both the array
            ' index and the progress value, so it must start at 0.
            x = 0
            y = 0
            z = 0
            i = 0

            ' In VB any nonzero integer counts as True here, so this tests whether the file was
            ' found with a nonzero count.
            If FileLength Then

                ' Resume path: the chosen file is renamed to lotto_filter30.txt and becomes this
                ' pass's input. Numbering restarts so the output goes to lotto_filter1.txt.
                If FilterResumeClicked = True Then

                    Dim SourceFile As String = My.Application.Info.DirectoryPath & "\Database\Filters\lotto_filter30.txt"
                    Dim DestinationFile As String = My.Application.Info.DirectoryPath & "\Database\Filters\" & filterFile

                    FilterNumber = 1
                    FilterFileSave = "lotto_filter1.txt"

                    If File.Exists(DestinationFile) Then

                        ' Any old lotto_filter30.txt is removed first so the rename cannot
                        ' collide. Both steps are skipped when the chosen file already is
                        ' lotto_filter30.txt, because renaming a file onto itself is not needed.
                        If File.Exists(SourceFile) AndAlso Not String.Equals(SourceFile, DestinationFile, StringComparison.OrdinalIgnoreCase) Then
                            File.Delete(SourceFile)
                        End If
                        If Not String.Equals(SourceFile, DestinationFile, StringComparison.OrdinalIgnoreCase) Then Rename(DestinationFile, SourceFile)
                        filterFile = "lotto_filter30.txt"

                        DbCount(filterFile)
                        FileLength = CInt(CountTotal)

                        FrmPBFS.lblDT.Text = FileLength
                        ' The resume flag is cleared, so a later pass follows the normal chaining
                        ' path instead of renaming again.
                        FilterResumeClicked = False
                        FrmPBFS.CmbResume.Text = String.Empty
                    Else
                        FileLength = 0
                    End If

                Else
                    ' Without a resume the count is zeroed here. Only the smart-list check below
                    ' can restore it, so a non-resume run with any other file name ends at the
                    ' early exit.
                    FileLength = 0
                End If
            Else
                FileLength = 0
            End If

            ' Keeps FilterNumber at 1 or above so the lotto_filter{N-1} names built below never
            ' use a number below 0.
            If (FilterNumber < 1) Then
                FilterNumber = 1
            End If

            FrmPBFS.Label5.Text = "Loading Database..."
            FrmPBFS.percent13.Text = "Loading Database..."
            ' DoEvents lets the form repaint the status text before the slower counting and
            ' reading begin.
            My.Application.DoEvents()

            If SaveACF = False Then
                If Test_Mode = False Then

                    ' When the current file is one of the base list names, FilterNumber decides
                    ' the input. Pass 1 reads the list itself, and pass N reads the previous
                    ' output. For example, FilterNumber 3 reads lotto_filter2.txt and writes
                    ' lotto_filter3.txt.
                    If filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) OrElse
                           filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) OrElse
                           filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) OrElse
                           filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) OrElse
                           filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) OrElse
                           filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) Then

                        If FilterNumber <> 1 Then
                            filterFile = String.Format("lotto_filter{0}.txt", CInt((FilterNumber - 1).ToString))
                            FilterFileSave = String.Format("lotto_filter{0}.txt", CInt((FilterNumber).ToString))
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

            If SaveACF = False Then
                If Test_Mode = False Then
                    If My.Settings.AutoRun = False Then

                        ' Normal interactive mode with nothing to read: the form is reset to its
                        ' finished state, filterFile goes back to Smart_List.txt and the
                        ' constructor returns without running.
                        If FileLength <= 0 Then

                            Next_File = False

                            FrmPBFS.lblFilterName.Text = "Finished..."
                            FrmPBFS.Label5.Text = "Finished..."
                            FrmPBFS.lblMatch.Text = "..."
                            FrmPBFS.WaitC13.Visible = False
                            FrmPBFS.picCheck13.Visible = True
                            FrmPBFS.EnableControlsFR()
                            filterFile = "Smart_List.txt"
                            Dim totalt = FrmPBFS.tabPBFS.TabPages.Count
                            FrmPBFS.tabPBFS.SelectedIndex = 0
                            Exit Sub

                        End If
                    End If
                End If

            End If

            ' The main pass runs when there is input, or always in save or test mode, where the
            ' input is recounted just below.
            If FileLength <> 0 OrElse SaveACF = True OrElse Test_Mode = True Then

                FrmPBFS.picCheck13.Visible = False
                FrmPBFS.WaitC13.Visible = True

                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"
                ' The output file is opened for append later. Deleting it here gives a fresh
                ' result file unless chkBoxSL is checked, in which case new matches are added
                ' after the existing ones.
                If FrmPBFS.chkBoxSL.CheckState <> CheckState.Checked Then
                    If Test_Mode = False Then
                        If System.IO.File.Exists(FileDel) Then
                            System.IO.File.Delete(FileDel)
                        End If
                    End If
                End If

                ' Test mode appends one line per candidate to these two logs, so they are deleted
                ' first to hold only this run.
                If Test_Mode = True Then
                    FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter13.txt"
                    If System.IO.File.Exists(FileDel) Then
                        System.IO.File.Delete(FileDel)
                    End If
                    FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter13.txt"
                    If System.IO.File.Exists(FileDel) Then
                        System.IO.File.Delete(FileDel)
                    End If
                End If

                FrmPBFS.lblFilterName.Text = "(Last And 10)"
                FrmPBFS.Label5.Text = "Running Filter..."
                FrmPBFS.Label7.Text = "Calculating Combinations:"
                FrmPBFS.percent13.Text = "Calculating..."
                ' Resets the form's per-run counters before any line is scored.
                FrmPBFS._cFmFt = 0
                FrmPBFS._cFmSfn = 0
                i = 0

                ' Test mode always reads the fixed test list, whatever was chosen above, and takes
                ' its count for the arrays and the lblDT display.
                If (Test_Mode = True) Then
                    filterFile = "Smart_List--(Test).txt"
                    DbCount(filterFile)
                    FileLength = CInt(CountTotal)
                    FrmPBFS.lblDT.Text = FileLength
                    Start_Total = 0
                End If

                If SaveACF = True Or Test_Mode = True Then
                    DbCount(filterFile)
                    FileLength = CInt(CountTotal)
                End If

                ' VB sizes these arrays with an upper bound of FileLength. Indices 1 to FileLength
                ' are used, and slot 0 stays empty because i is incremented before each store.
                Dim FFArray(FileLength) As String
                Dim FRArray(FileLength) As String

                Using reader As IO.StreamReader = New IO.StreamReader($"{My.Application.Info.DirectoryPath}/Database/Filters/{filterFile}")

                    While (reader.Peek >= 0)

                        ' In test mode each candidate line increments TestModeiCount and runs
                        ' Last15WithSingles before its checks are made.
                        If Test_Mode = True Then
                            TestModeiCount += 1
                            Dim lt As New Last15
                            lt.Last15WithSingles()
                        End If

                        i = i + 1

                        FFArray(i) = reader.ReadLine

                        ' Splits a fixed-width line into two-character fields at columns 1, 4, 7,
                        ' 10, 13 and 16. For example, "03 11 20 29 47 09" gives fields 03, 11, 20,
                        ' 29, 47 and 09.
                        Dim FFNumbers(7) As String
                        FFNumbers(6) = Mid(FFArray(i), 16, 2)
                        FFNumbers(5) = Mid(FFArray(i), 13, 2)
                        FFNumbers(4) = Mid(FFArray(i), 10, 2)
                        FFNumbers(3) = Mid(FFArray(i), 7, 2)
                        FFNumbers(2) = Mid(FFArray(i), 4, 2)
                        FFNumbers(1) = Mid(FFArray(i), 1, 2)

                        ' FFDigits holds the tens digit and FFDigitsA the units digit of the first
                        ' five numbers. For example, 47 gives 4 and 7.
                        Dim FFDigits(7) As String
                        FFDigits(1) = Mid(FFNumbers(1), 1, 1)
                        FFDigits(2) = Mid(FFNumbers(2), 1, 1)
                        FFDigits(3) = Mid(FFNumbers(3), 1, 1)
                        FFDigits(4) = Mid(FFNumbers(4), 1, 1)
                        FFDigits(5) = Mid(FFNumbers(5), 1, 1)

                        Dim FFDigitsA(7) As String
                        FFDigitsA(1) = Mid(FFNumbers(1), 2, 1)
                        FFDigitsA(2) = Mid(FFNumbers(2), 2, 1)
                        FFDigitsA(3) = Mid(FFNumbers(3), 2, 1)
                        FFDigitsA(4) = Mid(FFNumbers(4), 2, 1)
                        FFDigitsA(5) = Mid(FFNumbers(5), 2, 1)

                        FRDigitsArray(5) = Math.Abs(Val(FirstLastA(5)) - Val(FirstLastA(10)))
                        FRN_Popped(5) = Math.Abs(Val(SecondLastA(5)) - Val(SecondLastA(10)))
                        FRDigitsArray(4) = Math.Abs(Val(FirstLastA(4)) - Val(FirstLastA(9)))
                        FRN_Popped(4) = Math.Abs(Val(SecondLastA(4)) - Val(SecondLastA(9)))
                        FRDigitsArray(3) = Math.Abs(Val(FirstLastA(3)) - Val(FirstLastA(8)))
                        FRN_Popped(3) = Math.Abs(Val(SecondLastA(3)) - Val(SecondLastA(8)))
                        FRDigitsArray(2) = Math.Abs(Val(FirstLastA(7)) - Val(FirstLastA(2)))
                        FRN_Popped(2) = Math.Abs(Val(SecondLastA(2)) - Val(SecondLastA(7)))
                        FRDigitsArray(1) = Math.Abs(Val(FirstLastA(1)) - Val(FirstLastA(6)))
                        FRN_Popped(1) = Math.Abs(Val(SecondLastA(1)) - Val(SecondLastA(6)))

                        ' The loop tests each of the first five numbers against the sums below.
                        ' Each flag is only ever set to 1, so one hit for any x is enough to mark
                        ' the rule as failed.
                        For x = 1 To 5

                            ' Rule 1 is skipped when the first number is 15 or 17. Otherwise it
                            ' takes the absolute value of BothLastA(4) - BothLastA(3) + 10. For
                            ' example, with 8 and 5 that gives 13, which is not the excluded 12,
                            ' so the rule fires if any of the five numbers is 13.
                            If ((Val(FFNumbers(1)) <> 15) And (Val(FFNumbers(1)) <> 17)) Then
                                If ((Math.Abs(Val(BothLastA(4)) - Val(BothLastA(3)) + 10) <> 12) And (Math.Abs(Val(BothLastA(4)) - Val(BothLastA(3)) + 10) = Val(FFNumbers(x)))) Then
                                    FiltedRemovedArray3(1) = 1
                                End If
                            End If

                            ' Rule 3 fires when the third plus the fourth number equals one of the
                            ' five numbers. For example, in "02 05 07 12 19", 7 + 12 = 19 matches
                            ' the fifth number.
                            If (Math.Abs(Val(FFNumbers(3)) + Val(FFNumbers(4))) = Val(FFNumbers(x))) Then
                                FiltedRemovedArray3(3) = 1
                            End If
                            If (Math.Abs(Val(FFNumbers(4)) + Val(FFNumbers(5))) = Val(FFNumbers(x))) Then
                                FiltedRemovedArray3(4) = 1
                            End If
                            ' Rules 5 to 8 compare the first plus the fourth number with numbers 1
                            ' to 4. For example, in "02 09 14 07 …", 2 + 7 = 9 sets rule 6. These
                            ' four tests do not use x, so every loop pass gives the same result.
                            If (Math.Abs(Val(FFNumbers(1)) + Val(FFNumbers(4))) = Val(FFNumbers(1))) Then
                                FiltedRemovedArray3(5) = 1
                            End If
                            If (Math.Abs(Val(FFNumbers(1)) + Val(FFNumbers(4))) = Val(FFNumbers(2))) Then
                                FiltedRemovedArray3(6) = 1
                            End If
                            If (Math.Abs(Val(FFNumbers(1)) + Val(FFNumbers(4))) = Val(FFNumbers(3))) Then
                                FiltedRemovedArray3(7) = 1
                            End If
                            If (Math.Abs(Val(FFNumbers(1)) + Val(FFNumbers(4))) = Val(FFNumbers(4))) Then
                                FiltedRemovedArray3(8) = 1
                            End If

                            ' Rule 11 fires when BothLastA(3) plus BothLast_PBA(2) equals the
                            ' first number.
                            If (Math.Abs(Val(BothLastA(3)) + Val(BothLast_PBA(2))) = Val(FFNumbers(1))) Then
                                FiltedRemovedArray3(11) = 1
                            End If

                        Next

                        ' Rules 14 to 17 apply only when the tens and units digits of the fifth
                        ' number add up to 11, as with 47 (4 + 7). Each rule then fires if number
                        ' 2, 3, 4 or 5 respectively is 11. For example, "03 11 20 29 47" sets rule
                        ' 14.
                        If (Math.Abs(Val(FFDigits(5)) + Val(FFDigitsA(5))) = 11) Then
                            If (Val(FFNumbers(2)) = 11) Then
                                FiltedRemovedArray3(14) = 1
                            End If
                            If (Val(FFNumbers(3)) = 11) Then
                                FiltedRemovedArray3(15) = 1
                            End If
                            If (Val(FFNumbers(4)) = 11) Then
                                FiltedRemovedArray3(16) = 1
                            End If
                            If (Val(FFNumbers(5)) = 11) Then
                                FiltedRemovedArray3(17) = 1
                            End If
                        End If

                        ' Save1(k) is True when rule k passes. Most rules pass only when their
                        ' flag is 0, while rules 10, 12 and 13 pass while their flag is at most 1.
                        Save1(1) = (FiltedRemovedArray3(1) = 0)

                        Save1(2) = (FiltedRemovedArray3(2) = 0)

                        Save1(3) = (FiltedRemovedArray3(3) = 0)

                        Save1(4) = (FiltedRemovedArray3(4) = 0)

                        Save1(5) = (FiltedRemovedArray3(5) = 0)

                        Save1(6) = (FiltedRemovedArray3(6) = 0)

                        Save1(7) = (FiltedRemovedArray3(7) = 0)

                        Save1(8) = (FiltedRemovedArray3(8) = 0)

                        Save1(9) = (FiltedRemovedArray3(9) = 0)

                        Save1(10) = (FiltedRemovedArray3(10) <= 1)

                        Save1(11) = (FiltedRemovedArray3(11) = 0)

                        Save1(12) = (FiltedRemovedArray3(12) <= 1)

                        Save1(13) = (FiltedRemovedArray3(13) <= 1)

                        Save1(14) = (FiltedRemovedArray3(14) = 0)

                        Save1(15) = (FiltedRemovedArray3(15) = 0)

                        Save1(16) = (FiltedRemovedArray3(16) = 0)

                        Save1(17) = (FiltedRemovedArray3(17) = 0)

                        ' Skip_Total becomes the number of passing rules out of 17. It is counted
                        ' before the failed-answers override below, so that override does not
                        ' change it.
                        For x = 1 To 17

                            If Save1(x) = True Then
                                Skip_Total += 1
                            End If

                            If Save1(x) = False Then
                                Console.WriteLine("Fail | Filter 13: " & x)
                            End If

                        Next

                        Console.WriteLine("Skip Total | Filter 13: " & Skip_Total)

                        ' Each line of the failed log ends in a two-digit rule number, written as
                        ' yF further down. Every rule number found there is forced to pass,
                        ' because a flag is always 0 or 1 and so is never below 0. Any read or
                        ' CInt error is caught and logged, and the overrides already made are
                        ' kept.
                        If (SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked) Then
                            Dim filePath As String = $"{My.Application.Info.DirectoryPath}\Database\Previous\TestMode\Failed\Filter13.txt"

                            Dim skipTotals As New List(Of String)() ' List to store skip total values

                            Try
                                ' Read each line from the file
                                Dim lines As String() = File.ReadAllLines(filePath)

                                ' Extract skip totals from each line
                                skipTotals.AddRange(lines _
                                    .Where(Function(line) line.Length >= 2) _
                                    .Select(Function(line) line.Substring(line.Length - 2)))

                                ' Remove duplicates
                                Dim uniqueSkipTotals As String() = skipTotals.Distinct().ToArray()

                                For Each skipTotal In uniqueSkipTotals

                                    For x = 1 To 17

                                        If CInt(skipTotal) = x Then
                                            Save1(x) = (FiltedRemovedArray3(x) >= 0)
                                        End If

                                    Next

                                Next

                            Catch ex As Exception
                                Console.WriteLine("Error: " & ex.Message)
                            End Try
                        End If

                        ' After the loops above, x has reached 18, one past the last loop value,
                        ' and that is the value stored in FilterN(13).
                        FilterN(13) = x

                        ' Test mode appends one line per failed rule to the Failed log and one
                        ' line per candidate to the main log. Both lines start with Skip_Total as
                        ' two digits, then the first five numbers. For example, if only rule 14
                        ' fails for "03 11 20 29 47", the Failed log gets "16 03 11 20 29 47 14".
                        If (Test_Mode = True) Then
                            For x = 1 To 17
                                If (Save1(x) = False) Then
                                    ' Pads rule numbers below 10 to two digits, so the last two
                                    ' characters of a Failed line always give the rule number read
                                    ' back at the failed-answers step.
                                    If (x = 1) Then
                                        yF = "01"
                                    End If
                                    If (x = 2) Then
                                        yF = "02"
                                    End If
                                    If (x = 3) Then
                                        yF = "03"
                                    End If
                                    If (x = 4) Then
                                        yF = "04"
                                    End If
                                    If (x = 5) Then
                                        yF = "05"
                                    End If
                                    If (x = 6) Then
                                        yF = "06"
                                    End If
                                    If (x = 7) Then
                                        yF = "07"
                                    End If
                                    If (x = 8) Then
                                        yF = "08"
                                    End If
                                    If (x = 9) Then
                                        yF = "09"
                                    End If
                                    If (x > 9) Then
                                        yF = x
                                    End If

                                    ' Pads the pass count the same way. Counts of 10 or more are
                                    ' stored as their plain number.
                                    If (Skip_Total = 0) Then sF = "00"
                                    If (Skip_Total = 1) Then
                                        sF = "01"
                                    End If
                                    If (Skip_Total = 2) Then
                                        sF = "02"
                                    End If
                                    If (Skip_Total = 3) Then
                                        sF = "03"
                                    End If
                                    If (Skip_Total = 4) Then
                                        sF = "04"
                                    End If
                                    If (Skip_Total = 5) Then
                                        sF = "05"
                                    End If
                                    If (Skip_Total = 6) Then
                                        sF = "06"
                                    End If
                                    If (Skip_Total = 7) Then
                                        sF = "07"
                                    End If
                                    If (Skip_Total = 8) Then
                                        sF = "08"
                                    End If
                                    If (Skip_Total = 9) Then
                                        sF = "09"
                                    End If
                                    If (Skip_Total > 9) Then
                                        sF = Skip_Total
                                    End If

                                    Dim FileWriteFailed As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter13.txt"

                                    Using writerFailed As New System.IO.StreamWriter(FileWriteFailed, True)
                                        writerFailed.Write(sF & " " & FFNumbers(1) & " " & FFNumbers(2) & " " & FFNumbers(3) & " " & FFNumbers(4) & " " & FFNumbers(5) & " " & yF & ControlChars.CrLf)
                                        writerFailed.Close()
                                    End Using

                                End If

                            Next

                            ' The count is formatted again for the main log line, which is written
                            ' whether or not any rule failed.
                            If (Skip_Total = 0) Then sF = "00"
                            If (Skip_Total = 1) Then
                                sF = "01"
                            End If
                            If (Skip_Total = 2) Then
                                sF = "02"
                            End If
                            If (Skip_Total = 3) Then
                                sF = "03"
                            End If
                            If (Skip_Total = 4) Then
                                sF = "04"
                            End If
                            If (Skip_Total = 5) Then
                                sF = "05"
                            End If
                            If (Skip_Total = 6) Then
                                sF = "06"
                            End If
                            If (Skip_Total = 7) Then
                                sF = "07"
                            End If
                            If (Skip_Total = 8) Then
                                sF = "08"
                            End If
                            If (Skip_Total = 9) Then
                                sF = "09"
                            End If
                            If (Skip_Total > 9) Then
                                sF = Skip_Total
                            End If

                            Dim FileWrite As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter13.txt"

                            Using writerPassed As New System.IO.StreamWriter(FileWrite, True)
                                writerPassed.Write(sF & " " & FFNumbers(1) & " " & FFNumbers(2) & " " & FFNumbers(3) & " " & FFNumbers(4) & " " & FFNumbers(5) & ControlChars.CrLf)
                                writerPassed.Close()
                            End Using

                        End If

                        ' With auto-set on and chkBoxSL checked, this line's pass count is
                        ' recorded in SATM(13) and ASAF signals that a value was stored.
                        If (AutoSetA = True) Then
                            If (FrmPBFS.chkBoxSL.CheckState = CheckState.Checked) Then
                                SATM(13) = Skip_Total
                                ASAF = True
                            End If
                        End If

                        ' Looks up the entries of A13 whose value equals the first number; the
                        ' outer loop only matches first numbers from 1 to 51. For each hit, the
                        ' sAF13 lower bound is replaced by pac13(y) or by asCount13, and the last
                        ' matching y wins. When both options are checked, the count setting is
                        ' written second and so is the one that stays.
                        If (SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked) OrElse (SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked) Then
                            For x = 1 To 51
                                For y = 1 To 300
                                    If (Val(FFNumbers(1)) = x) Then
                                        If (x = Val(A13(y))) Then
                                            If (SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked) Then
                                                SetAnswers.sAF13.Text = Val(pac13(y))
                                            End If
                                            If (SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked) Then
                                                SetAnswers.sAF13.Text = Val(asCount13)
                                            End If
                                        End If
                                    End If
                                Next
                            Next
                        End If

                        ' Skip_Total_TM counts 14 specific rules (2, 4 to 9, 11 and 12 to 17). The
                        ' total reaches 14 only when all of them pass, so rules 1, 3 and 10 affect
                        ' only Skip_Total.
                        If Save1(2) = True Then
                            Skip_Total_TM += 1
                        End If
                        If Save1(4) = True Then
                            Skip_Total_TM += 1
                        End If
                        If Save1(5) = True Then
                            Skip_Total_TM += 1
                        End If
                        If Save1(6) = True Then
                            Skip_Total_TM += 1
                        End If
                        If Save1(7) = True Then
                            Skip_Total_TM += 1
                        End If
                        If Save1(8) = True Then
                            Skip_Total_TM += 1
                        End If
                        If Save1(9) = True Then
                            Skip_Total_TM += 1
                        End If
                        If Save1(11) = True Then
                            Skip_Total_TM += 1
                        End If
                        If Save1(12) = True Then
                            Skip_Total_TM += 1
                        End If
                        If Save1(13) = True Then
                            Skip_Total_TM += 1
                        End If
                        If Save1(14) = True Then
                            Skip_Total_TM += 1
                        End If
                        If Save1(15) = True Then
                            Skip_Total_TM += 1
                        End If
                        If Save1(16) = True Then
                            Skip_Total_TM += 1
                        End If
                        If Save1(17) = True Then
                            Skip_Total_TM += 1
                        End If

                        Console.WriteLine("Skip Total TM (Filter 13): " & Skip_Total_TM)

                        ' A line is kept when its pass count lies within the sAF13 to sAF13b range
                        ' and all 14 counted rules pass. For example, with bounds 15 and 17, a
                        ' count of 16 qualifies. Kept lines are stored as six space-separated
                        ' numbers.
                        If (Skip_Total >= CInt(SetAnswers.sAF13.Text)) AndAlso (Skip_Total <= CInt(SetAnswers.sAF13b.Text)) AndAlso (Skip_Total_TM = 14) Then
                            Next_File = True
                            FrmPBFS.lblMatch.Text = "Match"
                            ResultsSave += 1
                            FRArray(ResultsSave) = (String.Format("{0} {1} {2} {3} {4} {5}", FFNumbers(1), FFNumbers(2), FFNumbers(3), FFNumbers(4), FFNumbers(5), FFNumbers(6)))
                            With FrmPBFS
                                .Ft += 1
                                .lblFT.Text = .Ft
                            End With
                        Else
                            ' Each rejected line lowers lblDT by one. If lblDT started at
                            ' FileLength, it ends equal to the number of kept lines, which the
                            ' end-of-run logic reads.
                            Fnm += 1
                            With FrmPBFS
                                .lblMatch.Text = "No Match"
                                .lblFNM.Text = Fnm
                                .lblDT.Text = Val(CInt(.lblDT.Text) - 1)
                            End With
                        End If

                        ' The counts and flags are global and shared by every line, so they must
                        ' be cleared here or the next line would inherit this line's failures.
                        Skip_Total = 0
                        Skip_Total_TM = 0
                        For x = 1 To 17
                            FiltedRemovedArray3(x) = 0
                            Save1(x) = False
                        Next

                        x = 0

                        ' Updates the UI only every 120 lines to limit the cost of repainting. For
                        ' example, i = 240 with FileLength = 1200 shows 20%.
                        If i Mod 120 = 0 Then

                            With FrmPBFS.PBarMain
                                .Maximum = FileLength
                                .Minimum = 0
                                .Value = i
                                TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                            End With

                            With FrmPBFS
                                .lblB1.Text = FFNumbers(1)
                                .lblB2.Text = FFNumbers(2)
                                .lblB3.Text = FFNumbers(3)
                                .lblB4.Text = FFNumbers(4)
                                .lblB5.Text = FFNumbers(5)
                                .lblB6.Text = FFNumbers(6)

                            End With
                            FrmPBFS.lblRemaining_Time.Text = String.Format("Remaining Time: {0}", MdlConvertToSec.SecsHhmmss(Remain_Time))
                            FrmPBFS.percentage.Text = $"{CInt((i / FileLength) * 100)}%"
                            FrmPBFS.percent13.Text = $"Running {FrmPBFS.percentage.Text}"
                            FrmPBFS.Label5.Text = $"Running Filter... ({FrmPBFS.percentage.Text}) Complete"
                            My.Application.DoEvents()

                        End If

                    End While

                End Using

                ' With no kept lines, filterFile is pointed back at the previous pass's output,
                ' lotto_filter{N-1}.txt.
                If ResultsSave = 0 Then
                    filterFile = String.Format("lotto_filter{0}.txt", CInt((FilterNumber - 1).ToString))
                End If

                If (SaveACF = False) And (Test_Mode = False) And (ResultsSave <> 0) Then
                    FrmPBFS.lblMatch.Text = "(Please Wait...)"
                    ' Appends the kept lines in order. Each entry is released once written, and (x
                    ' \ 100) * 100 = x is true for multiples of 100, so DoEvents runs every 100
                    ' lines.
                    Using writerFR As New System.IO.StreamWriter(String.Format("{0}{1}", Path, FilterFileSave), True)
                        For x = 1 To ResultsSave
                            FrmPBFS.percent13.Text = $"Saving {CInt((x / ResultsSave) * 100)}%"
                            FrmPBFS.Label5.Text = $"Saving Results... {CInt((x / ResultsSave) * 100)}%"
                            With FrmPBFS.PBarMain
                                .Maximum = ResultsSave
                                .Minimum = 0
                                .Value = x
                            End With
                            writerFR.WriteLine(FRArray(x))
                            FRArray(x) = Nothing
                            If (((x \ 100) * 100) = x) Then
                                My.Application.DoEvents()
                            End If
                        Next
                    End Using
                End If

                FrmPBFS.lblMatch.Text = "(Please Wait...)"
                FrmPBFS.Label5.Text = "Cleaning..."
                FrmPBFS.percent13.Text = "Cleaning..."
                My.Application.DoEvents()

                ' The large per-run arrays are dropped and a collection is forced just below, to
                ' free memory before a chained pass may start.
                FRDigitsArray = Nothing
                FRN_Popped = Nothing
                FFArray = Nothing
                FRArray = Nothing
                FiltedRemovedArray3 = Nothing

            End If

            With FrmPBFS

                .ChkFilter13.Enabled = True
                .lblFilterName.Text = "Finished..."
                .Label5.Text = "Finished..."
                .lblMatch.Text = "..."
                .WaitC13.Visible = False
                .picCheck13.Visible = True
                .percent13.Text = "Finished"
                TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)
                GC.Collect()
                GC.WaitForPendingFinalizers()

                Dim remainingAtEnd As String = .lblDT.Text
                ' Any lines left in lblDT mean matches were written, so in normal mode
                ' FilterNumber advances and CmdStartm_Click starts the next pass on
                ' lotto_filter{N}.txt.
                If remainingAtEnd <> "0" Then

                    If (SaveACF = False) And (Test_Mode = False) Then
                        FilterNumber += 1
                        .CmdStartm_Click(Nothing, EventArgs.Empty)
                    End If

                End If

                ' Save and test modes always advance and restart, whatever the remaining count.
                If SaveACF = True Or Test_Mode = True Then
                    FilterNumber += 1
                    .CmdStartm_Click(Nothing, EventArgs.Empty)
                End If

                ' No lines remained. Under AutoRun, the sAF13 lower bound is loosened by one and
                ' the run restarts from the original list. Otherwise the form is unlocked and the
                ' list is reset to Smart_List.txt.
                If remainingAtEnd = "0" Then

                    If My.Settings.AutoRun = True Then

                        filterFile = SaveFilterFile

                        ' For example, sAF13 at 15 becomes 14. The value is saved to sAf13.txt,
                        ' deleted first so the append leaves only this value, and filter 13 is
                        ' re-checked before the restart. Once the bound reaches 0, the loop stops
                        ' and the controls are re-enabled.
                        If (CInt(SetAnswers.sAF13.Text) <> 0) Then
                            Dim value As Integer = CInt(SetAnswers.sAF13.Text)
                            value -= 1
                            SetAnswers.sAF13.Text = value
                            Dim filePath As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf13.txt")
                            If File.Exists(filePath) = True Then
                                File.Delete(filePath)
                            End If
                            Dim writerFile As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf13.txt")
                            Using writerACF As New StreamWriter(writerFile, True)
                                writerACF.Write(value)
                            End Using
                            .ChkFilter13.Checked = True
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
