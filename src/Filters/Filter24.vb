' Runs one pass of a digit-pattern filter over a text database of six-number lines and keeps each
' line whose count of passed tests falls within the sAF24 to sAF24b range on the SetAnswers form.
' All the work happens in the constructor. It chooses the input file (a resumed file, the previous
' filter's output, or a test list), reads it line by line, and scores each line against three
' tests. It appends the kept lines to this filter's numbered output file, updates the FrmPBFS
' progress controls, and may call CmdStartm_Click to start the next run. Shared state such as
' filterFile, FilterNumber, FileLength, CountTotal, Skip_Total, Save1 and ResultsSave is read and
' written here and by DbCount.
Imports System.IO

Namespace Filters
Public Class Filter24

    ''' <summary>
    ''' Creating an instance starts the whole pass. It reads FilterNumber, filterFile, SaveACF,
    ''' Test_Mode and FilterResumeClicked as they stand when construction begins.
    ''' </summary>
    Public Sub New()

        ' Each flag becomes 1 when its test matches at least one examined number of the current
        ' line, and all three are set back to 0 after every line.
        Dim Combination1 As Integer = 0
        Dim Combination2 As Integer = 0
        Dim Combination3 As Integer = 0

        ' Label47 stays hidden while the filter runs and is shown again in the closing block.
        FrmPBFS.Label47.Visible = False

        'Filter button was pressed on last run and check if resume database exists then...
        filterFile = GetFilterFile.GetFilterFileName(filterFile)

        ' The chosen name is kept here so the AutoRun restart at the end can restore it after
        ' filterFile has been reassigned.
        SaveFilterFile = filterFile

        If IO.File.Exists($"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}") Then

            ' DbCount leaves the line count in CountTotal, which is copied into FileLength right
            ' after; the same pairing follows every later change of input file.
            MdlFileLength.DbCount(filterFile)

            FileLength = CountTotal
        Else
            FileLength = 0
        End If

        ' These counters are shared, so they are reset before the pass.
        x = 0
        y = 0
        z = 0
        i = 0

        ' Resume only happens when the resume file has lines and the resume button was used. The
        ' file is renamed to lotto_filter30.txt and the chain restarts at FilterNumber 1, writing
        ' lotto_filter1.txt.
        If FileLength <> 0 AndAlso FilterResumeClicked Then
            Dim newFileDestination As String = $"{My.Application.Info.DirectoryPath}\Database\Filters\lotto_filter30.txt"
            Dim sourceFile As String = $"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}"

            FilterNumber = 1
            FilterFileSave = "lotto_filter1.txt"

            If File.Exists(sourceFile) Then
                ' An existing destination is removed first so Rename does not collide with it; the
                ' name check stops this from deleting the source itself when the resume file
                ' already is lotto_filter30.txt.
                If File.Exists(newFileDestination) AndAlso Not String.Equals(sourceFile, newFileDestination, StringComparison.OrdinalIgnoreCase) Then
                    File.Delete(newFileDestination)
                End If

                ' Rename the file
                If Not String.Equals(sourceFile, newFileDestination, StringComparison.OrdinalIgnoreCase) Then FileSystem.Rename(sourceFile, newFileDestination)
                filterFile = "lotto_filter30.txt"

                DbCount(filterFile)
                FileLength = CountTotal


                FrmPBFS.lblDT.Text = FileLength
                ' The flag is cleared so later runs in the same chain read their normal inputs
                ' instead of resuming again.
                FilterResumeClicked = False
                FrmPBFS.CmbResume.Text = String.Empty
            Else
                FileLength = 0
            End If
        Else
            ' When not resuming, FileLength is zeroed here and recounted below only when the
            ' selected file is one of the base lists.
            FileLength = 0
        End If


        If FilterNumber < 1 Then FilterNumber = 1


        FrmPBFS.Label5.Text = "Loading Database..."
        FrmPBFS.percent24.Text = "Loading Database..."
        ' DoEvents lets the form repaint the loading labels before the long read begins.
        My.Application.DoEvents()

        If SaveACF = False Then


            If Not (Test_Mode = True) Then
                ' For a base list, filter N reads the output of filter N-1 and writes
                ' lotto_filterN. For example, FilterNumber 3 reads lotto_filter2.txt and writes
                ' lotto_filter3.txt, while filter 1 reads the base list itself.
                If filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) OrElse
                   filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) OrElse
                   filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) OrElse
                   filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) OrElse
                           filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) Then
                    If FilterNumber <> 1 Then
                        filterFile = $"lotto_filter{CInt($"{FilterNumber - 1}")}.txt"
                        FilterFileSave = $"lotto_filter{CInt($"{FilterNumber}")}.txt"
                        'Now get count for previous filter txt file so continue process filter
                        DbCount(filterFile)
                    Else
                        'lotto_filter1.txt should be saved when result file is lotto_filter1.txt does NOT have it's own filter file.
                        FilterFileSave = "lotto_filter1.txt"
                        DbCount(filterFile)

                    End If

                    FileLength = CountTotal
                    FrmPBFS.lblDT.Text = FileLength
                End If
            End If

        End If

        ' In normal mode with AutoRun off and no input lines, the chain ends here. Exit Sub also
        ' skips the closing block, so CmdStartm_Click is not called again.
        If SaveACF = False AndAlso Not (Test_Mode = True) AndAlso My.Settings.AutoRun = False AndAlso FileLength <= 0 Then
            Next_File = False 'When set to true it stops
            FrmPBFS.lblFilterName.Text = "Finished..."
            FrmPBFS.Label5.Text = "Finished..."
            FrmPBFS.lblMatch.Text = "..."

            FrmPBFS.WaitC24.Visible = False
            FrmPBFS.picCheck24.Visible = True
            FrmPBFS.EnableControlsFR()


            filterFile = "Smart_List.txt"

            Dim Lastpage As Integer = FrmPBFS.tabPBFS.TabPages.Count
            FrmPBFS.tabPBFS.SelectedIndex = 0
            Exit Sub
        Else

            ' The empty branch covers a zero-length input in normal mode with AutoRun on: no file
            ' is read, but the closing block still runs.
            If FileLength = 0 AndAlso SaveACF = False AndAlso Test_Mode = False Then
            Else

                FrmPBFS.picCheck24.Visible = False
                FrmPBFS.WaitC24.Visible = True


                ' Unless chkBoxSL is checked, any earlier file named FilterFileSave is deleted in
                ' the Filters folder before this run.
                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"
                If FrmPBFS.chkBoxSL.CheckState <> CheckState.Checked AndAlso Test_Mode = False Then
                    If IO.File.Exists(FileDel) Then
                        System.IO.File.Delete(FileDel)
                    End If
                End If

                ' Both test logs are opened in append mode for every line, so they are cleared
                ' once at the start of a test run.
                If Test_Mode Then
                    FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter24.txt"
                    If IO.File.Exists(FileDel) Then
                        System.IO.File.Delete(FileDel)
                    End If

                    FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter24.txt"
                    If IO.File.Exists(FileDel) Then
                        System.IO.File.Delete(FileDel)
                    End If
                End If

                FrmPBFS.lblFilterName.Text = "(Fibonacci Filter)"
                FrmPBFS.Label5.Text = "Running Filter..."
                FrmPBFS.Label7.Text = "Calculating Combinations:"

                FrmPBFS.percent24.Text = "Calculating..."
                FrmPBFS._cFmFt = 0
                FrmPBFS._cFmSfn = 0
                My.Application.DoEvents()

                ''''''''''''''''''''''' Read Database '''''''''''''''''''''''''''''''''

                i = 0

                'Count the total length of the filtering file


                If Test_Mode Then
                    ' Test mode always reads the test list, whatever file was chosen earlier.
                    filterFile = "Smart_List--(Test).txt"
                    DbCount(filterFile)

                    FileLength = CountTotal
                    FrmPBFS.lblDT.Text = FileLength
                    Start_Total = 0
                End If


                ' SaveACF and test runs skipped the earlier recount, so the input file is counted
                ' here.
                If SaveACF OrElse Test_Mode Then
                    DbCount(filterFile)
                    FileLength = CountTotal
                End If

                ' here we set the size of the arrays equal to the number of lines of the file (rows of the database)
                Dim AR1(FileLength) As String

                ' VB sizes arrays by upper bound, giving FileLength+1 slots. Index 0 is unused
                ' because i and ResultsSave are incremented before use. AR1 holds every line read,
                ' while AR3 holds only the kept ones.
                Dim AR3(FileLength) As String 'lblWhichDrawsNumbers caption (and list to save to file)

                ' Read from the file filtering while it is not empty

                Using sr As StreamReader = New StreamReader($"{My.Application.Info.DirectoryPath}/Database/Filters/{filterFile}")

                    ' Peek returns -1 at end of file, which ends the loop.
                    Do While sr.Peek() >= 0

                        If Test_Mode Then

                            ' In test mode each line read is counted, and Last15WithSingles is
                            ' called once per line.
                            TestModeiCount += 1
                            Dim newStart As New Last15()
                            newStart.Last15WithSingles()
                        End If

                        ' Product Filter Fibonacci. Calculate 0,1, & 1, 1, 2 Combinations, & 0, 1, 2 Combinations
                        i += 1

                        AR1(i) = sr.ReadLine()

                        Dim N(7) As String
                        Dim Nw(7) As String
                        Dim Nz(7) As String

                        ' Parsing is fixed-width: two-digit numbers separated by single spaces
                        ' start at columns 1, 4, 7, 10, 13 and 16. "03 07 14 31 33 42" gives
                        ' N(1)="03" through N(6)="42".
                        N(6) = Mid(AR1(i), 16, 2)
                        N(5) = Mid(AR1(i), 13, 2)
                        N(4) = Mid(AR1(i), 10, 2)
                        N(3) = Mid(AR1(i), 7, 2)
                        N(2) = Mid(AR1(i), 4, 2)
                        N(1) = Mid(AR1(i), 1, 2)

                        'FOR 0, 1, 2 Combinations Example (03 07 14 31 33 42) = AR1
                        'Parse out the single number
                        Dim Nsa(7) As String
                        ' Nsa holds the tens digit of each number; for the example it is 0, 0, 1,
                        ' 3, 3, 4.
                        Nsa(1) = Mid(N(1), 1, 1)
                        Nsa(2) = Mid(N(2), 1, 1)
                        Nsa(3) = Mid(N(3), 1, 1)
                        Nsa(4) = Mid(N(4), 1, 1)
                        Nsa(5) = Mid(N(5), 1, 1)
                        Nsa(6) = Mid(N(6), 1, 1)

                        'FOR 0, 1, 2 Combinations Example (03 07 14 31 33 42) = AR1
                        'Parse out the single number
                        Dim Nsb(7) As String
                        ' Nsb holds the units digit of each number; for the example it is 3, 7, 4,
                        ' 1, 3, 2.
                        Nsb(1) = Mid(N(1), 2, 1)
                        Nsb(2) = Mid(N(2), 2, 1)
                        Nsb(3) = Mid(N(3), 2, 1)
                        Nsb(4) = Mid(N(4), 2, 1)
                        Nsb(5) = Mid(N(5), 2, 1)
                        Nsb(6) = Mid(N(6), 2, 1)

                        My.Application.DoEvents()

                        ' Fibonacci Product numbers
                        x = 1
                        Do
                            ' Val turns "03" into 3. The loop checks only N(1) to N(5), never
                            ' N(6). In the example, 3 is in the list, so Combination1 becomes 1.
                            Select Case Val(N(x))

                                Case 1, 2, 3, 5, 8, 9, 13, 14, 21, 22, 23, 33, 34, 35, 36, 41, 42, 43, 44, 47, 51, 55, 56, 57, 59, 62, 64, 67, 68, 69, 70
                                    Combination1 = 1
                            End Select
                            x += 1
                        Loop While x <= 5


                        'Now Loop for singles 0,1,2 Combinations 
                        x = 1
                        Do
                            ' In the example, the units digits checked are 3, 7, 4, 1 and 3. Since
                            ' 3 is listed, Combination3 becomes 1.
                            Select Case Val(Nsb(x))
                                Case 1, 2, 3, 5, 7, 8
                                    Combination3 = 1
                            End Select
                            x += 1
                        Loop While x <= 5


                        'Now Loop for singles 0,1,2 Combinations 
                        x = 1
                        Do
                            ' In the example, the tens digits checked are 0, 0, 1, 3 and 3. Since
                            ' 1 is listed, Combination2 becomes 1; a leading zero gives 0, which
                            ' never matches.
                            Select Case Val(Nsa(x))
                                Case 1, 2, 3, 5, 8
                                    Combination2 = 1
                            End Select
                            x += 1
                        Loop While x <= 5

                        ' Each right-hand side is a comparison, so Save1 gets one Boolean per
                        ' test: 1 for number values, 2 for tens digits, 3 for units digits.
                        Save1(1) = Combination1 = 1
                        Save1(2) = Combination2 = 1
                        Save1(3) = Combination3 = 1

                        ' Skip_Total ends between 0 and 3 and is 3 for the example line. Each
                        ' failed test index is written to the console.
                        x = 1
                        Do
                            If Save1(x) = True Then
                                Skip_Total += 1
                            End If

                            If Save1(x) = False Then
                                Console.WriteLine("Fail | Filter 24: " & x)
                            End If
                            x += 1
                        Loop While x <= 3
                        Console.WriteLine("Skip Total | Filter 24: " & Skip_Total)

                        ' Remove Skip totals in test mode that were answered for final results file
                        If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then
                            ' When the option is checked, the last two characters of each line in
                            ' the failed-answers log name a test index whose result is forced to
                            ' True.
                            Dim TxtFilePath As String = $"{My.Application.Info.DirectoryPath}\Database\Previous\TestMode\Failed\Filter24.txt"
                            Dim Answers As New List(Of String)

                            Try
                                ' Read the last two characters of each line in the file
                                Dim lines As String() = File.ReadAllLines(TxtFilePath)


                                ' A log line ending in "01" gives CInt 1, so Save1(1) becomes
                                ' True, because Combination >= 0 holds for both 0 and 1. Lines
                                ' shorter than two characters are ignored. A non-numeric ending
                                ' makes CInt throw, which the Catch reports, leaving the remaining
                                ' answers unapplied. Skip_Total is not recomputed after this.
                                Dim validLines = lines.Where(Function(line) line.Length >= 2).Select(Function(line) line.Substring(line.Length - 2))

                                ' Add the last two characters to the Answers list
                                Answers.AddRange(validLines)

                                Dim uniqueAnswers As String() = Answers.Distinct().ToArray()
                                For Each answerValue As String In uniqueAnswers
                                    For x = 1 To 3
                                        If CInt(answerValue) = x Then
                                            Save1(x) = Combination1 >= 0
                                        End If

                                        If CInt(answerValue) = x Then
                                            Save1(x) = Combination2 >= 0
                                        End If

                                        If CInt(answerValue) = x Then
                                            Save1(x) = Combination3 >= 0
                                        End If
                                    Next
                                Next
                            Catch ex As Exception
                                ' Handle any errors that might occur while reading the file
                                Console.WriteLine("Error: " & ex.Message)
                            End Try

                        End If

                        FilterN(24) = x

                        ' If All elements of Svae1 are still true then saved...
                        If Test_Mode Then
                            ' For each failed test, one line is appended to the Failed log: the
                            ' two-digit skip total, the first five numbers, then the test index
                            ' with no space. With Skip_Total 2 and test 3 failing, the example
                            ' gives "02 03 07 14 31 33 03".
                            x = 1
                            Do

                                If Save1(x) = False Then
                                    If x = 1 Then yF = "01"
                                    If x = 2 Then yF = "02"
                                    If x = 3 Then yF = "03"

                                    If x > 3 Then yF = CInt(x)

                                    If Skip_Total = 0 Then sF = "00"
                                    If Skip_Total = 1 Then sF = "01"
                                    If Skip_Total = 2 Then sF = "02"
                                    If Skip_Total = 3 Then sF = "03"

                                    If Skip_Total > 3 Then sF = CInt(Skip_Total)

                                    FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter24.txt"

                                    Using writer As StreamWriter = New StreamWriter(FileDel, True)
                                        writer.Write($"{sF} {N(1)} {N(2)} {N(3)} {N(4)} {N(5)} {yF}{vbCrLf}")
                                        writer.Close()
                                    End Using
                                End If
                                x += 1
                            Loop While x <= 3

                            If Skip_Total = 0 Then sF = "00"
                            If Skip_Total = 1 Then sF = "01"
                            If Skip_Total = 2 Then sF = "02"
                            If Skip_Total = 3 Then sF = "03"

                            If Skip_Total > 3 Then sF = CInt(Skip_Total)

                            ' The general test log receives every line read, whether it passed or
                            ' failed.
                            FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter24.txt"

                            Using writer As StreamWriter = New StreamWriter(FileDel, True)
                                writer.Write($"{sF} {N(1)} {N(2)} {N(3)} {N(4)} {N(5)}{vbCrLf}")
                                writer.Close()
                            End Using
                        End If

                        ' With AutoSetA on and chkBoxSL checked, this line's skip total is stored
                        ' in SATM(24) and ASAF is set.
                        If AutoSetA AndAlso FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                            SATM(24) = Skip_Total
                            ASAF = True
                        End If

                        ' The keep rule is inclusive on both ends. With bounds 2 and 3, a
                        ' Skip_Total of 3 is kept and 1 is rejected. CInt throws if either box
                        ' holds non-numeric text.
                        If Skip_Total >= CInt(SetAnswers.sAF24.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF24b.Text) Then

                            Next_File = True
                            FrmPBFS.lblMatch.Text = "Match"
                            ResultsSave += 1
                            ' ResultsSave is incremented before storing, so kept lines fill AR3
                            ' from index 1 upward.
                            AR3(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", N(1), N(2), N(3), N(4), N(5), N(6))


                            With FrmPBFS
                                .Ft += 1
                                .lblFT.Text = .Ft
                            End With

                        Else
                            Fnm += 1
                            With FrmPBFS
                                .lblMatch.Text = "No Match"
                                .lblFNM.Text = Fnm
                                ' lblDT counts down by one for each rejected line; its final text
                                ' decides at the end whether the chain continues.
                                .lblDT.Text = Val(.lblDT.Text) - 1
                            End With

                        End If

                        For x = 1 To 3
                            Save1(3) = False
                        Next

                        ' The flags are only ever set to 1 inside the loops, so they must be
                        ' cleared for the next line.
                        Combination1 = 0
                        Combination2 = 0
                        Combination3 = 0

                        Skip_Total = 0
                        Skip_Total_TM = 0

                        ' The UI refreshes every 120 lines. At i=240 with FileLength 1000, it
                        ' shows 24%.
                        If i Mod 120 = 0 Then

                            With FrmPBFS.PBarMain
                                .Maximum = FileLength
                                .Minimum = 0
                                .Value = i
                                Microsoft.WindowsAPICodePack.Taskbar.TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                            End With

                            With FrmPBFS
                                .lblB1.Text = N(1)
                                .lblB2.Text = N(2)
                                .lblB3.Text = N(3)
                                .lblB4.Text = N(4)
                                .lblB5.Text = N(5)
                                .lblB6.Text = N(6)
                            End With

                            FrmPBFS.lblRemaining_Time.Text = $"Remaining Time: {SecsHhmmss(Remain_Time)}"
                            FrmPBFS.percentage.Text = $"{CInt((i / FileLength) * 100)}%"
                            FrmPBFS.percent24.Text = $"Running {FrmPBFS.percentage.Text}"
                            FrmPBFS.Label5.Text = $"Running Filter... ({FrmPBFS.percentage.Text}) Complete"

                            My.Application.DoEvents()

                        End If

                    Loop
                End Using

                ' With no matches, filterFile points back at the previous filter's output; at
                ' FilterNumber 1 that name is lotto_filter0.txt.
                If ResultsSave = 0 Then
                    filterFile = $"lotto_filter{CInt($"{FilterNumber - 1}")}.txt"
                End If

                If SaveACF = False AndAlso Not (Test_Mode = True) Then
                    If ResultsSave <> 0 Then

                        FrmPBFS.lblMatch.Text = "(Please Wait...)"

                        ' Kept lines are appended one per line, and each AR3 slot is released once
                        ' written.
                        Using Writersb1a As StreamWriter = New StreamWriter($"{Path}{FilterFileSave}", True)

                            For x = 1 To ResultsSave
                                FrmPBFS.percent24.Text = $"Saving {CInt((x / ResultsSave) * 100)}%"
                                FrmPBFS.Label5.Text = $"Saving Results... {CInt((x / ResultsSave) * 100)}%"

                                With FrmPBFS.PBarMain
                                    .Maximum = ResultsSave
                                    .Minimum = 0
                                    .Value = x
                                End With


                                Writersb1a.WriteLine(AR3(x))

                                ' Clear the written content from the arrays to save memory
                                AR3(x) = Nothing

                                ' DoEvents runs every 100 lines written to keep the form
                                ' responsive without slowing the write loop.
                                If x Mod 100 = 0 Then
                                    My.Application.DoEvents()
                                End If
                            Next

                        End Using

                    End If

                End If


                FrmPBFS.lblMatch.Text = "(Please Wait...)"

                FrmPBFS.Label5.Text = "Cleaning..."
                FrmPBFS.percent24.Text = "Cleaning..."
                My.Application.DoEvents()

                ' Erase drops both arrays so the GC.Collect below can reclaim them.
                Erase AR1
                Erase AR3

            End If ' End of condition that checks if Filter has not skiped because the file counted zero in length

        End If

        ' This closing block runs on every path except the early Exit Sub.
        With FrmPBFS

            .Label47.Visible = True
            .ChkFilter24.Enabled = True


            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."

            .WaitC24.Visible = False
            .picCheck24.Visible = True
            .percent24.Text = "Finished"
            ' Clear the taskbar progress state
            Microsoft.WindowsAPICodePack.Taskbar.TaskbarManager.Instance.SetProgressState _
                               (Microsoft.WindowsAPICodePack.Taskbar.TaskbarProgressBarState.NoProgress)

            GC.Collect()
            GC.WaitForPendingFinalizers()

            Dim remainingAtEnd As String = FrmPBFS.lblDT.Text
            ' In normal mode the next filter starts only if lblDT is not the text "0". SaveACF and
            ' test runs always advance to the next filter.
            If remainingAtEnd <> "0" AndAlso Not SaveACF AndAlso Not (Test_Mode = True) Then
                FilterNumber += 1
                FrmPBFS.CmdStartm_Click(Nothing, System.EventArgs.Empty)
            End If

            If SaveACF OrElse Test_Mode = True Then
                FilterNumber += 1
                FrmPBFS.CmdStartm_Click(Nothing, System.EventArgs.Empty)
            End If


            ' Now test if a new install is taking place
            If remainingAtEnd = "0" Then
                ' When nothing remains and AutoRun is on, the lower bound sAF24 is lowered by one
                ' and saved to sAf24.txt, and the run restarts from the saved file. A bound of 3
                ' becomes 2, repeating until it reaches 0.
                If My.Settings.AutoRun = True Then
                    filterFile = SaveFilterFile

                    If CInt(SetAnswers.sAF24.Text) <> 0 Then
                        Dim value As Integer = CInt(SetAnswers.sAF24.Text)
                        value -= 1
                        SetAnswers.sAF24.Text = value

                        Dim FilePath As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf24.txt")


                        If File.Exists(FilePath) Then
                            File.Delete(FilePath)
                        End If

                        ' Save the value to a file
                        FilePath = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf24.txt")
                        Using Writer As StreamWriter = New StreamWriter(FilePath, True)
                            Writer.Write(value)
                        End Using

                        FrmPBFS.ChkFilter24.Checked = True
                        filterFile = SaveFilterFile

                        FrmPBFS.CmdStartm_Click(Nothing, System.EventArgs.Empty)

                    Else
                        ' Once the lower bound is 0, or when AutoRun is off, controls are
                        ' re-enabled and the input resets to Smart_List.txt.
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
