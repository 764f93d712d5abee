' Builds the statistics grids on FrmPBFS from a fixed-width results file named by PBCompareFile
' under Database. Each line of that file holds two-digit fields at characters 1, 4, 7, 10, 13 and
' 16, two characters at 19, twelve at 22 and eleven at 34. GetUpdateStats first calls
' LoadCheckboxStates to set the frmLoginSettings checkboxes, then runs each statistics step whose
' checkbox is checked, rereading the file for each step. Steps hand results to each other through
' shared arrays such as FirstNumberTotal, NumberPrec1 to NumberPrec5 and the hot and cold arrays,
' so later steps read what earlier ones wrote. TabStats_Updated makes a completed run happen only
' once.
Option Explicit On

Imports System.IO

Public Class Stats
    ''' <summary>
    ''' Maps checkbox names to their checked state. LoadCheckboxStates refills it on each call and
    ''' then reads it by key for each checkbox, so every key read there must be present.
    ''' </summary>
    Private states As Dictionary(Of String, Boolean)
    ''' <summary>
    ''' LoadFilter1 and LoadFilter2 are scratch flags. GetUpdateStats copies one checkbox into one
    ''' of them just before the If that runs the matching step, so their values only matter at that
    ''' test.
    ''' </summary>
    Dim LoadFilter1 As Boolean
    Dim LoadFilter2 As Boolean

    ''' <summary>
    ''' Fills states and copies it onto the frmLoginSettings checkboxes before any statistics step
    ''' reads them. When the settings file is absent, the defaults are used and written out.
    ''' Otherwise each line of the file is read, and a later line with the same key overwrites an
    ''' earlier one.
    ''' </summary>
    Private Sub LoadCheckboxStates()
        If Not File.Exists(My.Application.Info.DirectoryPath & "\Database\Login\checkbox_states.txt") Then
            ' Highlight: Set defaults and save to file if the file doesn't exist
            states = GetDefaultCheckboxStates()
            Using writer As New StreamWriter(My.Application.Info.DirectoryPath & "\checkbox_states.txt")
                For Each kvp In states
                    ' Each entry becomes one key:value line, for example chkEnableCount:True,
                    ' which is the form the reading branch splits on its colon.
                    writer.WriteLine($"{kvp.Key}:{kvp.Value}")
                Next
            End Using
        Else
            ' Highlight: Load the settings from the file
            states = New Dictionary(Of String, Boolean)()
            Using reader As New StreamReader(My.Application.Info.DirectoryPath & "\Database\Login\checkbox_states.txt")
                ' An empty file leaves states empty, so the first lookup below throws
                ' KeyNotFoundException.
                While Not reader.EndOfStream
                    ' A line without a colon makes parts(1) throw IndexOutOfRangeException.
                    ' Only True or False values are kept: the file also holds cmbLoadingImage.
                    Dim parts As String() = reader.ReadLine().Split(":"c)
                    Dim value As Boolean
                    ' Boolean.TryParse ignores letter case and surrounding spaces, so " true " is
                    ' kept. A value such as 1 is skipped, and that key stays unset.
                    If Boolean.TryParse(parts(1), value) Then states(parts(0)) = value
                End While
            End Using
        End If

        ' Highlight: Update the checkbox states
        frmLoginSettings.chkEnableCount.Checked = states("chkEnableCount")
        ' Each of the keys read in this block must be in states. A file that lacks one makes the
        ' indexer throw KeyNotFoundException and stops the load part-way through the checkboxes.
        frmLoginSettings.chkEnableBetweenLast.Checked = states("chkEnableBetweenLast")
        frmLoginSettings.chkEnableBetweenAverage.Checked = states("chkEnableBetweenAverage")
        frmLoginSettings.chkEnableProbability.Checked = states("chkEnableProbability")
        frmLoginSettings.chkEnableProbabilityPval.Checked = states("chkEnableProbabilityPval")
        frmLoginSettings.chkEnableHotCold.Checked = states("chkEnableHotCold")
        frmLoginSettings.chkEnablePairs.Checked = states("chkEnablePairs")
        frmLoginSettings.chkEnableFrequency.Checked = states("chkEnableFrequency")
        frmLoginSettings.chkEnableProbabilityPval.Checked = states("chkEnableProbabilityPval")
        frmLoginSettings.chkEnableHistory.Checked = states("chkEnableHistory")
    End Sub

    ''' <summary>
    ''' Used only when the settings file is missing. chkShowSplashScreen is listed here, but
    ''' LoadCheckboxStates does not apply it to any checkbox.
    ''' </summary>
    Private Function GetDefaultCheckboxStates() As Dictionary(Of String, Boolean)
        ' Highlight: Define and return the default states
        Return New Dictionary(Of String, Boolean) From {
            {"chkShowSplashScreen", True},
            {"chkEnableCount", True},
            {"chkEnableBetweenLast", True},
            {"chkEnableBetweenAverage", True},
            {"chkEnableProbability", True},
            {"chkEnableProbabilityPval", False},
            {"chkEnableHotCold", True},
            {"chkEnablePairs", True},
            {"chkEnableFrequency", False},
            {"chkEnableHistory", True}
        }
    End Function

    ''' <summary>
    ''' Entry point for the statistics tab, and the order of its steps matters. Step 3 fills the
    ''' per-position counts and NumberPrec arrays that steps 9 and 10 and the final grid loop read.
    ''' Step 4 fills Array1B to Array5B, which step 10 adds to those counts. A step whose checkbox
    ''' is off leaves the shared arrays as they were.
    ''' </summary>
    Public Sub GetUpdateStats()
        ' TabStats_Updated is set only at the very end. A run that throws part-way leaves it
        ' False, so the next call starts again from the top.
        If Not TabStats_Updated Then
            ' Both start paths follow the saved stats options.
            LoadCheckboxStates()

            ' PBLineA is indexed by line number from 1, so it has room for 10000 lines, and a
            ' longer results file throws IndexOutOfRangeException in step 3. The 100001-slot
            ' arrays cap steps 4, 10 and 11 at 100001 lines in the same way.
            Dim PBLineA As String() = New String(10000) {}
            ' Only slots 1 to 6 of PBNumberA are used, and they are overwritten for every line
            ' read. The other small parse arrays below likewise use one fixed slot each.
            Dim PBNumberA As String() = New String(7) {}
            Dim NumberTotalCountA As String() = New String(100001) {}
            Dim FirstNumberTotalS As String() = New String(100001) {}
            Dim SecondNumberTotalS As String() = New String(100001) {}
            Dim ThirdNumberTotalS As String() = New String(100001) {}
            Dim ForthNumberTotalS As String() = New String(100001) {}
            Dim FifthNumberTotalS As String() = New String(100001) {}
            Dim PairLinesA As String() = New String(100001) {}

            Dim FirstNumberTotalA As String() = New String(7) {}
            Dim SecondNumberTotalA As String() = New String(7) {}
            Dim ThirdNumberTotalA As String() = New String(7) {}
            Dim ForthNumberTotalA As String() = New String(7) {}
            Dim FifthNumberTotalA As String() = New String(7) {}
            Dim SixthNumberTotalA As String() = New String(7) {}
            Dim XA As String() = New String(7) {}
            Dim YA As String() = New String(7) {}
            Dim MA As String() = New String(7) {}
            Dim HA As String() = New String(7) {}
            Dim JA As String() = New String(7) {}

            Dim Array1A As String() = New String(100) {}
            Dim Array2A As String() = New String(100) {}
            Dim Array3A As String() = New String(100) {}
            Dim Array4A As String() = New String(100) {}
            Dim Array1B As String() = New String(100) {}
            Dim Array2B As String() = New String(100) {}
            Dim Array3B As String() = New String(100) {}
            Dim Array4B As String() = New String(100) {}
            Dim Array5B As String() = New String(100) {}
            ' Values stored into these Integer arrays are rounded to whole numbers. As a result,
            ' HotColdN holds whole numbers, and its neutral band in step 10 is just 3 and 4.
            Dim FirstNumbersAverage1B(70) As Integer
            Dim FirstNumbersAverage2B(70) As Integer
            Dim FirstNumbersAverage3B(70) As Integer
            Dim FirstNumbersAverage4B(70) As Integer
            Dim FirstNumbersAverage5B(70) As Integer
            Dim FirstNumbersAverage1A(70) As Integer
            Dim FirstNumbersAverage2A(70) As Integer
            Dim FirstNumbersAverage3A(70) As Integer
            Dim FirstNumbersAverage4A(70) As Integer
            Dim FirstNumbersAverage5A(70) As Integer
            Dim HotColdN1(70) As Integer
            Dim HotColdN2(70) As Integer
            Dim HotColdN3(70) As Integer
            Dim HotColdN4(70) As Integer
            Dim HotColdN5(70) As Integer
            ' Step 3 counts the sixth field into this array, but only when that field is 1 to 25.
            Dim NumberPairTotalA(40) As Integer

            ' Reused for every line in step 11. ParseCurrentStatsPairs overwrites slots 1 to 5
            ' each time.
            Dim currentStatsPairs(7) As String

            FrmPBFS.Label5.Text = "Updating Stats (Please Wait)..."
            Splash_Intro.lblInfo.Text = "Updating Stats (Please Wait)..."
            ' CountTotalStats is read right after DbCountStats runs on the same file name. The
            ' loops below read exactly that many lines rather than stopping at end of file, so a
            ' count larger than the file makes LineInput throw at the end.
            DbCountStats(PBCompareFile)
            FileLengthStats = CountTotalStats
            ' History_Results.txt under Database is removed on every full run. The forward slashes
            ' in the path are accepted by Windows file APIs.
            FileDel = $"{My.Application.Info.DirectoryPath}/Database/History_Results.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If

            FrmPBFS.Label5.Text = "Please Wait... Calculating Stats (1 of 14)"
            Splash_Intro.lblInfo.Text = "Calculating Stats (1 of 14)"
            ' DoEvents lets the form and the splash screen repaint the new label text before the
            ' long blocking work that follows. The same pattern comes before each later step.
            Application.DoEvents()

            ' Column headers are set for every grid whether or not its step runs. The rows added
            ' later follow this order: Number first, then the five positions WB1 to WB5.
            Dim dgvCounts As DataGridView = FrmPBFS.DgvCounts
            dgvCounts.ColumnCount = 8
            dgvCounts.Columns(0).Name = "Number:"
            dgvCounts.Columns(1).Name = "WB1:"
            dgvCounts.Columns(2).Name = "WB2:"
            dgvCounts.Columns(3).Name = "WB3:"
            dgvCounts.Columns(4).Name = "WB4:"
            dgvCounts.Columns(5).Name = "WB5:"
            dgvCounts.Columns(6).Name = "Total:"

            Dim dgvAverages As DataGridView = FrmPBFS.DgvAverages
            dgvAverages.ColumnCount = 6
            dgvAverages.Columns(0).Name = "Number:"
            dgvAverages.Columns(1).Name = "WB1:"
            dgvAverages.Columns(2).Name = "WB2:"
            dgvAverages.Columns(3).Name = "WB3:"
            dgvAverages.Columns(4).Name = "WB4:"
            dgvAverages.Columns(5).Name = "WB5:"

            Dim dgvValue As DataGridView = FrmPBFS.DgvValue
            dgvValue.ColumnCount = 7
            dgvValue.Columns(0).Name = "Number:"
            dgvValue.Columns(1).Name = "WB1:"
            dgvValue.Columns(2).Name = "WB2:"
            dgvValue.Columns(3).Name = "WB3:"
            dgvValue.Columns(4).Name = "WB4:"
            dgvValue.Columns(5).Name = "WB5:"
            dgvValue.Columns(6).Name = "Total:"

            Dim dgbProbability As DataGridView = FrmPBFS.DgbProbability
            dgbProbability.ColumnCount = 6
            dgbProbability.Columns(0).Name = "Number:"
            dgbProbability.Columns(1).Name = "WB1:"
            dgbProbability.Columns(2).Name = "WB2:"
            dgbProbability.Columns(3).Name = "WB3:"
            dgbProbability.Columns(4).Name = "WB4:"
            dgbProbability.Columns(5).Name = "WB5:"

            Dim dgvHotCold As DataGridView = FrmPBFS.DgvHotCold
            dgvHotCold.ColumnCount = 14
            dgvHotCold.Columns(0).Name = "Number:"
            dgvHotCold.Columns(1).Name = "Actual:"
            dgvHotCold.Columns(2).Name = "Expected:"
            dgvHotCold.Columns(3).Name = "H1:"
            dgvHotCold.Columns(4).Name = "H2:"
            dgvHotCold.Columns(5).Name = "H3:"
            dgvHotCold.Columns(6).Name = "H4:"
            dgvHotCold.Columns(7).Name = "H5:"
            dgvHotCold.Columns(8).Name = "C1:"
            dgvHotCold.Columns(9).Name = "C2:"
            dgvHotCold.Columns(10).Name = "C3:"
            dgvHotCold.Columns(11).Name = "C4:"
            dgvHotCold.Columns(12).Name = "C5:"
            dgvHotCold.Columns(13).Name = "Neutral:"

            Dim dgvHotColdWB1 As DataGridView = FrmPBFS.DgvHotColdWB1
            dgvHotColdWB1.ColumnCount = 6
            dgvHotColdWB1.Columns(0).Name = "Number:"
            dgvHotColdWB1.Columns(1).Name = "Actual:"
            dgvHotColdWB1.Columns(2).Name = "Expected:"
            dgvHotColdWB1.Columns(3).Name = "Hot:"
            dgvHotColdWB1.Columns(4).Name = "Cold:"
            dgvHotColdWB1.Columns(5).Name = "Neutral:"

            Dim dgvHotColdWB2 As DataGridView = FrmPBFS.DgvHotColdWB2
            dgvHotColdWB2.ColumnCount = 6
            dgvHotColdWB2.Columns(0).Name = "Number:"
            dgvHotColdWB2.Columns(1).Name = "Actual:"
            dgvHotColdWB2.Columns(2).Name = "Expected:"
            dgvHotColdWB2.Columns(3).Name = "Hot:"
            dgvHotColdWB2.Columns(4).Name = "Cold:"
            dgvHotColdWB2.Columns(5).Name = "Neutral:"

            Dim dgvHotColdWB3 As DataGridView = FrmPBFS.DgvHotColdWB3
            dgvHotColdWB3.ColumnCount = 6
            dgvHotColdWB3.Columns(0).Name = "Number:"
            dgvHotColdWB3.Columns(1).Name = "Actual:"
            dgvHotColdWB3.Columns(2).Name = "Expected:"
            dgvHotColdWB3.Columns(3).Name = "Hot:"
            dgvHotColdWB3.Columns(4).Name = "Cold:"
            dgvHotColdWB3.Columns(5).Name = "Neutral:"

            Dim dgvHotColdWB4 As DataGridView = FrmPBFS.DgvHotColdWB4
            dgvHotColdWB4.ColumnCount = 6
            dgvHotColdWB4.Columns(0).Name = "Number:"
            dgvHotColdWB4.Columns(1).Name = "Actual:"
            dgvHotColdWB4.Columns(2).Name = "Expected:"
            dgvHotColdWB4.Columns(3).Name = "Hot:"
            dgvHotColdWB4.Columns(4).Name = "Cold:"
            dgvHotColdWB4.Columns(5).Name = "Neutral:"

            Dim dgvHotColdWB5 As DataGridView = FrmPBFS.DgvHotColdWB5
            dgvHotColdWB5.ColumnCount = 6
            dgvHotColdWB5.Columns(0).Name = "Number:"
            dgvHotColdWB5.Columns(1).Name = "Actual:"
            dgvHotColdWB5.Columns(2).Name = "Expected:"
            dgvHotColdWB5.Columns(3).Name = "Hot:"
            dgvHotColdWB5.Columns(4).Name = "Cold:"
            dgvHotColdWB5.Columns(5).Name = "Neutral:"

            Dim dgvPairs As DataGridView = FrmPBFS.DgvPairs
            ' Row n of this grid shows the nth distinct pair found in field positions 1-2, 2-3,
            ' 3-4 and 4-5, one list per column.
            dgvPairs.ColumnCount = 4
            dgvPairs.Columns(0).Name = "Pair 1:"
            dgvPairs.Columns(1).Name = "Pair 2:"
            dgvPairs.Columns(2).Name = "Pair 3:"
            dgvPairs.Columns(3).Name = "Pair 4:"

            Dim dgvHistory As DataGridView = FrmPBFS.DgvHistory
            ' The column order matches the row built in LoadNumberHistory: draw date, six number
            ' fields, characters 19-20, then the jackpot text.
            dgvHistory.ColumnCount = 9
            dgvHistory.Columns(0).Name = "Draw Date:"
            dgvHistory.Columns(1).Name = "WB1:"
            dgvHistory.Columns(2).Name = "WB2:"
            dgvHistory.Columns(3).Name = "WB3:"
            dgvHistory.Columns(4).Name = "WB4:"
            dgvHistory.Columns(5).Name = "WB5:"
            dgvHistory.Columns(6).Name = "PB:"
            dgvHistory.Columns(7).Name = "X:"
            dgvHistory.Columns(8).Name = "Jackpot:"

            ' One legacy file number is taken here and reused by steps 3 and 4, which close it
            ' before every reopen. Step 10 takes a fresh one.
            FileNumber = FreeFile()

            FrmPBFS.Label5.Text = "Please Wait... Calculating Stats (3 of 14)"
            Splash_Intro.lblInfo.Text = "Calculating Stats (3 of 14)"
            Application.DoEvents()
            LoadFilter1 = frmLoginSettings.chkEnableCount.Checked
            If LoadFilter1 = True Then
                ' Step 3 (per-position counts) reads the file once. Each line's six two-digit
                ' fields are cut at fixed character positions; for example, a line starting 05 12
                ' 23 41 60 08 gives 05, 12, 23, 41, 60 and 08.
                FileOpen(FileNumber, $"{My.Application.Info.DirectoryPath}/Database/{PBCompareFile}", OpenMode.Input)
                Dim limit As Integer = FileLengthStats
                For i = 1 To limit
                    PBLineA(i) = LineInput(FileNumber)
                    PBNumberA(6) = Mid(PBLineA(i), 16, 2)
                    PBNumberA(5) = Mid(PBLineA(i), 13, 2)
                    PBNumberA(4) = Mid(PBLineA(i), 10, 2)
                    PBNumberA(3) = Mid(PBLineA(i), 7, 2)
                    PBNumberA(2) = Mid(PBLineA(i), 4, 2)
                    PBNumberA(1) = Mid(PBLineA(i), 1, 2)

                    ' Each of the five fields adds one to the shared total for its number. Val
                    ' turns a field such as 05 into 5. A field outside 1 to 69, or an empty one
                    ' from a short line, matches no y and is not counted.
                    For y = 1 To 69
                        If Val(PBNumberA(1)) = y Then
                            FirstNumberTotal(y) += 1
                        End If
                        If Val(PBNumberA(2)) = y Then
                            SecondNumberTotal(y) += 1
                        End If
                        If Val(PBNumberA(3)) = y Then
                            ThirdNumberTotal(y) += 1
                        End If
                        If Val(PBNumberA(4)) = y Then
                            ForthNumberTotal(y) += 1
                        End If
                        If Val(PBNumberA(5)) = y Then
                            FifthNumberTotal(y) += 1
                        End If
                    Next

                    For x = 1 To 25
                        If Val(PBNumberA(6)) = x Then
                            NumberPairTotalA(x) += 1
                        End If
                    Next

                    ' NumberPrecN(x) is FindMax divided by FindMin of the line count and the
                    ' number's running count in position N, or 0 when FindMin gives 0. This runs
                    ' inside the line loop, so it is recomputed for all 69 numbers on every line,
                    ' and only the values after the last line remain.
                    For x = 1 To 69
                        If FindMin(Val(FileLengthStats), Val(FirstNumberTotal(x))) = 0 Then
                            NumberPrec1(x) = 0
                        Else
                            NumberPrec1(x) = FindMax(Val(FileLengthStats), Val(FirstNumberTotal(x))) / FindMin(Val(FileLengthStats), Val(FirstNumberTotal(x)))
                        End If

                        If FindMin(FileLengthStats, SecondNumberTotal(x)) = 0 Then
                            NumberPrec2(x) = 0
                        Else
                            NumberPrec2(x) = FindMax(FileLengthStats, SecondNumberTotal(x)) / FindMin(FileLengthStats, SecondNumberTotal(x))
                        End If

                        ' Array1A to Array4A snapshot NumberPrec2 to NumberPrec5 for the numbers
                        ' in positions 2 to 5 of the current line. Each therefore holds the value
                        ' as of the last line where that number appeared in that position.
                        ' Position 1 gets no snapshot.
                        If x = Val(PBNumberA(2)) Then
                            Array1A(x) = NumberPrec2(x)
                        End If
                        If FindMin(Val(FileLengthStats), Val(ThirdNumberTotal(x))) = 0 Then
                            NumberPrec3(x) = 0
                        Else
                            NumberPrec3(x) = FindMax(Val(FileLengthStats), Val(ThirdNumberTotal(x))) / FindMin(Val(FileLengthStats), Val(ThirdNumberTotal(x)))
                        End If

                        If x = Val(PBNumberA(3)) Then
                            Array2A(x) = NumberPrec3(x)
                        End If

                        If FindMin(Val(FileLengthStats), Val(ForthNumberTotal(x))) = 0 Then
                            NumberPrec4(x) = 0
                        Else
                            NumberPrec4(x) = FindMax(Val(FileLengthStats), Val(ForthNumberTotal(x))) / FindMin(Val(FileLengthStats), Val(ForthNumberTotal(x)))
                        End If
                        If x = Val(PBNumberA(4)) Then
                            Array3A(x) = NumberPrec4(x)
                        End If

                        If FindMin(Val(FileLengthStats), Val(FifthNumberTotal(x))) = 0 Then
                            NumberPrec5(x) = 0
                        Else
                            NumberPrec5(x) = FindMax(Val(FileLengthStats), Val(FifthNumberTotal(x))) / FindMin(Val(FileLengthStats), Val(FifthNumberTotal(x)))
                        End If
                        If x = Val(PBNumberA(5)) Then
                            Array4A(x) = NumberPrec5(x)
                        End If

                        ' Ratios at or below zero are clamped to 0, so the value grid and steps 9
                        ' and 10 never read a negative NumberPrec.
                        If NumberPrec1(x) <= 0 Then
                            NumberPrec1(x) = 0
                        End If
                        If NumberPrec2(x) <= 0 Then
                            NumberPrec2(x) = 0
                        End If
                        If NumberPrec3(x) <= 0 Then
                            NumberPrec3(x) = 0
                        End If
                        If NumberPrec4(x) <= 0 Then
                            NumberPrec4(x) = 0
                        End If
                        If NumberPrec5(x) <= 0 Then
                            NumberPrec5(x) = 0
                        End If
                    Next
                Next
                FileClose(FileNumber)
            End If

            ' Step 4 (first appearances) uses AveragesDIV as the number being searched for and x
            ' as the slot it is stored in. Both start equal and rise together, so Array1B(n) ends
            ' up holding the line number of the first line whose first field is n.
            Dim AveragesDIV As Integer = 1

            x = 1
            FrmPBFS.Label5.Text = "Please Wait... Calculating Stats (4 of 14)"
            Splash_Intro.lblInfo.Text = "Calculating Stats (4 of 14)"
            Application.DoEvents()
            LoadFilter2 = frmLoginSettings.chkEnableBetweenAverage.Checked
            If LoadFilter2 = True Then
B1:
                Dim countLine As Integer = 0
                FileOpen(FileNumber, $"{My.Application.Info.DirectoryPath}/Database/{PBCompareFile}", OpenMode.Input)
                Dim test As Integer = CountTotalStats

                For i = 1 To test
                    NumberTotalCountA(i) = LineInput(FileNumber)
                    XA(1) = Mid(NumberTotalCountA(i), 1, 2)
                    If Val(XA(1)) = AveragesDIV Then
                        Array1B(x) = i
                        AveragesDIV += 1
                        x += 1
                        FileClose(FileNumber)
                        GoTo B1
                    End If
                    countLine += 1
                    ' A full pass with no match means the number never appears in this field. Its
                    ' slot stays unset and the search moves on. The jumps stop after a matchless
                    ' full pass once AveragesDIV has passed 69, so a complete scan reads the file
                    ' about 70 times.
                    If countLine = CountTotalStats Then
                        If AveragesDIV <= 69 Then
                            AveragesDIV += 1
                            x += 1
                            FileClose(FileNumber)
                            GoTo B1
                        End If
                    End If
                Next
                ' Closes the handle left open by the last full pass, which leaves the For loop
                ' without closing it.
                FileClose(FileNumber)

                ' The search starts at 2, the lowest number the second field can hold, and x with
                ' it, so Array2B(n) holds the first line whose second field is n. Array3B, Array4B
                ' and Array5B start at 3, 4 and 5 the same way.
                AveragesDIV = 2
                x = 2
                FrmPBFS.Label5.Text = "Please Wait... Calculating Stats (5 of 14)"
                Splash_Intro.lblInfo.Text = "Calculating Stats (5 of 14)"
                Application.DoEvents()
B2:
                Dim countLine2 As Integer = 0
                FileOpen(FileNumber, $"{My.Application.Info.DirectoryPath}/Database/{PBCompareFile}", OpenMode.Input)
                Dim test2 As Integer = CountTotalStats

                For i = 1 To test2
                    FirstNumberTotalS(i) = LineInput(FileNumber)
                    ' Same search as B1, on the second field (characters 4-5), storing into
                    ' Array2B.
                    YA(1) = Mid(FirstNumberTotalS(i), 4, 2)
                    If Val(YA(1)) = AveragesDIV Then
                        Array2B(x) = i
                        AveragesDIV += 1
                        x += 1
                        FileClose(FileNumber)
                        GoTo B2
                    End If
                    countLine2 += 1
                    If countLine2 = CountTotalStats Then
                        If AveragesDIV <= 69 Then
                            AveragesDIV += 1
                            x += 1
                            FileClose(FileNumber)
                            GoTo B2
                        End If
                    End If
                Next
                FileClose(FileNumber)

                AveragesDIV = 3
                x = 3
                FrmPBFS.Label5.Text = "Please Wait... Calculating Stats (6 of 14)"
                Splash_Intro.lblInfo.Text = "Calculating Stats (6 of 14)"
                Application.DoEvents()
B3:
                Dim countLine3 As Integer = 0
                FileOpen(FileNumber, $"{My.Application.Info.DirectoryPath}/Database/{PBCompareFile}", OpenMode.Input)
                Dim test3 As Integer = CountTotalStats

                For i = 1 To test3
                    SecondNumberTotalS(i) = LineInput(FileNumber)
                    ' Third field (characters 7-8), searched from 3 and stored into Array3B.
                    MA(1) = Mid(SecondNumberTotalS(i), 7, 2)
                    If Val(MA(1)) = AveragesDIV Then
                        Array3B(x) = i
                        AveragesDIV += 1
                        x += 1
                        FileClose(FileNumber)
                        GoTo B3
                    End If
                    countLine3 += 1
                    If countLine3 = CountTotalStats Then
                        If AveragesDIV <= 69 Then
                            AveragesDIV += 1
                            x += 1
                            FileClose(FileNumber)
                            GoTo B3
                        End If
                    End If
                Next
                FileClose(FileNumber)

                AveragesDIV = 4
                x = 4
                FrmPBFS.Label5.Text = "Please Wait... Calculating Stats (7 of 14)"
                Splash_Intro.lblInfo.Text = "Calculating Stats (7 of 14)"
                Application.DoEvents()
B4:
                Dim countLine4 As Integer = 0
                FileOpen(FileNumber, $"{My.Application.Info.DirectoryPath}/Database/{PBCompareFile}", OpenMode.Input)
                Dim test4 As Integer = CountTotalStats

                For i = 1 To test4
                    ThirdNumberTotalS(i) = LineInput(FileNumber)
                    ' Fourth field (characters 10-11), searched from 4 and stored into Array4B.
                    HA(1) = Mid(ThirdNumberTotalS(i), 10, 2)
                    If Val(HA(1)) = AveragesDIV Then
                        Array4B(x) = i
                        AveragesDIV += 1
                        x += 1
                        FileClose(FileNumber)
                        GoTo B4
                    End If
                    countLine4 += 1
                    If countLine4 = CountTotalStats Then
                        If AveragesDIV <= 69 Then
                            AveragesDIV += 1
                            x += 1
                            FileClose(FileNumber)
                            GoTo B4
                        End If
                    End If
                Next
                FileClose(FileNumber)

                AveragesDIV = 5
                x = 5
                FrmPBFS.Label5.Text = "Please Wait... Calculating Stats (8 of 14)"
                Splash_Intro.lblInfo.Text = "Calculating Stats (8 of 14)"
                Application.DoEvents()
B5:
                Dim countLine5 As Integer = 0
                FileOpen(FileNumber, $"{My.Application.Info.DirectoryPath}/Database/{PBCompareFile}", OpenMode.Input)
                Dim test5 As Integer = CountTotalStats

                For i = 1 To test5
                    ForthNumberTotalS(i) = LineInput(FileNumber)
                    ' Fifth field (characters 13-14), searched from 5 and stored into Array5B.
                    ' Only this scan also pumps UI messages on every match.
                    JA(1) = Mid(ForthNumberTotalS(i), 13, 2)
                    If Val(JA(1)) = AveragesDIV Then
                        Array5B(x) = i
                        AveragesDIV += 1
                        x += 1
                        FileClose(FileNumber)
                        Application.DoEvents()
                        GoTo B5
                    End If
                    countLine5 += 1
                    If countLine5 = CountTotalStats Then
                        If AveragesDIV <= 69 Then
                            AveragesDIV += 1
                            x += 1
                            FileClose(FileNumber)
                            GoTo B5
                        End If
                    End If
                Next
                FileClose(FileNumber)
            End If

            FrmPBFS.Label5.Text = "Please Wait... Calculating Stats (9 of 14)"
            Splash_Intro.lblInfo.Text = "Calculating Stats (9 of 14)"
            Application.DoEvents()
            LoadFilter1 = frmLoginSettings.chkEnableProbability.Checked
            If LoadFilter1 = True Then
                ' A block-local x is declared here, so this loop counts its own 1 to 69 without
                ' changing the x that steps 3, 4 and 10 share.
                Dim x As Integer = 1
                Do
                    ' Step 9 (probability) passes, for each position, the number's count and its
                    ' NumberPrec value to CalculateProbAverage. The result is clamped at 0 and
                    ' rounded with Math.Round, which rounds halves to even, so 2.5 becomes 2 and
                    ' 3.5 becomes 4.
                    Dim firstNumbersCounts As Double() = {Val(FirstNumberTotal(x)), Val(SecondNumberTotal(x)), Val(ThirdNumberTotal(x)), Val(ForthNumberTotal(x)), Val(FifthNumberTotal(x))}
                    Dim numberPrecisions As Double() = {Val(NumberPrec1(x)), Val(NumberPrec2(x)), Val(NumberPrec3(x)), Val(NumberPrec4(x)), Val(NumberPrec5(x))}
                    Dim probabilityAverages As Double() = New Double(4) {}
                    For i As Integer = 0 To 4
                        probabilityAverages(i) = CalculateProbAverage(firstNumbersCounts(i), numberPrecisions(i))
                        If probabilityAverages(i) <= 0 Then
                            probabilityAverages(i) = 0
                        End If
                        probabilityAverages(i) = Math.Round(probabilityAverages(i))
                    Next
                    ' ProbAverage1X to ProbAverage5X are read only by the final grid loop, which
                    ' appends a percent sign.
                    ProbAverage1X(x) = probabilityAverages(0)
                    ProbAverage2X(x) = probabilityAverages(1)
                    ProbAverage3X(x) = probabilityAverages(2)
                    ProbAverage4X(x) = probabilityAverages(3)
                    ProbAverage5X(x) = probabilityAverages(4)

                    x += 1
                Loop While x <= 69
            End If

            FrmPBFS.Label5.Text = "Please Wait... Calculating Stats (10 of 14)"
            Splash_Intro.lblInfo.Text = "Calculating Stats (10 of 14)"
            Application.DoEvents()
            LoadFilter1 = frmLoginSettings.chkEnableHotCold.Checked
            If LoadFilter1 = True Then
                ' Step 10 (hot and cold) reads the file once more, to see which number sits in
                ' each of the five positions on each line.
                FileNumber = FreeFile()
                FileOpen(FileNumber, $"{My.Application.Info.DirectoryPath}/Database/{PBCompareFile}", OpenMode.Input)

                Dim limit As Integer = FileLengthStats
                For i = 1 To limit
                    FifthNumberTotalS(i) = LineInput(FileNumber)
                    SixthNumberTotalA(6) = Mid(FifthNumberTotalS(i), 16, 2)
                    FifthNumberTotalA(5) = Mid(FifthNumberTotalS(i), 13, 2)
                    ForthNumberTotalA(4) = Mid(FifthNumberTotalS(i), 10, 2)
                    ThirdNumberTotalA(3) = Mid(FifthNumberTotalS(i), 7, 2)
                    SecondNumberTotalA(2) = Mid(FifthNumberTotalS(i), 4, 2)
                    FirstNumberTotalA(1) = Mid(FifthNumberTotalS(i), 1, 2)

                    ' The averages built here for all 69 numbers do not depend on the current
                    ' line. Each line only chooses which numbers get their actual and expected
                    ' values written, so a number that never appears in a position keeps whatever
                    ' its hot and cold slots already held.
                    For x = 1 To 69
                        ' The B value adds the number's count to its first-appearance line from
                        ' step 4. The A value adds the count to its NumberPrec ratio. Both are
                        ' stored in Integer arrays and so are rounded.
                        FirstNumbersAverage1B(x) = Math.Abs(Val(FirstNumberTotal(x)) + Val(Array1B(x)))
                        FirstNumbersAverage1A(x) = Math.Abs(Val(FirstNumberTotal(x)) + Val(NumberPrec1(x)))
                        FirstNumbersAverage2B(x) = Math.Abs(Val(SecondNumberTotal(x)) + Val(Array2B(x)))
                        FirstNumbersAverage2A(x) = Math.Abs(Val(SecondNumberTotal(x)) + Val(NumberPrec2(x)))
                        FirstNumbersAverage3B(x) = Math.Abs(Val(ThirdNumberTotal(x)) + Val(Array3B(x)))
                        FirstNumbersAverage3A(x) = Math.Abs(Val(ThirdNumberTotal(x)) + Val(NumberPrec3(x)))
                        FirstNumbersAverage4B(x) = Math.Abs(Val(ForthNumberTotal(x)) + Val(Array4B(x)))
                        FirstNumbersAverage4A(x) = Math.Abs(Val(ForthNumberTotal(x)) + Val(NumberPrec4(x)))
                        FirstNumbersAverage5B(x) = Math.Abs(Val(FifthNumberTotal(x)) + Val(Array5B(x)))
                        FirstNumbersAverage5A(x) = Math.Abs(Val(FifthNumberTotal(x)) + Val(NumberPrec5(x)))

                        If x = Val(FirstNumberTotalA(1)) Then
                            hotColdAveragesActual1(x) = Math.Abs(Val(FileLengthStats) / Val(FirstNumbersAverage1B(x)))
                            hotColdAveragesExpected1(x) = Math.Abs(Val(FileLengthStats) / Val(FirstNumbersAverage1A(x)))
                        End If

                        If x = Val(SecondNumberTotalA(2)) Then
                            hotColdAveragesActual2(x) = Math.Abs(Val(FileLengthStats) / Val(FirstNumbersAverage2B(x)))
                            hotColdAveragesExpected2(x) = Math.Abs(Val(FileLengthStats) / Val(FirstNumbersAverage2A(x)))
                        End If

                        If x = Val(ThirdNumberTotalA(3)) Then
                            hotColdAveragesActual3(x) = Math.Abs(Val(FileLengthStats) / Val(FirstNumbersAverage3B(x)))
                            hotColdAveragesExpected3(x) = Math.Abs(Val(FileLengthStats) / Val(FirstNumbersAverage3A(x)))
                        End If
                        If x = Val(ForthNumberTotalA(4)) Then
                            hotColdAveragesActual4(x) = Math.Abs(Val(FileLengthStats) / Val(FirstNumbersAverage4B(x)))
                            hotColdAveragesExpected4(x) = Math.Abs(Val(FileLengthStats) / Val(FirstNumbersAverage4A(x)))
                        End If
                        If x = Val(FifthNumberTotalA(5)) Then
                            hotColdAveragesActual5(x) = Math.Abs(Val(FileLengthStats) / Val(FirstNumbersAverage5B(x)))
                            hotColdAveragesExpected5(x) = Math.Abs(Val(FileLengthStats) / Val(FirstNumbersAverage5A(x)))
                        End If
                        If x = Val(FirstNumberTotalA(1)) Then
                            hotColdAveragesActual1(x) = Math.Round(Val(hotColdAveragesActual1(x)), 5)
                            hotColdAveragesExpected1(x) = Math.Round(Val(hotColdAveragesExpected1(x)), 5)
                        End If
                        If x = Val(SecondNumberTotalA(2)) Then
                            hotColdAveragesActual2(x) = Math.Round(Val(hotColdAveragesActual2(x)), 5)
                            hotColdAveragesExpected2(x) = Math.Round(Val(hotColdAveragesExpected2(x)), 5)
                        End If
                        If x = Val(ThirdNumberTotalA(3)) Then
                            hotColdAveragesActual3(x) = Math.Round(Val(hotColdAveragesActual3(x)), 5)
                            hotColdAveragesExpected3(x) = Math.Round(Val(hotColdAveragesExpected3(x)), 5)
                        End If
                        If x = Val(ForthNumberTotalA(4)) Then
                            hotColdAveragesActual4(x) = Math.Round(Val(hotColdAveragesActual4(x)), 5)
                            hotColdAveragesExpected4(x) = Math.Round(Val(hotColdAveragesExpected4(x)), 5)
                        End If
                        If x = Val(FifthNumberTotalA(5)) Then
                            hotColdAveragesActual5(x) = Math.Round(Val(hotColdAveragesActual5(x)), 5)
                            hotColdAveragesExpected5(x) = Math.Round(Val(hotColdAveragesExpected5(x)), 5)
                        End If

                        If x = Val(FirstNumberTotalA(1)) Then
                            ' HotColdN is actual minus expected, stored in an Integer array and so
                            ' rounded. The example above gives 7.87123, which is stored as 8.
                            HotColdN1(x) = Math.Abs(Val(hotColdAveragesActual1(x))) - Math.Abs(Val(hotColdAveragesExpected1(x)))
                        End If
                        If x = Val(SecondNumberTotalA(2)) Then
                            HotColdN2(x) = Math.Abs(Val(hotColdAveragesActual2(x))) - Math.Abs(Val(hotColdAveragesExpected2(x)))
                        End If
                        If x = Val(ThirdNumberTotalA(3)) Then
                            HotColdN3(x) = Math.Abs(Val(hotColdAveragesActual3(x))) - Math.Abs(Val(hotColdAveragesExpected3(x)))
                        End If
                        If x = Val(ForthNumberTotalA(4)) Then
                            HotColdN4(x) = Math.Abs(Val(hotColdAveragesActual4(x))) - Math.Abs(Val(hotColdAveragesExpected4(x)))
                        End If
                        If x = Val(FifthNumberTotalA(5)) Then
                            HotColdN5(x) = Math.Abs(Val(hotColdAveragesActual5(x))) - Math.Abs(Val(hotColdAveragesExpected5(x)))
                        End If

                        If x = Val(FirstNumberTotalA(1)) Then
                            ' Above 4 is cold, 2 or less is hot, and 3 or 4 is neutral; the number
                            ' itself is stored in the chosen array, so the example's 8 marks it
                            ' cold. The inputs do not change between lines, so a number lands in
                            ' the same bucket every time it appears.
                            If HotColdN1(x) > 4 Then
                                Cold_Numbers1(x) = x
                            ElseIf HotColdN1(x) <= 2 Then
                                Hot_Numbers1(x) = x
                            Else
                                Hot_Cold_Neutral1(x) = x
                            End If
                        End If

                        If x = Val(SecondNumberTotalA(2)) Then
                            If HotColdN2(x) > 4 Then
                                Cold_Numbers2(x) = x
                            ElseIf HotColdN2(x) <= 2 Then
                                Hot_Numbers2(x) = x
                            Else
                                Hot_Cold_Neutral2(x) = x
                            End If
                        End If

                        If x = Val(ThirdNumberTotalA(3)) Then
                            If HotColdN3(x) > 4 Then
                                Cold_Numbers3(x) = x
                            ElseIf HotColdN3(x) <= 2 Then
                                Hot_Numbers3(x) = x
                            Else
                                Hot_Cold_Neutral3(x) = x
                            End If
                        End If

                        If x = Val(ForthNumberTotalA(4)) Then
                            If HotColdN4(x) > 4 Then
                                Cold_Numbers4(x) = x
                            ElseIf HotColdN4(x) <= 2 Then
                                Hot_Numbers4(x) = x
                            Else
                                Hot_Cold_Neutral4(x) = x
                            End If
                        End If

                        If x = Val(FifthNumberTotalA(5)) Then
                            If HotColdN5(x) > 4 Then
                                Cold_Numbers5(x) = x
                            ElseIf HotColdN5(x) <= 2 Then
                                Hot_Numbers5(x) = x
                            Else
                                Hot_Cold_Neutral5(x) = x
                            End If
                        End If
                    Next
                Next
                FileClose(FileNumber)
            End If

            FrmPBFS.Label5.Text = "Please Wait... Calculating Stats (11 of 14)"
            Splash_Intro.lblInfo.Text = "Calculating Stats (11 of 14)"
            LoadFilter2 = frmLoginSettings.chkEnablePairs.Checked
            If LoadFilter2 = True Then
                ' Step 11 (pairs) uses these four counters as the lengths of the distinct-pair
                ' lists for positions 1-2, 2-3, 3-4 and 4-5. They start at 0, and UpdatePairCounts
                ' raises them by reference.
                Dim PairFirstTwoCntr As Integer
                Dim PairSecondTwoCntr As Integer
                Dim PairThirdTwoCntr As Integer
                Dim PairForthTwoCntr As Integer
                ' The loop tries each ordered pair (xp, yp) of 1 to 69, starting at (1, 2), so (1,
                ' 1) is never tried. It rereads the whole file for each pair, giving 69 × 69 − 1 =
                ' 4760 passes.
                Dim xp As Integer = 1
                Dim yp As Integer = 2
                Do
                    Using reader As New StreamReader($"{My.Application.Info.DirectoryPath}/Database/{PBCompareFile}")
                        For o = 1 To FileLengthStats
                            PairLinesA(o) = reader.ReadLine()
                            ParseCurrentStatsPairs(PairLinesA(o), currentStatsPairs)
                            UpdatePairCounts(xp, yp, currentStatsPairs, PairFirstTwoCntr, PairSecondTwoCntr, PairThirdTwoCntr, PairForthTwoCntr)
                        Next
                    End Using

                    UpdateCoordinates(yp, xp)
                Loop While xp <= 69
                ' The grid gets as many rows as the longest of the four lists, and row n sets the
                ' nth pair of each list side by side. Pairs are tried in order, so each list is
                ' sorted by first number and then second number, for example "1 2" before "1 5"
                ' before "2 1".
                Dim FILength As Integer
                If PairFirstTwoCntr > FILength Then FILength = PairFirstTwoCntr
                If PairSecondTwoCntr > FILength Then FILength = PairSecondTwoCntr
                If PairThirdTwoCntr > FILength Then FILength = PairThirdTwoCntr
                If PairForthTwoCntr > FILength Then FILength = PairForthTwoCntr
                For x = 1 To FILength
                    Dim row As String() = {PairFirstTwo(x), PairSecondTwo(x), PairThirdTwo(x), PairForthTwo(x)}
                    FrmPBFS.DgvPairs.Rows.Add(row)
                Next
            End If

            FrmPBFS.Label5.Text = "Please Wait... Calculating Stats (12 of 14)"
            Splash_Intro.lblInfo.Text = "Calculating Stats (12 of 14)"
            Application.DoEvents()
            LoadFilter1 = frmLoginSettings.chkEnableFrequency.Checked
            ' Until Create builds the master list, this grid and the p-value grid stay empty
            ' instead of stopping the start.
            If LoadFilter1 = True AndAlso File.Exists(My.Application.Info.DirectoryPath & "\Database\Filters\Smart_List.txt") Then
                ' Each line of Smart_List.txt is split on single spaces, and field j goes to
                ' position j + 1. Only positions 1 to 6 exist, so a seventh number throws
                ' KeyNotFoundException. A non-numeric or empty field, such as the one a blank
                ' line or a trailing space gives, is skipped.
                Dim dataRows As String() = File.ReadAllLines(My.Application.Info.DirectoryPath & "\Database\Filters\Smart_List.txt")
                ' Step 12 (frequency) makes six position lists, so a line of up to six numbers can
                ' be stored, but only positions 1 to 5 reach the grid.
                Dim NumbersByPosition As New Dictionary(Of Integer, List(Of Integer))
                For i As Integer = 1 To 6
                    NumbersByPosition(i) = New List(Of Integer)
                Next
                For Each line As String In dataRows
                    Dim numbers As String() = line.Split(" "c)
                    For j = 0 To numbers.Length - 1
                        Dim num As Integer
                        If Integer.TryParse(numbers(j), num) Then NumbersByPosition(j + 1).Add(num)
                    Next
                Next
                ' Counts each distinct number per position. For example, a number read twice in
                ' position 1 gives FrequencyByPosition(1)(n) = 2.
                Dim FrequencyByPosition As New Dictionary(Of Integer, Dictionary(Of Integer, Integer))
                For Each kvp In NumbersByPosition
                    Dim FrequencyMap As New Dictionary(Of Integer, Integer)
                    For Each num As Integer In kvp.Value
                        If Not FrequencyMap.ContainsKey(num) Then
                            FrequencyMap(num) = 0
                        End If
                        FrequencyMap(num) += 1
                    Next
                    FrequencyByPosition(kvp.Key) = FrequencyMap
                Next
                Dim dataTable As New DataTable()
                dataTable.Columns.Add("Number", GetType(Integer))
                For i As Integer = 1 To 5
                    dataTable.Columns.Add($"Frequency_Pos{i}", GetType(Integer))
                Next
                ' The table always has 69 rows for numbers 1 to 69, with 0 where a number never
                ' appeared. Numbers outside 1 to 69 are counted but not shown.
                For number = 1 To 69
                    Dim row As DataRow = dataTable.NewRow()
                    row("Number") = number
                    For pos = 1 To 5
                        If FrequencyByPosition.ContainsKey(pos) AndAlso FrequencyByPosition(pos).ContainsKey(number) Then
                            row($"Frequency_Pos{pos}") = FrequencyByPosition(pos)(number)
                        Else
                            row($"Frequency_Pos{pos}") = 0
                        End If
                    Next
                    dataTable.Rows.Add(row)
                Next
                ' Binding a DataTable replaces whatever this grid showed, whereas the Rows.Add
                ' grids gain new rows.
                FrmPBFS.dgvFrequency.DataSource = dataTable
            End If

            FrmPBFS.Label5.Text = "Please Wait... Calculating Stats (14 of 14)"
            Splash_Intro.lblInfo.Text = "Calculating Stats (14 of 14)"
            Application.DoEvents()
            LoadFilter2 = frmLoginSettings.chkEnableProbabilityPval.Checked
            ' Step 14 (p-value) parses Smart_List.txt exactly as step 12 does, with the same
            ' six-field limit, then turns the counts into percentages.
            If LoadFilter2 = True AndAlso File.Exists(My.Application.Info.DirectoryPath & "\Database\Filters\Smart_List.txt") Then
                Dim dataRows As String() = File.ReadAllLines(My.Application.Info.DirectoryPath & "\Database\Filters\Smart_List.txt")
                Dim NumbersByPosition As New Dictionary(Of Integer, List(Of Integer))
                For i As Integer = 1 To 6
                    NumbersByPosition(i) = New List(Of Integer)
                Next
                For Each line As String In dataRows
                    Dim numbers As String() = line.Split(" "c)
                    For j = 0 To numbers.Length - 1
                        Dim num As Integer
                        If Integer.TryParse(numbers(j), num) Then
                            NumbersByPosition(j + 1).Add(num)
                        End If
                    Next
                Next
                Dim FrequencyByPosition As New Dictionary(Of Integer, Dictionary(Of Integer, Integer))
                For Each kvp In NumbersByPosition
                    Dim FrequencyMap As New Dictionary(Of Integer, Integer)
                    For Each num As Integer In kvp.Value
                        If Not FrequencyMap.ContainsKey(num) Then
                            FrequencyMap(num) = 0
                        End If
                        FrequencyMap(num) += 1
                    Next
                    FrequencyByPosition(kvp.Key) = FrequencyMap
                Next
                Dim ProbabilityByPosition As New Dictionary(Of Integer, Dictionary(Of Integer, Double))
                For Each kvp In FrequencyByPosition
                    ' The divisor is how many numbers were parsed in that position, not how many
                    ' lines the file has. Example: if position 1 holds 200 numbers and 7 occurs 9
                    ' times, its entry is 9 / 200 × 100 = 4.5. An empty position has no entries,
                    ' so nothing is divided by zero.
                    Dim totalLinesForPos As Integer = kvp.Value.Values.Sum()
                    Dim ProbabilityMap As New Dictionary(Of Integer, Double)
                    For Each numKVP In kvp.Value
                        If Not ProbabilityMap.ContainsKey(numKVP.Key) Then
                            ProbabilityMap(numKVP.Key) = 0.0
                        End If
                        ProbabilityMap(numKVP.Key) = Math.Round((CDbl(numKVP.Value) / totalLinesForPos) * 100, 2)
                    Next
                    ProbabilityByPosition(kvp.Key) = ProbabilityMap
                Next
                Dim dataTable As New DataTable()
                dataTable.Columns.Add("Number", GetType(Integer))
                For i As Integer = 1 To 5
                    ' The "(%)" suffix is part of each column name, and rows below must use the
                    ' identical name.
                    dataTable.Columns.Add($"Probability_Pos{i} (%)", GetType(Double))
                Next
                For number = 1 To 69
                    Dim row As DataRow = dataTable.NewRow()
                    row("Number") = number
                    For pos = 1 To 5
                        If ProbabilityByPosition.ContainsKey(pos) AndAlso ProbabilityByPosition(pos).ContainsKey(number) Then
                            row($"Probability_Pos{pos} (%)") = ProbabilityByPosition(pos)(number)
                        Else
                            row($"Probability_Pos{pos} (%)") = 0
                        End If
                    Next
                    dataTable.Rows.Add(row)
                Next
                FrmPBFS.dgvPVal.DataSource = dataTable
            End If

            FrmPBFS.Label5.Text = "Please Wait... (Finishing Up...)"
            Splash_Intro.lblInfo.Text = "(Finishing Up...)"
            ' Adds one history row per line of the results file before the other grids are filled.
            LoadNumberHistory()

            ' Fills five kinds of grid for each number 1 to 69 in one pass, whatever the
            ' checkboxes say. A disabled step therefore shows the current contents of its shared
            ' arrays.
            For x = 1 To 69
                ' The Total column is the number's count summed over the five positions.
                Dim XC1 As Integer = Math.Abs(Val(FirstNumberTotal(x)) + Val(SecondNumberTotal(x)) + Val(ThirdNumberTotal(x)) + Val(ForthNumberTotal(x)) + Val(FifthNumberTotal(x)))
                Dim row1 As String() = {x, FirstNumberTotal(x), SecondNumberTotal(x), ThirdNumberTotal(x), ForthNumberTotal(x), FifthNumberTotal(x), XC1}
                FrmPBFS.DgvCounts.Rows.Add(row1)

                Dim row3 As String() = {x, Array1B(x), Array2B(x), Array3B(x), Array4B(x), Array5B(x)}
                FrmPBFS.DgvAverages.Rows.Add(row3)

                ' The value grid's total is the sum of the five NumberPrec ratios, rounded to a
                ' whole number because XC is an Integer.
                Dim XC As Integer = Math.Abs(Val(NumberPrec1(x)) + Val(NumberPrec2(x)) + Val(NumberPrec3(x)) + Val(NumberPrec4(x)) + Val(NumberPrec5(x)))
                Dim row2 As String() = {x, NumberPrec1(x), NumberPrec2(x), NumberPrec3(x), NumberPrec4(x), NumberPrec5(x), XC}
                FrmPBFS.DgvValue.Rows.Add(row2)

                Dim row4 As String() = {x, Val(ProbAverage1X(x)) & "%", Val(ProbAverage2X(x)) & "%", Val(ProbAverage3X(x)) & "%", Val(ProbAverage4X(x)) & "%", Val(ProbAverage5X(x)) & "%"}
                FrmPBFS.DgbProbability.Rows.Add(row4)

                Dim row9 As String() = {x, hotColdAveragesActual1(x), hotColdAveragesExpected1(x), Hot_Numbers1(x), Cold_Numbers1(x), Hot_Cold_Neutral1(x)}
                FrmPBFS.DgvHotColdWB1.Rows.Add(row9)

                Dim row10 As String() = {x, hotColdAveragesActual2(x), hotColdAveragesExpected2(x), Hot_Numbers2(x), Cold_Numbers2(x), Hot_Cold_Neutral2(x)}
                FrmPBFS.DgvHotColdWB2.Rows.Add(row10)

                Dim row11 As String() = {x, hotColdAveragesActual3(x), hotColdAveragesExpected3(x), Hot_Numbers3(x), Cold_Numbers3(x), Hot_Cold_Neutral3(x)}
                FrmPBFS.DgvHotColdWB3.Rows.Add(row11)

                Dim row12 As String() = {x, hotColdAveragesActual4(x), hotColdAveragesExpected4(x), Hot_Numbers4(x), Cold_Numbers4(x), Hot_Cold_Neutral4(x)}
                FrmPBFS.DgvHotColdWB4.Rows.Add(row12)

                Dim row13 As String() = {x, hotColdAveragesActual5(x), hotColdAveragesExpected5(x), Hot_Numbers5(x), Cold_Numbers5(x), Hot_Cold_Neutral5(x)}
                FrmPBFS.DgvHotColdWB5.Rows.Add(row13)

            Next

            ' Styling the DataGridView for all Counts
            mdlDataGridViewHelper.SetDataGridViewStyles(FrmPBFS.DgvCounts)

            ' Styling the DataGridView for all Averages
            mdlDataGridViewHelper.SetDataGridViewStyles(FrmPBFS.DgvAverages)

            ' Styling the DataGridView for all Values
            mdlDataGridViewHelper.SetDataGridViewStyles(FrmPBFS.DgvValue)

            ' Styling the DataGridView for all Probability
            mdlDataGridViewHelper.SetDataGridViewStyles(FrmPBFS.DgbProbability)

            ' Styling the DataGridView for all History
            mdlDataGridViewHelper.SetDataGridViewStyles(FrmPBFS.DgvHistory)

            ' Styling the DataGridView for all HotCold
            mdlDataGridViewHelper.SetDataGridViewStyles(FrmPBFS.DgvHotColdWB1)
            mdlDataGridViewHelper.SetDataGridViewStyles(FrmPBFS.DgvHotColdWB2)
            mdlDataGridViewHelper.SetDataGridViewStyles(FrmPBFS.DgvHotColdWB3)
            mdlDataGridViewHelper.SetDataGridViewStyles(FrmPBFS.DgvHotColdWB4)
            mdlDataGridViewHelper.SetDataGridViewStyles(FrmPBFS.DgvHotColdWB5)

            ' Styling the DataGridView for all Pairs
            mdlDataGridViewHelper.SetDataGridViewStyles(FrmPBFS.DgvPairs)

            ' Styling the DataGridView for all Frequency
            mdlDataGridViewHelper.SetDataGridViewStyles(FrmPBFS.dgvFrequency)

            ' Styling the DataGridView for all ProbA
            mdlDataGridViewHelper.SetDataGridViewStyles(FrmPBFS.dgvPVal)

            TabStats_Updated = True

            ' Forces a full garbage collection and waits for pending finalizers before returning,
            ' after the large temporary arrays built above.
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End If
    End Sub

    ''' <summary>
    ''' Writes the first five two-digit fields of a line into slots 1 to 5 of the caller's array in
    ''' place. ByVal passes the array reference, so the caller sees the values. A line too short for
    ''' a field gives an empty string there, which Val turns into 0, so that field matches no pair.
    ''' </summary>
    Private Sub ParseCurrentStatsPairs(ByVal line As String, ByVal currentStatsPairs As String())
        currentStatsPairs(1) = Mid(line, 1, 2)
        currentStatsPairs(2) = Mid(line, 4, 2)
        currentStatsPairs(3) = Mid(line, 7, 2)
        currentStatsPairs(4) = Mid(line, 10, 2)
        currentStatsPairs(5) = Mid(line, 13, 2)
    End Sub

    ''' <summary>
    ''' The pair is checked in the four adjacent field positions (1-2, 2-3, 3-4, 4-5) independently.
    ''' Each count is indexed by the pair (xp * 100 + yp), so per position every pair found is
    ''' appended once. xpc1 to xpc4 are ByRef and extend the caller's list lengths.
    ''' </summary>
    Private Sub UpdatePairCounts(ByVal xp As Integer, ByVal yp As Integer, ByVal currentStatsPairs As String(), ByRef xpc1 As Integer, ByRef xpc2 As Integer, ByRef xpc3 As Integer, ByRef xpc4 As Integer)
        ' Example: with xp = 12 and yp = 34, a line starting 12 34 raises PairFirstTwoCount(1234).
        ' The key is unique because yp stays below 100, and it reaches at most 6969.
        If Val(currentStatsPairs(1)) = xp AndAlso Val(currentStatsPairs(2)) = yp Then
            PairFirstTwoCount(xp * 100 + yp) += 1
            ' A later line with the same pair only raises the count, so the list gains that pair
            ' once however often it occurs.
            If PairFirstTwoCount(xp * 100 + yp) = 1 Then
                xpc1 += 1
                PairFirstTwo(xpc1) = $"{xp} {yp}"
            End If
        End If

        If Val(currentStatsPairs(2)) = xp AndAlso Val(currentStatsPairs(3)) = yp Then
            PairSecondTwoCount(xp * 100 + yp) += 1
            If PairSecondTwoCount(xp * 100 + yp) = 1 Then
                xpc2 += 1
                PairSecondTwo(xpc2) = $"{xp} {yp}"
            End If
        End If

        If Val(currentStatsPairs(3)) = xp AndAlso Val(currentStatsPairs(4)) = yp Then
            PairThirdTwoCount(xp * 100 + yp) += 1
            If PairThirdTwoCount(xp * 100 + yp) = 1 Then
                xpc3 += 1
                PairThirdTwo(xpc3) = $"{xp} {yp}"
            End If
        End If

        If Val(currentStatsPairs(4)) = xp AndAlso Val(currentStatsPairs(5)) = yp Then
            PairForthTwoCount(xp * 100 + yp) += 1
            If PairForthTwoCount(xp * 100 + yp) = 1 Then
                xpc4 += 1
                PairForthTwo(xpc4) = $"{xp} {yp}"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Advances yp and wraps it to 1 after 69, carrying into xp. For example, (5, 69) becomes (6,
    ''' 1), and (69, 69) becomes (70, 1), which ends the caller's loop.
    ''' </summary>
    Private Sub UpdateCoordinates(ByRef yp As Integer, ByRef xp As Integer)
        yp += 1
        If yp = 70 Then
            yp = 1
            xp += 1
        End If
    End Sub

    ''' <summary>
    ''' Reads the results file to its end and adds one grid row per line. NumCounts is sized from
    ''' FileLengthStats and indexed from 1, so the file must not have more lines than that count.
    ''' </summary>
    Private Sub LoadNumberHistory()
        Dim HstCntr As Integer = 0
        Dim NumCounts(FileLengthStats) As String
        Dim currentStatsHistory(6) As String ' Aanname: een specifieke capaciteit op basis van de gebruikte indices
        Dim YMJA(7) As String
        Dim drawDate(8) As String
        Dim JackpotA(9) As String

        Using HistoryReader As StreamReader = New StreamReader($"{My.Application.Info.DirectoryPath}/Database/{PBCompareFile}")
            While HistoryReader.Peek >= 0
                HstCntr += 1
                NumCounts(HstCntr) = HistoryReader.ReadLine

                ' The arguments are passed so that YMJA fills the drawDate parameter and drawDate
                ' fills mx. As a result, YMJA(7) gets characters 34-44 for the Draw Date column,
                ' drawDate(8) gets characters 19-20 for X, and JackpotA(9) gets characters 22-33.
                ParseCurrentStatsHistory(NumCounts(HstCntr), currentStatsHistory, YMJA, drawDate, JackpotA)
                Dim row5() As String = {YMJA(7), currentStatsHistory(1), currentStatsHistory(2), currentStatsHistory(3), currentStatsHistory(4), currentStatsHistory(5), currentStatsHistory(6), drawDate(8), JackpotA(9)}
                FrmPBFS.DgvHistory.Rows.Add(row5)

            End While
        End Using
    End Sub

    ''' <summary>
    ''' Cuts one fixed-width line into fixed slots of the caller's arrays: six two-digit number
    ''' fields at 1, 4, 7, 10, 13 and 16, then two characters at 19, twelve at 22 and eleven at 34.
    ''' Mid returns only the characters that exist, so a short line gives short or empty fields.
    ''' </summary>
    Private Sub ParseCurrentStatsHistory(ByVal line As String, ByVal currentStatsHistory As String(), ByVal drawDate As String(), ByVal mx As String(), ByVal JackpotA As String())
        currentStatsHistory(1) = Mid(line, 1, 2)
        currentStatsHistory(2) = Mid(line, 4, 2)
        currentStatsHistory(3) = Mid(line, 7, 2)
        currentStatsHistory(4) = Mid(line, 10, 2)
        currentStatsHistory(5) = Mid(line, 13, 2)
        currentStatsHistory(6) = Mid(line, 16, 2)
        drawDate(7) = Mid(line, 34, 11)
        mx(8) = Mid(line, 19, 2)
        JackpotA(9) = Mid(line, 22, 12)
    End Sub

    ''' <summary>
    ''' Divides FindMax by FindMin of the count and the NumberPrec value. CInt first rounds that
    ''' value to a whole number with halves to even, so 24.5 becomes 24 and 25.5 becomes 26.
    ''' </summary>
    Private Function CalculateProbAverage(ByVal total As Double, ByVal precision As Double) As Double
        Return FindMax(total, CInt(precision)) / FindMin(total, CInt(precision))
    End Function

    Public Sub RefreshStats()
    End Sub

End Class
