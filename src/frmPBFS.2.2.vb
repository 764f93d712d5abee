' Holds the main form's helpers for saving drawing results, finishing a database update, scraping
' the latest draw from two web pages, moving between tabs, timing a filter run and saving set
' answers. Several paths share form labels and module fields: the scraper fills lblWb1 to lblWb5,
' lblPb and lblDd, and the answer-saving methods then read those labels when they write files. The
' auto set-answers click runs in a fixed order: date check, number padding, the smart list file,
' the filter run, then saving results. Control enabling is toggled as a group before and after
' long runs so that only pause stays usable.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.IO
Imports System.Net
Imports Newtonsoft.Json

Partial Public Class frmPBFS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Function to save filtered drawing results to a text file with optional jackpot information.
    ''' </summary>
    ''' <param name="outputPath">Path to the output file.</param>
    ''' <param name="drawingDetails">List of drawing details (arrays of strings).</param>
    ''' <param name="includeJackpot">Boolean flag to indicate if jackpot information should be included.</param>
    Public Sub SaveToFile(outputPath As String, drawingDetails As List(Of String()), includeJackpot As Boolean)
        ' Use a StreamWriter to write data to the output file
        Using writer As New IO.StreamWriter(outputPath, True)
            ' Each array is read by position: 0 is the date, 1 to 5 the white numbers, 6 the red
            ' ball, 7 the sets and 8 the jackpot, so shorter arrays throw an index error. The
            ' writer opens in append mode, so repeated calls add lines to an existing file.
            For Each drawing In drawingDetails
                ' Extract white numbers, red powerball, sets, and jackpot
                Dim whiteNumbers As List(Of String) = drawing.Skip(1).Take(5).Select(Function(num) If(IsNumeric(num) AndAlso CInt(num) < 10, $"0{num}", num)).ToList()
                ' Single-digit numeric values get a leading zero, so "7" becomes "07", while "12"
                ' or non-numeric text pass through unchanged.
                Dim redPowerball As String = If(IsNumeric(drawing(6)) AndAlso CInt(drawing(6)) < 10, $"0{drawing(6)}", drawing(6))

                ' Save the white numbers and red powerball to the file
                Dim line As String = $"{String.Join(" ", whiteNumbers)} {redPowerball}"

                ' If jackpot information is included, save the jackpot sets and jackpot value
                If includeJackpot Then
                    Dim jackpotSets As String = If(IsNumeric(drawing(7)) AndAlso CInt(drawing(7)) < 10, $"0{drawing(7)}", drawing(7))
                    ' Any existing "Million" is stripped and re-added so the suffix appears once,
                    ' for example "250 Million" becomes "250" and then "250 Million".
                    Dim jackpotPrice As String = $"{drawing(8).Replace("Million", "").Trim()} Million"
                    ' DateTime.Parse throws if column 0 is not a date, which stops the loop and
                    ' leaves the lines already written in the file.
                    Dim drawingDate As String = DateTime.Parse(drawing(0)).ToString("MM/dd/yyyy")
                    line &= $" {jackpotSets} {jackpotPrice} {drawingDate}"
                End If

                ' Write the line to the output file
                writer.WriteLine(line)
            Next
        End Using
    End Sub



    ''' <summary>
    ''' Marks the database as updated, then, if the user agrees, recalculates all stats in a fixed
    ''' order before re-enabling the form.
    ''' </summary>
    Public Sub FinalizeUpdate()
        Database_Updated = True
        ' Writing the Boolean produces the text "True", and the False argument overwrites any
        ' earlier flag.
        Using Stream As New IO.StreamWriter(My.Application.Info.DirectoryPath + "/Database/Updated_Database.txt", False)
            Stream.Write(Database_Updated)
        End Using
        picUpdateWait.Visible = False
        Label8.Text = "Update Finished..." + vbLf + vbLf + "Successfully!"
        _ddp = 0
        ' Answering No leaves the stats to be rebuilt on the next load, so nothing below runs.
        If CustomMessageBox.Show("(Yes) To Update Now." + vbCrLf + vbCrLf + "(No) To Update on next load.", "Update Stats Now?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            tabPBFS.SelectedIndex = 0
            ' The tab control and the clock timer are disabled during the calculations so the user
            ' cannot start another action while stats are rebuilt.
            Me.tabPBFS.Enabled = False
            Timer1.Enabled = False
            Dim MyStats As New Stats
            MyStats.GetUpdateStats()

            lblInformation.Text = "Please Wait... (Calculating Test Mode Stats)"
            Dim MyRunTestMode As New TestModeAnswersAllCode
            MyRunTestMode.CalculateTestModeAnswers()
            Dim MysetanswersTestMode As New SetAnswersStatsCode
            MysetanswersTestMode.SetAnswersStats()

            ' The last-15 pass needs the CKF file; when it is missing the update button handler
            ' and the database update button are both triggered, and the method exits before the
            ' second pass runs.
            If System.IO.File.Exists(CKF) Then
                Dim my15 As New Last15
                my15.Last15WithSingles()
            Else
                MsgBox("Error: Database File Not Found (Running Update Database)")
                BtnUpdatePB_Numbers_Click(btnUpdatePB_Numbers, System.EventArgs.Empty)
                System.Windows.Forms.Application.DoEvents()
                tabPBFS.Enabled = True
                tabPBFS.SelectedIndex = 3
                cmdUpdateDB.PerformClick()
                Exit Sub
            End If
            ' The second pass runs only after the first succeeded and needs the CKFT file, with
            ' the same recovery path when it is missing.
            If System.IO.File.Exists(CKFT) Then
                Dim my15s As New Last15SecondPass
                my15s.Last15WithSingles_Second_Pass()
            Else
                MsgBox("Error: Database File Not Found (Running Update Database)")
                BtnUpdatePB_Numbers_Click(btnUpdatePB_Numbers, System.EventArgs.Empty)
                System.Windows.Forms.Application.DoEvents()
                tabPBFS.Enabled = True
                tabPBFS.SelectedIndex = 3
                cmdUpdateDB.PerformClick()
                Exit Sub
            End If

            ' Refreshing the filter lists here means result files written during the calculations
            ' appear in the view and resume combo boxes.
            Update_Check_numbers()
            Label5.Text = "Select Filters To Run... (Ready)"
            tabPBFS.Enabled = True
            Timer1.Enabled = True
            lblFNM.Text = "0"
            lblFT.Text = "0"
            lblMatch.Text = "0"
            EnableControlsFR()
            EnableControls()

            ' The options window is closed and the set-answers form reloads its data, so both show
            ' the stats just calculated.
            SetAnswersOptions.Close()
            SetAnswers.Visible = False
            SetAnswers.LoadData()
            System.Windows.Forms.Application.DoEvents()
            ' A full collection after the calculations releases the large objects they created
            ' before the user continues.
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Else
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If
    End Sub

    Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Current_Time.Text = System.DateTime.Now.ToString("h:mm:ss tt")
    End Sub

    ''' <summary>
    ''' Turns the controls back on after a run; btnViewResults is deliberately left disabled, and
    ''' every tab page is re-enabled.
    ''' </summary>
    Sub EnableControls()
        SetAnswersOptions.btnAutoSA.Enabled = True
        SetAnswersOptions.ckBoxAutoSetAnswersCount.Enabled = True
        SetAnswersOptions.ckBoxAutoSetAnswersCycle.Enabled = True
        SetAnswersOptions.btnAutoCA.Enabled = True
        SetAnswersOptions.btnUseMostCommonSA.Enabled = True
        SetAnswersOptions.btnACLTD.Enabled = True

        btnCreate.Enabled = True
        cmdUpdateDB.Enabled = True
        btnCheck_Results_Start.Enabled = True
        CmbResume.Enabled = True
        cmdStartm.Enabled = True
        btnCheck_Results_Start.Enabled = True
        btnSelectResume.Enabled = True
        btnViewResults.Enabled = False
        btnPrintTcks.Enabled = True
        For Each tabPage As TabPage In tabPBFS.TabPages
            tabPage.Enabled = True
        Next
    End Sub


    ''' <summary>
    ''' Pause is enabled while the start and setup controls are disabled, so a running filter can
    ''' only be paused.
    ''' </summary>
    Sub DisableControls()
        cmdStartm.Enabled = False
        btnPause.Enabled = True

        cmdStartm.Enabled = False
        btnPause.Enabled = True
        SetAnswersOptions.btnAutoCA.Enabled = False
        SetAnswersOptions.btnACLTD.Enabled = False
        btnCreate.Enabled = False
        cmdUpdateDB.Enabled = False
        btnCheck_Results_Start.Enabled = False
        CmbResume.Enabled = False
        btnSelectResume.Enabled = False
        btnPrintTcks.Enabled = False
        btnViewResults.Enabled = False
        chkBoxSL.Enabled = False
        chkBoxMD.Enabled = False
        chkBoxSD.Enabled = False
        chkBoxMC.Enabled = False
        chkBoxCD.Enabled = False
        chkBoxTM.Enabled = False

    End Sub
    ''' <summary>
    ''' The flag tests the Alt modifier despite its name; Alt plus a mapped letter runs the matching
    ''' button handler.
    ''' </summary>
    Sub FrmPBFS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim CTRLDOWN As Boolean = e.Alt
        Dim keystate As System.Windows.Forms.Keys = e.KeyCode
        If CTRLDOWN = True Then
            ' The handlers are called with Nothing for sender and event arguments, so they must
            ' not read either one.
            Dim actions As New Dictionary(Of System.Windows.Forms.Keys, Action) From {
        {Keys.U, Sub() BtnUpdatePB_Numbers_Click(Nothing, Nothing)},
        {Keys.C, Sub() CmdClose_Click(Nothing, Nothing)},
        {Keys.A, Sub() ChkAll_CheckedChanged(Nothing, Nothing)},
        {Keys.S, Sub() cmdStartm_Click(Nothing, Nothing)},
        {Keys.T, Sub() BtnCheck_Results_Start_Click(Nothing, Nothing)},
        {Keys.L, Sub() BtnCheck_Results_Close_Click(Nothing, Nothing)},
        {Keys.D, Sub() CmdUpdateDB_Click(Nothing, Nothing)},
        {Keys.E, Sub() BtnDefaults_Click(Nothing, Nothing)},
        {Keys.R, Sub() BtnCreate_Click(Nothing, Nothing)},
        {Keys.V, Sub() BtnView_Results_Click(Nothing, Nothing)}
    }

            If actions.ContainsKey(keystate) Then
                actions(keystate).Invoke()
            Else
                ' Unmapped Alt combinations only pump pending UI messages.
                System.Windows.Forms.Application.DoEvents()
            End If
        End If
    End Sub
    Private Sub FrmPBFS_Load(eventSender As Object, eventArgs As EventArgs)
        ' The counter is reset before the shared handler loads the form, so any loading logic that
        ' reads it starts from zero.
        _cFmFt = 0
        FrmPBFSHandler.LoadFrmPBFS(Me)

        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>
    ''' One flag switches the whole licensed feature set; the activation links and label show only
    ''' when isActive is False, the opposite of every other control here.
    ''' </summary>
    Public Sub SetActivationControls(isActive As Boolean)
        cmdStartm.Enabled = isActive
        btnPause.Enabled = isActive
        lnkActivateMain.Visible = Not isActive
        lblActivate.Visible = Not isActive
        lnkActivatePBFS.Visible = Not isActive

        ' Tab index 5 is addressed directly, so the tab control must have at least six pages.
        tabPBFS.TabPages(5).Enabled = isActive
        btnSAO.Enabled = isActive
        Label44.Enabled = isActive
        Label45.Enabled = isActive
        Label46.Enabled = isActive
        Label47.Enabled = isActive
        Label48.Enabled = isActive
        Label49.Enabled = isActive
        Label50.Enabled = isActive
        Label51.Enabled = isActive
        btnViewResults.Enabled = isActive
        btnCheck_Results_Start.Enabled = isActive
        btnPrintTcks.Enabled = isActive
        btnCreate.Enabled = isActive
        lblEditTD.Enabled = isActive
        chkBoxSL.Enabled = isActive
        chkBoxMD.Enabled = isActive
        chkBoxSD.Enabled = isActive
        chkBoxMC.Enabled = isActive
        chkBoxCD.Enabled = isActive
        chkBoxTM.Enabled = isActive
    End Sub


    ''' <summary>
    ''' Downloads two pages synchronously on the UI thread and splits each on line feeds, so every
    ''' lookup below matches one line of HTML text; a failed download throws out of this method
    ''' before any label changes.
    ''' </summary>
    Sub GetPowerBallNumbers()
        Dim myReader As StreamReader
        Dim strResult As String
        Dim Fields() As String
        Dim myWClient2 As New WebClient()
        Dim mSsite = "https://www.lotteryusa.com/powerball/"
        myReader = New StreamReader(myWClient2.OpenRead(mSsite))
        strResult = myReader.ReadToEnd()
        myReader.Close()
        myWClient2.Dispose()
        Fields = strResult.Split(Convert.ToChar(Chr(10)))
        For i = 0 To Fields.Length - 1
            ' The draw text sits on the line after the marker; the index is advanced to read it,
            ' and because the loop has no exit the last match wins.
            If Fields(i).IndexOf("<time class=""c-state-short-info__subtitle"">") <> -1 Then
                i = i + 1
                lblNext_Drawing.Text = (Fields(i))
            End If
        Next i
        Dim myReader3 As StreamReader
        Dim strResult3 As String
        Dim Fields3() As String
        Dim myWclient3 As New WebClient()
        Dim mSsite3 = "https://www.texaslottery.com/export/sites/lottery/Games/Powerball/index.html#LastDraw"
        myReader3 = New StreamReader(myWclient3.OpenRead(mSsite3))
        strResult3 = myReader3.ReadToEnd()
        myReader3.Close()
        myWclient3.Dispose()
        Fields3 = strResult3.Split(Convert.ToChar(Chr(10)))
        Dim NUM(10000) As String
        ' x is a shared field used as the white-ball counter, so it is reset before scanning or
        ' the ball labels would be skipped.
        x = 0
        For i = 0 To Fields3.Length - 1 'CHECK FOR NUMBER DRAWS
            System.Windows.Forms.Application.DoEvents()
            If Fields3(i).IndexOf("<h2>Powerball Winning Numbers for ") <> -1 Then
                lblDd.Text = (Fields3(i).Replace("<h2>Powerball Winning Numbers for ", String.Empty).Replace(" are:</h2>", String.Empty).Trim)
            End If

            ' The five white balls are on the five lines after the list marker; each has its list
            ' tags stripped and is placed in lblWb1 to lblWb5 in order.
            If Fields3(i).IndexOf("<ol class=""winningNumberBalls"">") <> -1 Then
                y = 1
                Do
                    x = x + 1
                    NUM(x) = (Fields3(i + y).Replace("<li><span>", String.Empty).Replace("</span></li>", String.Empty).Trim)
                    If x = 1 Then lblWb1.Text = NUM(1)
                    If x = 2 Then lblWb2.Text = NUM(2)
                    If x = 3 Then lblWb3.Text = NUM(3)
                    If x = 4 Then lblWb4.Text = NUM(4)
                    If x = 5 Then lblWb5.Text = NUM(5)
                    System.Windows.Forms.Application.DoEvents()
                    If x >= 5 Then Exit Do
                    y = y + 1
                Loop Until y > 5
            End If

            System.Windows.Forms.Application.DoEvents()
            ' The multiplier line comes after the balls, so finding it ends the scan early.
            If Fields3(i).IndexOf("<div class=""megaplier""><h4 class=""sans"">Power Play: <span class=""megaplier"">") <> -1 Then
                lblPp.Text = (Fields3(i).Replace("<div class=""megaplier""><h4 class=""sans"">Power Play: <span class=""megaplier"">", String.Empty).Replace("</span></h4></div>", String.Empty).Trim)
                Exit For
            End If
        Next i
        ' Each of the next three scans keeps only the first match: the h1 line is taken as the
        ' annuity jackpot, the h3 line as the cash value and the powerball span as the red ball.
        For i = 0 To Fields3.Length - 1
            If Fields3(i).IndexOf("<h1 class=""sans"">") <> -1 Then
                _grandTotal = (Fields3(i).Replace("<h1 class=""sans"">", String.Empty).Replace("</h1>", String.Empty).Trim)
                _grandTotal = "Est. Annuitized Jackpot: " & _grandTotal
                Exit For
            End If
        Next i
        For i = 0 To Fields3.Length - 1
            If Fields3(i).IndexOf("<h3 class=""sans"">") <> -1 Then
                _grandTotalC = (Fields3(i).Replace("<h3 class=""sans"">", String.Empty).Replace("</h3>", String.Empty).Trim)
                _grandTotalC = "Est. Cash Value: " & _grandTotalC
                Exit For
            End If
        Next i
        For i = 0 To Fields3.Length - 1
            If Fields3(i).IndexOf("<li><span class=""powerball"">") <> -1 Then
                lblPb.Text = (Fields3(i).Replace("<li><span class=""powerball"">", String.Empty).Replace("</span></li>", String.Empty).Trim)
                Exit For
            End If
        Next i
        lblNext_Drawing.Text = "Next Drawing: " & lblNext_Drawing.Text
        ' The drawn numbers are copied into shared fields that the result checking uses, so they
        ' match what the labels show.
        WODraw1 = lblWb1.Text
        WODraw2 = lblWb2.Text
        WODraw3 = lblWb3.Text
        WODraw4 = lblWb4.Text
        WODraw5 = lblWb5.Text
        PoDraw1 = lblPb.Text
        Label11.Text = _grandTotalC
        Label41.Text = _grandTotalC
        Label28.Text = _grandTotal
        Label30.Text = _grandTotal
        Label5.Text = "Select Filters to Run... (Ready)"

    End Sub
    Sub PicBackLeft_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picBackLeft.Click
        Dim MyTabs As Integer = tabPBFS.TabPages.Count
        ' The index is always below the page count, so this moves back one page and stops at page
        ' 0.
        If tabPBFS.SelectedIndex <> MyTabs Then
            If tabPBFS.SelectedIndex > 0 Then tabPBFS.SelectedIndex = tabPBFS.SelectedIndex - 1
        End If
        MonthClendar_Drraw_Date.Visible = False
        Prize_Chart.Visible = False
        gViewResults.Visible = False
    End Sub

    Sub PicBackRight_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picBackRight.Click
        Dim MyTabs As Integer = tabPBFS.TabPages.Count
        If tabPBFS.SelectedIndex <> MyTabs Then
            ' Moves forward one page but never past the last page, which is Count minus 1.
            If tabPBFS.SelectedIndex < MyTabs - 1 Then tabPBFS.SelectedIndex = tabPBFS.SelectedIndex + 1
        End If
        MonthClendar_Drraw_Date.Visible = False
        Prize_Chart.Visible = False
        gViewResults.Visible = False
    End Sub
    Sub Prize_Chart_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Prize_Chart.Load
        Prize_Chart.Visible = False
    End Sub
    Sub TabCheck_Results_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tabCheck_Results.Click
        Prize_Chart.Visible = False
    End Sub
    Sub TabCheck_Results_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles tabCheck_Results.Enter
        ' The shared draw fields are refreshed from the labels on every entry, so any later label
        ' change such as zero-padding is seen by the result check.
        WODraw1 = (lblWb1.Text)
        WODraw2 = (lblWb2.Text)
        WODraw3 = (lblWb3.Text)
        WODraw4 = (lblWb4.Text)
        WODraw5 = (lblWb5.Text)
        PoDraw1 = (lblPb.Text)
        lblInformation.Text = "Ready..."
        Dim myresults As New Results
        MonthClendar_Drraw_Date.Visible = False
    End Sub
    Sub TabMain_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tabMain.Click
        MonthClendar_Drraw_Date.Visible = False
        gViewResults.Visible = False
    End Sub
    ''' <summary>
    ''' Filter files are probed by name from lotto_filter0 to lotto_filter100, 101 names in all, and
    ''' only existing ones are listed, so gaps in the numbering are skipped.
    ''' </summary>
    Sub TabSetings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tabSetings.Click
        CmbResume.Items.Clear()
        x = 0
        Do
            If Len(Dir(My.Application.Info.DirectoryPath + "/Database/Filters/lotto_filter" + CStr(x) + ".txt", FileAttribute.Normal)) > 0 Then
                Dim filefd As String = "lotto_filter" + CStr(x)
                CmbResume.Items.Add(filefd)
            End If
            x = x + 1
        Loop Until x > 100
        ' The registration form opens only when expiredYN holds the text "False" and the settings
        ' tab is visible.
        If expiredYN = "False" And tabSetings.Visible = True Then frmRegister.Show()
    End Sub
    Sub Timer2_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2.Tick

        ' Update elapsed time
        If Elapse_Time.Visible Then
            ' Seconds carry into minutes and minutes into hours, for example 0:0:59 becomes 0:1:0;
            ' at 24 hours the day count goes up and the clock resets.
            PBFS_sec += 1
            If PBFS_sec = 60 Then
                PBFS_sec = 0
                PBFS_min += 1
            End If
            If PBFS_min = 60 Then
                PBFS_min = 0
                PBFS_hr += 1
            End If
            If PBFS_hr = 24 Then
                PBFS_hr = 0
                PBFS_min = 0
                PBFS_sec = 0
                PBFS_day += 1
            End If

            Elapse_Time.Text = $"Elapsed Time: {PBFS_day}:{PBFS_hr}:{PBFS_min}:{PBFS_sec} "
        End If

        ' Set Start_Total if not already set
        If Start_Total = 0 Then
            ' The first non-zero count becomes the starting rate, preferring lblFT over lblFNM.
            If Val(lblFT.Text) > 0 Then
                Start_Total = Val(lblFT.Text)
            ElseIf Val(lblFNM.Text) > 0 Then
                Start_Total = Val(lblFNM.Text)
            End If
        End If
        If Start_Total < 0 Then
            Start_Total = 0
        End If

        ' After the first tick the rate is the growth of the two counters since the previous tick,
        ' and the larger growth is used; lblFT's growth is recalculated only when that label
        ' changed.
        If Start_Total <> 0 Then
            ' Calculate Start_Total_FNM
            Start_Total_FNM = Val(lblFNM.Text) - Val(_noMatchKeepOld)

            ' Calculate Start_Total_FT
            If Val(lblFT.Text) <> Val(_matchKeepOld) Then
                Start_Total_FT = Val(lblFT.Text) - Val(_matchKeepOld)
            End If

            ' Set Start_Total to the maximum of Start_Total_FT and Start_Total_FNM
            Start_Total = Math.Max(Start_Total_FT, Start_Total_FNM)
        End If
        ' The remaining work is the absolute gap between lblDT and lblFT, for example 1000 and 400
        ' give 600 either way round.
        End_Total = Math.Max(CInt(Val(lblDT.Text)), CInt(Val(lblFT.Text))) - Math.Min(CInt(Val(lblDT.Text)), CInt(Val(lblFT.Text)))

        ' Update label text with current Start_Total
        lblPerSecond.Text = $"Calculations Second: ({Start_Total})"

        ' Calculate Calculate_Total and Remain_Time
        If Start_Total > 0 Then
            ' With 600 remaining and a rate of 50 per tick the estimate is 12; when the rate is
            ' zero the previous estimate is kept to avoid dividing by zero.
            Calculate_Total = Val(End_Total / Start_Total)
        End If
        Remain_Time = Calculate_Total

        ' Toggle visibility of labels
        Elapse_Time.Visible = False
        lblRemaining_Time.Visible = True
        lblPerSecond.Visible = True

        ' Update Math variables for recurring use
        _noMatchKeepOld = Val(lblFNM.Text)
        _matchKeepOld = Val(lblFT.Text)

        Timer2.Interval = 1000
        ' Update elapsed time every second
        UpdateElapsedTime()
    End Sub

    ''' <summary>
    ''' Rebuilds both filter lists from the same probe of lotto_filter0 to lotto_filter100;
    ''' _filterFile ends up holding the last name found.
    ''' </summary>
    Public Sub Update_Check_numbers()
        cmbViewResults.Items.Clear()
        CmbResume.Items.Clear()
        x = 0
        Do
            If Len(Dir(My.Application.Info.DirectoryPath + "/Database/Filters/lotto_filter" + CStr(x) + ".txt", FileAttribute.Normal)) > 0 Then
                _filterFile = "lotto_filter" + CStr(x)
                cmbViewResults.Items.Add(_filterFile)
                CmbResume.Items.Add(_filterFile)
            End If
            x = x + 1
        Loop Until x > 100
    End Sub
    Sub btnSetAanswers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSetAanswers.Click
        SetAnswers.Show()
        If expiredYN = "False" And tabSetings.Visible = True Then frmRegister.Show()
    End Sub
    ''' <summary>
    ''' Any change of this box, checked or unchecked, clears the other five filter boxes, so they
    ''' cannot stay combined with it.
    ''' </summary>
    Sub chkBoxCA_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        chkBoxMC.Checked = False
        chkBoxSD.Checked = False
        chkBoxSL.Checked = False
        chkBoxTM.Checked = False
        chkBoxMD.Checked = False
    End Sub
    Sub btnAutoSA_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The check also writes the new draw date to its file, so a second click for the same draw
        ' stops here.
        If Not CheckAndUpdateDrawingDate() Then
            MsgBox("Database is up-to-date.")
            Return
        End If

        AutoSetA = True
        ' Numbers are padded before the smart list is written so the file and the saved answers
        ' use two-digit values.
        FormatWinningNumbers()
        UpdateSmartListTest()
        chkAll.Checked = True
        chkBoxSL.Checked = True
        ' PerformClick runs the filter start synchronously, so the checks below see the counts
        ' from this run.
        cmdStartm.PerformClick()

        tabPBFS.SelectedIndex = 1
        ' Results are saved only when the auto flag is set, between 1 and 29 filters are active
        ' and lblDT is non-zero; CInt throws if lblDT does not hold a number.
        If ASAF = True AndAlso _checkFilterCount >= 1 AndAlso _checkFilterCount <= 29 AndAlso CInt(lblDT.Text) <> 0 Then
            SaveFilteredResults()
            UpdateLastUpdateFile()
        End If
        SetCurrentAF = True
    End Sub

    ''' <summary>
    ''' Checks if the drawing date has been updated and updates it if necessary.
    ''' </summary>
    ''' <returns>True if the drawing date was updated, otherwise false.</returns>
    Public Function CheckAndUpdateDrawingDate() As Boolean
        ' File path for the last update date
        Dim filePath = My.Application.Info.DirectoryPath + "/Database/Answers/UpdateSetAnswersDrawDate.txt"

        ' Returns False only when the file's first line equals lblDd exactly; in every other case,
        ' including a missing file, lblDd is written and True is returned.
        If System.IO.File.Exists(filePath) Then
            ' Read the last recorded update date from the file
            Using reader As New StreamReader(filePath)
                ' Only the first line is compared, so any further lines in the file are ignored.
                Dim lastUpdateDate = reader.ReadLine()
                reader.Close()

                ' Compare with current date label value
                If lblDd.Text = lastUpdateDate Then
                    ' Database is up-to-date; no update needed
                    Return False
                End If
            End Using

            ' Update the file with the new drawing date
            Using writer As New StreamWriter(filePath, False)
                ' Overwriting, not appending, keeps the file to the single line that the
                ' comparison reads back.
                writer.Write(lblDd.Text)
                writer.Close()
            End Using
        Else
            ' File does not exist, create a new one with the current date
            Using writer As New StreamWriter(filePath, False)
                writer.Write(lblDd.Text)
                writer.Close()
            End Using
        End If

        ' Return true as the drawing date has been updated
        Return True
    End Function


    ''' <summary>
    ''' Each label is compared against every value from 1 to 9, so a single-digit number gains a
    ''' zero on its matching pass, for example "7" becomes "07" when x is 7.
    ''' </summary>
    Public Sub FormatWinningNumbers()
        For x As Integer = 1 To 9
            lblWb1.Text = FormatNumber(lblWb1.Text, x)
            lblWb2.Text = FormatNumber(lblWb2.Text, x)
            lblWb3.Text = FormatNumber(lblWb3.Text, x)
            lblWb4.Text = FormatNumber(lblWb4.Text, x)
            lblWb5.Text = FormatNumber(lblWb5.Text, x)
            lblPb.Text = FormatNumber(lblPb.Text, x)
        Next
    End Sub

    Public Function FormatNumber(number As String, x As Integer) As String
        ' Already padded text such as "07" still converts to 7, so the padding is not applied
        ' twice; non-numeric text makes CInt throw.
        If CInt(number) = x Then
            Return "0" & x
        Else
            Return number
        End If
    End Function

    Public Sub UpdateSmartListTest()
        ' Update Smart_List
        Dim filePath = $"{My.Application.Info.DirectoryPath}/Database/Filters/Smart_List_Test.txt"
        ' The file is overwritten with one line of the six current numbers separated by spaces.
        Using smartListTest As New StreamWriter(filePath, False)
            smartListTest.Write($"{lblWb1.Text} {lblWb2.Text} {lblWb3.Text} {lblWb4.Text} {lblWb5.Text} {lblPb.Text}")
            smartListTest.Close()
        End Using
    End Sub

    Public Sub SaveFilteredResults()
        ' Save filtered results to SAPx.txt file
        For x As Integer = 1 To 10000
            ' The first unused name from SAP1.txt to SAP10000.txt becomes the target; if all
            ' exist, FilterFileSAP keeps its earlier value.
            If Not IO.File.Exists($"{My.Application.Info.DirectoryPath}/Database/Answers/SAP{x}.txt") Then
                FilterFileSAP = $"SAP{x}.txt"
                Exit For
            End If
        Next

        ' Write filtered results to file
        For x As Integer = 1 To 29
            SaveResultFile(SATM(x), x)
        Next
    End Sub

    Public Sub SaveResultFile(answer As String, x As Integer)
        ' Each line goes to both the numbered file for this run and the running SAP.txt file, and
        ' both are opened in append mode.
        answer = PadNumber(answer)
        ' Save individual results to file
        Dim filePath = $"{My.Application.Info.DirectoryPath}/Database/Answers/{FilterFileSAP}"
        Using Streamsaf As New StreamWriter(filePath, True)
            Streamsaf.WriteLine($"{answer} {lblWb1.Text} {lblWb2.Text} {lblWb3.Text} {lblWb4.Text} {lblWb5.Text} {lblPb.Text} {lblDd.Text}")
            Streamsaf.Close()
        End Using

        ' Save to SAP.txt file
        Dim sapFilePath = $"{My.Application.Info.DirectoryPath}/Database/Answers/SAP.txt"
        Using StreamSap As New StreamWriter(sapFilePath, True)
            StreamSap.WriteLine($"{answer} {lblWb1.Text} {lblWb2.Text} {lblWb3.Text} {lblWb4.Text} {lblWb5.Text} {lblPb.Text} {lblDd.Text}")
            StreamSap.Close()
        End Using
    End Sub


    ''' <summary>
    ''' Pads answers to three characters, for example "5" becomes "005" and "42" becomes "042"; text
    ''' with no leading number, such as "0" or "abc", becomes "000".
    ''' </summary>
    Public Function PadNumber(number As String) As String
        ' Pad numbers less than 100 with leading zeros
        If Val(number) = 0 Then
            Return "000"
        ElseIf Len(number) = 1 Then
            Return "00" & number
        ElseIf Len(number) = 2 Then
            Return "0" & number
        Else
            Return number
        End If
    End Function

    Public Sub UpdateLastUpdateFile()
        ' Update last_update file
        Dim filePath = $"{My.Application.Info.DirectoryPath}/Database/Answers/UpdateSetAnswersDrawDate.txt"
        ' The file is deleted and rewritten with the current draw date, which makes the next auto
        ' run's date check return False for the same draw.
        If My.Computer.FileSystem.FileExists(filePath) Then
            My.Computer.FileSystem.DeleteFile(filePath)
        End If

        Using updateSetAnswersdraw As New StreamWriter(filePath, False)
            updateSetAnswersdraw.Write(lblDd.Text)
            updateSetAnswersdraw.Close()
        End Using
    End Sub

    Public Sub btnSAO_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSAO.Click
        SetAnswersOptions.Visible = True
    End Sub
    ''' <summary>
    ''' Controls are disabled before values are initialised and the filter starts, so the user
    ''' cannot start a second run during this one.
    ''' </summary>
    Sub cmdStartm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStartm.Click
        DisableControls()
        InitializeValues()
        StartFilter()
    End Sub
End Class
