Imports Microsoft.WindowsAPICodePack.Taskbar
Imports System.IO
Namespace Filters
''' <summary>
''' Filter 8 does a whole pass in its constructor. It reads every six-number line of the current
''' filter file and runs 13 checks against values from earlier draws. It keeps lines whose pass
''' count falls in the range set on the SetAnswers form, writes them to the next lotto_filter file,
''' and then starts the next run through CmdStartm_Click.
''' </summary>
Public Class Filter08
    Dim iteration As Integer = 0
    Dim ResultsBuffer As New List(Of String)()
    Public Sub New()
        ' SaveFilterFile keeps the starting list name so the AutoRun branch at the end can restore
        ' it after filterFile has been moved to numbered intermediate files.
        filterFile = GetFilterFileName(filterFile)
        SaveFilterFile = filterFile
        Dim filePath As String = $"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}"

        If IO.File.Exists(filePath) Then
            'Check Database Count
            DbCount(filterFile)
            ' Each DbCount call is followed by a read of CountTotal, which gives the number of
            ' records used to size arrays and progress bars.
            FileLength = CountTotal
        Else
            FileLength = 0
        End If
        ' These counters are shared outside this class. i must start at 0 because it is increased
        ' before each line is stored, so the first record lands in f(1) and f(0) stays empty.
        x = 0 : y = 0 : z = 0 : i = 0
        ' On resume, the file already chosen is moved to lotto_filter30.txt and becomes this run's
        ' input. Numbering restarts so the output goes to lotto_filter1.txt.
        If FileLength <> 0 AndAlso FilterResumeClicked = True Then
            Dim FilePathName As String = $"{My.Application.Info.DirectoryPath}\Database\Filters\lotto_filter30.txt"

            FilePath = $"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}"
            FilterNumber = 1
            FilterFileSave = "lotto_filter1.txt"
            If IO.File.Exists(FilePath) Then
                ' The old lotto_filter30.txt is deleted first so that Rename does not fail on an
                ' existing target. Both steps are skipped when the chosen file is already
                ' lotto_filter30.txt, because renaming a file onto itself would fail.
                If IO.File.Exists(FilePathName) AndAlso Not String.Equals(FilePath, FilePathName, StringComparison.OrdinalIgnoreCase) Then : IO.File.Delete(FilePathName) : End If
                If Not String.Equals(FilePath, FilePathName, StringComparison.OrdinalIgnoreCase) Then Rename(FilePath, FilePathName)
                filterFile = "lotto_filter30.txt"

                'Check Database Count
                DbCount(filterFile)
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
                FilterResumeClicked = False
                FrmPBFS.CmbResume.Text = String.Empty
            Else : FileLength = 0
            End If

        Else
            FileLength = 0
        End If
        ' FilterNumber is clamped to at least 1 because file names below are built from
        ' FilterNumber - 1.
        If FilterNumber < 1 Then FilterNumber = 1

        FrmPBFS.Label5.Text = "Loading Database..." : FrmPBFS.percent8.Text = "Loading Database..."
        My.Application.DoEvents()

        If Not SaveACF AndAlso Not Test_Mode Then
            ' When the selected input is one of the base lists and this is not the first filter in
            ' the chain, the input is replaced by the previous filter's output. For example,
            ' FilterNumber 3 reads lotto_filter2.txt and writes lotto_filter3.txt. CInt(CStr(...))
            ' returns the same number.
            If filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) OrElse
                filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) OrElse
                filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) OrElse
                filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) OrElse
                filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) OrElse
                filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) Then

                If FilterNumber <> 1 Then
                    filterFile = $"lotto_filter{CInt((CStr(FilterNumber - 1)))}.txt"
                    FilterFileSave = $"lotto_filter{CInt(CStr(FilterNumber))}.txt"
                    DbCount(filterFile)
                Else
                    FilterFileSave = "lotto_filter1.txt"
                    DbCount(filterFile)
                End If
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
            End If
        End If

        ' With nothing to read, outside save, test and AutoRun modes, the form is reset to
        ' Finished and the constructor returns before any file is touched.
        If SaveACF = False AndAlso Test_Mode = False AndAlso My.Settings.AutoRun = False AndAlso FileLength <= 0 Then
            Next_File = False
            FrmPBFS.lblFilterName.Text = "Finished...": FrmPBFS.Label5.Text = "Finished..." : FrmPBFS.lblMatch.Text = "..."
            FrmPBFS.WaitC8.Visible = False : FrmPBFS.picCheck08.Visible = True : FrmPBFS.EnableControlsFR()
            filterFile = "Smart_List.txt"
            Dim C As Integer
            C = FrmPBFS.tabPBFS.TabPages.Count : FrmPBFS.tabPBFS.SelectedIndex = 0
            Exit Sub
        End If

        If FileLength <> 0 OrElse SaveACF OrElse Test_Mode Then
            FrmPBFS.picCheck08.Visible = False
            FrmPBFS.WaitC8.Visible = True
            FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"

            If Not FrmPBFS.chkBoxSL.CheckState = CheckState.Checked AndAlso Not Test_Mode Then
                If IO.File.Exists(FileDel) Then
                    IO.File.Delete(FileDel)
                End If
            End If

            ' Both test-mode logs are opened for append on every record, so they are cleared here
            ' to hold only this run.
            If Test_Mode = True Then
                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter8.txt"
                If IO.File.Exists(FileDel) Then
                    IO.File.Delete(FileDel)
                End If

                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter8.txt"
                If IO.File.Exists(FileDel) Then
                    IO.File.Delete(FileDel)
                End If
            End If

            ' FailedF(n) becomes 1 when check n hits for the current record. Indexes 1 to 13 are
            ' used and reset after each record. Save(1) is the only Save entry read by a check.
            Dim FailedF(50) As Integer
            Dim Save(40) As Integer
            FrmPBFS.lblFilterName.Text = "(Last Drawing Powerball Number)"
            FrmPBFS.Label5.Text = "Running Filter..."
            FrmPBFS.Label7.Text = "Calculating Combinations:"
            FrmPBFS.percent8.Text = "Calculating..."
            FrmPBFS.picCheck08.Visible = False
            FrmPBFS.WaitC8.Visible = True
            My.Application.DoEvents()
            ' Test mode always reads the test list and sets Start_Total back to zero.
            If Test_Mode Then
                filterFile = "Smart_List--(Test).txt"
                DbCount(filterFile)
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
                Start_Total = 0
            End If

            ' The count is taken again because filterFile may have been changed above, and the
            ' arrays below are sized from it.
            If SaveACF OrElse Test_Mode Then
                DbCount(filterFile)
                FileLength = CountTotal
            End If
            Dim f(FileLength) As String
            Dim fd(FileLength) As String

            Using sr As New StreamReader($"{My.Application.Info.DirectoryPath}/Database/Filters/{filterFile}")

                Dim Last_Number(7) As String
                Dim Last_Number_Odd(7) As String
                Dim Last_Number_Even(7) As String

                While sr.Peek >= 0
                    ' In test mode, each record also advances the two test counters and runs
                    ' Last15WithSingles before the checks.
                    If Test_Mode = True Then
                        TestModeiCount += 1
                        TestModeiCount_T += 1
                        Dim LL15 As New Last15
                        LL15.Last15WithSingles()
                    End If
                    ' Each line is read as fixed-width two-character fields at columns 1, 4, 7,
                    ' 10, 13 and 16, as in "03 12 15 20 33 07". The _Odd arrays take the second
                    ' digit of each field and the _Even arrays take the first.
                    i += 1 : f(i) = sr.ReadLine() : Last_Number(6) = Mid(f(i), 16, 2) : Last_Number(5) = Mid(f(i), 13, 2) : Last_Number(4) = Mid(f(i), 10, 2) : Last_Number(3) = Mid(f(i), 7, 2) : Last_Number(2) = Mid(f(i), 4, 2) : Last_Number(1) = Mid(f(i), 1, 2) : Last_Number_Odd(6) = Mid(Last_Number(6), 2, 1) : Last_Number_Odd(5) = Mid(Last_Number(5), 2, 1) : Last_Number_Odd(4) = Mid(Last_Number(4), 2, 1) : Last_Number_Odd(3) = Mid(Last_Number(3), 2, 1) : Last_Number_Odd(2) = Mid(Last_Number(2), 2, 1) : Last_Number_Odd(1) = Mid(Last_Number(1), 2, 1) : Last_Number_Even(6) = Mid(Last_Number(6), 1, 1) : Last_Number_Even(5) = Mid(Last_Number(5), 1, 1) : Last_Number_Even(4) = Mid(Last_Number(4), 1, 1) : Last_Number_Even(3) = Mid(Last_Number(3), 1, 1) : Last_Number_Even(2) = Mid(Last_Number(2), 1, 1) : Last_Number_Even(1) = Mid(Last_Number(1), 1, 1)

                    ' These values depend only on BothLast_PBA, so every record gets the same
                    ' results.
                    Save(1) = Math.Abs(Val(BothLast_PBA(1))) + 20
                    Save(2) = Math.Abs(Val(BothLast_PBA(3))) + 20
                    Save(3) = Math.Abs(Val(BothLast_PBA(1))) + 21
                    Save(4) = Math.Abs(Val(BothLast_PBA(1))) + 22
                    Save(5) = Math.Abs(Val(BothLast_PBA(1))) + 30
                    Save(6) = Math.Abs(Val(BothLast_PBA(3))) + 30
                    Save(7) = Math.Abs(Val(BothLast_PBA(1))) + 31
                    Save(8) = Math.Abs(Val(BothLast_PBA(1))) + 32
                    Save(9) = Math.Abs(Val(BothLast_PBA(1))) + 40
                    Save(10) = Math.Abs(Val(BothLast_PBA(2))) + 40
                    Save(11) = Math.Abs(Val(BothLast_PBA(3))) + 41
                    Save(12) = Math.Abs(Val(BothLast_PBA(1))) + 41
                    Save(13) = Math.Abs(Val(BothLast_PBA(1))) + 42
                    Save(14) = (Math.Abs(Val(BothLast_PBA(1))) * 2 + 1)
                    Save(15) = (Math.Abs(Val(BothLast_PBA(2))) * 2 + 1)
                    Save(16) = (Math.Abs(Val(BothLast_PBA(3))) * 2 + 1)
                    Save(17) = (Math.Abs(Val(BothLast_PBA(3))) * 2)
                    Save(18) = (Math.Abs(Val(BothLast_PBA(4))) * 2 + 1)
                    Save(19) = (Math.Abs(Val(BothLast_PBA(4))) * 2)
                    Save(20) = (Math.Abs(Val(BothLast_PBA(4))) * 2 + 2)
                    Save(21) = (Math.Abs(Val(BothLast_PBA(4))) * 2 + 3)
                    Save(22) = (Math.Abs(Val(BothLast_PBA(4))) * 2 + 4)
                    Save(23) = (Math.Abs(Val(BothLast_PBA(1))) * 2 - 1)
                    Save(24) = (Math.Abs(Val(BothLast_PBA(2))) * 2 - 1)
                    Save(25) = (Math.Abs(Val(BothLast_PBA(3))) * 2 - 1)
                    Save(26) = (Math.Abs(Val(BothLast_PBA(4))) * 2 - 1)
                    Save(27) = (Math.Abs(Val(BothLast_PBA(4))) * 2 - 2)
                    Save(28) = (Math.Abs(Val(BothLast_PBA(4))) * 2 - 3)
                    Save(29) = (Math.Abs(Val(BothLast_PBA(4))) * 2 - 4)

                    ' Save(1) and Save(2) are overwritten here. A value under 10 gets 10 added and
                    ' any other value is kept. For example, "7" gives 17 and "23" gives 23.
                    For x = 1 To 2
                        If Val(BothLast_PBA(x)) < 10 Then
                            Save(x) = Math.Abs(Val(BothLast_PBA(x))) + 10
                        Else : Save(x) = Val(BothLast_PBA(x))
                        End If
                    Next


                    ' When BothLast_PBA(1) is below 8, Save(3) to Save(6) are all set to 1.
                    ' Otherwise 12 gives Save(3)=6, Save(4)=18, Save(5)=12 and Save(6)=19.
                    If Val(BothLast_PBA(1)) < 8 Then
                        Save(3) = 1
                        Save(4) = 1
                        Save(5) = 1
                        Save(6) = 1
                    Else
                        Save(3) = Math.Abs(Val(BothLast_PBA(1))) - 6
                        Save(5) = Val(BothLast_PBA(1))
                        Save(4) = Math.Abs(Val(BothLast_PBA(1))) + 6
                        Save(6) = Math.Abs(Val(BothLast_PBA(1))) + 7
                    End If

                    ' Check 1 hits when any of the first five numbers equals any of
                    ' BothLast_PBA(1) to BothLast_PBA(25), so that array needs at least 25
                    ' entries. A record whose first number is 1 skips this check.
                    If Val(Last_Number(1)) <> 1 Then
                        For x = 1 To 25
                            For y = 1 To 5
                                If Val(Last_Number(y)) = Val(BothLast_PBA(x)) Then
                                    FailedF(1) = 1
                                End If
                            Next
                        Next
                    End If


                    For x = 4 To 5
                        If Val(Last_Number(x)) = Val(Save(1)) Then
                            FailedF(2) = 1
                        End If
                    Next

                    For x = 3 To 5
                        ' Check 3 compares against a number built by joining two values' digits.
                        ' For example, FirstLastA(1)="2" and SecondLast_PBA(1)="5" give "25",
                        ' which is 25. If the joined text is empty or too long, CInt raises an
                        ' error that stops the run.
                        If Val(Last_Number(x)) = CInt(Val(FirstLastA(1)) & Val(SecondLast_PBA(1))) Then
                            FailedF(3) = 1
                        End If
                    Next
                    For x = 4 To 5
                        If Val(Last_Number(x)) = CInt(Val(FirstLast_PBA(1)) & Val(SecondLastA(1))) Then
                            FailedF(4) = 1
                        End If
                        If Val(Last_Number(x)) = CInt(Val(FirstLastA(3)) & Val(FirstLast_PBA(1))) Then
                            FailedF(5) = 1
                        End If
                    Next
                    If Val(Last_Number(2)) = CInt(Val(SecondLast_PBA(1)) & Val(FirstLastA(2))) Then
                        FailedF(5) = 1
                    End If
                    If Val(Last_Number(3)) = CInt(Val(SecondLast_PBA(1)) & Val(FirstLastA(2))) Then
                        FailedF(5) = 1
                    End If
                    If Val(Last_Number(5)) = CInt(Val(SecondLast_PBA(1)) & Val(FirstLastA(2))) Then
                        FailedF(5) = 1
                    End If

                    ' Check 6 tests positions 1, 3, 4 and 5 against FirstLast_PBA(1) followed by
                    ' FirstLastA(3).
                    If Val(Last_Number(1)) = CInt(Val(FirstLast_PBA(1)) & Val(FirstLastA(3))) Then
                        FailedF(6) = 1
                    End If
                    If CInt(Val(Last_Number(3))) = CInt(Val(FirstLast_PBA(1)) & Val(FirstLastA(3))) Then
                        FailedF(6) = 1
                    End If
                    If CInt(Val(Last_Number(4))) = CInt(Val(FirstLast_PBA(1)) & Val(FirstLastA(3))) Then
                        FailedF(6) = 1
                    End If
                    If CInt(Val(Last_Number(5))) = CInt(Val(FirstLast_PBA(1)) & Val(FirstLastA(3))) Then
                        FailedF(6) = 1
                    End If

                    ' Check 7 scans all five main numbers against two joined pairs that end in
                    ' FirstLast_PBA(1).
                    For x = 1 To 5
                        If Val(Last_Number(x)) = CInt(Val(FirstLastA(3)) & Val(FirstLast_PBA(1))) Then
                            FailedF(7) = 1
                        End If

                        If Val(Last_Number(x)) = CInt(Val(FirstLastA(4)) & Val(FirstLast_PBA(1))) Then
                            FailedF(7) = 1
                        End If
                    Next

                    ' Check 8 is a direct comparison with no digit joining.
                    If Val(Last_Number(2)) = Val(FirstLast_PBA(1)) Then
                        FailedF(8) = 1
                    End If


                    ' Check 9 tests positions 3 to 5 against SecondLast_PBA(1) joined with
                    ' FirstLast_PBA(4).
                    For x = 3 To 5
                        If Val(Last_Number(x)) = CInt(Val(SecondLast_PBA(1)) & Val(FirstLast_PBA(4))) Then
                            FailedF(9) = 1
                        End If
                    Next


                    ' Check 10 tests only the first three positions.
                    If Val(Last_Number(1)) = CInt(Val(FirstLastA(5)) & Val(FirstLast_PBA(1))) Then
                        FailedF(10) = 1
                    End If
                    If Val(Last_Number(2)) = CInt(Val(FirstLastA(5)) & Val(FirstLast_PBA(1))) Then
                        FailedF(10) = 1
                    End If
                    If Val(Last_Number(3)) = CInt(Val(FirstLastA(5)) & Val(FirstLast_PBA(1))) Then
                        FailedF(10) = 1
                    End If

                    ' Check 11 tests the first two numbers against five joined pairs. The first
                    ' and fourth pairs are the same.
                    For x = 1 To 2
                        If Val(Last_Number(x)) = CInt(Val(SecondLastA(5)) & Val(SecondLast_PBA(1))) Then
                            FailedF(11) = 1
                        End If

                        If Val(Last_Number(x)) = CInt(Val(FirstLastA(5)) & Val(SecondLast_PBA(1))) Then
                            FailedF(11) = 1
                        End If
                        If Val(Last_Number(x)) = CInt(Val(SecondLast_PBA(1)) & Val(FirstLastA(5))) Then
                            FailedF(11) = 1
                        End If

                        If Val(Last_Number(x)) = CInt(Val(SecondLastA(5)) & Val(SecondLast_PBA(1))) Then
                            FailedF(11) = 1
                        End If
                        If Val(Last_Number(x)) = CInt(Val(SecondLast_PBA(1)) & Val(SecondLastA(5))) Then
                            FailedF(11) = 1
                        End If
                    Next


                    ' Check 12 hits when position 2, 4 or 5 equals BothLast_PBA(1).
                    If Val(Last_Number(2)) = Val(BothLast_PBA(1)) Then
                        FailedF(12) = 1
                    End If
                    If Val(Last_Number(4)) = Val(BothLast_PBA(1)) Then
                        FailedF(12) = 1
                    End If
                    If Val(Last_Number(5)) = Val(BothLast_PBA(1)) Then
                        FailedF(12) = 1
                    End If

                    ' & binds tighter than =, so this compares two joined strings. For example,
                    ' BothLastA "5" and "12" give "512", and Last_Number "05" and "12" give Val
                    ' values 5 and 12, also "512".
                    If Val(BothLastA(1)) & Val(BothLastA(2)) = Val(Last_Number(1)) & Val(Last_Number(2)) Then
                        FailedF(13) = 1
                    End If

                    'Save Data
                    Save1(1) = CBool(FailedF(1) <= 1)
                    Save1(2) = CBool(FailedF(2) = 0)
                    Save1(3) = CBool(FailedF(3) = 0)
                    Save1(4) = CBool(FailedF(4) = 0)
                    Save1(5) = CBool(FailedF(5) <= 1)
                    Save1(6) = CBool(FailedF(6) <= 1)
                    Save1(7) = CBool(FailedF(7) <= 1)
                    Save1(8) = CBool(FailedF(8) = 0)
                    Save1(9) = CBool(FailedF(9) = 0)
                    Save1(10) = CBool(FailedF(10) = 0)
                    Save1(11) = CBool(FailedF(11) = 0)
                    Save1(12) = CBool(FailedF(12) = 0)
                    Save1(13) = CBool(FailedF(13) = 1)



                    ' Skip_Total becomes the number of checks, out of 13, that this record passed.
                    ' Each failing check number is also written to the console.
                    For x = 1 To 13
                        If Save1(x) = True Then
                            Skip_Total += 1
                        End If

                        If Save1(x) = False Then
                            Console.WriteLine("Fail | Filter 8: " & x)
                        End If
                    Next

                    Console.WriteLine("Skip Total | Filter 8: " & Skip_Total)

                    If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then
                        Dim FilePathF As String = $"{My.Application.Info.DirectoryPath}\Database\Previous\TestMode\Failed\Filter8.txt"
                        Dim failedNumbers As New List(Of String)()
                        Try
                            Dim lines As String() = File.ReadAllLines(FilePathF)
                            failedNumbers.AddRange(lines.Where(Function(line) line.Length >= 2).Select(Function(line) line.Substring(line.Length - 2)))
                            For Each failedNumber As String In failedNumbers.Distinct().ToArray()
                                For x = 1 To 13
                                    If CInt(failedNumber) = x Then
                                        Save1(x) = FailedF(x) >= 0
                                    End If
                                Next
                            Next
                        Catch ex As Exception
                            Console.WriteLine("Error: " & ex.Message)
                        End Try
                    End If

                    FilterN(8) = x

                    If Test_Mode = True Then
                        For x = 1 To 13
                            If Save1(x) = False Then
                                ' The check number is padded to two digits. Values from 10 to 13
                                ' are already two digits.
                                If x = 1 Then : yF = "01" : End If
                                If x = 2 Then : yF = "02" : End If
                                If x = 3 Then : yF = "03" : End If
                                If x = 4 Then : yF = "04" : End If
                                If x = 5 Then : yF = "05" : End If
                                If x = 6 Then : yF = "06" : End If
                                If x = 7 Then : yF = "07" : End If
                                If x = 8 Then : yF = "08" : End If
                                If x = 9 Then : yF = "09" : End If
                                If x > 9 Then : yF = x : End If

                                ' A Skip_Total of 0 is written as "00".
                                If Skip_Total = 0 Then : sF = "00" : End If
                                If Skip_Total = 1 Then : sF = "01" : End If
                                If Skip_Total = 2 Then : sF = "02" : End If
                                If Skip_Total = 3 Then : sF = "03" : End If
                                If Skip_Total = 4 Then : sF = "04" : End If
                                If Skip_Total = 5 Then : sF = "05" : End If
                                If Skip_Total = 6 Then : sF = "06" : End If
                                If Skip_Total = 7 Then : sF = "07" : End If
                                If Skip_Total = 8 Then : sF = "08" : End If
                                If Skip_Total = 9 Then : sF = "09" : End If
                                If Skip_Total > 9 Then : sF = Skip_Total : End If

                                Dim failedPath As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter8.txt"
                                Using swA As New StreamWriter(failedPath, True)
                                    swA.Write(sF & " " & Last_Number(1) & " " & Last_Number(2) & " " & Last_Number(3) & " " & Last_Number(4) & " " & Last_Number(5) & " " & yF & vbCrLf)
                                    swA.Close()
                                End Using
                            End If
                        Next
                        ' After the failed lines, one summary line per record is appended to the
                        ' test-mode log. It holds the padded pass count and the five numbers,
                        ' without a check number.
                        If Skip_Total = 0 Then : sF = "00" : End If
                        If Skip_Total = 1 Then : sF = "01" : End If
                        If Skip_Total = 2 Then : sF = "02" : End If
                        If Skip_Total = 3 Then : sF = "03" : End If
                        If Skip_Total = 4 Then : sF = "04" : End If
                        If Skip_Total = 5 Then : sF = "05" : End If
                        If Skip_Total = 6 Then : sF = "06" : End If
                        If Skip_Total = 7 Then : sF = "07" : End If
                        If Skip_Total = 8 Then : sF = "08" : End If
                        If Skip_Total = 9 Then : sF = "09" : End If
                        If Skip_Total > 9 Then : sF = Skip_Total : End If
                        Dim testModePath As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter8.txt"
                        Using sw As New StreamWriter(testModePath, True)
                            sw.Write(sF & " " & Last_Number(1) & " " & Last_Number(2) & " " & Last_Number(3) & " " & Last_Number(4) & " " & Last_Number(5) & vbCrLf)
                            sw.Close()
                        End Using
                    End If

                    ' When AutoSetA is on and chkBoxSL is checked, the pass count is stored in
                    ' SATM(8) and ASAF is raised.
                    If AutoSetA = True AndAlso FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                        SATM(8) = Skip_Total : ASAF = True
                    End If

                    If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked Then
                        ' When the first number equals some A8(y), the lower bound sAF8 is taken
                        ' from pac8(y). If the count option is also checked, asCount8 wins because
                        ' it is assigned second. A8 and pac8 need at least 300 entries.
                        For x = 1 To 51 : For y = 1 To 300
                                If Val(Last_Number(1)) = x AndAlso x = Val(A8(y)) Then
                                    If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked Then
                                        SetAnswers.sAF8.Text = Val(pac8(y))
                                    End If
                                    If SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                                        SetAnswers.sAF8.Text = Val(asCount8)
                                    End If
                                End If
                            Next : Next
                    End If


                    ' Skip_Total_TM counts passes among checks 1, 5, 6 and 7. As noted above,
                    ' these always pass, so the >= 4 test below holds whenever the count starts
                    ' from 0.
                    If Save1(1) = True Then : Skip_Total_TM += 1 : End If
                    If Save1(5) = True Then : Skip_Total_TM += 1 : End If
                    If Save1(6) = True Then : Skip_Total_TM += 1 : End If
                    If Save1(7) = True Then : Skip_Total_TM += 1 : End If
                    Console.WriteLine("Skip Total TM (Filter 8): " & Skip_Total_TM)

                    ' A record matches when its pass count lies within the inclusive range in sAF8
                    ' and sAF8b. For example, bounds 10 and 13 with Skip_Total 11 match.
                    ' Non-numeric text in either box makes CInt raise an error.
                    If Skip_Total >= CInt(SetAnswers.sAF8.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF8b.Text) AndAlso Skip_Total_TM >= 4 Then
                        Next_File = True
                        FrmPBFS.lblMatch.Text = "Match"
                        ResultsSave += 1
                        ' Matched records are stored from index 1 up and written out after the
                        ' read loop. ResultsSave is not reset here, so its starting value must
                        ' leave room in the array.
                        Fd(ResultsSave) = $"{Last_Number(1)} {Last_Number(2)} {Last_Number(3)} {Last_Number(4)} {Last_Number(5)} {Last_Number(6)}"
                        frmPBFS.Ft += 1 : frmPBFS.lblFT.Text = frmPBFS.Ft
                    Else
                        fnm += 1 : With FrmPBFS : .lblMatch.Text = "No Match" : .lblFNM.Text = fnm : .lblDT.Text = Val(.lblDT.Text) - 1 : End With
                    End If

                    ' The per-record state must be cleared here because nothing else sets FailedF
                    ' entries back to 0. Without this, one hit would fail every later record.
                    Skip_Total = 0 : Skip_Total_TM = 0
                    For x = 1 To 13
                        Save1(x) = False
                        FailedF(x) = 0
                    Next

                    x = 0 : SavePlace += 1
                    ' The UI refreshes only every 120 records to keep the loop fast. For example,
                    ' i=240 of 1000 shows 24% and the current six numbers.
                    If i Mod 120 = 0 Then
                        With FrmPBFS.PBarMain : .Maximum = FileLength : .Minimum = 0 : .Value = i : TaskbarManager.Instance.SetProgressValue(i, .Maximum) : End With
                        With FrmPBFS : .lblB1.Text = Last_Number(1) : .lblB2.Text = Last_Number(2) : .lblB3.Text = Last_Number(3) : .lblB4.Text = Last_Number(4) : .lblB5.Text = Last_Number(5) : .lblB6.Text = Last_Number(6) : End With
                        FrmPBFS.lblRemaining_Time.Text = $"Remaining Time: {SecsHHMMSS(Remain_Time)}"
                        FrmPBFS.percentage.Text = $"{CInt((i / FileLength * 100))}%" : FrmPBFS.percent8.Text = $"Running {FrmPBFS.percentage.Text}" : FrmPBFS.Label5.Text = $"Running Filter... ({FrmPBFS.percentage.Text}) Complete"
                        My.Application.DoEvents()
                    End If
                End While
            End Using

            ' With no matches, filterFile points back to the previous stage's output. For example,
            ' FilterNumber 3 gives lotto_filter2.txt.
            If ResultsSave = 0 Then : filterFile = $"lotto_filter{CInt(CStr(FilterNumber - 1))}.txt" : End If


            ' Matches are appended to the output file, and each slot is cleared once written.
            ' Events are pumped every 100 lines to keep the form responsive.
            If SaveACF = False AndAlso Test_Mode = False AndAlso ResultsSave <> 0 Then
                FrmPBFS.lblMatch.Text = "(Please Wait...)"
                Using SW As New StreamWriter($"{Path}{FilterFileSave}", True)
                    For x = 1 To ResultsSave
                        FrmPBFS.percent8.Text = $"Saving {CInt((x / ResultsSave * 100))}%"
                        FrmPBFS.Label5.Text = $"Saving Results... {CInt((x / ResultsSave * 100))}%"
                        With FrmPBFS.PBarMain : .Maximum = ResultsSave : .Minimum = 0 : .Value = x : End With
                        SW.WriteLine(Fd(x))
                        Fd(x) = Nothing
                        If x Mod 100 = 0 Then
                            My.Application.DoEvents()
                        End If
                    Next
                End Using
            End If

            FrmPBFS.lblMatch.Text = "(Please Wait...)" : FrmPBFS.Label5.Text = "Cleaning..." : FrmPBFS.percent8.Text = "Cleaning..." : My.Application.DoEvents()
            ' Both record arrays are released before the forced collection below.
            f = Nothing : fd = Nothing
        End If

        With FrmPBFS
            .ChkFilter8.Enabled = True : .lblFilterName.Text = "Finished..." : .Label5.Text = "Finished..." : .lblMatch.Text = "..." : .WaitC8.Visible = False : .picCheck08.Visible = True : .percent8.Text = "Finished" : TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)
            GC.Collect() : GC.WaitForPendingFinalizers()
            Dim remainingAtEnd As String = .lblDT.Text
            ' The two conditions cannot both be true: the first needs save and test modes off, the
            ' second needs one of them on. So at most one of them moves to the next filter number
            ' and starts a new run through CmdStartm_Click.
            If remainingAtEnd <> "0" AndAlso SaveACF = False AndAlso Test_Mode = False Then : FilterNumber += 1 : .CmdStartm_Click(Nothing, EventArgs.Empty) : End If
            If SaveACF OrElse Test_Mode Then : FilterNumber += 1 : .CmdStartm_Click(Nothing, EventArgs.Empty) : End If

            ' When nothing remains and AutoRun is on, sAF8 is lowered by one and saved to
            ' sAf8.txt. For example, 5 becomes 4. The filter is then run again on the original
            ' list until sAF8 reaches 0, when controls are enabled and filterFile goes back to
            ' Smart_List.txt.
            If remainingAtEnd = "0" Then
                If My.Settings.AutoRun Then
                    filterFile = SaveFilterFile
                    If CInt(SetAnswers.sAF8.Text) <> 0 Then
                        Dim Count As Integer = SetAnswers.sAF8.Text : Count -= 1 : SetAnswers.sAF8.Text = CStr(Count)
                        ' The file is deleted first because the writer opens it for append. This
                        ' leaves only the new count in it.
                        Dim filePath1 As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf8.txt") : If File.Exists(filePath1) Then : File.Delete(filePath1) : End If
                        Dim filePath2 As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf8.txt")
                        Using sW As New StreamWriter(filePath2, True) : sW.Write(Count) : End Using
                        FrmPBFS.ChkFilter8.Checked = True : filterFile = SaveFilterFile
                        FrmPBFS.CmdStartm_Click(Nothing, EventArgs.Empty)
                    Else
                        .EnableControlsFR() : filterFile = "Smart_List.txt"
                    End If
                Else
                    .EnableControlsFR() : filterFile = "Smart_List.txt"
                End If
            End If
        End With
    End Sub
End Class
End Namespace
