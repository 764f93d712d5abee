' Drives the form's filter run. StartFilter loads answer data and counts the checked ChkFilter1 to
' ChkFilter29 boxes. With none checked it re-enables the controls; otherwise RunFilters starts
' only the lowest-numbered checked filter through RunFilter, which unchecks and disables that box.
' Shared fields such as _checkFilterCount, Ft, Fnm and _cFmSfn link these steps, so
' CountCheckedFilters must run before RunFilters reads the count. The remaining handlers open
' pages and files, toggle visibility and keep the six mode check boxes mutually exclusive.
Imports System.Threading


Partial Public Class frmPBFS
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

#End Region

#Region "Start Functions"

    ''' <summary>
    ''' Entry point for a run: loads answer data into a hidden SetAnswers form and counts the
    ''' checked filters. With none checked it only re-enables the controls; otherwise RunFilters
    ''' starts the first one.
    ''' </summary>
    Public Sub StartFilter()

        Dim SetAs As New SetAnswers

        SetAs.LoadData()
        SetAs.Visible = False

        CountCheckedFilters()

        If _checkFilterCount <= 0 Then
            EnableControlsFR()
            Exit Sub
        End If

        RunFilters()
    End Sub

    ''' <summary>
    ''' Restores the idle state after a run ends: the start, answer-setting and resume controls, the
    ''' six mode boxes and every tab page become usable again, and the wait picture is hidden.
    ''' </summary>
    Public Sub EnableControlsFR()
        cmdStartm.Enabled = True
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
        btnSelectResume.Enabled = True
        btnViewResults.Enabled = True
        picUpdateWait.Visible = False
        chkBoxSL.Enabled = True
        chkBoxMD.Enabled = True
        chkBoxSD.Enabled = True
        chkBoxMC.Enabled = True
        chkBoxCD.Enabled = True
        chkBoxTM.Enabled = True
        For Each c As TabPage In tabPBFS.TabPages
            c.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Zeroes Ft and Fnm together with their labels so the display matches the counters, clears
    ''' both time labels and switches Timer2 on.
    ''' </summary>
    Public Sub InitializeValues() 'Filter Results values

        Label7.Text = "Calculating Combinations"
        Ft = 0
        Fnm = 0

        lblFT.Text = "0"
        lblFNM.Text = "0"
        EndLbl_Time.Text = String.Empty
        Elapse_Time.Text = String.Empty

        Timer2.Enabled = True

    End Sub

    ' Counts the checked filters before running filters.
    Public Sub CountCheckedFilters()
        ' The count is reset first so repeated calls don't accumulate. Controls.Find searches
        ' nested containers, and a missing ChkFilterN is skipped; for example, boxes 3 and 7
        ' checked give 2.
        _checkFilterCount = 0
        For i = 1 To 29
            Dim c = DirectCast(Controls.Find($"ChkFilter{i}", True).FirstOrDefault(), CheckBox)
            If c IsNot Nothing Then
                If c.CheckState = CheckState.Checked Then
                    _checkFilterCount += 1
                End If
            End If
        Next 'i
    End Sub


#Region "RunFilters"

    ''' <summary>
    ''' Starts at most one filter per call, the lowest-numbered checked box. It relies on
    ''' _checkFilterCount from CountCheckedFilters and does not refresh that count itself.
    ''' </summary>
    Public Sub RunFilters()
        ' With nothing left to run, stats are updated only when AutoSetA is on. Both branches then
        ' show Finished, return to the first tab and re-enable the controls.
        If _checkFilterCount <= 0 And AutoSetA = True Then
            lblInformation.Text = "Updating Stats..."
            Dim Tma As New TestModeAnswersAllCode ' Test Mode Answers
            Tma.bm()
            Dim sSA As New SetAnswersStatsCode ' Set Answers Stats
            sSA.bk()

            lblFilterName.Text = "Finished..."
            Label5.Text = "Finished..."
            tabPBFS.SelectedIndex = 0

            Update_Check_numbers()
            cmbViewResults.Enabled = True
            btnViewResults.Enabled = True
            EnableControlsFR()
            Exit Sub
        End If
        If _checkFilterCount <= 0 Then
            lblFilterName.Text = "Finished..."
            Label5.Text = "Finished..."
            tabPBFS.SelectedIndex = 0
            Update_Check_numbers()
            cmbViewResults.Enabled = True
            btnViewResults.Enabled = True
            EnableControlsFR()
            Exit Sub
        End If

        ' Shared progress counters are reset here and again in RunFilter, before the chosen filter
        ' is created.
        Dim SetAs As New SetAnswers
        SetAs.LoadData()

        SetAs.Visible = False
        Elapse_Time.Enabled = True
        TestModeiCount = 0
        TestModeiCount_T = 1
        Start_Total = 0
        Elapse_Time.Visible = False
        lblRemaining_Time.Visible = True
        lblPerSecond.Visible = True
        _matchKeepOld = 0
        ' For example, with boxes 3 and 7 checked this hides WaitC1, WaitC2 and their percent
        ' labels, shows WaitC3 and percent3, then runs filter 3. Exit For leaves every later index
        ' untouched.
        For i = 1 To 29
            Dim c = DirectCast(Controls.Find($"ChkFilter{i}", True).FirstOrDefault(), CheckBox)
            If c IsNot Nothing Then
                If c.CheckState = CheckState.Checked Then

                    ShowImage("WaitC" & i)
                    ShowText("percent" & i)

                    RunFilter(i)  ' Start Filter Number

                    Exit For ' Filter Found, Now leave the loop.
                End If
            End If
            HideImage("WaitC" & i)
            HideText("percent" & i)
        Next i
        Console.WriteLine("Filter Count: " & _checkFilterCount)
        Console.WriteLine("Filter Number: " & _cFmSfn)
        Console.WriteLine("Filter Name: " & lblFilterName.Text)
    End Sub

    Public Sub ShowImage(imageName As String)
        ' Searches only the second tab page (index 1); a missing picture is logged rather than
        ' raised.
        Dim foundPicture As PictureBox = DirectCast(tabPBFS.TabPages(1).Controls.Find(imageName, True).FirstOrDefault(), PictureBox)

        If foundPicture IsNot Nothing Then
            foundPicture.Visible = True
        Else
            Console.WriteLine("Image control with name " & imageName & " not found.")
        End If
    End Sub

    Public Sub HideImage(imageName As String)
        Dim foundPicture As PictureBox = DirectCast(tabPBFS.TabPages(1).Controls.Find(imageName, True).FirstOrDefault(), PictureBox)

        If foundPicture IsNot Nothing Then
            foundPicture.Visible = False
        Else
            Console.WriteLine("Image control with name " & imageName & " not found.")
        End If
    End Sub

    Public Sub ShowText(labelName As String)
        Dim foundLabel As Label = DirectCast(tabPBFS.TabPages(1).Controls.Find(labelName, True).FirstOrDefault(), Label)
        ' Unlike ShowImage there is no null check, so a name not found on that tab raises
        ' NullReferenceException; HideText behaves the same way.
        foundLabel.Visible = True
    End Sub

    Public Sub HideText(labelName As String)
        Dim foundLabel As Label = DirectCast(tabPBFS.TabPages(1).Controls.Find(labelName, True).FirstOrDefault(), Label)
        foundLabel.Visible = False
    End Sub

#End Region


#Region "RunFilter"

    ''' <summary>
    ''' Runs one filter by number. Unchecking and disabling its box means a later count or scan
    ''' skips it, so successive RunFilters calls would step through the checked filters in order.
    ''' </summary>
    Public Sub RunFilter(filterNumber As Integer)
        ' //    Handle Individual Filters    \\
        _cFmSfn = filterNumber
        lblFT.Text = "0"
        lblFNM.Text = "0"

        Fnm = 0
        Ft = 0

        Dim c = DirectCast(Controls.Find($"ChkFilter{filterNumber}", True).FirstOrDefault(), CheckBox)
        If c IsNot Nothing Then
            c.CheckState = CheckState.Unchecked
            c.Enabled = False
        End If

        ' // Initialize values:
        ResultsSave = 0
        SavePlace = 0
        TestModeiCount = 0
        TestModeiCount_T = 1
        Start_Total = 0
        _matchKeepOld = 0

        ' When ckbMainReturn is checked, the view switches to the first tab while the filter runs.
        If ckbMainReturn.CheckState = CheckState.Checked Then
            tabPBFS.SelectedIndex = 0
        End If
        ' Each case only constructs the matching Filters class and never uses the instance again,
        ' so any work happens in its constructor. Numbers outside 1 to 29 match no case and do
        ' nothing.
        Select Case filterNumber
            Case 1
                Dim filter01 As New Filters.Filter01()
            Case 2
                Dim filter02 As New Filters.Filter02()
            Case 3
                Dim filter03 = New Filters.Filter03()
            Case 4
                Dim filter04 = New Filters.Filter04()
            Case 5
                Dim filter05 = New Filters.Filter05()
            Case 6
                Dim filter06 = New Filters.Filter06()
            Case 7
                Dim filter07 = New Filters.Filter07()
            Case 8
                Dim filter08 = New Filters.Filter08()
            Case 9
                Dim filter09 = New Filters.Filter09()
            Case 10
                Dim filter10 = New Filters.Filter10()
            Case 11
                Dim filter11 = New Filters.Filter11()
            Case 12
                Dim filter12 = New Filters.Filter12()
            Case 13
                Dim filter13 = New Filters.Filter13()
            Case 14
                Dim filter14 = New Filters.Filter14()
            Case 15
                Dim filter15 = New Filters.Filter15()
            Case 16
                Dim filter16 = New Filters.Filter16()
            Case 17
                Dim filter17 = New Filters.Filter17()
            Case 18
                Dim filter18 = New Filters.Filter18()
            Case 19
                Dim filter19 = New Filters.Filter19()
            Case 20
                Dim filter20 = New Filters.Filter20()
            Case 21
                Dim filter21 = New Filters.Filter21()
            Case 22
                Dim filter22 = New Filters.Filter22()
            Case 23
                Dim filter23 = New Filters.Filter23()
            Case 24
                Dim filter24 = New Filters.Filter24()
            Case 25
                Dim filter25 = New Filters.Filter25()
            Case 26
                Dim filter26 = New Filters.Filter26()
            Case 27
                Dim filter27 = New Filters.Filter27()
            Case 28
                Dim filter28 = New Filters.Filter28()
            Case 29
                Dim filter29 = New Filters.Filter29()
        End Select

    End Sub

#End Region


#End Region


#Region "Label Clicks"

    '#Urls
    Public Shared Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkActivatePBFS.LinkClicked
        ' Opens the payment page through the shell, passing the shared username in the query
        ' string; the other activation link does the same.
        Process.Start($"https://billing.example/payment.php?username={username}")
    End Sub

    Public Shared Sub lnkActivateMain_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkActivateMain.LinkClicked
        Process.Start($"https://billing.example/payment.php?username={username}")
    End Sub

    ' Choose Winning Results Controls
    Public Sub Button10_Click_1(sender As Object, e As EventArgs) Handles Button10.Click
        ' Disposes gViewResults, so unlike Button1_Click_1, which only hides it, the same instance
        ' cannot be shown again.
        gViewResults.Dispose()
    End Sub

    Public Sub lblDate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblDate.Click
        If MonthClendar_Drraw_Date.Visible = True Then
            MonthClendar_Drraw_Date.Visible = False
        Else
            MonthClendar_Drraw_Date.Visible = True
        End If
    End Sub

    Public Sub chkBoxMC_CheckedChanged(sender As Object, e As EventArgs) Handles chkBoxMC.CheckedChanged
        ' Keeps the six mode boxes mutually exclusive: checking this one clears the other five and
        ' the resume text. Each cleared box fires its own handler, which does nothing when
        ' unchecked.
        If chkBoxMC.Checked = True Then
            chkBoxMD.Checked = False
            chkBoxSD.Checked = False
            chkBoxSL.Checked = False
            chkBoxTM.Checked = False

            chkBoxCD.Checked = False

            CmbResume.Text = String.Empty
        End If
    End Sub

    Public Shared Sub lblEditTD_Click(sender As Object, e As EventArgs) Handles lblEditTD.Click
        ' Opens the test smart-list file under the application folder in Notepad.
        Process.Start("notepad.exe", My.Application.Info.DirectoryPath & ("/Database/Filters/Smart_List--(Test).txt"))
    End Sub

    Public Sub SetHotColdPatterns_Click(sender As Object, e As EventArgs)
        frmChangeHotColdNeut.Visible = True
    End Sub

    Public Sub Label44_Click(sender As Object, e As EventArgs) Handles Label44.Click
        frmEditPatternMatch.Visible = True
    End Sub

    Public Sub chkBoxCD_CheckedChanged(sender As Object, e As EventArgs) Handles chkBoxCD.CheckedChanged
        ' Applies the same exclusivity rule as chkBoxMC_CheckedChanged, from the CD box.
        If chkBoxCD.Checked = True Then
            chkBoxMC.Checked = False
            chkBoxSD.Checked = False
            chkBoxSL.Checked = False
            chkBoxTM.Checked = False
            chkBoxMD.Checked = False

            CmbResume.Text = String.Empty
        End If
    End Sub

    Public Sub Label48_Click(sender As Object, e As EventArgs) Handles Label48.Click
        frmChangeHotColdNeut.Visible = True
    End Sub

#Region "PAUSE/RESUME"

    Public Sub TextBox9_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox1.KeyDown
        ' Pauses Filter sent through TextBox1
        If e.Alt Then
            MessageBox.Show("PowerBall Filter System (Paused)")
        End If
    End Sub

    Public Sub btnPause_Click(sender As Object, e As EventArgs)
        ' Builds key data with Alt set so e.Alt is true, reusing the key handler to pause; the
        ' handler ignores the sender argument.
        Dim k As Keys = Keys.Alt
        Dim p As New KeyEventArgs(k)
        TextBox9_KeyDown(TextBox9, p)
    End Sub

    Public Sub Label51_Click(sender As Object, e As EventArgs)
        frmHigh_Low.Show()
    End Sub

#End Region

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        ' Hides the results view without disposing it, so it can be shown again.
        gViewResults.Visible = False
    End Sub


#End Region

End Class
