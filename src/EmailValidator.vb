Imports System.Text.RegularExpressions

Module EmailValidator
    ''' <summary>
    ''' Input is trimmed first, so surrounding spaces still match. Passing Nothing throws instead of
    ''' returning False.
    ''' </summary>
    Public Function IsValidEmail(ByVal email As String) As Boolean
        ' Define a regular expression for email validation
        Dim pattern As String = "^[A-Za-z0-9._%+-]+@[A-Za-z0-9.-]+\.[A-Za-z]{2,}$"
        Dim regex As New Regex(pattern)
        ' Check if the email matches the regular expression
        Return regex.IsMatch(email.Trim())
    End Function
End Module
