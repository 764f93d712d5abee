Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports CodeVendor.Controls
Imports MySql.Data.MySqlClient

Module mdlPasswordReset
Public Class ForgotPassword
    ''' <summary>
    ''' Looks up the account by email, stores a new token and expiry on that user's row, then emails
    ''' the token. A message box reports the outcome in both the found and not-found cases.
    ''' </summary>
    Private Sub RequestPasswordReset(email As String)
        Dim connectionString As String = mdlPublic.ConnectionString
        Dim getUsernameQuery As String = "SELECT username FROM users WHERE email = @email"
        ' DATE_ADD(NOW(), INTERVAL 1 DAY) sets the expiry from the MySQL server clock, one day
        ' ahead, which matches the 24 hours stated in the email body.
        Dim updateResetTokenQuery As String = "UPDATE users SET reset_token = @token, reset_expiry = DATE_ADD(NOW(), INTERVAL 1 DAY) WHERE username = @username"

        Using connection As New MySqlConnection(connectionString)
            connection.Open()

            Using getUsernameCommand As New MySqlCommand(getUsernameQuery, connection)
                getUsernameCommand.Parameters.AddWithValue("@email", email)

                Dim reader As MySqlDataReader = getUsernameCommand.ExecuteReader()

                ' Only the first returned row is read, so if several users share an email, only
                ' that first username gets a token.
                If reader.Read() Then
                    Dim username As String = reader.GetString(0)
                    ' A MySQL connection allows one open data reader at a time, so the reader must
                    ' be closed before the UPDATE runs on the same connection.
                    reader.Close() ' Close the reader before executing the next command

                    ' Generate a unique reset token
                    Dim resetToken As String = GenerateResetToken()

                    ' Update the user's reset token and expiry time in the database
                    Using updateResetTokenCommand As New MySqlCommand(updateResetTokenQuery, connection)
                        updateResetTokenCommand.Parameters.AddWithValue("@username", username)
                        updateResetTokenCommand.Parameters.AddWithValue("@token", resetToken)
                        ' The token is saved before the email goes out, so any link that arrives
                        ' matches the stored row. If sending then throws, the token stays saved
                        ' and no success message is shown.
                        updateResetTokenCommand.ExecuteNonQuery()
                    End Using

                    ' Send the password reset email
                    SendPasswordResetEmail(email, username, resetToken)
                    MsgBox("Password reset instructions sent to your email.")
                Else
                    MsgBox("Email address not found. Please try again.")
                End If
            End Using

        End Using
    End Sub

    ''' <summary>
    ''' Builds a 20-character token, drawing each character independently from the 62 letters and
    ''' digits through NextSecureIndex.
    ''' </summary>
    Private Function GenerateResetToken() As String
        ' Build a random token from letters and digits
        Dim validChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"
        Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
            ' Enumerable.Repeat yields the alphabet 20 times, and Select turns each copy into one
            ' random character from it, so the length is always 20.
            Dim token As String = New String(Enumerable.Repeat(validChars, 20).[Select](Function(s) s(NextSecureIndex(rng, s.Length))).ToArray())
            Return token
        End Using
    End Function

    ''' <summary>
    ''' Returns an index spread evenly over 0 to maxValue-1 by rejection sampling. maxValue must be
    ''' positive, because zero makes the Mod divide by zero.
    ''' </summary>
    Private Shared Function NextSecureIndex(rng As RandomNumberGenerator, maxValue As Integer) As Integer
        Dim buffer(3) As Byte
        ' limit is the largest multiple of maxValue that fits in a UInteger. For 62: 4294967295
        ' Mod 62 = 3, so limit = 4294967292 = 62 × 69273666. Rejecting values at or above it means
        ' each index comes from exactly 69273666 values.
        Dim limit As UInteger = UInteger.MaxValue - (UInteger.MaxValue Mod CUInt(maxValue))
        Dim value As UInteger
        Do
            rng.GetBytes(buffer)
            value = BitConverter.ToUInt32(buffer, 0)
        Loop While value >= limit
        Return CInt(value Mod CUInt(maxValue))
    End Function

    ''' <summary>
    ''' Sends a plain-text message whose body holds the token inside the reset link and whose
    ''' subject holds the username.
    ''' </summary>
    Private Sub SendPasswordResetEmail(email As String, username As String, token As String)
        Dim senderEmail As String = "noreply@app.example"
        Dim subject As String = "Password Reset Request for " & username
        Dim body As String = "You recently requested a password reset for your account." & vbCrLf & vbCrLf
        body &= "Click the following link to reset your password:" & vbCrLf
        body &= "https://app.example/reset-password?token=" & token & vbCrLf & vbCrLf
        body &= "This link will expire in 24 hours." & vbCrLf & vbCrLf
        body &= "If you did not request a password reset, please ignore this email." & vbCrLf

        Using message As New MailMessage(senderEmail, email, subject, body)
            message.IsBodyHtml = False
            ' Configure your SMTP client and send the email
            Using smtpClient As New SmtpClient("app.example", 587)
                smtpClient.Credentials = New Net.NetworkCredential("noreply@app.example", "<SMTP_PASSWORD>")
                ' On port 587, EnableSsl makes SmtpClient upgrade the connection with STARTTLS
                ' before it sends the credentials.
                smtpClient.EnableSsl = True
                ' Send is synchronous. On failure it throws SmtpException, which leaves
                ' RequestPasswordReset before its success message.
                smtpClient.Send(message)
            End Using
        End Using
    End Sub

End Class
End Module
