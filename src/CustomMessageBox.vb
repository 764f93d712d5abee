''' <summary>
''' Shows a modal dialog whose visible buttons follow a MessageBoxButtons value and reports which
''' one was clicked. Show builds and configures an instance, ConfigureButtons hides every button and
''' then reveals the requested set, and each button handler stores its result in DialogResult and
''' closes the form so ShowDialog returns and Show can read the stored value.
''' </summary>
Public Class CustomMessageBox

    Public Property MessageText As String
        Get
            Return Label1.Text
        End Get
        Set(value As String)
            Label1.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Stays None when the form is closed any way other than the four buttons, since only their
    ''' handlers assign it.
    ''' </summary>
    Public Property DialogResult As DialogResult = DialogResult.None

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ButtonYes_Click(sender As Object, e As EventArgs) Handles ButtonYes.Click
        DialogResult = DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub ButtonNo_Click(sender As Object, e As EventArgs) Handles ButtonNo.Click
        DialogResult = DialogResult.No
        Me.Close()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Public Shared Function Show(text As String, title As String, buttons As MessageBoxButtons) As DialogResult
        Using msgBox As New CustomMessageBox()
            msgBox.Text = title
            msgBox.MessageText = text

            ' Configure buttons based on the provided buttons parameter
            msgBox.ConfigureButtons(buttons)

            ' Blocks until a handler calls Close; the result is read before Using disposes the
            ' form.
            msgBox.ShowDialog()
            Return msgBox.DialogResult
        End Using
    End Function

    ''' <summary>
    ''' Hiding all four first leaves only the requested set showing; a value not listed below, such
    ''' as RetryCancel, leaves every button hidden.
    ''' </summary>
    Private Sub ConfigureButtons(buttons As MessageBoxButtons)
        ButtonYes.Visible = False
        ButtonNo.Visible = False
        ButtonOK.Visible = False
        ButtonCancel.Visible = False

        Select Case buttons
            Case MessageBoxButtons.YesNo
                ButtonYes.Visible = True
                ButtonNo.Visible = True
            Case MessageBoxButtons.OKCancel
                ButtonOK.Visible = True
                ButtonCancel.Visible = True
            Case MessageBoxButtons.YesNoCancel
                ButtonYes.Visible = True
                ButtonNo.Visible = True
                ButtonCancel.Visible = True
            Case MessageBoxButtons.OK
                ButtonOK.Visible = True
        End Select
    End Sub

    Private Sub CustomMessageBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
