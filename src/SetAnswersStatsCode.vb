''' <summary>
''' Computes per-position answer counts and whole-number percentages over 1,724 stored records, and
''' reports progress on FrmPBFS and Splash_Intro.
''' </summary>
Public Class SetAnswersStatsCode

    ''' <summary>
    ''' Being ReadOnly and set at its declaration, i1 stays 0 for the life of each instance, and
    ''' nothing in this class assigns it. The counter that db increments during the tally is a
    ''' separate outer variable named i.
    ''' </summary>
    Private ReadOnly i1 As Integer = 0

    ''' <summary>
    ''' The start-up name for db.
    ''' </summary>
    Public Sub LoadStats()
        ' LoadStats adds no work of its own. Calling it and calling db directly have the same
        ' effect, including the Stats_Updated check and every label change.
        db()
    End Sub

    ''' <summary>
    ''' Tallies 29 answer positions, then runs the follow-up analyses and the save. It writes
    ''' directly to form controls, so it must run on the UI thread, which stays responsive only
    ''' through the DoEvents calls.
    ''' </summary>
    Public Sub db()

        ' Runs before the guard below, so it executes on every call, even when Stats_Updated is
        ' True.
        Dim TestModeAnswersAllCalc As New TestModeAnswersAllCode
        ' The instance is local and new on every call, so only state that dd leaves outside the
        ' object can last beyond this line.
        TestModeAnswersAllCalc.dd()

        ' Lets pending screen updates be processed before the long counting loops start.
        Application.DoEvents()

        ' Each array has twelve elements, indexes 0 through 11. tots1 to tots29 hold match counts
        ' per position, one slot per expected value. Slot 0 is used only by position 1, which maps
        ' values 0 and 1 to themselves; the other positions start at slot 1.
        Dim tots1(11) As Integer
        ' Because these arrays are local, every element starts at zero on each call, so counts
        ' never build up across calls to db. The arrays this method writes into, such as y1, y2,
        ' astbds1 and astbds2, are declared elsewhere and keep whatever they held between calls.
        Dim tots2(11) As Integer
        Dim tots3(11) As Integer
        Dim tots4(11) As Integer
        Dim tots5(11) As Integer
        Dim tots6(11) As Integer
        Dim tots7(11) As Integer
        Dim tots8(11) As Integer
        Dim tots9(11) As Integer
        Dim tots10(11) As Integer
        Dim tots11(11) As Integer
        Dim tots12(11) As Integer
        Dim tots13(11) As Integer
        Dim tots14(11) As Integer
        Dim tots15(11) As Integer
        Dim tots16(11) As Integer
        Dim tots17(11) As Integer
        Dim tots18(11) As Integer
        Dim tots19(11) As Integer
        Dim tots20(11) As Integer
        Dim tots21(11) As Integer
        Dim tots22(11) As Integer
        Dim tots23(11) As Integer
        Dim tots24(11) As Integer
        Dim tots25(11) As Integer
        Dim tots26(11) As Integer
        Dim tots27(11) As Integer
        Dim tots28(11) As Integer
        Dim tots29(11) As Integer
        ' tots64 to tots94 hold the whole-number percentages for positions 1 to 29 in order. The
        ' names skip 66 and 73, so position 3 writes to tots67 and position 9 to tots74.
        Dim tots64(11) As Integer
        Dim tots65(11) As Integer
        Dim tots67(11) As Integer
        Dim tots68(11) As Integer
        Dim tots69(11) As Integer
        Dim tots70(11) As Integer
        Dim tots71(11) As Integer
        Dim tots72(11) As Integer
        Dim tots74(11) As Integer
        Dim tots75(11) As Integer
        Dim tots76(11) As Integer
        Dim tots77(11) As Integer
        Dim tots78(11) As Integer
        Dim tots79(11) As Integer
        Dim tots80(11) As Integer
        Dim tots81(11) As Integer
        Dim tots82(11) As Integer
        Dim tots83(11) As Integer
        Dim tots84(11) As Integer
        Dim tots85(11) As Integer
        Dim tots86(11) As Integer
        Dim tots87(11) As Integer
        Dim tots88(11) As Integer
        Dim tots89(11) As Integer
        Dim tots90(11) As Integer
        Dim tots91(11) As Integer
        Dim tots92(11) As Integer
        Dim tots93(11) As Integer
        Dim tots94(11) As Integer

        ' The whole tally and the follow-up analyses run only while Stats_Updated is False. This
        ' method reads the flag but never changes it.
        If Stats_Updated = False Then

            ' Across all 29 positions the method makes 75 full scans, for example 2 here, 4 for
            ' position 2 and 11 for position 21. One call therefore performs 75 × 1,724 = 129,300
            ' Val reads.
            Dim x As Integer
            x = 0
            ' x takes 0 and then 1, and after the second pass it becomes 2 and the loop ends. x is
            ' declared here, while the later positions share the outer variables y and z.
            Do Until x > 1
                ' Progress text and DoEvents run once per expected value, before a full scan. The
                ' screens repaint between scans but not while one is running.
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (1 of 32)"
                ' FrmPBFS and Splash_Intro are reached through their default form instances. These
                ' writes go to whichever instance Visual Basic treats as the default for each
                ' form, whether or not it is on screen.
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (1 of 32)"
                ' DoEvents processes queued input as well as painting, so click handlers on these
                ' forms can run in the middle of this calculation.
                Application.DoEvents()

                ' Stats_Updated is never set by this method. A handler run during DoEvents that
                ' called db again would therefore pass the guard and run a complete nested tally
                ' before this one resumes.
                Dim xx As Integer

                ' This reset is required. A variable declared inside a Visual Basic loop body
                ' without an initializer keeps its value from the previous iteration, so without
                ' it the pass for x = 1 would start with xx at 1725 and scan nothing.
                xx = 1

                ' Reads indexes 1 through 1724 inclusive.
                Do Until xx > 1724
                    ' Val reads only the leading number of each entry, so text such as "1x" counts
                    ' as 1. Text with no leading number counts as 0, which this position tallies
                    ' under value 0. Val returns a Double, so an entry like 1.5 matches no
                    ' expected value.
                    If Val(saTMAA1(xx)) = x Then

                        ' For this position the value and the slot number are the same, 0 or 1.
                        If x = 0 Then
                            ' A slot's label text is set only when that value is found, so a slot
                            ' with no matches keeps its previous label. Every position follows
                            ' this rule.
                            y1(x) = "0"
                            ' x is fixed for the whole pass, so only one of these two branches can
                            ' run during a given scan. The other waits for the next value of x.
                            tots1(x) += 1
                        ElseIf x = 1 Then
                            y1(x) = "1"
                            tots1(x) += 1
                        End If

                        ' The stored count is written only when a record matches, so if no entry
                        ' equals x, astbds1(x) keeps whatever it held before this method ran.
                        astbds1(x) = tots1(x)
                    End If

                    ' xx stops at 1724, so each saTMAA array needs an upper bound of at least 1724
                    ' or the last read throws IndexOutOfRangeException. Index 0 of those arrays is
                    ' never read.
                    xx += 1
                Loop

                ' The slash divides as floating point, so the share is not truncated before
                ' scaling. Storing it in an Integer array rounds to the nearest whole number.
                ' Example: 100 matches give 100 / 1724 * 100 = 5.80, stored as 6, and 862 matches
                ' give exactly 50. Math.Abs leaves the value unchanged because counts are never
                ' negative.
                tots64(x) = Math.Abs(tots1(x) / 1724) * 100

                ' x moves to the next expected value only after the percentage for the current one
                ' is stored. tots64(0) is final after the first pass and tots64(1) after the
                ' second.
                x += 1
            Loop

            ' y is not declared in this method, so every position from here on shares one outer
            ' variable. Each stage must assign its own start value first, and when db returns, y
            ' holds 30, one past the last value of position 29.
            y = 31
            Do Until y > 34
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (2 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (2 of 32)"
                Application.DoEvents()

                ' This xx is a separate variable from the one in position 1's loop, because each
                ' Do block has its own scope. The reset to 1 below matters for the same reason as
                ' before.
                Dim xx As Integer

                xx = 1

                ' Every position rescans all records once per expected value. Position 21, with
                ' eleven values, makes 11 passes of 1,724 reads.
                Do Until xx > 1724

                    ' Here the slot number is the value minus 30: 31 goes to slot 1 and 34 to slot
                    ' 4. Each later position uses the same pattern with its own offset, always
                    ' starting at slot 1.
                    If Val(saTMAA2(xx)) = y Then

                        ' y is fixed for the whole scan, so only one branch can match in a pass.
                        ' For example, on the third pass (y = 33) each entry equal to 33 adds one
                        ' to tots2(3) and every other entry is skipped.
                        If y = 31 Then
                            y2(1) = "31"
                            tots2(1) += 1
                        ElseIf y = 32 Then
                            y2(2) = "32"
                            tots2(2) += 1
                        ElseIf y = 33 Then
                            y2(3) = "33"
                            tots2(3) += 1
                        ElseIf y = 34 Then
                            y2(4) = "34"
                            tots2(4) += 1
                        End If

                    End If

                    xx += 1
                Loop

                ' This loop sits inside the value loop, so every slot's percentage and count are
                ' rewritten after each pass. Only the values from the final pass (y = 34) hold
                ' complete totals; earlier passes briefly store partial ones for slots not yet
                ' scanned.
                z = 1
                Do Until z > 4

                    ' Same rounding as position 1; for example, 431 matches give exactly 25.
                    tots65(z) = Math.Abs(tots2(z) / 1724) * 100
                    ' Unlike position 1, the stored count is copied for every slot after each
                    ' pass, whether or not it matched. A value never found sets its astbds2 slot
                    ' to 0 instead of leaving an older count.
                    astbds2(z) = tots2(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 3 maps 19 to 22 onto slots 1 to 4, an offset of 18. For example, an entry
            ' reading 21 is counted in tots3(3).
            y = 19
            Do Until y > 22
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (3 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (3 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA3(xx)) = y Then

                        If y = 19 Then
                            y3(1) = "19"
                            tots3(1) += 1
                        ElseIf y = 20 Then
                            y3(2) = "20"
                            tots3(2) += 1
                        ElseIf y = 21 Then
                            y3(3) = "21"
                            tots3(3) += 1
                        ElseIf y = 22 Then
                            y3(4) = "22"
                            tots3(4) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 4

                    ' This assignment narrows a Double into an Integer element without CInt, which
                    ' Visual Basic accepts only with Option Strict Off. Turning it on would stop
                    ' every percentage line in this method from compiling.
                    tots67(z) = Math.Abs(tots3(z) / 1724) * 100
                    astbds3(z) = tots3(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 4 has two values, 11 and 12, in slots 1 and 2 with an offset of 10.
            y = 11
            Do Until y > 12
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (4 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (4 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA4(xx)) = y Then
                        ' i is declared outside this method and never reset here. Each match from
                        ' positions 4 through 29 adds one on top of whatever i held before, while
                        ' positions 1 to 3 leave it alone. After a call, i has grown by the sum of
                        ' those positions' matches.
                        i += 1

                        If y = 11 Then
                            y4(1) = "11"
                            tots4(1) += 1
                        ElseIf y = 12 Then
                            y4(2) = "12"
                            tots4(2) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 2

                    tots68(z) = Math.Abs(tots4(z) / 1724) * 100
                    astbds4(z) = tots4(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 5 counts 33, 34 and 35 in slots 1 to 3, offset 32. 33 and 34 are also
            ' values of position 2, but each position reads only its own array, so the counts stay
            ' separate.
            y = 33
            Do Until y > 35
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (5 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (5 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA5(xx)) = y Then
                        i += 1

                        If y = 33 Then
                            y5(1) = "33"
                            tots5(1) += 1
                        ElseIf y = 34 Then
                            y5(2) = "34"
                            tots5(2) += 1
                        ElseIf y = 35 Then
                            y5(3) = "35"
                            tots5(3) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 3

                    tots69(z) = Math.Abs(tots5(z) / 1724) * 100
                    astbds5(z) = tots5(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 6 uses the values 98 to 100, offset 97. 100 gives slot 3, and y stops at
            ' 101 after the third pass.
            y = 98
            Do Until y > 100
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (6 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (6 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA6(xx)) = y Then
                        i += 1

                        If y = 98 Then
                            y6(1) = "98"
                            tots6(1) += 1
                        ElseIf y = 99 Then
                            y6(2) = "99"
                            tots6(2) += 1
                        ElseIf y = 100 Then
                            y6(3) = "100"
                            tots6(3) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 3

                    tots70(z) = Math.Abs(tots6(z) / 1724) * 100
                    astbds6(z) = tots6(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 7 counts 40 and 41 in slots 1 and 2, offset 39, reading saTMAA7.
            y = 40
            Do Until y > 41
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (7 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (7 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA7(xx)) = y Then
                        i += 1

                        If y = 40 Then
                            y7(1) = "40"
                            tots7(1) += 1
                        ElseIf y = 41 Then
                            y7(2) = "41"
                            tots7(2) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 3

                    tots71(z) = Math.Abs(tots7(z) / 1724) * 100
                    astbds7(z) = tots7(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 8 reads 12 and 13 into slots 1 and 2, offset 11.
            y = 12
            Do Until y > 13
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (8 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (8 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA8(xx)) = y Then
                        i += 1

                        If y = 12 Then
                            y8(1) = "12"
                            tots8(1) += 1
                        ElseIf y = 13 Then
                            y8(2) = "13"
                            tots8(2) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 2

                    tots72(z) = Math.Abs(tots8(z) / 1724) * 100
                    astbds8(z) = tots8(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 9 counts 126 through 129, offset 125. A value of 128 lands in slot 3, and
            ' its share goes to tots74(3).
            y = 126
            Do Until y > 129
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (9 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (9 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA9(xx)) = y Then
                        i += 1

                        If y = 126 Then
                            y9(1) = "126"
                            tots9(1) += 1
                        ElseIf y = 127 Then
                            y9(2) = "127"
                            tots9(2) += 1
                        ElseIf y = 128 Then
                            y9(3) = "128"
                            tots9(3) += 1
                        ElseIf y = 129 Then
                            y9(4) = "129"
                            tots9(4) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 4

                    tots74(z) = Math.Abs(tots9(z) / 1724) * 100
                    astbds9(z) = tots9(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 10 counts 31 and 32 in slots 1 and 2, offset 30. It uses the same offset as
            ' position 2 but reads its own array, saTMAA10.
            y = 31
            Do Until y > 32
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (10 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (10 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA10(xx)) = y Then
                        i += 1

                        If y = 31 Then
                            y10(1) = "31"
                            tots10(1) += 1
                        ElseIf y = 32 Then
                            y10(2) = "32"
                            tots10(2) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 2

                    tots75(z) = Math.Abs(tots10(z) / 1724) * 100
                    astbds10(z) = tots10(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 11 looks only for 12, which goes to slot 1.
            y = 12
            ' Start and end are both 12, so this loop makes exactly one pass. The same holds for
            ' positions 14, 16, 18 and 25.
            Do Until y > 12
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (11 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (11 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA11(xx)) = y Then
                        i += 1

                        If y = 12 Then
                            y11(1) = "12"
                            tots11(1) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 1

                    tots76(z) = Math.Abs(tots11(z) / 1724) * 100
                    astbds11(z) = tots11(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 12 counts 6 and 7 in slots 1 and 2, offset 5.
            y = 6
            Do Until y > 7
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (12 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (12 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA12(xx)) = y Then
                        i += 1

                        If y = 6 Then
                            y12(1) = "6"
                            tots12(1) += 1
                        ElseIf y = 7 Then
                            y12(2) = "7"
                            tots12(2) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 2

                    tots77(z) = Math.Abs(tots12(z) / 1724) * 100
                    astbds12(z) = tots12(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 13 counts 16 and 17 in slots 1 and 2, offset 15.
            y = 16
            Do Until y > 17
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (13 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (13 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA13(xx)) = y Then
                        i += 1

                        If y = 16 Then
                            y13(1) = "16"
                            tots13(1) += 1
                        ElseIf y = 17 Then
                            y13(2) = "17"
                            tots13(2) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 2

                    tots78(z) = Math.Abs(tots13(z) / 1724) * 100
                    astbds13(z) = tots13(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 14 counts only the value 1, in slot 1. Val turns text with no leading
            ' number into 0, so such entries are not counted here.
            y = 1
            Do Until y > 1
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (14 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (14 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA14(xx)) = y Then
                        i += 1

                        If y = 1 Then
                            y14(1) = "1"
                            tots14(1) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 1

                    tots79(z) = Math.Abs(tots14(z) / 1724) * 100
                    astbds14(z) = tots14(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 15 counts 2 and 3 in slots 1 and 2, offset 1.
            y = 2
            Do Until y > 3
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (15 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (15 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA15(xx)) = y Then
                        i += 1

                        If y = 2 Then
                            y15(1) = "2"
                            tots15(1) += 1
                        ElseIf y = 3 Then
                            y15(2) = "3"
                            tots15(2) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 2

                    tots80(z) = Math.Abs(tots15(z) / 1724) * 100
                    astbds15(z) = tots15(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 16 counts only 2, in slot 1, so its single percentage goes to tots81(1).
            y = 2
            Do Until y > 2
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (16 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (16 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA16(xx)) = y Then
                        i += 1

                        If y = 2 Then
                            y16(1) = "2"
                            tots16(1) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 1

                    tots81(z) = Math.Abs(tots16(z) / 1724) * 100
                    astbds16(z) = tots16(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 17 counts 4 and 5 in slots 1 and 2, offset 3.
            y = 4
            Do Until y > 5
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (17 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (17 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA17(xx)) = y Then
                        i += 1

                        If y = 4 Then
                            y17(1) = "4"
                            tots17(1) += 1
                        ElseIf y = 5 Then
                            y17(2) = "5"
                            tots17(2) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 2

                    tots82(z) = Math.Abs(tots17(z) / 1724) * 100
                    astbds17(z) = tots17(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 18 counts only 1, in slot 1, like position 14 but over saTMAA18.
            y = 1
            Do Until y > 1
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (18 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (18 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA18(xx)) = y Then
                        i += 1

                        If y = 1 Then
                            y18(1) = "1"
                            tots18(1) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 1

                    tots83(z) = Math.Abs(tots18(z) / 1724) * 100
                    astbds18(z) = tots18(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 19 counts 27 to 29 in slots 1 to 3, offset 26.
            y = 27
            Do Until y > 29
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (19 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (19 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA19(xx)) = y Then
                        i += 1

                        If y = 27 Then
                            y19(1) = "27"
                            tots19(1) += 1
                        ElseIf y = 28 Then
                            y19(2) = "28"
                            tots19(2) += 1
                        ElseIf y = 29 Then
                            y19(3) = "29"
                            tots19(3) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 3

                    tots84(z) = Math.Abs(tots19(z) / 1724) * 100
                    astbds19(z) = tots19(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 20 counts 10 to 12 in slots 1 to 3, offset 9.
            y = 10
            Do Until y > 12
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (20 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (20 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA20(xx)) = y Then
                        i += 1

                        If y = 10 Then
                            y20(1) = "10"
                            tots20(1) += 1
                        ElseIf y = 11 Then
                            y20(2) = "11"
                            tots20(2) += 1
                        ElseIf y = 12 Then
                            y20(3) = "12"
                            tots20(3) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 3

                    tots85(z) = Math.Abs(tots20(z) / 1724) * 100
                    astbds20(z) = tots20(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' This position has eleven expected values, 314 through 324, mapped to slots 1 through
            ' 11. That is the largest slot count of any position and exactly fills the 0 to 11
            ' range of the tots arrays.
            y = 314
            ' With 11 values this stage takes 11 scans, about 15 percent of the 75 made per call,
            ' or 11 × 1,724 = 18,964 reads.
            Do Until y > 324
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (21 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (21 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA21(xx)) = y Then
                        i += 1

                        If y = 314 Then
                            y21(1) = "314"
                            tots21(1) += 1
                        ElseIf y = 315 Then
                            y21(2) = "315"
                            tots21(2) += 1
                        ElseIf y = 316 Then
                            y21(3) = "316"
                            tots21(3) += 1
                        ElseIf y = 317 Then
                            y21(4) = "317"
                            tots21(4) += 1
                            ' The z loop after this pass copies every slot again, so astbds21(4)
                            ' ends with the same count whether or not this line runs.
                            astbds21(4) = tots21(4)
                        ElseIf y = 318 Then
                            y21(5) = "318"
                            tots21(5) += 1
                        ElseIf y = 319 Then
                            y21(6) = "319"
                            tots21(6) += 1
                        ElseIf y = 320 Then
                            y21(7) = "320"
                            tots21(7) += 1
                        ElseIf y = 321 Then
                            y21(8) = "321"
                            tots21(8) += 1
                        ElseIf y = 322 Then
                            y21(9) = "322"
                            tots21(9) += 1
                        ElseIf y = 323 Then
                            y21(10) = "323"
                            tots21(10) += 1
                        ElseIf y = 324 Then
                            y21(11) = "324"
                            tots21(11) += 1

                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                ' Each pass rewrites all 11 slots, so position 21 performs 121 percentage and copy
                ' steps in total. Only the 11 from the last pass (y = 324) remain.
                Do Until z > 11

                    ' Example: 57 matches for 320 give 57 / 1724 * 100 = 3.31, stored in tots86(7)
                    ' as 3.
                    tots86(z) = Math.Abs(tots21(z) / 1724) * 100
                    astbds21(z) = tots21(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 22 counts 40 to 42 in slots 1 to 3, offset 39. It uses the same offset as
            ' position 7 but has one more value.
            y = 40
            Do Until y > 42
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (22 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (22 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA22(xx)) = y Then
                        i += 1

                        If y = 40 Then
                            y22(1) = "40"
                            tots22(1) += 1
                        ElseIf y = 41 Then
                            y22(2) = "41"
                            tots22(2) += 1
                        ElseIf y = 42 Then
                            y22(3) = "42"
                            tots22(3) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 3

                    tots87(z) = Math.Abs(tots22(z) / 1724) * 100
                    astbds22(z) = tots22(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 23 counts 22 to 24 in slots 1 to 3, offset 21.
            y = 22
            Do Until y > 24
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (23 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (23 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA23(xx)) = y Then
                        i += 1

                        If y = 22 Then
                            y23(1) = "22"
                            tots23(1) += 1
                        ElseIf y = 23 Then
                            y23(2) = "23"
                            tots23(2) += 1
                        ElseIf y = 24 Then
                            y23(3) = "24"
                            tots23(3) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 3

                    tots88(z) = Math.Abs(tots23(z) / 1724) * 100
                    astbds23(z) = tots23(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 24 counts 2 and 3, offset 1, the same values as position 15 over a
            ' different array.
            y = 2
            Do Until y > 3
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (24 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (24 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA24(xx)) = y Then
                        i += 1

                        If y = 2 Then
                            y24(1) = "2"
                            tots24(1) += 1
                        ElseIf y = 3 Then
                            y24(2) = "3"
                            tots24(2) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 2

                    tots89(z) = Math.Abs(tots24(z) / 1724) * 100
                    astbds24(z) = tots24(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 25 counts only 3, in slot 1.
            y = 3
            Do Until y > 3
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (25 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (25 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA25(xx)) = y Then
                        i += 1

                        If y = 3 Then
                            y25(1) = "3"
                            tots25(1) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 1

                    tots90(z) = Math.Abs(tots25(z) / 1724) * 100
                    astbds25(z) = tots25(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 26 counts 6 and 7 in slots 1 and 2, offset 5.
            y = 6
            Do Until y > 7
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (26 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (26 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA26(xx)) = y Then
                        i += 1

                        If y = 6 Then
                            y26(1) = "6"
                            tots26(1) += 1
                        ElseIf y = 7 Then
                            y26(2) = "7"
                            tots26(2) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 2

                    tots91(z) = Math.Abs(tots26(z) / 1724) * 100
                    astbds26(z) = tots26(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 27 counts 1 and 2, offset 0, so here the slot equals the value. Unlike
            ' position 1 it has no slot 0, so entries that Val reads as 0 are not counted. No
            ' position other than position 1 includes 0 among its values.
            y = 1
            Do Until y > 2
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (27 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (27 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA27(xx)) = y Then
                        i += 1

                        If y = 1 Then
                            y27(1) = "1"
                            tots27(1) += 1
                        ElseIf y = 2 Then
                            y27(2) = "2"
                            tots27(2) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 2

                    tots92(z) = Math.Abs(tots27(z) / 1724) * 100
                    astbds27(z) = tots27(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 28 counts 230 to 232 in slots 1 to 3, offset 229.
            y = 230
            Do Until y > 232
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (28 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (28 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA28(xx)) = y Then
                        i += 1

                        If y = 230 Then
                            y28(1) = "230"
                            tots28(1) += 1
                        ElseIf y = 231 Then
                            y28(2) = "231"
                            tots28(2) += 1
                        ElseIf y = 232 Then
                            y28(3) = "232"
                            tots28(3) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 3

                    tots93(z) = Math.Abs(tots28(z) / 1724) * 100
                    astbds28(z) = tots28(z)

                    z += 1
                Loop

                y += 1
            Loop

            ' Position 29 is the last tally. It counts 28 and 29 in slots 1 and 2, offset 27.
            y = 28
            Do Until y > 29
                FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (29 of 32)"
                Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (29 of 32)"
                Application.DoEvents()

                Dim xx As Integer

                xx = 1

                Do Until xx > 1724

                    If Val(saTMAA29(xx)) = y Then
                        i += 1

                        If y = 28 Then
                            y29(1) = "28"
                            tots29(1) += 1
                        ElseIf y = 29 Then
                            y29(2) = "29"
                            tots29(2) += 1
                        End If

                    End If

                    xx += 1
                Loop

                z = 1
                Do Until z > 2

                    ' Position 29's shares go to tots94, the last of the percentage arrays.
                    tots94(z) = Math.Abs(tots29(z) / 1724) * 100
                    astbds29(z) = tots29(z)

                    z += 1
                Loop

                ' z ends at 3 when position 29's slot loop finishes. Because z is declared outside
                ' this method, it keeps that value after db returns.
                y += 1
            Loop
            ' Unlike the other stages, no DoEvents follows these assignments, so this text may not
            ' be painted before the follow-up analyses begin.
            FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (30 of 32)"
            Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (30 of 32)"

            ' The follow-up analyses start only after all 29 positions are tallied. They run in
            ' this order: pair percentages, auto-change, then repeats.
            Dim SetAnswerPercentage As New SetAnswerPercentageCode
            ' It takes no arguments and its instance is new. If it uses these tallies, it can only
            ' read them from shared state such as the astbds and y arrays, which are complete by
            ' now.
            SetAnswerPercentage.SetAnswerPercentage()

            ' Setting Visible to False hides the form without closing or disposing it.
            frmSetAnswerPairsPercentage.Visible = False

            ' This instance is created and called after the pairs form is hidden, so that form is
            ' already invisible while AutoChangeAnswer runs.
            Dim AutoChangeAnswers As New AutoChangeAnswersCode
            AutoChangeAnswers.AutoChangeAnswer()

            ' As with the pairs form, this form is hidden only after its analysis returns. The
            ' repeat analysis that follows has no matching hide step here.
            frmAutoChangeAnswer.Visible = False

            Dim SetAnswersRepeat As New SetAnswersRepeatTwoCode
            ' SetAnswersRepeat runs last of the three steps, so it sees any changes the
            ' auto-change step made to shared state.
            SetAnswersRepeat.SetAnswersRepeat()

            ' Only the constructor of SetAnswersOptions runs here. db calls none of its methods
            ' afterwards.
            Dim SetAnswersOptions As New SetAnswersOptions

            ' Stage numbers 1 through 29 follow the 29 positions. Stage 30 is shown before the
            ' follow-up analyses and stage 31 after them, and DoEvents lets this text paint before
            ' the save starts.
            FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (31 of 32)"
            Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (31 of 32)"
            Application.DoEvents()

            ' TMAASM is cleared before the save button is clicked, so the save handler runs with
            ' the flag already False.
            TMAASM = False

            'store all answers to array for use in not used filters

            TestModeAnswersAll.btnSaveTMA_Click(TestModeAnswersAll.btnSaveTMA, EventArgs.Empty)

            ' The same stage-31 text is written again once the save returns. The next update goes
            ' straight to the ready text, so 32 of 32 is never displayed.
            FrmPBFS.Label5.Text = "Please Wait... Calculating Set Answers Stats (31 of 32)"
            Splash_Intro.lblInfo.Text = "Calculating... Set Answers Stats (31 of 32)"
            Application.DoEvents()

            ' The save handler is called directly (PerformClick does nothing on the hidden form),
            ' so the ready message appears only after the save has finished.
            FrmPBFS.Label5.Text = "Select Filters To Run... (Ready)"
            ' These ready texts are reached only when Stats_Updated was False. When it is True, db
            ' changes none of the progress labels, and whatever they showed before stays on
            ' screen.
            Splash_Intro.lblInfo.Text = "PBFS... (Ready)"


        End If

    End Sub

End Class
