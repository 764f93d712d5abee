Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json.Linq
Public Class frmResetPassword
    Private Sub frmResetPassword_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub btnResetPassword1_Click(sender As Object, e As EventArgs) Handles btnResetPassword1.Click
        ' Disabling btnClose stops the form from being closed while the request runs, and the
        ' outer Finally re-enables it on every path, including a failed check.
        btnClose.Enabled = False
        Try

            Dim token As String = txtToken.Text
            Dim password As String = txtNewPassword1.Text
            Dim confirmPassword As String = txtConfirmPassword1.Text


            ' The two fields must match exactly and be at least 7 characters, so a matching
            ' 6-character password takes the Else branch and sends no request.
            If password = confirmPassword AndAlso password.Length >= 7 Then

                ' Escaping each value keeps an & or = in the token or password from splitting the
                ' body into extra fields.
                Dim postData As String = $"token={Uri.EscapeDataString(token)}&password={Uri.EscapeDataString(password)}"
                Dim data As Byte() = Encoding.UTF8.GetBytes(postData)

                Dim req As HttpWebRequest = WebRequest.Create(ServiceUrl("https://app-portal.example/app/reset_password.php"))
                req.Method = "POST"
                req.ContentType = "application/x-www-form-urlencoded"
                ' The length is the UTF-8 byte count, so non-ASCII passwords still match the bytes
                ' written below.
                req.ContentLength = data.Length

                Try
                    Using stream As Stream = req.GetRequestStream()
                        stream.Write(data, 0, data.Length)
                    End Using

                    Using response As HttpWebResponse = req.GetResponse()
                        Using sr As New StreamReader(response.GetResponseStream())
                            Dim responseData As String = sr.ReadToEnd()
                            ' A non-JSON body, a missing message key or an error status thrown by
                            ' GetResponse all reach the Catch below.
                            Dim jsonData As JObject = JObject.Parse(responseData)
                            MessageBox.Show(jsonData("message").ToString())
                        End Using
                    End Using
                Catch ex As Exception
                    MessageBox.Show("Error occurred: " & ex.Message)
                End Try
            Else
                MessageBox.Show("Passwords do not match or are less than 7 characters.")
            End If

        Finally
            btnClose.Enabled = True
        End Try
    End Sub


    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' On close, only the login form stays top-most before this form is disposed.
        frmLogin.TopMost = True
        frmForgotPassword.TopMost = False
        TopMost = False
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub frmResetPassword_Load_1(sender As Object, e As EventArgs)

    End Sub
End Class
