' Runs the odd/even stage of a chain of filters over a text file of six-number lines, and all of
' the work happens inside the Filter18 constructor. It picks the input file from shared state: a
' resumed file, one of the smart-list names, or the previous stage's lotto_filterN output. It then
' reads each line, counts how many of the first five numbers CheckOddNumber reports as odd or
' even, and keeps the lines whose pass count falls inside the bounds typed into SetAnswers. Kept
' lines are buffered and appended to lotto_filterN.txt, while test mode instead appends pass and
' fail records under Database\Previous\TestMode. When done it starts the next filter through
' CmdStartm_Click, restarts with a lowered lower bound under AutoRun, or re-enables the form, and
' throughout it shares module-level globals such as FilterFile, FilterNumber, FileLength,
' Skip_Total and ResultsSave with the other filters.
Imports System.IO
Imports PB_Filter_System.MdlFileLength
Imports PB_Filter_System.MdlOddEven
Imports PB_Filter_System.mdlPublic
Imports PB_Filter_System.MdlConvertToSec
Imports Microsoft.WindowsAPICodePack.Taskbar
Namespace Filters
Public Class Filter18
    Public Sub New()
        FrmPBFS.Label46.Visible = False
        ' SaveFilterFile keeps the resolved name so the AutoRun branch at the end can restore
        ' FilterFile after the stages below have overwritten it.
        FilterFile = GetFilterFileName(FilterFile)
        SaveFilterFile = FilterFile
        If File.Exists(String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, FilterFile)) Then
            DbCount(FilterFile)
            FileLength = CountTotal
        Else
            FileLength = 0
        End If
        ' These globals are shared counters; x in particular is read later by FilterN(18), so it
        ' starts each run at 0.
        x = 0
        y = 0
        z = 0
        i = 0
        ' Resuming moves the chosen file aside as lotto_filter30.txt and restarts the chain at
        ' stage 1. Without a resume, FileLength is forced to 0 here, so only a smart-list input,
        ' SaveACF or Test_Mode can keep the run going below.
        If FileLength <> 0 AndAlso FilterResumeClicked = True Then
            Dim left As String = String.Format("{0}\Database\Filters\lotto_filter30.txt", My.Application.Info.DirectoryPath)
            Dim right As String = String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, FilterFile)
            FilterNumber = 1
            FilterFileSave = "lotto_filter1.txt"
            If File.Exists(right) Then
                ' Rename raises an error when the target already exists, so any old
                ' lotto_filter30.txt is removed first. Both this step and the rename are skipped
                ' when the two paths name the same file.
                If File.Exists(left) AndAlso Not String.Equals(right, left, StringComparison.OrdinalIgnoreCase) Then
                    File.Delete(left)
                End If
                If Not String.Equals(right, left, StringComparison.OrdinalIgnoreCase) Then Rename(right, left)
                FilterFile = "lotto_filter30.txt"
                DbCount(FilterFile)
                FileLength = CountTotal
                ' lblDT holds the count of lines still in play; unmatched lines decrement it, and
                ' its final text decides what happens after the run.
                FrmPBFS.lblDT.Text = FileLength
                FilterResumeClicked = False
                FrmPBFS.CmbResume.Text = String.Empty
            Else
                FileLength = 0
            End If
        Else
            FileLength = 0
        End If
        ' Keeps FilterNumber at least 1, so the previous-stage name built from FilterNumber - 1
        ' never goes below lotto_filter0.txt.
        If FilterNumber < 1 Then
            FilterNumber = 1
        End If
        FrmPBFS.Label5.Text = "Loading Database..."
        FrmPBFS.percent18.Text = "Loading Database..."
        ' Lets the form repaint the loading text before the blocking file work starts.
        My.Application.DoEvents()
        If SaveACF = False AndAlso Test_Mode = False Then
            If FilterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) _
            OrElse FilterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) _
            OrElse FilterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) _
            OrElse FilterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) _
            OrElse FilterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) _
            OrElse FilterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) Then
                ' Past stage 1, the input is the previous stage's output and the output is this
                ' stage's number. For example, FilterNumber = 4 reads lotto_filter3.txt and writes
                ' lotto_filter4.txt, whereas stage 1 reads the smart list itself.
                If Not FilterNumber = 1 Then
                    FilterFile = String.Format("lotto_filter{0}.txt", CInt(CStr(FilterNumber - 1)))
                    FilterFileSave = String.Format("lotto_filter{0}.txt", CInt(CStr(FilterNumber)))
                    DbCount(FilterFile)
                Else
                    FilterFileSave = "lotto_filter1.txt"
                    DbCount(FilterFile)
                End If
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
            End If
        End If
        ' With nothing to process in a normal, non-AutoRun run, the form is put into its finished
        ' state, FilterFile is reset to Smart_List.txt and the first tab is shown before leaving
        ' early.
        If SaveACF = False AndAlso Test_Mode = False AndAlso My.Settings.AutoRun = False AndAlso FileLength <= 0 Then
            Next_File = False
            FrmPBFS.lblFilterName.Text = "Finished..."
            FrmPBFS.Label5.Text = "Finished..."
            FrmPBFS.lblMatch.Text = "..."
            FrmPBFS.WaitC18.Visible = False
            FrmPBFS.picCheck18.Visible = True
            FrmPBFS.EnableControlsFR()
            FilterFile = "Smart_List.txt"
            Dim tabCount = FrmPBFS.tabPBFS.TabPages.Count
            FrmPBFS.tabPBFS.SelectedIndex = 0
            Exit Sub
        Else
            If FileLength <> 0 OrElse SaveACF = True OrElse Test_Mode = True Then
                FrmPBFS.picCheck18.Visible = False
                FrmPBFS.WaitC18.Visible = True
                FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFileSave)
                ' The result writer below opens its file in append mode, so an old output of the
                ' same name is deleted first unless chkBoxSL is checked.
                If Not FrmPBFS.chkBoxSL.CheckState = CheckState.Checked AndAlso Test_Mode = False Then
                    If File.Exists(FileDel) Then
                        File.Delete(FileDel)
                    End If
                End If
                ' Both test-mode files are also written in append mode, so they are cleared here
                ' to hold only this run's records.
                If Test_Mode = True Then
                    FileDel = String.Format("{0}/Database/Previous/TestMode/Filter18.txt", My.Application.Info.DirectoryPath)
                    If File.Exists(FileDel) Then
                        File.Delete(FileDel)
                    End If
                    FileDel = String.Format("{0}/Database/Previous/TestMode/Failed/Filter18.txt", My.Application.Info.DirectoryPath)
                    If File.Exists(FileDel) Then
                        File.Delete(FileDel)
                    End If
                End If
                ' Format Next Filter Name.
                FrmPBFS.lblFilterName.Text = "(ODD / Even)"
                FrmPBFS.Label5.Text = "Running Filter..."
                FrmPBFS.Label7.Text = "Calculating Combinations:"
                FrmPBFS.percent18.Text = "Calculating..."
                FrmPBFS._cFmFt = 0
                FrmPBFS._cFmSfn = 0
                ' Filter Code Below Here.
                Dim Odd As Integer = 0
                Dim Even As Integer = 0
                Dim Total As Integer = 0
                ' In ACF or test mode the branches above may have left FileLength at 0, so the
                ' input is counted again before the arrays are sized.
                If SaveACF = True OrElse Test_Mode = True Then
                    DbCount(FilterFile)
                    FileLength = CountTotal
                End If
                ' VB array bounds are inclusive, so each array has FileLength + 1 slots and the
                ' code uses indices 1 to FileLength. The input must therefore not hold more lines
                ' than DbCount reported.
                Dim tArray(FileLength) As String
                Dim rArray(FileLength) As String
                i = 0
                Using reader As New StreamReader(String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFile))
                    While reader.Peek() >= 0
                        ' Update Progress Bar.
                        i += 1
                        tArray(i) = reader.ReadLine()
                        Dim B(7) As String ' Lotto Numbers
                        ' Fields are two characters wide and start every third column. For
                        ' example, "03 14 22 31 45 12" gives B(1) = "03" through B(6) = "12"; only
                        ' B(1) to B(5) are tested for parity, and B(6) is carried into the output.
                        B(6) = Mid(tArray(i), 16, 2)
                        B(5) = Mid(tArray(i), 13, 2)
                        B(4) = Mid(tArray(i), 10, 2)
                        B(3) = Mid(tArray(i), 7, 2)
                        B(2) = Mid(tArray(i), 4, 2)
                        B(1) = Mid(tArray(i), 1, 2)

                        ' Val turns "03" into 3 for the check, and a False result from
                        ' CheckOddNumber counts the number as even, while anything else counts it
                        ' as odd.
                        If CheckOddNumber(CInt(Val(B(1)))) = False Then
                            Even += 1
                        Else
                            Odd += 1
                        End If
                        If CheckOddNumber(CInt(Val(B(2)))) = False Then
                            Even += 1
                        Else
                            Odd += 1
                        End If
                        If CheckOddNumber(CInt(Val(B(3)))) = False Then
                            Even += 1
                        Else
                            Odd += 1
                        End If
                        If CheckOddNumber(CInt(Val(B(4)))) = False Then
                            Even += 1
                        Else
                            Odd += 1
                        End If
                        If CheckOddNumber(CInt(Val(B(5)))) = False Then
                            Even += 1
                        Else
                            Odd += 1
                        End If
                        'Filter Extras---------------------------------------------------------------
                        If (Odd = 3 AndAlso Even = 2) OrElse (Odd = 2 AndAlso Even = 3) OrElse (Odd = 4 AndAlso Even = 1) _
OrElse (Odd = 5 AndAlso Even = 0) OrElse (Odd = 0 AndAlso Even = 5) OrElse (Odd = 1 AndAlso Even = 4) Then
                            Total = 1
                        End If
                        '----------------------------------------------------------------------------
                        Save1(1) = Total = 1
                        ' Filter Pass Counter.
                        If Save1(1) = True Then
                            ' Skip_Total is the line's pass count compared against the SetAnswers
                            ' bounds; it is cleared at the end of every line.
                            Skip_Total += 1
                        End If
                        If Save1(1) = False Then
                            Console.WriteLine("Fail | Filter 18: 1")
                        End If
                        ' Display Error List.
                        Console.WriteLine("Odd | Even | Filter 18: " & CStr(Odd) & " | " & CStr(Even))
                        ' Skip Test Mode Answers.
                        If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then
                            Dim filePath As String = String.Format("{0}\Database\Previous\TestMode\Failed\Filter18.txt", My.Application.Info.DirectoryPath)
                            Dim answers As New List(Of String)()
                            Try
                                ' Read all lines from the file.
                                answers.AddRange(File.ReadAllLines(filePath).
    Where(Function(line) line.Length >= 2).
    Select(Function(line) line.Substring(line.Length - 2)))
                                ' Find unique lines.
                                Dim resultAnswer As String() = answers.Distinct().ToArray()
                                For Each item As String In resultAnswer
                                    For x = 1 To 1
                                        If CInt(item) = x Then
                                            Save1(x) = Total >= 0
                                        End If
                                    Next
                                Next
                            Catch ex As Exception ' Handle generic exceptions (optional).
                                Console.WriteLine("Error: " & ex.Message)
                            End Try
                        End If
                        ' Each For x = 1 To 1 loop leaves x at 2 when it finishes. FilterN(18)
                        ' therefore gets 2 once such a loop has run, and otherwise the 0 set in
                        ' the constructor.
                        FilterN(18) = x
                        If Test_Mode = True Then
                            For x = 1 To 1
                                If Save1(x) = False Then
                                    ' A single pass is padded to "01"; larger values are written
                                    ' unpadded, and a value of 0 is written as "00".
                                    If x = 1 Then yF = "01"
                                    ' With x limited to 1 by the loop, yF is always "01" here.
                                    If x > 1 Then yF = x
                                    If Skip_Total = 0 Then sF = "00"
                                    If Skip_Total = 1 Then sF = "01"
                                    If Skip_Total > 1 Then sF = Skip_Total
                                    Dim fileTest As String = String.Format("{0}/Database/Previous/TestMode/Failed/Filter18.txt", My.Application.Info.DirectoryPath)
                                    Using writer As New StreamWriter(fileTest, True)
                                        writer.Write(sF & " " & B(1) & " " & B(2) & " " & B(3) & " " & B(4) & " " & B(5) & " " & yF & vbCrLf)
                                        writer.Close()
                                    End Using
                                End If
                            Next x
                            If Skip_Total = 0 Then sF = "00"
                            If Skip_Total = 1 Then sF = "01"
                            If Skip_Total > 1 Then sF = Skip_Total
                            Dim fileTrue As String = String.Format("{0}/Database/Previous/TestMode/Filter18.txt", My.Application.Info.DirectoryPath)
                            ' Every line, passing or not, is appended to the main test-mode file
                            ' with its padded pass count, so that file mirrors the whole input.
                            Using writer As New StreamWriter(fileTrue, True)
                                writer.Write(sF & " " & B(1) & " " & B(2) & " " & B(3) & " " & B(4) & " " & B(5) & vbCrLf)
                                writer.Close()
                            End Using
                        End If
                        ' Display default filter results.
                        If AutoSetA = True AndAlso FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                            ' SATM(18) records the last line's pass count for the automatic answer
                            ' setup, and ASAF flags that a value was stored.
                            SATM(18) = Skip_Total
                            ASAF = True
                        End If
                        ' Update results listbox.
                        If Skip_Total >= CInt(SetAnswers.sAF18.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF18b.Text) Then
                            FrmPBFS.lblMatch.Text = "Match"
                            ResultsSave += 1
                            ' Matches are buffered from index ResultsSave onward and written out
                            ' only after the whole input has been read.
                            rArray(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", B(1), B(2), B(3), B(4), B(5), B(6))
                            FrmPBFS.Ft += 1
                            FrmPBFS.lblFT.Text = FrmPBFS.Ft
                        Else
                            Fnm += 1
                            FrmPBFS.lblMatch.Text = "No Match"
                            FrmPBFS.lblFNM.Text = Fnm
                            ' The remaining count shown in lblDT drops by one for each rejected
                            ' line; its final text decides the follow-up at the end.
                            FrmPBFS.lblDT.Text = Val(FrmPBFS.lblDT.Text) - 1
                        End If
                        ' Nothing assigned to an Integer is 0, so these lines reset the per-line
                        ' counters before the next read.
                        Total = Nothing
                        Even = Nothing
                        Odd = Nothing
                        Skip_Total = Nothing
                        Save1(1) = False
                        ' UI updates run only every 120 lines to keep the loop fast. For example,
                        ' i = 600 of FileLength = 2400 shows 25%.
                        If i Mod 120 = 0 Then
                            With FrmPBFS.PBarMain
                                .Maximum = FileLength
                                .Minimum = 0
                                .Value = i
                                TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                            End With
                            With FrmPBFS
                                .lblB1.Text = B(1)
                                .lblB2.Text = B(2)
                                .lblB3.Text = B(3)
                                .lblB4.Text = B(4)
                                .lblB5.Text = B(5)
                                .lblB6.Text = B(6)
                                FrmPBFS.lblRemaining_Time.Text = String.Format("Remaining Time: {0}", SecsHhmmss(Remain_Time))
                                FrmPBFS.percentage.Text = String.Format("{0}%", CInt((i / FileLength) * 100))
                                FrmPBFS.percent18.Text = String.Format("Running {0}", FrmPBFS.percentage.Text)
                                FrmPBFS.Label5.Text = String.Format("Running Filter... ({0}) Complete", FrmPBFS.percentage.Text)
                                My.Application.DoEvents()
                            End With
                        End If
                    End While
                End Using
                ' With no matches, FilterFile points back at the previous stage's file; at stage 1
                ' that name is lotto_filter0.txt.
                If ResultsSave = 0 Then
                    FilterFile = String.Format("lotto_filter{0}.txt", CInt(CStr(FilterNumber - 1)))
                End If
                If SaveACF = False AndAlso Test_Mode = False AndAlso Not ResultsSave = 0 Then
                    FrmPBFS.lblMatch.Text = "(Please Wait...)"
                    ' The writer appends to the folder held in Path, which is why the old output
                    ' was deleted before the run. Each slot is cleared after writing, and DoEvents
                    ' runs every 100 rows.
                    Using writer As New StreamWriter(String.Format("{0}{1}", Path, FilterFileSave), True)
                        For x = 1 To ResultsSave
                            FrmPBFS.percent18.Text = String.Format("Saving {0}%", CInt(((x) / ResultsSave) * 100))
                            FrmPBFS.Label5.Text = String.Format("Saving Results... {0}%", CInt(((x) / ResultsSave) * 100))
                            With FrmPBFS.PBarMain
                                .Maximum = ResultsSave
                                .Minimum = 0
                                .Value = x
                            End With
                            writer.WriteLine(rArray(x))
                            rArray(x) = vbNullString
                            If x Mod 100 = 0 Then
                                My.Application.DoEvents()
                            End If
                        Next x
                    End Using
                End If
                ' Cleanup Application.
                FrmPBFS.lblMatch.Text = "(Please Wait...)"
                FrmPBFS.Label5.Text = "Cleaning..."
                FrmPBFS.percent18.Text = "Cleaning..."
                My.Application.DoEvents()
                ' Dropping both arrays, together with the GC.Collect below, frees the buffers
                ' sized to the whole input before the next filter starts.
                tArray = Nothing
                rArray = Nothing
            End If
        End If
        ' Complete Filter.
        With FrmPBFS
            .Label46.Visible = True
            .ChkFilter18.Enabled = True
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .WaitC18.Visible = False
            .picCheck18.Visible = True
            .percent18.Text = "Finished"
            TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)
            GC.Collect()
            GC.WaitForPendingFinalizers()
            Dim remainingAtEnd As String = FrmPBFS.lblDT.Text
            ' A nonzero remaining count in a normal run moves to the next stage number and starts
            ' it at once. ACF and test runs always advance, whatever the count.
            If Not remainingAtEnd = "0" AndAlso SaveACF = False AndAlso Test_Mode = False Then
                FilterNumber = FilterNumber + 1
                FrmPBFS.CmdStartm_Click(Nothing, EventArgs.Empty)
            End If
            ' Click button to run next filter.
            If SaveACF = True OrElse Test_Mode = True Then
                FilterNumber = FilterNumber + 1
                FrmPBFS.CmdStartm_Click(Nothing, EventArgs.Empty)
            End If
            ' Continue AutoRun.
            If remainingAtEnd = "0" Then
                If My.Settings.AutoRun = True Then
                    FilterFile = SaveFilterFile
                    If Not CInt(SetAnswers.sAF18.Text) = 0 Then
                        Dim Clines As Integer = CInt(SetAnswers.sAF18.Text)
                        Clines -= 1 ' Line Number to Remove.
                        SetAnswers.sAF18.Text = Clines
                        Dim fileDel1 As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf18.txt")
                        If File.Exists(fileDel1) Then
                            File.Delete(fileDel1)
                        End If
                        Dim sAf18 As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf18.txt")
                        Using writer As New StreamWriter(sAf18, True)
                            writer.Write(Clines)
                        End Using
                        FrmPBFS.ChkFilter18.Checked = True
                        FilterFile = SaveFilterFile
                        FrmPBFS.CmdStartm_Click(Nothing, EventArgs.Empty)
                    Else
                        ' A lower bound already at 0 ends the loop: controls are re-enabled and
                        ' the input resets to Smart_List.txt.
                        .EnableControlsFR()
                        FilterFile = "Smart_List.txt"
                    End If
                Else
                    .EnableControlsFR()
                    FilterFile = "Smart_List.txt"
                End If
            End If
        End With
    End Sub
End Class
End Namespace
