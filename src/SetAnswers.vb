Imports System.IO

''' <summary>
''' The answer range of each filter: sAF{n} is the lowest and sAF{n}b the highest count of passing
''' checks that filter n keeps. The ranges live in Database/Answers/sAf{n}.txt and sAf{n}b.txt.
''' </summary>
Public Class SetAnswers

    Private Sub SetAnswers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    ''' <summary>
    ''' Reads each range file into its box. A missing or empty file leaves the box as it is.
    ''' </summary>
    Public Sub LoadData()
        For x As Integer = 1 To 29
            For Each suffix In {"", "b"}
                Dim filePath As String = $"{My.Application.Info.DirectoryPath}/Database/Answers/sAf{x}{suffix}.txt"
                If File.Exists(filePath) Then
                    Dim value As String = File.ReadAllText(filePath).Trim()
                    If IsNumeric(value) Then Controls("sAF" & x & suffix).Text = CInt(value).ToString()
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes each box to its range file, one value with no newline.
    ''' </summary>
    Public Sub SaveData()
        For x As Integer = 1 To 29
            For Each suffix In {"", "b"}
                File.WriteAllText($"{My.Application.Info.DirectoryPath}/Database/Answers/sAf{x}{suffix}.txt", CInt(Val(Controls("sAF" & x & suffix).Text)).ToString())
            Next
        Next
    End Sub

    Private Sub BtnSaveSA_Click(sender As Object, e As EventArgs) Handles btnSaveSA.Click
        SaveData()
    End Sub

    Private Sub BtnCloseSA_Click(sender As Object, e As EventArgs) Handles btnCloseSA.Click
        Close()
    End Sub
End Class
