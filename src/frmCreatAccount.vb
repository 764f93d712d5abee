' Registers a new account: the create button checks the three fields, asks a remote service
' whether the email is taken, then posts the URL-encoded credentials and reads back a JSON status.
' On success it copies the username and password into the login form's text boxes and closes this
' form. A checkbox switches masking for both password boxes. The create button stays disabled for
' the whole attempt and is re-enabled in Finally.
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json.Linq
Public Class frmCreatAccount
    Private Sub btnCreate_Click(sender As Object, e As EventArgs) Handles btnCreate.Click
        ' Every Return below still passes through Finally, so the button always comes back on, and
        ' repeated clicks cannot start a second request while one runs.
        btnCreate.Enabled = False
        Try

            Dim username As String = txtBUsername.Text
            Dim password As String = txtBPassword.Text
            Dim email As String = txtBEmail.Text

            If Not String.IsNullOrEmpty(username) AndAlso Not String.IsNullOrEmpty(password) AndAlso Not String.IsNullOrEmpty(email) Then

                ' A failed lookup returns False here, so creation still goes ahead and the create
                ' service's reply decides the outcome.
                If CheckEmailExists(email) Then
                    lblInfo.Text = "Email already exists. Please use a different email."
                    Return
                End If

                ' Both boxes must match exactly and hold at least 7 characters, so "abc1234"
                ' passes and "abc123" fails.
                If password = txtBCPassword.Text AndAlso password.Length >= 7 Then

                    ' Each value is percent-escaped so an & or = inside a field cannot split the
                    ' form data; for example "a&b" becomes "a%26b".
                    Dim postData As String = $"username={Uri.EscapeDataString(username)}&password={Uri.EscapeDataString(password)}&email={Uri.EscapeDataString(email)}"
                    Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)

                    Dim request As HttpWebRequest = DirectCast(WebRequest.Create(ServiceUrl("https://accounts-api.example/app/create_account.php")), HttpWebRequest)
                    request.Method = "POST"
                    request.ContentType = "application/x-www-form-urlencoded"
                    ' This is the UTF-8 byte count, not the string length, because non-ASCII
                    ' characters take more than one byte.
                    request.ContentLength = byteArray.Length

                    Try
                        Using dataStream As Stream = request.GetRequestStream()
                            dataStream.Write(byteArray, 0, byteArray.Length)
                        End Using

                        Using response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
                            Using reader As New StreamReader(response.GetResponseStream())
                                Dim json As JObject = JObject.Parse(reader.ReadToEnd())

                                ' A reply with no status key makes ToString throw, and the Catch
                                ' below then reports it in a message box.
                                If json("status").ToString() = "success" Then
                                    lblInfo.Text = "Account created successfully."

                                    ' The fields are copied before Close so the login form opens
                                    ' already filled in.
                                    My.Forms.frmLogin.UsernameTextBox.Text = txtBUsername.Text ' Transfer username
                                    My.Forms.frmLogin.PasswordTextBox.Text = txtBPassword.Text ' Transfer password

                                    Application.DoEvents()

                                    Me.Close()
                                Else
                                    lblInfo.Text = json("message").ToString()
                                End If

                            End Using
                        End Using
                    Catch ex As Exception

                        MessageBox.Show("Error occurred: " & ex.Message)
                    End Try
                Else
                    lblInfo.Text = "Passwords do not match or are less than 7 characters."
                End If
            Else
                lblInfo.Text = "All fields must be filled in."
            End If

        Finally
            btnCreate.Enabled = True
        End Try
    End Sub
    Private Function CheckEmailExists(email As String) As Boolean
        Dim request As HttpWebRequest = DirectCast(WebRequest.Create(ServiceUrl($"https://accounts-api.example/app/check_email.php?email={Uri.EscapeDataString(email)}")), HttpWebRequest)
        request.Method = "GET"

        Try
            Using response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
                Using reader As New StreamReader(response.GetResponseStream())
                    ' The result is True only when the text of the exists value is exactly "true".
                    Return JObject.Parse(reader.ReadToEnd())("exists").ToString() = "true"
                End Using
            End Using
        Catch ex As Exception
            ' The error goes to the label instead of being thrown, and the email counts as not
            ' taken.
            lblInfo.Text = "Error occurred: " & ex.Message
            Return False
        End Try
    End Function


    Private Sub frmCreatAccount_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Unchecked masks both password boxes; checked shows them as plain text.
        If CheckBox1.CheckState = CheckState.Unchecked Then
            txtBPassword.UseSystemPasswordChar = True
            txtBCPassword.UseSystemPasswordChar = True
        Else
            txtBPassword.UseSystemPasswordChar = False
            txtBCPassword.UseSystemPasswordChar = False
        End If
    End Sub
End Class
