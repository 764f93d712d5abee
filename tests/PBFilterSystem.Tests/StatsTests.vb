''' <summary>
''' Runs the stats job on a three-drawing history written to PB_Drawings_Compare.txt and reads the
''' main window's grids it fills. Each test writes checkbox_states.txt to choose which stages run
''' and sets TabStats_Updated to False. It also clears the mdlPublic totals or pair counts an
''' earlier run left, and disposes the main window so a fresh default instance receives the rows.
''' Those resets come before GetUpdateStats; otherwise old totals and rows would be counted again. A
''' second class feeds filter 25's hot/cold result files to the hot/cold neutral stats window and
''' checks the cells it shows.
''' </summary>
Public Class StatsTests
    ''' <summary>
    ''' Each drawing is five balls, Powerball, Power Play, jackpot and date, newest first.
    ''' </summary>
    Private Shared ReadOnly History As String() = {
        "05 12 23 34 45 10 02 $20 Million 12/14/2026",
        "05 13 24 35 46 11 03 $30 Million 12/12/2026",
        "07 12 25 36 47 10 04 $40 Million 12/10/2026"}

    <Fact>
    Public Sub StatsGridsHoldTheCountsOfTheHistory()
        WriteData("Database/PB_Drawings_Compare.txt", History)
        ' The second line ends in a space and the third is empty.
        WriteData("Database/Filters/Smart_List.txt", "05 12 23 34 45 10", "07 13 25 36 47 11 ", "")
        ' The saved options, every stage on but Pairs; the settings window's own boxes (the direct
        ' path, where no splash loaded them) say otherwise.
        WriteData("Database/Login/checkbox_states.txt", "chkShowSplashScreen:False", "chkEnableCount:True", "chkEnableBetweenLast:True",
                  "chkEnableBetweenAverage:True", "chkEnableProbability:True", "chkEnableProbabilityPval:True", "chkEnableHotCold:True",
                  "chkEnablePairs:False", "chkEnableFrequency:True", "chkEnableHistory:True", "cmbLoadingImage:Loading Ball")
        PB_Filter_System.My.Forms.frmLoginSettings.chkEnablePairs.Checked = True
        TabStats_Updated = False
        ' A start-up in an earlier test leaves its stats run's totals (mdlPublic) and grid rows.
        For Each totals In {FirstNumberTotal, SecondNumberTotal, ThirdNumberTotal, ForthNumberTotal, FifthNumberTotal}
            Array.Clear(totals, 0, totals.Length)
        Next
        PB_Filter_System.My.Forms.FrmPBFS.Dispose()
        Dim main = PB_Filter_System.My.Forms.FrmPBFS
        Call New Stats().GetUpdateStats()

        ' The row whose first cell is 5 should count 2, since 5 leads two of the three drawings.
        Dim counts = main.DgvCounts.Rows.Cast(Of DataGridViewRow)().First(Function(r) Val(r.Cells(0).Value) = 5)
        Assert.Equal(2, CInt(Val(counts.Cells(1).Value)))
        ' One history row per drawing.
        Assert.Equal(3, main.DgvHistory.Rows.Cast(Of DataGridViewRow)().Count(Function(r) r.Cells(0).Value IsNot Nothing))
        ' A trailing space and a blank line in the smart list are skipped, not fatal.
        Assert.Equal(1, CInt(CType(main.dgvFrequency.DataSource, DataTable).Rows(4)("Frequency_Pos1")))
        ' Pairs stays empty: the saved file's False wins over the checked box.
        Assert.Empty(main.DgvPairs.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow))
        ' Between Last: row n, column WBk holds the first drawing with n at place k.
        Dim between = Function(n As Integer, k As Integer) CStr(main.DgvAverages.Rows(n - 1).Cells(k).Value)
        ' Drawing 1 has 5 at place 1, giving "1". 7 first leads drawing 3, giving "3". 13 stands
        ' at place 2 in drawing 2, giving "2".
        Assert.Equal({"1", "3", "1", "2", "1", "2", "3"}, {between(5, 1), between(7, 1), between(12, 2), between(13, 2), between(23, 3), between(24, 3), between(25, 3)})
    End Sub

    <Fact>
    Public Sub PairsListEveryPairOfNeighboursOnce()
        ' The history plus a repeat of the newest drawing, so pair 5 12 appears twice.
        WriteData("Database/PB_Drawings_Compare.txt", History.Concat({History(0)}).ToArray())
        WriteData("Database/Login/checkbox_states.txt", "chkShowSplashScreen:False", "chkEnableCount:False", "chkEnableBetweenLast:False",
                  "chkEnableBetweenAverage:False", "chkEnableProbability:False", "chkEnableProbabilityPval:False", "chkEnableHotCold:False",
                  "chkEnablePairs:True", "chkEnableFrequency:False", "chkEnableHistory:False", "cmbLoadingImage:Loading Ball")
        TabStats_Updated = False
        For Each counts In {PairFirstTwoCount, PairSecondTwoCount, PairThirdTwoCount, PairForthTwoCount}
            Array.Clear(counts, 0, counts.Length)
        Next
        PB_Filter_System.My.Forms.FrmPBFS.Dispose()
        Dim main = PB_Filter_System.My.Forms.FrmPBFS
        Call New Stats().GetUpdateStats()

        ' 5 12 and 5 13 share their first number; 5 12 stands twice.
        Assert.Equal({"5 12", "5 13", "7 12"}, main.DgvPairs.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)))
    End Sub
End Class

Public Class HotColdNeutralStatsTests
    <Fact>
    Public Sub HotColdStatsShowFilter25sOutputs()
        ' The line splits into the six numbers and the Hot, Cold and Neutral values, one cell
        ' each.
        WriteData("Database/HotCold/ComparisonResults.txt", "01 02 03 04 05 06 Hot:2 Cold:1 Neutral:3")
        For Each name In {"NumberPredictions", "NumberPredictionsHighScale", "NumberPredictionsScale", "NumberScaleResults"}
            WriteData($"Database/HotCold/{name}.txt", "07: Hot: 1.50, Cold: 0.50, Neutral: 1.00")
        Next
        Dim main = MainWindowOn(5)
        ' Click reaches the handler even where PerformClick would skip the button.
        Click(main.btnHCNStats)
        Dim stats = PB_Filter_System.My.Forms.HotColdNeutralStats
        Dim row = stats.ComparisonResultsDataGridView.Rows(0)
        Assert.Equal({"01 02 03 04 05 06", "2", "1", "3"}, row.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)).ToArray())
        ' The text after "07: " lands in the second cell.
        Assert.Equal("Hot: 1.50, Cold: 0.50, Neutral: 1.00", CStr(stats.NumberScaleResultsDataGridView.Rows(0).Cells(1).Value))
        stats.Close()
    End Sub
End Class
