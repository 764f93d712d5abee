Imports System.Reflection
Imports ServiceStandIn

''' <summary>
''' The start: login window (update check, login, create account, forgot/reset password, login
''' settings) to the main window, against the service stand-in started in-process.
''' </summary>
Public Class LoginTests
    Implements IDisposable

    Private Const Port As Integer = 8762
    ''' <summary>
    ''' Each instance gets its own temporary data folder, named with a hyphen-free GUID, so
    ''' accounts, mail and downloads from one test never reach another. Dispose deletes it.
    ''' </summary>
    Private ReadOnly dataFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "pbfs-login-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly server As StandInServer

    ''' <summary>
    ''' Order matters here. The server starts first. Its address is then published through
    ''' PBFS_SERVICE_URL so the program's requests reach it. Only after that is the account seeded
    ''' into the same data folder the server reads.
    ''' </summary>
    Public Sub New()
        server = StandInServer.Start(Port, dataFolder)
        Environment.SetEnvironmentVariable("PBFS_SERVICE_URL", server.BaseUrl)
        ' The account starts unpaid: the first login test sees expiredYN "False" until
        ' Accounts.MarkPaid flips it.
        Accounts.Create(dataFolder, "alice", "secret123", "alice@example.com")
        ' The lottery pages the start-up work reads (latest and next drawing).
        File.Copy(IO.Path.Combine(StandInServer.DefaultDataFolder(), "drawings.txt"), IO.Path.Combine(dataFolder, "drawings.txt"))
        ' CreateDirectory does nothing for a folder that already exists, so these folders under
        ' AppDir are made safely before any test writes into them.
        For Each folder In {"Login", "Other", "Filters", "Answers/SAP"}
            Directory.CreateDirectory(IO.Path.Combine(AppDir, "Database", folder))
        Next
        ' With the splash off, SignIn goes straight from the login window to the main window.
        ' Tests that need the splash rewrite these settings.
        WriteSettings(showSplash:=False)
        ' The program starts with no main window: one an earlier test left open is let go.
        PB_Filter_System.My.Forms.FrmPBFS = Nothing
        ' Shared program state is cleared because the refused-login test asserts username is
        ' Nothing, which a value left by an earlier test would break.
        username = Nothing
        expiredYN = Nothing
        Splash_Load = False
    End Sub

    ''' <summary>
    ''' Every open form is disposed before the server stops, so no window of this test outlives it.
    ''' The environment variable and data folder are then removed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a snapshot because disposing a form changes Application.OpenForms while it
        ' is being walked.
        For Each openForm In Application.OpenForms.Cast(Of Form)().ToList()
            openForm.Dispose()
        Next
        server.Stop()
        Environment.SetEnvironmentVariable("PBFS_SERVICE_URL", Nothing)
        ' The recursive delete also removes files the server wrote during the test, such as
        ' outbox.txt and the downloads folder.
        Directory.Delete(dataFolder, True)
    End Sub

    <Fact>
    Public Sub LoginOpensTheMainWindowWithActivationOnlyWhenPaid()
        LayOutHistory()
        Dim login = PB_Filter_System.My.Forms.frmLogin
        ' An empty list means the login raised no message box at all.
        Assert.Empty(SignIn("alice", "secret123"))
        Dim main = PB_Filter_System.My.Forms.FrmPBFS
        Assert.True(login.IsDisposed)
        Assert.True(main.Visible)
        Assert.Equal("alice", username)
        ' expiredYN is a string. For an unpaid account it holds "False", which disables cmdStartm
        ' and shows the activation link.
        Assert.Equal("False", expiredYN)
        Assert.False(main.cmdStartm.Enabled)
        Assert.True(main.lnkActivateMain.Visible)
        ' Disposing the main window makes the next My.Forms.FrmPBFS access create a fresh
        ' instance, so the second login is checked on a new window.
        main.Dispose()

        ' MarkPaid returns True once the account changes. The second sign-in must then see
        ' expiredYN "True", with the start button enabled and the link hidden.
        Assert.True(Accounts.MarkPaid(dataFolder, "alice"))
        LayOutHistory()
        Assert.Empty(SignIn("alice", "secret123"))
        main = PB_Filter_System.My.Forms.FrmPBFS
        Assert.Equal("True", expiredYN)
        Assert.True(main.cmdStartm.Enabled)
        Assert.False(main.lnkActivateMain.Visible)
    End Sub

    <Fact>
    Public Sub WithTheSplashScreenLoginOpensTheMainWindowThroughTheSplash()
        LayOutHistory()
        ' The frequency grid asked for before a master list exists is left empty.
        DeleteData("Database/Filters/Smart_List.txt")
        ' Showing the splash sends the login through Splash_Intro. By the end the splash is hidden
        ' and the main window is shown.
        WriteSettings(showSplash:=True, frequency:=True)
        Dim login = PB_Filter_System.My.Forms.frmLogin
        Assert.Empty(SignIn("alice", "secret123"))
        Assert.True(login.IsDisposed)
        Assert.False(PB_Filter_System.My.Forms.Splash_Intro.Visible)
        Assert.True(PB_Filter_System.My.Forms.FrmPBFS.Visible)
        Assert.False(PB_Filter_System.My.Forms.FrmPBFS.cmdStartm.Enabled)
    End Sub

    <Fact>
    Public Sub TheFirstStartTrainsOnTheTestModeLogsAndKeepsTheSubscriptionCheck()
        LayOutHistory()
        ' FirstRun False is what makes the start-up train. LayOutHistory had set it True to skip
        ' training; after the run it is True again.
        PB_Filter_System.My.MySettings.Default.FirstRun = False
        ' Twenty-nine filter logs of 12 rows each. Mod binds tighter than +, so the first field is
        ' filter + (i Mod 3): filter 1 with i = 4 gives "2 01 02 03 04 05".
        For n = 1 To 29
            Dim filter = n
            WriteData($"Database/Previous/TestMode/Filter{n}.txt", Enumerable.Range(0, 12).Select(Function(i) $"{filter + i Mod 3} 01 02 03 04 05").ToArray())
        Next
        SignIn("alice", "secret123")
        Dim main = PB_Filter_System.My.Forms.FrmPBFS
        ' One row per logged answer, though the start-up's own save came first.
        Assert.Equal(12, ReadData("Database/Previous/TestMode/AllTestMode.txt").Length)
        Assert.True(PB_Filter_System.My.MySettings.Default.FirstRun)
        Assert.True(main.tabPBFS.Enabled)
        Assert.False(main.cmdStartm.Enabled)
        Assert.True(main.lnkActivateMain.Visible)
    End Sub

    <Fact>
    Public Sub OnAFreshInstallTheSplashOpensTheMainWindowOnTheDatabaseUpdate()
        ' Removing both drawing files makes the start-up report the missing database and run the
        ' database update instead.
        DeleteData("Database/PB_Drawings_Compare.txt")
        DeleteData("Database/PB_Drawings_Compare_Top.txt")
        WriteSettings(showSplash:=True)
        ' The latest drawing's date, which the Refresh button (the update's first step) shows.
        PB_Filter_System.My.Forms.FrmPBFS.lblDd.Text = "12/14/2026"
        Dim said = SignIn("alice", "secret123")
        ' SignIn answers No to every box, and the first box it saw carries this text.
        Assert.Equal("Error: Database File Not Found (Running Update Database)", said(0))
        Dim main = PB_Filter_System.My.Forms.FrmPBFS
        Assert.True(main.Visible)
        Assert.False(PB_Filter_System.My.Forms.Splash_Intro.Visible)
        ' The update leaves the window on tab 3, and the compare file comes back with 300 lines
        ' from the service.
        Assert.Equal(3, main.tabPBFS.SelectedIndex)
        Assert.Equal(300, ReadData("Database/PB_Drawings_Compare.txt").Length)
    End Sub

    <Fact>
    Public Sub ARefusedLoginShowsTheReplyAndAnEmptyFieldSendsNothing()
        ' The service's refusal comes back as the only box. username stays Nothing and the login
        ' window stays open.
        Assert.Equal({"Invalid username or password."}, SignIn("alice", "wrong password"))
        Assert.Null(username)
        Assert.False(PB_Filter_System.My.Forms.frmLogin.IsDisposed)

        ' With the service gone, a request would end in "Error occurred: ...".
        server.Stop()
        Assert.Equal({"Username and password must be filled in."}, SignIn("alice", ""))
        Assert.Equal({"Username and password must be filled in."}, SignIn("", "secret123"))
    End Sub

    <Fact>
    Public Sub CreateAccountRefusesATakenEmailAndAShortPasswordThenFillsTheLogin()
        Dim login = PB_Filter_System.My.Forms.frmLogin
        ' Show is wrapped so any box it opens is answered instead of blocking the test.
        Messages(DialogResult.OK, Sub() login.Show())
        ' LinkLabel has no PerformClick, so ClickLink raises the click through reflection.
        ClickLink(login.lnkCreateAccount)
        Dim create = PB_Filter_System.My.Forms.frmCreatAccount
        Assert.True(create.Visible)

        FillAccount(create, "bob", "secret123", "alice@example.com")
        Assert.StartsWith("Email already exists", create.lblInfo.Text)
        FillAccount(create, "bob", "short", "bob@example.com")
        Assert.StartsWith("Passwords do not match or are less than 7", create.lblInfo.Text)
        ' The refused short password created nothing: logging in as bob with it returns status
        ' "error".
        Assert.Equal("error", Accounts.Login(dataFolder, "bob", "short")("status").ToString())

        FillAccount(create, "bob", "secret123", "bob@example.com")
        ' A successful creation disposes the create window.
        Assert.True(create.IsDisposed)
        Assert.Equal("success", Accounts.Login(dataFolder, "bob", "secret123")("status").ToString())
        ' With the service down the window says so.
        server.Stop()
        ClickLink(login.lnkCreateAccount)
        create = PB_Filter_System.My.Forms.frmCreatAccount
        ' Single asserts exactly one box was opened, and its text starts with "Error occurred".
        Assert.StartsWith("Error occurred", Messages(DialogResult.OK, Sub() FillAccount(create, "carol", "secret123", "carol@example.com")).Single())
        create.Close()
        ' The login form keeps its own boxes, now holding the new account's name and password.
        Assert.Contains(login.UsernameTextBox, login.Controls.Cast(Of Control)())
        Assert.Equal("bob", login.UsernameTextBox.Text)
        Assert.Equal("secret123", login.PasswordTextBox.Text)
    End Sub

    <Fact>
    Public Sub ForgotAndResetPasswordWithTheMailedTokenThenLogin()
        LayOutHistory()
        Dim login = PB_Filter_System.My.Forms.frmLogin
        Messages(DialogResult.OK, Sub() login.Show())
        ClickLink(login.lnkForgotPassword)
        Dim forgot = PB_Filter_System.My.Forms.frmForgotPassword
        Assert.True(forgot.Visible)
        ' The login window drops TopMost while the forgot window is open, and it gets TopMost back
        ' once the reset window closes.
        Assert.False(login.TopMost)

        forgot.txtEmail.Text = "alice@example.com"
        ' A single box confirms the send. The server appends the mail to outbox.txt, and the token
        ' is the second tab-separated field of the last line.
        Assert.Single(Messages(DialogResult.OK, Sub() forgot.btnSendResetLink.PerformClick()))
        Dim token As String = File.ReadAllLines(IO.Path.Combine(dataFolder, "outbox.txt")).Last().Split(ControlChars.Tab)(1)

        ' The reset controls start hidden and the token box is not placed on the form.
        Dim reset = PB_Filter_System.My.Forms.frmResetPassword
        Assert.True(reset.Visible)
        reset.btnResetPassword1.Visible = True
        ' The token box is reached through its private field by reflection.
        DirectCast(GetType(frmResetPassword).GetField("_txtToken", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(reset), TextBox).Text = token
        reset.txtNewPassword1.Text = "newsecret9"
        reset.txtConfirmPassword1.Text = "newsecret9"
        Assert.Equal({"Your password has been reset."}, Messages(DialogResult.OK, Sub() reset.btnResetPassword1.PerformClick()))
        reset.btnClose.PerformClick()
        Assert.True(login.TopMost)

        ' After the reset the old password is refused and the new one opens the main window.
        Assert.Equal({"Invalid username or password."}, SignIn("alice", "secret123"))
        Assert.Empty(SignIn("alice", "newsecret9"))
        Assert.Equal("alice", username)
        Assert.True(PB_Filter_System.My.Forms.FrmPBFS.Visible)
    End Sub

    <Fact>
    Public Sub AnUpdateIsOfferedOnlyWhenTheServiceHoldsANewerVersion()
        ' With no installer in downloads, Show raises no box. Disposing the window makes the next
        ' access build a new one, which runs the update check again.
        Assert.Empty(Messages(DialogResult.No, Sub() PB_Filter_System.My.Forms.frmLogin.Show()))
        PB_Filter_System.My.Forms.frmLogin.Dispose()

        Directory.CreateDirectory(IO.Path.Combine(dataFolder, "downloads"))
        ' The installer's name carries its version, so the offer text must contain 9.9.9.
        ' Answering No keeps the downloading window from opening.
        File.WriteAllText(IO.Path.Combine(dataFolder, "downloads", "PBFS_9_9_9.exe"), "installer")
        Dim offer = Messages(DialogResult.No, Sub() PB_Filter_System.My.Forms.frmLogin.Show())
        Assert.Single(offer)
        Assert.Contains("9.9.9", offer(0))
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is frmDownloadingUpdate)
    End Sub

    <Fact>
    Public Sub LoginSettingsAreSavedAndReloaded()
        ' The splash's first run writes the defaults; offline it does nothing more.
        DeleteData("Database/Login/checkbox_states.txt")
        ' With the service stopped, the splash only writes the default settings.
        server.Stop()
        PB_Filter_System.My.Forms.Splash_Intro.Show()
        Assert.Contains("chkShowSplashScreen:True", ReadData("Database/Login/checkbox_states.txt"))
        PB_Filter_System.My.Forms.Splash_Intro.Dispose()

        Dim login = PB_Filter_System.My.Forms.frmLogin
        Messages(DialogResult.OK, Sub() login.Show())
        ClickLink(login.lnkSettings)
        Dim settings = PB_Filter_System.My.Forms.frmLoginSettings

        settings.chkShowSplashScreen.Checked = False
        settings.chkEnableFrequency.Checked = True
        settings.cmbLoadingImage.SelectedItem = "Loading Smart"
        ' Button1 saves the settings and closes the window. The file then holds each control as
        ' name:value.
        settings.Button1.PerformClick()
        Assert.True(settings.IsDisposed)
        Dim saved = ReadData("Database/Login/checkbox_states.txt")
        Assert.Contains("chkShowSplashScreen:False", saved)
        Assert.Contains("chkEnableFrequency:True", saved)
        Assert.Contains("cmbLoadingImage:Loading Smart", saved)

        ' Opening the settings again reads the saved file back into the controls.
        ClickLink(login.lnkSettings)
        settings = PB_Filter_System.My.Forms.frmLoginSettings
        Assert.False(settings.chkShowSplashScreen.Checked)
        Assert.True(settings.chkEnableFrequency.Checked)
        Assert.Equal("Loading Smart", settings.cmbLoadingImage.SelectedItem)
    End Sub

    ''' <summary>Logs in through the login form; returns the messages of the boxes it opened.</summary>
    Private Function SignIn(user As String, password As String) As List(Of String)
        ' Show runs inside the answered action, so a box raised by Show itself, such as an update
        ' offer, is captured too. Every box is answered No.
        Dim login = PB_Filter_System.My.Forms.frmLogin
        Return Messages(DialogResult.No, Sub()
                                             login.Show()
                                             login.UsernameTextBox.Text = user
                                             login.PasswordTextBox.Text = password
                                             login.OK.PerformClick()
                                         End Sub)
    End Function

    ''' <summary>
    ''' The same password goes into both boxes, so only its length and the email decide the outcome.
    ''' </summary>
    Private Shared Sub FillAccount(create As frmCreatAccount, user As String, password As String, email As String)
        create.txtBUsername.Text = user
        create.txtBPassword.Text = password
        create.txtBCPassword.Text = password
        create.txtBEmail.Text = email
        create.btnCreate.PerformClick()
    End Sub

    Private Shared Sub ClickLink(link As LinkLabel)
        ' The protected OnLinkClicked is invoked with the link's first Link, just as a real click
        ' would raise LinkClicked.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>
    ''' Like TestSupport.Answering, and also returns what each box said (a message box's text, or
    ''' a form's caption).
    ''' </summary>
    Private Shared Function Messages(answer As DialogResult, action As Action) As List(Of String)
        Dim said As New List(Of String)
        ' Forms open before the action are never answered. Add returns False for a box already
        ' recorded, so a box still open on the next tick is not counted twice.
        Dim mainForms As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        ' The Tick event fires on the UI thread, including while a modal box's message loop runs,
        ' so it can answer boxes that block action. The Using block stops the timer once action
        ' returns.
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each box In Application.OpenForms.Cast(Of Form)().ToList()
                                            If box.Modal AndAlso Not mainForms.Contains(box) AndAlso mainForms.Add(box) Then
                                                ' A box with a private msgbox_text field reports
                                                ' that text; any other modal form reports its
                                                ' caption.
                                                Dim text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(box)
                                                said.Add(If(text, box.Text).ToString())
                                                ' Setting DialogResult on a modal form closes it and
                                                ' returns this answer to the caller.
                                                box.DialogResult = answer
                                            End If
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
        Return said
    End Function

    Private Shared Sub WriteSettings(showSplash As Boolean, Optional frequency As Boolean = False)
        ' Only the splash and frequency entries vary; every other check box is written True except
        ' the probability p-value one.
        WriteData("Database/Login/checkbox_states.txt", $"chkShowSplashScreen:{showSplash}", "chkEnableCount:True",
                  "chkEnableBetweenLast:True", "chkEnableBetweenAverage:True", "chkEnableProbability:True",
                  "chkEnableProbabilityPval:False", "chkEnableHotCold:True", "chkEnablePairs:True",
                  $"chkEnableFrequency:{frequency}", "chkEnableHistory:True", "cmbLoadingImage:Loading Ball")
    End Sub

    ''' <summary>
    ''' A drawing history, so the start-up work runs through. The Stats tab's own build is marked
    ''' done (it has tests of its own) and model training is left out (FirstRun).
    ''' </summary>
    Private Shared Sub LayOutHistory()
        ' Thirty drawings, three days apart, counting back from the newest. For i = 0 this gives
        ' "01 12 23 40 50 01 02 $20 Million 12/14/2026".
        Dim rows = Enumerable.Range(0, 30).Select(Function(i) $"{1 + i Mod 9:00} {12 + i Mod 7:00} {23 + i Mod 11:00} {40 + i Mod 5:00} {50 + i Mod 19:00} {1 + i Mod 26:00} 02 $20 Million {New Date(2026, 12, 14).AddDays(-3 * i):MM/dd/yyyy}").ToArray()
        WriteData("Database/PB_Drawings_Compare.txt", rows)
        ' The Top file leaves out the newest drawing.
        WriteData("Database/PB_Drawings_Compare_Top.txt", rows.Skip(1).ToArray())
        ' Substring(0, 17) keeps the six two-digit numbers and their five spaces, for example "01
        ' 12 23 40 50 01".
        WriteData("Database/Filters/Smart_List--(Test).txt", rows.Select(Function(r) r.Substring(0, 17)).ToArray())
        ' Setting this flag marks the Stats build as done, so start-up skips it.
        TabStats_Updated = True
        PB_Filter_System.My.MySettings.Default.FirstRun = True
    End Sub
End Class
