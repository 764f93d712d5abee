' Loads a fixed-width text file of previous set answers into a nine-column grid when the form
' opens, and can write the grid back out as space-separated text. The load handler builds the
' columns first, shows a wait label, then reads the file line by line, slicing each line at fixed
' character positions and tagging it with a counter that cycles from 01 to 29. The save button
' passes the AllSetAnswers.txt path to the save routine, which overwrites that file with every
' grid row, and the close button closes and disposes the form.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text

Public Class SetAnswersViewResults
    ''' <summary>
    ''' Save target only; loading reads filterFilePrevious from the same folder instead, so saved
    ''' output is not what the grid loads next time.
    ''' </summary>
    Private ReadOnly fileName As String = My.Application.Info.DirectoryPath & "/Database/Answers/AllSetAnswers.txt"
    Private ReadOnly filterFilePrevious As String = "SAP.txt"
    ''' <summary>
    ''' Two-digit cycle label for the current line; as a field it keeps its last value between
    ''' loads, but each loop pass sets it before use because x is always 1 to 29 there.
    ''' </summary>
    Private xf As String

    Private Sub SetAnswersViewResults_Load(eventSender As Object, eventArgs As EventArgs) _
      Handles MyBase.Load

        Dim totalPrevious As Integer = DbCountPreviousSA(filterFilePrevious)

        With dgvSAVR
            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
            ' Mono sizes each added column over rows that lack its cell yet: size once all are in.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            ' Nine columns match the nine-element row array built in the loop; changing one needs
            ' the other.
            .ColumnCount = 9
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .Columns(0).Name = "Filter:"
            .Columns(1).Name = "Answer:"
            .Columns(2).Name = "WB1:"
            .Columns(3).Name = "WB2:"
            .Columns(4).Name = "WB3:"
            .Columns(5).Name = "WB4:"
            .Columns(6).Name = "WB5:"
            .Columns(7).Name = "PB:"
            .Columns(8).Name = "Draw Date:  |  Prize Amount:"
        End With

        dgvSAVR.Rows.Clear()
        ' Showing the form and the wait label before the read, then calling DoEvents, lets them
        ' paint, since the read loop below blocks the UI thread until it ends.
        Me.Visible = True

        ' The arrays are filled from index 1, leaving index 0 empty, so the file must have no more
        ' lines than CountTotalPrevious.
        Dim vrRaw = New String(CountTotalPrevious) {}
        Dim vrIdx = New String(CountTotalPrevious) {}
        Dim vrFilter = New String(CountTotalPrevious) {}
        Dim vr1 = New String(CountTotalPrevious) {}
        Dim vr2 = New String(CountTotalPrevious) {}
        Dim vr3 = New String(CountTotalPrevious) {}
        Dim vr4 = New String(CountTotalPrevious) {}
        Dim vr5 = New String(CountTotalPrevious) {}
        Dim vPB = New String(CountTotalPrevious) {}

        lblWait_SA.Visible = True
        Application.DoEvents()

        Using sr As StreamReader = New StreamReader($"{My.Application.Info.DirectoryPath}/Database/Answers/{filterFilePrevious}")
            i = 0
            x = 0
            While sr.Peek >= 0
                i += 1
                x += 1
                If x > 29 Then
                    x = 1
                End If

                vrRaw(i) = sr.ReadLine()
                ' Mid is 1-based: three characters from 1, then two-character fields at 5, 8, 11,
                ' 14, 17 and 20, each after one separator; everything from 23 goes to the last
                ' column. Mid past the end returns an empty string, so a short line gives blank
                ' cells rather than an error.
                vrIdx(i) = Mid(vrRaw(i), 1, 3)
                vrFilter(i) = Mid(vrRaw(i), 5, 2)
                vr1(i) = Mid(vrRaw(i), 8, 2)
                vr2(i) = Mid(vrRaw(i), 11, 2)
                vr3(i) = Mid(vrRaw(i), 14, 2)
                vr4(i) = Mid(vrRaw(i), 17, 2)
                vr5(i) = Mid(vrRaw(i), 20, 2)
                vPB(i) = Mid(vrRaw(i), 23, 300)

                ' Maps x to its zero-padded text, for example 7 becomes 07.
                If x = 1 Then
                    xf = "01"
                End If
                If x = 2 Then
                    xf = "02"
                End If
                If x = 3 Then
                    xf = "03"
                End If
                If x = 4 Then
                    xf = "04"
                End If
                If x = 5 Then
                    xf = "05"
                End If
                If x = 6 Then
                    xf = "06"
                End If
                If x = 7 Then
                    xf = "07"
                End If
                If x = 8 Then
                    xf = "08"
                End If
                If x = 9 Then
                    xf = "09"
                End If
                If x = 10 Then
                    xf = "10"
                End If

                If x = 11 Then
                    xf = "11"
                End If
                If x = 12 Then
                    xf = "12"
                End If
                If x = 13 Then
                    xf = "13"
                End If
                If x = 14 Then
                    xf = "14"
                End If
                If x = 15 Then
                    xf = "15"
                End If
                If x = 16 Then
                    xf = "16"
                End If
                If x = 17 Then
                    xf = "17"
                End If
                If x = 18 Then
                    xf = "18"
                End If
                If x = 19 Then
                    xf = "19"
                End If
                If x = 20 Then
                    xf = "20"
                End If

                If x = 21 Then
                    xf = "21"
                End If
                If x = 22 Then
                    xf = "22"
                End If
                If x = 23 Then
                    xf = "23"
                End If
                If x = 24 Then
                    xf = "24"
                End If
                If x = 25 Then
                    xf = "25"
                End If
                If x = 26 Then
                    xf = "26"
                End If
                If x = 27 Then
                    xf = "27"
                End If
                If x = 28 Then
                    xf = "28"
                End If
                If x = 29 Then
                    xf = "29"
                End If

                ' Cell order is the cycle label first, then the slices in the order they appear in
                ' the line.
                Dim row As String() = {xf, vrIdx(i), vrFilter(i), vr1(i), vr2(i), vr3(i), vr4(i), vr5(i), vPB(i)}
                dgvSAVR.Rows.Add(row)

            End While
        End Using

        ' Styles are applied once, after every row is in.
        Call SetDataGridViewStyles(dgvSAVR)
        lblWait_SA.Visible = False

    End Sub

    ''' <summary>
    ''' The parameter shadows the fileName field, so the path used is whatever the caller passes.
    ''' Each cell's text is followed by a space, so every line ends with one, and the whole file is
    ''' replaced in a single write. Any exception is caught and shown in a message box instead of
    ''' propagating, so callers cannot tell failure from success.
    ''' </summary>
    Sub SaveDataGridViewToFile(ByVal fileName As String)
        Try
            Dim sb As New Text.StringBuilder()
            For i As Integer = 0 To dgvSAVR.Rows.Count - 1
                For j As Integer = 0 To dgvSAVR.Columns.Count - 1
                    Dim cellValue As Object = dgvSAVR.Rows(i).Cells(j).Value
                    If cellValue IsNot Nothing Then
                        sb.Append(cellValue.ToString() & " ")
                    Else
                        sb.Append(" ") ' or whatever default value you want to use
                    End If
                Next
                sb.AppendLine()
            Next

            System.IO.File.WriteAllText(fileName, sb.ToString())
            MessageBox.Show("Data saved successfully")

        Catch ex As Exception
            MessageBox.Show("Error saving data: " & ex.Message)
        End Try
    End Sub

    Private Sub btnSAVRClose_Click(sender As Object, e As EventArgs) Handles btnSAVRClose.Click
        btnSAVRClose.Enabled = False
        Try
            ' Dispose after Close releases the form's resources straight away.
            Me.Close() : Me.Dispose()


        Finally
            ' Re-enable the button after all operations are completed, regardless of success or failure
            btnSAVRClose.Enabled = True
        End Try
    End Sub

    Private Sub btnSavePSA_a_Click(sender As Object, e As EventArgs) Handles btnSavePSA_a.Click

        btnSavePSA_a.Enabled = False
        Try
            ' Passes the AllSetAnswers.txt field path.
            Call SaveDataGridViewToFile(fileName)

        Finally
            ' Re-enable the button after all operations are completed, regardless of success or failure
            btnSavePSA_a.Enabled = True
        End Try

    End Sub

End Class
