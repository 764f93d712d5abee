Imports PB_Filter_System.Filters

''' <summary>
''' Filters 2, 3, 4, 5, 7, 17, 19, 20, 22 and 28 run as the Filters tab runs them: mode box, filter
''' boxes and answer files set, then the start button's handler.
''' </summary>
Public Class FilterTests
    ' 47 drawings newest first (white balls, then the Powerball): four, then fillers no line meets.
    Private Shared ReadOnly History As String() = {"12 23 34 45 56 07", "03 14 25 36 47 18", "05 16 27 38 49 20", "06 17 28 39 50 21"}.Concat(Enumerable.Repeat("61 62 63 64 65 26", 43)).ToArray()

    ''' <summary>
    ''' Lays out the history, the list and the answer ranges (filter, low, high), checks the
    ''' filters' boxes and starts the chain; normal mode reads Smart_List.txt, test mode
    ''' Smart_List--(Test).txt. With no list, the files already there are used.
    ''' </summary>
    Private Shared Sub RunChain(list As String(), testMode As Boolean, ParamArray ranges As Integer()())
        If list IsNot Nothing Then
            WriteData("Database/PB_Drawings_Compare.txt", History)
            WriteData(If(testMode, "Database/Filters/Smart_List--(Test).txt", "Database/Filters/Smart_List.txt"), list)
        End If
        Directory.CreateDirectory(IO.Path.Combine(AppDir, "Database/Previous/TestMode/Failed"))
        Directory.CreateDirectory(IO.Path.Combine(AppDir, "Database/Answers/SAP"))
        For n As Integer = 1 To 3
            DeleteData($"Database/Filters/lotto_filter{n}.txt")
        Next
        Dim main = PB_Filter_System.My.Forms.FrmPBFS
        For n As Integer = 1 To 29
            DirectCast(main.Controls.Find($"ChkFilter{n}", True)(0), CheckBox).Checked = False
        Next
        For Each range In ranges
            WriteData($"Database/Answers/sAf{range(0)}.txt", CStr(range(1)))
            WriteData($"Database/Answers/sAf{range(0)}b.txt", CStr(range(2)))
            DirectCast(main.Controls.Find($"ChkFilter{range(0)}", True)(0), CheckBox).Checked = True
        Next
        main.chkBoxTM.Checked = testMode
        main.chkBoxMD.Checked = Not testMode
        PB_Filter_System.My.Settings.AutoRun = False
        FilterNumber = 0
        filterFile = "Smart_List.txt"
        Test_Mode = False
        ' The main window loads the last drawings when it starts; test mode reloads them per line.
        Dim last As New Last15()
        last.Last15WithSingles()
        Answering(DialogResult.No, Sub() main.CmdStartm_Click(Nothing, EventArgs.Empty))
    End Sub

    Private Shared Sub AssertKeeps(filter As Integer, low As Integer, high As Integer, keep As String, reject As String)
        RunChain({keep, reject}, False, {filter, low, high})
        Assert.Equal({keep}, ReadData("Database/Filters/lotto_filter1.txt"))
    End Sub

    <Fact>
    Public Sub Filter02KeepsLinesWithoutReversedNumbers()
        ' 31 follows 13 and 43 is the last drawing's 34 reversed: 32 of 34 checks pass.
        AssertKeeps(2, 33, 34, "01 02 03 04 05 06", "13 31 43 50 60 03")
    End Sub

    <Fact>
    Public Sub Filter03KeepsLinesWithoutCrossedNumbers()
        ' 13 and 22 cross the digits of the last drawing's 12 and 23.
        AssertKeeps(3, 21, 22, "01 09 10 11 60 06", "13 22 40 50 60 06")
    End Sub

    <Fact>
    Public Sub Filter04KeepsLinesWithoutLeapFrogs()
        ' 34 and 45 are the last drawing's third and fourth balls, two places over.
        AssertKeeps(4, 11, 12, "01 02 04 05 06 07", "34 45 50 60 65 06")
    End Sub

    <Fact>
    Public Sub Filter05KeepsLinesWithoutSumsOrDifferences()
        ' 35 = 12 + 23 and 46 = 12 + 34.
        AssertKeeps(5, 34, 35, "01 02 04 06 08 10", "01 02 04 35 46 10")
    End Sub

    <Fact>
    Public Sub Filter07KeepsLinesWithoutLastNumbersOrDigits()
        ' 12 is the last drawing's first ball: same number, in the drawing, same units, same tens.
        AssertKeeps(7, 40, 41, "01 04 05 06 08 10", "12 14 15 16 18 10")
    End Sub

    <Fact>
    Public Sub Filter17ChecksTheHighLowBandsWhenSet()
        Dim keep As String = "05 10 35 55 60 06", outside As String = "21 25 28 29 31 06"
        WriteData("Database/HighLow/high_low_values.txt", "40,20,10,30,50,60", "50,30,1,20,45,69")
        RunChain({keep, outside}, False, {17, 4, 5})
        Assert.Equal({keep}, ReadData("Database/Filters/lotto_filter1.txt"))
        DeleteData("Database/HighLow/high_low_values.txt")
        RunChain({keep, outside}, False, {17, 4, 5})
        Assert.Equal({keep, outside}, ReadData("Database/Filters/lotto_filter1.txt"))
    End Sub

    <Fact>
    Public Sub Filter19KeepsLinesWithoutMultiples()
        ' 10 is a multiple of 5 and 24 of the last drawing's 12.
        AssertKeeps(19, 28, 29, "05 07 11 13 17 06", "05 10 24 25 26 06")
    End Sub

    <Fact>
    Public Sub Filter20KeepsLinesWithoutSumsOrDifferencesOfItsOwn()
        ' 2 + 4 = 6, and 4 - 2, 6 - 4, 40 - 20 and 6 - 2 are balls of the line.
        AssertKeeps(20, 11, 12, "01 03 07 15 31 06", "02 04 06 20 40 06")
    End Sub

    <Fact>
    Public Sub Filter22KeepsLinesWithoutHalvesOrDoubles()
        ' 24 and 46 double the last drawing's 12 and 23.
        AssertKeeps(22, 41, 42, "01 02 04 09 11 06", "01 02 24 46 60 06")
    End Sub

    <Fact>
    Public Sub Filter28KeepsLinesWithoutSortedNumbers()
        ' 03 and 14 are the second drawing's two smallest balls; 07 is the last Powerball.
        AssertKeeps(28, 235, 236, "01 02 04 07 08 09", "03 14 40 50 60 07")
    End Sub

    <Fact>
    Public Sub TwoFiltersInAChainWriteOneListEach()
        ' Filter 4 drops the second line, filter 19 the third.
        Dim both As String = "05 07 11 13 17 06"
        RunChain({both, "34 45 50 60 65 06", "05 10 24 25 26 06"}, False, {4, 11, 12}, {19, 28, 29})
        Assert.Equal({both, "05 10 24 25 26 06"}, ReadData("Database/Filters/lotto_filter1.txt"))
        Assert.Equal({both}, ReadData("Database/Filters/lotto_filter2.txt"))
    End Sub

    <Fact>
    Public Sub AResumeFromTheResumeListItselfReadsIt()
        ' An earlier resume left lotto_filter30.txt; resuming from it again keeps and reads it.
        RunChain({"01 02 03 04 05 06"}, False, {4, 11, 12})
        WriteData("Database/Filters/lotto_filter30.txt", "05 07 11 13 17 06", "34 45 50 60 65 06")
        Dim main = PB_Filter_System.My.Forms.FrmPBFS
        main.Update_Check_numbers()
        main.CmbResume.SelectedItem = main.CmbResume.Items.Cast(Of String)().First(Function(item) item.StartsWith("lotto_filter30 - "))
        Click(main.btnSelectResume)
        main.ChkFilter4.Checked = True
        FilterNumber = 0
        Answering(DialogResult.No, Sub() main.CmdStartm_Click(Nothing, EventArgs.Empty))
        Assert.False(FilterResumeClicked)
        Assert.Equal({"05 07 11 13 17 06"}, ReadData("Database/Filters/lotto_filter1.txt"))
        Assert.Equal(2, ReadData("Database/Filters/lotto_filter30.txt").Length)
    End Sub

    <Fact>
    Public Sub TestModeScoresEachDrawingAgainstTheOneBeforeIt()
        ' Smart_List--(Test) holds the history itself: record n is drawing n, scored against the
        ' drawings from n + 1 on. Against itself the first would score 20 in filter 7, not 41.
        ' Filter 28's scores and check numbers have three digits.
        RunChain(History.Take(2).ToArray(), True, {7, 0, 41}, {28, 0, 236})
        Assert.Equal({"41 12 23 34 45 56", "36 03 14 25 36 47"}, ReadData("Database/Previous/TestMode/Filter7.txt"))
        Assert.Equal({4, 12, 20, 28, 36}.Select(Function(c) $"36 03 14 25 36 47 {c:00}"), ReadData("Database/Previous/TestMode/Failed/Filter7.txt"))
        Assert.Equal({"236 12 23 34 45 56", "236 03 14 25 36 47"}, ReadData("Database/Previous/TestMode/Filter28.txt"))
        Assert.False(File.Exists(IO.Path.Combine(AppDir, "Database/Filters/lotto_filter1.txt")))
        RunChain({"03 14 41 50 60 07"}, True, {28, 0, 236})
        Assert.Equal({"234 03 14 41 50 60 001", "234 03 14 41 50 60 002"}, ReadData("Database/Previous/TestMode/Failed/Filter28.txt"))
    End Sub

    <Fact>
    Public Sub AfterAFreshUpdateFilters15And25RunToTheirEnds()
        ' The seed's hot/cold list; filter 25 reads the test list Update Database writes.
        File.Copy(RepoPath("src/Database/HotCold/HotColdSave.txt"), IO.Path.Combine(AppDir, "Database/HotCold/HotColdSave.txt"), True)
        Dim server = ServiceStandIn.StandInServer.Start(8763)
        Environment.SetEnvironmentVariable("PBFS_SERVICE_URL", server.BaseUrl)
        Console.SetIn(New StringReader("")) ' filter 25 reads the console per row
        Try
            Dim main = PB_Filter_System.My.Forms.FrmPBFS
            main.lblDd.Text = "12/14/2026"
            Answering(DialogResult.No, Sub() Click(main.cmdUpdateDB))
            Dim drawings = ReadData("Database/Filters/Smart_List--(Test).txt")
            RunChain(Nothing, True, {15, 0, 99}, {25, 0, 99})
            Assert.Equal(drawings.Select(Function(d) d.Substring(0, 14)), ReadData("Database/Previous/TestMode/Filter15.txt").Select(Function(l) l.Substring(l.IndexOf(" ") + 1)))
            Assert.Equal(drawings.Length, ReadData("Database/Previous/TestMode/Filter25.txt").Length)
            RunChain({drawings(0), drawings(1)}, False, {15, 0, 99}, {25, 0, 99})
            Assert.Equal({drawings(0), drawings(1)}, ReadData("Database/Filters/lotto_filter2.txt"))
        Finally
            server.Stop()
            Environment.SetEnvironmentVariable("PBFS_SERVICE_URL", Nothing)
        End Try
    End Sub
End Class
