' Compares lottery ticket lines from a filter file against the drawn numbers shown on FrmPBFS,
' counts prize categories and shows running prize totals. The constructor must run first: it
' copies the drawn white balls and Powerball into _powerballNumberTxtA, pads them to two digits,
' reads the multiplier into _ppTimes, and fills the multiplier and filter combo boxes.
' Check_Results then opens the file picked in cmbFilter and parses each line into T1 to T6. It
' counts matches, updates prize labels and progress bars, and fills the shared arrays WB1_DgV to
' PB_DgV, Win_Total_DG and Win_Total_PowerP_DG, indexed by line number.
Imports System.IO
Imports Microsoft.WindowsAPICodePack

Public Class Results
    Private ReadOnly _directoryName As String
    Private ReadOnly _fileToCheck As String
    ''' <summary>
    ''' Slots 1 to 5 hold the white balls and slot 6 the Powerball; slots 0 and 7 stay unused.
    ''' </summary>
    Private ReadOnly _powerballNumberTxtA(7) As String
    Private ReadOnly _ppTimes As Integer
    Public Sub New()

        _powerballNumberTxtA(1) = FrmPBFS.lblWb1.Text
        _powerballNumberTxtA(2) = FrmPBFS.lblWb2.Text
        _powerballNumberTxtA(3) = FrmPBFS.lblWb3.Text
        _powerballNumberTxtA(4) = FrmPBFS.lblWb4.Text
        _powerballNumberTxtA(5) = FrmPBFS.lblWb5.Text
        _powerballNumberTxtA(6) = FrmPBFS.lblPb.Text


        ' Single digits 1 to 9 become "01" to "09" to match the two-character fields of filter
        ' lines. The Powerball is later compared as text, so "7" must become "07" to equal a field
        ' "07"; two-digit or other text is left unchanged.
        For x = 1 To 6

            If _powerballNumberTxtA(x) = "1" Then
                _powerballNumberTxtA(x) = "01"
            End If

            If _powerballNumberTxtA(x) = "2" Then
                _powerballNumberTxtA(x) = "02"
            End If

            If _powerballNumberTxtA(x) = "3" Then
                _powerballNumberTxtA(x) = "03"
            End If

            If _powerballNumberTxtA(x) = "4" Then
                _powerballNumberTxtA(x) = "04"
            End If

            If _powerballNumberTxtA(x) = "5" Then
                _powerballNumberTxtA(x) = "05"
            End If

            If _powerballNumberTxtA(x) = "6" Then
                _powerballNumberTxtA(x) = "06"
            End If

            If _powerballNumberTxtA(x) = "7" Then
                _powerballNumberTxtA(x) = "07"
            End If

            If _powerballNumberTxtA(x) = "8" Then
                _powerballNumberTxtA(x) = "08"
            End If

            If _powerballNumberTxtA(x) = "9" Then
                _powerballNumberTxtA(x) = "09"
            End If

        Next

        FrmPBFS.WB1.Text = _powerballNumberTxtA(1)
        FrmPBFS.WB2.Text = _powerballNumberTxtA(2)
        FrmPBFS.WB3.Text = _powerballNumberTxtA(3)
        FrmPBFS.WB4.Text = _powerballNumberTxtA(4)
        FrmPBFS.WB5.Text = _powerballNumberTxtA(5)
        FrmPBFS.PBR.Text = _powerballNumberTxtA(6)

        ' Clearing first keeps repeated constructions from duplicating the multiplier choices.
        FrmPBFS.CmbPP.Items.Clear()

        With FrmPBFS.CmbPP

            .Items.Add(2)
            .Items.Add(3)
            .Items.Add(4)
            .Items.Add(5)
            .Items.Add(10)

        End With

        ' The combo box shows the label's value as read; the zero-to-2 default below changes only
        ' _ppTimes, which Check_Results uses as the prize multiplier.
        _ppTimes = FrmPBFS.lblPp.Text

        FrmPBFS.CmbPP.Text = _ppTimes

        If _ppTimes = 0 Then

            _ppTimes = 2

        End If

        FrmPBFS.cmbFilter.Items.Clear()

        FrmPBFS.cmbFilter.Items.Add("Master Database")

        ' Probes lotto_filter1.txt to lotto_filter99.txt and lists each one found, without its
        ' extension. Check_Results adds ".txt" back, and "Master Database" maps to Smart_List.txt.
        For x = 1 To 99

            _fileToCheck = $"{My.Application.Info.DirectoryPath}/Database/Filters/lotto_filter{x}.txt"
            _directoryName = Dir(_fileToCheck)

            If Len(_directoryName) > 0 Then

                filterFile = $"lotto_filter{x}"

                FrmPBFS.cmbFilter.Items.Add(filterFile)

            End If

        Next


    End Sub

    Public Sub Check_Results()

        Dim Pb1Match As Boolean

        Dim Counter3Match, Counter4Match, Counter5Match As Integer
        Dim CounterPb1Match, CounterPb2Match, CounterPb3Match As Integer
        Dim CounterPb4Match, CounterPbTotal, CounterTotalMatch As Integer
        Dim CounterWins As Integer

        Dim CostBox, CostBoxPp, LWnBox As Integer
        Dim WinTotalPpBox, BuxWinTotalBox, BuxWinTotalPpBox, WinPb1Box, WinPb2Box As Integer
        Dim WinPb3Box, WinPb4Box, WinPbTotalBox, LWpBox As Integer

        Dim Win3Box, Win4Box As Integer
        Dim Win5_2Box, Win5Box, Win5Pp2Box, Win5Pp3Box As Integer
        Dim Win5Pp4Box, Win5Pp5Box, Win5Pp10Box As Integer
        Dim WinTotalAllPpBox As Integer

        Dim TotalCounter1 = 0

        ' Turns the combo text back into a file name inside Database/Filters, reversing the
        ' constructor's listing.
        filterFile = $"{FrmPBFS.cmbFilter.Text}.txt"

        If FrmPBFS.cmbFilter.Text = "Master Database" Then filterFile = "Smart_List.txt"

        FrmPBFS.T1.Enabled = True
        FrmPBFS.T2.Enabled = True
        FrmPBFS.T3.Enabled = True
        FrmPBFS.T4.Enabled = True
        FrmPBFS.T5.Enabled = True
        FrmPBFS.T6.Enabled = True

        FrmPBFS.lblInformation.Text = "Please Wait... (Loading Database)"
        My.Application.DoEvents()

        ' DbCount runs before CountTotal is read, so FileLength and the costs below reflect the
        ' chosen file.
        DbCount(filterFile)

        FileLength = CountTotal

        ' Each line costs 2, or 3 with the multiplier: 1,000 lines gives $2,000 and $3,000.
        CostBox = Math.Abs((CountTotal * 2))
        CostBoxPp = Math.Abs((CountTotal * 3))

        FrmPBFS.lblTotalF.Text = Format((FileLength), "##,##0")
        FrmPBFS.lblCost.Text = Format(CostBox, "Currency")
        FrmPBFS.lblCostPP.Text = Format(CostBoxPp, "Currency")

        FrmPBFS.lblInformation.Text = "Checking Results (Please Wait...)"
        FrmPBFS.Label5.Text = "Checking Results (Please Wait...)"

        My.Application.DoEvents()

        ' Lines are stored from index 1, so index 0 of OpFilter is never filled.
        Dim OpFilter(FileLength) As String

        i = 0
        ' The stored matches start afresh with each check, indexed by line like the totals below,
        ' so View Results lists this check's lines only.
        x_Count = 0
        For Each stored In {WB1_DgV, WB2_DgV, WB3_DgV, WB4_DgV, WB5_DgV, PB_DgV}
            Array.Clear(stored, 0, stored.Length)
        Next

        Using sr As StreamReader = New StreamReader($"{My.Application.Info.DirectoryPath}/Database/Filters/{filterFile}")

            ' i and x_Count both count lines from 1 and index the per-line arrays.
            While sr.Peek >= 0

                i += 1
                x_Count += 1

                OpFilter(i) = sr.ReadLine

                ' Fixed-width layout: six two-character fields at positions 1, 4, 7, 10, 13 and
                ' 16. "01 12 23 34 45 06" gives T1 = "01" and T6 = "06".
                FrmPBFS.T6.Text = Mid(OpFilter(i), 16, 2)
                FrmPBFS.T5.Text = Mid(OpFilter(i), 13, 2)
                FrmPBFS.T4.Text = Mid(OpFilter(i), 10, 2)
                FrmPBFS.T3.Text = Mid(OpFilter(i), 7, 2)
                FrmPBFS.T2.Text = Mid(OpFilter(i), 4, 2)
                FrmPBFS.T1.Text = Mid(OpFilter(i), 1, 2)

                FrmPBFS.lblFilterName.Text = "(Search Results)"

                For x = 1 To 5

                    If Val(_powerballNumberTxtA(x)) = Val(FrmPBFS.T1.Text) Then
                        CounterTotalMatch += 1
                        WB1_DgV(x_Count) = _powerballNumberTxtA(x)
                    End If

                    If Val(_powerballNumberTxtA(x)) = Val(FrmPBFS.T2.Text) Then
                        CounterTotalMatch += 1
                        WB2_DgV(x_Count) = _powerballNumberTxtA(x)
                    End If

                    If Val(_powerballNumberTxtA(x)) = Val(FrmPBFS.T3.Text) Then
                        CounterTotalMatch += 1
                        WB3_DgV(x_Count) = _powerballNumberTxtA(x)
                    End If

                    If Val(_powerballNumberTxtA(x)) = Val(FrmPBFS.T4.Text) Then
                        CounterTotalMatch += 1
                        WB4_DgV(x_Count) = _powerballNumberTxtA(x)
                    End If

                    If Val(_powerballNumberTxtA(x)) = Val(FrmPBFS.T5.Text) Then
                        CounterTotalMatch += 1
                        WB5_DgV(x_Count) = _powerballNumberTxtA(x)
                    End If

                Next

                ' Unlike the white balls, the Powerball is compared as text, which is why the
                ' constructor pads it.
                If FrmPBFS.T6.Text = _powerballNumberTxtA(6) Then
                    Pb1Match = True
                    PB_DgV(x_Count) = _powerballNumberTxtA(6)
                End If

                If Pb1Match = True Then

                    ' With the Powerball matched, any white count from 0 to 5 is a win. 0, 1 and 2
                    ' whites pay 4 each, 3 pays 7, 4 pays 50,000, and 5 only shows the jackpot
                    ' label and message.
                    Select Case CounterTotalMatch

                        Case 1

                            CounterPb1Match += 1
                            CounterWins += 1
                            FrmPBFS.lblMatchR.Text = "Match! (PB 1)"
                            FrmPBFS._lblNumbers_4.Text = Format(CounterPb1Match, "##,##0")

                        Case 2

                            CounterPb2Match += 1
                            CounterWins += 1
                            FrmPBFS.lblMatchR.Text = "Match! (PB 2)"
                            FrmPBFS._lblNumbers_5.Text = Format(CounterPb2Match, "##,##0")

                        Case 3

                            CounterPb3Match += 1
                            CounterWins += 1
                            FrmPBFS.lblMatchR.Text = "Match! (PB 3)"
                            FrmPBFS._lblNumbers_6.Text = Format(CounterPb3Match, "##,##0")

                        Case 4

                            CounterPb4Match += 1
                            CounterWins += 1
                            FrmPBFS.lblMatchR.Text = "Match! (PB 4)"
                            FrmPBFS._lblNumbers_7.Text = Format(CounterPb4Match, "##,##0")

                        Case 5

                            CounterWins += 1
                            FrmPBFS.lblMatchR.Text = "Match! (PB 5)"
                            FrmPBFS._lblNumbers_8.Text = "Jackpot!"
                            MsgBox("(Jackpot!) - PowerBall Filter System" & vbNewLine & FrmPBFS.Label11.Text)

                        Case 0

                            CounterPbTotal += 1
                            CounterWins += 1
                            FrmPBFS.lblMatchR.Text = "Match! (PB)"
                            FrmPBFS._lblNumbers_3.Text = Format(CounterPbTotal, "##,##0")

                    End Select

                End If

                ' Recomputed from cumulative counters on every line, so these are running totals,
                ' not this line's winnings.
                WinPb1Box = Math.Abs(CounterPb1Match * 4)
                WinPb2Box = Math.Abs(CounterPb2Match * 4)
                WinPb3Box = Math.Abs(CounterPb3Match * 7)
                WinPb4Box = Math.Abs(CounterPb4Match * 50000)
                WinPbTotalBox = Math.Abs(CounterPbTotal * 4)

                BuxWinTotalBox = Math.Abs(WinPb1Box + WinPb2Box + WinPb3Box + WinPb4Box + WinPbTotalBox)

                ' Without the Powerball, only 3, 4 or 5 white matches count; 0 to 2 add nothing.
                If Pb1Match = False Then

                    If CounterTotalMatch = 3 Then

                        Counter3Match += 1
                        CounterWins += 1
                        FrmPBFS.lblMatchR.Text = "Match! (3)"
                        FrmPBFS._lblNumbers_0.Text = Format(Counter3Match, "##,##0")

                    End If

                    If CounterTotalMatch = 4 Then

                        Counter4Match += 1
                        CounterWins += 1
                        FrmPBFS.lblMatchR.Text = "Match! (4)"
                        FrmPBFS._lblNumbers_1.Text = Format(Counter4Match, "##,##0")

                    End If

                    If CounterTotalMatch = 5 Then

                        Counter5Match += 1
                        CounterWins += 1
                        FrmPBFS.lblMatchR.Text = "Match! (5)"
                        FrmPBFS._lblNumbers_2.Text = Format(Counter5Match, "##,##0")

                    End If

                End If

                ' Three whites pay 7, four pay 100 and five pay 1,000,000 base; the Pp variants
                ' are the five-match amounts per multiplier.
                Win3Box = Math.Abs(Counter3Match * 7)
                Win4Box = Math.Abs(Counter4Match * 100)
                Win5_2Box = Math.Abs(Counter5Match * 1000000)
                Win5Pp2Box = Math.Abs(Counter5Match * 1000000)
                Win5Pp3Box = Math.Abs(Counter5Match * 2000000)
                Win5Pp4Box = Math.Abs(Counter5Match * 2000000)
                Win5Pp5Box = Math.Abs(Counter5Match * 2000000)
                Win5Pp10Box = Math.Abs(Counter5Match * 2000000)

                LWnBox = Math.Abs(Val(Win3Box + Win4Box))

                LWpBox = Win5_2Box

                ' Picks the five-match amount for the current multiplier. A multiplier outside 2,
                ' 3, 4, 5 and 10 leaves Win5Box at its last value, zero at first.
                If _ppTimes = 2 Then Win5Box = Win5Pp2Box
                If _ppTimes = 3 Then Win5Box = Win5Pp3Box
                If _ppTimes = 4 Then Win5Box = Win5Pp4Box
                If _ppTimes = 5 Then Win5Box = Win5Pp5Box
                If _ppTimes = 10 Then Win5Box = Win5Pp5Box

                ' Multiplies the 3- and 4-match prizes and adds the unmultiplied five-match base;
                ' the next line multiplies the Powerball prizes and adds Win5Box.
                WinTotalPpBox = Math.Abs(LWnBox * _ppTimes + Val(LWpBox))
                BuxWinTotalPpBox = Math.Abs(BuxWinTotalBox * _ppTimes + Val(Win5Box))
                TotalCounter1 = Math.Abs(Val(LWnBox + BuxWinTotalBox + LWpBox))

                ' Both per-line arrays store the running totals up to line i (those lblw and lblwpp
                ' show), not the amount won on that line.
                Win_Total_DG(i) = TotalCounter1
                ' Subtracting LWpBox leaves only the multiplier five-match amount. With multiplier
                ' 3, one 3-match and one Powerball-only win: LWnBox 7, BuxWinTotalBox 4,
                ' WinTotalPpBox 21, BuxWinTotalPpBox 12, total 33, and TotalCounter1 11.
                WinTotalAllPpBox = Math.Abs(Val(BuxWinTotalPpBox + WinTotalPpBox - LWpBox))
                Win_Total_PowerP_DG(i) = WinTotalAllPpBox


                FrmPBFS.lblw.Text = Format(TotalCounter1, "Currency")
                FrmPBFS.lblwpp.Text = Format(WinTotalAllPpBox, "Currency")
                FrmPBFS.RsTotal.Text = Format(CounterWins, "##,##0")

                ' The counters are declared outside the loop, so without this reset one line's
                ' matches would carry into the next.
                CounterTotalMatch = 0
                Pb1Match = False

                With FrmPBFS.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = i
                End With

                ' Every 120th line also refreshes pgBar and the taskbar progress.
                If i Mod 120 = 0 Then

                    With FrmPBFS.pgBar
                        .Maximum = FileLength
                        .Minimum = 0
                        .Value = i
                        Taskbar.TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                    End With

                End If

                ' When called from another thread, pgBar and the taskbar update run on the form's
                ' thread through Invoke.
                If FrmPBFS.InvokeRequired Then

                    FrmPBFS.Invoke(Sub()

                                       With FrmPBFS.pgBar
                                           .Maximum = FileLength
                                           .Minimum = 0
                                           .Value = i
                                           Taskbar.TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                                       End With

                                   End Sub)

                Else

                    With FrmPBFS.pgBar
                        .Maximum = FileLength
                        .Minimum = 0
                        .Value = i
                        Taskbar.TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                    End With

                End If

                ' Pumping messages every 120 lines lets the form repaint during long files without
                ' paying for it on every line.
                If i Mod 120 = 0 Then My.Application.DoEvents()

            End While

        End Using

        ' Reached after the reader is closed; the labels report that the check ended.
        FrmPBFS.lblInformation.Text = "Finished..."
        FrmPBFS.lblFilterName.Text = "Finished..."
        FrmPBFS.Label5.Text = "Select Filters to Run... (Ready)"

    End Sub

End Class
