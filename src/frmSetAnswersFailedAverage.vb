' Builds a summary grid showing which of 29 answer slots fell outside their accepted numeric range
' across every SAP answer file found. The Load handler first fills fixed Min/Max bounds per slot.
' It then reads each file line by line, mapping lines round-robin onto slots 1 to 29, and marks
' each slot passed ("1") or failed ("0"). Failures add to a per-slot count and record the failing
' value; after the scan each count becomes a ratio through FindMax and FindMin, and one row per
' slot is added to the grid. The close button only hides the form, so the same instance can be
' shown again.
Imports System.IO

Public Class frmSetAnswersFailedAverage
    Private Sub frmsetanswersfailedaverage_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        ' Each space-separated column of a line goes into its own array, indexed by slot; only
        ' indexes 1 to 29 are ever written.
        Dim xI(100000) As String
        Dim xII(100000) As String
        Dim xIII(100000) As String
        Dim xIV(100000) As String
        Dim xV(100000) As String
        Dim xVI(100000) As String
        Dim xVII(100000) As String
        Dim xVIII(100000) As String
        Dim Filename(100000) As String
        ' Bounds are indexed by slot and kept as zero-padded strings, which are only ever compared
        ' through Val.
        Dim Min(50) As String
        Dim Max(50) As String
        ' Number of failing lines per slot, summed over all files read.
        Dim Average(50) As Integer
        Dim RecordAverage As String
        Dim RecordAnswers As String
        Dim Answers(10000) As String
        Dim aNumber(10000) As String
        Dim xIX As Integer = Nothing
        Dim ColorAverage(50) As String

        ' A value passes if it equals Min or Max, or lies from Min+1 to Min+4; for slot 2 (33 to
        ' 34), 33 through 37 pass and 38 fails.
        Min(1) = "001"
        Max(1) = "001"

        Min(2) = "033"
        Max(2) = "034"

        Min(3) = "021"
        Max(3) = "022"

        Min(4) = "012"
        Max(4) = "012"

        Min(5) = "033"
        Max(5) = "035"

        Min(6) = "099"
        Max(6) = "100"

        Min(7) = "040"
        Max(7) = "041"

        Min(8) = "013"
        Max(8) = "013"

        Min(9) = "128"
        Max(9) = "129"

        Min(10) = "031"
        Max(10) = "032"

        Min(11) = "012"
        Max(11) = "012"

        Min(12) = "007"
        Max(12) = "007"

        Min(13) = "017"
        Max(13) = "017"

        Min(14) = "001"
        Max(14) = "001"

        Min(15) = "003"
        Max(15) = "003"

        Min(16) = "002"
        Max(16) = "002"

        Min(17) = "005"
        Max(17) = "005"

        Min(18) = "001"
        Max(18) = "001"

        Min(19) = "028"
        Max(19) = "029"

        Min(20) = "011"
        Max(20) = "012"

        Min(21) = "319"
        Max(21) = "324"

        Min(22) = "041"
        Max(22) = "042"

        Min(23) = "024"
        Max(23) = "024"

        Min(24) = "003"
        Max(24) = "003"

        Min(25) = "003"
        Max(25) = "003"

        Min(26) = "007"
        Max(26) = "007"

        Min(27) = "002"
        Max(27) = "002"

        Min(28) = "230"
        Max(28) = "232"

        Min(29) = "028"
        Max(29) = "028"

        dgvFailedAverage.Rows.Clear()
        Visible = True
        Dim aJ(100000) As String

        ' DoEvents lets the wait label paint before the long file scan blocks the UI thread.
        lblWaitSaFA.Visible = True
        System.Windows.Forms.Application.DoEvents()
        ' Probes SAP1 to SAP10000 by name, so a gap in the numbering is skipped rather than ending
        ' the scan.
        xc = 1
        Do
            If Len(Dir($"{My.Application.Info.DirectoryPath}/Database/Answers/SAP{xc}.txt")) > 0 Then
                RecordAnswers = $"SAP{xc}"

                Using sr As StreamReader = New StreamReader($"{My.Application.Info.DirectoryPath}/Database/Answers/{RecordAnswers}.txt")
                    ' i counts the files read and feeds the FindMax/FindMin ratio after the scan;
                    ' x restarts so each file's first line maps to slot 1.
                    i += 1
                    x = 0
                    xy = 0
                    FailedTF(x) = 1
                    Do While sr.Peek() >= 0
                        x += 1
                        ' A 30th line wraps back to slot 1, so longer files overwrite and re-test
                        ' the earlier slots.
                        If x > 29 Then
                            x = 1
                        End If
                        ' I added this in case something weird happens with reading a line of a file,
                        ' it will stop this form from being goofy...
                        Dim parts = sr.ReadLine().Split(" "c)

                        ' Defensive check: ensure we have the expected number of parts
                        If parts.Length >= 8 Then
                            xI(x) = parts(0)
                            xII(x) = parts(1)
                            xIII(x) = parts(2)
                            xIV(x) = parts(3)
                            xV(x) = parts(4)
                            xVI(x) = parts(5)
                            xVII(x) = parts(6)
                            xVIII(x) = parts(7)
                        End If

                        ' The tests run in order and later ones win: any value other than Min or
                        ' Max is first marked failed, then equality with Min or Max restores the
                        ' pass.
                        If Val(xI(x)) = "0" Then
                            FailedTF(x) = "0"
                        End If

                        If Val(Max(x)) > Val(xI(x)) Then
                            FailedTF(x) = "0"
                        End If

                        If Val(Min(x)) > Val(xI(x)) Then
                            FailedTF(x) = "0"
                        End If

                        If Val(Max(x)) < Val(xI(x)) Then
                            FailedTF(x) = "0"
                        End If

                        If Val(Min(x)) < Val(xI(x)) Then
                            FailedTF(x) = "0"
                        End If

                        If Val(Min(x)) = Val(xI(x)) Then
                            FailedTF(x) = "1"
                        End If

                        If Val(Max(x)) = Val(xI(x)) Then
                            FailedTF(x) = "1"
                        End If

                        ' Widens the pass band to Min+1 through Min+4; for slot 21 (319 to 324),
                        ' 323 passes here and 324 passes through the Max check.
                        xy = 1
                        Do
                            If Val(Min(x)) + xy = Val(xI(x)) Then
                                FailedTF(x) = "1"
                            End If
                            xy += 1
                            If xy > 4 Then
                                Exit Do
                            End If
                        Loop

                        ' The column setup runs again for every line read; columns 4 and 5 hold
                        ' the draw value and the pass flag but stay hidden.
                        With dgvFailedAverage
                            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
                            ' Mono sizes each added column over rows that lack its cell yet: size once all are in.
                            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                            .ColumnCount = 6
                            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                            .Columns(0).Name = "Filter:"
                            .Columns(1).Name = "Average:"
                            .Columns(2).Name = "Answer:"
                            .Columns(3).Name = "Most Common:"
                            .Columns(4).Name = "Draw Date:"
                            .Columns(5).Name = "PF:"
                            .Columns(4).Visible = False
                            .Columns(5).Visible = False
                        End With

                        ' Only the latest failing value per slot is kept in Answers, and aNumber
                        ' is set only on failure, so slots that never failed show a blank number.
                        If FailedTF(x) = "0" Then
                            Average(x) += 1
                            Answers(x) = xI(x)
                            aNumber(x) = x
                        End If
                    Loop
                End Using
            End If

            xc += 1
            If xc > 10000 Then
                Exit Do
            End If
        Loop

        ' xIX is an Integer, so the ratio is rounded on assignment; when no file was found it
        ' stays 0.
        If i > 0 Then
            xIX = FindMax(i, 29) / FindMin(i, 29)
        End If
        x = 1
        Do
            ' Slots with no failures keep an empty ColorAverage, which appears as a blank cell.
            If Average(x) > 0 Then
                ColorAverage(x) = Math.Round(FindMax(xIX, Average(x)) / FindMin(xIX, Average(x)), 3)
            End If
            x += 1
            If x > 29 Then
                Exit Do
            End If
        Loop
        x = 1

        Do
            ' The pass flag and draw value come from the last line read for that slot, while the
            ' Average column covers every file.
            Dim xX() = {aNumber(x), ColorAverage(x), Answers(x), Min(x) & " to " & Max(x), xVIII(x), FailedTF(x)}
            dgvFailedAverage.Rows.Add(xX)
            x += 1
            If x > 29 Then
                Exit Do
            End If
        Loop

        SetDataGridViewStyles(dgvFailedAverage)
        lblWaitSaFA.Visible = False
    End Sub

    Private Sub btnSAFAFClose_Click(sender As System.Object, e As System.EventArgs) Handles btnSAFAFClose.Click
        ' Disabling the button during Hide blocks repeat clicks; Finally re-enables it so it works
        ' when the hidden form is shown again.
        btnSAFAFClose.Enabled = False
        Try
            Hide()

        Finally
            btnSAFAFClose.Enabled = True
        End Try
    End Sub
End Class
