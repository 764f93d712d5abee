Imports System.IO

''' <summary>
''' Loads every filter's test-mode log into the saTMAA/ATMAA arrays and the TestModeAnswersAll grid.
''' </summary>
Public Class TestModeAnswersAllCode

    ''' <summary>
    ''' Reads Database/Previous/TestMode/Filter{n}.txt (lines "answer WB1 WB2 WB3 WB4 WB5") for
    ''' n = 1 to 29: the answer into saTMAA{n}(i) and WB1 into ATMAA{n}(i), i from 1. The grid gets
    ''' one column per filter and one row per line; a filter with fewer lines leaves its cells empty.
    ''' </summary>
    Public Sub dd()
        Dim saTMAA()() As String = {saTMAA1, saTMAA2, saTMAA3, saTMAA4, saTMAA5, saTMAA6, saTMAA7, saTMAA8, saTMAA9, saTMAA10, saTMAA11, saTMAA12, saTMAA13, saTMAA14, saTMAA15, saTMAA16, saTMAA17, saTMAA18, saTMAA19, saTMAA20, saTMAA21, saTMAA22, saTMAA23, saTMAA24, saTMAA25, saTMAA26, saTMAA27, saTMAA28, saTMAA29}
        Dim ATMAA()() As String = {ATMAA1, ATMAA2, ATMAA3, ATMAA4, ATMAA5, ATMAA6, ATMAA7, ATMAA8, ATMAA9, ATMAA10, ATMAA11, ATMAA12, ATMAA13, ATMAA14, ATMAA15, ATMAA16, ATMAA17, ATMAA18, ATMAA19, ATMAA20, ATMAA21, ATMAA22, ATMAA23, ATMAA24, ATMAA25, ATMAA26, ATMAA27, ATMAA28, ATMAA29}
        Dim count(28) As Integer

        For n As Integer = 1 To 29
            ' Cleared first: db() calls this again after start-up.
            Array.Clear(saTMAA(n - 1), 0, saTMAA(n - 1).Length)
            Array.Clear(ATMAA(n - 1), 0, ATMAA(n - 1).Length)
            Dim filePath As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter{n}.txt"
            If File.Exists(filePath) Then
                Using sr As New StreamReader(filePath)
                    Dim i As Integer = 0
                    Do While sr.Peek >= 0
                        Dim fields() As String = sr.ReadLine().Split(" "c)
                        i += 1
                        saTMAA(n - 1)(i) = fields(0)
                        ATMAA(n - 1)(i) = fields(1)
                    Loop
                    count(n - 1) = i
                End Using
            End If
        Next

        With TestModeAnswersAll.dgvTMAA
            .Rows.Clear()
            .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
            .ColumnCount = 29
            For n As Integer = 1 To 29
                .Columns(n - 1).Name = "Filter " & n
            Next
            For i As Integer = 1 To count.Max()
                Dim rowData(28) As String
                For n As Integer = 1 To 29
                    rowData(n - 1) = If(i <= count(n - 1), saTMAA(n - 1)(i), String.Empty)
                Next
                .Rows.Add(rowData)
            Next
        End With
    End Sub

    Public Sub LoadTestModeAnswerAllTab()
        dd()
    End Sub
End Class
