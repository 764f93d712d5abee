' Runs one pattern filter over a file of number lines and keeps the lines whose pattern-match
' count falls inside the range set in SetAnswers.sAF1 and sAF1b. Each line's first five two-digit
' numbers become colour words by band of ten; the joined colours are looked up in Patterns.txt.
' All work happens in the constructor, which takes its input and output file names and its mode
' from shared state such as filterFile, FilterNumber, FilterFileSave, FilterResumeClicked, SaveACF
' and Test_Mode. It streams the input, writes kept lines to FilterFileSave and updates FrmPBFS and
' the taskbar progress as it goes. The counters x, y, z, i, Skip_Total, ResultsSave and Fnm are
' declared outside this class. At the end it can call FrmPBFS.CmdStartm_Click to start the next
' run.
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Taskbar
Imports Accord.MachineLearning
Imports System.Linq

Namespace Filters
Public Class Filter01
    ''' <summary>
    ''' Holds the colour words for the current line, added in number order. It must be cleared after
    ''' every line, or the next line's pattern would start with this line's colours and never equal
    ''' a Patterns.txt entry.
    ''' </summary>
    Dim patternSave As String = String.Empty

    ''' <summary>
    ''' The constructor does the whole run at once, so creating a Filter01 starts filtering. The UI
    ''' stays responsive only through the DoEvents calls below.
    ''' </summary>
    Public Sub New()
        ' SaveFilterFile keeps the name chosen here so the AutoRun restart at the end can go back
        ' to the same input after filterFile has been changed.
        filterFile = GetFilterFileName(filterFile)
        SaveFilterFile = filterFile

        ' FileLength takes the line count that DbCount leaves in CountTotal. It later sizes the Nr
        ' and Numbers arrays, so it must be at least the number of lines read from filterFile.
        If File.Exists(String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, filterFile)) = True Then
            MdlFileLength.DbCount(filterFile)
            FileLength = CountTotal
        Else
            FileLength = 0
        End If

        x = 0
        y = 0
        z = 0
        i = 0

        'reset screen displays
        FrmPBFS.Label44.Visible = False

        ' Resume only applies when the current input has lines and the resume flag is set. In that
        ' case the existing filter file is renamed to lotto_filter30.txt, which then becomes the
        ' input, and output restarts at lotto_filter1.txt.
        If Not FileLength = 0 AndAlso FilterResumeClicked = True Then
            Dim FilePatternsOld As String
            Dim FilterNumberOld As String
            FilePatternsOld = String.Format("{0}\Database\Filters\lotto_filter30.txt", My.Application.Info.DirectoryPath)
            FilterNumberOld = String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, filterFile)
            FilterNumber = 1
            FilterFileSave = "lotto_filter1.txt"
            If File.Exists(FilterNumberOld) = True Then

                ' Rename cannot overwrite an existing file, so an old lotto_filter30.txt is
                ' deleted first. The name comparison keeps the file from being deleted when it is
                ' itself the source.
                If File.Exists(FilePatternsOld) = True AndAlso Not String.Equals(FilterNumberOld, FilePatternsOld, StringComparison.OrdinalIgnoreCase) Then
                    File.Delete(FilePatternsOld)
                End If

                ' Also skipped when the names match, because renaming a file onto itself would
                ' fail.
                If Not String.Equals(FilterNumberOld, FilePatternsOld, StringComparison.OrdinalIgnoreCase) Then Rename(FilterNumberOld, FilePatternsOld)
                filterFile = "lotto_filter30.txt"

                DbCount(filterFile)
                FileLength = CountTotal

                FrmPBFS.lblDT.Text = FileLength
                ' The resume flag is cleared so the chained runs started at the end do not rename
                ' files again.
                FilterResumeClicked = False
                FrmPBFS.CmbResume.Text = String.Empty
            Else
                FileLength = 0
            End If
        Else
            FileLength = 0
        End If

        ' Guards the lotto_filter{FilterNumber - 1} names below from ever becoming
        ' lotto_filter-1.txt.
        If FilterNumber < 1 Then
            FilterNumber = 1
        End If

        FrmPBFS.Label5.Text = "Loading Database..."
        FrmPBFS.percent1.Text = "Loading Database..."
        My.Application.DoEvents()

        If Not SaveACF = True Then
            If Not Test_Mode = True Then
                ' For one of these starting lists, the step number picks the files. Example: with
                ' FilterNumber 3, input is lotto_filter2.txt and output is lotto_filter3.txt. With
                ' FilterNumber 1, the list itself is read and output goes to lotto_filter1.txt.
                If filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) OrElse
                    filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) OrElse
                    filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) OrElse
                    filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) OrElse
                    filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) OrElse
                    filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) Then

                    If FilterNumber <> 1 Then
                        filterFile = String.Format("lotto_filter{0}.txt", CInt(CStr(FilterNumber - 1)))
                        FilterFileSave = String.Format("lotto_filter{0}.txt", CInt(CStr(FilterNumber)))
                        DbCount(filterFile)
                    Else
                        FilterFileSave = "lotto_filter1.txt"
                        DbCount(filterFile)
                    End If

                    FileLength = CountTotal
                    FrmPBFS.lblDT.Text = FileLength
                End If
            End If
        End If

        If Not SaveACF = True Then
            If Not Test_Mode = True Then
                If My.Settings.AutoRun = False Then
                    ' With nothing to read and no AutoRun, SaveACF or test mode, the run ends
                    ' here. The controls are re-enabled and the first tab is shown, so none of the
                    ' file deletes or finishing code below runs.
                    If FileLength <= 0 Then

                        Next_File = False

                        FrmPBFS.lblFilterName.Text = "Finished..."
                        FrmPBFS.Label5.Text = "Finished..."
                        FrmPBFS.lblMatch.Text = "..."

                        FrmPBFS.WaitC1.Visible = False
                        FrmPBFS.picCheck01.Visible = True
                        FrmPBFS.EnableControlsFR()

                        filterFile = "Smart_List.txt"
                        'reset pages
                        Dim x As Int32 = FrmPBFS.tabPBFS.TabPages.Count
                        FrmPBFS.tabPBFS.SelectedIndex = 0
                        Exit Sub
                    End If
                End If
            End If
        End If

        'Reset Progress Bars
        If Not FileLength = 0 OrElse If(SaveACF OrElse Test_Mode, True, False) Then
            FrmPBFS.picCheck01.Visible = False
            FrmPBFS.WaitC1.Visible = True

            'Delete old results
            FileDel = String.Format("{0}/Database/Filters/{1}",
                My.Application.Info.DirectoryPath, FilterFileSave)

            ' The output file is later opened for append. Deleting it here means a normal run
            ' starts with an empty file. With chkBoxSL checked or in test mode, any old content is
            ' kept and new lines are added after it.
            If Not FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                If Not Test_Mode = True Then
                    If File.Exists(FileDel) Then
                        File.Delete(FileDel)
                    End If
                End If
            End If

            ' Both test-mode logs are appended to for every line during the run, so they are
            ' cleared first to hold only this run.
            If Test_Mode = True Then
                FileDel = String.Format("{0}/Database/Previous/TestMode/Filter1.txt",
                    My.Application.Info.DirectoryPath)

                If File.Exists(FileDel) Then
                    File.Delete(FileDel)
                End If

                FileDel = String.Format("{0}/Database/Previous/TestMode/Failed/Filter1.txt",
                    My.Application.Info.DirectoryPath)

                If File.Exists(FileDel) Then
                    File.Delete(FileDel)
                End If
            End If

            'Reset Progress Bars
            FrmPBFS.lblFilterName.Text = "(Pattern Match)"
            FrmPBFS.Label5.Text = "Calculating Previous Values..."
            FrmPBFS.Label7.Text = "Calculating Combinations:"
            FrmPBFS.percent1.Text = "Calculating..."
            My.Application.DoEvents()

            If SaveACF = True OrElse Test_Mode = True Then
                DbCount(filterFile)
                FileLength = CountTotal
            End If

            ' Patterns.txt is read twice: once here for the line count that sizes PT_Nr_Save, and
            ' once below to fill it. Slot 0 is never used.
            Dim PattenCount = IO.File.ReadAllLines(String.Format("{0}/Database/Patterns/Patterns.txt",
                               My.Application.Info.DirectoryPath)).Length

            ' Indexed from 1 by the line counter i and by ResultsSave, so both arrays have
            ' FileLength + 1 slots.
            Dim Nr(FileLength) As String
            Dim Numbers(FileLength) As String

            Dim yes As Integer = 0

            Dim FilterPatterns(10) As String
            Dim Pattern_Nr1(10) As String
            Dim Pattern_Nr2(10) As String
            Dim Pattern_Nr3(10) As String
            Dim Pattern_Nr4(10) As String
            Dim Pattern_Nr5(10) As String
            Dim Pattern_Nr6(10) As String
            Dim PT_Nr_Save(PattenCount) As String

            Dim yesa(10) As String
            Dim yesb(10) As String
            Dim yesc(10) As String
            Dim yesd(10) As String
            Dim yese(10) As String
            Dim yesf(10) As String
            Dim yesg(10) As String
            ' Bands of ten numbers, one per colour: yesa 1-10 yellow, yesb 11-20 blue, yesc 21-30
            ' grey, yesd 31-40 green, yese 41-50 purple, yesf 51-60 brown, yesg 61-70 red.
            ' Comparisons use Val, so "03" and "3" both match 3. A number outside 1-70 adds no
            ' colour.
            yesa(1) = "01"
            yesa(2) = "02"
            yesa(3) = "03"
            yesa(4) = "04"
            yesa(5) = "05"
            yesa(6) = "06"
            yesa(7) = "07"
            yesa(8) = "08"
            yesa(9) = "09"
            yesa(10) = "10"

            yesb(1) = "11"
            yesb(2) = "12"
            yesb(3) = "13"
            yesb(4) = "14"
            yesb(5) = "15"
            yesb(6) = "16"
            yesb(7) = "17"
            yesb(8) = "18"
            yesb(9) = "19"
            yesb(10) = "20"

            yesc(1) = "21"
            yesc(2) = "22"
            yesc(3) = "23"
            yesc(4) = "24"
            yesc(5) = "25"
            yesc(6) = "26"
            yesc(7) = "27"
            yesc(8) = "28"
            yesc(9) = "29"
            yesc(10) = "30"

            yesd(1) = "31"
            yesd(2) = "32"
            yesd(3) = "33"
            yesd(4) = "34"
            yesd(5) = "35"
            yesd(6) = "36"
            yesd(7) = "37"
            yesd(8) = "38"
            yesd(9) = "39"
            yesd(10) = "40"

            yese(1) = "41"
            yese(2) = "42"
            yese(3) = "43"
            yese(4) = "44"
            yese(5) = "45"
            yese(6) = "46"
            yese(7) = "47"
            yese(8) = "48"
            yese(9) = "49"
            yese(10) = "50"

            yesf(1) = "51"
            yesf(2) = "52"
            yesf(3) = "53"
            yesf(4) = "54"
            yesf(5) = "55"
            yesf(6) = "56"
            yesf(7) = "57"
            yesf(8) = "58"
            yesf(9) = "59"
            yesf(10) = "60"

            yesg(1) = "61"
            yesg(2) = "62"
            yesg(3) = "63"
            yesg(4) = "64"
            yesg(5) = "65"
            yesg(6) = "66"
            yesg(7) = "67"
            yesg(8) = "68"
            yesg(9) = "69"
            yesg(10) = "70"

            Dim Count = 0
            Using sr As New StreamReader(
             String.Format("{0}/Database/Patterns/Patterns.txt",
            My.Application.Info.DirectoryPath))
                ' Spaces are removed from each pattern so it can be compared with patternSave,
                ' which is built from colour words with no separators.
                Do While sr.Peek() >= 0
                    Count += 1
                    PT_Nr_Save(Count) = sr.ReadLine().Replace(" ", "")
                Loop
            End Using

            FrmPBFS.Label5.Text = "Running Filter..."
            FrmPBFS.percent1.Text = "Running Filter..."
            i = 0
            Using sr As New StreamReader(String.Format("{0}/Database/Filters/{1}",
             My.Application.Info.DirectoryPath, filterFile))

                Do While sr.Peek() >= 0

                    ' In test mode, each input line also increments TestModeiCount and runs
                    ' Last15.Last15WithSingles before the line is filtered.
                    If Test_Mode = True Then
                        TestModeiCount += 1
                        Dim Last15Class As New Last15
                        Last15Class.Last15WithSingles()
                    End If

                    i += 1
                    Nr(i) = sr.ReadLine()

                    Dim Num(6) As String
                    ' Takes six two-character fields at columns 1, 4, 7, 10, 13 and 16, so the
                    ' line must be numbers separated by one character, as in "03 15 22 41 68 09".
                    ' Mid returns a shorter or empty string for short lines rather than failing.
                    Num(6) = Mid(Nr(i), 16, 2)
                    Num(5) = Mid(Nr(i), 13, 2)
                    Num(4) = Mid(Nr(i), 10, 2)
                    Num(3) = Mid(Nr(i), 7, 2)
                    Num(2) = Mid(Nr(i), 4, 2)
                    Num(1) = Mid(Nr(i), 1, 2)
                    x = 1

                    ' Only Num(1) to Num(5) are turned into colours; Num(6) is carried into the
                    ' output but takes no part in the match. Example: "03 15 22 41 68 09" gives
                    ' "yellowbluegreypurplered".
                    Do
                        y = 1
                        Do
                            If Val(Num(x)) = Val(yesa(y)) Then
                                Pattern_Nr1(y) = "yellow"
                                patternSave &= Pattern_Nr1(y)
                            End If

                            If Val(Num(x)) = Val(yesb(y)) Then
                                Pattern_Nr2(y) = "blue"
                                patternSave &= Pattern_Nr2(y)
                            End If

                            If Val(Num(x)) = Val(yesc(y)) Then
                                Pattern_Nr3(y) = "grey"
                                patternSave &= Pattern_Nr3(y)
                            End If

                            If Val(Num(x)) = Val(yesd(y)) Then
                                Pattern_Nr4(y) = "green"
                                patternSave &= Pattern_Nr4(y)
                            End If

                            If Val(Num(x)) = Val(yese(y)) Then
                                Pattern_Nr5(y) = "purple"
                                patternSave &= Pattern_Nr5(y)
                            End If

                            If Val(Num(x)) = Val(yesf(y)) Then
                                Pattern_Nr6(y) = "brown"
                                patternSave &= Pattern_Nr6(y)
                            End If

                            If Val(Num(x)) = Val(yesg(y)) Then
                                FilterPatterns(y) = "red"
                                patternSave &= FilterPatterns(y)
                            End If
                            y += 1
                        Loop Until y > 10
                        x += 1
                    Loop Until x > 5

                    ' Linear search over the Count patterns read from the file. The first equal
                    ' entry sets yes to 1 and stops the search. Lower-casing and trimming trailing
                    ' whitespace on both sides makes the match case-insensitive.
                    Dim tt = Count
                    x = 1

                    Do While x <= tt
                        PT_Nr_Save(x) = PT_Nr_Save(x).ToLower.TrimEnd()
                        patternSave = patternSave.ToLower.TrimEnd()
                        If PT_Nr_Save(x) = patternSave Then
                            yes = 1
                            Console.WriteLine("Pattern Save: " & patternSave & " Patterns: " & PT_Nr_Save(x))
                            Exit Do
                        End If
                        x += 1
                    Loop

                    ' Save1(1) is True only when the pattern was found. Skip_Total then counts 1
                    ' for a match and 0 otherwise, and that value is what the SetAnswers range is
                    ' checked against.
                    Save1(1) = (yes = 1)

                    If Save1(1) = True Then
                        Skip_Total += 1
                    End If

                    Console.WriteLine("Skip Total | Filter 1: " & Skip_Total)
                    'Get the failed answers directly into the Filters final set of results...
                    If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then

                        Dim filePathFails As String = String.Format("{0}\Database\Previous\TestMode\Failed\Filter1.txt", My.Application.Info.DirectoryPath)

                        Dim lines As New List(Of String)

                        Try
                            Dim readText() As String = IO.File.ReadAllLines(filePathFails)
                            lines.AddRange(readText.Where(Function(line) line.Length >= 2).Select(Function(line) line.Substring(line.Length - 2)))
                            Dim uniqueArray() As String = lines.Distinct.ToArray
                            Dim status(1) As Integer
                            ' Reuses the shared x. That is harmless here because x is set to 1
                            ' again before the reset loop.
                            For x = 1 To 1
                                status(x) = yes
                            Next

                            For Each numberString As String In uniqueArray
                                Dim number As Integer = CInt(numberString)
                                If number >= 1 AndAlso number <= 1 Then
                                    Save1(number) = (status(number) >= 0)
                                End If
                            Next
                        Catch ex As Exception
                            Console.WriteLine("Error: " & ex.Message)
                        End Try
                    End If

                    ' sF records the match count as "01" or "00" in front of the five numbers.
                    ' Every line goes to TestMode/Filter1.txt, and lines with Save1(1) False also
                    ' go to Failed/Filter1.txt, whose lines end with an extra space before the
                    ' newline.
                    If Test_Mode = True Then

                        If Skip_Total = 1 Then
                            sF = "01"
                        End If

                        If Skip_Total = 0 Then
                            sF = "00"
                        End If

                        If Save1(1) = False Then
                            FileSavePath = String.Format("{0}/Database/Previous/TestMode/Failed/Filter1.txt",
                            My.Application.Info.DirectoryPath)

                            Using sw1 As New StreamWriter(FileSavePath, True)
                                sw1.Write(sF & " " & Num(1) & " " & Num(2) & " " & Num(3) & " " & Num(4) & " " & Num(5) & " " & vbNewLine)
                                sw1.Close()
                            End Using
                        End If

                        FileSavePath = String.Format("{0}/Database/Previous/TestMode/Filter1.txt",
                            My.Application.Info.DirectoryPath)

                        Using sw1 As New StreamWriter(FileSavePath, True)
                            sw1.Write(sF & " " & Num(1) & " " & Num(2) & " " & Num(3) & " " & Num(4) & " " & Num(5) & vbNewLine)
                            sw1.Close()
                        End Using
                    End If

                    ' With AutoSetA on and chkBoxSL checked, SATM(1) keeps the latest line's match
                    ' count as text and ASAF is raised for use elsewhere.
                    If AutoSetA = True Then
                        If FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                            SATM(1) = CStr(Skip_Total)
                            ASAF = True
                        End If
                    End If

                    ' Keeps a line when sAF1 <= Skip_Total <= sAF1b. Example: 1 and 1 keep only
                    ' pattern matches, 0 and 0 keep only non-matches, and 0 and 1 keep every line.
                    ' CInt throws if either box does not hold a number.
                    If Skip_Total >= CInt(SetAnswers.sAF1.Text) AndAlso
                        Skip_Total <= CInt(SetAnswers.sAF1b.Text) Then

                        FrmPBFS.lblMatch.Text = "Match"
                        ResultsSave += 1
                        Numbers(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", Num(1), Num(2), Num(3), Num(4), Num(5), Num(6))
                        With FrmPBFS
                            .Ft += 1
                            .lblFT.Text = CStr(.Ft)
                        End With

                    Else
                        Fnm += 1
                        With FrmPBFS
                            .lblMatch.Text = "No Match"
                            .lblFNM.Text = Fnm
                            ' lblDT counts down the lines still in play. It started at the input
                            ' count, and the finishing code checks it against "0" to decide
                            ' whether to start another run.
                            .lblDT.Text = CStr(Val(.lblDT.Text) - 1)
                        End With

                    End If

                    ' Clears all per-line state. Without this, colours and the match flag would
                    ' carry into the next line.
                    yes = 0
                    patternSave = String.Empty
                    x = 1
                    Do
                        Pattern_Nr1(x) = String.Empty
                        Pattern_Nr2(x) = String.Empty
                        Pattern_Nr3(x) = String.Empty
                        Pattern_Nr4(x) = String.Empty
                        FilterPatterns(x) = String.Empty
                        Pattern_Nr6(x) = String.Empty
                        Pattern_Nr5(x) = String.Empty
                        x += 1
                    Loop Until x > 10
                    Skip_Total = 0
                    Save1(1) = False

                    ' The UI is refreshed only every 150 lines to limit DoEvents cost. Example: i
                    ' = 300 with FileLength = 1200 shows 25%. Lines after the last multiple of 150
                    ' never reach the bar.
                    If i Mod 150 = 0 Then
                        With FrmPBFS.PBarMain
                            .Maximum = FileLength
                            .Minimum = 0
                            .Value = i
                            TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                        End With

                        With FrmPBFS
                            .lblB1.Text = Num(1)
                            .lblB2.Text = Num(2)
                            .lblB3.Text = Num(3)
                            .lblB4.Text = Num(4)
                            .lblB5.Text = Num(5)
                            .lblB6.Text = Num(6)

                            FrmPBFS.lblRemaining_Time.Text = String.Format("Remaining Time: {0}", MdlConvertToSec.SecsHhmmss(Remain_Time))
                            FrmPBFS.percentage.Text = String.Format("{0}%", CStr(CInt(i / FileLength * 100)))
                            FrmPBFS.percent1.Text = String.Format("Running {0}", FrmPBFS.percentage.Text)
                            FrmPBFS.Label5.Text = String.Format("Running Filter... ({0}) Complete", FrmPBFS.percentage.Text)
                            My.Application.DoEvents()
                        End With
                    End If
                Loop
            End Using

            ' When nothing was kept, filterFile is pointed at the previous step's output. Example:
            ' FilterNumber 3 gives lotto_filter2.txt. With FilterNumber 1 this gives
            ' lotto_filter0.txt.
            If ResultsSave = 0 Then
                filterFile = String.Format("lotto_filter{0}.txt", CInt(CStr(FilterNumber - 1)))
            End If

            If Not SaveACF = True Then
                If Not Test_Mode = True Then
                    If Not ResultsSave = 0 Then
                        FrmPBFS.lblMatch.Text = "(Please Wait...)"

                        ' The output name is Path joined directly to FilterFileSave, so Path must
                        ' end with a separator. The file is opened for append, which is why the
                        ' same name under Database\Filters was deleted earlier.
                        Using sw1 As New StreamWriter(String.Format("{0}{1}",
                            Path, FilterFileSave), True)

                            Dim resultSaveCount As Integer = ResultsSave
                            x = 1
                            Do While x <= resultSaveCount
                                FrmPBFS.percent1.Text = String.Format("Saving {0}%", CStr(CInt((x / ResultsSave) * 100)))
                                FrmPBFS.Label5.Text = String.Format("Saving Results... {0}%", CStr(CInt((x / ResultsSave) * 100)))
                                With FrmPBFS.PBarMain
                                    .Maximum = ResultsSave
                                    .Minimum = 0
                                    .Value = x
                                End With

                                sw1.WriteLine(Numbers(x))
                                ' Each saved entry is released right after writing to lower memory
                                ' use during a long save.
                                Numbers(x) = Nothing

                                If x Mod 100 = 0 Then
                                    My.Application.DoEvents()
                                End If
                                x += 1
                            Loop
                        End Using
                    End If
                End If
            End If

            FrmPBFS.lblMatch.Text = "(Please Wait...)"
            FrmPBFS.Label5.Text = "Cleaning..."
            FrmPBFS.percent1.Text = "Cleaning..."
            My.Application.DoEvents()
            ' Drops the references to the large arrays so the GC.Collect call below can reclaim
            ' them before the next run starts.
            FilterPatterns = Nothing
            yesg = Nothing
            yesc = Nothing
            yesd = Nothing
            yese = Nothing
            yesf = Nothing
            yesb = Nothing
            yesa = Nothing
            PT_Nr_Save = Nothing
            Pattern_Nr1 = Nothing
            Pattern_Nr2 = Nothing
            Pattern_Nr3 = Nothing
            Pattern_Nr4 = Nothing
            Pattern_Nr5 = Nothing
            Pattern_Nr6 = Nothing
            Nr = Nothing
            Numbers = Nothing
        End If

        With FrmPBFS
            .Label44.Visible = True
            .ChkFilter1.Enabled = True
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .WaitC1.Visible = False
            .picCheck01.Visible = True
            .percent1.Text = "Finished"
            TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)
            GC.Collect()
            GC.WaitForPendingFinalizers()

            ' The remaining count chooses what happens next. If it is not "0" in a normal run,
            ' FilterNumber goes up and the start handler runs again, chaining this output into the
            ' next step. In SaveACF or test mode the handler is called regardless.
            Dim remainingAtEnd As String = .lblDT.Text
            Select Case remainingAtEnd
                ' Nothing here. The "0" case is handled by the AutoRun block below.
                Case "0"

                Case Else
                    If Not SaveACF = True Then
                        If Not Test_Mode = True Then
                            FilterNumber += 1
                            .CmdStartm_Click(Nothing, EventArgs.Empty)
                        End If
                    End If
            End Select

            If SaveACF = True OrElse Test_Mode = True Then

                .CmdStartm_Click(Nothing, EventArgs.Empty)
            End If

            ' With AutoRun on and sAF1 above zero, the lower bound drops by one, is saved to
            ' Answers\sAf1.txt, and the same input list is run again. Example: 2 becomes 1, then
            ' 0, and once it is 0 the controls are re-enabled instead.
            If remainingAtEnd = "0" Then
                If My.Settings.AutoRun = True Then
                    filterFile = SaveFilterFile

                    If CInt(SetAnswers.sAF1.Text) <> 0 Then
                        Dim number As Integer = CInt(SetAnswers.sAF1.Text)
                        number -= 1
                        SetAnswers.sAF1.Text = CStr(number)

                        Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf1.txt")

                        ' The file is deleted before an append write, so it holds only the new
                        ' number instead of a growing list.
                        If File.Exists(filePath) Then
                            File.Delete(filePath)
                        End If

                        Dim savePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf1.txt")

                        Using sw As New StreamWriter(savePath, True)
                            sw.Write(number)
                        End Using

                        FrmPBFS.ChkFilter1.Checked = True
                        filterFile = SaveFilterFile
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

    Public Sub SavePattens()

    End Sub

End Class
End Namespace
