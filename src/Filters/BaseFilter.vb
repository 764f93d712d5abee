Imports System.IO
Imports Microsoft.WindowsAPICodePack.Taskbar

Namespace Filters
Public MustInherit Class BaseFilter

    ''' <summary>The filter's number N: its ChkFilterN, WaitCN, picCheckNN, percentN and sAFN boxes.</summary>
    Protected ReadOnly Number As Integer
    ''' <summary>The number of checks K that Score returns.</summary>
    Protected ReadOnly Checks As Integer
    ''' <summary>The text lblFilterName shows while the filter runs.</summary>
    Protected ReadOnly FilterName As String

    Protected Sub New(number As Integer, Optional checks As Integer = 0, Optional filterName As String = "")
        Me.Number = number
        Me.Checks = checks
        Me.FilterName = filterName
    End Sub

    ''' <summary>
    ''' The pass flags of one line, indexes 1 to Checks: a check passes (True) when it finds no
    ''' hit. n(1) to n(5) are the white balls, n(6) the Powerball.
    ''' </summary>
    Protected Overridable Function Score(n() As Integer) As Boolean()
        Return New Boolean(Checks) {}
    End Function

    ''' <summary>The filter's edit link, hidden while it runs; Nothing when it has none.</summary>
    Protected Overridable ReadOnly Property EditLink As Control
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>White ball k of past drawing d (d = 1 the newest), as Last15 loads them.</summary>
    Protected Shared Function Drawn(d As Integer, k As Integer) As Integer
        Return CInt(Val(BothLastA(5 * (d - 1) + k)))
    End Function

    ''' <summary>The Powerball of past drawing d (d = 1 the newest).</summary>
    Protected Shared Function DrawnPB(d As Integer) As Integer
        Return CInt(Val(BothLast_PBA(d)))
    End Function

    ' This is a shared UI update
    Protected Sub UpdateProgress(stepNumber As Integer, totalSteps As Integer, message As String, frm As FrmPBFS)
        frm.Label5.Text = $"{message} ({stepNumber} of {totalSteps})"
        frm.Controls.Find($"percent{Number}", True)(0).Text = $"{message} ({stepNumber} of {totalSteps})"
        ' DoEvents lets the labels repaint during long work, but queued UI events can also run
        ' here.
        Application.DoEvents()
    End Sub

    Protected Sub ReplaceFileOperations(filterFile As String, ByRef FileLength As Integer)

        If File.Exists($"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}") Then
            ' DbCount must run before CountTotal is read.
            DbCount(filterFile)
            FileLength = CountTotal
        Else
            FileLength = 0  ' File doesn't exist, set FileLength to 0
        End If
    End Sub

    Protected Sub RefactorProgressUpdates()
        UpdateProgress(1, 6, "Loading Database...", FrmPBFS)
    End Sub

    Protected Sub DeleteFileSafe(filePath As String)
        Try
            If File.Exists(filePath) Then
                File.Delete(filePath)
            End If
        Catch ex As IOException
            ' Only IOException is caught and logged; other exceptions reach the caller.
            Console.WriteLine($"Error deleting file '{filePath}': {ex.Message}")
        End Try
    End Sub

    Protected Sub CreateFileSafe(filePath As String)
        Try
            If Not File.Exists(filePath) Then
                ' The stream closes at once, leaving an empty file; an existing file is never
                ' truncated.
                Using fileStream As FileStream = File.Create(filePath)
                End Using
            End If
        Catch ex As IOException
            Console.WriteLine($"Error creating file '{filePath}': {ex.Message}")
        End Try
    End Sub

    Protected Function IsValidHotColdPattern(hot As Integer, cold As Integer) As Boolean
        Dim validPatterns As New HashSet(Of (Integer, Integer)) From {
        (1, 0),  ' This is most prolific
        (2, 1),  ' This noted
        (3, 0),  ' Noted
        (3, 1),  ' Noted
        (1, 1),  ' Noted
        (2, 0),  ' Noted
        (0, 1),  ' This is new pattern and is huge and missed a lot of draws.
        (2, 2)  ' Testing
        }

        ' Order matters: hot 2, cold 1 is allowed, while hot 1, cold 2 is not.
        Return validPatterns.Contains((hot, cold))
    End Function


    ''' <summary>
    ''' The whole run of a filter scored by Score, step by step as Filter27 does it: input list and
    ''' resume, chain files, test-mode logs, answer range, saving, finish, next filter and AutoRun.
    ''' </summary>
    Protected Sub RunFilter()
        Dim dataPath As String = My.Application.Info.DirectoryPath
        Dim percent As Control = FrmPBFS.Controls.Find($"percent{Number}", True)(0)
        Dim waitC As Control = FrmPBFS.Controls.Find($"WaitC{Number}", True)(0)
        Dim picCheck As Control = FrmPBFS.Controls.Find($"picCheck{Number:00}", True)(0)
        Dim chkFilter As CheckBox = DirectCast(FrmPBFS.Controls.Find($"ChkFilter{Number}", True)(0), CheckBox)
        Dim sAF As Control = SetAnswers.Controls($"sAF{Number}")
        Dim sAFb As Control = SetAnswers.Controls($"sAF{Number}b")
        ' Scores and failed-check numbers are padded to two digits, three when there are more than
        ' 99 checks, so the skip-failed read-back below can take the last digits of a line.
        Dim digits As String = If(Checks > 99, "000", "00")
        If EditLink IsNot Nothing Then EditLink.Visible = False

        filterFile = GetFilterFileName(filterFile)
        SaveFilterFile = filterFile
        If File.Exists($"{dataPath}\Database\Filters\{filterFile}") Then
            DbCount(filterFile)
            FileLength = CInt(CountTotal)
        Else
            FileLength = 0
        End If

        x = 0
        y = 0
        z = 0
        i = 0
        ' Resume runs only when the chosen list has records: it becomes lotto_filter30.txt and the
        ' numbering restarts at lotto_filter1.txt.
        If FileLength <> 0 AndAlso FilterResumeClicked = True Then
            Dim filterFile30 As String = $"{dataPath}\Database\Filters\lotto_filter30.txt"
            Dim lottoFilterFile As String = $"{dataPath}\Database\Filters\{filterFile}"
            FilterNumber = 1
            FilterFileSave = "lotto_filter1.txt"
            If File.Exists(lottoFilterFile) Then
                If File.Exists(filterFile30) AndAlso Not String.Equals(lottoFilterFile, filterFile30, StringComparison.OrdinalIgnoreCase) Then File.Delete(filterFile30)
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

        If FilterNumber < 1 Then FilterNumber = 1

        FrmPBFS.Label5.Text = "Loading Database..."
        percent.Text = "Loading Database..."
        My.Application.DoEvents()

        ' Step 1 reads the base list, step N reads lotto_filter{N-1}.txt; step N writes
        ' lotto_filter{N}.txt. A resumed lotto_filter30.txt is read as it is.
        If SaveACF = False AndAlso Test_Mode = False Then
            If {"Smart_List.txt", "Smart_List_Test.txt", "Smart_List_Small.txt", "MostCommon.txt", "Smart_List--(Test).txt", "Smart_List-Test.txt"}.Contains(filterFile, StringComparer.OrdinalIgnoreCase) Then
                If FilterNumber <> 1 Then
                    filterFile = $"lotto_filter{FilterNumber - 1}.txt"
                    FilterFileSave = $"lotto_filter{FilterNumber}.txt"
                Else
                    FilterFileSave = "lotto_filter1.txt"
                End If
                DbCount(filterFile)
                FileLength = CInt(CountTotal)
                FrmPBFS.lblDT.Text = FileLength
            End If
            ' Nothing to read and AutoRun off: the chain stops here.
            If My.Settings.AutoRun = False AndAlso FileLength <= 0 Then
                Next_File = False
                FrmPBFS.lblFilterName.Text = "Finished..."
                FrmPBFS.Label5.Text = "Finished..."
                FrmPBFS.lblMatch.Text = "..."
                waitC.Visible = False
                picCheck.Visible = True
                FrmPBFS.EnableControlsFR()
                filterFile = "Smart_List.txt"
                FrmPBFS.tabPBFS.SelectedIndex = 0
                Exit Sub
            End If
        End If

        If FileLength <> 0 OrElse SaveACF = True OrElse Test_Mode = True Then
            picCheck.Visible = False
            waitC.Visible = True

            ' Results are appended, so an old output file is removed first unless chkBoxSL is
            ' checked; in test mode both logs are cleared instead.
            FileDel = $"{dataPath}/Database/Filters/{FilterFileSave}"
            If Not FrmPBFS.chkBoxSL.CheckState = CheckState.Checked AndAlso Test_Mode = False Then
                If File.Exists(FileDel) Then File.Delete(FileDel)
            End If
            Dim testModeLog As String = $"{dataPath}/Database/Previous/TestMode/Filter{Number}.txt"
            Dim failedLog As String = $"{dataPath}/Database/Previous/TestMode/Failed/Filter{Number}.txt"
            If Test_Mode = True Then
                If File.Exists(testModeLog) Then File.Delete(testModeLog)
                If File.Exists(failedLog) Then File.Delete(failedLog)
            End If

            FrmPBFS.lblFilterName.Text = FilterName
            FrmPBFS.Label5.Text = "Running Filter..."
            FrmPBFS.Label7.Text = "Calculating Combinations:"
            percent.Text = "Calculating..."
            FrmPBFS._cFmFt = 0
            FrmPBFS._cFmSfn = 0
            My.Application.DoEvents()
            i = 0
            If Test_Mode = True Then
                filterFile = "Smart_List--(Test).txt"
                DbCount(filterFile)
                FileLength = CInt(CountTotal)
                FrmPBFS.lblDT.Text = FileLength
                Start_Total = 0
            End If
            If SaveACF = True OrElse Test_Mode = True Then
                DbCount(filterFile)
                FileLength = CInt(CountTotal)
            End If

            Dim skipFailed As Boolean = SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked
            Dim cycle As Boolean = SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked
            Dim count As Boolean = SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked
            ' A{N}, pac{N} and asCount{N} of mdlPublic, for the Cycle/Count options.
            Dim answerA As String() = DirectCast(GetType(mdlPublic).GetField($"A{Number}").GetValue(Nothing), String())
            Dim answerPac As String() = DirectCast(GetType(mdlPublic).GetField($"pac{Number}").GetValue(Nothing), String())
            Dim answerCount As String = CStr(GetType(mdlPublic).GetField($"asCount{Number}").GetValue(Nothing))
            Dim failedChecks As String() = Nothing

            Dim itemSave(FileLength) As String
            Using reader As New StreamReader($"{dataPath}/Database/Filters/{filterFile}")
                Do While reader.Peek >= 0
                    If Test_Mode = True Then ' Each record of Smart_List--(Test) is scored against the drawings before it.
                        TestModeiCount += 1
                        Dim last15Run As New Last15()
                        last15Run.Last15WithSingles()
                    End If
                    i += 1
                    Dim line As String = reader.ReadLine
                    ' Two-digit numbers at positions 1, 4, 7, 10, 13 and 16.
                    Dim bit(6) As String
                    Dim n(6) As Integer
                    For x = 1 To 6
                        bit(x) = Mid$(line, 3 * x - 2, 2)
                        n(x) = CInt(Val(bit(x)))
                    Next

                    Dim passed As Boolean() = Score(n)
                    For x = 1 To Checks
                        Save1(x) = passed(x)
                        If Save1(x) = True Then Skip_Total += 1
                        If Save1(x) = False Then Console.WriteLine($"Fail | Filter {Number}: {x}")
                    Next
                    Console.WriteLine($"Skip Total | Filter {Number}: {Skip_Total}")

                    ' Checks named in the failed log count as passed; Skip_Total is already summed,
                    ' so only the failed log below sees it. In test mode the log grows as the run
                    ' goes, so it is read again for each line.
                    If skipFailed Then
                        Try
                            If failedChecks Is Nothing OrElse Test_Mode = True Then
                                failedChecks = File.ReadAllLines(failedLog).Where(Function(l) l.Length >= digits.Length).Select(Function(l) l.Substring(l.Length - digits.Length)).Distinct().ToArray()
                            End If
                            For Each failed As String In failedChecks
                                If CInt(failed) >= 1 AndAlso CInt(failed) <= Checks Then Save1(CInt(failed)) = True
                            Next
                        Catch ex As Exception
                            failedChecks = Nothing
                            Console.WriteLine("Error: " & ex.Message)
                        End Try
                    End If

                    FilterN(Number) = Checks + 1

                    If Test_Mode = True Then
                        sF = Format(Skip_Total, digits)
                        Using writer As New StreamWriter(failedLog, True)
                            For x = 1 To Checks
                                If Save1(x) = False Then
                                    yF = Format(x, digits)
                                    writer.Write(sF & " " & bit(1) & " " & bit(2) & " " & bit(3) & " " & bit(4) & " " & bit(5) & " " & yF & vbCrLf)
                                End If
                            Next
                        End Using
                        Using writer As New StreamWriter(testModeLog, True)
                            writer.Write(sF & " " & bit(1) & " " & bit(2) & " " & bit(3) & " " & bit(4) & " " & bit(5) & vbCrLf)
                        End Using
                    End If

                    If AutoSetA = True AndAlso FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                        SATM(Number) = CStr(Skip_Total)
                        ASAF = True
                    End If

                    ' A first number from 1 to 51 found in A{N} sets the lower answer bound; with
                    ' both options checked the count option wins.
                    If cycle OrElse count Then
                        For y = 1 To 300
                            If n(1) >= 1 AndAlso n(1) <= 51 AndAlso n(1) = Val(answerA(y)) Then
                                If cycle Then sAF.Text = Val(answerPac(y))
                                If count Then sAF.Text = Val(answerCount)
                            End If
                        Next
                    End If

                    If Skip_Total >= CInt(sAF.Text) AndAlso Skip_Total <= CInt(sAFb.Text) Then
                        Next_File = True
                        FrmPBFS.lblMatch.Text = "Match"
                        ResultsSave += 1
                        itemSave(ResultsSave) = bit(1) & " " & bit(2) & " " & bit(3) & " " & bit(4) & " " & bit(5) & " " & bit(6)
                        FrmPBFS.Ft += 1
                        FrmPBFS.lblFT.Text = FrmPBFS.Ft
                    Else
                        Fnm += 1
                        FrmPBFS.lblMatch.Text = "No Match"
                        FrmPBFS.lblFNM.Text = Fnm
                        FrmPBFS.lblDT.Text = CStr(Val(FrmPBFS.lblDT.Text) - 1)
                    End If

                    For x = 1 To Checks
                        Save1(x) = False
                    Next
                    Skip_Total = 0
                    Skip_Total_TM = 0

                    If i Mod 120 = 0 Then
                        With FrmPBFS.PBarMain
                            .Maximum = FileLength
                            .Minimum = 0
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
                        percent.Text = String.Format("Running {0}", FrmPBFS.percentage.Text)
                        FrmPBFS.Label5.Text = String.Format("Running Filter... ({0}) Complete", FrmPBFS.percentage.Text)
                        My.Application.DoEvents()
                    End If
                Loop
            End Using

            ' If nothing was kept, filterFile points back to the previous step's output.
            If ResultsSave = 0 Then filterFile = $"lotto_filter{FilterNumber - 1}.txt"

            If SaveACF = False AndAlso Test_Mode = False AndAlso ResultsSave <> 0 Then
                FrmPBFS.lblMatch.Text = "(Please Wait...)"
                Using writer As New StreamWriter(Path & FilterFileSave, True)
                    For x = 1 To ResultsSave
                        percent.Text = String.Format("Saving {0}%", CInt(x / ResultsSave * 100))
                        FrmPBFS.Label5.Text = String.Format("Saving Results... {0}%", CInt(x / ResultsSave * 100))
                        With FrmPBFS.PBarMain
                            .Maximum = ResultsSave
                            .Minimum = 0
                            .Value = x
                        End With
                        writer.WriteLine(itemSave(x))
                        itemSave(x) = Nothing
                        If x Mod 100 = 0 Then My.Application.DoEvents()
                    Next
                End Using
            End If
            FrmPBFS.lblMatch.Text = "(Please Wait...)"
            FrmPBFS.Label5.Text = "Cleaning..."
            percent.Text = "Cleaning..."
            My.Application.DoEvents()
            Erase itemSave
        End If

        With FrmPBFS
            If EditLink IsNot Nothing Then EditLink.Visible = True
            .Label49.Enabled = True
            chkFilter.Enabled = True
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            waitC.Visible = False
            picCheck.Visible = True
            percent.Text = "Finished"
            TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)
            GC.Collect()
            GC.WaitForPendingFinalizers()

            ' Records remain: the next checked filter starts at once. In ACF and test modes the
            ' chain always moves on.
            Dim remainingAtEnd As String = .lblDT.Text
            If remainingAtEnd <> "0" AndAlso SaveACF = False AndAlso Test_Mode = False Then
                FilterNumber += 1
                .CmdStartm_Click(Nothing, EventArgs.Empty)
            End If
            If SaveACF = True OrElse Test_Mode = True Then
                FilterNumber += 1
                .CmdStartm_Click(Nothing, EventArgs.Empty)
            End If

            If remainingAtEnd = "0" Then
                If My.Settings.AutoRun = True Then
                    filterFile = SaveFilterFile
                    ' Nothing kept with AutoRun on: the lower bound drops by one, is saved, and the
                    ' filter runs again on the original list, until the bound reaches 0.
                    If CInt(sAF.Text) <> 0 Then
                        Dim decrementedValue As Integer = CInt(sAF.Text) - 1
                        sAF.Text = decrementedValue
                        File.WriteAllText(System.IO.Path.Combine(dataPath, "Database", "Answers", $"sAf{Number}.txt"), CStr(decrementedValue))
                        chkFilter.Checked = True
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
