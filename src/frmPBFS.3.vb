' Keeps a master "check all" box and a group of mutually exclusive run-mode boxes in step, scrapes
' the latest drawing from two web pages into labels and shared fields, and rebuilds the drawing
' comparison files from a downloaded results table. The database update runs CleanUpFiles, a date
' check, the download, row extraction, SaveDrawingDetails and FinalizeUpdate in that order. The
' order matters because the save appends to the files that the cleanup deletes. Two timers drive a
' wall clock and a once-per-second progress estimate. Control enabling is split across
' EnableControls, DisableControls and SetActivationControls, and Alt shortcuts call the same
' handlers as the buttons.
Imports System.IO
Imports System.Net

Partial Public Class FrmPBFS
    Inherits Form

    ''' <summary>
    ''' Copies the master box's state onto every enabled filter box, and disabled filters keep their
    ''' own state. Alt+A calls this directly, so it re-applies the box's current state instead of
    ''' toggling it.
    ''' </summary>
    Public Sub ChkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        ' Disable the checkbox to prevent multiple triggers
        chkAll.Enabled = False

        ' The Finally block re-enables chkAll even if a filter box's own handler throws while its
        ' state is being set.
        Try
            ' Determine the new state of the checkbox
            If chkAll.CheckState = CheckState.Unchecked Then
                chkAll.Text = "Check All"
            Else
                chkAll.Text = "UnCheck All"
            End If

            If chkAll.Text = "Check All" Then
                chkAll.Checked = False
            End If

            If chkAll.Text = "UnCheck All" Then
                chkAll.Checked = True
            End If

            ' Update each filter checkbox based on the state of the main checkbox
            If ChkFilter1.Enabled Then ChkFilter1.CheckState = chkAll.CheckState
            If ChkFilter2.Enabled Then ChkFilter2.CheckState = chkAll.CheckState
            If ChkFilter3.Enabled Then ChkFilter3.CheckState = chkAll.CheckState
            If ChkFilter4.Enabled Then ChkFilter4.CheckState = chkAll.CheckState
            If ChkFilter5.Enabled Then ChkFilter5.CheckState = chkAll.CheckState
            If ChkFilter6.Enabled Then ChkFilter6.CheckState = chkAll.CheckState
            If ChkFilter7.Enabled Then ChkFilter7.CheckState = chkAll.CheckState
            If ChkFilter8.Enabled Then ChkFilter8.CheckState = chkAll.CheckState
            If ChkFilter9.Enabled Then ChkFilter9.CheckState = chkAll.CheckState
            If ChkFilter10.Enabled Then ChkFilter10.CheckState = chkAll.CheckState
            If ChkFilter11.Enabled Then ChkFilter11.CheckState = chkAll.CheckState
            If ChkFilter12.Enabled Then ChkFilter12.CheckState = chkAll.CheckState
            If ChkFilter13.Enabled Then ChkFilter13.CheckState = chkAll.CheckState
            If ChkFilter14.Enabled Then ChkFilter14.CheckState = chkAll.CheckState
            If ChkFilter15.Enabled Then ChkFilter15.CheckState = chkAll.CheckState
            If ChkFilter16.Enabled Then ChkFilter16.CheckState = chkAll.CheckState
            If ChkFilter17.Enabled Then ChkFilter17.CheckState = chkAll.CheckState
            If ChkFilter18.Enabled Then ChkFilter18.CheckState = chkAll.CheckState
            If ChkFilter19.Enabled Then ChkFilter19.CheckState = chkAll.CheckState
            If ChkFilter20.Enabled Then ChkFilter20.CheckState = chkAll.CheckState
            If ChkFilter21.Enabled Then ChkFilter21.CheckState = chkAll.CheckState
            If ChkFilter22.Enabled Then ChkFilter22.CheckState = chkAll.CheckState
            If ChkFilter23.Enabled Then ChkFilter23.CheckState = chkAll.CheckState
            If ChkFilter24.Enabled Then ChkFilter24.CheckState = chkAll.CheckState
            If ChkFilter25.Enabled Then ChkFilter25.CheckState = chkAll.CheckState
            If ChkFilter26.Enabled Then ChkFilter26.CheckState = chkAll.CheckState
            If ChkFilter27.Enabled Then ChkFilter27.CheckState = chkAll.CheckState
            If ChkFilter28.Enabled Then ChkFilter28.CheckState = chkAll.CheckState
            If ChkFilter29.Enabled Then ChkFilter29.CheckState = chkAll.CheckState
        Finally
            ' Enable the checkbox after operation is completed
            chkAll.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Checking one run-mode box clears the other five and the resume choice. Unchecking does
    ''' nothing, so the handlers fired by these cascaded unchecks stop at their If and never
    ''' recurse.
    ''' </summary>
    Public Sub ChkBoxMD_CheckedChanged(sender As Object, e As EventArgs) Handles chkBoxMD.CheckedChanged
        If chkBoxMD.Checked Then
            chkBoxMC.Checked = False
            chkBoxSD.Checked = False
            chkBoxSL.Checked = False
            chkBoxTM.Checked = False
            chkBoxCD.Checked = False

            ' Clearing the resume text keeps a run mode and a saved resume file from being
            ' selected together.
            CmbResume.Text = String.Empty
        End If
    End Sub
    Public Sub ChkBoxSD_CheckedChanged(sender As Object, e As EventArgs) Handles chkBoxSD.CheckedChanged
        If chkBoxSD.Checked Then
            chkBoxMC.Checked = False
            chkBoxMD.Checked = False
            chkBoxSL.Checked = False
            chkBoxTM.Checked = False
            chkBoxCD.Checked = False

            CmbResume.Text = String.Empty
        End If
    End Sub
    Public Sub ChkBoxSL_CheckedChanged(sender As Object, e As EventArgs) Handles chkBoxSL.CheckedChanged
        If chkBoxSL.Checked Then
            chkBoxMC.Checked = False
            chkBoxSD.Checked = False
            chkBoxMD.Checked = False
            chkBoxTM.Checked = False
            chkBoxCD.Checked = False

            CmbResume.Text = String.Empty
        End If

    End Sub
    Public Sub ChkBoxTM_CheckedChanged(sender As Object, e As EventArgs) Handles chkBoxTM.CheckedChanged
        If chkBoxTM.Checked Then
            chkBoxMC.Checked = False
            chkBoxSD.Checked = False
            chkBoxSL.Checked = False
            chkBoxMD.Checked = False
            chkBoxCD.Checked = False

            CmbResume.Text = String.Empty
        End If

    End Sub
    ''' <summary>
    ''' This is the reverse rule: picking a saved filter unchecks the run-mode boxes. Empty text,
    ''' such as the text the boxes set, changes nothing.
    ''' </summary>
    Public Sub CmbResume_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbResume.SelectedIndexChanged
        If Not String.IsNullOrEmpty(CmbResume.Text) Then
            chkBoxMC.Checked = False
            chkBoxSD.Checked = False
            chkBoxSL.Checked = False
            chkBoxTM.Checked = False
            chkBoxMD.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Saves the ckbMainReturn choice as 1 or 0, overwriting RTMW.txt, then closes the logged
    ''' streams and exits.
    ''' </summary>
    Public Sub CmdClose_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdClose.Click
        cmdClose.Enabled = False

        Label5.Text = "Unloading PowerBall Filter System..."

        ' Lets the status label repaint before the blocking file and shutdown work.
        Application.DoEvents()

        Try
            Dim retNum As Integer = If(ckbMainReturn.CheckState = CheckState.Checked, 1, 0)
            Dim filePath As String = $"{My.Application.Info.DirectoryPath}/Database/Other/RTMW.txt"
            Using writer As New StreamWriter(filePath, False)
                writer.Write(retNum)
            End Using

            StreamManager.CloseAllStreams() ' Ensure logs are saved before shutting down

            Application.DoEvents()

            ' Force garbage collection to clean up memory
            GC.Collect()
            GC.WaitForPendingFinalizers()

            ' Exit returns after asking the forms to close, so the Finally block still runs and
            ' re-enables the button.
            Application.Exit()
        Finally
            cmdClose.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' SaveToFile opens its files in append mode, so the three output files must be deleted first
    ''' or earlier rows would remain ahead of the new ones.
    ''' </summary>
    Public Sub CmdUpdateDB_Click(sender As Object, e As EventArgs) Handles cmdUpdateDB.Click
        cmdUpdateDB.Enabled = False
        Try
            Label8.Visible = True
            picUpdateWait.Visible = True
            Label8.Text = "Please Wait..."

            CleanUpFiles()

            ' Date.Parse throws on text that is not a date, which stops the update before anything
            ' is downloaded. The returned value is not used otherwise.
            ParseDrawingDate(lblDd.Text)

            Dim url = ServiceUrl("https://www.texaslottery.com/export/sites/lottery/Games/Powerball/Winning_Numbers/print.html_2013354932.html")
            ' The page arrives as lines split on line feeds. Any trailing carriage return stays on
            ' a line until the cell text is trimmed.
            Dim updateLines() As String = DownloadUpdateData(url)

            Dim drawingDetails As List(Of String()) = GetLatestDrawingDetails(updateLines)

            SaveDrawingDetails(drawingDetails)

            FinalizeUpdate()
        Finally
            cmdUpdateDB.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the same three paths that SaveDrawingDetails writes, and skips any that are missing.
    ''' </summary>
    Public Sub CleanUpFiles()
        ' Remove comparison files if they exist
        Dim filesToClean = {
        $"{My.Application.Info.DirectoryPath}/Database/PB_Drawings_Compare.txt",
        $"{My.Application.Info.DirectoryPath}/Database/PB_Drawings_Compare_Top.txt",
        $"{My.Application.Info.DirectoryPath}/Database/Filters/Smart_List--(Test).txt"
    }

        For Each filePath As String In filesToClean
            If File.Exists(filePath) Then File.Delete(filePath)
        Next
    End Sub
    Public Function ParseDrawingDate(drawingDateStr As String) As Date
        ' Parse the drawing date and convert it to a date object
        Return Date.Parse(drawingDateStr)
    End Function
    ''' <summary>
    ''' Downloads the whole page as one string and splits it on LF only, keeping empty lines so that
    ''' line offsets stay fixed.
    ''' </summary>
    Public Function DownloadUpdateData(url As String) As String()
        ' Download the update data from the given URL
        Using client As New WebClient()
            Return client.DownloadString(url).Split(Convert.ToChar(vbLf))
        End Using
    End Function
    ''' <summary>
    ''' Treats each line containing "&lt;td&gt;" as the first of nine cells for one drawing. The
    ''' cells are, by index, date, five white balls, Powerball, Power Play and jackpot, which is the
    ''' order SaveToFile reads.
    ''' </summary>
    Public Function GetLatestDrawingDetails(updateLines As String()) As List(Of String())
        ' Retrieve the latest drawing details, including the jackpot amount

        Dim drawingDetails As New List(Of String())

        For x As Integer = 0 To updateLines.Length - 1
            If updateLines(x).Contains("<td>") Then
                Dim details As New List(Of String)
                For t As Integer = 0 To 8
                    ' Lines x to x+8 are taken whether or not they contain <td>. Fewer than nine
                    ' remaining lines throws IndexOutOfRangeException.
                    details.Add(updateLines(x + t).Replace("<td>", String.Empty).Replace("</td>", String.Empty).Trim())
                    If t >= 8 Then x += 13
                Next
                drawingDetails.Add(details.ToArray())
            End If
        Next

        Return drawingDetails
    End Function
    ''' <summary>
    ''' Every extracted row goes to the compare file and the test list, while the top file gets all
    ''' rows except the first. The test list holds numbers only, with no Power Play, jackpot or
    ''' date.
    ''' </summary>
    Public Sub SaveDrawingDetails(drawingDetails As List(Of String()))
        ' Save the drawing details and update the database

        ' Append new drawing details to the existing database
        Dim comparePath = $"{My.Application.Info.DirectoryPath}/Database/PB_Drawings_Compare.txt"
        Dim compareTopPath = $"{My.Application.Info.DirectoryPath}/Database/PB_Drawings_Compare_Top.txt"
        Dim testFilePath = $"{My.Application.Info.DirectoryPath}/Database/Filters/Smart_List--(Test).txt"

        SaveToFile(comparePath, drawingDetails, True)

        ' Skip(1) drops the first extracted row, and an empty or one-row list writes nothing.
        SaveToFile(compareTopPath, drawingDetails.Skip(1).ToList(), True)

        SaveToFile(testFilePath, drawingDetails, False)
    End Sub
    ''' <summary>
    ''' Builds one space-separated line per row. The writer appends, so a fresh file depends on the
    ''' caller deleting it first.
    ''' </summary>
    Public Sub SaveToFile(outputPath As String, drawingDetails As List(Of String()), includeJackpot As Boolean)
        Using writer As New StreamWriter(outputPath, True)
            For Each detail As String() In drawingDetails
                ' Cells 1 to 5 are the white balls. Numbers below 10 get a leading zero, so "7"
                ' becomes "07", and non-numeric text passes through unchanged.
                Dim numbers As List(Of String) = detail.Skip(1).Take(5).Select(
            Function(num) If(IsNumeric(num) AndAlso CInt(num) < 10, $"0{num}", num)
        ).ToList()

                ' Format the Powerball number with leading zero if necessary
                Dim powerBall As String = If(IsNumeric(detail(6)) AndAlso CInt(detail(6)) < 10, $"0{detail(6)}", detail(6))
                ' For example, cells "5", "12", "23", "40", "61" with Powerball "9" give "05 12 23
                ' 40 61 09".
                Dim drawingDetail As String = String.Join(" ", numbers) & $" {powerBall}"

                ' Optionally add jackpot, drawing date, and formatted power play value
                If includeJackpot Then
                    ' Format the Power Play value to two digits
                    Dim powerPlayFormatted As String = If(IsNumeric(detail(7)) AndAlso CInt(detail(7)) < 10, $"0{detail(7)}", detail(7))

                    ' Removing and then re-adding "Million" makes it appear exactly once, so "150
                    ' Million" and "150" both become "150 Million".
                    Dim jackpot As String = detail(8).Replace("Million", "").Trim() & " Million"

                    ' Format drawing date as MM/dd/yyyy
                    Dim drawingDate As String = DateTime.Parse(detail(0)).ToString("MM/dd/yyyy")

                    ' A full line reads like "05 12 23 40 61 09 02 150 Million" followed by the
                    ' date. The "/" in the format becomes the current culture's date separator,
                    ' and DateTime.Parse throws on a cell that is not a date.
                    drawingDetail &= $" {powerPlayFormatted} {jackpot} {drawingDate}"
                End If

                ' Write the constructed drawing detail to the file
                writer.WriteLine(drawingDetail)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Writes Database_Updated as the text "True", overwriting the flag file, then shows completion
    ''' and offers a restart.
    ''' </summary>
    Public Sub FinalizeUpdate()
        ' Update the Database_Updated flag and save the new state to a file
        Database_Updated = True
        Using writer As New StreamWriter($"{My.Application.Info.DirectoryPath}/Database/Other/Updated_Database.txt", False)
            writer.Write(Database_Updated)
        End Using

        ' Hide the loading image and update label text
        picUpdateWait.Visible = False
        Label8.Text = "Update Finished..." & vbLf & vbLf & "Successfully!"

        _ddp = 0

        ' Prompt the user to restart the application
        If CustomMessageBox.Show("Restart to load changes" & vbCrLf & vbCrLf, "Update Now?", MessageBoxButtons.YesNo) = DialogResult.Yes Then

            Application.DoEvents()

            ' Restart closes and relaunches the application, and Return skips the DoEvents below.
            Application.Restart()
            Return

        End If

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Shows the clock in 12-hour form, for example "3:07:09 PM".
    ''' </summary>
    Public Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Current_Time.Text = DateTime.Now.ToString("h:mm:ss tt")
    End Sub

    ''' <summary>
    ''' Reverses DisableControls after a run and also re-enables every tab page. btnViewResults ends
    ''' up disabled in both methods.
    ''' </summary>
    Public Sub EnableControls()
        SetAnswersOptions.btnAutoSA.Enabled = True
        SetAnswersOptions.ckBoxAutoSetAnswersCount.Enabled = True
        SetAnswersOptions.ckBoxAutoSetAnswersCycle.Enabled = True
        SetAnswersOptions.btnAutoCA.Enabled = True
        SetAnswersOptions.btnUseMostCommonSA.Enabled = True
        btnCreate.Enabled = True
        cmdUpdateDB.Enabled = True
        btnCheck_Results_Start.Enabled = True
        CmbResume.Enabled = True
        cmdStartm.Enabled = True
        btnCheck_Results_Start.Enabled = True
        btnSelectResume.Enabled = True
        btnViewResults.Enabled = False
        btnPrintTcks.Enabled = True
        For Each tabPg As TabPage In tabPBFS.TabPages
            tabPg.Enabled = True
        Next

    End Sub
    ''' <summary>
    ''' Locks the start, update, create, resume and run-mode controls while a filter runs, and turns
    ''' btnPause on.
    ''' </summary>
    Public Sub DisableControls()
        cmdStartm.Enabled = False
        btnPause.Enabled = True
        cmdStartm.Enabled = False
        btnPause.Enabled = True
        SetAnswersOptions.btnAutoCA.Enabled = False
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
    ''' Only Alt combinations are handled. The map is rebuilt on every key press, and handlers
    ''' receive Nothing for sender and args, which the handlers in this file do not read.
    ''' </summary>
    Public Sub FrmPBFS_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Alt Then
            ' Create a dictionary to map key codes to their corresponding actions. A key whose
            ' button the subscription check or a running filter disables acts only while it is enabled.
            Dim keyActions = New Dictionary(Of Keys, Action) From {
                {Keys.F, Sub() BtnUpdatePB_Numbers_Click(Nothing, Nothing)},
                {Keys.C, Sub() CmdClose_Click(Nothing, Nothing)},
                {Keys.A, Sub() ChkAll_CheckedChanged(Nothing, Nothing)},
                {Keys.S, Sub() If cmdStartm.Enabled Then CmdStartm_Click(Nothing, Nothing)},
                {Keys.T, Sub() If btnCheck_Results_Start.Enabled Then BtnCheck_Results_Start_Click(Nothing, Nothing)},
                {Keys.L, Sub() BtnCheck_Results_Close_Click(Nothing, Nothing)},
                {Keys.D, Sub() CmdUpdateDB_Click(Nothing, Nothing)},
                {Keys.E, Sub() BtnDefaults_Click(Nothing, Nothing)},
                {Keys.R, Sub() If btnCreate.Enabled Then BtnCreate_Click(Nothing, Nothing)},
                {Keys.V, Sub() If btnViewResults.Enabled Then btnViewResults_Click(Nothing, Nothing)},
                {Keys.U, Sub() If btnPause.Enabled Then BtnPause_Click(Nothing, Nothing)}
            }

            ' Check if the key combination exists in the dictionary
            If keyActions.ContainsKey(e.KeyCode) Then
                ' Runs the mapped action. Unmapped keys only pump pending messages.
                keyActions(e.KeyCode)() ' Execute the corresponding action
            Else
                Application.DoEvents() ' Handle unsupported key combinations here
            End If
        End If

    End Sub
    ''' <summary>
    ''' Resets _cFmFt on each load. LoadFrmPBFS is skipped when Splash_Load is set, and the flag is
    ''' then cleared so that any later Load runs it.
    ''' </summary>
    Private Sub FrmPBFS_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        _cFmFt = 0

        If Not Splash_Load Then
            FrmPBFSHandler.LoadFrmPBFS(Me)
        End If
        Splash_Load = False

        ' Force garbage collection to clean up memory
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>
    ''' One switch for the activated state: true enables the run, results and run-mode controls and
    ''' hides the activation links and label, and false reverses each setting.
    ''' </summary>
    Public Sub SetActivationControls(isActive As Boolean)

        cmdStartm.Enabled = isActive
        btnPause.Enabled = isActive
        lnkActivateMain.Visible = Not isActive
        lblActivate.Visible = Not isActive
        lnkActivatePBFS.Visible = Not isActive
        ' TabPages(5) is the sixth page, and a tab control with fewer pages throws
        ' ArgumentOutOfRangeException here.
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
    ''' Fills the next-drawing label from the first page. From the second page it fills the drawing
    ''' date, five white balls, Power Play, annuitized and cash jackpot, and Powerball, matching
    ''' literal HTML fragments line by line. It then copies the numbers into the WODraw and PoDraw1
    ''' fields.
    ''' </summary>
    Public Sub GetPowerBallNumbers()
        'website where we will read the next drawing
        Dim nextWc As New System.Net.WebClient
        Dim nextWebsite As String = ServiceUrl("https://www.lotteryusa.com/powerball/")
        Dim nextR As StreamReader = New StreamReader(nextWc.OpenRead(nextWebsite))
        Dim nextStr As String = nextR.ReadToEnd 'storing the website source code into a string
        ' Closed so the connection is freed (at most two stay open per host).
        nextR.Close()
        Dim nextL() As String 'an array which will contain all the lines of the code
        nextL = nextStr.Split(Convert.ToChar(vbLf)) 'spliting the string into an array by lines
        For i = 0 To nextL.Length - 1 'going threw the code line by line to find what we need
            ' The text is taken from the line after the marker. The loop does not stop, so the
            ' last match wins, and i += 1 steps past the line just taken.
            If nextL(i).IndexOf("<time class=""c-state-short-info__subtitle"">") <> -1 Then
                'the drawing date is on the next line
                i += 1
                lblNext_Drawing.Text = nextL(i)
            End If
        Next

        'website where we will read the data
        Dim webClient1 As New System.Net.WebClient
        Dim website As String = ServiceUrl("https://www.texaslottery.com/export/sites/lottery/Games/Powerball/index.html#LastDraw")

        Dim r As StreamReader = New StreamReader(webClient1.OpenRead(website))
        Dim str As String = r.ReadToEnd 'storing the website source code into a string
        r.Close()
        Dim l() As String 'an array which will contain all the lines of the code
        l = str.Split(Convert.ToChar(vbLf)) 'spliting the string into an array by lines

        ' Only slots 1 to 5 of this array are ever filled.
        Dim first(10000) As String 'creating an array to store the numbers

        ' x and y are form-level fields also used by TabSetings_Click. x counts the balls read and
        ' is reset here before the scan.
        x = 0
        For i = 0 To l.Length - 1 'going threw the code line by line to find what we need
            Application.DoEvents()

            If l(i).IndexOf("<h2>Powerball Winning Numbers for ") <> -1 Then
                lblDd.Text = l(i).Replace("<h2>" & "Powerball Winning Numbers for ", String.Empty).Replace(" are:</h2>", String.Empty).Trim()
            End If

            ' Each of the five lines after the list's opening tag holds one ball, so
            ' "<li><span>20</span></li>" yields "20".
            If l(i).IndexOf("<ol class=""winningNumberBalls"">") <> -1 Then
                y = 1
                While y <= 5
                    'the white ball numbers follow on the next lines
                    x = x + 1
                    '<li><span>20</span></li>
                    first(x) = l(i + y).Replace("<li><span>", String.Empty).Replace("</span></li>", String.Empty).Trim()

                    If x = 1 Then lblWb1.Text = first(1)
                    If x = 2 Then lblWb2.Text = first(2)
                    If x = 3 Then lblWb3.Text = first(3)
                    If x = 4 Then lblWb4.Text = first(4)
                    If x = 5 Then lblWb5.Text = first(5)

                    Application.DoEvents()
                    ' Stops after the fifth ball, so lblWb1 to lblWb5 each get exactly one value.
                    If x >= 5 Then
                        'Break out of the loop
                        Exit While
                    End If

                    y += 1
                End While
            End If
            Application.DoEvents()

            ' The scan ends at the Power Play line, so the date and balls are found only when they
            ' appear above it in the page.
            If l(i).IndexOf("<div class=" & """megaplier"">" & "<h4 class=" & """sans"">" & "Power Play: " & "<span class=" & """megaplier"">") <> -1 Then
                lblPp.Text = l(i).Replace("<div class=" & """megaplier"">" & "<h4 class=" & """sans"">" & "Power Play: " & "<span class=" & """megaplier"">", String.Empty).Replace("</span></h4></div>", String.Empty).Trim()
                Exit For
            End If
        Next


        ' Each of the next scans restarts at the top and keeps the first match: the h1 holds the
        ' annuitized jackpot, the h3 the cash value, and the span with class powerball the
        ' Powerball.
        For i = 0 To l.Length - 1 'going threw the code line by line to find what we need
            If l(i).IndexOf("<h1 class=" & """sans"">") <> -1 Then
                _grandTotal = l(i).Replace("<h1 class=" & """sans"">", String.Empty).Replace("</h1>", String.Empty).Trim()

                _grandTotal = "Est. Annuitized Jackpot: " & _grandTotal
                'Break out of the for loop
                Exit For
            End If
        Next


        For i = 0 To l.Length - 1 'going threw the code line by line to find what we need
            If l(i).IndexOf("<h3 class=" & """sans"">") <> -1 Then
                _grandTotalC = l(i).Replace("<h3 class=" & """sans"">", String.Empty).Replace("</h3>", String.Empty).Trim()
                _grandTotalC = "Est. Cash Value: " & _grandTotalC
                'Break out of the for loop
                Exit For
            End If
        Next

        For i = 0 To l.Length - 1 'going threw the code line by line to find what we need
            If l(i).IndexOf("<li><span class=" & """powerball"">") <> -1 Then
                lblPb.Text = l(i).Replace("<li><span class=" & """powerball"">", String.Empty).Replace("</span></li>", String.Empty).Trim()
                'Break out of the for loop
                Exit For
            End If
        Next


        lblNext_Drawing.Text = "Next Drawing: " & lblNext_Drawing.Text

        ' Copies the displayed numbers into shared fields, the same copy that
        ' TabCheck_Results_Enter makes from the labels.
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
    ''' <summary>
    ''' Steps one page back and hides the calendar, prize chart and results grid. SelectedIndex is
    ''' at most Count - 1, so the first test passes, and the second test stops the step at the first
    ''' page.
    ''' </summary>
    Public Sub PicBackLeft_Click(sender As Object, e As EventArgs) Handles picBackLeft.Click
        Dim picBox_Count As Integer = tabPBFS.TabPages.Count
        If tabPBFS.SelectedIndex <> picBox_Count Then

            If tabPBFS.SelectedIndex > 0 Then
                tabPBFS.SelectedIndex = tabPBFS.SelectedIndex - 1
            End If
        End If
        MonthClendar_Drraw_Date.Visible = False
        Prize_Chart.Visible = False
        gViewResults.Visible = False

    End Sub

    ''' <summary>
    ''' Steps one page forward, stopping at the last page (index Count - 1), and hides the same
    ''' three panels.
    ''' </summary>
    Public Sub PicBackRight_Click(sender As Object, e As EventArgs) Handles picBackRight.Click
        Dim picBox_Count As Integer = tabPBFS.TabPages.Count
        If tabPBFS.SelectedIndex <> picBox_Count Then

            If tabPBFS.SelectedIndex < picBox_Count - 1 Then
                tabPBFS.SelectedIndex = tabPBFS.SelectedIndex + 1
            End If
        End If
        MonthClendar_Drraw_Date.Visible = False
        Prize_Chart.Visible = False
        gViewResults.Visible = False

    End Sub

    Public Sub Prize_Chart_Load(sender As Object, e As EventArgs) Handles Prize_Chart.Load
        Prize_Chart.Visible = False

    End Sub
    Public Sub TabCheck_Results_Click(sender As Object, e As EventArgs) Handles tabCheck_Results.Click
        If Prize_Chart IsNot Nothing Then
            Prize_Chart.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the drawn-number fields from the labels each time the tab is entered, so results
    ''' use whatever the labels show at that moment.
    ''' </summary>
    Public Sub TabCheck_Results_Enter(sender As Object, e As EventArgs) Handles tabCheck_Results.Enter
        WODraw1 = lblWb1.Text
        WODraw2 = lblWb2.Text
        WODraw3 = lblWb3.Text
        WODraw4 = lblWb4.Text
        WODraw5 = lblWb5.Text
        PoDraw1 = lblPb.Text

        lblInformation.Text = "Ready..."

        Dim S_F As New Results

        MonthClendar_Drraw_Date.Visible = False


    End Sub

    Public Sub TabMain_Click(sender As Object, e As EventArgs) Handles tabMain.Click
        MonthClendar_Drraw_Date.Visible = False
        gViewResults.Visible = False

    End Sub

    ''' <summary>
    ''' Rebuilds the resume list by probing lotto_filter0.txt through lotto_filter100.txt, which is
    ''' 101 names. Dir returns an empty string for a missing file, and each item is added without
    ''' folder or extension.
    ''' </summary>
    Public Sub TabSetings_Click(sender As Object, e As EventArgs) Handles tabSetings.Click

        CmbResume.Items.Clear()
        x = 0
        While x <= 100

            If Len(Dir($"{My.Application.Info.DirectoryPath}/Database/Filters/lotto_filter{x}.txt")) > 0 Then
                Dim filterDate = $"lotto_filter{x}"
                CmbResume.Items.Add(filterDate)
            End If

            x += 1

        End While
        ' expiredYN is compared as text, and the register form opens only when it reads "False"
        ' and the tab is visible.
        If expiredYN = "False" And tabSetings.Visible Then
            frmRegister.Show()
        End If
    End Sub
    ''' <summary>
    ''' Timer2_Tick calls this once per elapsed minute, and an unresponsive taskbar triggers a
    ''' restart of explorer.
    ''' </summary>
    Private Sub CheckTaskbarStatus()
        If CheckTaskBar.IsTaskbarResponsive() Then
            Console.WriteLine("Taskbar is responsive.")
        Else
            Console.WriteLine("Taskbar is frozen.")
            RestartExplorer()
        End If
    End Sub

    ''' <summary>
    ''' Kills every process named explorer and then starts one new instance.
    ''' </summary>
    Public Sub RestartExplorer()
        ' Terminate existing explorer.exe processes
        For Each proc As Process In Process.GetProcessesByName("explorer")
            proc.Kill()
        Next

        ' Start a new explorer.exe process
        Process.Start("explorer.exe")
    End Sub

    ''' <summary>
    ''' Carries 60 seconds into a minute, 60 minutes into an hour and 24 hours into a day. The text
    ''' has no zero padding, so it reads like "1:2:5:9".
    ''' </summary>
    Public Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Update elapse time and remaining time, adjusting for calculation speed
        If Elapse_Time.Visible = True Then
            PBFS_sec = PBFS_sec + 1
            If PBFS_sec = 60 Then
                PBFS_sec = 0
                PBFS_min = PBFS_min + 1

                CheckTaskbarStatus()
            End If

            If PBFS_min = 60 Then
                PBFS_min = 0
                PBFS_hr = PBFS_hr + 1
            End If

            If PBFS_hr = 24 Then
                PBFS_hr = 0
                PBFS_min = 0
                PBFS_sec = 0
                PBFS_day = PBFS_day + 1
            End If

            Elapse_Time.Text = $"Elapsed Time: {PBFS_day}:{PBFS_hr}:{PBFS_min}:{PBFS_sec} "
        End If

        ' Seeds Start_Total on the first tick. Val reads a label's leading number and gives 0 for
        ' text without one.
        If Start_Total = 0 Then
            ' Take the starting total from the found count, else from the no-match count
            If Val(lblFT.Text) > 0 Then
                Start_Total = CInt(Val(lblFT.Text))
            ElseIf Val(lblFNM.Text) > 0 Then
                Start_Total = CInt(Val(lblFNM.Text))
            End If
        End If

        ' Ensure Start_Total is not negative
        If Start_Total < 0 Then
            Start_Total = 0
        End If

        ' With a 1000 ms interval, the change in lblFT or lblFNM since the last tick is a
        ' per-second count, and the larger of the two becomes Start_Total. Start_Total_FT keeps
        ' its old value when lblFT has not moved. For example, lblFT going 500 to 530 and lblFNM
        ' going 1000 to 1040 gives 40.
        If Start_Total <> 0 Then

            Start_Total_FNM = CInt(Val(lblFNM.Text) - Val(_noMatchKeepOld))
            If Val(lblFT.Text) <> Val(_matchKeepOld) Then
                Start_Total_FT = CInt(Val(lblFT.Text) - Val(_matchKeepOld))
            End If
            Start_Total = Math.Max(Start_Total_FT, Start_Total_FNM)

        End If

        ' Takes the distance between lblDT and lblFT whichever is larger, so 10000 and 2000 give
        ' 8000.
        End_Total = Math.Max(CInt(Val(lblDT.Text)), CInt(Val(lblFT.Text))) - Math.Min(CInt(Val(lblDT.Text)), CInt(Val(lblFT.Text)))

        lblPerSecond.Text = $"Calculations Second: ({Start_Total})"
        ' Calculate remaining time; with no rate yet (Start_Total 0) it is 0.
        Calculate_Total = If(Start_Total = 0, 0, CInt(End_Total / Start_Total))
        ' Remaining time is End_Total divided by the rate, with CInt rounding to nearest (even on
        ' halves). 8000/40 gives 200, and 8000/30 = 266.67 gives 267.
        Remain_Time = Calculate_Total

        ' Display remaining time
        Elapse_Time.Visible = False
        lblRemaining_Time.Visible = True
        lblPerSecond.Visible = True

        ' Stores the current counts so the next tick can take its difference.
        _noMatchKeepOld = CInt(Val(lblFNM.Text))
        _matchKeepOld = CInt(Val(lblFT.Text))

        ' Set the timer interval (optional)
        Timer2.Interval = 1000

        ' Call the function to update elapsed time
        UpdateElapsedTime()
    End Sub
    ''' <summary>
    ''' Runs the same scrape that Alt+F triggers.
    ''' </summary>
    Public Sub BtnUpdatePB_Numbers_Click(sender As Object, e As EventArgs) Handles btnUpdatePB_Numbers.Click
        GetPowerBallNumbers()
    End Sub
End Class
