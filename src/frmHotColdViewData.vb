Imports System.IO

''' <summary>
''' Shows the saved hot/cold list Database/HotCold/HotColdSave.txt for viewing and editing. Each
''' line is a grid row and each "number code" pair of it a cell ("07 01": 01 hot, 02 cold, 00
''' neutral); Save writes the rows back as lines of pairs.
''' </summary>
Public Class frmHotColdViewData
    Dim SavedYN As Boolean = True
    Private ReadOnly fileName As String = String.Format("{0}/Database/HotCold/HotColdSave.txt", My.Application.Info.DirectoryPath)

    Private Sub frmHotColdViewData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rows As New List(Of String())
        If File.Exists(fileName) Then
            For Each line As String In File.ReadAllLines(fileName)
                Dim parts() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim pairs As New List(Of String)
                For i = 0 To parts.Length - 1 Step 2
                    pairs.Add(If(i + 1 < parts.Length, parts(i) & " " & parts(i + 1), parts(i)))
                Next
                If pairs.Count > 0 Then rows.Add(pairs.ToArray)
            Next
        End If

        With dgvHotColdViewData
            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
            ' Five pairs a line as frmChangeHotColdNeut adds them; a longer line widens the grid.
            .ColumnCount = Math.Max(5, If(rows.Count > 0, rows.Max(Function(r) r.Length), 0))
            For col = 0 To .ColumnCount - 1
                .Columns(col).Name = $"Number {col + 1}"
            Next
            For Each pairs In rows
                .Rows.Add(pairs)
            Next
        End With
        Call SetDataGridViewStyles(dgvHotColdViewData)
        SavedYN = True
    End Sub

    Private Sub dgvHotColdViewData_Changed(sender As Object, e As EventArgs) Handles dgvHotColdViewData.CellValueChanged, dgvHotColdViewData.UserDeletedRow
        SavedYN = False
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        Try
            SaveDataGridViewToFile(fileName)
        Finally
            btnSave.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Writes one line per grid row, its filled cells joined by spaces with every number and code
    ''' two digits ("7 1" is saved as "07 01"). Empty rows are left out.
    ''' </summary>
    Public Sub SaveDataGridViewToFile(fileName As String)
        Try
            Dim data As New List(Of String)
            For Each row As DataGridViewRow In dgvHotColdViewData.Rows
                Dim values As New List(Of String)
                For Each cell As DataGridViewCell In row.Cells
                    If cell.Value IsNot Nothing Then
                        values.AddRange(cell.Value.ToString.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(v) v.PadLeft(2, "0"c)))
                    End If
                Next
                If values.Count > 0 Then data.Add(String.Join(" ", values))
            Next
            File.WriteAllLines(fileName, data)
            MessageBox.Show("Data saved successfully")
            SavedYN = True
        Catch ex As Exception
            MessageBox.Show("Error saving data: " & ex.Message)
        End Try
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        btnClose.Enabled = False
        Try
            ' After a Yes answer the form stays open, and the next Close click disposes it if the
            ' save worked.
            If SavedYN = False Then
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
