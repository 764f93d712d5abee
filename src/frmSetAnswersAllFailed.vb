''' <summary>
''' Scans numbered SAP answer files (1 to 10000) in the application's Database/Answers folder. It
''' checks the three-digit value at the start of each line against a fixed range for that line's
''' position and lists each failing line in a grid. The Load handler does all the work on the UI
''' thread: it fills the bounds tables, reads each file line by line, gives each line a position
''' from 1 to 29, sets FailedTF for it and adds a row when it fails. The button handler only closes
''' and disposes the form.
''' </summary>
Public Class frmSetAnswersAllFailed
    Private Sub frmSetAnswersAllFailed_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The sFilter arrays are indexed by line position, so only slots 1 to 29 are written, and
        ' each slot holds the fields of the most recent line at that position.
        Dim sFilter1(100000) As String
        Dim sFilter2(100000) As String
        Dim sFilter3(100000) As String
        Dim sFilter4(100000) As String
        Dim sFilter5(100000) As String
        Dim sFilter6(100000) As String
        Dim sFilter7(100000) As String
        Dim sFilter8(100000) As String
        Dim sFilter9(100000) As String
        ' s1 and s2 hold the lower and upper bound for each line position 1 to 29 as zero-padded
        ' text.
        Dim s1(50) As String
        Dim s2(50) As String

        s1(1) = "001"
        s2(1) = "001"

        s1(2) = "033"
        s2(2) = "034"

        s1(3) = "021"
        s2(3) = "022"

        s1(4) = "012"
        s2(4) = "012"

        s1(5) = "033"
        s2(5) = "035"

        s1(6) = "099"
        s2(6) = "100"

        s1(7) = "040"
        s2(7) = "041"

        s1(8) = "013"
        s2(8) = "013"

        s1(9) = "128"
        s2(9) = "129"

        s1(10) = "031"
        s2(10) = "032"

        s1(11) = "012"
        s2(11) = "012"

        s1(12) = "007"
        s2(12) = "007"

        s1(13) = "017"
        s2(13) = "017"

        s1(14) = "001"
        s2(14) = "001"

        s1(15) = "003"
        s2(15) = "003"

        s1(16) = "002"
        s2(16) = "002"

        s1(17) = "005"
        s2(17) = "005"

        s1(18) = "001"
        s2(18) = "001"

        s1(19) = "028"
        s2(19) = "029"

        s1(20) = "011"
        s2(20) = "012"

        s1(21) = "319"
        s2(21) = "324"

        s1(22) = "041"
        s2(22) = "042"

        s1(23) = "024"
        s2(23) = "024"

        s1(24) = "003"
        s2(24) = "003"

        s1(25) = "003"
        s2(25) = "003"

        s1(26) = "007"
        s2(26) = "007"

        s1(27) = "002"
        s2(27) = "002"

        s1(28) = "230"
        s2(28) = "232"

        s1(29) = "028"
        s2(29) = "028"
        ' Rows are cleared first so that reloading the form does not add new results below an
        ' earlier scan.
        DgvSetAnswersAllFailed.Rows.Clear()
        ' Showing the form and pumping messages lets the wait label paint before the scan blocks
        ' the UI thread.
        Me.Visible = True
        Dim Filter(100000) As String
        lblWait_SAF.Visible = True
        Application.DoEvents()
        ' xc, x and xy are not declared in this method, so they keep their values between calls,
        ' and each is reset before use here.
        xc = 1
        ' Missing file numbers are skipped, so gaps between SAP files are allowed.
        Do While xc <= 10000
            ' Dir returns no name for a file that does not exist, so a zero length skips that
            ' number.
            If Len(Dir(String.Format("{0}/Database/Answers/SAP{1}.txt", My.Application.Info.DirectoryPath, xc), vbNormal)) > 0 Then
                Dim vSetNameCache As String = String.Format("SAP{0}", xc)
                Using Monthreader As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "/Database/Answers/" & vSetNameCache & ".txt")
                    i = 0
                    x = 0
                    xy = 0
                    FailedTF(x) = 1
                    Do While Monthreader.Peek() >= 0
                        i = i + 1
                        x = x + 1
                        If x > 29 Then
                            x = 1
                        End If
                        Filter(x) = Monthreader.ReadLine
                        ' Fixed columns: characters 1-3 hold the checked value, then two-character
                        ' fields start at 5, 8, 11, 14, 17 and 20, and the rest from 23.
                        sFilter1(x) = Mid(Filter(x), 1, 3)
                        sFilter2(x) = Mid(Filter(x), 5, 2)
                        sFilter3(x) = Mid(Filter(x), 8, 2)
                        sFilter4(x) = Mid(Filter(x), 11, 2)
                        sFilter5(x) = Mid(Filter(x), 14, 2)
                        sFilter6(x) = Mid(Filter(x), 17, 2)
                        sFilter7(x) = Mid(Filter(x), 20, 2)
                        ' Mid returns an empty string when a line is shorter than a field's start,
                        ' so a short line gives blank cells rather than an error.
                        sFilter9(x) = Mid(Filter(x), 23, 33)
                        ' Only the last matching assignment counts. A value passes when it equals
                        ' s1, equals s2, or is s1 plus 1 to 4. For bounds 230 to 232, 233 and 234
                        ' also pass. Val gives 0 for empty or non-numeric text, which fails every
                        ' position.
                        If Val(s2(x)) > Val(sFilter1(x)) Then
                            FailedTF(x) = "0"
                        End If
                        If Val(s1(x)) > Val(sFilter1(x)) Then
                            FailedTF(x) = "0"
                        End If
                        If Val(s2(x)) < Val(sFilter1(x)) Then
                            FailedTF(x) = "0"
                        End If
                        If Val(s1(x)) < Val(sFilter1(x)) Then
                            FailedTF(x) = "0"
                        End If
                        If Val(s1(x)) = Val(sFilter1(x)) Then
                            FailedTF(x) = "1"
                        End If
                        If Val(s2(x)) = Val(sFilter1(x)) Then
                            FailedTF(x) = "1"
                        End If
                        xy = 1
                        ' For example, position 2 has the range 033 to 034. The value 035 passes
                        ' because 33 + 2 = 35. The value 032 fails because the s1 > value check
                        ' set 0 and nothing sets it back to 1.
                        Do While xy <= 4
                            If Val(s1(x)) + xy = Val(sFilter1(x)) Then
                                FailedTF(x) = "1"
                            End If
                            xy = xy + 1
                        Loop
                        ' Columns must exist before Rows.Add, so they are set on every line.
                        With DgvSetAnswersAllFailed
                            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
                            .ColumnCount = 11
                            .Columns(0).Name = "Filter:"
                            .Columns(1).Name = "MC Answer:"
                            .Columns(2).Name = "Answer:"
                            .Columns(3).Name = "WB1:"
                            .Columns(4).Name = "WB2:"
                            .Columns(5).Name = "WB3:"
                            .Columns(6).Name = "WB4:"
                            .Columns(7).Name = "WB5:"
                            .Columns(8).Name = "PB:"
                            .Columns(9).Name = "Draw Date:"
                            .Columns(10).Name = "PF:"
                            ' PF is hidden, so the grid shows the position, its allowed range, the
                            ' checked value and the remaining fields.
                            .Columns(10).Visible = False
                        End With
                        Dim row As String()
                        ' Only failing lines are listed, so the hidden PF column always holds 0.
                        If FailedTF(x) = "0" Then
                            ' The first cell is the line's position within its 29-line block, not
                            ' its line number in the file.
                            row = New String() {x, s1(x) & " to " & s2(x), sFilter1(x), sFilter2(x), sFilter3(x), sFilter4(x), sFilter5(x), sFilter6(x), sFilter7(x), sFilter9(x), FailedTF(x)}
                            DgvSetAnswersAllFailed.Rows.Add(row)
                        End If
                    Loop
                End Using
            End If
            xc = xc + 1
        Loop
        ' Styling is applied once, after all files are read, so it covers every row that was
        ' added.
        mdlDataGridViewHelper.SetDataGridViewStyles(DgvSetAnswersAllFailed)
        lblWait_SAF.Visible = False
    End Sub

    ''' <summary>
    ''' The button is disabled while the form closes and disposes itself, and Finally enables it
    ''' again even if Close or Dispose throws.
    ''' </summary>
    Private Sub btnSAAF_Click(sender As Object, e As EventArgs) Handles btnSAAF.Click
        btnSAAF.Enabled = False
        Try
            Close()
            MyBase.Dispose()
        Finally
            btnSAAF.Enabled = True
        End Try
    End Sub
End Class
