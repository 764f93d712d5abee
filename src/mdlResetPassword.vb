Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Text
Imports CodeVendor.Controls
Imports MySql.Data.MySqlClient

Module mdlResetPassword
Public Class ResetPassword
    ''' <summary>
    ''' Stores the hash of newPassword for the named user. Success is reported only when the UPDATE
    ''' affected at least one row, and a missing username gives the error message.
    ''' </summary>
    Private Sub ResetPasswordForUser(username As String, newPassword As String)
        Dim updatePasswordQuery As String = "UPDATE users SET password = @newPassword WHERE username = @username"
        Using connection As New MySqlConnection(ConnectionString)
            connection.Open()

            Using updatePasswordCommand As New MySqlCommand(updatePasswordQuery, connection)
                updatePasswordCommand.Parameters.AddWithValue("@username", username)
                updatePasswordCommand.Parameters.AddWithValue("@newPassword", HashPassword(newPassword))
                Dim rowsAffected As Integer = updatePasswordCommand.ExecuteNonQuery()

                If rowsAffected > 0 Then
                    MsgBox("Password reset successfully for user: " & username)
                Else
                    MsgBox("Error resetting password. User not found or other issue.")
                End If
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Hashes the UTF-8 bytes with SHA-256 and returns them as Base64. The 32-byte digest becomes a
    ''' 44-character string ending in "=". The same input always gives the same string, so a check
    ''' can hash the input again and compare it with the stored value.
    ''' </summary>
    Private Function HashPassword(password As String) As String
        Dim sha256 As New SHA256CryptoServiceProvider()
        Dim hashBytes As Byte() = sha256.ComputeHash(Encoding.UTF8.GetBytes(password))
        Return Convert.ToBase64String(hashBytes)
    End Function
End Class
End Module
