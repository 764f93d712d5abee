' Writes the contents of the form's grid to a HotColdSave.txt file in the Database/HotCold folder
' under the application directory, and decides on close whether to ask about saving first. The
' save button and the close prompt both call SaveDataGridViewToFile. That method sets the shared
' SavedYN flag only after the file is written, and BtnClose_Click reads it to choose between
' prompting and disposing the form.
Imports System.IO

Public Class frmHotColdSave
    ''' <summary>
    ''' Stays False until a save succeeds, so closing before then always prompts.
    ''' </summary>
    Dim SavedYN As Boolean = False
    Protected ReadOnly fileName As String = String.Format("{0}/Database/HotCold/HotColdSave.txt", My.Application.Info.DirectoryPath)
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Disabled while the save runs to ignore repeated clicks, and re-enabled in Finally even
        ' if the save throws.
        btnSave.Enabled = False
        Try
            ' ' Save grid data to file
            SaveDataGridViewToFile(fileName)
        Finally
            btnSave.Enabled = True
        End Try
    End Sub
    Public Sub SaveDataGridViewToFile(fileName As String)
        Try
            ' ' Create a StringBuilder object to hold the data
            Dim data As New Text.StringBuilder
            ' ' Loop through each row and column in the DataGridView
            Dim CharCount As Integer = 0
            For Row = 0 To dgvHotColdSave.Rows.Count - 1
                For Col = 0 To dgvHotColdSave.Columns.Count - 1
                    ' ' Get the cell value and add it to the StringBuilder
                    Dim value = dgvHotColdSave.Rows(Row).Cells(Col).Value
                    If value IsNot Nothing Then
                        Dim s As String = value.ToString.Trim & " "
                        ' Wraps output at 60 characters. For example, at CharCount 55, "12 " (3
                        ' characters) still fits at 58, but a following "345 " would reach 62, so
                        ' a line break is written first.
                        If CharCount + s.Length > 60 Then
                            data.AppendLine()
                            CharCount = 0
                        End If
                        data.Append(s)
                        CharCount += s.Length
                    End If
                Next
                ' ' Add a row separator
                data.AppendLine()
                ' Resets the count so each grid row starts its own line count from zero.
                CharCount = 0
            Next
            ' ' Check if file exists if not then create it
            If Not IO.File.Exists(fileName) Then
                Using stream = File.Create(fileName)
                End Using
            End If
            ' ' Write the data to the file
            File.WriteAllText(fileName, data.ToString)
            MessageBox.Show("Data saved successfully")
            SavedYN = True
        Catch ex As Exception
            MessageBox.Show("Error saving data: " & ex.Message)
        End Try
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        btnClose.Enabled = False
        Try
            If SavedYN = False Then
                ' Answering Yes saves but leaves the form open. Answering No closes it without
                ' saving.
                If CustomMessageBox.Show("Data Not Saved." & vbNewLine & "Save Now?", "Save Now?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    SaveDataGridViewToFile(fileName)
                    Application.DoEvents()
                Else
                    Application.DoEvents()
                    Me.Dispose()
                End If
            Else
                Application.DoEvents()
                Me.Dispose()
            End If
        Finally
            btnClose.Enabled = True
        End Try
    End Sub
End Class
