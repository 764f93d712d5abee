' Runs one stage of a chained filter over a file of six-field number lines. It picks an input file
' (a starting list, the previous stage's output or a resumed file) and scores each line against
' seven criteria built from fixed number sets and per-position tables. A line is kept when its
' count of passed criteria lies within the SetAnswers.sAF26 to sAF26b range and criterion 6
' passed. All work happens inside the constructor, which reads and writes shared globals such as
' filterFile, FilterNumber, FileLength, Skip_Total and ResultsSave and drives the FrmPBFS form
' directly. Kept lines are buffered in Results2 and appended to the stage's output file after the
' read loop, and test mode also appends per-line diagnostics under Database/Previous/TestMode. At
' the end it may invoke FrmPBFS.CmdStartm_Click, so another pass starts before this constructor
' returns.
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Taskbar

Namespace Filters
Public Class Filter26
    Public Sub New()

        ' c, d, e, g, h, k, n, o, s and v hold per-line scores and f(1) and f(2) hold per-line
        ' table counts; they start at 0 and are zeroed again after every line, because scoring
        ' only ever adds to them or sets them to 1.
        Dim c, d, e, f(5), g, h, k, n, o, s, v As Integer
        Dim Results(), Results2() As String
        Dim sAf As Integer

        ' Label50 stays hidden while the stage runs and is shown again on either finish path
        ' below.
        FrmPBFS.Label50.Visible = False

        ' GetFilterFileName receives the current filterFile and its result replaces it;
        ' SaveFilterFile keeps that name so the AutoRun restart at the end can return to it after
        ' filterFile has been changed.
        filterFile = GetFilterFile.GetFilterFileName(filterFile)
        SaveFilterFile = filterFile
        ' DbCount is called for its side effect of setting the global CountTotal, which is copied
        ' into FileLength; a missing file gives a length of 0.
        If File.Exists($"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}") Then

            'Get Loto File Info
            DbCount(filterFile)
            FileLength = CountTotal
        Else
            FileLength = 0
        End If

        ' i must start at 0 because it is the 1-based index of the line being read and also drives
        ' the progress display.
        x = 0 : y = 0 : z = 0 : i = 0

        ' FileLength is an Integer used as a condition, so any nonzero count is true. A file that
        ' exists but is not being resumed gets FileLength 0 here, and only the starting-list names
        ' tested further down recount it, so other names reach the early exit in a normal,
        ' non-AutoRun run.
        If FileLength Then

            If FilterResumeClicked Then

                ' Resuming renames the chosen file to lotto_filter30.txt and restarts numbering at
                ' stage 1, so this stage reads lotto_filter30.txt and writes lotto_filter1.txt.
                Dim resumeFilter As String = $"{My.Application.Info.DirectoryPath}\Database\Filters\lotto_filter30.txt"
                Dim originFile As String = $"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}"
                FilterNumber = 1
                FilterFileSave = "lotto_filter1.txt"

                If File.Exists(originFile) Then
                    ' An existing lotto_filter30.txt is removed first because Rename throws when
                    ' the target exists; the name comparison skips both the delete and the rename
                    ' when the chosen file already is lotto_filter30.txt, which would otherwise
                    ' delete the input itself.
                    If File.Exists(resumeFilter) AndAlso Not String.Equals(originFile, resumeFilter, StringComparison.OrdinalIgnoreCase) Then
                        File.Delete(resumeFilter)
                    End If
                    If Not String.Equals(originFile, resumeFilter, StringComparison.OrdinalIgnoreCase) Then Rename(originFile, resumeFilter)

                    filterFile = "lotto_filter30.txt"

                    'Get Loto File Info
                    DbCount(filterFile)
                    ' The count is taken again from the renamed file and shown in lblDT, which the
                    ' read loop later lowers for each rejected line.
                    FileLength = CountTotal
                    FrmPBFS.lblDT.Text = FileLength
                    ' Clearing the flag and the combo box means a later pass through this
                    ' constructor, such as one started by CmdStartm_Click below, does not rename
                    ' again.
                    FilterResumeClicked = False
                    FrmPBFS.CmbResume.Text = String.Empty

                Else
                    FileLength = 0
                End If

            Else
                FileLength = 0

            End If

        End If

        ' FilterNumber must be at least 1 because it builds both lotto_filter{FilterNumber - 1}
        ' and lotto_filter{FilterNumber}.
        If FilterNumber < 1 Then
            FilterNumber = 1
        End If

        FrmPBFS.Label5.Text = "Loading Database..."
        FrmPBFS.percent26.Text = "Loading Database..."

        ' DoEvents lets the form repaint the new labels before the long read loop, since this code
        ' updates form controls directly and the form stays unresponsive until it yields.
        My.Application.DoEvents()

        'Get File name and Length
        If SaveACF = False AndAlso Test_Mode = False Then

            ' For the starting lists, stage 1 reads the list itself and writes lotto_filter1.txt,
            ' while any later stage reads the previous stage's output; for example FilterNumber 3
            ' reads lotto_filter2.txt and writes lotto_filter3.txt.
            If filterFile.Equals("Smart_List.txt", System.StringComparison.OrdinalIgnoreCase) OrElse
               filterFile.Equals("Smart_List_Test.txt", System.StringComparison.OrdinalIgnoreCase) OrElse
               filterFile.Equals("Smart_List_Small.txt", System.StringComparison.OrdinalIgnoreCase) OrElse
               filterFile.Equals("MostCommon.txt", System.StringComparison.OrdinalIgnoreCase) OrElse
               filterFile.Equals("Smart_List--(Test).txt", System.StringComparison.OrdinalIgnoreCase) OrElse
               filterFile.Equals("Smart_List-Test.txt", System.StringComparison.OrdinalIgnoreCase) Then

                If FilterNumber <> 1 Then
                    filterFile = $"lotto_filter{CStr(FilterNumber - 1)}.txt"
                    FilterFileSave = $"lotto_filter{CStr(FilterNumber)}.txt"
                    DbCount(filterFile)
                Else
                    FilterFileSave = "lotto_filter1.txt"

                    'Get Loto File Info
                    DbCount(filterFile)
                End If

                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
            End If

        End If

        ' With nothing to read in a normal, non-AutoRun run, the form is put back in its finished
        ' state, filterFile is reset to Smart_List.txt and the constructor returns before any file
        ' is deleted or written.
        If SaveACF = False AndAlso Test_Mode = False AndAlso My.Settings.AutoRun = False AndAlso FileLength <= 0 Then
            Next_File = False
            FrmPBFS.lblFilterName.Text = "Finished..."
            FrmPBFS.Label5.Text = "Finished..."
            FrmPBFS.lblMatch.Text = "..."

            FrmPBFS.Label50.Visible = True
            FrmPBFS.WaitC26.Visible = False
            FrmPBFS.picCheck26.Visible = True
            FrmPBFS.EnableControlsFR()
            filterFile = "Smart_List.txt"
            Dim t As Integer = FrmPBFS.tabPBFS.TabPages.Count
            FrmPBFS.tabPBFS.SelectedIndex = 0

            Exit Sub

        ElseIf FileLength Or SaveACF Or Test_Mode Then
            FrmPBFS.picCheck26.Visible = False
            FrmPBFS.WaitC26.Visible = True
            ' The stage's output file under Database/Filters is deleted unless chkBoxSL is checked
            ' or test mode is on; results are later appended, so a kept file grows.
            FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"
            If FrmPBFS.chkBoxSL.CheckState <> CheckState.Checked Then
                If Test_Mode = False Then
                    If File.Exists(FileDel) Then File.Delete(FileDel)
                End If
            End If

            ' Test-mode records are appended line by line during the loop, so both files are
            ' cleared first; this also empties the Failed file that the skip-failed-answers option
            ' reads back while the loop runs.
            If Test_Mode Then
                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter26.txt"
                If File.Exists(FileDel) Then File.Delete(FileDel)

                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter26.txt"
                If File.Exists(FileDel) Then File.Delete(FileDel)
            End If


        End If

        '-------------------------------------------------------------------------


        FrmPBFS.lblFilterName.Text = "(Set Numbers Filter)"
        FrmPBFS.Label5.Text = "Running Filter..."
        FrmPBFS.Label7.Text = "Calculating Combinations:"
        FrmPBFS.percent26.Text = "Calculating..."

        FrmPBFS._cFmFt = 0
        FrmPBFS._cFmSfn = 0
        My.Application.DoEvents()
        i = 0

        ' Test mode always reads Smart_List--(Test).txt, whatever input was chosen above.
        If Test_Mode Then
            filterFile = "Smart_List--(Test).txt"
            DbCount(filterFile)
            FileLength = CountTotal
            FrmPBFS.lblDT.Text = FileLength

            Start_Total = 0
        End If


        ' With SaveACF or test mode, FileLength is recounted from the final filterFile, since the
        ' branches above may have left it at 0.
        If SaveACF OrElse Test_Mode Then
            'Get Loto File Info
            DbCount(filterFile)
            FileLength = CountTotal

        End If

        '----------------------------------------------------------------------
        ReDim Results(FileLength), Results2(FileLength)


        ' Results and Results2 were sized FileLength + 1 and are used from index 1, so the input
        ' must hold no more lines than DbCount reported.
        Using sr1 As New StreamReader($"{My.Application.Info.DirectoryPath}/Database/Filters/{filterFile}")

            While sr1.Peek() >= 0


                ' In test mode every line also increments TestModeiCount and runs
                ' Last15WithSingles on a new Last15 before it is scored.
                If Test_Mode Then
                    TestModeiCount += 1
                    Dim ltgf3 As New Last15
                    ltgf3.Last15WithSingles()
                End If


                i += 1

                ' Lines are fixed-width two-digit fields separated by single spaces, so each field
                ' starts three characters after the previous one; for "03 12 25 41 60 07", b(1) is
                ' "03" and b(6) is "07". A short line gives empty fields, which Val reads as 0.
                Results(i) = sr1.ReadLine() '1X 01
                Dim b(7) As String

                b(1) = Mid(Results(i), 1, 2) '1X
                b(2) = Mid(Results(i), 4, 2) '2x
                b(3) = Mid(Results(i), 7, 2) '3x
                b(4) = Mid(Results(i), 10, 2) '4x
                b(5) = Mid(Results(i), 13, 2) '5x
                b(6) = Mid(Results(i), 16, 2) 'Extra

                Dim CF1X, CF2X, CF3X, CF4X, CF5X, Last15X As String

                CF1X = Mid(b(1), 1, 1)
                CF2X = Mid(b(2), 1, 1)
                CF3X = Mid(b(3), 1, 1)
                CF4X = Mid(b(4), 1, 1)
                CF5X = Mid(b(5), 1, 1)
                Last15X = Mid(b(6), 1, 1)

                'Units
                Dim CF1x2, CF2X2, CF3X2, CF4X2, CF5X2, Last15X2 As String

                CF1x2 = Mid(b(1), 2, 1)
                CF2X2 = Mid(b(2), 2, 1)
                CF3X2 = Mid(b(3), 2, 1)
                CF4X2 = Mid(b(4), 2, 1)
                CF5X2 = Mid(b(5), 2, 1)
                Last15X2 = Mid(b(6), 2, 1)
                '---------------------------------------------------------


                '----------------------------------------------------------------------------------------------------

                ' - Single Range -
                For x = 1 To 5 Step 1
                    ' For each of the five main numbers, three separate Select Case blocks count
                    ' membership in fixed sets, so c, d and e each end between 0 and 5. Val turns
                    ' "03" into 3, and a Case with several values matches any one of them.
                    Select Case Val(b(x))
                        Case Is = 64, 16, 23, 32, 52, 28, 69, 40, 61, 62, 33, 3, 25, 12
                            c += 1
                        Case Is = 31, 67, 41, 27, 30, 63, 20, 9, 10, 44, 47, 2, 50, 66
                            c += 1
                        Case Is = 68, 42, 11, 54, 59, 29, 21 'Range
                            c += 1

                    End Select

                    'Set Numbers
                    Select Case Val(b(x))

                        Case Is = 1, 2, 3, 4, 5, 6, 7, 8, 9,
                                  11, 14, 15, 16, 17, 18, 20, 21, 23, 24,
                                  25, 26, 28, 29, 30
                            d += 1

                        Case Is = 32, 34, 37, 38
                            d += 1

                        Case Is = 40, 42, 43, 44, 49, 50, 52, 54, 57,
                                  60, 61, 62, 65, 66, 67, 68, 69
                            d += 1
                    End Select

                    'pNumbers
                    Select Case Val(b(x))

                        Case Is = 4, 5, 6, 7, 8, 9, 14, 15, 16,
                            21, 22, 23, 24, 28, 29, 30

                            e += 1

                        Case Is = 35, 36, 37, 38, 39, 40, 41, 42, 44, 45, 46

                            e += 1

                        Case Is = 50, 51, 52, 60, 64, 65, 66

                            e += 1

                    End Select

                Next x
                '-------------------------
                Select Case Val(b(1))
                    ' Each position has its own set, and h, k, n, o and s become 1 only when that
                    ' position's number is in it; for example a first number of "03" sets h to 1,
                    ' while "10" leaves it at 0.
                    Case Is = 1, 2, 3, 4, 5, 6, 7, 9
                        h = 1
                End Select

                Select Case Val(b(2))
                    Case Is = 12, 17, 18, 20, 21, 23, 28
                        k = 1
                End Select

                Select Case Val(b(3))
                    Case Is = 16, 26, 32, 37, 39, 41, 42
                        n = 1
                End Select

                Select Case Val(b(4))
                    Case Is = 43, 45, 46, 52, 53, 55, 56, 59
                        o = 1
                End Select

                ' After the fifth flag, g is their sum, 0 to 5, so criterion 6 below fails only
                ' when all five positions hit their sets.
                Select Case Val(b(5))
                    Case Is = 60, 62, 63, 64, 66, 67, 68, 69
                        s = 1
                End Select

                'mostCommonN
                g = Math.Abs(Val(h) + Val(k) + Val(n) + Val(o) + Val(s))

                '-----------------------------------------------------------------------------
                For x = 1 To 69 Step 1
                    ' Each field matches a single x, so each position adds at most one to f(1) and
                    ' at most one to f(2), and numbers outside 1 to 69 add nothing. f(1) counts
                    ' positions whose ProbAverage entry, passed through RoundUp with 0 digits, is
                    ' 2 to 5; f(2) counts positions whose NumberPrec entry is 12 to 52 for the
                    ' first position and 19 to 52 for the others.
                    If Val(b(1)) = x Then
                        If RoundUp(Val(ProbAverage1X(x)), 0) >= 2 AndAlso RoundUp(Val(ProbAverage1X(x)), 0) <= 5 Then
                            f(1) += 1 ' Save Prob Number
                        End If

                        If Val(NumberPrec1(x)) >= 12 AndAlso Val(NumberPrec1(x)) <= 52 Then
                            f(2) += 1 ' Save Prob Number
                        End If
                    End If

                    '----
                    If Val(b(2)) = x Then
                        If RoundUp(Val(ProbAverage2X(x)), 0) >= 2 AndAlso RoundUp(Val(ProbAverage2X(x)), 0) <= 5 Then
                            f(1) += 1 ' Save Prob Number
                        End If

                        If Val(NumberPrec2(x)) >= 19 AndAlso Val(NumberPrec2(x)) <= 52 Then
                            f(2) += 1 ' Save Prob Number
                        End If
                    End If
                    '----
                    If Val(b(3)) = x Then
                        If RoundUp(Val(ProbAverage3X(x)), 0) >= 2 AndAlso RoundUp(Val(ProbAverage3X(x)), 0) <= 5 Then
                            f(1) += 1 ' Save Prob Number
                        End If

                        If Val(NumberPrec3(x)) >= 19 AndAlso Val(NumberPrec3(x)) <= 52 Then
                            f(2) += 1 ' Save Prob Number
                        End If
                    End If
                    '----
                    If Val(b(4)) = x Then
                        If RoundUp(Val(ProbAverage4X(x)), 0) >= 2 AndAlso RoundUp(Val(ProbAverage4X(x)), 0) <= 5 Then
                            f(1) += 1 ' Save Prob Number
                        End If

                        If Val(NumberPrec4(x)) >= 19 AndAlso Val(NumberPrec4(x)) <= 52 Then
                            f(2) += 1 ' Save Prob Number
                        End If
                    End If

                    '-----
                    If Val(b(5)) = x Then
                        If RoundUp(Val(ProbAverage5X(x)), 0) >= 2 AndAlso RoundUp(Val(ProbAverage5X(x)), 0) <= 5 Then
                            f(1) += 1 ' Save Prob Number
                        End If

                        If Val(NumberPrec5(x)) >= 19 AndAlso Val(NumberPrec5(x)) <= 52 Then
                            f(2) += 1 ' Save Prob Number
                        End If
                    End If

                Next x
                '-----------------------------------------------------------------------------


                If Val(h) = 1 AndAlso Val(k) = 1 AndAlso Val(n) = 1 AndAlso Val(o) = 1 Then v = 1
                ' v becomes 1 when the first three flags are set together with the fourth or the
                ' fifth; for example h, k, n and s set with o unset gives v = 1, and criterion 7
                ' then fails.
                If Val(h) = 1 AndAlso Val(k) = 1 AndAlso Val(n) = 1 AndAlso Val(s) = 1 Then v = 1


                Console.WriteLine("singleRange: " & c)
                Console.WriteLine("pNumbers: " & e)

                Console.WriteLine("pProb(1): " & f(1))
                Console.WriteLine("pProb(2): " & f(2))

                Console.WriteLine("setNumbers: " & d)
                Console.WriteLine("mostCommonN: " & g)
                Console.WriteLine("mc4: " & v)

                '---------------------------------------------------
                ' - Save To File -

                Save1(1) = If(c >= 1 AndAlso c <= 4, True, False)
                ' Together with the line above, the seven Save1 slots hold the criteria: c 1 to 4,
                ' e 1 to 4, f(1) at most 4, f(2) 1 to 5, d 2 to 5, g at most 4, and v equal to 0.
                Save1(2) = If(e >= 1 AndAlso e <= 4, True, False)
                Save1(3) = If(f(1) <= 4, True, False)
                Save1(4) = If(f(2) >= 1 AndAlso f(2) <= 5, True, False)
                Save1(5) = If(d >= 2 AndAlso d <= 5, True, False)
                Save1(6) = If(g <= 4, True, False)
                Save1(7) = If(v = 0, True, False)
                '---------------------------------------------------------------------------
                '---------------------------------------------------------------------------


                '---------------------------------------------------------------------------
                For x = 1 To 7
                    ' Skip_Total counts passed criteria, 0 to 7, and is zeroed after each line.
                    ' Example: c 2, e 5, f(1) 3, f(2) 0, d 3, g 1 and v 0 fail criteria 2 and 4,
                    ' giving Skip_Total 5.
                    If Save1(x) = True Then
                        Skip_Total += 1
                    End If

                    If Save1(x) = False Then
                        Console.WriteLine("Fail | Filter 26: " & x)
                    End If
                Next x
                '-----------------------------------------------------
                Console.WriteLine("Skip Total | Filter 26: " & Skip_Total)


                '------------------------------------------------------
                If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then

                    ' This file holds one record per failed criterion written by test mode below,
                    ' ending in the two-digit criterion number, such as "05 03 12 25 41 60 02"; it
                    ' is emptied at the start of a test run and grows during it.
                    Dim filePath As String = $"{My.Application.Info.DirectoryPath}\Database\Previous\TestMode\Failed\Filter26.txt"

                    ' Initialize a List to hold the strings
                    Dim resultList As New List(Of String)

                    ' Read all lines from the file
                    Try
                        ' A missing file, or a two-character tail that CInt cannot parse, raises
                        ' an exception caught below, leaving the remaining criteria as scored.
                        Dim lines As String() = File.ReadAllLines(filePath)

                        ' Process each line to extract the last two characters if the length is >= 2
                        resultList.AddRange(lines.
                                        Where(Function(line) line.Length >= 2).
                                        Select(Function(line) line.Substring(line.Length - 2)))

                        ' Every counter is at least 0, so each assignment for a listed criterion
                        ' number x sets Save1(x) to True, marking it passed. This runs after
                        ' Skip_Total was counted, so that count is unchanged, but the forced flags
                        ' change what test mode logs and whether Save1(6) adds to Skip_Total_TM;
                        ' numbers outside 1 to 7 match nothing.
                        For Each resu In resultList.Distinct.ToArray()

                            For x = 1 To 7 Step 1

                                If CInt(resu) = x Then Save1(x) = If(c >= 0, True, False)
                                If CInt(resu) = x Then Save1(x) = If(e >= 0, True, False)
                                If CInt(resu) = x Then Save1(x) = If(f(1) >= 0, True, False)
                                If CInt(resu) = x Then Save1(x) = If(f(2) >= 0, True, False)
                                If CInt(resu) = x Then Save1(x) = If(d >= 0, True, False)
                                If CInt(resu) = x Then Save1(x) = If(g >= 0, True, False)
                                If CInt(resu) = x Then Save1(x) = If(v >= 0, True, False)

                            Next x

                        Next resu
                    Catch ex As Exception
                        Console.WriteLine("Error: " & ex.Message)
                    End Try

                End If
                '------------------------------------------------------
                FilterN(26) = x

                ' - Test Mode - 
                If Test_Mode Then
                    ' Test mode appends three kinds of record per line: one per failed criterion
                    ' to the Failed file, one summary to Filter26.txt and one detailed score line
                    ' to Filter26_With_Answers.txt.
                    For x = 1 To 7 Step 1
                        If Not Save1(x) Then

                            ' yF is the failed criterion number as two digits; within this 1 to 7
                            ' loop only the 01 to 07 cases can apply.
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

                            ' sF is Skip_Total as two digits, 00 to 07 for the seven criteria; a
                            ' value above 9 would be written unpadded.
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

                            Dim fileD6 As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter26.txt"

                            ' Each record opens the file in append mode and closes it again, so
                            ' earlier records of this run stay in place.
                            Using streamWriter As New StreamWriter(fileD6, True)
                                streamWriter.Write($"{sF} {b(1)} {b(2)} {b(3)} {b(4)} {b(5)} {yF}" & vbNewLine)
                                streamWriter.Close()
                            End Using
                        End If
                    Next x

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


                    Dim fileD5 As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter26.txt"

                    ' The summary record is the two-digit pass count followed by the five main
                    ' numbers, for example "05 03 12 25 41 60".
                    Using streamWriter As New StreamWriter(fileD5, True)
                        streamWriter.Write($"{sF} {b(1)} {b(2)} {b(3)} {b(4)} {b(5)}" & vbNewLine)
                        streamWriter.Close()
                    End Using

                    '----- (Single and Non-Single)
                    Dim fileD7 As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter26_With_Answers.txt"

                    ' The detailed record lists the five numbers, every counter and position flag,
                    ' and the two-digit pass count as the answer.
                    Using streamWriter As New StreamWriter(fileD7, True)
                        streamWriter.Write(b(1) & " " & b(2) & " " & b(3) & " " & b(4) & " " & b(5))
                        '---
                        streamWriter.Write("  | singleRange: " & c & "  | setNumbers: " & d & "  | pNumbers: " & e)
                        streamWriter.Write("  | mostCommonN1: " & h)
                        streamWriter.Write("  | mostCommonN2: " & k)
                        streamWriter.Write("  | mostCommonN3:  " & n)
                        streamWriter.Write("  | mostCommonN4: " & o)
                        streamWriter.Write("  | mostCommonN5: " & s)
                        '---
                        streamWriter.Write("  | pProb(1): " & f(1))
                        streamWriter.Write("  | pProb(2): " & f(2))
                        streamWriter.Write("  | mc4: " & v)
                        streamWriter.Write("  | Answer: " & sF & " " & vbNewLine)
                        streamWriter.Close()
                    End Using
                End If

                '----- (Auto Set Answers by Skipped Count.)
                If AutoSetA AndAlso FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                    ' With both AutoSetA and chkBoxSL on, the current line's pass count goes into
                    ' SATM(26) and ASAF is raised; each line overwrites it, so after the loop it
                    ' holds the last line's count.
                    SATM(26) = Skip_Total
                    ASAF = True
                End If

                '---------------------------------------------------------------------------
                If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked OrElse SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                    ' Only first-position values 1 to 51 can match. For each y from 1 to 300 whose
                    ' A26(y) equals b(1), sAF26 is set to pac26(y) in cycle mode or to asCount26
                    ' in count mode; the count assignment comes second and wins when both boxes
                    ' are checked, and a later y overwrites an earlier one. The new value becomes
                    ' the lower bound in the match test for this and following lines.
                    For x = 1 To 51
                        For y = 1 To 300
                            If Val(b(1)) = x Then
                                If x = Val(A26(y)) Then
                                    'AutoSet 26
                                    If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked Then
                                        SetAnswers.sAF26.Text = Val(pac26(y))
                                    End If
                                    If SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                                        SetAnswers.sAF26.Text = Val(asCount26)
                                    End If
                                End If
                            End If
                        Next y
                    Next x
                End If
                '---------------------------------------------------------------------------
                If Save1(6) Then Skip_Total_TM += 1
                ' Skip_Total_TM is zeroed after each line, so here it is 1 exactly when criterion
                ' 6 passed for this line.
                Console.WriteLine($"Skip Total TM (Filter 26): {Skip_Total_TM}")

                '---------------------------------------------------
                If Skip_Total >= CInt(SetAnswers.sAF26.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF26b.Text) AndAlso Skip_Total_TM = 1 Then
                    ' A line matches when its pass count lies within sAF26 to sAF26b inclusive and
                    ' criterion 6 passed; with bounds 5 and 7, the example count of 5 with g 1 is
                    ' kept. Both text boxes must hold numbers for CInt.
                    Next_File = True
                    FrmPBFS.lblMatch.Text = "Match"

                    ' ResultsSave is both the match count and the Results2 index, so when it
                    ' starts at 0 the first match goes into slot 1; the stored line keeps all six
                    ' fields, including b(6).
                    ResultsSave = ResultsSave + 1

                    'Temp File
                    Results2(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", b(1), b(2), b(3), b(4), b(5), b(6))


                    'Count ft
                    With FrmPBFS
                        .Ft += 1
                        .lblFT.Text = .Ft

                    End With
                Else
                    ' lblDT drops by one for each rejected line, so when it started at FileLength
                    ' it ends at the number of kept lines; the end of the constructor reads it as
                    ' remainingAtEnd to decide what runs next.
                    Fnm += 1

                    With FrmPBFS
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = Fnm
                        .lblDT.Text = Val(.lblDT.Text) - 1
                    End With

                End If

                '---------------------------------------------------
                For x = 1 To 7 Step 1
                    ' The flags are cleared here because they are only ever set while scoring, and
                    ' the next line must start with every criterion unset.
                    Save1(x) = False
                Next x

                '--
                f(1) = 0 : f(2) = 0
                c = 0 : d = 0 : e = 0
                g = 0 : h = 0 : k = 0 : k = 0 : n = 0 : o = 0 : s = 0 : v = 0
                Skip_Total = 0
                Skip_Total_TM = 0
                'Update Progress Bar
                If i Mod 120 = 0 Then

                    With FrmPBFS.PBarMain
                        .Maximum = FileLength
                        .Minimum = 0
                        .Value = i
                        TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                    End With

                    With FrmPBFS
                        .lblB1.Text = b(1)
                        .lblB2.Text = b(2)
                        .lblB3.Text = b(3)
                        .lblB4.Text = b(4)
                        .lblB5.Text = b(5)
                        .lblB6.Text = b(6)

                    End With

                    FrmPBFS.lblRemaining_Time.Text = $"Remaining Time: {SecsHhmmss(Remain_Time)}"
                    FrmPBFS.percentage.Text = $"{CInt((i / FileLength) * 100)}%"
                    FrmPBFS.percent26.Text = $"Running {FrmPBFS.percentage.Text}"
                    FrmPBFS.Label5.Text = $"Running Filter... ({FrmPBFS.percentage.Text}) Complete"
                    My.Application.DoEvents()

                End If

            End While

        End Using

        '-----------------------------------------------------------------------
        If ResultsSave = 0 Then
            ' With no match at all, filterFile is pointed back at the previous stage's output, for
            ' example lotto_filter2.txt when FilterNumber is 3.
            filterFile = $"lotto_filter{CStr(FilterNumber - 1)}.txt"
        End If
        '---------------------------------------------------------------------------

        If SaveACF = False AndAlso Test_Mode = False AndAlso ResultsSave Then

            ' Results are written only in normal runs that kept at least one line; SaveACF and
            ' test runs score lines without writing an output file here.
            FrmPBFS.lblMatch.Text = "(Please Wait...)"

            ' Lines are appended in match order and each Results2 slot is cleared once written;
            ' DoEvents every 100 lines keeps the form responsive during a long save.
            Using stream1 As New StreamWriter($"{Path}{FilterFileSave}", True)

                For x = 1 To ResultsSave Step 1

                    FrmPBFS.percent26.Text = $"Saving {CInt((x / ResultsSave) * 100)}%"
                    FrmPBFS.Label5.Text = $"Saving Results... {CInt((x / ResultsSave) * 100)}%"

                    With FrmPBFS.PBarMain
                        .Maximum = ResultsSave
                        .Minimum = 0
                        .Value = x
                    End With

                    stream1.WriteLine(Results2(x))
                    Results2(x) = Nothing

                    If x Mod 100 = 0 Then My.Application.DoEvents()

                Next x

            End Using

        End If

        '------------------------------------------------------------------------
        '---------------------------------------------------------------------------
        FrmPBFS.lblMatch.Text = "(Please Wait...)"
        FrmPBFS.Label5.Text = "Cleaning..."
        FrmPBFS.percent26.Text = "Cleaning..."
        My.Application.DoEvents()
        '--------------------------------------

        Erase Results
        ' Both line buffers and f are released here, before another pass may be started from the
        ' click handler below.
        Erase Results2

        Erase f

        '---------------------------------------------------------------------------

        With FrmPBFS

            .Label50.Visible = True
            .ChkFilter26.Enabled = True
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            '
            .WaitC26.Visible = False
            .picCheck26.Visible = True
            '
            .percent26.Text = "Finished"
            ' The taskbar progress set during the read loop is cleared once the stage finishes.
            TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)
            '----------------------------------------------------
            GC.Collect()
            ' The collection runs after the buffers are erased, so their memory can be reclaimed
            ' before another pass starts from within this same call.
            GC.WaitForPendingFinalizers()
            '--------------------------------------------------
            ' - Start Next Filter -
            Dim remainingAtEnd As String = .lblDT.Text
            ' A nonzero remaining count in a normal run moves to the next stage number and invokes
            ' the start handler directly, so the next stage runs while this constructor is still
            ' on the call stack.
            If remainingAtEnd <> "0" And SaveACF = False AndAlso Test_Mode = False Then

                FilterNumber += 1

                ' - Next Filter -
                .CmdStartm_Click(Nothing, EventArgs.Empty)

            End If

            '
            If SaveACF OrElse Test_Mode Then
                ' SaveACF and test runs always advance to the next stage, whatever remainingAtEnd
                ' holds.
                FilterNumber += 1
                .CmdStartm_Click(Nothing, EventArgs.Empty)
            End If
            '----------------------------------------------------
            If remainingAtEnd = "0" Then
                '-----------------------------------------------
                If My.Settings.AutoRun Then
                    ' When no lines remain and AutoRun is on, the run restarts from the originally
                    ' chosen file with the lower answer bound reduced by one, for example from 5
                    ' to 4, and the new value is stored in Answers/sAf26.txt; once the bound is 0
                    ' the controls are re-enabled instead.
                    filterFile = SaveFilterFile
                    '
                    If CInt(SetAnswers.sAF26.Text) <> 0 Then
                        sAf = SetAnswers.sAF26.Text
                        sAf = sAf - 1
                        SetAnswers.sAF26.Text = sAf

                        Dim FileD5 As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf26.txt")
                        ' The old file is deleted before the append so that it holds only the new
                        ' bound.
                        If File.Exists(FileD5) Then File.Delete(FileD5)

                        Dim FileD6 As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf26.txt")
                        Using stream1 As New StreamWriter(FileD6, True)
                            stream1.Write(sAf)
                        End Using

                        FrmPBFS.ChkFilter26.Checked = True

                        filterFile = SaveFilterFile
                        FrmPBFS.CmdStartm_Click(Nothing, EventArgs.Empty)
                        '
                    Else
                        ' With the bound at 0, as without AutoRun below, the form's controls are
                        ' re-enabled and filterFile returns to the default Smart_List.txt.
                        .EnableControlsFR()
                        filterFile = "Smart_List.txt"
                    End If
                Else

                    .EnableControlsFR()

                    filterFile = "Smart_List.txt"
                End If

            End If
            '--------------------------------------------------
        End With


    End Sub


End Class
End Namespace
