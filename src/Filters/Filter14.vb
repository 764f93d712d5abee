' Runs filter 14 over a list of six-number lines: each line counts as skipped when at most three
' of its first five numbers are prime, and it is kept when that skip count falls within the sAF14
' to sAF14b range on SetAnswers. The input is the saved filter file, a resumed file renamed to
' lotto_filter30.txt, or the previous filter's output lotto_filter{N-1}.txt. Kept lines are
' appended to lotto_filter{N}.txt. State passes through shared fields (filterFile, FilterNumber,
' FileLength, CountTotal, Save1, Skip_Total, x) and the FrmPBFS form, and the run ends by calling
' CmdStartm_Click to chain the next filter or an AutoRun retry. In test mode every line is also
' logged to per-filter pass and fail files.
Namespace Filters
Public Class Filter14

    ''' <summary>
    ''' All the work happens in the constructor, so creating an instance runs the whole filter
    ''' synchronously on the UI thread, with DoEvents calls keeping the form responsive.
    ''' </summary>
    Public Sub New()

        FrmPBFS.Label45.Visible = False

        filterFile = GetFilterFileName(filterFile)
        ' SaveFilterFile keeps the chosen name so an AutoRun restart further down can read the
        ' same source again after filterFile has been changed.
        SaveFilterFile = filterFile

        If System.IO.File.Exists(String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, filterFile)) Then

            ' DbCount reports the line count through CountTotal, so FileLength is read from that
            ' field right after each call.
            DbCount(filterFile)

            FileLength = CountTotal
        Else
            FileLength = 0
        End If

        x = 0
        y = 0
        z = 0
        i = 0

        ' On resume, the chosen file becomes the input under the fixed name lotto_filter30.txt,
        ' numbering restarts at 1, and output goes to lotto_filter1.txt.
        If Not FileLength = 0 AndAlso FilterResumeClicked Then

            Dim FileHold6 As String = String.Format("{0}\Database\Filters\lotto_filter30.txt", My.Application.Info.DirectoryPath)
            Dim FileRename6 As String = String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, filterFile)

            FilterNumber = 1
            FilterFileSave = "lotto_filter1.txt"

            If Not System.IO.File.Exists(FileRename6) Then
                FileLength = 0
            Else

                ' Any stale lotto_filter30.txt is removed first so the rename can succeed; the
                ' path check keeps the file from deleting itself when it is already that file.
                If System.IO.File.Exists(FileHold6) AndAlso Not String.Equals(FileRename6, FileHold6, StringComparison.OrdinalIgnoreCase) Then
                    System.IO.File.Delete(FileHold6)
                End If

                If Not String.Equals(FileRename6, FileHold6, StringComparison.OrdinalIgnoreCase) Then Rename(FileRename6, FileHold6)

                filterFile = "lotto_filter30.txt"

                DbCount(filterFile)

                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
                ' The resume request is cleared so the chained call to CmdStartm_Click for the
                ' next filter does not repeat the rename.
                FilterResumeClicked = False
                FrmPBFS.CmbResume.Text = String.Empty
            End If

        Else
            FileLength = 0
        End If

        If FilterNumber < 1 Then FilterNumber = 1

        FrmPBFS.Label5.Text = "Loading Database..."
        FrmPBFS.percent14.Text = "Loading Database..."

        My.Application.DoEvents()

        If Not SaveACF AndAlso Not Test_Mode Then

            ' For the master lists, filter N reads the previous filter's output and writes its
            ' own: with FilterNumber = 3 it reads lotto_filter2.txt and writes lotto_filter3.txt,
            ' while filter 1 reads the master list itself.
            If (filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase)) Then

                If Not FilterNumber = 1 Then
                    filterFile = String.Format("lotto_filter{0}.txt", CInt(((FilterNumber - 1))))
                    FilterFileSave = String.Format("lotto_filter{0}.txt", CInt((FilterNumber)))

                    DbCount(filterFile)
                Else
                    FilterFileSave = "lotto_filter1.txt"
                    DbCount(filterFile)
                End If

                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength

            End If

        End If

        ' With nothing to read in a normal, non-AutoRun run, the UI is restored to its finished
        ' state and the source is reset to Smart_List.txt before returning.
        If Not SaveACF AndAlso Not Test_Mode AndAlso Not My.Settings.AutoRun AndAlso FileLength <= 0 Then

            Next_File = False

            FrmPBFS.lblFilterName.Text = "Finished..."
            FrmPBFS.Label5.Text = "Finished..."
            FrmPBFS.lblMatch.Text = "..."
            FrmPBFS.WaitC14.Visible = False
            FrmPBFS.picCheck14.Visible = True
            FrmPBFS.EnableControlsFR()

            filterFile = "Smart_List.txt"

            Dim yhh As Integer = FrmPBFS.tabPBFS.TabPages.Count

            FrmPBFS.tabPBFS.SelectedIndex = 0

            Exit Sub

        End If

        If Not FileLength = 0 OrElse SaveACF OrElse Test_Mode Then

            FrmPBFS.picCheck14.Visible = False
            FrmPBFS.WaitC14.Visible = True

            FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFileSave)

            ' The output file is deleted up front because results are appended later; if chkBoxSL
            ' is checked, earlier contents are kept and new lines add to them.
            If Not FrmPBFS.chkBoxSL.CheckState = CheckState.Checked AndAlso Not Test_Mode Then

                If System.IO.File.Exists(FileDel) Then
                    System.IO.File.Delete(FileDel)

                End If
            End If

            ' Test mode starts both of its log files fresh, because each later write appends to
            ' them.
            If Test_Mode Then

                FileDel = String.Format("{0}/Database/Previous/TestMode/Filter14.txt", My.Application.Info.DirectoryPath)

                If System.IO.File.Exists(FileDel) Then
                    System.IO.File.Delete(FileDel)
                End If
            End If

            If Test_Mode Then

                FileDel = String.Format("{0}/Database/Previous/TestMode/Failed/Filter14.txt", My.Application.Info.DirectoryPath)

                If System.IO.File.Exists(FileDel) Then
                    System.IO.File.Delete(FileDel)
                End If
            End If

            FrmPBFS.lblFilterName.Text = "(Prime Number Test)"
            FrmPBFS.Label5.Text = "Running Filter..."
            FrmPBFS.Label7.Text = "Calculating Combinations:"
            FrmPBFS.percent14.Text = "Calculating..."

            FrmPBFS._cFmFt = 0
            FrmPBFS._cFmSfn = 0

            i = 0
            Dim yp As Integer

            ' Test mode always reads the test list, whatever file was picked above.
            If Test_Mode Then
                filterFile = "Smart_List--(Test).txt"
                DbCount(filterFile)
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
                Start_Total = 0
            End If

            If SaveACF OrElse Test_Mode Then
                DbCount(filterFile)
                FileLength = CountTotal
            End If

            ' Both arrays are used from index 1, because i and ResultsSave are incremented before
            ' use, so FileLength + 1 slots hold FileLength lines.
            Dim a(FileLength) As String
            Dim ri(FileLength) As String

            Using objReader As New System.IO.StreamReader(String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, filterFile))

                Do While objReader.Peek() >= 0

                    ' In test mode each line read also bumps the two test counters and runs
                    ' Last15WithSingles before the line is filtered.
                    If Test_Mode Then

                        TestModeiCount += 1
                        TestModeiCount_T += 1

                        'Read from database file Smart_List.txt to a string line at a time.
                        'Write to Database/Previous/TestMode/Total_(yymmdd).txt
                        Dim tag As New Last15()
                        tag.Last15WithSingles()

                    End If

                    i += 1

                    a(i) = objReader.ReadLine

                    Dim sB(7) As String

                    ' Each number is two characters with one separator, so numbers start at
                    ' positions 1, 4, 7, 10, 13 and 16; for "03 11 17 22 31 09", sB(1) = "03" and
                    ' sB(6) = "09".
                    sB(6) = Mid(a(i), 16, 2)
                    sB(5) = Mid(a(i), 13, 2)
                    sB(4) = Mid(a(i), 10, 2)
                    sB(3) = Mid(a(i), 7, 2)
                    sB(2) = Mid(a(i), 4, 2)
                    sB(1) = Mid(a(i), 1, 2)

                    Dim ft(7) As String

                    ft(1) = Mid(sB(1), 1, 1)
                    ft(2) = Mid(sB(2), 1, 1)
                    ft(3) = Mid(sB(3), 1, 1)
                    ft(4) = Mid(sB(4), 1, 1)
                    ft(5) = Mid(sB(5), 1, 1)

                    ft(6) = Mid(sB(6), 1, 1)

                    Dim bt(7) As String

                    bt(1) = Mid(sB(1), 2, 1)
                    bt(2) = Mid(sB(2), 2, 1)
                    bt(3) = Mid(sB(3), 2, 1)
                    bt(4) = Mid(sB(4), 2, 1)
                    bt(5) = Mid(sB(5), 2, 1)

                    bt(6) = Mid(sB(6), 2, 1)

                    ' Code to Count Prime Numbers
                    For x = 1 To 5
                        If PrimeNumberCheck(Val(sB(x))) = True Then
                            yp += 1
                        End If
                    Next

                    Console.WriteLine("Prime Count | Filter 14: " + CStr(yp))

                    ' Code to Save Results

                    Save1(1) = If(yp <= 3, True, False)


                    ' Code to Read Skipped Test Mode Failures
                    If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then

                        Dim filePath As String = String.Format("{0}\Database\Previous\TestMode\Failed\Filter14.txt", My.Application.Info.DirectoryPath)
                        ' Create a list to accumulate matching answers
                        Dim matchingAnswersList As New List(Of String)

                        Try
                            ' Read the contents of the file
                            Dim filteredAnswers() As String = System.IO.File.ReadAllLines(filePath)

                            ' Filter lines that have at least two characters
                            Dim validLines As IEnumerable(Of String) = filteredAnswers.Where(Function(line) line.Length >= 2)

                            ' Extract the last two characters from each valid line and add them to the list
                            matchingAnswersList.AddRange(validLines.Select(Function(line) line.Substring(line.Length - 2)))

                            ' Convert the list to an array and remove duplicates
                            Dim matchingAnswers As String() = matchingAnswersList.Distinct().ToArray()

                            x = 0
                            For Each answer As String In matchingAnswers
                                x += 1
                                ' Answers are checked against their position after duplicates are
                                ' removed, so "01" only matches when it comes first; text that
                                ' CInt cannot convert throws and ends up in the Catch below.
                                If CInt(answer) = x Then
                                    Save1(x) = If(yp >= 0, True, False)
                                End If
                            Next

                        Catch ex As Exception
                            Console.WriteLine("Error: " & ex.Message)

                        End Try

                    End If

                    ' Skip_Total ends up 0 or 1 for each line, because it is reset after every
                    ' line.
                    If Save1(1) = True Then

                        Skip_Total += 1

                    End If

                    ' Records x as it stands here: 6 after the prime loop, or the number of
                    ' answers read when the skipped-failures option is on.
                    FilterN(14) = x ' Save the last Filter.

                    If Test_Mode Then

                        ' The GoTo loop runs only for slot 1, because x becomes 2 after the first
                        ' pass and the jump-back test fails.
                        x = 1
visjon:
                        If Save1(x) = False Then
                            If x = 1 Then yF = "01"
                            If x > 1 Then yF = x
                            ' sF is the skip count padded to two characters for 0 and 1 (0 gives
                            ' "00"); larger counts are written as plain numbers.
                            If Skip_Total = 0 Then sF = "00"
                            If Skip_Total = 1 Then sF = "01"
                            If Skip_Total > 1 Then sF = Skip_Total
                            Dim fAF As String = [String].Format("{0}/Database/Previous/TestMode/Failed/Filter14.txt", My.Application.Info.DirectoryPath)
                            Using objWriter As New System.IO.StreamWriter(fAF, True)
                                ' A failure line ends with the slot number yF, which is the
                                ' two-character code the skipped-failures reader above takes from
                                ' the line's end.
                                objWriter.Write(sF + " " + sB(1) + " " + sB(2) + " " + sB(3) + " " + sB(4) + " " + sB(5) + " " + yF + vbNewLine)
                                objWriter.Close()
                            End Using

                        End If
                        x += 1
                        If x <= 1 Then GoTo visjon

                        If Skip_Total = 0 Then sF = "00"
                        If Skip_Total = 1 Then sF = "01"
                        If Skip_Total > 1 Then sF = Skip_Total

                        ' Every test line, pass or fail, is appended to the main test log with its
                        ' skip count first.
                        Dim fAP As String = [String].Format("{0}/Database/Previous/TestMode/Filter14.txt", My.Application.Info.DirectoryPath)
                        Using objWriter As New System.IO.StreamWriter(fAP, True)
                            objWriter.Write(sF + " " + sB(1) + " " + sB(2) + " " + sB(3) + " " + sB(4) + " " + sB(5) + vbNewLine)
                            objWriter.Close()
                        End Using
                    End If

                    If AutoSetA OrElse FrmPBFS.chkBoxSL.CheckState <> CheckState.Checked Then

                        SATM(14) = Skip_Total

                        ASAF = True

                    End If

                    ' The range check decides whether a line is kept: with sAF14 = 1 and sAF14b =
                    ' 1, only lines with three or fewer primes are kept.
                    If Skip_Total >= CInt(SetAnswers.sAF14.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF14b.Text) Then

                        Next_File = True

                        FrmPBFS.lblMatch.Text = "Match"
                        ResultsSave += 1
                        ' Matches are buffered in ri and written out only after the whole input
                        ' has been read.
                        ri(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", sB(1), sB(2), sB(3), sB(4), sB(5), sB(6))

                        With FrmPBFS
                            .Ft += 1
                            .lblFT.Text = .Ft
                        End With
                    Else
                        Fnm += 1

                        With FrmPBFS
                            .lblMatch.Text = "No Match"

                            .lblFNM.Text = Fnm
                            ' lblDT holds the count of lines still alive; each rejected line
                            ' lowers it by one, and its final value decides the chaining at the
                            ' end.
                            .lblDT.Text = Val(CInt(.lblDT.Text) - 1)
                        End With

                    End If

                    ' Save1, yp, Skip_Total and x are shared or outlive the line, so they are
                    ' reset here; otherwise one line's result would carry into the next.
                    Save1(1) = False
                    yp = 0
                    Skip_Total = 0
                    Skip_Total_TM = 0
                    x = 0

                    ' The UI is refreshed every 120 lines to limit overhead; with i = 600 and
                    ' FileLength = 2400, the bar shows 25%.
                    If i Mod 120 = 0 Then

                        With FrmPBFS.PBarMain
                            .Maximum = FileLength
                            .Minimum = 0
                            .Value = i
                            Microsoft.WindowsAPICodePack.Taskbar.TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                        End With

                        With FrmPBFS
                            .lblB1.Text = sB(1)
                            .lblB2.Text = sB(2)
                            .lblB3.Text = sB(3)
                            .lblB4.Text = sB(4)
                            .lblB5.Text = sB(5)
                            .lblB6.Text = sB(6)
                        End With

                        FrmPBFS.lblRemaining_Time.Text = String.Format("Remaining Time: {0}", SecsHhmmss(Remain_Time))

                        FrmPBFS.percentage.Text = String.Format("{0}%", CStr(CInt((i / FileLength) * 100)))
                        FrmPBFS.percent14.Text = String.Format("Running {0}", FrmPBFS.percentage.Text)
                        FrmPBFS.Label5.Text = String.Format("Running Filter... ({0}) Complete", FrmPBFS.percentage.Text)

                        My.Application.DoEvents()

                    End If

                Loop

            End Using

            ' When nothing matched, filterFile points back at the previous filter's output.
            If ResultsSave = 0 Then
                filterFile = String.Format("lotto_filter{0}.txt", CInt((FilterNumber - 1)))
            End If


            ' Results are written only in a normal run; in SaveACF and test mode they are counted
            ' but not saved.
            If Not SaveACF AndAlso Not Test_Mode AndAlso Not ResultsSave = 0 Then
                FrmPBFS.lblMatch.Text = "(Please Wait...)"

                ' The writer appends to Path combined with FilterFileSave, so any earlier contents
                ' kept when chkBoxSL was checked stay in front of the new lines.
                Using objWriter As New System.IO.StreamWriter(String.Format("{0}{1}", Path, FilterFileSave), True)
                    Dim frL As Integer = ResultsSave

                    x = 1

                    While x <= frL
                        FrmPBFS.percent14.Text = String.Format("Saving {0}%", CStr(CInt((x / ResultsSave) * 100)))
                        FrmPBFS.Label5.Text = String.Format("Saving Results... {0}%", CStr(CInt((x / ResultsSave) * 100)))

                        With FrmPBFS.PBarMain
                            .Maximum = ResultsSave
                            .Minimum = 0
                            .Value = x
                        End With

                        objWriter.WriteLine(ri(x))

                        ' Each buffered line is released once written, so the buffer empties as
                        ' the save goes on.
                        ri(x) = Nothing

                        If x Mod 100 = 0 Then
                            My.Application.DoEvents()
                        End If

                        x += 1
                    End While
                End Using
            End If

            FrmPBFS.lblMatch.Text = "(Please Wait...)"
            FrmPBFS.Label5.Text = "Cleaning..."
            FrmPBFS.percent14.Text = "Cleaning..."

            My.Application.DoEvents()

            ' Both arrays are released before the next filter is chained, because chaining runs
            ' inside this call.
            Erase a
            Erase ri
        End If

        With FrmPBFS

            .ChkFilter14.Enabled = True

            .Label45.Visible = True

            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .WaitC14.Visible = False
            .picCheck14.Visible = True
            .percent14.Text = "Finished"

            Microsoft.WindowsAPICodePack.Taskbar.TaskbarManager.Instance.SetProgressState(Microsoft.WindowsAPICodePack.Taskbar.TaskbarProgressBarState.NoProgress)

            GC.Collect()
            GC.WaitForPendingFinalizers()

            ' A nonzero remaining count means lines survived, so the next filter number is run;
            ' SaveACF and test mode always move on instead.
            Dim remainingAtEnd As String = .lblDT.Text
            If Not remainingAtEnd = "0" AndAlso Not SaveACF AndAlso Not Test_Mode Then
                FilterNumber += 1

                .CmdStartm_Click(Nothing, System.EventArgs.Empty)

            End If

            If SaveACF OrElse Test_Mode Then
                FilterNumber += 1
                .CmdStartm_Click(Nothing, System.EventArgs.Empty)
            End If

            ' When nothing survived under AutoRun, the lower bound sAF14 is lowered by one, saved,
            ' and filter 14 rerun on the original source; with sAF14 = 1 it is saved as 0 and
            ' rerun, and once it reaches 0 the run stops and the controls are re-enabled.
            If remainingAtEnd = "0" Then

                If My.Settings.AutoRun Then

                    filterFile = SaveFilterFile

                    If Not CInt(SetAnswers.sAF14.Text) = 0 Then

                        Dim ts As Integer = CInt(SetAnswers.sAF14.Text)
                        ts -= 1
                        SetAnswers.sAF14.Text = ts
                        Dim tst As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf14.txt")
                        ' The answer file is deleted before the append-mode writer opens it, so it
                        ' ends up holding only the new bound.
                        If System.IO.File.Exists(tst) Then
                            System.IO.File.Delete(tst)
                        End If
                        Dim fAFt As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf14.txt")
                        Using objWriter As New System.IO.StreamWriter(fAFt, True)
                            objWriter.Write(ts)
                        End Using

                        FrmPBFS.ChkFilter14.Checked = True

                        filterFile = SaveFilterFile
                        FrmPBFS.CmdStartm_Click(Nothing, System.EventArgs.Empty)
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
