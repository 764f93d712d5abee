''' <summary>
''' Refreshes every statistics view and the main window's state, either at splash start without
''' asking or after the user answers Yes to a prompt, and only when an internet connection is found.
''' Two data files are needed first: if either is missing, the numbers update and the tab-3 database
''' update run instead and the refresh stops there. Otherwise the stats loaders run in a fixed
''' order, counters and labels are reset, tabs and the timer come back on and the answer combo boxes
''' are rebuilt. TabStats_Updated and Stats_Updated stay False for the whole run and turn True only
''' when it finishes.
''' </summary>
Module Reload_Stats

    ''' <summary>
    ''' The splash window's name for ReloadAllStats.
    ''' </summary>
    Sub de()
        ReloadAllStats()
    End Sub

    ''' <summary>
    ''' With no connection, nothing happens and no message is shown.
    ''' </summary>
    Sub ReloadAllStats()
        If CheckForInternetConnection() = True Then
            Dim updateType As DialogResult
            ' During the splash start there is no prompt, so the refresh is always treated as a
            ' Yes.
            If Splash_Load = True Then
                updateType = DialogResult.Yes
            Else
                updateType = CustomMessageBox.Show("(Yes) To Update Now." & vbNewLine &
                    vbNewLine & "(No) To Update on next load.", "Update Stats Now?", MessageBoxButtons.YesNo)
            End If
            If updateType = DialogResult.Yes Then
                ' This combo box is filled here, then cleared and filled again with the same
                ' arguments at the end of the refresh.
                SetAnswersOptions.PopulateComboBoxWithAnswers(SetAnswersOptions.cmbACPA, "/Database/Answers/SAP", "txt", 1, 10000)

                With FrmPBFS
                    ' Tab 0 is selected, and the tabs and timer are turned off so nothing can be
                    ' clicked or ticked mid-run; both come back on only on the full path.
                    .tabPBFS.SelectedIndex = 0
                    'SET TO FALSE UNTIL ALL FUNCTIONS ARE DONE RUNNING IN LOOP
                    TabStats_Updated = False
                    Stats_Updated = False
                    .tabPBFS.Enabled = False
                    .Timer1.Enabled = False
                    'LOADS LAST 15
                    If IO.File.Exists(CKF) = True Then
                        Dim L15 As New Last15
                        L15.Last15WithSingles()
                    Else
                        ' If this file is missing, the numbers update runs, tab 3 opens and the
                        ' database update starts. The remaining reset steps and flag updates are
                        ' skipped, so Timer1 stays off.
                        ' During the splash start the main window is not shown yet: the splash
                        ' closes and the main window opens before the update runs.
                        If Splash_Load = True Then
                            Splash_Intro.Close()
                            Splash_Intro.Dispose()
                            FrmPBFS.Show()
                        End If
                        MsgBox("Error: Database File Not Found (Running Update Database)")
                        .BtnUpdatePB_Numbers_Click(.btnUpdatePB_Numbers, EventArgs.Empty)
                        System.Windows.Forms.Application.DoEvents()
                        .tabPBFS.Enabled = True
                        .tabPBFS.SelectedIndex = 3
                        .cmdUpdateDB.PerformClick()
                        Exit Sub
                    End If

                    'LOADS LAST 15 FAILED
                    If IO.File.Exists(CKFT) = True Then
                        Dim L15 As New Last15SecondPass
                        L15.Last15WithSingles_Second_Pass()
                    Else
                        ' This is the same fallback as for the first file, applied when the
                        ' second-pass file is missing.
                        If Splash_Load = True Then
                            Splash_Intro.Close()
                            Splash_Intro.Dispose()
                            FrmPBFS.Show()
                        End If
                        MsgBox("Error: Database File Not Found (Running Update Database)")
                        .BtnUpdatePB_Numbers_Click(.btnUpdatePB_Numbers, EventArgs.Empty)
                        System.Windows.Forms.Application.DoEvents()
                        .tabPBFS.Enabled = True
                        .tabPBFS.SelectedIndex = 3
                        .cmdUpdateDB.PerformClick()
                        Exit Sub
                    End If

                    ' The general stats run first, then the test mode tab and then the filter
                    ' answers; each step follows the data loaded before it.
                    Dim cus As New Stats
                    cus.GetUpdateStats()
                    .lblInformation.Text = "Please Wait... (Calculating Test Mode Stats)"
                    Splash_Intro.lblInfo.Text = "Please Wait... (Calculating Stats)"
                    'LOADS TEST MODE ALL TAB
                    Dim TMA As New TestModeAnswersAllCode
                    TMA.LoadTestModeAnswerAllTab()

                    'LOADS Filter Answers
                    Dim sf As New SetAnswersStatsCode
                    sf.LoadStats()

                    'RUN BUTTON TO LOAD LATEST DATABASE
                    .BtnUpdatePB_Numbers_Click(.btnUpdatePB_Numbers, EventArgs.Empty)

                    Dim line As String
                    ' A first line of "1" checks the box, and any other line, including an empty
                    ' file, unchecks it. If the file is missing, the box keeps its current state.
                    Dim setting As String = $"{My.Application.Info.DirectoryPath}/Database/Other/RTMW.txt"
                    If System.IO.File.Exists(setting) = True Then
                        Using sr As New System.IO.StreamReader(setting)
                            line = sr.ReadLine()
                        End Using
                        .ckbMainReturn.CheckState = If(line = "1", CheckState.Checked, CheckState.Unchecked)
                    End If

                    ' The same style is applied to the main results grid and to the separate
                    ' results window's grid.
                    mdlDataGridViewHelper.SetDataGridViewStyles(FrmPBFS.dgvViewResults)
                    mdlDataGridViewHelper.SetDataGridViewStyles(ViewResults.DgvView_Results)


                    .MonthClendar_Drraw_Date.Visible = False
                    .gViewResults.Visible = False

                    ' The filter and test-mode counters and the match fields go back to their
                    ' starting values, so a reload starts from a clean count.
                    FilterNumber = "0"
                    LineCount_TestMode = 0
                    Database_Updated = False
                    ._checkFilterCount = 0
                    .picUpdateWait.Visible = False
                    i_PreviousT = 1
                    i_PreviousBT = 1
                    ._matchKeepOld = 0
                    ._noMatchKeepOld = 0
                    ._ddp = 0
                    .lblFilterName.Text = "PowerBall Filter System"
                    .lblInformation.Text = "PowerBall Filter System"
                    .Label11.Text = "Select Update"

                    .Label31.Text = $"(v {My.Application.Info.Version})" + "" + ""
                    .Label1.Text = $"PowerBall Filter System (v {My.Application.Info.Version})" + vbNewLine +
                        "" + ""
                    Splash_Intro.lblInfo.Text = "Calculating Test Mode Stats..."
                    .Update_Check_numbers()
                    ' This re-enables the tabs and the timer that were turned off at the start.
                    ' The early-exit paths turn on only the tabs.
                    .tabPBFS.Enabled = True
                    .Timer1.Enabled = True
                    .lblDT.Text = "0"
                    .lblFNM.Text = "0"
                    .lblFT.Text = "0"
                    .lblMatch.Text = "Match / No Match"
                    .EnableControlsFR()
                    .EnableControls()
                    ' After the enabling above, so the subscription check has the last word.
                    ' Compared as text: only "False" passes False, and every other value, empty
                    ' included, passes True.
                    If expiredYN = "False" Then
                        .SetActivationControls(False)
                    Else
                        .SetActivationControls(True)
                    End If
                    SetAnswersOptions.Close()
                    SetAnswers.Visible = False
                    SetAnswers.LoadData()
                    ' The flags become True only here, after every loader has run; a run that
                    ' leaves through a missing-file branch leaves both False.
                    TabStats_Updated = True
                    Stats_Updated = True
                    ' The second numbers update goes through the button, and this time the flags
                    ' are already True.
                    .btnUpdatePB_Numbers.PerformClick()
                    System.Windows.Forms.Application.DoEvents()
                    ' The splash closes only after all the work is done, so the main window
                    ' appears already filled.
                    If Splash_Load = True Then
                        Splash_Intro.Close()
                        Splash_Intro.Dispose()
                        FrmPBFS.Show()
                    End If

                    ' A full collection is forced, and the code waits for finalizers after the
                    ' heavy loading.
                    System.GC.Collect()
                    System.GC.WaitForPendingFinalizers()
                End With

                With SetAnswersOptions
                    ' The four combo boxes are emptied before being refilled, so repeated reloads
                    ' do not pile up duplicate entries.
                    .CleanUpComboBox(.cmbTMA)
                    .CleanUpComboBox(.cmbVSA)
                    .CleanUpComboBox(.cmbACPA)
                    .CleanUpComboBox(.cmbMCFSA)
                    .PopulateComboBoxFromTM(.cmbTMA, "/Database/Previous/TestMode/Filter", "txt", 0, 29)
                    .PopulateComboBoxFromTMF(.cmbMCFSA, "/Database/Previous/TestMode/Failed/Filter", "txt", 0, 29)
                    .PopulateComboBoxFromDirectory(.cmbVSA, "/Database/Answers/SAP/", "txt")
                    .PopulateComboBoxWithAnswers(.cmbACPA, "/Database/Answers/SAP", "txt", 1, 10000)
                    System.Windows.Forms.Application.DoEvents()
                End With


                ' In a single-line If, both statements depend on the condition: when FirstRun is
                ' False, the form opens and training from file starts.
                If My.Settings.FirstRun = False Then frmSetAnswersAIML.Show() : frmSetAnswersAIML.btnTrainFromFile.PerformClick()
            Else
                ' Choosing No skips the whole refresh, and only pending window messages are
                ' processed.
                System.Windows.Forms.Application.DoEvents()
                If Splash_Load = True Then FrmPBFS.Show()
            End If
        End If
    End Sub

End Module
