' Builds the master filter list. After a confirmation, nested loops walk five ascending positions
' between fixed starting values and the maximums typed on FrmPBFS, pair each qualifying line with
' a random sixth number, and hold the lines in a large array. A second pass appends them to
' Smart_List.txt, releasing each slot as it goes, then offers a restart. The loop counters N1L to
' N5L, ResultsSave, x, Path, filterFile and FileDel are not local to the method, so ResultsSave
' still holds the number of lines written after it returns.
Imports System.IO

Public Class MasterDataBase

    Public Sub CreateMasterDatabase()

        ' The trailing slash matters because the writer later opens Path + filterFile with no
        ' separator added.
        Path = $"{My.Application.Info.DirectoryPath}/Database/Filters/"
        filterFile = "Smart_List.txt"

        ' Button2 makes No the default, so pressing Enter cancels; all work below runs only on
        ' Yes.
        If MessageBox.Show("This can take up-to several hours to complete", "The Question", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

            '(FrmPBFS.txtNumbers[Max. # * #... = # of lines to save)
            Dim MasterCount As Long = Math.Abs(Val(FrmPBFS.txtFirstNumberMaxMD.Text) * Val(FrmPBFS.txtSecondNumberMaxMD.Text) *
                                            Val(FrmPBFS.txtThirdNumberMaxMD.Text) * Val(FrmPBFS.txtForthNumberMaxMD.Text) *
                                            Val(FrmPBFS.txtFifthNumberMaxMD.Text))

            ' Counts inner-loop passes, qualifying or not, so the UI is pumped every thousand
            ' passes.
            Dim cnt As Integer

            ' Held as strings so single digits can be replaced by zero-padded text before the line
            ' is built.
            Dim N1 As String
            Dim N2 As String
            Dim N3 As String
            Dim N4 As String
            Dim N5 As String
            Dim N6 As String

            FrmPBFS.Label5.Text = "Building Database..."
            FrmPBFS.lblFilterName.Text = "(Create Master Database)"
            FrmPBFS.Label7.Text = "Building Combinations:"

            ' Same file the save pass writes; it must go first because that writer appends, so a
            ' rerun would otherwise add to the old lines.
            FileDel = String.Format("{0}/Database/Filters/Smart_List.txt", My.Application.Info.DirectoryPath)
            If System.IO.File.Exists(FileDel) = True Then
                System.IO.File.Delete(FileDel)

            End If

            ' 200,000,001 slots. ResultsSave (a filter run leaves its count there) restarts at 0 and
            ' is raised before each store, so it fills index 1 upward, matching the save loop. More
            ' lines than that raise IndexOutOfRangeException.
            Dim ArrayResults(200000000) As String
            ResultsSave = 0

            ' Val yields 0 for blank or non-numeric text, so the loop is skipped, nothing is
            ' stored, and the save pass only leaves an empty file behind.
            Dim num1max As Integer = Val(FrmPBFS.txtFirstNumberMaxMD.Text)
            ' Each position starts at its own fixed lower bound (1, 3, 11, 20, 36), so with large
            ' enough maximums the first line produced is 01 03 11 20 36 plus the random sixth
            ' number.
            N1L = 1

            While N1L <= num1max

                ' Maximums are reread from the text boxes each time an inner loop restarts, and
                ' each counter is reset just before its loop.
                Dim num2max As Integer = Val(FrmPBFS.txtSecondNumberMaxMD.Text)
                N2L = 3

                While N2L <= num2max

                    Dim num3max As Integer = Val(FrmPBFS.txtThirdNumberMaxMD.Text)
                    N3L = 11

                    While N3L <= num3max

                        Dim num4max As Integer = Val(FrmPBFS.txtForthNumberMaxMD.Text)
                        N4L = 20

                        While N4L <= num4max

                            Dim num5max As Integer = Val(FrmPBFS.txtFifthNumberMaxMD.Text)

                            N5L = 36

                            While N5L <= num5max

                                ' Only strictly ascending lines qualify; because the ranges
                                ' overlap, e.g. N1L = 5 with N2L = 4, many passes are skipped but
                                ' still counted in cnt.
                                If Val(N1L) < Val(N2L) AndAlso Val(N2L) < Val(N3L) AndAlso Val(N3L) < Val(N4L) AndAlso Val(N4L) < Val(N5L) Then

                                    ' The sixth number comes from Rand with 1 and the
                                    ' txtPoweBallMaxMD value as bounds, and is not tied to the
                                    ' five loop values.
                                    N6 = Rand(1, Val(FrmPBFS.txtPoweBallMaxMD.Text))

                                    N1 = N1L
                                    N2 = N2L
                                    N3 = N3L
                                    N4 = N4L
                                    N5 = N5L

                                    ResultsSave += 1

                                    ' Each value 1 to 9 becomes two digits, e.g. 7 becomes "07";
                                    ' larger values keep their text, so fields up to 99 are all
                                    ' two characters wide.
                                    If Val(N1) = 1 Then N1 = "01"

                                    If Val(N1) = 2 Then N1 = "02"

                                    If Val(N1) = 3 Then N1 = "03"

                                    If Val(N1) = 4 Then N1 = "04"

                                    If Val(N1) = 5 Then N1 = "05"

                                    If Val(N1) = 6 Then N1 = "06"

                                    If Val(N1) = 7 Then N1 = "07"

                                    If Val(N1) = 8 Then N1 = "08"

                                    If Val(N1) = 9 Then N1 = "09"

                                    If Val(N2) = 1 Then N2 = "01"

                                    If Val(N2) = 2 Then N2 = "02"

                                    If Val(N2) = 3 Then N2 = "03"

                                    If Val(N2) = 4 Then N2 = "04"

                                    If Val(N2) = 5 Then N2 = "05"

                                    If Val(N2) = 6 Then N2 = "06"

                                    If Val(N2) = 7 Then N2 = "07"

                                    If Val(N2) = 8 Then N2 = "08"

                                    If Val(N2) = 9 Then N2 = "09"

                                    If Val(N3) = 1 Then N3 = "01"

                                    If Val(N3) = 2 Then N3 = "02"

                                    If Val(N3) = 3 Then N3 = "03"

                                    If Val(N3) = 4 Then N3 = "04"

                                    If Val(N3) = 5 Then N3 = "05"

                                    If Val(N3) = 6 Then N3 = "06"

                                    If Val(N3) = 7 Then N3 = "07"

                                    If Val(N3) = 8 Then N3 = "08"

                                    If Val(N3) = 9 Then N3 = "09"

                                    If Val(N4) = 1 Then N4 = "01"

                                    If Val(N4) = 2 Then N4 = "02"

                                    If Val(N4) = 3 Then N4 = "03"

                                    If Val(N4) = 4 Then N4 = "04"

                                    If Val(N4) = 5 Then N4 = "05"

                                    If Val(N4) = 6 Then N4 = "06"

                                    If Val(N4) = 7 Then N4 = "07"

                                    If Val(N4) = 8 Then N4 = "08"

                                    If Val(N4) = 9 Then N4 = "09"

                                    If Val(N5) = 1 Then N5 = "01"

                                    If Val(N5) = 2 Then N5 = "02"

                                    If Val(N5) = 3 Then N5 = "03"

                                    If Val(N5) = 4 Then N5 = "04"

                                    If Val(N5) = 5 Then N5 = "05"

                                    If Val(N5) = 6 Then N5 = "06"

                                    If Val(N5) = 7 Then N5 = "07"

                                    If Val(N5) = 8 Then N5 = "08"

                                    If Val(N5) = 9 Then N5 = "09"

                                    If Val(N6) = 1 Then N6 = "01"

                                    If Val(N6) = 2 Then N6 = "02"

                                    If Val(N6) = 3 Then N6 = "03"

                                    If Val(N6) = 4 Then N6 = "04"

                                    If Val(N6) = 5 Then N6 = "05"

                                    If Val(N6) = 6 Then N6 = "06"

                                    If Val(N6) = 7 Then N6 = "07"

                                    If Val(N6) = 8 Then N6 = "08"

                                    If Val(N6) = 9 Then N6 = "09"

                                    ' Lines are space-separated, e.g. "01 03 11 20 36 07".
                                    ArrayResults(ResultsSave) = $"{N1} {N2} {N3} {N4} {N5} {N6}"

                                    With FrmPBFS

                                        ' (B1...B7) = # generated.
                                        .lblB1.Text = N1
                                        .lblB2.Text = N2
                                        .lblB3.Text = N3
                                        .lblB4.Text = N4
                                        .lblB5.Text = N5
                                        .lblB6.Text = N6

                                    End With

                                    With FrmPBFS.PBarMain
                                        ' Progress bar (MAX..VALUE).
                                        .Maximum = CInt(MasterCount)
                                        ' With positive maximums ResultsSave cannot pass
                                        ' MasterCount, since each position takes at most its own
                                        ' maximum number of values, so Value stays in range.
                                        .Minimum = 0
                                        .Value = ResultsSave

                                    End With

                                End If

                                cnt += 1

                                ' Pumping messages every thousand passes keeps the form responsive
                                ' during the build without paying for DoEvents on every pass.
                                If cnt >= 1000 Then

                                    Application.DoEvents()
                                    cnt = 0

                                End If

                                N5L += 1

                            End While

                            N4L += 1

                        End While

                        N3L += 1

                    End While

                    N2L += 1

                End While

                N1L += 1

            End While

            FrmPBFS.lblMatch.Text = "(Please Wait...)"

            FrmPBFS.Label5.Text = "Saving Database..."

            ' True means append; the earlier delete makes this start from an empty file.
            Dim Writer As New StreamWriter(Path + filterFile, True)

            ' Starts at 1 because the build loop stored the first line at index 1.
            x = 1

            While x <= ResultsSave

                Writer.WriteLine(ArrayResults(x))

                With FrmPBFS.PBarMain
                    ' Progress bar (MAX..VALUE).
                    .Maximum = CInt(ResultsSave)
                    .Minimum = 0
                    .Value = CInt(x)
                End With

                ' Clearing each slot once written lets memory be reclaimed while the save runs.
                ArrayResults(x) = Nothing
                ' Unlike the build loop, messages are pumped on every line here.
                Application.DoEvents()
                x += 1

            End While

            Writer.Close()

            FrmPBFS.Label5.Text = "Master Database Created Successfully..."

            ' The default button is No; only Yes restarts the application.
            If MsgBox("Restart To Load Updates?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Restart") = vbYes Then

                Application.Restart()

            End If

        End If

    End Sub

End Class
