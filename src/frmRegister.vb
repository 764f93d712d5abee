''' <summary>
''' Opens the payment page for the current username in a browser from either a button or a link,
''' each disabling its own control during the call and re-enabling it in a Finally block, while the
''' close button closes and disposes the form.
''' </summary>
Public Class frmRegister
    Private Sub btnRegisterClose_Click(sender As Object, e As EventArgs) Handles btnRegisterClose.Click
        btnRegister.Enabled = False

        Try
            Me.Close()
            Me.Dispose()
        Finally
            btnRegister.Enabled = True
        End Try
    End Sub

    Private Sub btnRegister_Click(sender As Object, e As EventArgs) Handles btnRegister.Click
        btnRegister.Enabled = False

        Try
            ' The username is appended to the query string and the result is passed through
            ' ServiceUrl before OpenInBrowser receives it.
            OpenInBrowser(ServiceUrl("https://app-portal.example/payment.php?username=" & username))
        Finally
            btnRegister.Enabled = True
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        LinkLabel1.Enabled = False
        Try
            OpenInBrowser(ServiceUrl("https://app-portal.example/payment.php?username=" & username))
        Finally
            LinkLabel1.Enabled = True
        End Try
    End Sub

End Class
