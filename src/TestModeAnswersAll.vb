Imports System.IO
Imports System.Text

''' <summary>
''' Grid of every filter's test-mode answers, one column per filter (filled by
''' TestModeAnswersAllCode.dd), which saves to Database/Previous/TestMode/AllTestMode.txt.
''' </summary>
Public Class TestModeAnswersAll

    Private Sub TestModeAnswersAll_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A closed window comes back as a new, empty instance, so it fills itself when shown.
        Dim tmaa As New TestModeAnswersAllCode()
        tmaa.dd()
    End Sub

    Public Sub btnSaveTMA_Click(sender As Object, e As EventArgs) Handles btnSaveTMA.Click
        btnSaveTMA.Enabled = False
        Try
            SaveDataGridViewToFile($"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/AllTestMode.txt")
        Finally
            btnSaveTMA.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Writes one line per grid row, each cell value followed by a space (an empty cell becomes a
    ''' single space), the layout TrainModel, frmTwoTwo and frmTwoTwoNoRepeat read.
    ''' </summary>
    Public Sub SaveDataGridViewToFile(filePath As String)
        Try
            Dim sb As New StringBuilder()

            For rowIndex As Integer = 0 To dgvTMAA.Rows.Count - 1
                For colIndex As Integer = 0 To dgvTMAA.Columns.Count - 1
                    Dim cellValue = dgvTMAA.Rows(rowIndex).Cells(colIndex).Value
                    If cellValue IsNot Nothing Then
                        sb.Append(cellValue.ToString() & " ")
                    Else
                        sb.Append(" ")
                    End If
                Next
                sb.AppendLine()
            Next

            File.WriteAllText(filePath, sb.ToString())

            ' The start-up save (SetAnswersStatsCode.db) clears TMAASM first, so it runs silently.
            If TMAASM = True Then
                MessageBox.Show("Data saved successfully")
            End If

        Catch ex As Exception
            MessageBox.Show("Error saving data: " & ex.Message)
        End Try
        TMAASM = True
    End Sub

    Private Sub BtnTMAAClose_Click(sender As Object, e As EventArgs) Handles btnTMAAClose.Click
        Me.Close()
    End Sub
End Class
