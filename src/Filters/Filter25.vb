' Runs a hot/cold filter pass over a file of number combinations and keeps the rows whose count of
' passed checks falls inside an answer range set on screen. The constructor first rebuilds
' statistics files under Database/HotCold. ProcessFiles tags each Smart List test line with hot,
' cold and neutral counts, and the scale and probability methods read those tagged lines, each
' rewriting NumberScaleResults.txt. CalculateProbabilityAndPredict runs last and sets numberStr
' for the row loop. The constructor then resolves the input and output filter files, scores each
' row with four checks against LotteryNumberExtractor's warm/hot and cool/cold arrays and
' numberStr, and appends matching rows. At the end it starts the next pass through
' FrmPBFS.CmdStartm_Click.
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Taskbar

Namespace Filters
Public Class Filter25
    Inherits BaseFilter
    ''' <summary>
    ''' Holds the two-digit numbers that CalculateProbabilityAndPredict last selected, and the row
    ''' loop builds its third check from them. That method has to run before the loop, because a
    ''' Nothing value here makes the HashSet constructor throw ArgumentNullException.
    ''' </summary>
    Public numberStr As String()
    ''' <summary>
    ''' CompareAndCount resets these totals for each line, so the Hot, Cold and Neutral values
    ''' written for each line are counts for that line alone.
    ''' </summary>
    Private hotCount As Integer = 0
    Private coldCount As Integer = 0
    Private neutralCount As Integer = 0
    ''' <summary>
    ''' Path of a file whose lines hold integer CheckState values. The constructor applies them to
    ''' frmChangeHotColdNeut.ckbEnableHCN, and the last line read decides the final state.
    ''' </summary>
    Private ReadOnly chkStateHCN As String = FilePathManager.ChkStateHCNFile
    Public nsC As Integer = 0
    ''' <summary>
    ''' Source lines that ProcessFiles tags with hot, cold and neutral counts to build
    ''' ComparisonResults.txt.
    ''' </summary>
    Private smartListTestPath As String = FilePathManager.SmartListTestFile
    ''' <summary>
    ''' Shows the same step text on both labels, so step 2 of 6 gives "Calculating Stats... (2 of
    ''' 6)". It then pumps pending UI messages so the form repaints during the long synchronous run.
    ''' </summary>
    Private Sub UpdateProgress([step] As Integer, totalSteps As Integer, message As String, form As FrmPBFS)
        form.Label5.Text = $"{message} ({[step]} of {totalSteps})"
        form.percent25.Text = $"{message} ({[step]} of {totalSteps})"
        My.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Deletes only when the file exists. An IOException is written to the console and swallowed,
    ''' but other exceptions such as UnauthorizedAccessException still reach the caller.
    ''' </summary>
    Private Sub DeleteFileSafe(ByVal filePath As String)
        Try
            If File.Exists(filePath) Then
                File.Delete(filePath)
            End If
        Catch ex As IOException
            Console.WriteLine($"Error deleting file '{filePath}': {ex.Message}")
        End Try
    End Sub
    ''' <summary>
    ''' Creates an empty file only when none exists, so existing content is kept rather than
    ''' truncated. The Using block closes the handle at once so that later readers and writers can
    ''' open the file. Only IOException is caught.
    ''' </summary>
    Private Sub CreateFileSafe(ByVal filePath As String)
        Try
            If Not File.Exists(filePath) Then
                Using fs As FileStream = File.Create(filePath)
                End Using
            End If
        Catch ex As IOException
            Console.WriteLine($"Error creating file '{filePath}': {ex.Message}")
        End Try
    End Sub
    ''' <summary>
    ''' Accepts a (hot, cold) pair only when it is one of the eight listed pairs. For example (2, 1)
    ''' passes while (0, 0) and (4, 0) fail. The row loop turns a pass into its fourth check.
    ''' </summary>
    Private Function IsValidHotColdPattern(hot As Integer, cold As Integer) As Boolean
        Dim validPatterns As New HashSet(Of (Integer, Integer)) From {
            (1, 0), (2, 1), (3, 0), (3, 1), (1, 1), (2, 0), (0, 1), (2, 2)
        }
        Return validPatterns.Contains((hot, cold))
    End Function
    ''' <summary>
    ''' The constructor runs the whole filter: statistics files first, then the row loop, then
    ''' chaining to the next filter. A failure in ProcessFiles is logged, and an empty
    ''' ComparisonResults.txt is created if none exists. The later steps then read whatever that
    ''' file holds.
    ''' </summary>
    Public Sub New()
        MyBase.New(25)
        ' The statistics steps run in a fixed order. ComparisonResults.txt must exist before the
        ' other steps read it. CalculateProbabilityAndPredict goes last because it sets numberStr
        ' for the row loop and leaves the final content of NumberScaleResults.txt.
        UpdateProgress(1, 6, "Calculating Stats...", FrmPBFS)
        Try
            Call ProcessFiles()
        Catch ex As Exception
            Console.WriteLine($"Unexpected error during processing: {ex.Message}")
            ' The fallback empty file lets the later statistics steps open it without a
            ' FileNotFoundException, and with no lines their tallies stay at zero.
            CreateFileSafe($"{My.Application.Info.DirectoryPath}/Database/HotCold/ComparisonResults.txt")
        End Try
        UpdateProgress(2, 6, "Calculating Stats...", FrmPBFS)
        Call CalculateScale()
        UpdateProgress(3, 6, "Calculating Stats...", FrmPBFS)
        Call CalculateScaleWithStatuses()
        UpdateProgress(4, 6, "Extracting Hot/Cold Numbers...", FrmPBFS)
        Call CalculateProbabilityAndPredictScale()
        UpdateProgress(5, 6, "Calculating Stats...", FrmPBFS)
        Call CalculateProbabilityAndPredictHighScale()
        UpdateProgress(6, 6, "Calculating Stats...", FrmPBFS)
        Call CalculateProbabilityAndPredict()
        FrmPBFS.Label5.Text = "Extracting Hot/Cold Numbers..."
        FrmPBFS.percent25.Text = "Extracting..."
        My.Application.DoEvents()
        ' The two arrays are matched by exact string comparison against the two-character fields
        ' cut from each row. An entry only matches when it has the same two-digit form, so "5"
        ' never equals "05".
        Dim instance = LotteryNumberExtractor.ExtractLotteryNumbers()
        Dim warmHotArray As String() = instance.WarmHotArray
        Dim coolColdArray As String() = instance.CoolColdArray
        ' For one row, statusCounts(1) to (4) hold the warm/hot count, the cool/cold count, the
        ' numberStr hit flag and the pattern flag. They are zeroed at the end of each row.
        Dim statusCounts(20) As Integer
        FrmPBFS.Label48.Visible = False
        ' SaveFilterFile keeps the resolved name so that an AutoRun restart can return to it after
        ' filterFile is changed further down.
        filterFile = GetFilterFile.GetFilterFileName(filterFile)
        SaveFilterFile = filterFile
        If File.Exists($"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}") Then
            DbCount(filterFile)
            FileLength = CountTotal
        Else
            FileLength = 0
        End If
        x = 0
        y = 0
        z = 0
        i = 0
        If FileLength <> 0 Then
            ' Only a resume click keeps a non-zero length here. In every other case FileLength
            ' stays zero until the Smart List branch below recounts it.
            If FilterResumeClicked = True Then
                Dim pastDir As String = $"{My.Application.Info.DirectoryPath}\Database\Filters\lotto_filter30.txt"
                Dim processDir As String = $"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}"
                ' A resume restarts numbering: the current file is moved to lotto_filter30.txt and
                ' read from there, and output goes to lotto_filter1.txt.
                FilterNumber = 1
                FilterFileSave = "lotto_filter1.txt"
                If File.Exists(processDir) Then
                    ' Rename fails when the target already exists, so the old lotto_filter30.txt
                    ' is removed first. Both steps are skipped when the current file already is
                    ' that file, because deleting it would lose the input.
                    If File.Exists(pastDir) AndAlso Not String.Equals(processDir, pastDir, StringComparison.OrdinalIgnoreCase) Then
                        File.Delete(pastDir)
                    End If
                    If Not String.Equals(processDir, pastDir, StringComparison.OrdinalIgnoreCase) Then Rename(processDir, pastDir)
                    filterFile = "lotto_filter30.txt"
                    DbCount(filterFile)
                    FileLength = CountTotal
                    FrmPBFS.lblDT.Text = CType(FileLength, String)
                    FilterResumeClicked = False
                    FrmPBFS.CmbResume.Text = String.Empty
                Else
                    FileLength = 0
                End If
            Else
                FileLength = 0
            End If
        Else
            FileLength = 0
        End If
        ' A value below 1 would build an input name such as lotto_filter-1.txt in the branch
        ' below, so it is raised to 1, the first pass.
        If FilterNumber < 1 Then FilterNumber = 1
        FrmPBFS.Label5.Text = "Loading Database..."
        FrmPBFS.percent25.Text = "Loading Database..."
        My.Application.DoEvents()
        If SaveACF = False And Test_Mode = False Then
            ' When the run starts from one of these base lists, pass N reads the previous pass's
            ' output and writes its own. For example FilterNumber 3 reads lotto_filter2.txt and
            ' writes lotto_filter3.txt, while pass 1 reads the base list itself.
            If filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) OrElse
                filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) OrElse
                filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) OrElse
                filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) OrElse
                filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) OrElse
                filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) Then
                If Not FilterNumber = 1 Then
                    filterFile = "lotto_filter" & CType(FilterNumber - 1, String) & ".txt"
                    FilterFileSave = "lotto_filter" & CType(FilterNumber, String) & ".txt"
                    DbCount(filterFile)
                Else
                    FilterFileSave = "lotto_filter1.txt"
                    DbCount(filterFile)
                End If
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = CType(FileLength, String)
            End If
        End If
        DBCountPrevious(FilterFilePrevious)
        ' In a normal manual run with nothing to read, the filter marks itself finished,
        ' re-enables the controls, resets filterFile to Smart_List.txt and selects the first tab
        ' (tabCount - tabCount is 0), all without chaining.
        If SaveACF = False And Test_Mode = False Then
            If My.Settings.AutoRun = False Then
                If FileLength <= 0 Then
                    Next_File = False
                    FrmPBFS.lblFilterName.Text = "Finished..."
                    FrmPBFS.Label5.Text = "Finished..."
                    FrmPBFS.lblMatch.Text = "..."
                    FrmPBFS.WaitC25.Visible = False
                    FrmPBFS.picCheck25.Visible = True
                    FrmPBFS.EnableControlsFR()
                    filterFile = "Smart_List.txt"
                    Dim tabCount As Integer = FrmPBFS.tabPBFS.TabPages.Count
                    FrmPBFS.tabPBFS.SelectedIndex = tabCount - tabCount
                    Exit Sub
                End If
            End If
        End If
        ' Save mode and test mode enter the row loop even when FileLength is zero.
        If Not FileLength = 0 OrElse SaveACF = True OrElse Test_Mode = True Then
            FrmPBFS.picCheck25.Visible = False
            FrmPBFS.WaitC25.Visible = True
            FileDel = $"{FilePathManager.FiltersDirectory}/{FilterFileSave}"
            ' Results are appended later, so the old output is deleted first unless chkBoxSL is
            ' checked or test mode is on. Without the delete, rows from an earlier run would stay
            ' ahead of the new ones.
            If Not FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                If Not Test_Mode = True Then
                    DeleteFileSafe(FileDel)
                End If
            End If
            ' The test-mode logs are appended once per row, so they are cleared here to hold only
            ' this run.
            If Test_Mode = True Then
                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter25.txt"
                DeleteFileSafe(FileDel)
                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter25.txt"
                DeleteFileSafe(FileDel)
                FileDel = $"{My.Application.Info.DirectoryPath}/Database/HotCold/Hot-Cold-Neutral.txt" : DeleteFileSafe(FileDel)
            End If
            FrmPBFS.lblFilterName.Text = "(Hot / Cold Filter)"
            FrmPBFS.Label5.Text = "Running Filter..."
            FrmPBFS.Label7.Text = "Calculating Combinations:"
            FrmPBFS.percent25.Text = "Calculating..."
            FrmPBFS._cFmFt = 0 : FrmPBFS._cFmSfn = 0
            My.Application.DoEvents()
            ' Test mode always reads Smart_List--(Test).txt, whatever file was resolved above.
            If Test_Mode = True Then
                filterFile = "Smart_List--(Test).txt"
                DbCount(filterFile)
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = CType(FileLength, String)
                Start_Total = 00
            End If
            ' ReadFile's result is not used. When the check file is missing, ReadFile throws
            ' FileNotFoundException, which derives from IOException, so it is logged here and the
            ' checkbox assignment after it is skipped.
            Try
                CreateFileSafe($"{FilePathManager.HotColdDirectory}/Hot-Cold-Neutral.txt")
                ReadFile(chkStateHCN) '<---------------------------Hot/Cold/Neutral Check File Call
                frmChangeHotColdNeut.ckbEnableHCN.CheckState = False
            Catch ex As IOException
                Console.WriteLine($"Error creating file '{chkStateHCN}': {ex.Message}")
            End Try
            CreateFileSafe($"{FilePathManager.HotColdDirectory}/Hot-Cold-Neutral.txt")
            Try
                ' Each line is cast to an integer CheckState and assigned in turn, so the last
                ' line decides the state. A non-numeric line raises InvalidCastException, which is
                ' logged and ends the read.
                Using reader As New StreamReader(chkStateHCN)
                    While reader.Peek() >= 0
                        Dim HCNvariable As CheckState = CType(reader.ReadLine(), Integer)
                        frmChangeHotColdNeut.ckbEnableHCN.CheckState = HCNvariable
                    End While
                End Using
            Catch ex As IOException
                Console.WriteLine($"Error reading file '{chkStateHCN}': {ex.Message}")
            Catch ex As InvalidCastException
                Console.WriteLine($"Error casting data from file '{chkStateHCN}': {ex.Message}")
            End Try
            ' filterFile may have switched to the test list above, so these modes recount its
            ' length.
            If SaveACF = True OrElse Test_Mode = True Then
                DbCount(filterFile)
                FileLength = CountTotal
            End If
            Dim d(6) As String : Dim btn(6) As String : Dim electric(6) As String
            ' Both arrays have indices 0 to FileLength, and rows fill them from index 1.
            ' FileLength therefore has to be at least the file's line count.
            Dim combinations(FileLength) As String : Dim resultAM(FileLength) As String
            i = 0
            ' Each row is read as fixed columns, with two-character fields starting at positions
            ' 1, 4, 7, 10, 13 and 16. For example "05 12 33 40 61 07" gives d(1) = "05" through
            ' d(6) = "07".
            Using f As New StreamReader($"{My.Application.Info.DirectoryPath}/Database/Filters/{filterFile}")
                While f.Peek >= 0
                    i += 1 : combinations(i) = f.ReadLine
                    d(6) = Mid(combinations(i), 16, 2) : d(5) = Mid(combinations(i), 13, 2)
                    d(4) = Mid(combinations(i), 10, 2) : d(3) = Mid(combinations(i), 7, 2)
                    d(2) = Mid(combinations(i), 4, 2) : d(1) = Mid(combinations(i), 1, 2)
                    btn(1) = Mid(d(1), 1, 1) : btn(2) = Mid(d(2), 1, 1) : btn(3) = Mid(d(3), 1, 1)
                    btn(4) = Mid(d(4), 1, 1) : btn(5) = Mid(d(5), 1, 1) : btn(6) = Mid(d(6), 1, 1)
                    electric(1) = Mid(d(1), 2, 1) : electric(2) = Mid(d(2), 2, 1) : electric(3) = Mid(d(3), 2, 1)
                    electric(4) = Mid(d(4), 2, 1) : electric(5) = Mid(d(5), 2, 1) : electric(6) = Mid(d(6), 2, 1)
                    Console.WriteLine("Warm + Hot Numbers:")
                    For Each hot In warmHotArray
                        Console.WriteLine(hot)
                    Next
                    Console.WriteLine("Cool + Cold Numbers:")
                    For Each cold In coolColdArray
                        Console.WriteLine(cold)
                    Next
                    Console.ReadLine()
                    'Warm/Hot
                    x = 1
                    ' Counts how many of d(1) to d(5) appear in warmHotArray, and d(6) is never
                    ' checked. A number present in both arrays is counted in both tallies.
                    Do
                        If Val(d(x)) >= 0 Then
                            If warmHotArray.Contains(d(x)) Then
                                statusCounts(1) += 1
                            End If
                        End If
                        x += 1
                    Loop Until x > 5
                    'Cool/Cold
                    x = 1
                    ' Makes the same pass over d(1) to d(5) for coolColdArray, feeding
                    ' statusCounts(2).
                    Do
                        If Val(d(x)) >= 0 Then
                            If coolColdArray.Contains(d(x)) Then
                                statusCounts(2) += 1
                            End If
                        End If
                        x += 1
                    Loop Until x > 5
                    ' Flags the row when its (hot, cold) counts form an allowed pair, so 2 hot and
                    ' 1 cold sets statusCounts(4) to 1.
                    If IsValidHotColdPattern(statusCounts(1), statusCounts(2)) Then statusCounts(4) = 1
                    Console.WriteLine("Hot Matches: " & statusCounts(1))
                    Console.WriteLine("Cold Matches: " & statusCounts(2))
                    Console.ReadLine()
                    ' The intersection keeps only numberStr entries of the form "01" to "69". The
                    ' third check is set as soon as any of d(1) to d(5) is such an entry, and the
                    ' loop bound Math.Min(6, 5) stops at d(5).
                    Dim validNumbers As HashSet(Of String) = New HashSet(Of String)(Enumerable.Range(1, 69).Select(Function(i) i.ToString("D2")))
                    Dim representedNumberSet As New HashSet(Of String)(numberStr)
                    ' Find intersecting numbers
                    Dim matchingNumbers As HashSet(Of String) = New HashSet(Of String)(validNumbers.Intersect(representedNumberSet))
                    ' Check combinations for matches
                    For i As Integer = 1 To Math.Min(d.Length - 1, 5)
                        If matchingNumbers.Contains(d(i)) Then
                            statusCounts(3) = 1
                            Console.WriteLine($"Matching number: {d(i)}")
                            Exit For
                        End If
                    Next
                    Console.WriteLine($"HotColdSave(3): {statusCounts(3)}")
                    ' There are four True/False checks: hot count 1 to 3, cold count 0 to 3, a
                    ' numberStr hit, and an allowed pattern. Skip_Total then counts the passes,
                    ' from 0 to 4. For example hot 2, cold 1, a hit and pattern (2, 1) give 4.
                    Save1(1) = statusCounts(1) >= 1 AndAlso statusCounts(1) <= 3
                    Save1(2) = statusCounts(2) >= 0 AndAlso statusCounts(2) <= 3
                    Save1(3) = statusCounts(3) = 1
                    Save1(4) = statusCounts(4) = 1
                    x = 1
                    Do
                        If Save1(x) = True Then
                            Skip_Total += 1
                        End If
                        If Save1(x) = False Then
                            Console.WriteLine("Filter 25: " & x)
                        End If
                        x += 1
                    Loop Until x > 4
                    Console.WriteLine("Skip Total | Filter 25: " & Skip_Total)
                    ' Reads the last two characters of each failure-log line, which the test-mode
                    ' branch below writes as the failed check number, such as "02". For each
                    ' listed number from 1 to 4, Save1 becomes True, since counts never go
                    ' negative. Skip_Total was summed before this, so only Save1 changes, and with
                    ' it what the failure log records. A missing file or a non-numeric suffix is
                    ' caught and logged.
                    If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then
                        Dim FilePathFailed As String = $"{My.Application.Info.DirectoryPath}\Database\Previous\TestMode\Failed\Filter25.txt"
                        Dim Skips As New List(Of String)
                        Try
                            Dim lines() As String = File.ReadAllLines(FilePathFailed)
                            Skips.AddRange(lines.Where(Function(line) line.Length >= 2).Select(Function(line) line.Substring(line.Length - 2)))
                            Dim Numeric As String() = Skips.Distinct().ToArray()
                            For Each skip As String In Numeric
                                x = 1
                                Do
                                    If CInt(skip) = x Then
                                        Save1(x) = If(statusCounts(x) >= 0, True, False)
                                    End If
                                    x += 1
                                Loop Until x > 4
                            Next
                        Catch ex As Exception
                            Console.WriteLine("Error: " & ex.Message)
                        End Try
                    End If
                    FilterN(25) = x
                    ' For each failed check, test mode appends a line with the two-digit
                    ' Skip_Total, the five numbers and the two-digit check number. For example
                    ' Skip_Total 3 with check 2 failed gives "03 05 12 33 40 61 02".
                    If Test_Mode = True Then
                        x = 1
                        Do
                            If Not Save1(x) = True Then
                                If x = 1 Then yF = "01"
                                If x = 2 Then yF = "02"
                                If x = 3 Then yF = "03"
                                If x = 4 Then yF = "04"
                                If x > 4 Then yF = x
                                If Skip_Total = 0 Then sF = "00"
                                If Skip_Total = 1 Then sF = "01"
                                If Skip_Total = 2 Then sF = "02"
                                If Skip_Total = 3 Then sF = "03"
                                If Skip_Total = 4 Then sF = "04"
                                If Skip_Total > 4 Then sF = Skip_Total
                                Dim fileFailed As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter25.txt"
                                Using sw As New StreamWriter(fileFailed, True)
                                    sw.Write(sF & " " & d(1) & " " & d(2) & " " & d(3) & " " & d(4) & " " & d(5) & " " & yF & vbNewLine)
                                    sw.Close()
                                End Using
                            End If
                            x += 1
                        Loop Until x > 4
                        ' Every row is also appended to the test-mode log with its two-digit
                        ' Skip_Total and five numbers, such as "04 05 12 33 40 61 ". The trailing
                        ' space comes from the empty last field.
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
                        Dim fileMade As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter25.txt"
                        Using sw As New StreamWriter(fileMade, True)
                            sw.Write(sF & " " & d(1) & " " & d(2) & " " & d(3) & " " & d(4) & " " & d(5) & " " & "" & vbNewLine)
                            sw.Close()
                        End Using
                        If statusCounts(1) < 9 Then
                            Dim sC As String = ("0" & CType(statusCounts(1), String))
                        Else
                            sF = CType(statusCounts(1), String)
                        End If
                        If statusCounts(2) < 9 Then
                            Dim sC As String = ("0" & CType(statusCounts(2), String))
                        Else
                            sF = CType(statusCounts(2), String)
                        End If
                        If statusCounts(3) < 9 Then
                            Dim sC As String = ("0" & CType(statusCounts(3), String))
                        Else
                            sF = CType(statusCounts(3), String)
                        End If
                        If statusCounts(4) < 9 Then
                            Dim sC As String = ("0" & CType(statusCounts(4), String))
                        Else
                            sF = CType(statusCounts(4), String)
                        End If
                        ' The row's four raw status counts are appended space-separated, for
                        ' example "2 1 1 1".
                        Dim HotColdSaveFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/Hot-Cold-Neutral.txt"
                        Using sw As New StreamWriter(HotColdSaveFile, True)
                            sw.Write(statusCounts(1) & " " & statusCounts(2) & " " & statusCounts(3) & " " & statusCounts(4) & vbNewLine)
                            sw.Close()
                        End Using
                    End If
                    ' With auto set answers on and chkBoxSL checked, this row's Skip_Total is
                    ' stored in SATM(25) and ASAF is raised. Each later row overwrites the value.
                    If AutoSetA = True Then
                        If FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                            SATM(25) = CType(Skip_Total, String)
                            ASAF = True
                        End If
                    End If
                    ' Scans x from 1 to 51 and y from 1 to 300, and when d(1) equals x and A25(y)
                    ' equals x, sets sAF25 from pac25(y) or asCount25. The count option is applied
                    ' after the cycle option, so it wins when both are checked. Within the scan
                    ' the last matching y wins.
                    If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked OrElse
                            SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                        x = 1
                        Do
                            y = 1
                            Do
                                If Val(d(1)) = x AndAlso x = Val(A25(y)) Then
                                    If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked Then
                                        SetAnswers.sAF25.Text = CType(Val(pac25(y)), String)
                                    End If
                                    If SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                                        SetAnswers.sAF25.Text = CType(Val(asCount25), String)
                                    End If
                                End If
                                y += 1
                            Loop Until y > 300
                            x += 1
                        Loop Until x > 51
                    End If
                    ' A row matches when Skip_Total lies in the inclusive range sAF25 to sAF25b,
                    ' so bounds 3 and 4 accept 3 or 4 passes. Non-numeric box text makes the
                    ' conversion throw. Matches are buffered in resultAM from index 1, and each
                    ' miss lowers the lblDT count that the end of the constructor reads.
                    If Skip_Total >= CType(SetAnswers.sAF25.Text, Integer) AndAlso Skip_Total <= CType(SetAnswers.sAF25b.Text, Integer) Then
                        Next_File = True : FrmPBFS.lblMatch.Text = "Match"
                        ResultsSave += 1 : resultAM(ResultsSave) = d(1) & " " & d(2) & " " & d(3) & " " & d(4) & " " & d(5) & " " & d(6)
                        With FrmPBFS
                            .Ft += 1
                            .lblFT.Text = CType(.Ft, String)
                        End With
                    Else
                        Fnm += 1 : FrmPBFS.lblMatch.Text = "No Match" : FrmPBFS.lblFNM.Text = CType(Fnm, String)
                        FrmPBFS.lblDT.Text = CType(Val(FrmPBFS.lblDT.Text) - 1, String)
                    End If
                    ' statusCounts and Skip_Total accumulate with +=, so they must be reset before
                    ' the next row, together with Save1. Without the reset, the next row's counts
                    ' would add onto this one's.
                    Skip_Total = 0
                    x = 1
                    Do
                        Save1(x) = False : statusCounts(x) = 0
                        x += 1
                    Loop Until x > 4
                    ' The UI refreshes every 120 rows, and the percentage is i / FileLength, so
                    ' row 240 of 1000 shows 24%.
                    If i Mod 120 = 0 Then
                        With FrmPBFS.PBarMain : .Maximum = CType(FileLength, Integer) : .Minimum = 0
                            .Value = CType(i, Integer)
                            TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                        End With
                        With FrmPBFS : .lblB1.Text = d(1) : .lblB2.Text = d(2) : .lblB3.Text = d(3) : .lblB4.Text = d(4) : .lblB5.Text = d(5)
                            .lblB6.Text = d(6)
                            .lblRemaining_Time.Text = $"Remaining Time: {MdlConvertToSec.SecsHhmmss(Remain_Time)}" : .percentage.Text = $"{CType(CInt(CType(i / FileLength * 100, Double)), String)}%"
                            .percent25.Text = $"Running {FrmPBFS.percentage.Text}"
                            .Label5.Text = $"Running Filter... ({.percentage.Text}) Complete"
                        End With
                        My.Application.DoEvents()
                    End If
                End While
            End Using
            ' With no matches nothing is written, and filterFile is pointed back at the previous
            ' pass's file, for example lotto_filter2.txt when FilterNumber is 3.
            If ResultsSave = 0 Then filterFile = "lotto_filter" & CType(FilterNumber - 1, String) & ".txt"
            If SaveACF = False AndAlso Test_Mode = False Then
                If Not ResultsSave = 0 Then
                    FrmPBFS.lblMatch.Text = "(Please Wait...)"
                    ' Buffered matches are appended in order and each slot is cleared after it is
                    ' written. The UI is pumped every 100 rows.
                    Using f As New StreamWriter(Path & FilterFileSave, True)
                        For x = 1 To ResultsSave
                            FrmPBFS.percent25.Text = $"Saving {CType(CInt(CType(x / ResultsSave * 100, Double)), String)}%"
                            FrmPBFS.Label5.Text = $"Saving Results... {CType(CInt(CType(x / ResultsSave * 100, Double)), String)}%"
                            With FrmPBFS.PBarMain : .Maximum = CType(ResultsSave, Integer) : .Minimum = 0
                                .Value = CType(x, Integer)
                            End With
                            f.WriteLine(resultAM(x)) : resultAM(x) = Nothing
                            If x Mod 100 = 0 Then My.Application.DoEvents()
                        Next
                    End Using
                End If
            End If
            FrmPBFS.lblMatch.Text = "(Please Wait...)" : FrmPBFS.Label5.Text = "Cleaning..." : FrmPBFS.percent25.Text = "Cleaning..."
            My.Application.DoEvents()
            combinations = Nothing : resultAM = Nothing
        End If
        With FrmPBFS : .Label48.Visible = True
            .ChkFilter25.Enabled = True
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .WaitC25.Visible = False
            .picCheck25.Visible = True
            .percent25.Text = "Finished"
            TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)
            GC.Collect()
            GC.WaitForPendingFinalizers()
            Dim remainingAtEnd As String = .lblDT.Text
            ' When lblDT was set to the row count above, it drops by one per miss, so "0" means no
            ' row matched. A non-zero count in a normal run moves to the next filter number and
            ' restarts, and so does any run in save or test mode. In a single-line If, both
            ' statements after Then are conditional.
            If Not remainingAtEnd = "0" AndAlso SaveACF = False AndAlso Test_Mode = False Then FilterNumber += 1 : .CmdStartm_Click(Nothing, EventArgs.Empty)
            If SaveACF = True OrElse Test_Mode = True Then FilterNumber += 1 : .CmdStartm_Click(Nothing, EventArgs.Empty)
            ' When no row matched and AutoRun is on, the lower bound sAF25 drops by one and the
            ' filter restarts on SaveFilterFile, so 3 becomes 2. The new value is written to
            ' Answers/sAf25.txt, deleted first so the file holds only that value. Once the bound
            ' is 0 the run stops and the controls are re-enabled.
            If remainingAtEnd = "0" Then
                If My.Settings.AutoRun = True Then
                    filterFile = SaveFilterFile
                    If Not CInt(SetAnswers.sAF25.Text) = 0 Then
                        Dim tempAns As Integer = CInt(SetAnswers.sAF25.Text)
                        tempAns -= 1
                        SetAnswers.sAF25.Text = CStr(tempAns)
                        Dim tempFilePath As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf25.txt")
                        If File.Exists(tempFilePath) Then
                            File.Delete(tempFilePath)
                        End If
                        Dim filePath As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf25.txt")
                        Using sw As New StreamWriter(filePath, True)
                            sw.Write(tempAns)
                        End Using
                        FrmPBFS.ChkFilter25.Checked = True : filterFile = SaveFilterFile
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
    ''' <summary>
    ''' Returns every line of the file in order. A missing file makes StreamReader throw
    ''' FileNotFoundException, which is left to the caller's handler.
    ''' </summary>
    Private Function ReadFile(filePathUD As String) As List(Of String)
        Dim lines As New List(Of String)
        Using sr As New StreamReader(filePathUD)
            While Not sr.EndOfStream
                lines.Add(sr.ReadLine())
            End While
        End Using
        Return lines
    End Function
    ''' <summary>
    ''' Maps the first token of each line to the second, splitting on runs of spaces. Lines with
    ''' fewer than two tokens are skipped, and a repeated key keeps the value from its last line.
    ''' CompareAndCount looks keys up as two-digit numbers with values "01", "02" or "00".
    ''' </summary>
    Private Function ParseHotColdSave(lines As List(Of String)) As Dictionary(Of String, String)
        Dim HotColdData As New Dictionary(Of String, String)
        For Each line As String In lines
            Dim parts() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If parts.Length >= 2 Then
                HotColdData(parts(0)) = parts(1)
            End If
        Next
        Return HotColdData
    End Function
    ''' <summary>
    ''' Tags each line with counts of its first five numbers by status. For example "5 12 33 40 61"
    ''' with 05 = "01", 12 = "02" and 33 = "00" becomes "5 12 33 40 61 Hot:1 Cold:1 Neutral:1".
    ''' Unknown numbers and other status values add nothing. The split keeps empty entries, so a
    ''' double space yields an empty field, which pads to "00".
    ''' </summary>
    Private Function CompareAndCount(ByVal data As Dictionary(Of String, String), ByVal lines As List(Of String)) As List(Of String)
        Dim results As New List(Of String)
        For Each line As String In lines
            Dim parts() As String = line.Split(" "c) ' Assuming numbers are separated by spaces
            If parts.Length >= 5 Then ' Ensure there are at least 5 numbers
                hotCount = 0 : coldCount = 0 : neutralCount = 0
                For i As Integer = 0 To 4 ' Iterate through the first five numbers in the line
                    Dim number As String = parts(i).PadLeft(2, "0"c) ' Pad the number to a two-digit format
                    If data.ContainsKey(number) Then ' Check against the HotColdSave data
                        Dim hotColdStatus As String = data(number)
                        Select Case hotColdStatus
                            Case "01" ' hot
                                hotCount += 1
                            Case "02" ' cold
                                coldCount += 1
                            Case "00" ' neutral
                                neutralCount += 1
                        End Select
                    End If
                Next
                ' Format and add the result string for this line
                results.Add($"{line} Hot:{hotCount} Cold:{coldCount} Neutral:{neutralCount}")
            End If
        Next
        Return results
    End Function
    ''' <summary>
    ''' Opens the file without append, so any previous content is replaced by the given lines.
    ''' </summary>
    Private Sub SaveFile(filePathUD As String, lines As List(Of String))
        Using sw As New StreamWriter(filePathUD)
            For Each line As String In lines
                sw.WriteLine(line)
            Next
        End Using
    End Sub
    ''' <summary>
    ''' Rebuilds ComparisonResults.txt from HotColdSave.txt and the Smart List test lines. The old
    ''' file is deleted first, so when a read later throws, the constructor's handler finds no file
    ''' and creates an empty one.
    ''' </summary>
    Private Sub ProcessFiles()
        Dim HotColdSaveFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/HotColdSave.txt"
        Dim comparisonFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/ComparisonResults.txt"
        If File.Exists(comparisonFile) Then File.Delete(comparisonFile)
        Dim HotColdData As List(Of String) = ReadFile(HotColdSaveFile)
        Dim testData As List(Of String) = ReadFile(smartListTestPath)
        Dim HotColdDict As Dictionary(Of String, String) = ParseHotColdSave(HotColdData)
        Dim comparisonResults As List(Of String) = CompareAndCount(HotColdDict, testData)
        SaveFile(comparisonFile, comparisonResults)
    End Sub
    ''' <summary>
    ''' Averages the Hot, Cold and Neutral tags of ComparisonResults.txt in consecutive groups of 25
    ''' lines, where the last group may be smaller. For example 60 lines give groups of 25, 25 and
    ''' 10, and the third group's hot average is its hot sum divided by 10. Each line must end with
    ''' three Name:value tags or the parse throws.
    ''' </summary>
    Private Sub CalculateAverages()
        Dim comparisonFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/ComparisonResults.txt"
        Dim countsFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/AveragesResults.txt"
        If File.Exists(countsFile) Then Call File.Delete(countsFile)
        Dim lines As List(Of String) = ReadFile(comparisonFile)
        Dim totalHot As New List(Of Integer)()
        Dim totalCold As New List(Of Integer)()
        Dim totalNeutral As New List(Of Integer)()
        For Each line As String In lines
            Dim parts() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim hot As Integer = CInt(parts(parts.Length - 3).Split(":")(1))
            Dim cold As Integer = CInt(parts(parts.Length - 2).Split(":")(1))
            Dim neutral As Integer = CInt(parts(parts.Length - 1).Split(":")(1))
            totalHot.Add(hot)
            totalCold.Add(cold)
            totalNeutral.Add(neutral)
        Next
        Dim averagesResults As New List(Of String)()
        Dim numberOfGroups As Integer = Math.Ceiling(lines.Count / 25.0)
        For group As Integer = 0 To numberOfGroups - 1
            Dim startIndex As Integer = group * 25
            Dim endIndex As Integer = Math.Min(startIndex + 25, lines.Count)
            Dim sumHot As Integer = 0
            Dim sumCold As Integer = 0
            Dim sumNeutral As Integer = 0
            For j As Integer = startIndex To endIndex - 1
                sumHot += totalHot(j)
                sumCold += totalCold(j)
                sumNeutral += totalNeutral(j)
            Next
            Dim averageHot As Double = sumHot / Math.Min(25, endIndex - startIndex)
            Dim averageCold As Double = sumCold / Math.Min(25, endIndex - startIndex)
            Dim averageNeutral As Double = sumNeutral / Math.Min(25, endIndex - startIndex)
            averagesResults.Add($"Group {group + 1}: Hot Average: {averageHot:F2}, Cold Average: {averageCold:F2}, Neutral Average: {averageNeutral:F2}")
        Next
        SaveFile(countsFile, averagesResults)
    End Sub
    ''' <summary>
    ''' Reads the last 25 lines of ComparisonResults.txt. For each of the first five numbers on a
    ''' line, it bumps that number's hot, cold or neutral tally when the line's total is above zero.
    ''' Those totals count that line alone.
    ''' </summary>
    Private Sub CalculateScaleWithStatuses()
        Dim comparisonFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/ComparisonResults.txt"
        Dim scaleFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/NumberScaleResults.txt"
        If File.Exists(scaleFile) Then File.Delete(scaleFile)
        Dim lines As List(Of String) = ReadFile(comparisonFile)
        Dim hotCounts As New Dictionary(Of String, Double)
        Dim coldCounts As New Dictionary(Of String, Double)
        Dim neutralCounts As New Dictionary(Of String, Double)
        Dim maxNumbers As Integer = 69
        For i As Integer = 1 To maxNumbers
            Dim numStr As String = i.ToString("D2")
            hotCounts(numStr) = 0
            coldCounts(numStr) = 0
            neutralCounts(numStr) = 0
        Next
        ' Only the last 25 lines are used, or all of them when there are fewer, so 40 lines skip
        ' the first 15.
        Dim linesToUse As List(Of String) = lines.Skip(Math.Max(0, lines.Count - 25)).ToList()
        For Each line As String In linesToUse
            Dim parts() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            For i As Integer = 0 To 4 ' Adjust the loop to include the 5th index (1-based to 0-based)
                ' The first five tokens must be numbers 1 to 69. += reads the dictionary first, so
                ' any other key raises KeyNotFoundException.
                Dim num As String = parts(i).PadLeft(2, "0"c)
                Dim hot As Integer = CInt(parts(parts.Length - 3).Split(":")(1))
                Dim cold As Integer = CInt(parts(parts.Length - 2).Split(":")(1))
                Dim neutral As Integer = CInt(parts(parts.Length - 1).Split(":")(1))
                If hot > 0 Then hotCounts(num) += 1
                If cold > 0 Then coldCounts(num) += 1
                If neutral > 0 Then neutralCounts(num) += 1
            Next
        Next
        ' Each tally is divided by the largest tally in its column, or by 1 when that largest
        ' tally is zero, which gives values from 0 to 10. For example 4 hits against a maximum of
        ' 8 give 5.00.
        Dim maxHot As Double = If(hotCounts.Values.Max() > 0, hotCounts.Values.Max(), 1)
        Dim maxCold As Double = If(coldCounts.Values.Max() > 0, coldCounts.Values.Max(), 1)
        Dim maxNeutral As Double = If(neutralCounts.Values.Max() > 0, neutralCounts.Values.Max(), 1)
        Dim scaleResults As New List(Of String)
        For i As Integer = 1 To maxNumbers
            Dim numStr As String = i.ToString("D2")
            Dim hotScale As Double = (hotCounts(numStr) / maxHot) * 10
            Dim coldScale As Double = (coldCounts(numStr) / maxCold) * 10
            Dim neutralScale As Double = (neutralCounts(numStr) / maxNeutral) * 10
            scaleResults.Add($"{numStr}: Hot: {hotScale:F2}, Cold: {coldScale:F2}, Neutral: {neutralScale:F2}")
        Next
        SaveFile(scaleFile, scaleResults)
    End Sub
    ''' <summary>
    ''' Counts how often each number 01 to 69 appears among the first five fields of the last 25
    ''' lines, whatever its status, and scales by the highest count to 0 to 10. For example 3
    ''' appearances against a maximum of 6 give 5.00. The methods the constructor calls after it
    ''' overwrite its output file.
    ''' </summary>
    Private Sub CalculateScale()
        Dim comparisonFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/ComparisonResults.txt"
        Dim scaleFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/NumberScaleResults.txt"
        If File.Exists(scaleFile) Then Call File.Delete(scaleFile)
        Dim lines As List(Of String) = ReadFile(comparisonFile)
        Dim totalCounts As New Dictionary(Of String, Double)
        For i As Integer = 1 To 69
            totalCounts(i.ToString("D2")) = 0
        Next
        Dim totalHot As New List(Of Integer)
        Dim totalCold As New List(Of Integer)
        Dim totalNeutral As New List(Of Integer)
        ' Every line, not only the last 25, must end with three Name:value tags, or this parse
        ' throws.
        For Each line As String In lines
            Dim parts() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim hot As Integer = CInt(parts(parts.Length - 3).Split(":")(1))
            Dim cold As Integer = CInt(parts(parts.Length - 2).Split(":")(1))
            Dim neutral As Integer = CInt(parts(parts.Length - 1).Split(":")(1))
            totalHot.Add(hot)
            totalCold.Add(cold)
            totalNeutral.Add(neutral)
        Next
        Dim linesToUse As List(Of String) = lines.Skip(Math.Max(0, lines.Count - 25)).ToList()
        For Each line As String In linesToUse
            Dim parts() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' Unlike the status-based methods, this one skips lines with fewer than five fields.
            If parts.Length >= 5 Then
                For i As Integer = 0 To 4
                    Dim number As String = parts(i).PadLeft(2, "0"c)
                    totalCounts(number) += 1
                Next
            End If
        Next
        Dim maxCount As Double = totalCounts.Values.Max()
        Dim scaleResults As New List(Of String)
        For Each kvp As KeyValuePair(Of String, Double) In totalCounts
            Dim normalizedCount As Double = (kvp.Value / maxCount) * 10
            scaleResults.Add($"{kvp.Key}: {normalizedCount:F2}")
        Next
        SaveFile(scaleFile, scaleResults)
    End Sub
    ''' <summary>
    ''' Builds the same per-status tallies as CalculateScaleWithStatuses but scales them from 0 to
    ''' 100. It also computes a per-thousand share for each status, and a share of 20 to 70 adds to
    ''' the number's sum. For example 3 hot hits out of 100 give 30, which is kept.
    ''' </summary>
    Private Sub CalculateProbabilityAndPredictHighScale()
        Dim comparisonFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/ComparisonResults.txt"
        Dim scaleFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/NumberScaleResults.txt"
        Dim predictionFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/NumberPredictionsHighScale.txt"
        If File.Exists(scaleFile) Then Call File.Delete(scaleFile)
        If File.Exists(predictionFile) Then File.Delete(predictionFile)
        Dim lines As List(Of String) = ReadFile(comparisonFile)
        Dim hotCounts As New Dictionary(Of String, Double)
        Dim coldCounts As New Dictionary(Of String, Double)
        Dim neutralCounts As New Dictionary(Of String, Double)
        Dim maxNumbers As Integer = 69
        For i As Integer = 1 To maxNumbers
            Dim numStr As String = i.ToString("D2")
            hotCounts(numStr) = 0
            coldCounts(numStr) = 0
            neutralCounts(numStr) = 0
        Next
        Dim linesToUse As List(Of String) = lines.Skip(Math.Max(0, lines.Count - 25)).ToList()
        For Each line As String In linesToUse
            Dim parts() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            For i As Integer = 0 To 4
                Dim num As String = parts(i).PadLeft(2, "0"c)
                Dim hot As Integer = CInt(parts(parts.Length - 3).Split(":")(1))
                Dim cold As Integer = CInt(parts(parts.Length - 2).Split(":")(1))
                Dim neutral As Integer = CInt(parts(parts.Length - 1).Split(":")(1))
                If hot > 0 Then hotCounts(num) += 1
                If cold > 0 Then coldCounts(num) += 1
                If neutral > 0 Then neutralCounts(num) += 1
            Next
        Next
        ' Avoid division by zero by checking the max count values
        Dim maxHot As Double = If(hotCounts.Values.Max() > 0, hotCounts.Values.Max(), 1)
        Dim maxCold As Double = If(coldCounts.Values.Max() > 0, coldCounts.Values.Max(), 1)
        Dim maxNeutral As Double = If(neutralCounts.Values.Max() > 0, neutralCounts.Values.Max(), 1)
        Dim scaleResults As New List(Of String)
        For i As Integer = 1 To maxNumbers
            Dim numStr As String = i.ToString("D2")
            Dim hotScale As Double = (hotCounts(numStr) / maxHot) * 100 ' Increase scale to 0 to 100
            Dim coldScale As Double = (coldCounts(numStr) / maxCold) * 100
            Dim neutralScale As Double = (neutralCounts(numStr) / maxNeutral) * 100
            scaleResults.Add($"{numStr}: Hot: {hotScale:F2}, Cold: {coldScale:F2}, Neutral: {neutralScale:F2}")
        Next
        SaveFile(scaleFile, scaleResults)
        Dim predictionResults As New List(Of String)
        ' A status with no hits has a total of 0, so each of its shares is 0/0 = NaN. NaN fails
        ' both bounds, so that status adds nothing to any sum.
        Dim totalHotCount As Double = hotCounts.Values.Sum()
        Dim totalColdCount As Double = coldCounts.Values.Sum()
        Dim totalNeutralCount As Double = neutralCounts.Values.Sum()
        For i As Integer = 1 To maxNumbers
            Dim numStr As String = i.ToString("D2")
            Dim hotProbability As Double = (hotCounts(numStr) / totalHotCount) * 1000
            Dim coldProbability As Double = (coldCounts(numStr) / totalColdCount) * 1000
            Dim neutralProbability As Double = (neutralCounts(numStr) / totalNeutralCount) * 1000
            Dim probabilitySum As Double = 0.0
            If hotProbability >= 20 And hotProbability <= 70 Then probabilitySum += hotProbability
            If coldProbability >= 20 And coldProbability <= 70 Then probabilitySum += coldProbability
            If neutralProbability >= 20 And neutralProbability <= 70 Then probabilitySum += neutralProbability
            predictionResults.Add($"{numStr}: Probability Sum: {probabilitySum:F2}")
        Next
        SaveFile(predictionFile, predictionResults)
    End Sub
    ''' <summary>
    ''' Writes the 0 to 10 scale and, for each number, each status's share of its column total, so 6
    ''' of 120 hot hits give 0.05. A status with no hits divides 0 by 0 and writes NaN.
    ''' </summary>
    Private Sub CalculateProbabilityAndPredictScale()
        Filter1Run = True
        Dim comparisonFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/ComparisonResults.txt"
        Dim scaleFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/NumberScaleResults.txt"
        Dim predictionFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/NumberPredictionsScale.txt"
        If File.Exists(scaleFile) Then Call File.Delete(scaleFile)
        If File.Exists(predictionFile) Then Call File.Delete(predictionFile)
        Dim lines As List(Of String) = ReadFile(comparisonFile)
        Dim hotCounts As New Dictionary(Of String, Double)
        Dim coldCounts As New Dictionary(Of String, Double)
        Dim neutralCounts As New Dictionary(Of String, Double)
        Dim maxNumbers As Integer = 69
        For i As Integer = 1 To maxNumbers
            Dim numStr As String = i.ToString("D2")
            hotCounts(numStr) = 0
            coldCounts(numStr) = 0
            neutralCounts(numStr) = 0
        Next
        Dim linesToUse As List(Of String) = lines.Skip(Math.Max(0, lines.Count - 25)).ToList()
        For Each line As String In linesToUse
            Dim parts() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            For i As Integer = 0 To 4
                Dim num As String = parts(i).PadLeft(2, "0"c)
                Dim hot As Integer = CInt(parts(parts.Length - 3).Split(":")(1))
                Dim cold As Integer = CInt(parts(parts.Length - 2).Split(":")(1))
                Dim neutral As Integer = CInt(parts(parts.Length - 1).Split(":")(1))
                If hot > 0 Then hotCounts(num) += 1
                If cold > 0 Then coldCounts(num) += 1
                If neutral > 0 Then neutralCounts(num) += 1
            Next
        Next
        ' Avoid division by zero by checking the max count values
        Dim maxHot As Double = If(hotCounts.Values.Max() > 0, hotCounts.Values.Max(), 1)
        Dim maxCold As Double = If(coldCounts.Values.Max() > 0, coldCounts.Values.Max(), 1)
        Dim maxNeutral As Double = If(neutralCounts.Values.Max() > 0, neutralCounts.Values.Max(), 1)
        Dim scaleResults As New List(Of String)
        For i As Integer = 1 To maxNumbers
            Dim numStr As String = i.ToString("D2")
            Dim hotScale As Double = (hotCounts(numStr) / maxHot) * 10
            Dim coldScale As Double = (coldCounts(numStr) / maxCold) * 10
            Dim neutralScale As Double = (neutralCounts(numStr) / maxNeutral) * 10
            scaleResults.Add($"{numStr}: Hot: {hotScale:F2}, Cold: {coldScale:F2}, Neutral: {neutralScale:F2}")
        Next
        SaveFile(scaleFile, scaleResults)
        Dim predictionResults As New List(Of String)
        Dim totalHotCount As Double = hotCounts.Values.Sum()
        Dim totalColdCount As Double = coldCounts.Values.Sum()
        Dim totalNeutralCount As Double = neutralCounts.Values.Sum()
        For i As Integer = 1 To maxNumbers
            Dim numStr As String = i.ToString("D2")
            Dim hotProbability As Double = hotCounts(numStr) / totalHotCount
            Dim coldProbability As Double = coldCounts(numStr) / totalColdCount
            Dim neutralProbability As Double = neutralCounts(numStr) / totalNeutralCount
            predictionResults.Add($"{numStr}: Hot Probability: {hotProbability:F2}, Cold Probability: {coldProbability:F2}, Neutral Probability: {neutralProbability:F2}")
        Next
        SaveFile(predictionFile, predictionResults)
    End Sub
    ''' <summary>
    ''' Public, and last in the constructor's sequence. It leaves NumberScaleResults.txt holding its
    ''' 0 to 10 scale and sets numberStr, first to all 69 numbers and then to those whose three
    ''' shares sum to between 0.01 and 0.07.
    ''' </summary>
    Public Sub CalculateProbabilityAndPredict()
        Dim comparisonFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/ComparisonResults.txt"
        Dim scaleFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/NumberScaleResults.txt"
        Dim predictionFile As String = $"{My.Application.Info.DirectoryPath}/Database/HotCold/NumberPredictions.txt"
        If File.Exists(scaleFile) Then Call File.Delete(scaleFile)
        If File.Exists(predictionFile) Then Call File.Delete(predictionFile)
        Dim lines As List(Of String) = ReadFile(comparisonFile)
        Dim hotCounts As New Dictionary(Of String, Double)
        Dim coldCounts As New Dictionary(Of String, Double)
        Dim neutralCounts As New Dictionary(Of String, Double)
        Dim maxNumbers As Integer = 69
        For i As Integer = 1 To maxNumbers
            Dim numStr As String = i.ToString("D2")
            hotCounts(numStr) = 0
            coldCounts(numStr) = 0
            neutralCounts(numStr) = 0
        Next
        Dim linesToUse As List(Of String) = lines.Skip(Math.Max(0, lines.Count - 25)).ToList()
        For Each line As String In linesToUse
            Dim parts() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            For i As Integer = 0 To 4
                Dim num As String = parts(i).PadLeft(2, "0"c)
                Dim hot As Integer = CInt(parts(parts.Length - 3).Split(":")(1))
                Dim cold As Integer = CInt(parts(parts.Length - 2).Split(":")(1))
                Dim neutral As Integer = CInt(parts(parts.Length - 1).Split(":")(1))
                If hot > 0 Then hotCounts(num) += 1
                If cold > 0 Then coldCounts(num) += 1
                If neutral > 0 Then neutralCounts(num) += 1
            Next
        Next
        ' Avoid division by zero by checking the max count values
        Dim maxHot As Double = If(hotCounts.Values.Max() > 0, hotCounts.Values.Max(), 1)
        Dim maxCold As Double = If(coldCounts.Values.Max() > 0, coldCounts.Values.Max(), 1)
        Dim maxNeutral As Double = If(neutralCounts.Values.Max() > 0, neutralCounts.Values.Max(), 1)
        Dim scaleResults As New List(Of String)
        Dim predictionResults As New List(Of String)
        For i As Integer = 1 To maxNumbers
            Dim numStr As String = i.ToString("D2")
            Dim hotScale As Double = (hotCounts(numStr) / maxHot) * 10
            Dim coldScale As Double = (coldCounts(numStr) / maxCold) * 10
            Dim neutralScale As Double = (neutralCounts(numStr) / maxNeutral) * 10
            scaleResults.Add($"{numStr}: Hot: {hotScale:F2}, Cold: {coldScale:F2}, Neutral: {neutralScale:F2}")
            predictionResults.Add(numStr) ' Add numStr to predictionResults
        Next
        ' The filtered list below replaces this assignment, so numberStr ends as that list, which
        ' can be empty.
        numberStr = predictionResults.Where(Function(n) Not String.IsNullOrEmpty(n)).ToArray()
        SaveFile(scaleFile, scaleResults)
        Dim finalResults As New List(Of String) ' Separate predictionResults for final output
        Dim totalHotCount As Double = hotCounts.Values.Sum()
        Dim totalColdCount As Double = coldCounts.Values.Sum()
        Dim totalNeutralCount As Double = neutralCounts.Values.Sum()
        Dim finalPredictionResults As New List(Of String) ' Separate predictionResults for final output
        ' Sum of probabilities method
        For i As Integer = 1 To maxNumbers
            Dim numStr As String = i.ToString("D2")
            Dim hotProbability As Double = hotCounts(numStr) / totalHotCount
            Dim coldProbability As Double = coldCounts(numStr) / totalColdCount
            Dim neutralProbability As Double = neutralCounts(numStr) / totalNeutralCount
            Dim probabilitySum As Double = 0.0
            probabilitySum += hotProbability
            probabilitySum += coldProbability
            probabilitySum += neutralProbability
            If probabilitySum >= 0.01 And probabilitySum <= 0.07 Then
                finalResults.Add($"{numStr}: Probability Sum: {probabilitySum:F2}")
                finalPredictionResults.Add(numStr) ' Add numStr to finalPredictionResults only if conditions are met
            End If
        Next
        ' Use linq to remove null strings from the output to a string.
        numberStr = finalPredictionResults.Where(Function(n) Not String.IsNullOrEmpty(n)).ToArray()
        SaveFile(predictionFile, finalResults)
    End Sub
End Class
End Namespace
