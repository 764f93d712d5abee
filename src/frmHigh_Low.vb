' Reads six whole-number bounds from text boxes, each required to be from 1 to 69, and stores them
' as one comma-separated line in a text file under the application folder. The save handler
' validates each box through ValidateInput, and any exception it raises is shown in a message box.
' Each button handler disables its button while it runs and re-enables it in a Finally block.
Imports System.IO

Public Class frmHigh_Low
    ''' <summary>
    ''' Returns the parsed value only when the text is an integer from min to max inclusive. For
    ''' example, "12" with 1 and 69 gives 12, while "70", "" or "abc" throw an ArgumentException
    ''' whose message names the range.
    ''' </summary>
    Private Function ValidateInput(input As String, min As Integer, max As Integer) As Integer
        Dim value As Integer
        If Integer.TryParse(input, value) AndAlso value >= min AndAlso value <= max Then
            Return value
        Else
            Throw New ArgumentException($"Input must be a number between {min} and {max}.")
        End If
    End Function

    ''' <summary>
    ''' The Database/HighLow folder is not created here, so if it is missing the write throws and
    ''' the catch shows that error.
    ''' </summary>
    Private ReadOnly FileHL As String = $"{My.Application.Info.DirectoryPath}/Database/HighLow/high_low_values.txt"

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If Label9.Visible = False Then
            Label9.Visible = True
            Label10.Visible = True
        Else
            Label9.Visible = False
            Label10.Visible = False
        End If
    End Sub

    Private Sub BtnSaveAddNew_Click(sender As Object, e As EventArgs) Handles btnSaveAddNew.Click
        btnSaveAddNew.Enabled = False
        Try
            ' The first invalid box stops the save, so the remaining checks and the file write are
            ' skipped and any existing file stays unchanged.
            Dim highFrom As Integer = ValidateInput(txbHF.Text, 1, 69)
            Dim midFrom As Integer = ValidateInput(txbMF.Text, 1, 69)
            Dim lowFrom As Integer = ValidateInput(txbLF.Text, 1, 69)
            Dim lowTo As Integer = ValidateInput(txbLT.Text, 1, 69)
            Dim midTo As Integer = ValidateInput(txbMT.Text, 1, 69)
            Dim highTo As Integer = ValidateInput(txbHT.Text, 1, 69)

            If Len(highFrom) < 1 OrElse Len(lowTo) < 1 OrElse Len(midFrom) < 1 OrElse Len(midTo) < 1 OrElse Len(lowFrom) < 1 OrElse Len(highTo) < 1 Then
                MessageBox.Show("All Values Must Be Set.")
                Return
            End If

            ' Field order is the three "from" values (high, mid, low) followed by the three "to"
            ' values (low, mid, high), e.g. "60,40,20,10,30,50".
            Dim data As String = $"{highFrom},{midFrom},{lowFrom},{lowTo},{midTo},{highTo}"
            ' Deleting first means the append leaves a file holding only the new line, so each
            ' save replaces the stored values rather than adding to them.
            If File.Exists(FileHL) Then
                File.Delete(FileHL)
            End If
            File.AppendAllText(FileHL, data & Environment.NewLine)

            MsgBox("Data Saved")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            btnSaveAddNew.Enabled = True
        End Try
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        btnClose.Enabled = False
        Try
            Me.Visible = False
            Me.Dispose()
            Me.Close()
        Finally
            btnClose.Enabled = True
        End Try
    End Sub

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        btnEdit.Enabled = False
        Try
            frmEditHigh_Low.Visible = True
        Finally
            btnEdit.Enabled = True
        End Try
    End Sub
End Class
