' Filled by issue #4
Public Class frmLogin
    Inherits Form
    Friend WithEvents UsernameTextBox As New TextBox()
    Friend WithEvents PasswordTextBox As New TextBox()
End Class
