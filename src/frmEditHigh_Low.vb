' Edits a table of high, mid and low "from" and "to" values kept in a text file, one
' comma-separated line of six integers per row. The constructor sets up six named columns and
' fills the grid from the file. While editing, the cell-validating handler checks each cell
' against its column's range, using the header text. On save, every row is checked again with
' ValidateInput and the whole file is rewritten, so one bad row stops the save.
Imports System.IO

Public Class frmEditHigh_Low
    ''' <summary>
    ''' The path is relative to the application folder, and each line in the file is expected to
    ''' hold the six fields in column order.
    ''' </summary>
    Private ReadOnly FileHL As String = $"{My.Application.Info.DirectoryPath}/Database/HighLow/high_low_values.txt"
    Public Sub New()
        InitializeComponent()

        ' Column count
        dgvHighLow.ColumnCount = 6

        ' Set the headers for each column
        dgvHighLow.Columns(0).Name = "High From"
        dgvHighLow.Columns(1).Name = "Mid From"
        dgvHighLow.Columns(2).Name = "Low From"
        dgvHighLow.Columns(3).Name = "High To"
        dgvHighLow.Columns(4).Name = "Mid To"
        dgvHighLow.Columns(5).Name = "Low To"

        ' Add data to the DataGridView
        LoadDataGridView()
        SetDataGridViewStyles(dgvHighLow)
    End Sub

    Private Sub btnSaveHL_Click(sender As Object, e As EventArgs)
        btnSaveHL.Enabled = False
        Try
            Dim updatedData As New List(Of String)

            ' Collect updated data from DataGridView
            For Each row As DataGridViewRow In dgvHighLow.Rows
                ' Skip the new row placeholder in the DataGridView
                If Not row.IsNewRow Then
                    ' This array has six elements, indices 0 to 5, one per column.
                    Dim values(5) As Integer

                    ' Validate and convert values based on their position
                    values(0) = ValidateInput(row.Cells(0).Value.ToString(), 1, 67)  ' High From (Red/Blue) in range [1, 67]
                    values(1) = ValidateInput(row.Cells(1).Value.ToString(), 2, 68)  ' Mid From (Green) in range [2, 68]
                    values(2) = ValidateInput(row.Cells(2).Value.ToString(), 3, 69)  ' Low From (Yellow/Purple/Grey/Brown) in range [3, 69]
                    values(3) = ValidateInput(row.Cells(3).Value.ToString(), 1, 67)  ' High To (Red/Blue) in range [1, 67]
                    values(4) = ValidateInput(row.Cells(4).Value.ToString(), 2, 68)  ' Mid To (Green) in range [2, 68]
                    values(5) = ValidateInput(row.Cells(5).Value.ToString(), 3, 69)  ' Low To (Yellow/Purple/Grey/Brown) in range [3, 69]

                    ' Check if high and low values are identical in the row
                    If values(0) = values(3) OrElse values(1) = values(4) OrElse values(2) = values(5) Then
                        MessageBox.Show("High and low values cannot be the same number.")
                        ' Leaving here skips the file write, so rows already checked are
                        ' discarded. The Finally block still re-enables the button.
                        Return
                    End If

                    ' Create string from values and add to updatedData
                    Dim updatedLine As String = $"{values(0)},{values(1)},{values(2)},{values(3)},{values(4)},{values(5)}"
                    updatedData.Add(updatedLine)
                End If
            Next

            ' Write the updated data to the file
            File.WriteAllLines(FileHL, updatedData)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            btnSaveHL.Enabled = True
        End Try
    End Sub


    ' Function to validate input values with min/max range
    Private Function ValidateInput(input As String, min As Integer, max As Integer) As Integer
        Dim parsedValue As Integer
        ' TryParse accepts surrounding whitespace and a sign, so " +5" passes as 5.
        If Integer.TryParse(input, parsedValue) AndAlso parsedValue >= min AndAlso parsedValue <= max Then
            Return parsedValue
        Else
            Throw New ArgumentException($"Input must be a number between {min} and {max}.")
        End If
    End Function
    Private Sub dgvHighLow_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
        Dim columnHeader As String = dgvHighLow.Columns(e.ColumnIndex).HeaderText
        Dim newValue As String = e.FormattedValue.ToString()

        Dim integerValue As Integer
        Dim result As Integer = 0

        ' A blank cell in the new-row placeholder is allowed, so the user can leave that row
        ' without filling it.
        If dgvHighLow.Rows(e.RowIndex).IsNewRow AndAlso String.IsNullOrEmpty(newValue) Then
            Return
        End If

        If Not Integer.TryParse(newValue, result) Then
            dgvHighLow.Rows(e.RowIndex).ErrorText = "Input must be a number."
            ' Cancelling keeps focus in the cell until it holds a whole number.
            e.Cancel = True
            Return
        End If

        ' The row error is cleared before the range check, so an earlier message does not stay
        ' after a valid entry.
        dgvHighLow.Rows(e.RowIndex).ErrorText = String.Empty
        integerValue = Integer.Parse(e.FormattedValue.ToString())

        ' These cases match the names set in the constructor. A column with any other header text
        ' gets only the number check.
        Select Case columnHeader
            Case "High From", "High To"
                If integerValue < 1 OrElse integerValue > 67 Then
                    dgvHighLow.Rows(e.RowIndex).ErrorText = "Value must be between 1 and 67."
                    e.Cancel = True
                End If
            Case "Mid From", "Mid To"
                If integerValue < 2 OrElse integerValue > 68 Then
                    dgvHighLow.Rows(e.RowIndex).ErrorText = "Value must be between 2 and 68."
                    e.Cancel = True
                End If
            Case "Low From", "Low To"
                If integerValue < 3 OrElse integerValue > 69 Then
                    dgvHighLow.Rows(e.RowIndex).ErrorText = "Value must be between 3 and 69."
                    e.Cancel = True
                End If
        End Select
    End Sub


    Private Sub LoadDataGridView()
        ' The grid is cleared first so that reloading does not duplicate rows. If the file is
        ' missing, the grid stays empty.
        dgvHighLow.Rows.Clear()
        If File.Exists(FileHL) Then
            Dim lines As String() = File.ReadAllLines(FileHL)
            For Each line As String In lines
                ' Fields are split as they are and not checked here. Ranges are enforced only when
                ' cells are edited or saved.
                Dim rowData As String() = line.Split(","c)
                dgvHighLow.Rows.Add(rowData)
            Next
        End If
    End Sub
    Private Sub btnHLClose_Click(sender As Object, e As EventArgs) Handles btnHLClose.Click
        btnHLClose.Enabled = False
        Try
            Me.Close()
            Me.Visible = False
        Finally
            btnHLClose.Enabled = True
        End Try
    End Sub
End Class
