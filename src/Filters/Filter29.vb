' Runs one pass of a number filter: it reads candidate lines from a file under Database\Filters,
' compares each candidate with past drawings read from PB_Drawings_Compare.txt, and keeps the
' candidates that pass enough of up to 28 checks. All the work happens inside the constructor,
' which shares module-level state (filterFile, FilterNumber, FileLength, Skip_Total, ResultsSave,
' Save1, the loop counters) and the controls of FrmPBFS. In normal mode, passes are chained: pass
' N reads lotto_filter{N-1}.txt and appends its survivors to lotto_filter{N}.txt, then raises
' FilterNumber and calls CmdStartm_Click to start the next pass. Test mode and SaveACF mode log
' per-check results instead of saving survivors, and with AutoRun they loosen the lower pass bound
' and rerun when nothing survives.
Imports System.IO
Imports System.Math
Imports Microsoft.WindowsAPICodePack

Namespace Filters
''' <summary>
''' Creating an instance runs the whole pass synchronously on the UI thread, using DoEvents calls to
''' keep the form responsive, and may start the next pass before the constructor returns.
''' </summary>
Public Class Filter29
    Public Sub New()

        ' Per-candidate check counters, indexed 1 to 28 to match Save1; each is a hit count or a
        ' 0/1 flag, and all are cleared after every candidate.
        Dim cF(100) As Integer
        ' SaveFilterFile keeps the resolved name so the AutoRun branch at the end can restore it
        ' after filterFile has been repointed to chain or test files.
        filterFile = GetFilterFile.GetFilterFileName(filterFile)
        SaveFilterFile = filterFile

        ' DbCount fills the shared CountTotal with the line count of the named file. A missing
        ' file gives FileLength 0, which later ends the run early in normal mode.
        If File.Exists(String.Format("{0}\Database\Filters\{1}",
                                     My.Application.Info.DirectoryPath, filterFile)) Then

            DbCount(filterFile)

            FileLength = CountTotal

        Else

            FileLength = 0

        End If

        ' These are module-level counters reused by other filters, so they are cleared before this
        ' pass uses them.
        x = Nothing

        y = Nothing

        z = Nothing

        i = Nothing

        If FileLength <> Nothing Then

            ' Resume restarts the chain at pass 1: the current input file is renamed to
            ' lotto_filter30.txt and survivors go to lotto_filter1.txt. An existing target is
            ' deleted first because Rename fails if the target exists. The case-insensitive
            ' comparison stops the file from deleting or renaming itself when it already has that
            ' name.
            If FilterResumeClicked = True Then

                Dim P1 As String = String.Format("{0}\Database\Filters\lotto_filter30.txt", My.Application.Info.DirectoryPath)
                Dim Fp1 As String = String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, filterFile)

                FilterNumber = 1

                FilterFileSave = "lotto_filter1.txt"

                If File.Exists(P1) AndAlso Not String.Equals(Fp1, P1, StringComparison.OrdinalIgnoreCase) Then File.Delete(P1)

                If Not String.Equals(Fp1, P1, StringComparison.OrdinalIgnoreCase) Then Rename(Fp1, P1)

                DbCount(filterFile)

                FileLength = CountTotal

                FrmPBFS.lblDT.Text = FileLength

                FilterResumeClicked = False

                FrmPBFS.CmbResume.Text = String.Empty

            End If

        End If

        ' Clamps FilterNumber so the file names built below never use 0 or a negative number.
        If FilterNumber < 1 Then FilterNumber = 1

        FrmPBFS.Label5.Text = "Loading Database..."

        FrmPBFS.percent29.Text = "Loading Database..."

        My.Application.DoEvents()

        If SaveACF = False Then

            If Test_Mode = False Then

                ' Chaining applies only when the starting list is one of these smart-list names.
                ' For FilterNumber 3, for example, the input becomes lotto_filter2.txt and the
                ' output becomes lotto_filter3.txt. Pass 1 reads the smart list itself.
                If filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) _
                    OrElse filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) _
                    OrElse filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) OrElse filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) Then

                    If FilterNumber = 1 Then

                        FilterFileSave = "lotto_filter1.txt"

                        DbCount(filterFile)

                    Else

                        Dim FilterFileSaveE As Integer = CInt(FilterNumber - 1)
                        Dim FilterFileSaveF As Integer = CInt(FilterFileSaveE)
                        filterFile = String.Format("lotto_filter{0}.txt", FilterFileSaveF)
                        FilterFileSaveE = FilterNumber
                        FilterFileSaveF = CInt(FilterFileSaveE)
                        FilterFileSave = String.Format("lotto_filter{0}.txt", FilterFileSaveF)

                        DbCount(filterFile)

                    End If

                    FileLength = CountTotal

                    FrmPBFS.lblDT.Text = FileLength

                End If

            End If

        End If

        If SaveACF = False Then

            If Test_Mode = False Then

                If My.Settings.AutoRun = False Then

                    ' In normal mode with no rows to filter, the form is put back into its
                    ' finished state and the constructor returns without reading the drawings
                    ' file.
                    If FileLength <= 0 Then

                        Next_File = False

                        FrmPBFS.lblFilterName.Text = "Finished..."

                        FrmPBFS.Label5.Text = "Finished..."

                        FrmPBFS.lblMatch.Text = "..."

                        FrmPBFS.WaitC29.Visible = False : FrmPBFS.picCheck29.Visible = True

                        FrmPBFS.EnableControlsFR()

                        filterFile = "Smart_List.txt"

                        Dim TabTotal As Integer = FrmPBFS.tabPBFS.TabPages.Count

                        FrmPBFS.tabPBFS.SelectedIndex = 0

                        Exit Sub

                    End If

                End If

            End If

        End If

        ' Save and test modes enter even when FileLength is zero because they recount their input
        ' file further down.
        If FileLength <> Nothing OrElse SaveACF = True OrElse Test_Mode = True Then

            FrmPBFS.picCheck29.Visible = False : FrmPBFS.WaitC29.Visible = True

            FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath,
                                    FilterFileSave)

            ' The output is deleted here because survivors are appended later. When chkBoxSL is
            ' checked the file is left in place, and the survivors are added to what it already
            ' holds.
            If FrmPBFS.chkBoxSL.CheckState <> CheckState.Checked AndAlso Test_Mode <> True Then

                If File.Exists(FileDel) Then File.Delete(FileDel)

            End If

            ' Both test-mode logs are opened for appending once per candidate, so they are cleared
            ' at the start of each test run.
            If Test_Mode = True Then

                FileDel = String.Format("{0}/Database/Previous/TestMode/Filter29.txt",
                                        My.Application.Info.DirectoryPath)

                If File.Exists(FileDel) Then File.Delete(FileDel)

                FileDel = String.Format("{0}/Database/Previous/TestMode/Failed/Filter29.txt",
                                        My.Application.Info.DirectoryPath)

                If File.Exists(FileDel) Then File.Delete(FileDel)

            End If

            FrmPBFS.lblFilterName.Text = "(Compare with Previous Drawings)"

            FrmPBFS.Label5.Text = "Calculating Previous Values..."

            FrmPBFS.Label7.Text = "Calculating Combinations:"

            My.Application.DoEvents()

            ' Index 0 is never filled because the read loops increment before storing, so each
            ' array holds at most 25551 drawing lines.
            Dim DrawP(25551) As String
            Dim B1(25551) As String
            Dim B2(25551) As String
            Dim B3(25551) As String
            Dim B4(25551) As String
            Dim B5(25551) As String

            Dim FileNumberF As Integer = Nothing

            ' Each drawing line is fixed-width, with five two-digit numbers at columns 1, 4, 7, 10
            ' and 13. For example, "05 12 23 34 45" gives B1 "05" through B5 "45".
            Using sr As StreamReader = New StreamReader(String.Format("{0}/Database/PB_Drawings_Compare.txt",
                                                                  My.Application.Info.DirectoryPath))

                While sr.Peek() >= 0
                    ' In test mode this per-line work runs once for every drawing line read, and
                    ' TestModeiCount advances by one each time.
                    If Test_Mode = True Then
                        TestModeiCount += 1
                        Dim Last15Class As New Last15()
                        Last15Class.Last15WithSingles()
                        Dim Last15Two As New Last15SecondPass()
                        Last15Two.Last15WithSingles_Second_Pass()
                    End If

                    FileNumberF += 1
                    DrawP(FileNumberF) = sr.ReadLine()

                    B1(FileNumberF) = Mid(DrawP(FileNumberF), 1, 2)
                    B2(FileNumberF) = Mid(DrawP(FileNumberF), 4, 2)
                    B3(FileNumberF) = Mid(DrawP(FileNumberF), 7, 2)
                    B4(FileNumberF) = Mid(DrawP(FileNumberF), 10, 2)
                    B5(FileNumberF) = Mid(DrawP(FileNumberF), 13, 2)
                End While
            End Using

            Dim sC(25551) As String
            Dim C1(25551) As String
            Dim C2(25551) As String
            Dim C3(25551) As String
            Dim C4(25551) As String
            Dim C5(25551) As String

            Dim Pl As Integer = Nothing
            Dim S2 As Integer = Nothing

            Dim Sum11 As Integer = Nothing
            Dim Sum12 As Integer = Nothing
            Dim Sum13 As Integer = Nothing
            Dim Sum14 As Integer = Nothing
            Dim Sum15 As Integer = Nothing
            Dim Sum16 As Integer = Nothing
            Dim Sum21 As Integer = Nothing
            Dim Sum22 As Integer = Nothing
            Dim Sum23 As Integer = Nothing
            Dim Sum24 As Integer = Nothing
            Dim Sum25 As Integer = Nothing
            Dim Sum26 As Integer = Nothing
            Dim Sum27 As Integer = Nothing
            Dim Sum103 As Integer = Nothing
            Dim PF1 As Integer = Nothing
            Dim Sum104 As Integer = Nothing
            Dim Sum105 As Integer = Nothing

            Dim LineNumber As Integer = Nothing

            ' The same file is read a second time into C1 to C5 while it builds a histogram of
            ' first numbers. This loop leaves LineNumber equal to the number of drawing lines.
            Using sr As StreamReader = New StreamReader(String.Format("{0}/Database/PB_Drawings_Compare.txt",
                                                                  My.Application.Info.DirectoryPath))
                While sr.Peek() >= 0
                    LineNumber += 1
                    sC(LineNumber) = sr.ReadLine()

                    C1(LineNumber) = Mid(sC(LineNumber), 1, 2)
                    C2(LineNumber) = Mid(sC(LineNumber), 4, 2)
                    C3(LineNumber) = Mid(sC(LineNumber), 7, 2)
                    C4(LineNumber) = Mid(sC(LineNumber), 10, 2)
                    C5(LineNumber) = Mid(sC(LineNumber), 13, 2)

                    ' Sum11 through Sum105 count how many drawings start with 1 through 17. Later
                    ' each count is used as a row index bound. A first number above 17 is not
                    ' counted.
                    If Val(C1(LineNumber)) = 1 Then Sum11 += 1
                    If Val(C1(LineNumber)) = 2 Then Sum12 += 1
                    If Val(C1(LineNumber)) = 3 Then Sum13 += 1
                    If Val(C1(LineNumber)) = 4 Then Sum14 += 1
                    If Val(C1(LineNumber)) = 5 Then Sum15 += 1
                    If Val(C1(LineNumber)) = 6 Then Sum16 += 1
                    If Val(C1(LineNumber)) = 7 Then Sum21 += 1
                    If Val(C1(LineNumber)) = 8 Then Sum22 += 1
                    If Val(C1(LineNumber)) = 9 Then Sum23 += 1
                    If Val(C1(LineNumber)) = 10 Then Sum24 += 1
                    If Val(C1(LineNumber)) = 11 Then Sum25 += 1
                    If Val(C1(LineNumber)) = 12 Then Sum26 += 1
                    If Val(C1(LineNumber)) = 13 Then Sum27 += 1
                    If Val(C1(LineNumber)) = 14 Then Sum103 += 1
                    If Val(C1(LineNumber)) = 15 Then PF1 += 1
                    If Val(C1(LineNumber)) = 16 Then Sum104 += 1
                    If Val(C1(LineNumber)) = 17 Then Sum105 += 1

                    Dim pb As ProgressBar = FrmPBFS.PBarMain
                    pb.Maximum = 24450
                    pb.Minimum = 0
                    pb.Value = LineNumber
                End While
            End Using

            FrmPBFS.Label5.Text = "Running Filter..."

            FrmPBFS._cFmFt = Nothing

            FrmPBFS._cFmSfn = Nothing

            i = Nothing

            ' Test mode swaps the input to the test smart list and recounts it, so FileLength
            ' matches the file actually read below.
            If Test_Mode = True Then
                filterFile = "Smart_List--(Test).txt"

                DbCount(filterFile)

                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength

                Start_Total = Nothing
            End If

            If SaveACF = True OrElse Test_Mode = True Then
                DbCount(filterFile)

                FileLength = CountTotal
            End If

            ' Wk29A holds raw candidate lines indexed by i from 1. Wk29B collects survivors
            ' indexed by the shared ResultsSave, and both arrays are sized to the recounted
            ' FileLength.
            Dim Wk29A(FileLength) As String
            Dim Wk29B(FileLength) As String

            Using sr As StreamReader = New StreamReader(String.Format("{0}/Database/Filters/{1}",
                                                                      My.Application.Info.DirectoryPath,
                                                                      filterFile))
                While sr.Peek() >= 0
                    i += 1

                    Wk29A(i) = sr.ReadLine()

                    ' Candidate fields use the same fixed-width layout as the drawings plus a
                    ' sixth number at column 16. Only the first five numbers take part in the
                    ' checks, and the sixth is carried into the saved line.
                    Dim Wk32(7) As String

                    Wk32(6) = Mid(Wk29A(i), 16, 2)
                    Wk32(5) = Mid(Wk29A(i), 13, 2)
                    Wk32(4) = Mid(Wk29A(i), 10, 2)
                    Wk32(3) = Mid(Wk29A(i), 7, 2)
                    Wk32(2) = Mid(Wk29A(i), 4, 2)
                    Wk32(1) = Mid(Wk29A(i), 1, 2)

                    y = Nothing
                    Dim SUM_1_5 As Integer = Nothing
                    Dim SUM_2 As Integer = Nothing
                    x = 1

                    ' x and y advance together, so the candidate's k-th number is compared with
                    ' all five numbers of drawing k, for k from 1 to 5. Each equality adds one to
                    ' cF(1), and Save1(1) passes when the total is at most 2.
                    While Not x = 6
                        y += 1

                        If (Val(Wk32(y))) = (Val(B1(x))) Then cF(1) += 1
                        If (Val(Wk32(y))) = (Val(B2(x))) Then cF(1) += 1
                        If (Val(Wk32(y))) = (Val(B3(x))) Then cF(1) += 1
                        If (Val(Wk32(y))) = (Val(B4(x))) Then cF(1) += 1
                        If (Val(Wk32(y))) = (Val(B5(x))) Then cF(1) += 1
                        SUM_1_5 = CInt(Abs(Val(B1(x)) / 2))
                        SUM_1_5 = CInt(Abs(Val(B2(x)) / 2))
                        SUM_1_5 = CInt(Abs(Val(B3(x)) / 2))
                        ' CInt rounds halves to even. B4 "25" gives 12.5, which becomes 12, and
                        ' "27" gives 13.5, which becomes 14. The halved value is then passed
                        ' through RoundUp and compared with the candidate's fourth number (cF(14))
                        ' or fifth number (cF(15)).
                        SUM_2 = CInt(Abs(Val(B4(x)) / 2))
                        Dim Sum02 As Integer = CInt(Val(B5(x)) / 2)

                        If (Val(Wk32(4))) = (Val(RoundUp(SUM_2, 5))) Then cF(14) = 1
                        If (Val(Wk32(5))) = (Val(RoundUp(Sum02, 5))) Then cF(15) = 1

                        x += 1
                    End While

                    x = 1
                    While Not x = 6
                        xy = 2

                        ' Multipliers 2 through 19 are tried against the first five drawings. If
                        ' B4(1) is "07" and the candidate's fourth number is "21", the product 7×3
                        ' matches and cF(9) becomes 1.
                        While Not xy = 20
                            If (Val(Wk32(4))) = (Abs(Val(B4(x)) * xy)) Then cF(9) = 1
                            If (Val(Wk32(5))) = (Abs(Val(B5(x)) * xy)) Then cF(10) = 1
                            xy += 1
                        End While

                        x += 1
                    End While

                    ' The number of drawing rows to scan comes from the shared FileLengthP, which
                    ' this loop does not set.
                    Dim TotalP As Integer = FileLengthP

                    x = 1
                    While x <= TotalP
                        ' Val drops leading zeros before the numbers are joined without
                        ' separators, so "05" and "5" compare as equal. Flags 16 to 22 mark an
                        ' exact repeat of all five numbers or of one of these fixed position
                        ' subsets in any scanned drawing.
                        If String.Format("{0}{1}{2}{3}{4}", Val(Wk32(1)), Val(Wk32(2)),
                                         Val(Wk32(3)), Val(Wk32(4)), Val(Wk32(5))) =
    String.Format("{0}{1}{2}{3}{4}", Val(B1(x)),
                  Val(B2(x)), Val(B3(x)),
                  Val(B4(x)), Val(B5(x))) Then cF(16) = 1

                        If String.Format("{0}{1}{2}", Val(Wk32(2)),
                                         Val(Wk32(3)), Val(Wk32(4))) =
    String.Format("{0}{1}{2}", Val(B2(x)),
                  Val(B3(x)), Val(B4(x))) Then cF(17) = 1

                        If String.Format("{0}{1}{2}{3}", Val(Wk32(1)), Val(Wk32(2)),
                                         Val(Wk32(3)), Val(Wk32(4))) =
    String.Format("{0}{1}{2}{3}", Val(B1(x)),
                  Val(B2(x)), Val(B3(x)), Val(B4(x))) Then cF(18) = 1

                        If String.Format("{0}{1}{2}{3}", Val(Wk32(2)), Val(Wk32(3)),
                                         Val(Wk32(4)), Val(Wk32(5))) =
    String.Format("{0}{1}{2}{3}", Val(B2(x)),
                  Val(B3(x)), Val(B4(x)), Val(B5(x))) Then cF(19) = 1

                        If String.Format("{0}{1}{2}{3}", Val(Wk32(1)),
                                         Val(Wk32(2)), Val(Wk32(4)),
                                         Val(Wk32(5))) =
    String.Format("{0}{1}{2}{3}", Val(B1(x)),
                  Val(B2(x)), Val(B4(x)),
                  Val(B5(x))) Then cF(20) = 1

                        If String.Format("{0}{1}{2}",
                                         Val(Wk32(1)),
                                         Val(Wk32(2)),
                                         Val(Wk32(3))) =
String.Format("{0}{1}{2}",
              Val(B1(x)),
              Val(B2(x)),
              Val(B3(x))) Then cF(21) = 1

                        If String.Format("{0}{1}{2}",
                                         Val(Wk32(3)),
                                         Val(Wk32(4)),
                                         Val(Wk32(5))) =
String.Format("{0}{1}{2}",
              Val(B3(x)),
              Val(B4(x)),
              Val(B5(x))) Then cF(22) = 1

                        x += 1
                    End While

                    x = 1
                    ' Counts how many of the first 100 drawings share the candidate's first and
                    ' fifth numbers. Save1(23) allows up to 7 such hits.
                    While Not x = 101
                        If String.Format("{0}{1}",
                                         Val(Wk32(1)),
                                         Val(Wk32(5))) =
String.Format("{0}{1}",
              Val(B1(x)),
              Val(B5(x))) Then cF(23) += 1

                        x += 1
                    End While

                    Dim Pl1 As Double = Val(Wk32(1))

                    ' Both bounds of the row range come from the histogram: Pl is the count for
                    ' the candidate's first number and S2 is the count for the number below it,
                    ' with 1 used for a first number of 1. If 3 started 40 drawings and 2 started
                    ' 35, rows 35 to 40 are scanned. A first number outside 1 to 17 leaves Pl and
                    ' S2 as they were for the previous candidate.
                    Select Case Pl1
                        Case 1
                            Pl = Sum11
                            S2 = 1
                        Case 2
                            Pl = Sum12
                            S2 = Sum11
                        Case 3
                            Pl = Sum13
                            S2 = Sum12
                        Case 4
                            Pl = Sum14
                            S2 = Sum13
                        Case 5
                            Pl = Sum15
                            S2 = Sum14
                        Case 6
                            Pl = Sum16
                            S2 = Sum15
                        Case 7
                            Pl = Sum21
                            S2 = Sum16
                        Case 8
                            Pl = Sum22
                            S2 = Sum21
                        Case 9
                            Pl = Sum23
                            S2 = Sum22
                        Case 10
                            Pl = Sum24
                            S2 = Sum23
                        Case 11
                            Pl = Sum25
                            S2 = Sum24
                        Case 12
                            Pl = Sum26
                            S2 = Sum25
                        Case 13
                            Pl = Sum27
                            S2 = Sum26
                        Case 14
                            Pl = Sum103
                            S2 = Sum27
                        Case 15
                            Pl = PF1
                            S2 = Sum103
                        Case 16
                            Pl = Sum104
                            S2 = PF1
                        Case 17
                            Pl = Sum105
                            S2 = Sum104
                    End Select

                    x = S2
                    Dim Date_Sum1 As Integer = Pl

                    ' The loop body does not run when S2 is greater than Pl. Flags 24 to 26
                    ' compare against the C arrays filled by the second read.
                    While x <= Date_Sum1
                        If String.Format("{0}{1}{2}{3}{4}", Val(Wk32(1)), Val(Wk32(2)), Val(Wk32(3)), Val(Wk32(4)), Val(Wk32(5))) =
    String.Format("{0}{1}{2}{3}{4}",
                  Val(C1(x)), Val(C2(x)), Val(C3(x)), Val(C4(x)), Val(C5(x))) Then cF(24) = 1

                        If String.Format("{0}{1}{2}{3}", Val(Wk32(1)), Val(Wk32(2)), Val(Wk32(3)), Val(Wk32(4))) =
    String.Format("{0}{1}{2}{3}",
                  Val(C1(x)), Val(C2(x)), Val(C3(x)), Val(C4(x))) Then cF(25) = 1

                        If String.Format("{0}{1}{2}",
                                         Val(Wk32(3)), Val(Wk32(4)), Val(Wk32(5))) =
    String.Format("{0}{1}{2}",
                  Val(C3(x)), Val(C4(x)), Val(C5(x))) Then cF(26) = 1

                        If String.Format("{0}{1}{2}{3}", Val(Wk32(1)), Val(Wk32(2)), Val(Wk32(4)), Val(Wk32(5))) =
    String.Format("{0}{1}{2}{3}",
                  Val(B1(x)), Val(B2(x)), Val(B4(x)), Val(B5(x))) Then cF(27) = 1

                        x += 1
                    End While

                    x = 1

                    ' Flags a candidate whose first two numbers repeat those of any of the first
                    ' 15 drawings.
                    While Not x = 16
                        If String.Format("{0}{1}", Val(Wk32(1)), Val(Wk32(2))) =
    String.Format("{0}{1}", Val(B1(x)),
        Val(B2(x))) Then cF(28) = 1
                        x += 1
                    End While

                    ' A check passes when its counter is zero, except check 1, which tolerates 2
                    ' hits, and check 23, which tolerates 7.
                    Save1(1) = (cF(1) <= 2)
                    Save1(2) = (cF(2) = 0)
                    Save1(3) = (cF(3) = 0)
                    Save1(4) = (cF(4) = 0)
                    Save1(5) = (cF(5) = 0)
                    Save1(6) = (cF(6) = 0)
                    Save1(7) = (cF(7) = 0)
                    Save1(8) = (cF(8) = 0)
                    Save1(9) = (cF(9) = 0)
                    Save1(10) = (cF(10) = 0)
                    Save1(11) = (cF(11) = 0)
                    Save1(12) = (cF(12) = 0)
                    Save1(13) = (cF(13) = 0)
                    Save1(14) = (cF(14) = 0)
                    Save1(15) = (cF(15) = 0)
                    Save1(16) = (cF(16) = 0)
                    Save1(17) = (cF(17) = 0)
                    Save1(18) = (cF(18) = 0)
                    Save1(19) = (cF(19) = 0)
                    Save1(20) = (cF(20) = 0)
                    Save1(21) = (cF(21) = 0)
                    Save1(22) = (cF(22) = 0)
                    Save1(23) = (cF(23) <= 7)
                    Save1(24) = (cF(24) = 0)
                    Save1(25) = (cF(25) = 0)
                    Save1(26) = (cF(26) = 0)
                    Save1(27) = (cF(27) = 0)
                    Save1(28) = (cF(28) = 0)

                    x = 1
                    ' Skip_Total counts the passed checks among 1 to 28, and each failed check
                    ' number is written to the console.
                    While Not x = 29

                        If Save1(x) = True Then

                            Skip_Total += 1

                        End If


                        If Save1(x) = False Then

                            Console.WriteLine("Fail | Filter 29: " & x)

                        End If


                        x += 1

                    End While
                    Console.WriteLine("Skip Total | Filter 29: " & Skip_Total)

                    ' The loop exits with x at 29, so that is the value stored here.
                    FilterN(29) = x

                    ' Check numbers recorded as failures in a previous test run are waived. Each
                    ' log line ends in a space and a two-digit number, so the last three
                    ' characters " 07" convert to 7. Waiving happens after Skip_Total is computed,
                    ' so it changes Skip_Total_TM and the test logs but not Skip_Total.
                    If SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then

                        Dim FilePath = String.Format("{0}\Database\Previous\TestMode\Failed\Filter29.txt", My.Application.Info.DirectoryPath)

                        ' List to store extracted entries
                        Dim extractedEntries As New List(Of String)

                        ' A missing log file, or an entry that CInt cannot convert, lands in the
                        ' catch block, and any remaining entries are not processed.
                        Try
                            ' Read all lines from the text file
                            Dim lines As String() = File.ReadAllLines(FilePath)

                            extractedEntries.AddRange(lines.Where(Function(line) line.Length >= 3).[Select](Function(line) line.Substring(line.Length - 3)))

                            For Each entry As String In extractedEntries.Distinct().ToArray()
                                x = 1
                                While Not x = 29

                                    If CInt(entry) = x Then Save1(x) = cF(x) >= 0

                                    x += 1
                                End While
                            Next

                        Catch ex As Exception
                            Console.WriteLine("Error: " & ex.Message)
                        End Try


                    End If

                    ' Test mode appends one line per failed check to the Failed log and one
                    ' summary line per candidate to Filter29.txt, with counts padded to two
                    ' digits.
                    If Test_Mode = True Then

                        x = 1

                        While Not x = 29

                            If Save1(x) = False Then
                                If x = 1 Then yF = "01"
                                If x = 2 Then yF = "02"
                                If x = 3 Then yF = "03"
                                If x = 4 Then yF = "04"
                                If x = 5 Then yF = "05"
                                If x = 6 Then yF = "06"
                                If x = 7 Then yF = "07"
                                If x = 8 Then yF = "08"
                                If x = 9 Then yF = "09"
                                ' From 10 upward the check number is used as it is, because it
                                ' already has two digits.
                                If x >= 10 Then yF = x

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
                                If Skip_Total >= 10 Then sF = Skip_Total

                                ' Each failed check reopens the Failed log in append mode. A line
                                ' looks like "12 05 11 23 30 41 07", meaning 12 passed checks, the
                                ' five numbers, and failed check 7.
                                Using Writer29b As New StreamWriter(String.Format("{0}/Database/Previous/TestMode/Failed/Filter29.txt",
                                                                              My.Application.Info.DirectoryPath),
                                                                              True)

                                    Writer29b.Write(String.Format("{0} {1} {2} {3} {4} {5} {6}",
                                                                  sF, Wk32(1), Wk32(2),
                                                                  Wk32(3), Wk32(4), Wk32(5),
                                                                  yF) & vbNewLine)

                                    Writer29b.Close()
                                End Using
                            End If

                            x += 1
                        End While

                        ' The summary line uses the same padded Skip_Total but no check number.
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
                        If Skip_Total >= 10 Then sF = Skip_Total

                        Using Writer29 As New StreamWriter(String.Format("{0}/Database/Previous/TestMode/Filter29.txt",
                                                                              My.Application.Info.DirectoryPath),
                                                                              True)

                            Writer29.Write(String.Format("{0} {1} {2} {3} {4} {5}",
                                                         sF, Wk32(1), Wk32(2),
                                                         Wk32(3), Wk32(4), Wk32(5)) & vbNewLine)

                            Writer29.Close()
                        End Using

                    End If

                    ' This records answer lines for the checked SL option. Inside this block only
                    ' AutoSetA can make the inner condition true, because chkBoxSL is already
                    ' known to be checked.
                    If FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                        If AutoSetA = True OrElse FrmPBFS.chkBoxSL.CheckState <> CheckState.Checked Then
                            SATM(29) = Skip_Total
                            ASAF = True

                        End If

                        y = 1
                        x = 1
                        Dim LookForAnswers As String
                        ' y ends as one more than the number of existing SAPCPD1 to SAPCPD1000
                        ' files. If files 1 and 2 exist, the third copy is written to SAP3.txt.
                        While Not x = 1001
                            LookForAnswers = Dir(String.Format("{0}/Database/Answers/SAPCPD{1}.txt",
                                                     My.Application.Info.DirectoryPath, x), vbNormal)

                            If Len(LookForAnswers) = 0 Then FilterFileSAP = String.Format("SAP{0}.txt", 1)
                            If Len(LookForAnswers) > 0 Then y += 1

                            x += 1

                        End While

                        ' Slashes in the drawing date are replaced with hyphens so the date can be
                        ' used as a file name under Answers\SAP.
                        Dim dd As String = FrmPBFS.lblDd.Text.Replace("/",
                                                                            "-")
                        Dim FilterFileSAPB As String = String.Format("SAP{0}.txt", y)

                        FilterFileSAP = dd & ".txt"

                        x = 1

                        ' Writes one line for each SATM entry from 1 to 29 to three append-only
                        ' files: SAP.txt, the date-named file and the numbered SAP file.
                        While Not x = 30

                            ' Entry 26 is reduced by one before it is padded and written, and the
                            ' reduced value stays in SATM.
                            If x = 26 Then SATM(x) = CInt(SATM(x)) - 1

                            ' Pads each entry to three characters, so "7" becomes "007" and "42"
                            ' becomes "042". Longer values are written unchanged.
                            If Len(SATM(x)) = 1 Then SATM(x) = "00" & SATM(x)
                            If Len(SATM(x)) = 2 Then SATM(x) = "0" & SATM(x)

                            Using Writer28b As New StreamWriter(String.Format("{0}/Database/Answers/SAP.txt",
                                               My.Application.Info.DirectoryPath),
                                               True)

                                Writer28b.Write(SATM(x) & " " & FrmPBFS.lblWb1.Text & " " & FrmPBFS.lblWb2.Text & " " &
                                                                 FrmPBFS.lblWb3.Text & " " & FrmPBFS.lblWb4.Text & " " &
                                                                 FrmPBFS.lblWb5.Text & " " & FrmPBFS.lblPb.Text & " " &
                                                                 FrmPBFS.lblDd.Text & " " & FrmPBFS.Label11.Text & vbNewLine)
                                Writer28b.Close()
                            End Using

                            Using Writer28 As New StreamWriter(String.Format("{0}/Database/Answers/SAP/{1}",
                                               My.Application.Info.DirectoryPath,
                                               FilterFileSAP), True)

                                Writer28.Write(SATM(x) & " " & FrmPBFS.lblWb1.Text & " " & FrmPBFS.lblWb2.Text & " " &
                                                                 FrmPBFS.lblWb3.Text & " " & FrmPBFS.lblWb4.Text & " " &
                                                                 FrmPBFS.lblWb5.Text & " " & FrmPBFS.lblPb.Text & " " &
                                                                 FrmPBFS.lblDd.Text & " " & FrmPBFS.Label11.Text & vbNewLine)
                                Writer28.Close()
                            End Using

                            Using Writer28c As New StreamWriter(String.Format("{0}/Database/Answers/{1}",
                                               My.Application.Info.DirectoryPath,
                                               FilterFileSAPB), True)

                                Writer28c.Write(SATM(x) & " " & FrmPBFS.lblWb1.Text & " " & FrmPBFS.lblWb2.Text & " " &
                                                                 FrmPBFS.lblWb3.Text & " " & FrmPBFS.lblWb4.Text & " " &
                                                                 FrmPBFS.lblWb5.Text & " " & FrmPBFS.lblPb.Text & " " &
                                                                 FrmPBFS.lblDd.Text & " " & FrmPBFS.Label11.Text & vbNewLine)
                                Writer28c.Close()
                            End Using

                            x += 1

                        End While

                    End If

                    ' The test-mode total leaves out checks 9, 14, 15 and 28, so 24 checks count
                    ' here. The threshold of 24 below therefore requires every one of them to
                    ' pass.
                    If Save1(1) = True Then Skip_Total_TM += 1
                    If Save1(2) = True Then Skip_Total_TM += 1
                    If Save1(3) = True Then Skip_Total_TM += 1
                    If Save1(4) = True Then Skip_Total_TM += 1
                    If Save1(5) = True Then Skip_Total_TM += 1
                    If Save1(6) = True Then Skip_Total_TM += 1
                    If Save1(7) = True Then Skip_Total_TM += 1
                    If Save1(8) = True Then Skip_Total_TM += 1
                    If Save1(10) = True Then Skip_Total_TM += 1
                    If Save1(11) = True Then Skip_Total_TM += 1
                    If Save1(12) = True Then Skip_Total_TM += 1
                    If Save1(13) = True Then Skip_Total_TM += 1
                    If Save1(16) = True Then Skip_Total_TM += 1
                    If Save1(17) = True Then Skip_Total_TM += 1
                    If Save1(18) = True Then Skip_Total_TM += 1
                    If Save1(19) = True Then Skip_Total_TM += 1
                    If Save1(20) = True Then Skip_Total_TM += 1
                    If Save1(21) = True Then Skip_Total_TM += 1
                    If Save1(22) = True Then Skip_Total_TM += 1
                    If Save1(23) = True Then Skip_Total_TM += 1
                    If Save1(24) = True Then Skip_Total_TM += 1
                    If Save1(25) = True Then Skip_Total_TM += 1
                    If Save1(26) = True Then Skip_Total_TM += 1
                    If Save1(27) = True Then Skip_Total_TM += 1

                    Console.WriteLine("Skip Total TM (Filter 29): " & Skip_Total_TM)

                    ' A candidate survives when its full pass count lies within the sAF29 to
                    ' sAF29b range and all 24 counted checks pass. With a range of 20 to 28, for
                    ' example, a candidate passing 26 checks qualifies only if none of the 24
                    ' counted checks failed.
                    If Skip_Total >= CInt(SetAnswers.sAF29.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF29b.Text) AndAlso
                           Skip_Total_TM >= 24 Then

                        Next_File = True : FrmPBFS.lblMatch.Text = "Match"
                        ' ResultsSave is shared and is not reset by this pass, so it is both the
                        ' survivor count and the next Wk29B slot.
                        ResultsSave += 1 : Wk29B(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}",
                       Wk32(1), Wk32(2), Wk32(3), Wk32(4), Wk32(5), Wk32(6))
                        With FrmPBFS
                            .Ft += 1 : .lblFT.Text = .Ft
                        End With
                    Else
                        Fnm += 1
                        With FrmPBFS
                            .lblMatch.Text = "No Match" : .lblFNM.Text = Fnm
                            ' lblDT counts down once per rejected candidate. The end of the
                            ' constructor reads it to decide whether to chain another pass.
                            .lblDT.Text = Val(CInt(.lblDT.Text) - 1)
                        End With
                    End If

                    ' Clears the per-candidate state so the next candidate starts from zero
                    ' counters and no passes.
                    x = 1

                    While Not x = 29

                        Save1(x) = False : cF(x) = Nothing : x += 1

                    End While

                    Skip_Total = Nothing
                    Skip_Total_TM = Nothing

                    ' The form and the taskbar progress are refreshed every 100 candidates, which
                    ' keeps DoEvents calls infrequent.
                    If i Mod 100 = 0 Then

                        Dim pb As ProgressBar = FrmPBFS.PBarMain
                        pb.Maximum = FileLength
                        pb.Minimum = 0
                        pb.Value = i

                        Taskbar.TaskbarManager.Instance.SetProgressValue(i, pb.Maximum)

                        With FrmPBFS

                            .lblB1.Text = Wk32(1)
                            .lblB2.Text = Wk32(2)
                            .lblB3.Text = Wk32(3)
                            .lblB4.Text = Wk32(4)
                            .lblB5.Text = Wk32(5)
                            .lblB6.Text = Wk32(6)

                        End With

                        FrmPBFS.lblRemaining_Time.Text = String.Format("Remaining Time: {0}",
                                                                       SecsHhmmss(Remain_Time))

                        FrmPBFS.percentage.Text = String.Format("{0}%", CInt((i /
                                                                              FileLength) * 100))
                        FrmPBFS.percent29.Text = String.Format("Running {0}", FrmPBFS.percentage.Text)
                        FrmPBFS.Label5.Text = String.Format("Running Filter... ({0}) Complete",
                                                            FrmPBFS.percentage.Text)
                        My.Application.DoEvents()

                    End If

                End While
            End Using

            ' In normal mode only, survivors are appended to Path plus the output name, and each
            ' slot is cleared once it is written.
            If SaveACF = False AndAlso Test_Mode = False AndAlso ResultsSave <> Nothing Then

                FrmPBFS.lblMatch.Text = "(Please Wait...)"

                Using writer As StreamWriter = New StreamWriter(String.Format("{0}{1}",
                                                                              Path,
                                                                              FilterFileSave), True)

                    For x = 1 To ResultsSave

                        FrmPBFS.percent29.Text = String.Format("Saving {0}%", CInt((x / ResultsSave) * 100))
                        FrmPBFS.Label5.Text = String.Format("Saving Results... {0}%", CInt((x / ResultsSave) * 100))

                        Dim pb As ProgressBar = FrmPBFS.PBarMain
                        pb.Maximum = ResultsSave
                        pb.Minimum = 0
                        pb.Value = x

                        writer.WriteLine(Wk29B(x))

                        Wk29B(x) = Nothing

                        If x Mod 100 = 0 Then My.Application.DoEvents()

                    Next x

                End Using

            End If

            ' With no survivors, filterFile points back to the previous pass's file so that the
            ' next step reads existing data.
            If ResultsSave = Nothing Then filterFile = String.Format("lotto_filter{0}.txt",
                                                                      CInt(FilterNumber - 1))

            FrmPBFS.lblMatch.Text = "(Please Wait...)"

            FrmPBFS.Label5.Text = "Cleaning..."

            FrmPBFS.percent29.Text = "Cleaning..."

            My.Application.DoEvents()


            ' The large arrays are dropped before the forced collection below, so their memory can
            ' be reclaimed before a chained pass allocates new ones.
            Wk29B = Nothing
            Wk29A = Nothing

            DrawP = Nothing
            sC = Nothing
            C1 = Nothing
            C2 = Nothing
            C3 = Nothing
            C4 = Nothing
            C5 = Nothing

            B1 = Nothing
            B2 = Nothing
            B3 = Nothing
            B4 = Nothing
            B5 = Nothing
            cF = Nothing
        End If


        With FrmPBFS

            .ChkFilter29.Enabled = True

            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .WaitC29.Visible = False : .picCheck29.Visible = True

            .percent29.Text = "Finished"
            Taskbar.TaskbarManager.Instance.SetProgressState(Taskbar.TaskbarProgressBarState.NoProgress)

            GC.Collect()
            GC.WaitForPendingFinalizers()

            ' A count other than "0" means at least one candidate was kept. In normal mode the
            ' next pass then starts immediately with FilterNumber raised by one, reading the file
            ' this pass wrote.
            Dim remainingAtEnd As String = .lblDT.Text
            If remainingAtEnd <> "0" AndAlso SaveACF = False AndAlso Test_Mode = False Then

                FilterNumber += 1 : .CmdStartm_Click(Nothing, EventArgs.Empty)

            End If

            ' After a save or test run the user chooses whether to restart now so the changes
            ' load.
            If SaveACF = True OrElse Test_Mode = True Then

                If CustomMessageBox.Show("(Yes) To Update Now." & vbNewLine & vbNewLine &
        "(No) To Update on next load.", "Restart to load changes?",
        MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    My.Application.DoEvents()
                    .tabPBFS.SelectedIndex = Nothing
                    My.Application.DoEvents()
                    FrmPBFS.btnRestart.PerformClick()

                Else

                    My.Application.DoEvents()

                End If

                ' When every candidate was rejected and AutoRun is on, the lower pass bound is
                ' loosened by one and the filter reruns on the original list. Once the bound
                ' reaches zero the run stops.
                If remainingAtEnd = "0" Then

                    If My.Settings.AutoRun = True Then

                        filterFile = SaveFilterFile

                        Dim Af29 As Integer = SetAnswers.sAF29.Text

                        ' The bound is converted implicitly from the text box, so a value of 0
                        ' counts as Nothing and ends the loosening.
                        If Af29 = Nothing Then

                            .EnableControlsFR()
                            filterFile = "Smart_List.txt"
                            Exit Sub

                        Else

                            ' For example, a lower bound of 20 becomes 19, is shown in sAF29, is
                            ' saved to sAf29.txt, and the filter is restarted.
                            Af29 -= 1

                            SetAnswers.sAF29.Text = Af29

                            Dim filename As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath,
                                                 "Database", "Answers", "sAf29.txt")

                            ' The file is deleted before the append writer opens it, so it ends up
                            ' holding only the new bound.
                            If File.Exists(filename) Then File.Delete(filename)

                            Dim filename2 As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath,
                                                 "Database", "Answers", "sAf29.txt")

                            Using writer As StreamWriter = New StreamWriter(filename2, True)
                                writer.Write(Af29)
                            End Using

                            FrmPBFS.ChkFilter29.Checked = True

                            filterFile = SaveFilterFile

                            ' filterFile is restored from SaveFilterFile before the restart so the
                            ' rerun reads the same starting list.
                            FrmPBFS.CmdStartm_Click(Nothing, EventArgs.Empty)

                        End If

                    Else

                        .EnableControlsFR()

                        filterFile = "Smart_List.txt"
                    End If
                End If
            End If
        End With

    End Sub
End Class
End Namespace
