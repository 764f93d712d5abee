''' <summary>
''' Set Answers Options (FrmPBFS.btnSAO) and each window it opens, on made-up test-mode, failed and
''' SAP files. Several readers use paths relative to the working directory, so it is the program folder.
''' </summary>
Public Class OptionsTests
    ''' <summary>
    ''' Test-mode filter files sit here, one per filter. The Failed subfolder, AllTestMode.txt and
    ''' the TwoTwo outputs also live under it.
    ''' </summary>
    Private Const Tm As String = "Database/Previous/TestMode/"
    ''' <summary>
    ''' The answers folder. SAP files, the SAP subfolder of dated copies, AllSetAnswers.txt and
    ''' UpdateSetAnswersDrawDate.txt live here.
    ''' </summary>
    Private Const Ans As String = "Database/Answers/"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this setup runs before every test.
    ''' </summary>
    Public Sub New()
        Environment.CurrentDirectory = AppDir
        ' Makes each folder the tests touch and empties it of .txt files. Combo lists and counts
        ' then see only what the test writes, plus any file whose name starts with "sAf".
        For Each folder In {"Database/Other", "Database/Filters", Tm, Tm & "Failed/", Ans, Ans & "SAP/"}
            Directory.CreateDirectory(IO.Path.Combine(AppDir, folder))
            For Each f In Directory.GetFiles(IO.Path.Combine(AppDir, folder), "*.txt")
                If Not IO.Path.GetFileName(f).StartsWith("sAf") Then File.Delete(f)
            Next
        Next
        ' Setting a My.Forms default instance to Nothing disposes it, and the next access builds a
        ' new one. Grids, checked boxes and visibility left by an earlier test therefore do not
        ' carry over.
        With PB_Filter_System.My.Forms
            .SetAnswersOptions = Nothing : .SetAnswers = Nothing : .SetAnswersViewResults = Nothing
            .TestModeAnswers = Nothing : .SetAnswersList = Nothing : .SetAnswersLastFailed = Nothing
            .SetAnswersViewStats = Nothing : .frmGetAveragesAnswers = Nothing : .frmBetweenLastSetAnswers = Nothing
            .frmSetAnswerPairsPercentage = Nothing : .frmSetAnswersAllFailed = Nothing : .frmSetAnswersFailedCount = Nothing
            .frmSetAnswersFailedAverage = Nothing : .frmSetAnswersAverageAll = Nothing : .frmTwoTwo = Nothing
        End With
    End Sub

    ''' <summary>The main window's button opens the options window, which lists the files present.</summary>
    Private Function OpenOptions() As SetAnswersOptions
        ' Calls the button's handler directly with no sender, so the main window need not be
        ' shown. The handler leaves the options window as the default instance that is returned.
        PB_Filter_System.My.Forms.FrmPBFS.BtnSAO_Click(Nothing, EventArgs.Empty)
        Return PB_Filter_System.My.Forms.SetAnswersOptions
    End Function

    ''' <summary>The grid's rows (not the new-row line), cells joined by "|".</summary>
    Private Shared Function Grid(dgv As DataGridView) As List(Of String)
        ' Skips the grid's blank new-row line. A cell holding Nothing becomes "", so an empty last
        ' cell shows as a trailing "|".
        Return dgv.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).
            Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) If(c.Value, "").ToString()))).ToList()
    End Function

    ''' <summary>SAP lines as the auto set answers writes them: answer, five balls, PB, date, prize.</summary>
    Private Shared Function Sap(ParamArray answers As Integer()) As String()
        ' The "000" format pads each answer to three digits: Sap(4, 33) gives "004 07 14 21 28 35
        ' 09 12/14/2024 $20" and "033 ...". Every line shares the same drawing, so only the answer
        ' differs.
        Return answers.Select(Function(a) $"{a:000} 07 14 21 28 35 09 12/14/2024 $20").ToArray()
    End Function

    <Fact>
    Public Sub OptionsWindowListsTheFilesAndItsListsShowThem()
        ' Each combo should list the files of its own folder by name without ".txt": Filter3 for
        ' test mode, Filter5 for failed, the dated copy for cmbVSA, SAP2 for cmbACPA.
        WriteData(Tm & "Filter3.txt", "12 01 02 03 04 05", "13 06 07 08 09 10")
        ' These lines end in a space, which the last-failed grid shows as an extra empty cell,
        ' hence the trailing "|" expected below.
        WriteData(Tm & "Failed/Filter5.txt", "06 01 02 03 04 05 ", "07 11 12 13 14 15 ")
        WriteData(Ans & "SAP/12-14-2024.txt", Sap(4, 33))
        WriteData(Ans & "SAP2.txt", Sap(4))
        Dim o = OpenOptions()
        Assert.True(o.Visible)
        Assert.Equal({"Filter3"}, o.cmbTMA.Items.Cast(Of String)())
        Assert.Equal({"Filter5"}, o.cmbMCFSA.Items.Cast(Of String)())
        Assert.Equal({"12-14-2024"}, o.cmbVSA.Items.Cast(Of String)())
        Assert.Equal({"SAP2"}, o.cmbACPA.Items.Cast(Of String)())

        ' Picking an entry loads that file into its own window's grid, one space-separated field
        ' per cell.
        o.cmbTMA.SelectedIndex = 0
        Assert.Equal({"12|01|02|03|04|05", "13|06|07|08|09|10"}, Grid(PB_Filter_System.My.Forms.TestModeAnswers.dgvTMA))
        o.cmbVSA.SelectedIndex = 0
        ' The list window keeps only the answer and the five balls. The Powerball, date and prize
        ' of each SAP line do not appear.
        Assert.Equal({"004|07|14|21|28|35", "033|07|14|21|28|35"}, Grid(PB_Filter_System.My.Forms.SetAnswersList.dgvSetAL))
        o.cmbMCFSA.SelectedIndex = 0
        Assert.Equal({"06|01|02|03|04|05|", "07|11|12|13|14|15|"}, Grid(PB_Filter_System.My.Forms.SetAnswersLastFailed.dgvMostCommonFailed))

        ' The two auto set answers boxes exclude each other: checking Count unchecks Cycle.
        o.ckBoxAutoSetAnswersCycle.Checked = True
        o.ckBoxAutoSetAnswersCount.Checked = True
        Assert.False(o.ckBoxAutoSetAnswersCycle.Checked)
        ' Closing disposes the window rather than hiding it, so the next OpenOptions gets a new
        ' one.
        o.btnSAOClose.PerformClick()
        Assert.True(o.IsDisposed)
    End Sub

    <Fact>
    Public Sub PreviousAnswersShowSapAndSaveAllSetAnswers()
        WriteData(Ans & "SAP.txt", Sap(4, 33))
        Dim o = OpenOptions()
        o.btnViewPreviousAnswers.PerformClick()
        Dim v = PB_Filter_System.My.Forms.SetAnswersViewResults
        ' The previous-answers grid numbers the rows from 01 and splits the line into cells. The
        ' date and prize stay together in the last cell, giving nine cells a row.
        Assert.Equal({"01|004|07|14|21|28|35|09|12/14/2024 $20", "02|033|07|14|21|28|35|09|12/14/2024 $20"}, Grid(v.dgvSAVR))
        Answering(DialogResult.OK, Sub() v.btnSavePSA_a.PerformClick())
        ' The saved file writes each cell followed by a space. The last line is nine spaces, one
        ' per cell of an empty nine-cell row.
        Assert.Equal({"01 004 07 14 21 28 35 09 12/14/2024 $20 ", "02 033 07 14 21 28 35 09 12/14/2024 $20 ", "         "},
                     ReadData(Ans & "AllSetAnswers.txt"))
    End Sub

    <Fact>
    Public Sub TestModeStatsWindowsCountTheAnswers()
        ' The first field of each line is the answer: Filter1 holds 5, 5, 7 and Filter2 holds 5,
        ' 9.
        WriteData(Tm & "Filter1.txt", "5 01 02 03 04 05", "5 01 02 03 04 05", "7 01 02 03 04 05")
        WriteData(Tm & "Filter2.txt", "5 01 02 03 04 05", "9 01 02 03 04 05")
        Dim o = OpenOptions()
        o.btnSAStats.PerformClick()
        ' One row per filter and answer, with its count, ordered by filter then answer: Filter1
        ' has 5 twice and 7 once; Filter2 has 5 and 9 once each.
        Assert.Equal({"1|5|2", "1|7|1", "2|5|1", "2|9|1"}, Grid(PB_Filter_System.My.Forms.SetAnswersViewStats.dgvViewStats))
        Assert.Equal({"Filter,Answer,Count", "1,5,2"}, SavedAs(PB_Filter_System.My.Forms.SetAnswersViewStats.btnSave).Take(2))
        o.btnSetAnswersPer.PerformClick()
        ' Answer 5 occurs three times over both filters: 3 / 29 on each of its rows.
        Assert.Equal({"1|5|2|0.1", "1|7|1|0.03", "2|5|1|0.1", "2|9|1|0.03"}, Grid(PB_Filter_System.My.Forms.frmGetAveragesAnswers.dgvGetAverageAnswer))
        ' 3 / 29 = 0.1034 shows as 0.1 and 1 / 29 = 0.0345 shows as 0.03: two decimal places,
        ' trailing zero dropped.
        Assert.Equal({"Filter,Answer,Count,Average", "1,5,2,0.1"}, SavedAs(PB_Filter_System.My.Forms.frmGetAveragesAnswers.btnSave).Take(2))
        o.btnSABLV.PerformClick()
        ' One row per answer over both filters, led by the filter it was last seen in. Answer 5
        ' now counts 3, its two Filter1 lines plus its Filter2 line.
        Assert.Equal({"2|5|3|2|1", "1|7|1|1|1", "2|9|1|2|2"}, Grid(PB_Filter_System.My.Forms.frmBetweenLastSetAnswers.dgvBLSA))
        Assert.Equal({"Filter,Answer,Count,Last Seen,Gap", "2,5,3,2,1"}, SavedAs(PB_Filter_System.My.Forms.frmBetweenLastSetAnswers.btnSave).Take(2))

        ' Most common: 5 (3 times), 7, 9 -> one pair 5/7 into sAF1/sAF1b.
        o.btnUseMostCommonSA.PerformClick()
        Dim sa = PB_Filter_System.My.Forms.SetAnswers
        ' Using the most common answers also shows the SetAnswers window.
        Assert.True(sa.Visible)
        Assert.Equal("5", sa.sAF1.Text)
        Assert.Equal("7", sa.sAF1b.Text)
    End Sub

    <Fact>
    Public Sub PairsPercentWindowShowsThePairsAndSavesThem()
        ' Writes 29 filter files. File n holds answers n and n + 1, so neighbouring files share
        ' one answer: file 1 {1, 2}, file 2 {2, 3}.
        For n = 1 To 29
            WriteData(Tm & $"Filter{n}.txt", $"{n} 01 02 03 04 05", $"{n + 1} 01 02 03 04 05")
        Next
        ' The percentage calculation runs first, and the pairs window opened next is expected to
        ' show pairs drawn from these 29 files.
        Call New SetAnswerPercentageCode().SetAnswerPercentage()
        Dim o = OpenOptions()
        o.btnSARTp.PerformClick()
        Dim p = PB_Filter_System.My.Forms.frmSetAnswerPairsPercentage
        Assert.True(p.Visible)
        ' Pair "1 2" stands on one of the two lines files 1 and 2 share.
        Assert.StartsWith("1 2|50%|2 3|50%|", Grid(p.dgvSATp)(0))
        Answering(DialogResult.OK, Sub() p.btnSave.PerformClick())
        Dim saved = ReadData("Database/Other/PairsPercent.txt")
        ' The saved CSV starts with a header naming each pair column, then the grid rows joined by
        ' commas.
        Assert.StartsWith("Pairs: (1-2),Percent:,Pairs: (2-3)", saved(0))
        Assert.StartsWith("1 2,50%,2 3,50%,", saved(1))
        ' The saved file holds 101 lines: the header plus 100 more.
        Assert.Equal(101, saved.Length)
    End Sub

    <Fact>
    Public Sub SapReportsListFailuresCountsAndAverages()
        ' Position 2 accepts 33 to 34 (and 34 to 37): 50 fails; position 1 accepts 1 to 5.
        WriteData(Ans & "SAP1.txt", Sap(1, 50))
        ' SAP2's 34 lies inside position 2's range, so only SAP1's 50 should reach the all-failed
        ' list.
        WriteData(Ans & "SAP2.txt", Sap(1, 34))
        ' SAP.txt holds 31 lines: thirty 1s, then 50.
        WriteData(Ans & "SAP.txt", Sap(Enumerable.Repeat(1, 30).Concat({50}).ToArray()))
        Dim o = OpenOptions()
        o.btnSetAnswersFailedAll.PerformClick()
        ' The single failed row holds the position, its accepted range "033 to 034", the SAP
        ' line's fields, and a last cell of 0.
        Assert.Equal({"2|033 to 034|050|07|14|21|28|35|09|12/14/2024 $20|0"}, Grid(PB_Filter_System.My.Forms.frmSetAnswersAllFailed.DgvSetAnswersAllFailed))
        o.btnSAFailedCount.PerformClick()
        ' Each position holds to its own range: SAP.txt's 1 fails at positions 2 to 29 but 14 and 18.
        Dim failed = Grid(PB_Filter_System.My.Forms.frmSetAnswersFailedCount.dgvFailedCount)
        ' 27 rows: the 26 positions from 2 to 29 other than 14 and 18 where SAP.txt's 1 fails,
        ' plus the row for 50 at position 2.
        Assert.Equal(27, failed.Count)
        Assert.Contains("2|50|2", failed)
        Assert.Contains("4|1|1", failed)
        Assert.DoesNotContain("14|1|1", failed)
        ' The saved file is a header, then each grid row with "|" turned into ",".
        Assert.Equal({"Filter,Answer,Failed Count"}.Concat(failed.Select(Function(r) r.Replace("|", ","))), SavedAs(PB_Filter_System.My.Forms.frmSetAnswersFailedCount.btnSave))
        o.btnSAFailedAverages.PerformClick()
        Dim fa = Grid(PB_Filter_System.My.Forms.frmSetAnswersFailedAverage.dgvFailedAverage)
        ' Expects 29 rows. Position 1's row has empty first and third cells yet still shows its
        ' range "001 to 001".
        Assert.Equal(29, fa.Count)
        Assert.Matches("^2\|[^|]*\|050\|033 to 034\|", fa(1))
        Assert.Matches("^\|[^|]*\|\|001 to 001\|", fa(0))
        o.btnSetAnswersAveragesAll.PerformClick()
        Dim aa = Grid(PB_Filter_System.My.Forms.frmSetAnswersAverageAll.dgvAverageAll)
        ' Rows group by filter group and answer, with count and average. A row whose values are
        ' all one answer averages to that answer: 50 gives 50.
        Assert.Equal({"1|1|2|1", "2|1|1|1", "2|50|1|50", "3|1|1|1"}, aa.Take(4))
        Assert.Equal(30, aa.Count)
        ' The saved header and every saved row end in a comma.
        Assert.Equal({"Filter Group,Answer,Count,Average,", "1,1,2,1,"}, SavedAs(PB_Filter_System.My.Forms.frmSetAnswersAverageAll.btnSave).Take(2))
    End Sub

    ''' <summary>An AllTestMode.txt line with value k at the reader's k-th column.</summary>
    Private Shared Function TestModeRow(first As Integer) As String
        ' The 1-based column where the reader finds each of the 29 fields. CopyTo is 0-based, so
        ' field k goes to index starts(k) - 1: field 1's "2" lands at index 5.
        Dim starts = {1, 6, 11, 16, 21, 26, 30, 35, 40, 44, 49, 54, 59, 64, 69, 74, 79, 84, 89, 94, 99, 103, 108, 113, 118, 123, 128, 133, 137}
        ' 141 characters leave room for the last field: "29" at column 137 fills columns 137 and
        ' 138.
        Dim line = New String(" "c, 141).ToCharArray()
        For k = 0 To 28
            ' Field 0 takes the given first value, and field k takes k + 1. TestModeRow(8) reads
            ' 8, 2, 3, ..., 29.
            Dim v = If(k = 0, first, k + 1).ToString()
            v.CopyTo(0, line, starts(k) - 1, v.Length)
        Next
        Return New String(line)
    End Function

    <Fact>
    Public Sub TwoTwoWindowsCountPairsAndSave()
        ' Two rows start with 1 and one with 8, so pair "1 2" should stand in two rows and "8 2"
        ' in one.
        WriteData(Tm & "AllTestMode.txt", TestModeRow(1), TestModeRow(1), TestModeRow(8))
        Dim o = OpenOptions()
        o.Button1.PerformClick()
        Dim t = PB_Filter_System.My.Forms.frmTwoTwo
        Dim rows = Grid(t.dgvMCABS)
        Assert.Equal(3, rows.Count)
        ' Each pair's count of rows comes before it: "1 2" in two rows, "2 3" in all three. The
        ' first row ends with the pair "25 26" and no count after it.
        Assert.StartsWith("2|1 2|3|2 3|", rows(0))
        Assert.StartsWith("1|8 2|3|2 3|", rows(2))
        Assert.EndsWith("|24 25|3|25 26", rows(0))
        Answering(DialogResult.OK, Sub() t.btnSave.PerformClick())
        ' The saved file joins each row's cells with spaces.
        Assert.StartsWith("2 1 2 3 2 3 ", ReadData(Tm & "TwoTwo.txt")(0))

        ' Sort opens a no-repeat window that is not a My.Forms default. It is taken as the newest
        ' frmTwoTwoNoRepeat among the open forms.
        t.btnSort.PerformClick()
        Dim nr = Application.OpenForms.OfType(Of frmTwoTwoNoRepeat)().Last()
        Dim nrows = Grid(nr.dgvMCABSNR)
        Assert.Equal(3, nrows.Count)
        Assert.StartsWith("1|8 2|3|2 3|", nrows(2))
        Assert.EndsWith("|24 25|3|25 26", nrows(0))
        Answering(DialogResult.OK, Sub() nr.btnSave.PerformClick())
        ' The saved line is the first grid row with "|" turned into spaces and a trailing space.
        Assert.Equal(nrows(0).Replace("|", " ") & " ", ReadData(Tm & "TwoTwoNoRepeat.txt")(0))
        ' Closed by hand, since the constructor's reset does not cover this window.
        nr.Close()
    End Sub

    <Fact>
    Public Sub SavedSetLoadsIntoSetAnswersOnTheSettingsTab()
        WriteData(Ans & "SAP1.txt", Sap(7, 42, 128))
        Dim o = OpenOptions()
        ' Choosing SAP1 copies each answer into both boxes of its pair (sAFn and sAFnb). It also
        ' switches the main window to tab index 4.
        o.cmbACPA.SelectedIndex = 0
        Dim sa = PB_Filter_System.My.Forms.SetAnswers
        Assert.Equal({"7", "7", "42", "42", "128", "128"}, {sa.sAF1.Text, sa.sAF1b.Text, sa.sAF2.Text, sa.sAF2b.Text, sa.sAF3.Text, sa.sAF3b.Text})
        Assert.Equal(4, PB_Filter_System.My.Forms.FrmPBFS.tabPBFS.SelectedIndex)
        Assert.True(sa.Visible)
    End Sub

    ''' <summary>
    ''' The current drawing's answers: the filter chain (cmdStartm) does not run while the main window is
    ''' not shown, so SATM holds the answers a finished run leaves; the click pads and saves them.
    ''' </summary>
    <Fact>
    Public Sub AutoSetAnswersSavesTheCurrentDrawingOnce()
        ' A main window an earlier test left shown would run the chain: a fresh one is not shown.
        PB_Filter_System.My.Forms.FrmPBFS.Dispose()
        Dim main = PB_Filter_System.My.Forms.FrmPBFS
        ' These labels give the drawing that ends each saved SAP line: balls 7 14 21 28 35,
        ' Powerball 9, the date and the prize, as Sap formats them.
        main.lblWb1.Text = "7" : main.lblWb2.Text = "14" : main.lblWb3.Text = "21" : main.lblWb4.Text = "28"
        main.lblWb5.Text = "35" : main.lblPb.Text = "9" : main.lblDd.Text = "12/14/2024" : main.Label11.Text = "$20"
        ' SATM(1) to SATM(29) hold "1" to "29", which the save pads to 001 to 029.
        For n = 1 To 29 : mdlPublic.SATM(n) = CStr(n) : Next
        ' With SAP1 present, the test expects the new set in SAP2 and the list to read SAP1, SAP2.
        WriteData(Ans & "SAP1.txt", Sap(1))
        Dim o = OpenOptions()

        o.btnAutoSA.PerformClick()   ' no date file: nothing is calculated
        Assert.False(File.Exists(IO.Path.Combine(AppDir, Ans & "SAP.txt")))

        WriteData(Ans & "UpdateSetAnswersDrawDate.txt")   ' the shipped seed: empty
        o.btnAutoSA.PerformClick()
        ' The expected lines are 29 of them, answers 001 to 029 on the same drawing.
        Dim expected = Sap(Enumerable.Range(1, 29).ToArray())
        Assert.Equal(expected, ReadData(Ans & "SAP.txt"))
        Assert.Equal(expected, ReadData(Ans & "SAP/12-14-2024.txt"))
        Assert.Equal(expected, ReadData(Ans & "SAP2.txt"))
        ' The smart test list gets the drawing's six numbers, two digits each, as its first line.
        Assert.Equal("07 14 21 28 35 09", ReadData("Database/Filters/Smart_List_Test.txt")(0))
        ' The date file now holds the drawing date. The next click finds it and writes nothing
        ' more, so SAP.txt stays at 29 lines.
        Assert.Equal("12/14/2024", ReadData(Ans & "UpdateSetAnswersDrawDate.txt")(0))
        Assert.Equal({"SAP1", "SAP2"}, o.cmbACPA.Items.Cast(Of String)())

        Answering(DialogResult.OK, Sub() o.btnAutoSA.PerformClick())   ' same drawing: up to date
        Assert.Equal(29, ReadData(Ans & "SAP.txt").Length)
        ' The main window's own save keeps all 29 answers, a line each, in the next SAP file.
        main.SaveFilteredResults()
        ' The main window's save writes SAP3 without the prize. It appends the same 29 answers to
        ' SAP.txt, giving 29 + 29 = 58 lines.
        Assert.Equal(Enumerable.Range(1, 29).Select(Function(n) $"{n:000} 07 14 21 28 35 09 12/14/2024"), ReadData(Ans & "SAP3.txt"))
        Assert.Equal(58, ReadData(Ans & "SAP.txt").Length)
        ' Checking one way of setting the scale unchecks the other, and leaves itself checked.
        o.ckBoxAutoSetAnswersCycle.Checked = True
        o.ckBoxAutoSetAnswersCount.Checked = True
        Assert.False(o.ckBoxAutoSetAnswersCycle.Checked)
        Assert.True(o.ckBoxAutoSetAnswersCount.Checked)
        o.ckBoxAutoSetAnswersCount.Checked = False
        ' Restores these main-window settings and mdlPublic.AutoSetA, which outlive this test.
        main.chkAll.Checked = False : main.chkBoxSL.Checked = False : main.tabPBFS.SelectedIndex = 0 : mdlPublic.AutoSetA = False
    End Sub

    <Fact>
    Public Sub OtherButtonsOpenTheirWindows()
        Dim o = OpenOptions()
        ' SetAnswers may open as more than one instance, so any visible one passes.
        o.btnSetAanswers.PerformClick()
        Assert.Contains(Application.OpenForms.OfType(Of SetAnswers)(), Function(f) f.Visible)
        o.btnViewAllTMA.PerformClick()
        Assert.True(PB_Filter_System.My.Forms.TestModeAnswersAll.Visible)
        ' Closes every SetAnswers instance and hides TestModeAnswersAll, since the constructor
        ' does not reset that window.
        For Each f In Application.OpenForms.OfType(Of SetAnswers)().ToList() : f.Close() : Next
        PB_Filter_System.My.Forms.TestModeAnswersAll.Hide()
    End Sub
End Class
