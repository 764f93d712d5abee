' Runs the filter workflow of the main form: it lists saved filter result files, sets answers
' automatically from the latest draw, starts runs, hands each checked filter to its own class, and
' resets the Check Results tab. An automatic run goes from BtnAutoSA_Click through
' CheckAndUpdateDrawingDate, FormatWinningNumbers and UpdateSmartListTest, then clicks cmdStartm,
' whose handler calls DisableControls, InitializeValues and StartFilter. StartFilter counts the
' checked ChkFilter boxes and, if any are left, RunFilters starts the lowest numbered one through
' RunFilter. RunFilter unchecks and disables that box, so a later RunFilters call finds the next
' one, and once none remain it restores the controls and refreshes the lists. The methods share
' form fields such as _checkFilterCount, Ft, Fnm and FilterFileSAP, and text files under
' Database/Answers and Database/Filters.
Imports CodeVendor.Controls
Imports Microsoft.ML.Transforms
Imports AxWMPLib
Imports System.CodeDom
Imports System.IO
Imports Newtonsoft.Json.Linq
Imports Microsoft.VisualBasic.Devices
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports System.Net.WebRequestMethods
Imports System.Threading
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports Accord.Controls
Imports Accord.MachineLearning.DecisionTrees.Learning
Imports Accord.Math.Optimization.Losses
Imports Accord.Neuro.Networks
Imports Microsoft.WindowsAPICodePack.Shell.PropertySystem
Imports System.Web
Imports System.Data.SqlTypes
Imports PB_Filter_System.Filters
Imports Microsoft.WindowsAPICodePack.Dialogs
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar

Partial Public Class FrmPBFS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' RunFilters enables and hides this label when a filter starts, and InitializeValues clears
    ''' its text.
    ''' </summary>
    Public WithEvents Elapse_Time As System.Windows.Forms.Label

    ''' <summary>
    ''' Sets the dropdown width to the widest item text, measured in the combo's own font, and never
    ''' narrower than the combo itself, plus 20 pixels. For example, a 120 pixel combo whose longest
    ''' item measures 180 gets a 200 pixel dropdown. Each item must be a String, because the loop
    ''' casts every item to String.
    ''' </summary>
    Public Sub AdjustComboBoxSize(comboBox As System.Windows.Forms.ComboBox)
        Dim maxWidth As Integer = comboBox.Width

        ' The Graphics comes from the combo's window handle, and Using disposes it once measuring
        ' is done.
        Using g As Graphics = comboBox.CreateGraphics()
            For Each item As String In comboBox.Items
                Dim textWidth As Integer = TextRenderer.MeasureText(g, item, comboBox.Font).Width
                If textWidth > maxWidth Then
                    maxWidth = textWidth
                End If
            Next
        End Using
        comboBox.DropDownWidth = maxWidth + 20 ' Add some padding
    End Sub


    ''' <summary>
    ''' Rebuilds both filter list combos from the lotto_filter files numbered 0 to 100 that exist,
    ''' so both lists always hold the same labels in ascending file number. Each label shows the
    ''' file's creation date as yyyy-MM-dd and its time as HH:mm:ss.
    ''' </summary>
    Public Sub Update_Check_numbers()
        cmbViewResults.Items.Clear()
        cmbViewResults.Refresh()
        CmbResume.Items.Clear()
        CmbResume.Refresh()
        ' x is not declared in this method, so the loop uses the shared field and leaves it at 101
        ' when it ends.
        x = 0
        Do While (x <= 100)
            Dim ff As String = $"{My.Application.Info.DirectoryPath}/Database/Filters/lotto_filter{x}.txt"

            If System.IO.File.Exists(ff) Then
                Dim fileCreationDate As DateTime = System.IO.File.GetCreationTime(ff)
                Dim item As String = $"lotto_filter{x} - Created on {fileCreationDate:yyyy-MM-dd} at {fileCreationDate:HH:mm:ss}"
                cmbViewResults.Items.Add(item)
                CmbResume.Items.Add(item)
            End If
            x += 1
        Loop
        ' Runs after the lists are filled, so each dropdown fits its longest label.
        AdjustComboBoxSize(cmbViewResults)
        AdjustComboBoxSize(CmbResume)
    End Sub

    ''' <summary>
    ''' The button is disabled while the forms open, and Finally turns it back on even if Show
    ''' throws. The registration form opens only when expiredYN holds the text "False" and the
    ''' settings tab is visible.
    ''' </summary>
    Public Sub BtnSetAanswers_Click(sender As Object, e As EventArgs) Handles btnSetAanswers.Click
        btnSetAanswers.Enabled = False
        Try
            SetAnswers.Show()
            If expiredYN = "False" And tabSetings.Visible = True Then
                frmRegister.Show()
            End If

        Finally
            btnSetAanswers.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is wired up elsewhere. Unlike the
    ''' MC and CD handlers it clears the other boxes whether it was checked or unchecked, and it
    ''' leaves chkBoxCD alone.
    ''' </summary>
    Public Sub ChkBoxCA_CheckedChanged(sender As Object, e As EventArgs)
        chkBoxMC.Checked = False
        chkBoxSD.Checked = False
        chkBoxSL.Checked = False
        chkBoxTM.Checked = False
        chkBoxMD.Checked = False
    End Sub


    ''' <summary>
    ''' Order matters here. The draw date check comes first, so a draw that is already recorded
    ''' stops the run. The numbers are padded before UpdateSmartListTest writes them to the test
    ''' file. The boxes are checked before PerformClick, which runs CmdStartm_Click synchronously.
    ''' This handler has no Handles clause.
    ''' </summary>
    Public Sub BtnAutoSA_Click(sender As Object, e As EventArgs)
        btnSetAanswers.Enabled = False
        Try
            ' Check and update the drawing date
            If Not CheckAndUpdateDrawingDate() Then
                MsgBox("Database is up-to-date.")
                Exit Sub
            End If

            AutoSetA = True
            FormatWinningNumbers()
            UpdateSmartListTest()
            chkAll.Checked = True
            chkBoxSL.Checked = True
            cmdStartm.PerformClick()
            ' Switches to the second tab, where RunFilters shows the progress images.
            tabPBFS.SelectedIndex = 1

            ' Results are saved only when ASAF is set, the filter count taken during the start
            ' click is between 1 and 29, and lblDT is non-zero. CInt throws if lblDT does not hold
            ' a number.
            If ASAF AndAlso _checkFilterCount >= 1 AndAlso _checkFilterCount <= 29 AndAlso CInt(lblDT.Text) <> 0 Then
                SaveFilteredResults()
                UpdateLastUpdateFile()
            End If

            ' RunFilters skips its restart prompt while this is True. It is set only when no step
            ' above throws.
            SetCurrentAF = True
        Finally
            btnSetAanswers.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Returns False only when the first line of the date file equals lblDd.Text. In every other
    ''' case, including a missing file, it writes lblDd.Text to the file and returns True. For
    ''' example, with "A" stored and "B" shown, it writes "B" and returns True, and a second call
    ''' then returns False. The date is therefore recorded before the run finishes.
    ''' </summary>
    Public Function CheckAndUpdateDrawingDate() As Boolean
        Dim filePath As String = My.Application.Info.DirectoryPath & "/Database/Answers/UpdateSetAnswersDrawDate.txt"

        If System.IO.File.Exists(filePath) Then
            Dim lastUpdatedDate As String
            Using sr As New StreamReader(filePath)
                lastUpdatedDate = sr.ReadLine()
                sr.Close()
            End Using

            If lblDd.Text = lastUpdatedDate Then
                Return False ' Database is already up-to-date
            Else
                ' False overwrites, so the file only ever holds the one latest date.
                Using sw As New StreamWriter(filePath, False)
                    sw.Write(lblDd.Text)
                    sw.Close()
                End Using
            End If
        Else
            Using sw As New StreamWriter(filePath, False)
                sw.Write(lblDd.Text)
                sw.Close()
            End Using
        End If

        Return True
    End Function

    ''' <summary>
    ''' Turns single-digit numbers into two-digit text on all six ball labels. For example, "7"
    ''' becomes "07" when x reaches 7 and stays that way, and "23" never matches. Every label must
    ''' hold numeric text, or CInt throws.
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

    ''' <summary>
    ''' Because CInt reads "07" as 7, input that is already padded comes back unchanged as "07".
    ''' Inside this class, calls to FormatNumber resolve to this member.
    ''' </summary>
    Public Function FormatNumber(number As String, x As Integer) As String
        If CInt(number) = x Then
            Return "0" & x
        Else
            Return number
        End If
    End Function

    ''' <summary>
    ''' Overwrites the test list with one line, the five white balls and then the Powerball,
    ''' separated by spaces and with no trailing newline.
    ''' </summary>
    Public Sub UpdateSmartListTest()
        Dim filePath As String = $"{My.Application.Info.DirectoryPath}/Database/Filters/Smart_List_Test.txt"

        Using sw As New StreamWriter(filePath, False)
            sw.Write($"{lblWb1.Text} {lblWb2.Text} {lblWb3.Text} {lblWb4.Text} {lblWb5.Text} {lblPb.Text}")
            sw.Close()
        End Using


    End Sub

    ''' <summary>
    ''' Picks the first SAP number from 1 to 10000 that has no file yet, so each saved run gets its
    ''' own file. For example, if SAP1 to SAP3 exist, this run writes SAP4.txt. It then writes one
    ''' line for each of entries 1 to 29 of SATM.
    ''' </summary>
    Public Sub SaveFilteredResults()
        ' Code for saving filtered results goes here

        For x As Integer = 1 To 10000
            If Not System.IO.File.Exists($"{My.Application.Info.DirectoryPath}/Database/Answers/SAP{x}.txt") Then
                FilterFileSAP = $"SAP{x}.txt"
                Exit For
            End If
        Next

        For x As Integer = 1 To 29
            SaveResultFile(SATM(x), x)
        Next

    End Sub

    ''' <summary>
    ''' Builds a line from the padded answer, the six ball labels and the draw date, separated by
    ''' spaces. For example, answer "7" is written as "007" at the start of the line.
    ''' </summary>
    Public Sub SaveResultFile(answer As String, x As Integer)
        ' Code for saving the result file goes here
        answer = PadNumber(answer)

        Dim filePath As String = $"{My.Application.Info.DirectoryPath}/Database/Answers/{FilterFileSAP}"

        ' True appends, so this file holds one line for each answer written.
        Using sw As New StreamWriter(filePath, True)
            sw.WriteLine($"{answer} {lblWb1.Text} {lblWb2.Text} {lblWb3.Text} {lblWb4.Text} {lblWb5.Text} {lblPb.Text} {lblDd.Text}")
            sw.Close()
        End Using

        ' Save results to SAP.txt as well
        Dim galAFPathResults As String = $"{My.Application.Info.DirectoryPath}/Database/Answers/SAP.txt"
        Using sw As New StreamWriter(galAFPathResults, True)
            sw.WriteLine($"{answer} {lblWb1.Text} {lblWb2.Text} {lblWb3.Text} {lblWb4.Text} {lblWb5.Text} {lblPb.Text} {lblDd.Text}")
            sw.Close()
        End Using


    End Sub

    ''' <summary>
    ''' Val returns 0 for text that does not start with a digit, so "abc" gives "000", just as "0"
    ''' does. "5" becomes "005", "42" becomes "042", and "123" stays "123".
    ''' </summary>
    Public Function PadNumber(number As String) As String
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

    ''' <summary>
    ''' Deletes the date file and writes it again with lblDd.Text, so it ends with the same single
    ''' date that CheckAndUpdateDrawingDate writes.
    ''' </summary>
    Public Sub UpdateLastUpdateFile()
        Dim filePath As String = $"{My.Application.Info.DirectoryPath}/Database/Answers/UpdateSetAnswersDrawDate.txt"

        If System.IO.File.Exists(filePath) Then
            System.IO.File.Delete(filePath)
        End If

        Using sw As New StreamWriter(filePath, False)
            sw.Write(lblDd.Text)
            sw.Close()
        End Using
    End Sub

    Public Sub BtnSAO_Click(sender As Object, e As EventArgs) Handles btnSAO.Click
        btnSAO.Enabled = False
        Try
            SetAnswersOptions.Visible = True

        Finally
            btnSAO.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Data is loaded first, then the controls are locked and the counters reset, and only then
    ''' does filtering begin. StartFilter loads the SetAnswers data again itself.
    ''' </summary>
    Public Sub CmdStartm_Click(sender As Object, e As EventArgs) Handles cmdStartm.Click
        cmdStartm.Enabled = False
        Try
            ' Load SetAnswers data
            SetAnswers.LoadData()

            ' Disable controls on tabPage1, tabPage2, and tabPage3
            DisableControls()

            ' Initialize variables and values
            InitializeValues()

            ' Start filtering process
            StartFilter()

        Finally
            cmdStartm.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' When no filter box is checked, this only resets the view and the lists. Unlike the finish
    ''' branch of RunFilters, it does not fill cmbACPA or offer a restart.
    ''' </summary>
    Public Sub StartFilter()

        ' Load SetAnswers data
        SetAnswers.LoadData()

        ' Count the number of checked filters
        CountCheckedFilters()

        ' If no filters are checked, call all initial lines
        If _checkFilterCount <= 0 Then
            lblFilterName.Text = "Finished..."
            Label5.Text = "Finished..."
            ' Select tab 1
            tabPBFS.SelectedIndex = 0
            Update_Check_numbers()
            ' Enable controls on tabPage1, tabPage2, and tabPage3
            EnableControlsFR()
        Else
            ' Continue with the filtering process
            RunFilters()
        End If
    End Sub

    ''' <summary>
    ''' Turns the run buttons back on, on both the options form and this form, hides the wait
    ''' picture, and enables every tab page.
    ''' </summary>
    Public Sub EnableControlsFR()
        cmdStartm.Enabled = True
        ' Code for enabling controls on tabPage1
        SetAnswersOptions.btnAutoSA.Enabled = True
        SetAnswersOptions.ckBoxAutoSetAnswersCount.Enabled = True
        SetAnswersOptions.ckBoxAutoSetAnswersCycle.Enabled = True
        SetAnswersOptions.btnAutoCA.Enabled = True
        SetAnswersOptions.btnUseMostCommonSA.Enabled = True
        ' Code for enabling controls on tabPage2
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
        ' Code for enabling controls on tabPage3
        For Each tabPage As TabPage In tabPBFS.TabPages
            tabPage.Enabled = True
        Next
    End Sub


    ''' <summary>
    ''' Resets the Ft and Fnm counters and their labels to zero, clears both time labels, and starts
    ''' Timer2.
    ''' </summary>
    Public Sub InitializeValues()
        Label7.Text = "Calculating Combinations"
        Ft = 0
        Fnm = 0
        lblFT.Text = "0"
        lblFNM.Text = "0"
        EndLbl_Time.Text = String.Empty
        Elapse_Time.Text = String.Empty
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Finds ChkFilter1 to ChkFilter29 by name, searching nested controls, so the count runs from 0
    ''' to 29. Missing boxes and boxes in the Indeterminate state are not counted. A control with
    ''' one of these names that is not a CheckBox makes DirectCast throw.
    ''' </summary>
    Public Sub CountCheckedFilters()
        _checkFilterCount = 0
        For i As Integer = 1 To 29
            Dim chkFilter As CheckBox = DirectCast(Me.Controls.Find($"ChkFilter{i}", True).FirstOrDefault(), CheckBox)
            If chkFilter IsNot Nothing AndAlso chkFilter.CheckState = CheckState.Checked Then
                _checkFilterCount += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' The finish branch runs when the count is zero or below. Otherwise one filter starts: the
    ''' lowest numbered checked filter runs, and the loop then stops.
    ''' </summary>
    Public Sub RunFilters()
        If _checkFilterCount <= 0 Then
            lblFilterName.Text = "Finished..."
            Label5.Text = "Finished..."
            ' Select tab 1
            tabPBFS.SelectedIndex = 0
            ' Update Check numbers
            Update_Check_numbers()
            ' Load SetAnswers data into ComboBoxes
            SetAnswersOptions.PopulateComboBoxWithAnswers(SetAnswersOptions.cmbACPA, "/Database/Answers/SAP", "txt", 1, 10000)
            cmbViewResults.Enabled = True
            btnViewResults.Enabled = True
            EnableControlsFR()
            If Not SetCurrentAF Then
                ' DoEvents lets pending window messages run before the application restarts.
                Dim result As DialogResult = CustomMessageBox.Show("Restart to load changes" & vbCrLf & vbCrLf, "Update Now?", MessageBoxButtons.YesNo)
                If result = DialogResult.Yes Then
                    Application.DoEvents()
                    Application.Restart()
                Else
                    Application.DoEvents()
                End If
            End If

        Else

            SetAnswers.LoadData()

            ' These counters reset once here and again in RunFilter, so they start from the same
            ' values whichever path starts a filter.
            Elapse_Time.Enabled = True
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            Elapse_Time.Visible = False
            lblRemaining_Time.Visible = True
            lblPerSecond.Visible = True
            _matchKeepOld = 0

            ' Boxes below the chosen filter get their image and label hidden, and boxes above it
            ' keep their previous state because the loop exits. For example, with 3 and 7 checked,
            ' boxes 1 and 2 are hidden, box 3 is shown and runs, and boxes 4 to 29 are not
            ' touched.
            For i As Integer = 1 To 29
                Dim chkFilter As CheckBox = DirectCast(Me.Controls.Find($"ChkFilter{i}", True).FirstOrDefault(), CheckBox)
                If chkFilter IsNot Nothing AndAlso chkFilter.CheckState = CheckState.Checked Then
                    ' Show corresponding image and text on tabPage2
                    ShowImage($"WaitC{i}")
                    ShowText($"percent{i}")

                    ' Run the corresponding filter
                    RunFilter(i)
                    Exit For ' We only want to run one filter at a time
                Else
                    ' Hide corresponding image and text on tabPage2
                    HideImage($"WaitC{i}")
                    HideText($"percent{i}")

                End If
            Next
            Console.WriteLine("Filter Count: " & _checkFilterCount)
            Console.WriteLine("Filter Number: " & _cFmSfn)
            Console.WriteLine("Filter Name: " & lblFilterName.Text)
        End If
    End Sub

    ''' <summary>
    ''' Searches only the second tab, index 1. A missing picture is written to the console instead
    ''' of throwing.
    ''' </summary>
    Public Sub ShowImage(imageName As String)
        Dim picture As PictureBox = DirectCast(tabPBFS.TabPages(1).Controls.Find(imageName, True).FirstOrDefault(), PictureBox)
        If picture IsNot Nothing Then
            picture.Visible = True
        Else
            Console.WriteLine("Image control with name " & imageName & " not found.")
        End If
    End Sub

    Public Sub HideImage(imageName As String)
        Dim picture As PictureBox = DirectCast(tabPBFS.TabPages(1).Controls.Find(imageName, True).FirstOrDefault(), PictureBox)
        If picture IsNot Nothing Then
            picture.Visible = False
        Else
            Console.WriteLine("Image control with name " & imageName & " not found.")
        End If
    End Sub


    ''' <summary>
    ''' There is no missing check here, so the label must exist on the second tab or a
    ''' NullReferenceException follows.
    ''' </summary>
    Public Sub ShowText(labelName As String)
        DirectCast(tabPBFS.TabPages(1).Controls.Find(labelName, True).FirstOrDefault(), Label).Visible = True
    End Sub

    Public Sub HideText(labelName As String)
        DirectCast(tabPBFS.TabPages(1).Controls.Find(labelName, True).FirstOrDefault(), Label).Visible = False
    End Sub

    ''' <summary>
    ''' Unchecking and disabling the box stops CountCheckedFilters and RunFilters from picking this
    ''' filter again, and the box cannot be ticked during the run. Counters and save positions start
    ''' from zero for each filter.
    ''' </summary>
    Public Sub RunFilter(filterNumber As Integer)
        _cFmSfn = filterNumber
        lblFT.Text = "0"
        lblFNM.Text = "0"
        Fnm = 0
        Ft = 0
        SetAnswers.LoadData()
        Dim chkFilter As CheckBox = DirectCast(Me.Controls.Find($"ChkFilter{filterNumber}", True).FirstOrDefault(), CheckBox)
        If chkFilter IsNot Nothing Then
            chkFilter.CheckState = CheckState.Unchecked
            chkFilter.Enabled = False
        End If

        ResultsSave = 0
        SavePlace = 0
        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0
        _matchKeepOld = 0


        ' When ckbMainReturn is checked, the view returns to the first tab while the filter runs.
        If ckbMainReturn.CheckState = CheckState.Checked Then
            tabPBFS.SelectedIndex = 0
        End If

        ' Run the appropriate filter subroutine
        Select Case filterNumber
            Case 1
                Dim newInstance As New Filter01
            Case 2
                Dim newInstance As New Filter02
            Case 3
                Dim newInstance As New Filter03
            Case 4
                Dim newInstance As New Filter04
            Case 5
                Dim newInstance As New Filter05
            Case 6
                Dim newInstance As New Filter06
            Case 7
                Dim newInstance As New Filter07
            Case 8
                Dim newInstance As New Filter08
            Case 9
                Dim newInstance As New Filter09
            Case 10
                Dim newInstance As New Filter10
            Case 11
                Dim newInstance As New Filter11
            Case 12
                Dim newInstance As New Filter12
            Case 13
                Dim newInstance As New Filter13
            Case 14
                Dim newInstance As New Filter14
            Case 15
                Dim newInstance As New Filter15
            Case 16
                Dim newInstance As New Filter16
            Case 17
                Dim newInstance As New Filter17
            Case 18
                Dim newInstance As New Filter18
            Case 19
                Dim newInstance As New Filter19
            Case 20
                Dim newInstance As New Filter20
            Case 21
                Dim newInstance As New Filter21
            Case 22
                Dim newInstance As New Filter22
            Case 23
                Dim newInstance As New Filter23
            Case 24
                Dim newInstance As New Filter24
            Case 25
                Dim newInstance As New Filter25
            Case 26
                Dim newInstance As New Filter26
            Case 27
                Dim newInstance As New Filter27
            Case 28
                Dim newInstance As New Filter28
            Case 29
                Dim newInstance As New Filter29
        End Select

    End Sub

    ''' <summary>
    ''' Both link handlers are Shared and open the same payment page, adding the username as a query
    ''' value. ServiceUrl builds the address before OpenInBrowser opens it.
    ''' </summary>
    Public Shared Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkActivatePBFS.LinkClicked
        OpenInBrowser(ServiceUrl("https://lottery-tools.example/payment.php?username=" & username))
    End Sub

    Public Shared Sub LnkActivateMain_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkActivateMain.LinkClicked
        OpenInBrowser(ServiceUrl("https://lottery-tools.example/payment.php?username=" & username))
    End Sub


    Public Sub Button10_Click_1(sender As Object, e As EventArgs) Handles Button10.Click
        Button10.Enabled = False
        Try
            ' Dispose destroys the results control, so it cannot be shown again. Button1_Click
            ' only hides it.
            gViewResults.Dispose()

        Finally
            Button10.Enabled = True
        End Try
    End Sub

    Public Sub LblDate_Click(sender As Object, e As EventArgs) Handles lblDate.Click
        lblDate.Enabled = False
        Try
            ' Each click toggles the calendar between shown and hidden.
            If MonthClendar_Drraw_Date.Visible Then
                MonthClendar_Drraw_Date.Visible = False
            Else
                MonthClendar_Drraw_Date.Visible = True
            End If

        Finally
            lblDate.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' The list mode boxes work as a group where only one is on. Checking MC clears the others and
    ''' the resume choice. Setting those boxes to False fires their own handlers, but they act only
    ''' when checked, so no loop follows.
    ''' </summary>
    Public Sub ChkBoxMC_CheckedChanged(sender As Object, e As EventArgs) Handles chkBoxMC.CheckedChanged
        If chkBoxMC.Checked Then
            chkBoxMD.Checked = False
            chkBoxSD.Checked = False
            chkBoxSL.Checked = False
            chkBoxTM.Checked = False
            chkBoxCD.Checked = False
            CmbResume.Text = String.Empty
        End If
    End Sub

    Public Shared Sub LblEditTD_Click(sender As Object, e As EventArgs) Handles lblEditTD.Click
        ' Opens the file in Notepad. It is Shared, so it uses no form state.
        Process.Start("notepad.exe", My.Application.Info.DirectoryPath & "/Database/Filters/Smart_List--(Test).txt")
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause. It opens the same form as Label48_Click.
    ''' </summary>
    Public Sub SetHotColdPatterns_Click(ByVal sender As Object, ByVal e As EventArgs)
        frmChangeHotColdNeut.Visible = True
    End Sub

    Public Sub Label44_Click(sender As Object, e As EventArgs) Handles Label44.Click
        Label44.Enabled = False
        Try
            frmEditPatternMatch.Visible = True
        Finally
            Label44.Enabled = True
        End Try
    End Sub

    Public Sub ChkBoxCD_CheckedChanged(sender As Object, e As EventArgs) Handles chkBoxCD.CheckedChanged
        If chkBoxCD.Checked Then
            chkBoxMC.Checked = False
            chkBoxSD.Checked = False
            chkBoxSL.Checked = False
            chkBoxTM.Checked = False
            chkBoxMD.Checked = False
            CmbResume.Text = String.Empty
        End If
    End Sub

    Public Sub Label48_Click(sender As Object, e As EventArgs) Handles Label48.Click
        Label48.Enabled = False
        Try
            frmChangeHotColdNeut.Visible = True
        Finally
            Label48.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this handles TextBox1. Select Case True runs the first case that is True,
    ''' here when Alt is held.
    ''' </summary>
    Public Sub TextBox9_KeyDown(ByVal sender As System.Object, ByVal e As KeyEventArgs) Handles TextBox1.KeyDown
        Select Case True
            Case e.Alt
                MessageBox.Show("PowerBall Filter System (Paused)")
        End Select
    End Sub

    Public Sub BtnPause_Click(sender As Object, e As EventArgs) Handles btnPause.Click
        btnPause.Enabled = False
        Try
            ' KeyEventArgs built from Keys.Alt reports e.Alt as True, so calling the handler
            ' directly shows the message. MessageBox.Show returns only after the message is
            ' dismissed, so the click waits until then.
            Dim keyArgs As New KeyEventArgs(Keys.Alt)
            TextBox9_KeyDown(TextBox9, keyArgs)
        Finally
            btnPause.Enabled = True

        End Try

    End Sub

    Public Sub Label51_Click(sender As Object, e As EventArgs) Handles Label51.Click
        Label51.Enabled = False
        Try
            frmHigh_Low.Show()

        Finally
            Label51.Enabled = True

        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Button1.Enabled = False
        Try
            gViewResults.Visible = False
        Finally
            Button1.Enabled = True

        End Try
    End Sub

    ''' <summary>
    ''' A plain holder for one drawing, with every value kept as text, including the creation time.
    ''' </summary>
    Public Class LottoResult
        ' Properties (fields)
        Public Property WB1() As String
        Public Property WB2() As String
        Public Property WB3() As String
        Public Property WB4() As String
        Public Property WB5() As String
        Public Property PB() As String
        ' Use string to store the drawing date
        Public Property DateCreated() As String
        Public Property TimeCreated As String

    End Class

    Private Sub CmbFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFilter.SelectedIndexChanged
        If isProcessing Then
        Else
            isProcessing = True
            isProcessing = False
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Hides the group box that BtnCheck_Results_Close_Click also hides.
        GroupBox1.Visible = False
    End Sub

    Private Sub btnHCNStats_Click(sender As Object, e As EventArgs)
        HotColdNeutralStats.Show()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause. DoEvents lets pending messages run before the restart.
    ''' </summary>
    Private Sub btnRestart_Click(sender As Object, e As EventArgs)

        Application.DoEvents()

        Application.Restart()
    End Sub
    Public Sub BtnCreate_Click(sender As Object, e As EventArgs) Handles btnCreate.Click
        ' MasterDataBase builds the master database whenever this button is clicked.
        Dim master As New MasterDataBase
        master.CreateMasterDatabase()
    End Sub

    Public Sub BtnDefaults_Click(sender As Object, e As EventArgs) Handles btnDefaults.Click
        ' The designer values of the Settings tab's number boxes.
        txtFirstNumberMinMD.Text = "1"
        ' Each position's minimum stays below its maximum, for example 8 to 60 for the third
        ' number, and the white ball maximums rise to 69.
        txtSecondNumberMinMD.Text = "3"
        txtThirdNumberMinMD.Text = "8"
        txtForthNumberMinMD.Text = "19"
        txtFifthNumberMinMD.Text = "31"
        txtFirstNumberMaxMD.Text = "50"
        txtSecondNumberMaxMD.Text = "59"
        txtThirdNumberMaxMD.Text = "60"
        txtForthNumberMaxMD.Text = "68"
        txtFifthNumberMaxMD.Text = "69"
        txtPoweBallMaxMD.Text = "29"
    End Sub

    Public Sub BtnCheck_Results_Start_Click(sender As Object, e As EventArgs) Handles btnCheck_Results_Start.Click
        ' Checking requires a chosen filter list, and an empty selection returns before Results is
        ' created.
        If String.IsNullOrEmpty(cmbFilter.Text) Then
            MsgBox("Select a filter to check.")
            Exit Sub
        End If
        ' Results takes the winning numbers from the drawing shown and fills WB1-5, PBR and CmbPP.
        Dim S_F As New Results
        S_F.Check_Results()
    End Sub

    Public Sub BtnCheck_Results_Close_Click(sender As Object, e As EventArgs) Handles btnCheck_Results_Close.Click
        ' Back to the designer values of the Check Results tab.
        For Each t As TextBox In {T1, T2, T3, T4, T5, T6}
            t.Text = "0"
            t.Enabled = False
        Next
        For n As Integer = 0 To 8
            ' The indexer looks only at direct children of the tab by name, so each _lblNumbers
            ' label must sit directly on tabCheck_Results, or the lookup returns Nothing and
            ' setting Text throws.
            tabCheck_Results.Controls($"_lblNumbers_{n}").Text = "0"
        Next
        RsTotal.Text = "0"
        lblTotalF.Text = "0"
        lblCost.Text = "0.00"
        lblCostPP.Text = "0.00"
        lblw.Text = "0.00"
        lblwpp.Text = "0.00"
        lblMatchR.Text = String.Empty
        lblInformation.Text = "Information: "
        pgBar.Value = 0
        cmbFilter.Text = String.Empty
        Prize_Chart.Visible = False
        GroupBox1.Visible = False
    End Sub

    Public Sub BtnView_Results_Click(sender As Object, e As EventArgs) Handles btnView_Results.Click
        ' ViewResults lists the lines the last check matched.
        ViewResults.Show()
    End Sub

    Public Sub BtnPrintTcks_Click(sender As Object, e As EventArgs) Handles btnPrintTcks.Click
        ' Opens the ticket printing form. This handler does nothing more.
        PrintTickets.Show()
    End Sub

    Public Sub BtnPrize_Chart_Click(sender As Object, e As EventArgs) Handles btnPrize_Chart.Click
        ' Button11_Click hides the chart again, and closing the Check Results tab also hides it.
        Prize_Chart.Visible = True
    End Sub

    Public Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Prize_Chart.Visible = False
    End Sub

    Public Sub BtnSelectResume_Click(sender As Object, e As EventArgs) Handles btnSelectResume.Click
        ' The next filter run starts from the chosen list (GetFilterFileName takes its first word).
        If String.IsNullOrEmpty(CmbResume.Text) Then
            MsgBox("Select a filter list to resume from.")
            Exit Sub
        End If
        ' Only the flag is set here. Nothing starts from this click.
        FilterResumeClicked = True
    End Sub
End Class
