' Runs filter 12 entirely inside the constructor. It picks an input list and reads it line by line
' as six two-digit fields. Each line is scored against seven pass conditions, built from runs of
' consecutive values and from one-step rises between tens digits and between units digits. Lines
' whose pass count lies in the SetAnswers.sAF12 to sAF12b range are kept and appended to the stage
' output file lotto_filter{FilterNumber}.txt. Input, output and stage number live in shared fields
' (filterFile, FilterFileSave, FilterNumber, ResultsSave) and FrmPBFS controls, and the run ends
' by calling FrmPBFS.CmdStartm_Click to start the next pass. Test mode instead reads a fixed test
' list and appends per-line pass and failure records, which a later run can read back to waive
' conditions.
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Taskbar

Namespace Filters
''' <summary>
''' All of the filter's work runs from the constructor, so each New Filter12 performs one full pass
''' and may chain into further runs before it returns.
''' </summary>
Public Class Filter12

    Sub New()
        ' These four per-line scores are declared once for the whole run, so the read loop must
        ' reset them after every line or each line would inherit the previous line's counts.
        Dim seipt_v1 = False
        Dim spt_p_eipt_v2 As Integer = 0
        Dim sptspt_p_eipt_v2 As Integer = 0
        Dim s_p_eipt_v1 As Integer = 0

        ' filterFile is resolved first and copied to SaveFilterFile, because the steps below
        ' replace filterFile with stage file names and the AutoRun branch at the end restores the
        ' original name from this copy.
        filterFile = GetFilterFile.GetFilterFileName(filterFile)
        SaveFilterFile = filterFile


        ' Get db count
        If File.Exists($"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}") Then
            ' DbCount reports through the shared CountTotal, so each call is followed by reading
            ' CountTotal before another DbCount overwrites it.
            DbCount(filterFile)
            FileLength = CountTotal
        Else
            FileLength = 0
        End If

        ' i numbers the lines read, so it must start at zero for the array slots and progress
        ' figures to line up.
        x = 0
        y = 0
        z = 0
        i = 0

        'Database Count and Resume Load 
        If FileLength <> 0 Then

            ' FileLength stays nonzero past this block only on a resume; otherwise it is zeroed
            ' here, and only the base-list branch below counts the input again.
            If FilterResumeClicked = True Then

                Dim FileDel4 As String
                Dim FileDel1 As String

                ' A resume moves the chosen file to lotto_filter30.txt and restarts the stage
                ' numbering at 1, so the run reads that file and writes lotto_filter1.txt.
                FileDel4 = $"{My.Application.Info.DirectoryPath}\Database\Filters\lotto_filter30.txt"
                FileDel1 = $"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}"

                FilterNumber = 1
                FilterFileSave = $"lotto_filter1.txt"

                If File.Exists(FileDel1) Then
                    ' The target is deleted first because VB's Rename fails when the destination
                    ' exists; the name comparison keeps the file from deleting itself when it
                    ' already is lotto_filter30.txt.
                    If File.Exists(FileDel4) AndAlso Not String.Equals(FileDel1, FileDel4, StringComparison.OrdinalIgnoreCase) Then
                        File.Delete(FileDel4)
                    End If
                    If Not String.Equals(FileDel1, FileDel4, StringComparison.OrdinalIgnoreCase) Then Rename(FileDel1, FileDel4)

                    filterFile = $"lotto_filter30.txt"
                    DbCount(filterFile)
                    FileLength = CountTotal
                    FrmPBFS.lblDT.Text = FileLength
                    ' Clearing the resume flag and combo text stops the next chained run from
                    ' renaming again.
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

        ' FilterNumber is used as a stage index in file names, so it is kept at 1 or above.
        If FilterNumber < 1 Then
            FilterNumber = 1
        End If

        FrmPBFS.Label5.Text = "Loading Database..."
        FrmPBFS.percent12.Text = "Loading Database..."
        ' DoEvents lets the label changes paint before the long read starts.
        My.Application.DoEvents()

        If SaveACF = False And Test_Mode = False Then

            ' For a base list, the stage number picks the real files: with FilterNumber 3 the
            ' filter reads lotto_filter2.txt and writes lotto_filter3.txt, while stage 1 reads the
            ' base list itself and writes lotto_filter1.txt.
            If filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) _
                Or filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) _
                Or filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) _
                Or filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) _
                Or filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) _
                Or filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) _
                Then
                If FilterNumber <> 1 Then
                    filterFile = $"lotto_filter{(FilterNumber - 1).ToString()}.txt"
                    FilterFileSave = $"lotto_filter{FilterNumber.ToString()}.txt"
                    DbCount(filterFile)
                Else
                    FilterFileSave = $"lotto_filter1.txt"
                    DbCount(filterFile)
                End If
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
            End If

        End If

        'END OF FILTER DB CHECK,Database Count and Resume

        ' Checks if there is any data after filters to use.
        If SaveACF = False And Test_Mode = False Then
            ' With nothing to read and AutoRun off, the run stops here: the form is put in its
            ' finished state and filterFile goes back to Smart_List.txt for the next start. With
            ' AutoRun on, control skips the filter body and goes straight to the closing block.
            If My.Settings.AutoRun = False Then
                If FileLength <= 0 Then
                    Next_File = False
                    FrmPBFS.lblFilterName.Text = "Finished..."
                    FrmPBFS.Label5.Text = "Finished..."
                    FrmPBFS.lblMatch.Text = "..."

                    FrmPBFS.WaitC12.Visible = False
                    FrmPBFS.picCheck12.Visible = True

                    FrmPBFS.EnableControlsFR()

                    filterFile = "Smart_List.txt"

                    Dim z = FrmPBFS.tabPBFS.TabPages.Count
                    FrmPBFS.tabPBFS.SelectedIndex = 0
                    Exit Sub
                End If
            End If
        End If
        'END

        If FileLength <> 0 Or SaveACF = True Or Test_Mode = True Then
            FrmPBFS.picCheck12.Visible = False
            FrmPBFS.WaitC12.Visible = True

            ' Unless chkBoxSL is checked, the existing stage output is deleted so the append-mode
            ' writer later starts from an empty file; when it is checked, new matches go after the
            ' old ones. Test mode leaves this file alone.
            FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"

            If FrmPBFS.chkBoxSL.CheckState <> CheckState.Checked Then
                If Test_Mode = False Then
                    If File.Exists(FileDel) Then
                        File.Delete(FileDel)
                    End If
                End If
            End If

            ' Both test-mode files are appended to for every line, so they are removed here to
            ' hold only this run's records.
            If Test_Mode = True Then
                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter12.txt"
                If File.Exists(FileDel) Then
                    File.Delete(FileDel)
                End If
                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter12.txt"
                If File.Exists(FileDel) Then
                    File.Delete(FileDel)
                End If
            End If

            FrmPBFS.lblFilterName.Text = "(Consecutive Numbers)"
            FrmPBFS.Label5.Text = "Running Filter..."
            FrmPBFS.Label7.Text = "Calculating Combinations:"
            FrmPBFS.percent12.Text = "Calculating..."

            FrmPBFS._cFmFt = 0
            FrmPBFS._cFmSfn = 0

            ' CCon(1) to CCon(3) flag a run of three consecutive values starting at the first,
            ' second and third field; index 0 is unused.
            Dim CCon(3) As Integer

            'BEGIN FILTER DEFINITION AND SET UP

            i = 0

            ' Test mode always reads Smart_List--(Test).txt, whatever stage file was chosen above.
            If Test_Mode = True Then
                filterFile = $"Smart_List--(Test).txt"
                DbCount(filterFile)
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
                Start_Total = 0
            End If

            ' SaveACF and test runs bypass the earlier counting branches, so the line count is
            ' taken here before the arrays are sized.
            If SaveACF = True Or Test_Mode = True Then
                DbCount(filterFile)
                FileLength = CountTotal
            End If

            ' VB arrays take an upper bound, so these hold FileLength + 1 slots; i is incremented
            ' before each read, so slot 0 stays empty and line n lands in slot n.
            Dim Line_List(FileLength) As String
            Dim ResultsList1(FileLength) As String

            Using objReader2 As New System.IO.StreamReader($"{My.Application.Info.DirectoryPath}/Database/Filters/{filterFile}")

                Do While objReader2.Peek() >= 0
                    If Test_Mode = True Then
                        ' Each test line also advances TestModeiCount and runs
                        ' Last15.Last15WithSingles once.
                        TestModeiCount = TestModeiCount + 1

                        Dim AF1 As New Last15
                        AF1.Last15WithSingles()
                    End If

                    i = i + 1

                    Line_List(i) = objReader2.ReadLine()

                    Dim B(7) As String

                    ' Each line is read as fixed-width text: two-character fields at positions 1,
                    ' 4, 7, 10, 13 and 16, with one separator between them. For "03 04 05 12 30
                    ' 41", B(1) is "03" and B(6) is "41"; a short line gives empty fields, which
                    ' Val reads as 0.
                    B(6) = Mid(Line_List(i), 16, 2)
                    B(5) = Mid(Line_List(i), 13, 2)
                    B(4) = Mid(Line_List(i), 10, 2)
                    B(3) = Mid(Line_List(i), 7, 2)
                    B(2) = Mid(Line_List(i), 4, 2)
                    B(1) = Mid(Line_List(i), 1, 2)

                    Dim PSR8(7) As String

                    ' PSR8 holds the first (tens) digit of each field and PSR9 the second (units)
                    ' digit, so "30" gives "3" and "0".
                    PSR8(1) = Mid(B(1), 1, 1)
                    PSR8(2) = Mid(B(2), 1, 1)
                    PSR8(3) = Mid(B(3), 1, 1)
                    PSR8(4) = Mid(B(4), 1, 1)
                    PSR8(5) = Mid(B(5), 1, 1)
                    PSR8(6) = Mid(B(6), 1, 1)

                    Dim PSR9(7) As String

                    PSR9(1) = Mid(B(1), 2, 1)
                    PSR9(2) = Mid(B(2), 2, 1)
                    PSR9(3) = Mid(B(3), 2, 1)
                    PSR9(4) = Mid(B(4), 2, 1)
                    PSR9(5) = Mid(B(5), 2, 1)
                    PSR9(6) = Mid(B(6), 2, 1)

                    FrmPBFS.lblFilterName.Text = "(Consecutive Numbers)"

                    ' Val turns "03" into 3, and for values of zero or more Math.Abs leaves the
                    ' sum unchanged, so each test is a plain next = previous + 1. "03 04 05" in
                    ' fields 1 to 3 sets CCon(1); the sixth field is never tested.
                    If Math.Abs(Val(B(1)) + 1) = Val(B(2)) Then
                        If Math.Abs(Val(B(2)) + 1) = Val(B(3)) Then
                            CCon(1) = 1
                        End If
                    End If

                    If Math.Abs(Val(B(2)) + 1) = Val(B(3)) Then
                        If Math.Abs(Val(B(3)) + 1) = Val(B(4)) Then
                            CCon(2) = 1
                        End If
                    End If

                    If Math.Abs(Val(B(3)) + 1) = Val(B(4)) Then
                        If Math.Abs(Val(B(4)) + 1) = Val(B(5)) Then
                            CCon(3) = 1
                        End If
                    End If

                    ' The tens-digit score counts adjacent pairs whose digits rise by one, with
                    ' pair 2-3 checked twice and pairs 3-4 and 4-5 three times each. Tens digits
                    ' 1, 2, 3, 4, 5 score 1 + 2 + 3 + 3 = 9.
                    If Math.Abs(Val(PSR8(1)) + 1) = Val(PSR8(2)) Then : spt_p_eipt_v2 = spt_p_eipt_v2 + 1 : End If
                    If Math.Abs(Val(PSR8(2)) + 1) = Val(PSR8(3)) Then : spt_p_eipt_v2 = spt_p_eipt_v2 + 1 : End If
                    If Math.Abs(Val(PSR8(3)) + 1) = Val(PSR8(4)) Then : spt_p_eipt_v2 = spt_p_eipt_v2 + 1 : End If
                    If Math.Abs(Val(PSR8(4)) + 1) = Val(PSR8(5)) Then : spt_p_eipt_v2 = spt_p_eipt_v2 + 1 : End If

                    If Math.Abs(Val(PSR8(2)) + 1) = Val(PSR8(3)) Then : spt_p_eipt_v2 = spt_p_eipt_v2 + 1 : End If
                    If Math.Abs(Val(PSR8(3)) + 1) = Val(PSR8(4)) Then : spt_p_eipt_v2 = spt_p_eipt_v2 + 1 : End If
                    If Math.Abs(Val(PSR8(4)) + 1) = Val(PSR8(5)) Then : spt_p_eipt_v2 = spt_p_eipt_v2 + 1 : End If

                    If Math.Abs(Val(PSR8(3)) + 1) = Val(PSR8(4)) Then : spt_p_eipt_v2 = spt_p_eipt_v2 + 1 : End If
                    If Math.Abs(Val(PSR8(4)) + 1) = Val(PSR8(5)) Then : spt_p_eipt_v2 = spt_p_eipt_v2 + 1 : End If

                    ' The units-digit score checks pairs 1-2 to 4-5 once each, then 2-3 again,
                    ' units 2 plus one against units 4 and units 5, then 3-4 and 4-5 again. "11 22
                    ' 33 44 55" scores 4 + 1 + 0 + 0 + 1 + 1 = 7, which fails the limit of 5
                    ' below.
                    If Math.Abs(Val(PSR9(1)) + 1) = Val(PSR9(2)) Then : sptspt_p_eipt_v2 = sptspt_p_eipt_v2 + 1 : End If
                    If Math.Abs(Val(PSR9(2)) + 1) = Val(PSR9(3)) Then : sptspt_p_eipt_v2 = sptspt_p_eipt_v2 + 1 : End If
                    If Math.Abs(Val(PSR9(3)) + 1) = Val(PSR9(4)) Then : sptspt_p_eipt_v2 = sptspt_p_eipt_v2 + 1 : End If
                    If Math.Abs(Val(PSR9(4)) + 1) = Val(PSR9(5)) Then : sptspt_p_eipt_v2 = sptspt_p_eipt_v2 + 1 : End If

                    If Math.Abs(Val(PSR9(2)) + 1) = Val(PSR9(3)) Then : sptspt_p_eipt_v2 = sptspt_p_eipt_v2 + 1 : End If
                    If Math.Abs(Val(PSR9(2)) + 1) = Val(PSR9(4)) Then : sptspt_p_eipt_v2 = sptspt_p_eipt_v2 + 1 : End If
                    If Math.Abs(Val(PSR9(2)) + 1) = Val(PSR9(5)) Then : sptspt_p_eipt_v2 = sptspt_p_eipt_v2 + 1 : End If

                    If Math.Abs(Val(PSR9(3)) + 1) = Val(PSR9(4)) Then : sptspt_p_eipt_v2 = sptspt_p_eipt_v2 + 1 : End If
                    If Math.Abs(Val(PSR9(4)) + 1) = Val(PSR9(5)) Then : sptspt_p_eipt_v2 = sptspt_p_eipt_v2 + 1 : End If

                    ' Save1(k) True means condition k passes. Conditions 1 to 3 need no run of
                    ' three at that position, 4 and 5 cap the two digit scores at 9 and 5, and 6
                    ' and 7 require the other two per-line values to be at their reset state.
                    Save1(1) = CCon(1) = 0
                    Save1(2) = CCon(2) = 0
                    Save1(3) = CCon(3) = 0
                    Save1(4) = spt_p_eipt_v2 <= 9
                    Save1(5) = sptspt_p_eipt_v2 <= 5
                    Save1(6) = s_p_eipt_v1 = 0
                    Save1(7) = seipt_v1 = False

                    ' BEGIN DEFINING WHAT NUMBER SHOULD BE SAVED TO FILE OR NOT !!!
                    ' ''''YES IF True NO IF False - SHOULD NOT HAVE A ‘N/a’ OPTION HERE!!!
                    x = 1
                    ' Skip_Total counts the passing conditions, 0 to 7, and each failing index is
                    ' logged to the console.
                    Do
                        If Save1(x) = True Then
                            Skip_Total = Skip_Total + 1
                        End If

                        If Save1(x) = False Then
                            Console.WriteLine("Fail | Filter 12: " & x)
                        End If

                        x = x + 1
                    Loop Until x > 7

                    Console.WriteLine("Skip Total | Filter 12: " & Skip_Total)

                    'BEGIN SKIP TEST MODE FAILED ANSWERS
                    If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then
                        Dim FilePath As String = $"{My.Application.Info.DirectoryPath}\Database\Previous\TestMode\Failed\Filter12.txt"
                        Dim listas As New List(Of String)()

                        Try
                            Dim lines As String() = File.ReadAllLines(FilePath)
                            listas.AddRange(lines.
                                           Where(Function(line) line.Length >= 2).
                                           Select(Function(line) line.Substring(line.Length - 2)))

                            Dim array As String() = listas.Distinct().ToArray()

                            For Each item As String In array
                                x = 1
                                Do
                                    If CInt(item) = x AndAlso x <= UBound(CCon) Then Save1(x) = CCon(x) >= 0
                                    If CInt(item) = x Then Save1(x) = spt_p_eipt_v2 >= 0
                                    If CInt(item) = x Then Save1(x) = sptspt_p_eipt_v2 >= 0
                                    If CInt(item) = x Then Save1(x) = s_p_eipt_v1 >= 0
                                    Save1(7) = seipt_v1 = False
                                    x = x + 1
                                Loop Until x > 7
                            Next

                        Catch ex As Exception
                            Console.WriteLine("Error: " & ex.Message)
                        End Try

                    End If
                    'END SKIP TEST MODE FAILED ANSWERS

                    FilterN(12) = x

                    ' BEGIN SAVE THE NUMBER WHICH FAILED TO FILE
                    If Test_Mode = True Then
                        'BEGIN SAVE THE NUMBER WHICH FAILED TO FILE
                        x = 1

                        ' In test mode each failed condition appends one record: the pass count,
                        ' the first five fields and the two-digit condition index. So "06 11 22 33
                        ' 44 55 05" is a line that passed six conditions and failed condition 5.
                        Do

                            If Save1(x) = False Then

                                Dim sFF As String

                                ' Padding to two digits keeps the index as the last two
                                ' characters, which is what the waiver step reads back.
                                If x = 1 Then yF = "01"
                                If x = 2 Then yF = "02"
                                If x = 3 Then yF = "03"
                                If x = 4 Then yF = "04"
                                If x = 5 Then yF = "05"
                                If x = 6 Then yF = "06"
                                If x = 7 Then yF = "07"
                                If x = 8 Then yF = "08"
                                If x = 9 Then yF = "09"
                                If x > 9 Then yF = x

                                ' A Skip_Total of 0 is written as "00".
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
                                sFF = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter12.txt"

                                Using writer As New StreamWriter(sFF, True)

                                    writer.Write(sF & " " & B(1) & " " & B(2) & " " & B(3) & " " & B(4) & " " & B(5) & " " & yF & vbNewLine)
                                    writer.Close()

                                End Using

                            End If

                            x = x + 1

                        Loop Until x > 7

                        'END SAVE THE NUMBER WHICH FAILED TO FILE

                        'BEGIN SAVE THE NUMBER WHICH HAS A PASS VALUE TO FILE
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

                        ' Every test line, match or not, gets one record here with its two-digit
                        ' pass count and first five fields.
                        Dim sFFF = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter12.txt"
                        Using writer As New StreamWriter(sFFF, True)

                            writer.Write(sF & " " & B(1) & " " & B(2) & " " & B(3) & " " & B(4) & " " & B(5) & vbNewLine)
                            writer.Close()

                        End Using
                        'END SAVE THE NUMBER WHICH HAS A PASS VALUE TO FILE

                    End If

                    ' With auto-set on and chkBoxSL checked, SATM(12) takes this line's pass count
                    ' and ASAF is raised; each line overwrites the previous value.
                    If AutoSetA = True Then
                        If FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                            SATM(12) = Skip_Total
                            ASAF = True
                        End If
                    End If

                    ' Looks up the first field in A12. For every y from 1 to 300 where A12(y)
                    ' equals the value of B(1), in the range 1 to 51, sAF12 is set from pac12(y)
                    ' in cycle mode or from asCount12 in count mode. The last matching y wins, and
                    ' with both boxes checked the count value is written last. A first field
                    ' outside 1 to 51 changes nothing.
                    If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked _
                    Or SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then

                        x = 1
                        Do
                            y = 1
                            Do
                                If Val(B(1)) = x Then
                                    If x = Val(A12(y)) Then
                                        If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked Then SetAnswers.sAF12.Text = Val(pac12(y))
                                        If SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then SetAnswers.sAF12.Text = Val(asCount12)
                                    End If
                                End If
                                y = y + 1
                            Loop Until y > 300
                            x = x + 1
                        Loop Until x > 51

                    End If

                    ' Skip_Total_TM counts only conditions 4, 6 and 7, after any waivers.
                    If Save1(4) = True Then
                        Skip_Total_TM = Skip_Total_TM + 1
                    End If

                    If Save1(6) = True Then
                        Skip_Total_TM = Skip_Total_TM + 1
                    End If

                    If Save1(7) = True Then
                        Skip_Total_TM = Skip_Total_TM + 1
                    End If

                    Console.WriteLine("Skip Total TM (Filter 12): " & Skip_Total_TM)
                    ' A line matches when its pass count lies within sAF12 to sAF12b inclusive and
                    ' conditions 4, 6 and 7 all pass. With bounds 5 and 7, "11 22 33 44 55" passes
                    ' six conditions including those three, so it matches.
                    If Skip_Total >= CInt(SetAnswers.sAF12.Text) AndAlso
                        Skip_Total <= CInt(SetAnswers.sAF12b.Text) AndAlso Skip_Total_TM >= 3 Then

                        Next_File = True
                        FrmPBFS.lblMatch.Text = "Match"

                        ' ResultsSave is incremented before the store, so from a starting value of
                        ' zero the matches fill slots 1 onward, which is the range the save loop
                        ' reads.
                        ResultsSave = ResultsSave + 1
                        ResultsList1(ResultsSave) = B(1) & " " & B(2) & " " & B(3) & " " & B(4) & " " & B(5) & " " & B(6)

                        With FrmPBFS
                            .Ft = .Ft + 1
                            .lblFT.Text = .Ft
                        End With

                    Else

                        Fnm = Fnm + 1
                        With FrmPBFS
                            .lblMatch.Text = "No Match"
                            .lblFNM.Text = Fnm
                            ' The remaining count in lblDT drops for each non-matching line; when
                            ' it started at the line count, it ends equal to the number of
                            ' matches, and the closing block tests it for "0".
                            .lblDT.Text = Val(CInt(.lblDT.Text) - 1)
                        End With

                    End If

                    ' Resetting here, after the match test and the test-mode writes, keeps each
                    ' line's flags, scores, pass counts and waivers independent of the line
                    ' before.
                    CCon(1) = 0
                    CCon(2) = 0
                    CCon(3) = 0
                    seipt_v1 = False
                    spt_p_eipt_v2 = 0
                    sptspt_p_eipt_v2 = 0
                    Skip_Total = 0
                    Skip_Total_TM = 0
                    s_p_eipt_v1 = 0

                    x = 1
                    Do
                        Save1(x) = False
                        x = x + 1
                    Loop Until x > 7
                    x = 0
                    If i Mod 120 = 0 Then

                        With FrmPBFS.PBarMain
                            .Maximum = FileLength
                            .Minimum = 0
                            .Value = i
                            TaskbarManager.Instance.SetProgressValue(CInt(i), .Maximum)
                        End With

                        With FrmPBFS
                            .lblB1.Text = B(1)
                            .lblB2.Text = B(2)
                            .lblB3.Text = B(3)
                            .lblB4.Text = B(4)
                            .lblB5.Text = B(5)
                            .lblB6.Text = B(6)
                            .lblRemaining_Time.Text = $"Remaining Time: {SecsHhmmss(Remain_Time)}"
                            .percentage.Text = $"{CInt(i / FileLength * 100)}%"
                            .percent12.Text = $"Running {.percentage.Text}"
                            .Label5.Text = $"Running Filter... ({.percentage.Text}) Complete"
                            My.Application.DoEvents()
                        End With

                    End If

                Loop

            End Using

            ' With no matches, filterFile points back at the previous stage file,
            ' lotto_filter{FilterNumber - 1}.txt.
            If ResultsSave = 0 Then
                filterFile = $"lotto_filter{(FilterNumber - 1).ToString()}.txt"
            End If

            ' Normal runs append the stored matches, in read order, to Path & FilterFileSave,
            ' emptying each slot once written. With 250 matches, writing match 125 shows 50%, and
            ' DoEvents runs every 100 writes.
            If SaveACF = False And Test_Mode = False Then
                If ResultsSave <> 0 Then

                    FrmPBFS.lblMatch.Text = "(Please Wait...)"
                    Using objWriter As New System.IO.StreamWriter($"{Path}{FilterFileSave}", True)
                        Dim PSRa As Integer = ResultsSave
                        x = 1

                        While x <= PSRa
                            FrmPBFS.percent12.Text = $"Saving {CInt(x / ResultsSave * 100)}%"
                            FrmPBFS.Label5.Text = $"Saving Results... {CInt(x / ResultsSave * 100)}%"

                            With FrmPBFS.PBarMain
                                .Maximum = ResultsSave
                                .Minimum = 0
                                .Value = x
                            End With

                            objWriter.WriteLine(ResultsList1(x))
                            ResultsList1(x) = Nothing
                            If x Mod 100 = 0 Then
                                My.Application.DoEvents()
                            End If

                            x += 1
                        End While
                    End Using

                End If
            End If

            FrmPBFS.lblMatch.Text = "(Please Wait...)"
            FrmPBFS.Label5.Text = "Cleaning..."
            FrmPBFS.percent12.Text = "Cleaning..."

            ' Erase drops both line arrays before the forced collection below.
            Erase Line_List
            Erase ResultsList1

        End If

        With FrmPBFS

            .ChkFilter12.Enabled = True
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .WaitC12.Visible = False
            .picCheck12.Visible = True
            .percent12.Text = "Finished"

            ' Clears the taskbar progress set during the read loop.
            TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)

            System.GC.Collect()
            GC.WaitForPendingFinalizers()

            ' A normal run with a nonzero remaining count advances FilterNumber and calls
            ' CmdStartm_Click. That call starts the next stage inside this one, so the code below
            ' runs only after it returns.
            Dim remainingAtEnd As String = .lblDT.Text
            If remainingAtEnd <> "0" Then
                If SaveACF = False Then
                    If Test_Mode = False Then
                        FilterNumber = FilterNumber + 1
                        .CmdStartm_Click(Nothing, EventArgs.Empty)
                    End If
                End If
            End If

            ' SaveACF and test runs advance and restart whatever the count; with a count of "0",
            ' the AutoRun branch below can also run after that restart returns.
            If SaveACF = True Or Test_Mode = True Then
                FilterNumber = FilterNumber + 1
                .CmdStartm_Click(Nothing, EventArgs.Empty)
            End If

            ' When nothing remains and AutoRun is on, sAF12 is stepped down by one (4 becomes 3)
            ' and written to Answers\sAf12.txt, which is deleted first so it holds only the new
            ' number. The filter then reruns on the original input. Once sAF12 is 0, or without
            ' AutoRun, the form is re-enabled and filterFile reset to Smart_List.txt.
            If remainingAtEnd = "0" Then
                If My.Settings.AutoRun = True Then

                    filterFile = SaveFilterFile
                    If CInt(SetAnswers.sAF12.Text) <> 0 Then
                        Dim xPSR As Integer = SetAnswers.sAF12.Text
                        xPSR = xPSR - 1
                        SetAnswers.sAF12.Text = xPSR

                        'OPEN AND CHANGE ANSWER TEXT FILES 
                        Dim answersPath As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf12.txt")

                        If File.Exists(answersPath) Then
                            File.Delete(answersPath)
                        End If

                        answersPath = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf12.txt")
                        Using writer As New StreamWriter(answersPath, True)
                            writer.Write(xPSR)
                        End Using

                        FrmPBFS.ChkFilter12.Checked = True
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
End Class
End Namespace
