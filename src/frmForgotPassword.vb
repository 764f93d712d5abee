Imports System.Data.OleDb
Imports System.Net.Http
Imports System.Net
Imports System.Xml
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Asks the reset service to start a password reset for the entered address and then opens the
''' reset form. The button stays disabled until the Finally block runs, so repeat clicks cannot send
''' a second request meanwhile.
''' </summary>
Public Class frmForgotPassword


    ' When a submit button is clicked
    Private Sub btnSendResetLink_Click(sender As Object, e As EventArgs) Handles btnSendResetLink.Click
        ' Disable the button when clicked
        btnSendResetLink.Enabled = False

        Try
            ' Capture email input
            Dim email As String = txtEmail.Text
            If txtEmail Is Nothing Then
                Throw New Exception("txtEmail is not initialized.")
            End If
            ' An empty field never reaches the service; only a message is shown.
            If Not String.IsNullOrEmpty(email) Then
                ' Prepare the POST data
                Dim postData As String = $"email={Uri.EscapeDataString(email)}"
                ' The escaped form is plain ASCII, so the byte count equals the character count
                ' and matches the ContentLength set below.
                Dim postBytes As Byte() = Encoding.UTF8.GetBytes(postData)

                ' Create an HttpWebRequest
                Dim request As HttpWebRequest = CType(WebRequest.Create(ServiceUrl("https://service.example/app/request_password_reset.php")), HttpWebRequest)
                request.Method = "POST"
                request.ContentType = "application/x-www-form-urlencoded"
                ' This must be set before GetRequestStream and must equal the number of bytes
                ' written.
                request.ContentLength = postBytes.Length

                ' Write the data to the request stream
                Using stream As Stream = request.GetRequestStream()
                    stream.Write(postBytes, 0, postBytes.Length)
                End Using

                ' GetResponse throws for error status codes, so those failures and bad JSON are
                ' reported here. The outer Finally still re-enables the button.
                Try
                    ' Get the response from the server
                    Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                        ' Read the response
                        Using reader As StreamReader = New StreamReader(response.GetResponseStream())
                            Dim result As String = reader.ReadToEnd()
                            ' An empty body counts as a failure rather than being parsed.
                            If String.IsNullOrEmpty(result) Then
                                Throw New Exception("Response from server is null or empty.")
                            End If

                            ' Parse the JSON result using JObject.Parse
                            Dim responseJson As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(result)

                            If responseJson Is Nothing Then
                                Throw New Exception("Failed to parse JSON response.")
                            End If

                            ' Display the message
                            MessageBox.Show(responseJson("message").ToString())

                            ' This form was made topmost on load, so it is lowered here to let the
                            ' reset form appear above it.
                            TopMost = False

                            ' Go to password reset form for get new password.
                            frmResetPassword.Show()
                        End Using
                    End Using
                Catch ex As Exception
                    ' Handle errors that occurred during response processing
                    MessageBox.Show("Error occurred while processing response: " & ex.Message)
                End Try
            Else
                ' Inform the user to enter an email address
                MessageBox.Show("Email field must be filled in.")
            End If
        Catch ex As Exception
            ' Handle errors that occurred before making the request
            MessageBox.Show("Error occurred: " & ex.Message)
        Finally
            ' Enable the button again after the request is complete
            btnSendResetLink.Enabled = True
        End Try
    End Sub


    ''' <summary>
    ''' The form stays above other windows until a reset request succeeds.
    ''' </summary>
    Private Sub frmForgotPassword_Load(sender As Object, e As EventArgs) Handles Me.Load
        TopMost = True
    End Sub
End Class
