Public NotInheritable Class SplashScreen1
    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Version.Text = "Version (" + My.Application.Info.Version.ToString() + ")" + vbCrLf + My.Application.Info.Copyright
    End Sub
    Private Sub ApplicationTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Copyright_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Copyright_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub MainLayoutPanel_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub SplashScreen1_Load_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Version_Click(sender As Object, e As EventArgs)

    End Sub
End Class
