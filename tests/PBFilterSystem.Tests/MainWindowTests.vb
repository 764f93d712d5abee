''' <summary>
''' The main window's buttons: create master database, defaults, check results (start,
''' view, close), prize chart and select resume, clicked on the shown window.
''' </summary>
Public Class MainWindowTests
    ''' <summary>
    ''' The list the check tests read. Each test that writes it deletes it at the end.
    ''' </summary>
    Private Const CheckList As String = "Database/Filters/lotto_filter98.txt"

    ''' <summary>
    ''' Runs action while a timer answers the modal boxes it opens, in turn, with answers. Returns
    ''' how many boxes were answered.
    ''' </summary>
    Private Shared Function AnsweringInTurn(action As Action, ParamArray answers As DialogResult()) As Integer
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        ' Each newly seen modal box takes the next answer from the queue.
        Dim queue As New Queue(Of DialogResult)(answers)
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each box In Application.OpenForms.Cast(Of Form)().ToList()
                                            If box.Modal AndAlso seen.Add(box) Then box.DialogResult = queue.Dequeue()
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
        ' The count of answers used. For example, passing Yes and No when only one box opens
        ' returns 1.
        Return answers.Length - queue.Count
    End Function

    ''' <summary>
    ''' Checks a list of two lines against the drawing 5 12 23 34 45 PB 7 (Power Play 2): the first
    ''' line matches three white balls and the Powerball, the second nothing.
    ''' </summary>
    Private Shared Function CheckWinningList() As FrmPBFS
        ' Against 5 12 23 34 45 PB 7, the first line matches 5, 12, 23 and 07. The second line
        ' matches nothing.
        WriteData(CheckList, "05 12 23 40 50 07", "01 02 03 04 06 09")
        Dim main = MainWindowOn(0)
        main.lblWb1.Text = "5" : main.lblWb2.Text = "12" : main.lblWb3.Text = "23"
        main.lblWb4.Text = "34" : main.lblWb5.Text = "45" : main.lblPb.Text = "7" : main.lblPp.Text = "2"
        main.tabPBFS.SelectedIndex = 2
        ' The list is named without its .txt ending.
        main.cmbFilter.Text = "lotto_filter98"
        main.btnCheck_Results_Start.PerformClick()
        Return main
    End Function

    <Fact>
    Public Sub CreateMasterDatabaseWritesAscendingLinesWithAPowerballInRange()
        Dim main = MainWindowOn(4)
        main.txtFirstNumberMaxMD.Text = "2" : main.txtSecondNumberMaxMD.Text = "4" : main.txtThirdNumberMaxMD.Text = "12"
        main.txtForthNumberMaxMD.Text = "21" : main.txtFifthNumberMaxMD.Text = "37" : main.txtPoweBallMaxMD.Text = "3"
        WriteData("Database/Filters/Smart_List.txt", "old")

        ' Declining the question leaves the list as it is.
        Assert.Equal(1, AnsweringInTurn(Sub() main.btnCreate.PerformClick(), DialogResult.No))
        Assert.Equal({"old"}, ReadData("Database/Filters/Smart_List.txt"))

        ' A filter run leaves its count in ResultsSave; the new list still starts at its first line.
        ResultsSave = 5
        ' Yes lets the list be replaced, and the second box is answered No.
        Assert.Equal(2, AnsweringInTurn(Sub() main.btnCreate.PerformClick(), DialogResult.Yes, DialogResult.No))
        Dim lines = ReadData("Database/Filters/Smart_List.txt")
        Assert.Equal(32, lines.Length) ' 2 choices for each of the five positions
        Assert.Equal(32, lines.Distinct().Count())
        For Each line In lines
            Assert.Matches("^\d\d \d\d \d\d \d\d \d\d \d\d$", line)
            Dim n = line.Split(" "c).Select(Function(v) CInt(v)).ToArray()
            ' The five white balls must rise strictly. The last ball comes out 36 or 37, and the
            ' Powerball 1 to 3.
            Assert.True(n(0) < n(1) AndAlso n(1) < n(2) AndAlso n(2) < n(3) AndAlso n(3) < n(4), line)
            Assert.InRange(n(4), 36, 37)
            Assert.InRange(n(5), 1, 3)
        Next
        ' This puts back the number boxes changed above.
        main.BtnDefaults_Click(Nothing, Nothing)
        DeleteData("Database/Filters/Smart_List.txt")
    End Sub

    <Fact>
    Public Sub DefaultsRestoreTheSettingsNumberBoxes()
        Dim main = MainWindowOn(4)
        Dim boxes = {main.txtFirstNumberMinMD, main.txtSecondNumberMinMD, main.txtThirdNumberMinMD, main.txtForthNumberMinMD,
                     main.txtFifthNumberMinMD, main.txtFirstNumberMaxMD, main.txtSecondNumberMaxMD, main.txtThirdNumberMaxMD,
                     main.txtForthNumberMaxMD, main.txtFifthNumberMaxMD, main.txtPoweBallMaxMD}
        For Each box In boxes
            box.Text = "7"
        Next
        main.btnDefaults.PerformClick()
        ' The expected values are the five minimums, then the five maximums, then the Powerball
        ' maximum.
        Assert.Equal({"1", "3", "8", "19", "31", "50", "59", "60", "68", "69", "29"}, boxes.Select(Function(b) b.Text).ToArray())
    End Sub

    <Fact>
    Public Sub CheckResultsShowsTheMatchesAndPrizeOfAWinningLine()
        Dim main = CheckWinningList()
        Assert.Equal({"05", "12", "23", "34", "45", "07"}, {main.WB1.Text, main.WB2.Text, main.WB3.Text, main.WB4.Text, main.WB5.Text, main.PBR.Text})
        Assert.Equal("2", main.lblTotalF.Text)
        Assert.Equal("1", main._lblNumbers_6.Text) ' 3 numbers and the Powerball
        Assert.Equal("1", main.RsTotal.Text)
        Assert.Equal("Match! (PB 3)", main.lblMatchR.Text)
        ' Three white balls plus the Powerball pay 7. Power Play 2 doubles that to 14, and two
        ' lines at 2 each cost 4.
        Assert.Equal(Format(7, "Currency"), main.lblw.Text)
        Assert.Equal(Format(14, "Currency"), main.lblwpp.Text) ' Power Play 2
        Assert.Equal(Format(4, "Currency"), main.lblCost.Text)

        ' With no list chosen, a message and no check.
        main.BtnCheck_Results_Close_Click(Nothing, Nothing)
        ' The close cleared cmbFilter, so Start shows one message and lblTotalF stays 0.
        Assert.Equal(1, AnsweringInTurn(Sub() main.btnCheck_Results_Start.PerformClick(), DialogResult.OK))
        Assert.Equal("0", main.lblTotalF.Text)

        ' Without a subscription the Alt-key call (Alt+T) does not check either.
        main.cmbFilter.Text = "lotto_filter98"
        ' Turning the activation controls off stands for an unpaid account, and the Alt+T handler
        ' is called directly.
        main.SetActivationControls(False)
        main.FrmPBFS_KeyDown(main, New KeyEventArgs(Keys.Alt Or Keys.T))
        Assert.Equal("0", main.lblTotalF.Text)
        main.SetActivationControls(True)
        DeleteData(CheckList)
    End Sub

    <Fact>
    Public Sub ViewResultsListsTheLinesTheCheckMatched()
        Dim main = CheckWinningList()
        main.btnView_Results.PerformClick()
        Dim grid = PB_Filter_System.My.Forms.ViewResults.DgvView_Results
        Assert.Equal(1, grid.Rows.Count)
        Dim cells = grid.Rows(0).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)).ToArray()
        ' Only the winning line is listed. Its unmatched balls, 40 and 50, are left empty, and the
        ' row ends with the plain and Power Play prizes.
        Assert.Equal({"05", "12", "23", Nothing, Nothing, "07", Format(7, "Currency"), Format(14, "Currency")}, cells)
        PB_Filter_System.My.Forms.ViewResults.Close()
        DeleteData(CheckList)
    End Sub

    <Fact>
    Public Sub CloseResetsTheCheckResultsTab()
        Dim main = CheckWinningList()
        main.btnCheck_Results_Close.PerformClick()
        Assert.Equal({"0", "0", "0", "0", "0", "0"}, {main.T1.Text, main.T2.Text, main.T3.Text, main.T4.Text, main.T5.Text, main.T6.Text})
        Assert.False(main.T1.Enabled)
        Assert.Equal("0", main._lblNumbers_6.Text)
        Assert.Equal("0", main.RsTotal.Text)
        Assert.Equal("0", main.lblTotalF.Text)
        Assert.Equal("0.00", main.lblw.Text)
        Assert.Equal("0.00", main.lblwpp.Text)
        Assert.Equal("", main.lblMatchR.Text)
        Assert.Equal("", main.cmbFilter.Text)
        DeleteData(CheckList)
    End Sub

    <Fact>
    Public Sub PrizeChartShowsAndHides()
        Dim main = MainWindowOn(2)
        Assert.False(main.Prize_Chart.Visible)
        ' The chart sits on the check-results tab, with its close button and picture inside it.
        Assert.Same(main.tabCheck_Results, main.Prize_Chart.Parent)
        Assert.Same(main.Prize_Chart, main.Button11.Parent)
        Assert.Same(main.Prize_Chart, main.PictureBox4.Parent)
        main.btnPrize_Chart.PerformClick()
        Assert.True(main.Prize_Chart.Visible)
        main.Button11.PerformClick()
        Assert.False(main.Prize_Chart.Visible)

        ' The arrows hide it too when moving to another tab.
        main.btnPrize_Chart.PerformClick()
        ' The left arrow moves from tab 2 to tab 1 and hides the chart.
        main.PicBackLeft_Click(Nothing, Nothing)
        Assert.Equal(1, main.tabPBFS.SelectedIndex)
        Assert.False(main.Prize_Chart.Visible)
    End Sub

    <Fact>
    Public Sub SelectResumeMakesTheNextRunReadThatList()
        WriteData(CheckList, "05 12 23 40 50 07")
        Dim main = MainWindowOn(4)
        ' FilterResumeClicked is shared state, so it is set here and reset at the end.
        FilterResumeClicked = False
        main.chkBoxMD.Checked = True

        ' Nothing chosen: a message, and the run keeps its mode's list.
        main.CmbResume.Text = String.Empty
        Assert.Equal(1, AnsweringInTurn(Sub() main.btnSelectResume.PerformClick(), DialogResult.OK))
        ' With no resume chosen, GetFilterFileName returns the mode's own list.
        Assert.Equal("Smart_List.txt", GetFilterFileName("x"))

        ' This fills CmbResume with entries such as "lotto_filter98 - Created on ...".
        main.Update_Check_numbers()
        main.CmbResume.SelectedItem = main.CmbResume.Items.Cast(Of String)().First(Function(item) item.StartsWith("lotto_filter98 - Created on "))
        main.btnSelectResume.PerformClick()
        Assert.True(FilterResumeClicked)
        Assert.Equal("lotto_filter98.txt", GetFilterFileName("x"))
        ' Each visit to the Settings tab lists each list once.
        main.TabSetings_Click(Nothing, EventArgs.Empty)
        main.TabSetings_Click(Nothing, EventArgs.Empty)
        ' Two visits to the Settings tab must still list lotto_filter98 only once.
        Assert.Equal(1, main.CmbResume.Items.Cast(Of String)().Count(Function(item) item = "lotto_filter98"))
        FilterResumeClicked = False
        main.chkBoxMD.Checked = False
        DeleteData(CheckList)
    End Sub

    <Fact>
    Public Sub ActivateAndRegisterOpenTheUsersPaymentPageInTheBrowser()
        username = "bob"
        ' Each page carries the signed-in username as its query value. HandedToXdgOpen returns
        ' what would have been handed to the browser.
        Assert.Equal(ServiceUrl("https://lottery-tools.example/payment.php?username=bob"), HandedToXdgOpen(Sub() FrmPBFS.LnkActivateMain_LinkClicked(Nothing, Nothing)))
        Using register As New frmRegister
            register.Show()
            Assert.Equal(ServiceUrl("https://app-portal.example/payment.php?username=bob"), HandedToXdgOpen(Sub() register.btnRegister.PerformClick()))
        End Using
    End Sub
End Class
