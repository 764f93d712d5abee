' Sets up the main filter form after login: it takes the entered username, closes the login form,
' resets counters and labels, and shows the form. It continues only when an internet connection is
' found. If the file at CKF or CKFT is missing, it starts the database update and returns.
' Otherwise it refreshes numbers, restores a checkbox from a text file, sets activation controls,
' and runs the stats and answer calculations before enabling the tabs.
Imports System.IO

Public Class FrmPBFSHandler

	Public Sub LoadFrmPBFS(ByVal frm As FrmPBFS)
		' The username is read before the login form is closed and disposed.
		username = frmLogin.UsernameTextBox.Text
		frmLogin.Visible = False
		frmLogin.Close()
		frmLogin.Dispose()

		frm.tabPBFS.SelectedIndex = 0
		' The tabs stay disabled until loading finishes. Without an internet connection they are
		' never re-enabled here.
		frm.tabPBFS.Enabled = False

		' Set the DataGridView styles
		SetDataGridViewStyles(frm.dgvViewResults)

		SetDataGridViewStyles(ViewResults.DgvView_Results)
		frm.MonthClendar_Drraw_Date.Visible = False
		frm.gViewResults.Visible = False
		FilterNumber = "0"
		LineCount_TestMode = 0

		Database_Updated = False

		frm._checkFilterCount = 0

		frm.picUpdateWait.Visible = False
		i_PreviousT = 1
		i_PreviousBT = 1
		frm._matchKeepOld = 0
		frm._noMatchKeepOld = 0

		frm._ddp = 0


		frm.lblDT.Text = 0
		frm.lblFT.Text = 0
		frm.lblFNM.Text = 0
		frm.lblFilterName.Text = "PowerBall Filter System"
		frm.lblInformation.Text = "PowerBall Filter System"
		frm.lblMatch.Text = "Match / No Match"
		frm.Label11.Text = "Select Update"

		frm.Label31.Text = $"(v {My.Application.Info.Version})" & String.Empty
		frm.Label1.Text = $"PowerBall Filter System (v {My.Application.Info.Version})" & vbCrLf & String.Empty

		frm.Show()
		If CheckForInternetConnection() Then
			If File.Exists(CKF) Then

				Dim getlast = New Last15()
				getlast.Last15WithSingles()
			Else
				MsgBox("Error: Database File Not Found (Running Update Database)")
				' A missing file leads to a number update and then the update click on tab index
				' 3. The early return skips every later step.
				frm.BtnUpdatePB_Numbers_Click(frm.btnUpdatePB_Numbers, EventArgs.Empty)
				Application.DoEvents()
				frm.tabPBFS.Enabled = True
				frm.tabPBFS.SelectedIndex = 3
				frm.cmdUpdateDB.PerformClick()
				Return
			End If
			If File.Exists(CKFT) Then
				Dim getlast2 = New Last15SecondPass()
				getlast2.Last15WithSingles_Second_Pass()
			Else
				MsgBox("Error: Database File Not Found (Running Update Database)")
				frm.BtnUpdatePB_Numbers_Click(frm.btnUpdatePB_Numbers, EventArgs.Empty)
				Application.DoEvents()
				frm.tabPBFS.Enabled = True
				frm.tabPBFS.SelectedIndex = 3
				frm.cmdUpdateDB.PerformClick()
				Return
			End If

			Application.DoEvents()


			frm.tabPBFS.Enabled = False
			frm.picUpdateWait.Visible = False

			frm.lblInformation.Text = "Please Wait... (Updating PowerBall Numbers)"

			frm.BtnUpdatePB_Numbers_Click(frm.btnUpdatePB_Numbers, EventArgs.Empty)

			frm.Update_Check_numbers()

			Dim readControl As String
			Dim fileReturnToMain As String = $"{My.Application.Info.DirectoryPath}/Database/Other/RTMW.txt"


			If File.Exists(fileReturnToMain) Then
				Using sr As StreamReader = New StreamReader(fileReturnToMain)

					readControl = sr.ReadLine
				End Using

				' Only the file's first line is read. A value of "1" checks the box and any other
				' text unchecks it. A missing file leaves the box unchanged.
				frm.ckbMainReturn.CheckState = If(readControl = "1", CheckState.Checked, CheckState.Unchecked)
			End If

			If expiredYN = "False" Then
				frm.SetActivationControls(False)
			Else
				frm.SetActivationControls(True)
			End If

			Dim getstats = New Stats()
			getstats.GetUpdateStats()

			frm.lblInformation.Text = "Please Wait... (Calculating Test Mode Stats)"

			Dim createtm = New TestModeAnswersAllCode()
			createtm.dd()

			Dim CreateFM = New SetAnswersStatsCode()
			CreateFM.db()
			frm.Label5.Text = "Select Filters To Run... (Ready)"

			frm.tabPBFS.Enabled = True
			frm.Timer1.Enabled = True
			Application.DoEvents()
			' The AIML answer form is opened and trained only when the FirstRun setting is False.
			If My.Settings.FirstRun = True Then
			Else
				frmSetAnswersAIML.Show()
				frmSetAnswersAIML.btnTrainFromFile.PerformClick()
			End If
		End If

	End Sub
End Class
