''' <summary>
''' Answer data: the answer ranges of Set Answers, the all-filter test-mode answers
''' (TestModeAnswersAll, AllTestMode.txt) and Last15's second pass over the Top drawings file.
''' </summary>
Public Class AnswerDataTests

    ''' <summary>
    ''' Leaves test-mode logs for filters 1 and 2 only. Filter1 has two lines, and Filter2 has one
    ''' line whose first field, 319, has three digits, so filter 3 onward reads as having no
    ''' answers.
    ''' </summary>
    Private Shared Sub LayOutTestModeLogs()
        Directory.CreateDirectory(IO.Path.Combine(AppDir, "Database/Answers/SAP"))
        For n As Integer = 3 To 29
            DeleteData($"Database/Previous/TestMode/Filter{n}.txt")
        Next
        WriteData("Database/Previous/TestMode/Filter1.txt", "01 05 12 23 34 45", "00 07 14 21 28 35")
        WriteData("Database/Previous/TestMode/Filter2.txt", "319 02 04 06 08 10")
    End Sub

    <Fact>
    Public Sub SetAnswersOpensWithTheSavedRangesAndSaveIsWhatTheNextLoadReads()
        ' The first line of each range file is kept so the Finally block can write it back,
        ' because other tests read these shared files.
        Dim saved = {"sAf3.txt", "sAf3b.txt"}.ToDictionary(Function(f) f, Function(f) ReadData("Database/Answers/" & f)(0))
        Try
            WriteData("Database/Answers/sAf3.txt", "5")
            WriteData("Database/Answers/sAf3b.txt", "9")
            ' Setting the My.Forms default instance to Nothing disposes it, so the click below
            ' builds a new SetAnswers that loads the 5 and 9 just written instead of reusing an
            ' open form.
            PB_Filter_System.My.Forms.SetAnswers = Nothing
            expiredYN = "True"
            Dim main = PB_Filter_System.My.Forms.FrmPBFS
            ' The click handler is called directly, with the button itself as sender.
            main.BtnSetAanswers_Click(main.btnSetAanswers, EventArgs.Empty)
            Dim sa = PB_Filter_System.My.Forms.SetAnswers
            Assert.True(sa.Visible)
            Assert.Equal("5", sa.sAF3.Text)
            Assert.Equal("9", sa.sAF3b.Text)

            sa.sAF3.Text = "6"
            ' Save writes the box text alone with no line break, which is why ReadAllText compares
            ' equal to plain 6.
            sa.btnSaveSA.PerformClick()
            Assert.Equal("6", File.ReadAllText(IO.Path.Combine(AppDir, "Database/Answers/sAf3.txt")))
            ' A separate form shows the saved value round-trips through LoadData: sAF3 now reads
            ' 6, while sAF3b, untouched, stays 9.
            Dim nextForm As New SetAnswers()
            nextForm.LoadData()
            Assert.Equal("6", nextForm.sAF3.Text)
            Assert.Equal("9", nextForm.sAF3b.Text)
            nextForm.Dispose()
            sa.btnCloseSA.PerformClick()
            Assert.False(sa.Visible)
        Finally
            For Each f In saved
                ' WriteAllText puts back the kept first line without a line break, in the same
                ' shape Save writes.
                File.WriteAllText(IO.Path.Combine(AppDir, "Database/Answers/" & f.Key), f.Value)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub AMissingOrUnreadableRangeFileLeavesANumber()
        Dim saved = {"sAf4.txt", "sAf4b.txt"}.ToDictionary(Function(f) f, Function(f) ReadData("Database/Answers/" & f)(0))
        Try
            ' One file is missing and the other is empty, and LoadData must still put a number in
            ' each box, though which number is not checked.
            DeleteData("Database/Answers/sAf4.txt")
            WriteData("Database/Answers/sAf4b.txt", "")
            Using form As New SetAnswers()
                form.LoadData()
                Assert.True(IsNumeric(form.sAF4.Text))
                Assert.True(IsNumeric(form.sAF4b.Text))
            End Using
        Finally
            For Each f In saved
                File.WriteAllText(IO.Path.Combine(AppDir, "Database/Answers/" & f.Key), f.Value)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub ViewAllTestModeAnswersShowsTheGridAndSavesItInTheReadersFormat()
        LayOutTestModeLogs()
        DeleteData("Database/Previous/TestMode/AllTestMode.txt")
        PB_Filter_System.My.Forms.TestModeAnswersAll = Nothing
        ' Clearing the default instance first means the handler's form is new, so it reads the
        ' logs just laid out.
        PB_Filter_System.My.Forms.SetAnswersOptions.btnViewAllTMA_Click(Nothing, EventArgs.Empty)
        Dim tmaa = PB_Filter_System.My.Forms.TestModeAnswersAll
        Try
            Assert.True(tmaa.Visible)
            ' The arrays are indexed from 1 by log line: saTMAAn holds the first field of each
            ' line of Filter n and ATMAAn the second, so Filter1 gives 01 and 00, then 05 and 07.
            Assert.Equal("01", saTMAA1(1))
            Assert.Equal("00", saTMAA1(2))
            Assert.Equal("05", ATMAA1(1))
            Assert.Equal("07", ATMAA1(2))
            Assert.Equal("319", saTMAA2(1))
            Assert.Equal("02", ATMAA2(1))
            ' Filter3.txt was deleted, so its slot stays Nothing rather than an empty string.
            Assert.Null(saTMAA3(1))

            Dim grid = tmaa.dgvTMAA
            ' There is one column per filter, named Filter 1 to Filter 29, and one row per log
            ' line; row 0, column 1 is Filter2's 319, and Filter2 adds nothing to row 1.
            Assert.Equal(29, grid.ColumnCount)
            Assert.Equal("Filter 29", grid.Columns(28).Name)
            Assert.Equal(2, grid.Rows.Count)
            Assert.Equal("319", grid.Rows(0).Cells(1).Value)
            Assert.Equal("00", grid.Rows(1).Cells(0).Value)

            Answering(DialogResult.OK, Sub() tmaa.btnSaveTMA.PerformClick())
            ' Each of the 29 cells is written followed by one space, with empty cells as nothing:
            ' row 1 is "01 " + "319 " + 27 spaces, and row 2 is "00 " + " " + 27 spaces.
            Assert.Equal({"01 319 " & New String(" "c, 27), "00  " & New String(" "c, 27)},
                         ReadData("Database/Previous/TestMode/AllTestMode.txt"))
        Finally
            tmaa.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TestModeAnswersAreReadAfreshWhenTheLogsChange()
        LayOutTestModeLogs()
        Dim tmaa As New TestModeAnswersAllCode()
        ' dd loads the first layout; the logs then change under it, and LoadTestModeAnswerAllTab
        ' must drop the old values rather than keep them beside the new ones.
        tmaa.dd()
        WriteData("Database/Previous/TestMode/Filter1.txt", "11 01 02 03 04 05")
        DeleteData("Database/Previous/TestMode/Filter2.txt")
        tmaa.LoadTestModeAnswerAllTab()

        Assert.Equal("11", saTMAA1(1))
        Assert.Null(saTMAA1(2))
        Assert.Null(saTMAA2(1))
        Dim grid = PB_Filter_System.My.Forms.TestModeAnswersAll.dgvTMAA
        Assert.Equal(1, grid.Rows.Count)
        Assert.Equal("11", grid.Rows(0).Cells(0).Value)
        ' The emptied cell reads as an empty string in the grid, while the matching array entry is
        ' Nothing.
        Assert.Equal("", grid.Rows(0).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub StartUpAnswerStatsSaveAllTestModeFromTheHiddenWindow()
        LayOutTestModeLogs()
        DeleteData("Database/Previous/TestMode/AllTestMode.txt")
        PB_Filter_System.My.Forms.TestModeAnswersAll = Nothing
        ' Both start-up tests clear Stats_Updated before calling db.
        Stats_Updated = False
        ' db saves AllTestMode.txt through TestModeAnswersAll without showing it, giving the same
        ' lines the Save button writes in the test above.
        Answering(DialogResult.OK, Sub() Call New SetAnswersStatsCode().db())

        Assert.False(PB_Filter_System.My.Forms.TestModeAnswersAll.Visible)
        Assert.Equal({"01 319 " & New String(" "c, 27), "00  " & New String(" "c, 27)},
                     ReadData("Database/Previous/TestMode/AllTestMode.txt"))
    End Sub

    <Fact>
    Public Sub StartUpAnswerStatsPairEveryDrawInEverySlot()
        LayOutTestModeLogs()
        ' Filter1 gets 30 lines whose first field n runs from 1 to 30, with CountTotalPrevious
        ' matching, so slot n of pac1 should hold n.
        WriteData("Database/Previous/TestMode/Filter1.txt", Enumerable.Range(1, 30).Select(Function(n) $"{n} {n + 1:00} 02 03 04 05").ToArray())
        CountTotalPrevious = 30
        ' pac1 is cleared so that any slot the run skips stays Nothing and fails the check.
        Array.Clear(pac1, 0, pac1.Length)
        Stats_Updated = False
        Answering(DialogResult.OK, Sub() Call New SetAnswersStatsCode().db())

        ' Slot 1 and the draws from 29 on are checked too: each draw records its own answer.
        Assert.Equal({"1", "29", "30"}, {pac1(1), pac1(29), pac1(30)})
    End Sub

    <Fact>
    Public Sub SecondPassFillsTheTopArraysFromTheTopFile()
        ' There are three Top lines: five white balls, then the Powerball, then further fields
        ' this test does not check.
        WriteData("Database/PB_Drawings_Compare_Top.txt",
                  "05 12 23 34 45 07 02 150 Million 01/03/2024",
                  "01 17 28 39 60 11 03 140 Million 12/30/2023",
                  "09 10 20 30 40 26 05 130 Million 12/27/2023")
        Try
            Test_Mode = False
            BothLastADynamic = False
            countTotal15T = 0
            Call New Last15SecondPass().Last15WithSingles_Second_Pass()

            ' There is one count per line of the Top file.
            Assert.Equal(3, countTotal15T)
            ' From index 1, BothLastA_Top lists the white balls of every line in file order and
            ' BothLast_PBA_Top the Powerballs. FirstLastA_Top and SecondLastA_Top hold the tens
            ' and units digits of the first line's balls, so 05 gives 0 and 5.
            Assert.Equal({"05", "12", "23", "34", "45", "01", "17", "28", "39", "60", "09", "10", "20", "30", "40"},
                         BothLastA_Top.Skip(1).Take(15).ToArray())
            Assert.Equal({"07", "11", "26"}, BothLast_PBA_Top.Skip(1).Take(3).ToArray())
            Assert.Equal({"0", "1", "2", "3", "4"}, FirstLastA_Top.Skip(1).Take(5).ToArray())
            Assert.Equal({"5", "2", "3", "4", "5"}, SecondLastA_Top.Skip(1).Take(5).ToArray())

            ' Test mode starts at line TestModeiCount_T.
            Test_Mode = True
            TestModeiCount_T = 2
            Call New Last15SecondPass().Last15WithSingles_Second_Pass()
            ' With TestModeiCount_T = 2, the arrays begin with the second line, 01 17 28 39 60,
            ' and its Powerball 11.
            Assert.Equal({"01", "17", "28", "39", "60"}, BothLastA_Top.Skip(1).Take(5).ToArray())
            Assert.Equal("11", BothLast_PBA_Top(1))
        Finally
            ' Test_Mode and TestModeiCount_T are shared globals, so they are reset for the tests
            ' that follow to run in normal mode.
            Test_Mode = False
            TestModeiCount_T = 0
        End Try
    End Sub
End Class
