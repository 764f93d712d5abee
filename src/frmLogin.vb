Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json.Linq

''' <summary>
''' The start form: checks for a newer version, signs the user in to the account service and opens
''' the main window, through the splash video window when the login settings ask for it.
''' </summary>
Public Class frmLogin
    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If IsUpdateAvailable(My.Application.Info.Version.ToString()) Then
            If MsgBox($"A new version (v {latestVersion}) is available." & vbNewLine & vbNewLine & "Download it now?", MsgBoxStyle.YesNo, "Update Available") = MsgBoxResult.Yes Then
                frmDownloadingUpdate.Show()
            End If
        End If
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        ' An empty field never reaches the service; only a message is shown.
        If String.IsNullOrEmpty(UsernameTextBox.Text) OrElse String.IsNullOrEmpty(PasswordTextBox.Text) Then
            MessageBox.Show("Username and password must be filled in.")
            Return
        End If

        Dim postData As String = $"username={Uri.EscapeDataString(UsernameTextBox.Text)}&password={Uri.EscapeDataString(PasswordTextBox.Text)}"
        Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)
        Dim json As JObject
        Try
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create(ServiceUrl("https://accounts-api.example/app/login.php")), HttpWebRequest)
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            request.ContentLength = byteArray.Length
            Using dataStream As Stream = request.GetRequestStream()
                dataStream.Write(byteArray, 0, byteArray.Length)
            End Using
            Using response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
                Using reader As New StreamReader(response.GetResponseStream())
                    json = JObject.Parse(reader.ReadToEnd())
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("Error occurred: " & ex.Message)
            Return
        End Try

        If json("status").ToString() <> "success" Then
            MessageBox.Show(json("message").ToString())
            Return
        End If

        username = UsernameTextBox.Text
        ' "False" means the subscription is not paid; the main window checks it.
        expiredYN = json("expired").ToString()

        If ShowSplashScreen() Then
            ' Splash_Intro does the start-up work and shows the main window before this form closes.
            Me.Visible = False
            Splash_Intro.Show()
            Me.Close()
        Else
            ' FrmPBFSHandler.LoadFrmPBFS reads UsernameTextBox and then closes this form.
            FrmPBFS.Show()
        End If
    End Sub

    ''' <summary>
    ''' chkShowSplashScreen from Database\Login\checkbox_states.txt ("key:value" lines); True, the
    ''' default, when the file does not exist yet.
    ''' </summary>
    Private Function ShowSplashScreen() As Boolean
        Dim stateFilePath As String = String.Format("{0}\Database\Login\checkbox_states.txt", My.Application.Info.DirectoryPath)
        If Not File.Exists(stateFilePath) Then Return True
        Dim states As New Dictionary(Of String, String)()
        Using reader As New StreamReader(stateFilePath)
            While Not reader.EndOfStream
                Dim line As String() = reader.ReadLine().Split(":"c)
                states(line(0)) = line(1)
            End While
        End Using
        Return Boolean.Parse(states("chkShowSplashScreen"))
    End Function

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Application.Exit()
    End Sub

    Private Sub lnkCreateAccount_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkCreateAccount.LinkClicked
        frmCreatAccount.Show()
    End Sub

    Private Sub lnkForgotPassword_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkForgotPassword.LinkClicked
        ' Lowered so the forgot password form shows above this one; frmResetPassword raises it again.
        TopMost = False
        frmForgotPassword.Show()
    End Sub

    Private Sub lnkSettings_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSettings.LinkClicked
        frmLoginSettings.Show()
    End Sub
End Class
