' Runs one filter pass over a file of six-number lines under Database\Filters. It keeps lines
' whose count of passed checks lies in the range set in SetAnswers, then chains on to the next
' pass. The constructor does all the work: it picks the input (a Smart List, the previous
' lotto_filterN.txt, or a resumed file moved to lotto_filter30.txt), counts its lines, builds
' per-first-number tables of five-value sums from BothLastA, then reads the input line by line.
' Matches are gathered in memory and appended to the FilterFileSave file, while Test Mode logs
' every line's score and failed checks under Database\Previous\TestMode. It reads and writes
' shared state not declared here (filterFile, FilterNumber, FileLength, x, y, i, ResultsSave, the
' FrmPBFS and SetAnswers forms) and ends by calling FrmPBFS.CmdStartm_Click itself, so the next
' pass starts from inside this constructor.
Namespace Filters
''' <summary>
''' Declares no fields of its own; constructing an instance is what runs the filter, so New
''' Filter15() is the entry point and the object keeps no result.
''' </summary>
Public Class Filter15
    ''' <summary>
    ''' Runs the whole pass on the calling thread, keeping the form responsive only through the
    ''' DoEvents calls between stages and every 120 lines. Every path except the early Exit Sub ends
    ''' in the final block, which resets the progress display and decides whether another pass
    ''' starts.
    ''' </summary>
    Public Sub New()
        ' Get correct Filter name
        filterFile = GetFilterFile.GetFilterFileName(filterFile)
        ' SaveFilterFile keeps the resolved name so the auto-run branch at the end can restore it
        ' after filterFile has been switched to a lotto_filterN.txt name or reset to
        ' Smart_List.txt.
        SaveFilterFile = filterFile

        ' Only files in Database\Filters under the application folder are looked at; a missing
        ' file leaves FileLength at 0 at this point.
        If System.IO.File.Exists(String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, filterFile)) Then
            ' Check line counts of the filter file
            DbCount(filterFile)
            ' Each DbCount call here is followed straight away by reading CountTotal, the pattern
            ' this constructor uses for taking a file's line count, so CountTotal must be read
            ' before the next DbCount call.
            FileLength = CountTotal
        Else
            ' File does not exist, so no need to count lines
            FileLength = 0
        End If

        ' Set x & y to starting values
        x = 0
        ' x, y, z and i are not declared in this class; they are zeroed before this pass reuses x
        ' and y as loop counters and i as the count of lines read.
        y = 0
        z = 0
        i = 0

        ' Resume path, taken only when a resume was requested and the chosen file has lines. In
        ' every other case FileLength is forced to 0 here, so a non-resumed run gets its count
        ' back only from the Smart List block below or from the SaveACF and Test Mode recount.
        If FileLength <> 0 AndAlso FilterResumeClicked Then

            ' The resumed file is moved to the fixed name lotto_filter30.txt and the output chain
            ' restarts at lotto_filter1.txt. If the resumed file were itself lotto_filter1.txt,
            ' the pre-run delete of FilterFileSave further down (done when the Smart List box is
            ' unchecked) would remove the input before it is read.
            Dim P2 As String = String.Format("{0}\Database\Filters\lotto_filter30.txt", My.Application.Info.DirectoryPath)
            Dim PrF As String = String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, filterFile)

            FilterNumber = 1
            FilterFileSave = "lotto_filter1.txt"

            If System.IO.File.Exists(PrF) Then

                ' FileSystem.Rename fails when the target name already exists, so any old
                ' lotto_filter30.txt is deleted first. The case-insensitive comparison means a
                ' file that already is lotto_filter30.txt is neither deleted nor renamed onto
                ' itself.
                If System.IO.File.Exists(P2) AndAlso Not String.Equals(PrF, P2, StringComparison.OrdinalIgnoreCase) Then
                    System.IO.File.Delete(P2) ' Delete the existing file if exists
                End If

                If Not String.Equals(PrF, P2, StringComparison.OrdinalIgnoreCase) Then FileSystem.Rename(PrF, P2)

                ' From here filterFile is lotto_filter30.txt, which is not one of the Smart List
                ' names, so the Smart List block below leaves this input and its count in place.
                filterFile = "lotto_filter30.txt"
                ' Check line counts of the Filter file
                DbCount(filterFile)
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
                ' Reset
                FilterResumeClicked = False
                ' Clearing the resume flag and the combo box makes the passes chained after this
                ' one run as ordinary, non-resumed passes.
                FrmPBFS.CmbResume.Text = String.Empty
            Else
                ' File does not exist, so no need to count lines or rename
                FileLength = 0
            End If
        Else
            ' Nothing to resume
            FileLength = 0
        End If

        ' FilterNumber feeds the lotto_filter{N-1} and lotto_filter{N} names below; clamping it to
        ' 1 keeps a zero or negative value from producing names such as lotto_filter-1.txt.
        If FilterNumber < 1 Then
            FilterNumber = 1
        End If

        ' Set Progress indicator
        FrmPBFS.Label5.Text = "Loading Database..."
        ' DoEvents lets these labels repaint before the line counting and table building, which
        ' can take a while.
        FrmPBFS.percent15.Text = "Loading Database..."
        ' Make the system respond to user input
        My.Application.DoEvents()

        ' Update Files - (Only for files that get updated between filters.)
        If Not SaveACF AndAlso Not Test_Mode Then

            ' Only when the current input is one of these Smart List names, compared
            ' case-insensitively, does the pass switch to chained files: pass 1 reads the Smart
            ' List itself and every later pass reads the previous pass's output.
            If filterFile.Equals("Smart_List.txt",
                      StringComparison.OrdinalIgnoreCase) OrElse
               filterFile.Equals("Smart_List_Test.txt",
                      StringComparison.OrdinalIgnoreCase) OrElse
               filterFile.Equals("Smart_List_Small.txt",
                      StringComparison.OrdinalIgnoreCase) OrElse
               filterFile.Equals("MostCommon.txt",
                      StringComparison.OrdinalIgnoreCase) OrElse
               filterFile.Equals("Smart_List--(Test).txt",
                      StringComparison.OrdinalIgnoreCase) OrElse
               filterFile.Equals("Smart_List-Test.txt",
                      StringComparison.OrdinalIgnoreCase) Then

                If FilterNumber <> 1 Then

                    ' Example: FilterNumber 3 reads lotto_filter2.txt and writes
                    ' lotto_filter3.txt. The CDbl, CStr, CInt chain just renders the number as a
                    ' whole integer in the name.
                    filterFile = String.Format("lotto_filter{0}.txt", CInt(CStr(CDbl(FilterNumber - 1))))
                    FilterFileSave = String.Format("lotto_filter{0}.txt", CInt(CStr(CDbl(FilterNumber))))

                    DbCount(filterFile)

                Else
                    ' First pass of a chain: the Smart List is read directly and the results go to
                    ' lotto_filter1.txt.
                    FilterFileSave = "lotto_filter1.txt"
                    ' Check line counts of the Filter file
                    DbCount(filterFile)

                End If

                ' lblDT shows how many lines are still candidates; the no-match branch lowers it
                ' by one per rejected line, and its final text decides whether the next pass is
                ' started.
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength

            End If
        End If

        ' If ALL combinations have been countout during previous filters (except SaveACF & Test Mode), warn the user & exit.
        If Not SaveACF AndAlso Not Test_Mode AndAlso Not My.Settings.AutoRun _
            AndAlso FileLength <= 0 Then

            ' Early exit for a normal run whose input has no lines: Next_File is cleared, the
            ' display shows finished, the controls are re-enabled and filterFile goes back to
            ' Smart_List.txt before leaving without starting another pass. AutoRun is excluded
            ' here, so with AutoRun that case falls through to the final block instead.
            Next_File = False

            FrmPBFS.lblFilterName.Text = "Finished..."
            FrmPBFS.Label5.Text = "Finished..."
            FrmPBFS.lblMatch.Text = "..."
            FrmPBFS.WaitC15.Visible = False
            FrmPBFS.picCheck15.Visible = True

            FrmPBFS.EnableControlsFR()

            ' Force Close the Filter
            filterFile = "Smart_List.txt"

            Dim _tabPage = FrmPBFS.tabPBFS.TabPages.Count

            ' Switches the form back to its first tab before leaving.
            FrmPBFS.tabPBFS.SelectedIndex = 0

            Exit Sub

        Else

            ' Prevents code from running when SaveACF = True & FileLength = 0
            If FileLength <> 0 OrElse SaveACF OrElse Test_Mode Then

                ' Main pass, entered when the input has lines, or always under SaveACF or Test
                ' Mode, which recount their own input further down.
                FrmPBFS.picCheck15.Visible = False
                FrmPBFS.WaitC15.Visible = True

                ' Delete saved file from previous run
                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"

                ' Delete saved Smart List file from previous run
                If FrmPBFS.chkBoxSL.CheckState <> CheckState.Checked AndAlso Not Test_Mode Then
                    ' FileDel is this pass's output name in Database\Filters. It is removed unless
                    ' the Smart List box is checked, so lines from an earlier run with the same
                    ' FilterFileSave do not stay in that file; in Test Mode nothing is deleted
                    ' here.
                    If System.IO.File.Exists(FileDel) Then : System.IO.File.Delete(FileDel) : End If
                End If

                ' Delete Test Mode previous run files.
                If Test_Mode Then
                    ' Both Test Mode logs are appended to for every input line below, so they are
                    ' deleted first to hold only this run's lines.
                    FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter15.txt"
                    If System.IO.File.Exists(FileDel) Then : System.IO.File.Delete(FileDel) : End If
                    FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter15.txt"
                    If System.IO.File.Exists(FileDel) Then : System.IO.File.Delete(FileDel) : End If
                End If

                ' Main Label
                FrmPBFS.lblFilterName.Text = "(Sum Of Line)"

                ' PB Label 1 checker
                FrmPBFS.Label5.Text = "Calculating Previous Combinations..."
                FrmPBFS.Label15.Text = "Calculating Combinations:"

                ' Make the system respond to user input
                My.Application.DoEvents()

                ' Lv holds the five BothLastA indices of the current group, and only Lv(1) to
                ' Lv(5) are used. s becomes 1 when a line's five-number sum equals a stored sum
                ' for its first number.
                Dim Lv(51) As Integer
                Dim s As Integer

                ' BAFL15_k collects, as text from index 1, the sum of every group of five in
                ' BothLastA whose first value is k, and a15_k counts how many were stored. At most
                ' 400 groups are scanned, so no bucket can go past index 400 of its 10001 slots.
                Dim BAFL15_1(10000) As String, BAFL15_2(10000) As String, BAFL15_3(10000) As String, BAFL15_4(10000) As String, BAFL15_5(10000) As String, BAFL15_6(10000) As String, BAFL15_7(10000) As String
                Dim BAFL15_8(10000) As String, BAFL15_9(10000) As String, BAFL15_10(10000) As String, BAFL15_11(10000) As String, BAFL15_12(10000) As String, BAFL15_13(10000) As String, BAFL15_14(10000) As String, BAFL15_15(10000) As String
                Dim BAFL15_16(10000) As String, BAFL15_17(10000) As String, BAFL15_18(10000) As String, BAFL15_19(10000) As String, BAFL15_20(10000) As String, BAFL15_21(10000) As String, BAFL15_22(10000) As String, BAFL15_23(10000) As String
                Dim BAFL15_24(10000) As String, BAFL15_25(10000) As String, BAFL15_26(10000) As String, BAFL15_27(10000) As String, BAFL15_28(10000) As String, BAFL15_29(10000) As String, BAFL15_30(10000) As String
                Dim a15_1 As Integer, a15_2 As Integer, a15_3 As Integer, a15_4 As Integer, a15_5 As Integer, a15_6 As Integer, a15_7 As Integer, a15_8 As Integer, a15_9 As Integer, a15_10 As Integer
                Dim a15_11 As Integer, a15_12 As Integer, a15_13 As Integer, a15_14 As Integer, a15_15 As Integer, a15_16 As Integer, a15_17 As Integer, a15_18 As Integer, a15_19 As Integer, a15_20 As Integer
                Dim a15_21 As Integer, a15_22 As Integer, a15_23 As Integer, a15_24 As Integer, a15_25 As Integer, a15_26 As Integer, a15_27 As Integer, a15_28 As Integer, a15_29 As Integer, a15_30 As Integer

                ' Main program for line by line, open read file and check every 6 results line by line until the end of the database.

                x = 0

                ' BothLastA is read as consecutive groups of five starting at 1, 6, 11 and so on
                ' up to 1996, so indices 1 to 2000 are used; a group whose first value is outside
                ' 1 to 30 is not stored anywhere.
                For x = 1 To 2000 Step +5

                    If Val(BothLastA(x)) = 1 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        ' Example: BothLastA(1) to BothLastA(5) holding 3, 10, 22, 35, 41 selects
                        ' bucket 3 and stores "111" at BAFL15_3(1). Val gives 0 for text that does
                        ' not start with a number, so such entries add nothing to a sum.
                        a15_1 = a15_1 + 1 : BAFL15_1(a15_1) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 2 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_2 = a15_2 + 1 : BAFL15_2(a15_2) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 3 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_3 = a15_3 + 1 : BAFL15_3(a15_3) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 4 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_4 = a15_4 + 1 : BAFL15_4(a15_4) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 5 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_5 = a15_5 + 1 : BAFL15_5(a15_5) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 6 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_6 = a15_6 + 1 : BAFL15_6(a15_6) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 7 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_7 = a15_7 + 1 : BAFL15_7(a15_7) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 8 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_8 = a15_8 + 1 : BAFL15_8(a15_8) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 9 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_9 = a15_9 + 1 : BAFL15_9(a15_9) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 10 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_10 = a15_10 + 1 : BAFL15_10(a15_10) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 11 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_11 = a15_11 + 1 : BAFL15_11(a15_11) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 12 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_12 = a15_12 + 1 : BAFL15_12(a15_12) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 13 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_13 = a15_13 + 1 : BAFL15_13(a15_13) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 14 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_14 = a15_14 + 1 : BAFL15_14(a15_14) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 15 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_15 = a15_15 + 1 : BAFL15_15(a15_15) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 16 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_16 = a15_16 + 1 : BAFL15_16(a15_16) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 17 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_17 = a15_17 + 1 : BAFL15_17(a15_17) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 18 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_18 = a15_18 + 1 : BAFL15_18(a15_18) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 19 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_19 = a15_19 + 1 : BAFL15_19(a15_19) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 20 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_20 = a15_20 + 1 : BAFL15_20(a15_20) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 21 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_21 = a15_21 + 1 : BAFL15_21(a15_21) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 22 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_22 = a15_22 + 1 : BAFL15_22(a15_22) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 23 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_23 = a15_23 + 1 : BAFL15_23(a15_23) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 24 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_24 = a15_24 + 1 : BAFL15_24(a15_24) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 25 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_25 = a15_25 + 1 : BAFL15_25(a15_25) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 26 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_26 = a15_26 + 1 : BAFL15_26(a15_26) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 27 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_27 = a15_27 + 1 : BAFL15_27(a15_27) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 28 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_28 = a15_28 + 1 : BAFL15_28(a15_28) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    If Val(BothLastA(x)) = 29 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_29 = a15_29 + 1 : BAFL15_29(a15_29) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If
                    ' The thirty blocks differ only in the bucket they fill; adding a bucket needs
                    ' a new array, a new counter, a block here and a matching test in the
                    ' comparison loop below.
                    If Val(BothLastA(x)) = 30 Then
                        Lv(1) = x : Lv(2) = x + 1 : Lv(3) = x + 2 : Lv(4) = x + 3 : Lv(5) = x + 4
                        a15_30 = a15_30 + 1 : BAFL15_30(a15_30) = Math.Abs(Val(BothLastA(Lv(1))) + Val(BothLastA(Lv(2))) + Val(BothLastA(Lv(3))) + Val(BothLastA(Lv(4))) + Val(BothLastA(Lv(5))))
                    End If

                Next x

                ' PB Label 1 checker
                FrmPBFS.Label5.Text = "Running Filter..."
                FrmPBFS.percent15.Text = "Running Filter..."

                ' Initialize counters
                FrmPBFS._cFmFt = 0
                FrmPBFS._cFmSfn = 0

                ' Make the system respond to user input
                My.Application.DoEvents()

                ' Counter initialization
                i = 0

                ' Update File
                If Test_Mode Then

                    ' Test Mode always reads this fixed test Smart List, whatever input was chosen
                    ' above, and starts with Start_Total at 0.
                    filterFile = "Smart_List--(Test).txt"

                    DbCount(filterFile)
                    FileLength = CountTotal
                    FrmPBFS.lblDT.Text = FileLength
                    Start_Total = 0

                End If

                ' If Save Acf is active
                If SaveACF OrElse Test_Mode Then
                    ' Check line counts of the Filter file
                    DbCount(filterFile)
                    ' SaveACF and Test Mode skipped the chained-file block above, so their
                    ' FileLength is taken here from the file that is about to be read, and the
                    ' arrays below are sized from it.
                    FileLength = CountTotal
                End If

                ' zNF keeps every line read, indexed from 1 by i, so the file must not hold more
                ' lines than the count just taken. strSave holds the matching lines at positions 1
                ' to ResultsSave for the save loop after reading.
                Dim zNF(FileLength) As String
                Dim strSave(FileLength) As String

                ' Read the filter file
                Using sr As New System.IO.StreamReader($"{My.Application.Info.DirectoryPath}/Database/Filters/{filterFile}")

                    ' Peek returns -1 only at end of stream, so every line is read, including a
                    ' last one without a line break.
                    Do While sr.Peek() >= 0

                        ' In Test Mode a new Last15 is created and Last15WithSingles is run once
                        ' for each input line, before that line is parsed; TestModeiCount counts
                        ' those calls.
                        If Test_Mode Then
                            TestModeiCount += 1
                            Dim last15 As New Last15()
                            last15.Last15WithSingles()
                        End If

                        ' Main counter read, count and save to string.
                        i += 1
                        zNF(i) = sr.ReadLine()

                        ' Create new array
                        Dim zB(7) As String
                        Dim zP(7) As String
                        Dim zQ(7) As String

                        ' now split each array element and put in to a second array and assign to string variables for each number
                        zB(6) = Mid(zNF(i), 16, 2) ' This is just here for output purposes.
                        ' Each line is read as six two-character fields at columns 1, 4, 7, 10, 13
                        ' and 16 with one separator character between them, so "03 10 22 35 41 07"
                        ' gives zB(1) = "03" through zB(6) = "07". Numbers below 10 must be
                        ' zero-padded or the fields shift.
                        zB(5) = Mid(zNF(i), 13, 2)
                        zB(4) = Mid(zNF(i), 10, 2)
                        zB(3) = Mid(zNF(i), 7, 2)
                        zB(2) = Mid(zNF(i), 4, 2)
                        zB(1) = Mid(zNF(i), 1, 2)

                        ' Pair 1 & 2 & 3
                        zP(1) = Mid(zB(1), 1, 1)
                        ' zP takes the first character (the tens digit) of each field and zQ the
                        ' second (the units digit); only positions 1 to 5 of each enter the sums
                        ' below.
                        zP(2) = Mid(zB(2), 1, 1)
                        zP(3) = Mid(zB(3), 1, 1)
                        zP(4) = Mid(zB(4), 1, 1)
                        zP(5) = Mid(zB(5), 1, 1)
                        zP(6) = Mid(zB(6), 1, 1)
                        ' Pair 2 & 3 & 4
                        zQ(1) = Mid(zB(1), 2, 1)
                        zQ(2) = Mid(zB(2), 2, 1)
                        zQ(3) = Mid(zB(3), 2, 1)
                        zQ(4) = Mid(zB(4), 2, 1)
                        zQ(5) = Mid(zB(5), 2, 1)
                        zQ(6) = Mid(zB(6), 2, 1)

                        ' First line, missing last digit
                        Dim zC As Integer = Math.Abs(Val(zB(1)) + Val(zB(2)) + Val(zB(3)) + Val(zB(4)) + Val(zB(5)))
                        ' For "03 10 22 35 41 07": zC6 = 3+10+22+35+41 = 111, zsC = 0+1+2+3+4 = 10
                        ' from the tens digits, and zpC = 3+0+2+5+1 = 11 from the units digits.
                        ' The sixth field never enters any sum.
                        Dim zsC As Integer = Math.Abs(Val(zP(1)) + Val(zP(2)) + Val(zP(3)) + Val(zP(4)) + Val(zP(5)))
                        Dim zpC As Integer = Math.Abs(Val(zQ(1)) + Val(zQ(2)) + Val(zQ(3)) + Val(zQ(4)) + Val(zQ(5)))
                        Dim zC15 As Integer = Math.Abs(Val(zB(2)) + Val(zB(3)) + Val(zB(4)) + Val(zB(5)))
                        ' Second line, all numbers.
                        Dim zC2 As Integer = Math.Abs(Val(zB(1)) + Val(zB(2)) + Val(zB(3)) + Val(zB(4)) + Val(zB(5)))
                        ' Last result
                        Dim zC6 As Integer = Math.Abs(Val(zB(1)) + Val(zB(2)) + Val(zB(3)) + Val(zB(4)) + Val(zB(5)))

                        ' Check for matches on the last result
                        Dim f As Integer = 0
                        ' The comparison below scans only slots 1 to 50 of the bucket chosen by
                        ' the line's first number. Any hit sets s to 1, and s is cleared only at
                        ' the end of the line.
                        Dim arraySize As Integer = 50 ' Array size

6:                      For x = 1 To arraySize

                            ' Example: a line starting "03" whose zC6 is 111 matches when any of
                            ' BAFL15_3(1) to BAFL15_3(50) is "111". The first-number test comes
                            ' first, so CInt only converts entries of the matching bucket.
                            If Val(zB(1)) = 1 AndAlso zC6 = CInt(BAFL15_1(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 2 AndAlso zC6 = CInt(BAFL15_2(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 3 AndAlso zC6 = CInt(BAFL15_3(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 4 AndAlso zC6 = CInt(BAFL15_4(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 5 AndAlso zC6 = CInt(BAFL15_5(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 6 AndAlso zC6 = CInt(BAFL15_6(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 7 AndAlso zC6 = CInt(BAFL15_7(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 8 AndAlso zC6 = CInt(BAFL15_8(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 9 AndAlso zC6 = CInt(BAFL15_9(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 10 AndAlso zC6 = CInt(BAFL15_10(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 11 AndAlso zC6 = CInt(BAFL15_11(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 12 AndAlso zC6 = CInt(BAFL15_12(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 13 AndAlso zC6 = CInt(BAFL15_13(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 14 AndAlso zC6 = CInt(BAFL15_14(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 15 AndAlso zC6 = CInt(BAFL15_15(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 16 AndAlso zC6 = CInt(BAFL15_16(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 17 AndAlso zC6 = CInt(BAFL15_17(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 18 AndAlso zC6 = CInt(BAFL15_18(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 19 AndAlso zC6 = CInt(BAFL15_19(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 20 AndAlso zC6 = CInt(BAFL15_20(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 21 AndAlso zC6 = CInt(BAFL15_21(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 22 AndAlso zC6 = CInt(BAFL15_22(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 23 AndAlso zC6 = CInt(BAFL15_23(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 24 AndAlso zC6 = CInt(BAFL15_24(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 25 AndAlso zC6 = CInt(BAFL15_25(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 26 AndAlso zC6 = CInt(BAFL15_26(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 27 AndAlso zC6 = CInt(BAFL15_27(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 28 AndAlso zC6 = CInt(BAFL15_28(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 29 AndAlso zC6 = CInt(BAFL15_29(x)) Then
                                s = 1
                            End If

                            If Val(zB(1)) = 30 AndAlso zC6 = CInt(BAFL15_30(x)) Then
                                s = 1
                            End If

                        Next x

                        ' Losing line check complete, save answer in array.
                        Save1(1) = (zsC >= 6 AndAlso zsC <= 25) ' Most are from 10 to 25
                        ' The three checks are: tens-digit sum from 6 to 25, units-digit sum from
                        ' 10 to 36, and the sum-match flag s compared with 1. The example line,
                        ' with zsC 10 and zpC 11, passes checks 1 and 2.
                        Save1(2) = (zpC >= 10 AndAlso zpC <= 36) ' Most are from 10 to 34
                        Save1(3) = (s <= 1) ' 0 = Fail / 1 = Pass

                        ' Check how many false filters have hit
                        For x = 1 To 3
                            ' f counts the checks that came out True, from 0 to 3; each check that
                            ' failed has its number written to the console.
                            If Save1(x) = True Then f += 1
                            If Save1(x) = False Then Console.WriteLine("Fail | Filter 15: " & x)
                        Next x

                        Console.WriteLine("Skip Total | Filter 15: " & f)

                        ' Skip Failed 
                        If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then
                            ' With this option set, check numbers recorded in the Test Mode failed
                            ' log are forced to pass. Each logged line ends with the two-digit
                            ' check number written as yF below, so the last two characters, e.g.
                            ' "01" in "02 03 10 22 35 41 01", name the check.
                            Dim failedPath As String = $"{My.Application.Info.DirectoryPath}\Database\Previous\TestMode\Failed\Filter15.txt"
                            Dim failedNumbers As New List(Of String)

                            Try
                                ' A missing or unreadable log throws, and the Catch below only
                                ' writes the message, leaving the checks as computed; a line tail
                                ' that is not a whole number makes CInt throw and is handled the
                                ' same way.
                                Dim lines As String() = System.IO.File.ReadAllLines(failedPath)

                                ' Extract the last 2 numbers from each line and add to the list
                                failedNumbers.AddRange(lines.Where(Function(line) line.Length >= 2).Select(Function(line) line.Substring(line.Length - 2)))

                                ' Get the distinct failed numbers
                                Dim distinctFailedNumbers As String() = failedNumbers.Distinct().ToArray()

                                ' Check each failed number
                                For Each failedNumber In distinctFailedNumbers
                                    ' x continues from 4, the value the For loop above leaves, so
                                    ' it ends at 4 plus the number of distinct check numbers, and
                                    ' that total is what FilterN(15) receives below.
                                    x += 1

                                    ' zsC and zpC come from Math.Abs and s is 0 or 1, so each of
                                    ' these comparisons sets its check to True. f was counted
                                    ' earlier, so an override changes Save1 and what Test Mode
                                    ' writes below, but not f.
                                    If CInt(failedNumber) = 1 Then Save1(1) = (zsC >= 0)
                                    If CInt(failedNumber) = 2 Then Save1(2) = (zpC >= 0)
                                    If CInt(failedNumber) = 3 Then Save1(3) = (s >= 0)
                                Next

                            Catch ex As Exception
                                Console.WriteLine("Error: " & ex.Message)
                            End Try
                        End If

                        ' Save Highest Last Count
                        FilterN(15) = x

                        ' Save Failed Test Mode Line
                        If Test_Mode Then

                            ' Test Mode log: for each failed check one line is appended to
                            ' Failed\Filter15.txt holding the pass count, the first five fields
                            ' and the check number; e.g. f = 2 with check 1 failed gives "02 03 10
                            ' 22 35 41 01". sF and yF are set only for failed checks, which are
                            ' the only ones written.
                            For x = 1 To 3

                                If Not Save1(x) AndAlso x = 1 Then yF = "01"
                                If Not Save1(x) AndAlso x = 2 Then yF = "02"
                                If Not Save1(x) AndAlso x = 3 Then yF = "03"
                                If Not Save1(x) AndAlso x > 3 Then yF = CStr(x)

                                ' These assign sF only for a failed check; an f of 0 is written as "00".
                                If Not Save1(x) AndAlso f = 0 Then sF = "00"
                                If Not Save1(x) AndAlso f = 1 Then sF = "01"
                                If Not Save1(x) AndAlso f = 2 Then sF = "02"
                                If Not Save1(x) AndAlso f = 3 Then sF = "03"
                                If Not Save1(x) AndAlso f > 3 Then sF = CStr(f)

                                If Not Save1(x) Then

                                    Dim pB As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter15.txt"

                                    Using writer As New System.IO.StreamWriter(pB, True)
                                        ' Each write opens the log in append mode and closes it
                                        ' again, so no file handle is held between input lines.
                                        writer.Write(sF & " " & zB(1) & " " & zB(2) & " " & zB(3) & " " & zB(4) & " " & zB(5) & " " & yF & vbCrLf)
                                        writer.Close()
                                    End Using

                                End If
                            Next x

                            ' Every line, passed or failed, is also appended to
                            ' TestMode\Filter15.txt with its two-digit pass count, e.g. "02 03 10
                            ' 22 35 41".
                            If f = 0 Then sF = "00"
                            If f = 1 Then sF = "01"
                            If f = 2 Then sF = "02"
                            If f = 3 Then sF = "03"
                            If f > 3 Then sF = CStr(f)

                            Dim testModePath As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter15.txt"

                            Using writer As New System.IO.StreamWriter(testModePath, True)
                                writer.Write(sF & " " & zB(1) & " " & zB(2) & " " & zB(3) & " " & zB(4) & " " & zB(5) & vbCrLf)
                                writer.Close()
                            End Using

                        End If

                        ' Automatically set answer scale
                        If AutoSetA AndAlso FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                            ' With auto-set on and the Smart List box checked, the current line's
                            ' pass count is stored as text in SATM(15) and ASAF is set; each line
                            ' overwrites the value left by the one before.
                            SATM(15) = CStr(f)
                            ASAF = True
                        End If

                        ' Auto Set Scale for Test Mode
                        If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked OrElse
                           SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                            ' Looks for entries of A15 (indices 1 to 300) whose value equals the
                            ' line's first number; only x = Val(zB(1)) can match, so first numbers
                            ' outside 1 to 51 never do. Each match rewrites sAF15, so the last
                            ' matching y wins, and with both options checked the count value
                            ' overwrites the cycle value. Example: zB(1) = "03", A15(7) = "3" and
                            ' pac15(7) = "2" give sAF15 = "2". This runs before the match test, so
                            ' the bound it sets already applies to this line.
                            For x = 1 To 51
                                For y = 1 To 300
                                    If Val(zB(1)) = x AndAlso x = Val(A15(y)) Then

                                        If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked Then
                                            SetAnswers.sAF15.Text = (Val(pac15(y)))
                                        End If

                                        If SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                                            SetAnswers.sAF15.Text = (Val(asCount15))
                                        End If

                                    End If
                                Next y
                            Next x
                        End If

                        If Save1(3) = True Then
                            ' Skip_Total_TM is reset to 0 at the end of every line, so here it
                            ' becomes 1 exactly when check 3 passed.
                            Skip_Total_TM = (Skip_Total_TM + 1)
                        End If

                        Console.WriteLine("Skip Total TM (Filter 15): " & Skip_Total_TM)

                        ' Confirm that the last number from the result file matches against the most common number.
                        If f >= CInt(SetAnswers.sAF15.Text) AndAlso f <= CInt(SetAnswers.sAF15b.Text) AndAlso Skip_Total_TM >= 1 Then
                            ' Update Run status counter
                            Next_File = True
                            ' A line is kept when its pass count f lies between the numbers in
                            ' SetAnswers.sAF15 and sAF15b inclusive and check 3 passed; e.g. with
                            ' 2 and 3, f = 2 is kept and f = 1 is not. CInt throws if either box
                            ' does not hold a whole number. Kept lines are stored space-separated,
                            ' with all six fields, at strSave(ResultsSave).
                            FrmPBFS.lblMatch.Text = "Match"
                            ' Add one to the total
                            ResultsSave += 1
                            ' Save to a string for output at the end.
                            strSave(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", zB(1), zB(2), zB(3), zB(4), zB(5), zB(6))
                            ' Update Label
                            With FrmPBFS
                                ' Update Label
                                .Ft += 1
                                .lblFT.Text = CStr(.Ft)
                            End With
                        Else
                            ' Rejected line: the no-match count goes up and lblDT is lowered by
                            ' one, so when nothing survives the pass lblDT reaches "0", which the
                            ' final block reads as nothing left.
                            Fnm += 1
                            With FrmPBFS
                                .lblMatch.Text = "No Match"
                                .lblFNM.Text = CStr(Fnm)
                                .lblDT.Text = CStr(Val(CInt(.lblDT.Text) - 1))
                            End With
                        End If

                        ' Reset Counters
                        ' Skip Counter
                        s = 0 : zsC = 0 : zpC = 0
                        ' Per-line state is cleared so the next line starts with no sum match, no
                        ' passed checks, and x and y at 0.
                        Save1(1) = False
                        Save1(2) = False
                        Save1(3) = False
                        f = 0 : Skip_Total_TM = 0

                        ' Reset Arrays
                        x = 0 : y = 0 : zC6 = 0 : zsC = 0 : zpC = 0 : zC6 = 0 : s = 0 : zsC = 0 : zpC = 0

                        ' Show progress every 120 iterations
                        If i Mod 120 = 0 Then

                            ' Check line counts of the Filter file
                            With FrmPBFS.PBarMain
                                ' Every 120 lines the progress bar, the taskbar progress and the
                                ' labels are refreshed with the current line. For example, i = 240
                                ' with FileLength 1000 shows 24%; CInt rounds the percentage to
                                ' the nearest whole number, with halves going to the even number.
                                .Maximum = FileLength
                                .Minimum = 0
                                .Value = i
                                ' Update the progress bar within Windows 7 taskbar
                                Microsoft.WindowsAPICodePack.Taskbar.TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                            End With

                            With FrmPBFS
                                .lblB1.Text = zB(1)
                                .lblB2.Text = zB(2)
                                .lblB3.Text = zB(3)
                                .lblB4.Text = zB(4)
                                .lblB5.Text = zB(5)
                                .lblB6.Text = zB(6)
                                .lblRemaining_Time.Text = $"Remaining Time: {SecsHhmmss(Remain_Time)}"
                                .percentage.Text = $"{CStr(CInt(i / FileLength * 100))}%"
                                .percent16.Text = $"Running {.percentage.Text}"
                                .Label5.Text = $"Running Filter... ({ .percentage.Text}) Complete"
                            End With

                            ' Make the system respond to user input
                            My.Application.DoEvents()
                        End If

                    Loop

                End Using

                ' If no matches are found, revert back to previous filter.
                If ResultsSave = 0 Then filterFile = $"lotto_filter{CInt(CStr(CDbl(FilterNumber - 1)))}.txt"

                ' Only execute if needed.
                If Not SaveACF AndAlso Not Test_Mode AndAlso ResultsSave <> 0 Then

                    ' Save results
                    FrmPBFS.lblMatch.Text = "(Please Wait...)"
                    ' When ResultsSave is 0, the line above points filterFile back at the previous
                    ' output, e.g. FilterNumber 4 gives lotto_filter3.txt. Otherwise, in a normal
                    ' run, the kept lines are appended (the True argument) to the file named by
                    ' Path and FilterFileSave.
                    Using sw As New System.IO.StreamWriter($"{Path}{FilterFileSave}", True)

                        ' Iterate and write multiple lines in the loop
                        Dim replace = ResultsSave
                        x = 1

                        Do While x <= replace

                            ' Entries 1 to ResultsSave are written in order and each is set to
                            ' Nothing once written; the label shows x out of replace, e.g. 50 of
                            ' 200 shows 25%.
                            FrmPBFS.percent15.Text = $"Saving {CStr(CInt(x / replace * 100))}%"
                            FrmPBFS.Label5.Text = $"Saving Results... {CStr(CInt(x / replace * 100))}%"

                            With FrmPBFS.PBarMain
                                .Maximum = ResultsSave
                                .Minimum = 0
                                .Value = x
                            End With

                            sw.WriteLine(strSave(x))
                            strSave(x) = Nothing

                            ' DoEvents runs only every 100 lines, so the display still repaints
                            ' without slowing every write.
                            If x Mod 100 = 0 Then ' Checking every 100 iterations
                                ' Make the system respond to user input
                                My.Application.DoEvents()
                            End If

                            x += 1

                        Loop

                    End Using

                End If

                FrmPBFS.lblMatch.Text = "(Please Wait...)"
                FrmPBFS.Label5.Text = "Cleaning..."
                FrmPBFS.percent15.Text = "Cleaning..."

                ' Make the system respond to user input
                My.Application.DoEvents()

                ' Clean
                zNF = Nothing : strSave = Nothing
                ' Setting the local arrays to Nothing drops their references before the garbage
                ' collection in the final block.
                BAFL15_1 = Nothing : BAFL15_2 = Nothing : BAFL15_3 = Nothing : BAFL15_4 = Nothing : BAFL15_5 = Nothing
                BAFL15_6 = Nothing : BAFL15_7 = Nothing : BAFL15_8 = Nothing : BAFL15_9 = Nothing : BAFL15_10 = Nothing
                BAFL15_11 = Nothing : BAFL15_12 = Nothing : BAFL15_13 = Nothing : BAFL15_14 = Nothing : BAFL15_15 = Nothing
                BAFL15_16 = Nothing : BAFL15_17 = Nothing : BAFL15_18 = Nothing : BAFL15_19 = Nothing : BAFL15_20 = Nothing
                BAFL15_21 = Nothing : BAFL15_22 = Nothing : BAFL15_23 = Nothing : BAFL15_24 = Nothing : BAFL15_25 = Nothing
                BAFL15_26 = Nothing : BAFL15_27 = Nothing : BAFL15_28 = Nothing : BAFL15_29 = Nothing : BAFL15_30 = Nothing

            End If

        End If

        ' Update searched files list.
        With FrmPBFS
            ' Final block, reached by every path except the early Exit Sub: it re-enables filter
            ' 15's checkbox, marks the display finished and clears the taskbar progress, then
            ' picks what runs next.
            .ChkFilter15.Enabled = True

            ' Update Progress indicator
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .WaitC15.Visible = False
            .PictureBox2.Visible = True
            .percent15.Text = "Finished"
            ' Finish the progress bar within the Windows 7 taskbar
            Microsoft.WindowsAPICodePack.Taskbar.TaskbarManager.Instance.SetProgressState(Microsoft.WindowsAPICodePack.Taskbar.TaskbarProgressBarState.NoProgress)

            ' Release file if open using GC
            GC.Collect()
            GC.WaitForPendingFinalizers()

            ' Start next filter. ((START))
            Dim remainingAtEnd As String = .lblDT.Text
            ' remainingAtEnd is lblDT's text after this pass. A normal run with lines left raises
            ' FilterNumber, e.g. from 3 to 4 so the next pass reads lotto_filter3.txt, and calls
            ' the form's start handler directly, so whatever that handler runs happens before this
            ' constructor returns.
            If remainingAtEnd <> "0" AndAlso Not SaveACF AndAlso Not Test_Mode Then
                FilterNumber += 1
                .CmdStartm_Click(Nothing, System.EventArgs.Empty)
            End If

            ' SaveACF and Test Mode advance FilterNumber and call the start handler whatever is
            ' left, with no check on remainingAtEnd.
            If SaveACF OrElse Test_Mode Then
                FilterNumber += 1
                .CmdStartm_Click(Nothing, System.EventArgs.Empty)
            End If

            ' Auto run with Smart List 
            If remainingAtEnd = "0" AndAlso My.Settings.AutoRun Then
                ' Auto-run with nothing left: the lower bound in sAF15 is lowered by one and the
                ' start handler is called again with filterFile restored from SaveFilterFile.
                ' Repeated runs lower it step by step until it reaches 0; e.g. "3" becomes "2".
                filterFile = SaveFilterFile
                ' Perform integer subtraction
                If CInt(SetAnswers.sAF15.Text) <> 0 Then
                    Dim _int As Integer = CInt(SetAnswers.sAF15.Text)
                    _int -= 1

                    ' Convert the result back to a string
                    SetAnswers.sAF15.Text = CStr(_int)

                    ' Save the updated number to the file
                    Dim resultPath As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf15.txt")
                    ' The answers file is deleted and then recreated, so even though the writer
                    ' opens in append mode, the file ends up holding only the new value.
                    If System.IO.File.Exists(resultPath) Then
                        System.IO.File.Delete(resultPath)
                    End If
                    Dim pB As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf15.txt")
                    Using writer As New System.IO.StreamWriter(pB, True)
                        writer.Write(_int)
                    End Using

                    ' Filter file re-run start
                    FrmPBFS.ChkFilter15.Checked = True
                    filterFile = SaveFilterFile
                    FrmPBFS.CmdStartm_Click(Nothing, System.EventArgs.Empty)
                Else
                    ' Once sAF15 is 0 auto-run stops here: the controls are re-enabled and
                    ' filterFile goes back to Smart_List.txt.
                    .EnableControlsFR()
                    filterFile = "Smart_List.txt"
                End If
            Else
                If remainingAtEnd = "0" Then
                    ' Without auto-run, a pass that leaves nothing ends the chain the same way.
                    ' When lines remain in a normal run, the start handler has already been called
                    ' above and filterFile stays as this pass set it.
                    .EnableControlsFR()
                    filterFile = "Smart_List.txt"
                End If
            End If

        End With

    End Sub
End Class
End Namespace
