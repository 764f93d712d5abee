Imports System.IO

''' <summary>
''' frmChangeHotColdNeut's "View / Edit List": frmHotColdSave (its grid, Save and Close) opened on
''' the saved list Database/HotCold/HotColdSave.txt, one "number code" pair a cell ("07 01": 01 hot,
''' 02 cold, 00 neutral), five pairs a row as frmChangeHotColdNeut adds them.
''' </summary>
Public Class frmHotColdViewData
    Inherits frmHotColdSave

    Private Sub frmHotColdViewData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With dgvHotColdSave
            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
            .ColumnCount = 5
            For col = 0 To 4
                .Columns(col).Name = $"Number {col + 1}"
            Next
            If File.Exists(fileName) Then
                For Each line As String In File.ReadAllLines(fileName)
                    Dim parts() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim pairs As New List(Of String)
                    For i = 0 To parts.Length - 2 Step 2
                        pairs.Add(parts(i) & " " & parts(i + 1))
                    Next
                    For i = 0 To pairs.Count - 1 Step 5
                        .Rows.Add(pairs.Skip(i).Take(5).ToArray())
                    Next
                Next
            End If
        End With
        Call SetDataGridViewStyles(dgvHotColdSave)
    End Sub
End Class
