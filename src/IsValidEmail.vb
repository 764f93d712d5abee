' Tests trimmed text against an address regex; because the whole group is optional, blank text
' matches too.
Imports System.Text.RegularExpressions

Module IsValidEmail

    Public Function IsValidEmail(email As String) As Boolean
        Dim isValid As Regex = New Regex("^([\w\.\+]+@[\w\.-]+\.[a-zA-Z]{2,4})?$")
        Return isValid.IsMatch(email.Trim())
    End Function

End Module
