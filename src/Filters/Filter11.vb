#Disable Warning IDE1006 ' Naming Styles
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Taskbar
Namespace Filters
''' <summary>
''' Filter 11 runs entirely in its constructor. It builds per-line counts from the draw history and
''' scores each candidate combination against them. It keeps the combinations whose score is in the
''' set range, saves them as the next pass's input and starts the following pass.
''' </summary>
Public Class Filter11

    ''' <summary>
    ''' The constructor does all the work in a fixed order. It settles which file to read and how
    ''' many lines it holds, and clears the output files. It then scores every history line into
    ''' per-line arrays, and scores and tests every candidate against those arrays. Last, it writes
    ''' the matches and decides whether to call the form's start handler. Most of the state it uses
    ''' (filterFile, FilterNumber, FileLength, i, x, y, Save1, Skip_Total, ResultsSave and the form)
    ''' is shared, so values left by an earlier pass carry into this one unless they are reset here.
    ''' </summary>
    Public Sub New()

        ' SaveFilterFile keeps the chosen name, so an auto-run restart can return to it after
        ' filterFile has been switched to a pass file.
        filterFile = GetFilterFile.GetFilterFileName(filterFile)
        SaveFilterFile = filterFile


        ' The candidate count is taken only when the file exists; a missing file means there is
        ' nothing to filter.
        If File.Exists(String.Format("{0}\Database\Filters\{1}", My.Application.Info.DirectoryPath, filterFile)) Then
            ' DbCount reports its count through the shared CountTotal rather than a return value,
            ' so the call must come before CountTotal is read on the next line.
            Call DbCount(filterFile)
            FileLength = CountTotal
        Else
            FileLength = 0
        End If

        ' x, y, z and i are not local to this method, so they are reset here. i is the 1-based
        ' line index in both read loops.
        x = 0
        y = 0
        z = 0
        i = 0


        ' Resume: the selected file is moved to lotto_filter30.txt, and the chain restarts at pass
        ' 1 writing lotto_filter1.txt. Any old lotto_filter30.txt is deleted first because Rename
        ' raises an error when the destination exists. The resume flag and selection are cleared
        ' so the next pass does not resume again.
        If FileLength <> 0 AndAlso FilterResumeClicked Then
            'Resume
            Dim fileToDelete As String = $"{My.Application.Info.DirectoryPath}\Database\Filters\lotto_filter30.txt"
            ' Both paths are built from the same folder, so comparing the full strings without
            ' regard to case tells whether the selected file already is lotto_filter30.txt.
            Dim filterSmallFile As String = $"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}"
            ' Resume always restarts at pass 1, whatever FilterNumber held before, so the resumed
            ' list, once scored, is written as the output of pass 1.
            FilterNumber = 1
            FilterFileSave = "lotto_filter1.txt"

            If File.Exists(filterSmallFile) Then

                If File.Exists(fileToDelete) AndAlso Not String.Equals(filterSmallFile, fileToDelete, StringComparison.OrdinalIgnoreCase) Then

                    File.Delete(fileToDelete)

                End If
                ' When the selected file already is lotto_filter30.txt, both the delete above and
                ' this rename are skipped, so the file is used in place instead of being removed.
                If Not String.Equals(filterSmallFile, fileToDelete, StringComparison.OrdinalIgnoreCase) Then Rename(filterSmallFile, fileToDelete)
                ' From here filterFile names a pass file and not one of the source lists. The
                ' chain block further down therefore leaves filterFile and FileLength as set here,
                ' while FilterFileSave still points at lotto_filter1.txt.
                filterFile = "lotto_filter30.txt"
                Call DbCount(filterFile)
                ' The count is taken again on the renamed file. It is the value that sizes the
                ' candidate arrays later, unless a test run or a SaveACF run counts again before
                ' the candidate read.
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
                FilterResumeClicked = False
                FrmPBFS.CmbResume.Text = String.Empty

            Else

                ' The file existed when the count at the top was taken, since FileLength is not 0
                ' on this path, so this branch covers it having gone since then.
                FileLength = 0

            End If
        Else
            ' Without a resume, FileLength is set again only for the source list names below; any
            ' other file name leaves it at 0.
            FileLength = 0
        End If

        ' A pass number below 1 is raised to 1, so the chain below reads the source list itself
        ' instead of lotto_filter0.txt.
        If FilterNumber < 1 Then

            FilterNumber = 1

        End If

        FrmPBFS.Label5.Text = "Loading Database..."
        FrmPBFS.percent11.Text = "Loading Database..."
        ' Lets the form repaint the labels before the long blocking work below.
        My.Application.DoEvents()

        ' The chain block runs only for a normal run. SaveACF runs count again just before the
        ' candidate read, and test runs switch filterFile to the fixed test list there.
        If SaveACF = False Then
            If Test_Mode = False Then
                ' Chained input: pass N reads lotto_filter(N-1).txt and writes
                ' lotto_filter(N).txt, while pass 1 reads the source list and writes
                ' lotto_filter1.txt. Example: FilterNumber 3 reads lotto_filter2.txt and writes
                ' lotto_filter3.txt.
                If filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) OrElse
        filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) OrElse
        filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) OrElse
        filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) OrElse
        filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) OrElse
                   filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) Then

                    If FilterNumber <> 1 Then
                        filterFile = $"lotto_filter{CInt((FilterNumber - 1))}.txt"
                        FilterFileSave = $"lotto_filter{CInt(FilterNumber)}.txt"
                        ' The count is taken on the file that will actually be read, so FileLength
                        ' matches the previous pass file and not the source list.
                        DbCount(filterFile)
                    Else
                        FilterFileSave = "lotto_filter1.txt"
                        DbCount(filterFile)
                    End If

                    ' Both branches leave the new count in CountTotal, so one read here serves
                    ' either case.
                    FileLength = CountTotal
                    FrmPBFS.lblDT.Text = FileLength
                    'saves file length for info message
                End If

            End If
        End If

        If SaveACF = False Then
            If Test_Mode = False Then
                ' With auto-run on, this early return is skipped even when nothing is left to
                ' read, and the method continues through the rest of its steps.
                If My.Settings.AutoRun = False Then
                    ' A manual run with nothing to read resets the display and the default list,
                    ' then returns before any output file is deleted.
                    If FileLength <= 0 Then
                        ' In this method Next_File is cleared only here. A matching candidate
                        ' later sets it to True.
                        Next_File = False
                        FrmPBFS.lblFilterName.Text = "Finished..."
                        FrmPBFS.Label5.Text = "Finished..."
                        FrmPBFS.lblMatch.Text = "..."
                        FrmPBFS.WaitC11.Visible = False
                        FrmPBFS.picCheck11.Visible = True
                        FrmPBFS.EnableControlsFR()

                        filterFile = "Smart_List.txt"

                        Dim FilterTotals As Integer = FrmPBFS.tabPBFS.TabPages.Count

                        FrmPBFS.tabPBFS.SelectedIndex = 0

                        ' Returning here leaves FilterNumber and FilterFileSave as already set,
                        ' and no output file or test log is touched, because the deletions come
                        ' after this point.
                        Return
                    End If
                End If
            End If
        End If

        ' The output file and the test logs are all opened for appending later, so they are
        ' deleted here to start empty. With chkBoxSL checked, the previous output is kept and new
        ' matches are added to it.
        If FileLength <> 0 OrElse SaveACF OrElse Test_Mode Then
            'delete previous results file

            FrmPBFS.picCheck11.Visible = False
            ' The check picture and the wait animation swap here and swap back in the closing
            ' block.
            FrmPBFS.WaitC11.Visible = True
            ' FileDel names the output file chosen above for this pass, not the file it reads.
            FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"

            ' Test runs leave the pass output alone, since the save at the end also runs only
            ' outside test mode.
            If FrmPBFS.chkBoxSL.CheckState <> Windows.Forms.CheckState.Checked AndAlso Not Test_Mode Then
                If File.Exists(FileDel) Then
                    File.Delete(FileDel)
                End If
            End If

            If Test_Mode Then
                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter11.txt"
                If File.Exists(FileDel) Then
                    File.Delete(FileDel)
                End If

                FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter11.txt"
                If File.Exists(FileDel) Then
                    File.Delete(FileDel)
                End If

            End If

        End If


        ' These counts describe one candidate at a time. They start at 0 here and are set back to
        ' 0 after each candidate is judged, so none of them carries from one line to the next.
        Dim BC As Integer = 0
        Dim NF As Integer = 0
        Dim NoMatch2 As Integer = 0
        Dim NoMatch3 As Integer = 0
        Dim NoMatch4 As Integer = 0
        Dim yes3(5) As Integer
        Dim yes4(5) As Integer
        Dim yes5(5) As Integer
        Dim yes6(5) As Integer
        Dim yes7(5) As Integer
        Dim yes8(5) As Integer
        Dim yes9(5) As Integer
        Dim yes10(5) As Integer
        Dim yes11(5) As Integer
        Dim yes12(5) As Integer
        Dim yes13(5) As Integer
        Dim yes14(5) As Integer
        Dim yes15(5) As Integer
        Dim yes16(5) As Integer
        Dim yes17(5) As Integer

        ' Count1 to Count5 feed tests 8 to 12 below and are reset with the other counts after each
        ' candidate.
        Dim Count1 As Integer = 0
        Dim Count2 As Integer = 0
        Dim Count3 As Integer = 0
        Dim Count4 As Integer = 0
        Dim Count5 As Integer = 0
        Dim ff1() As String
        FrmPBFS.lblFilterName.Text = "(First Filter)"
        FrmPBFS.Label5.Text = "Calculating Previous Values..."
        FrmPBFS.Label7.Text = "Calculating Combinations:"

        ' These are thirty sums and differences of earlier values, taken in strides of six (1, 7,
        ' 13 and so on). Math.Abs covers only the first term, so a difference can be negative.
        ' Example: BothLastA(1) = 5 and BothLastA(7) = 12 give 17 for the sum and -7 for the
        ' difference.
        ReDim ff1(31)
        ff1(0) = Math.Abs(Val(BothLastA(1))) + Val(BothLastA(7))
        ff1(1) = Math.Abs(Val(BothLastA(1))) + Val(BothLastA(13))
        ff1(2) = Math.Abs(Val(BothLastA(7))) + Val(BothLastA(13))

        ff1(3) = Math.Abs(Val(BothLastA(2))) + Val(BothLastA(8))
        ff1(4) = Math.Abs(Val(BothLastA(2))) + Val(BothLastA(14))
        ff1(5) = Math.Abs(Val(BothLastA(8))) + Val(BothLastA(14))

        ff1(6) = Math.Abs(Val(BothLastA(9))) + Val(BothLastA(15))

        ff1(7) = Math.Abs(Val(BothLastA(3))) + Val(BothLastA(9))
        ff1(8) = Math.Abs(Val(BothLastA(9))) + Val(BothLastA(15))

        ff1(9) = Math.Abs(Val(BothLastA(4))) + Val(BothLastA(10))
        ff1(10) = Math.Abs(Val(BothLastA(4))) + Val(BothLastA(16))
        ff1(11) = Math.Abs(Val(BothLastA(10))) + Val(BothLastA(16))

        ff1(12) = Math.Abs(Val(BothLastA(5))) + Val(BothLastA(11))
        ff1(13) = Math.Abs(Val(BothLastA(5))) + Val(BothLastA(17))
        ff1(14) = Math.Abs(Val(BothLastA(11))) + Val(BothLastA(17))

        ff1(15) = Math.Abs(Val(BothLastA(1))) - Val(BothLastA(7))
        ff1(16) = Math.Abs(Val(BothLastA(1))) - Val(BothLastA(13))
        ff1(17) = Math.Abs(Val(BothLastA(7))) - Val(BothLastA(13))

        ff1(18) = Math.Abs(Val(BothLastA(2))) - Val(BothLastA(8))
        ff1(19) = Math.Abs(Val(BothLastA(2))) - Val(BothLastA(14))
        ff1(20) = Math.Abs(Val(BothLastA(8))) - Val(BothLastA(14))

        ff1(21) = Math.Abs(Val(BothLastA(9))) - Val(BothLastA(15))

        ff1(22) = Math.Abs(Val(BothLastA(3))) - Val(BothLastA(9))
        ff1(23) = Math.Abs(Val(BothLastA(9))) - Val(BothLastA(15))

        ff1(24) = Math.Abs(Val(BothLastA(4))) - Val(BothLastA(10))
        ff1(25) = Math.Abs(Val(BothLastA(4))) - Val(BothLastA(16))
        ff1(26) = Math.Abs(Val(BothLastA(10))) - Val(BothLastA(16))

        ff1(27) = Math.Abs(Val(BothLastA(5))) - Val(BothLastA(11))
        ff1(28) = Math.Abs(Val(BothLastA(5))) - Val(BothLastA(17))
        ff1(29) = Math.Abs(Val(BothLastA(11))) - Val(BothLastA(17))

        ' Values outside 1 to 26 become "0", so the -7 above is zeroed and 17 stays. Slots 30 and
        ' 31 are left unset.
        For x = 0 To 29

            ' ff1 is a String array, so each sum above was stored as text. Val turns it back into
            ' a number for the range test.
            If Val(ff1(x)) <= 0 OrElse Val(ff1(x)) > 26 Then

                ff1(x) = "0"

            End If

        Next x

        ' Test mode counts the draw history instead of the candidate list. The count is replaced
        ' again once the candidate file is chosen.
        If Test_Mode = True Then
            filterFile = "PB_Drawings_Compare.txt"
            ' DbCountl15 leaves its count in CountTotal15, not CountTotal, so FileLength is read
            ' from that field.
            DbCountl15(filterFile)
            FileLength = CountTotal15
        End If

        ' History lines are stored from index 1, so the history file may hold at most 10001 lines
        ' before these arrays overflow.
        Dim c(10001) As Integer
        Dim result(10001) As Integer
        Dim ZCount(10001) As Integer
        Dim EqualHigh(10001) As Integer
        Dim EqualLow(10001) As Integer

        ' FirstFilterValue and SecondFilterValue are String arrays. The numbers stored in them
        ' become text and are read back through Val wherever they are tested.
        Dim FirstFilterValue(10001) As String
        Dim SecondFilterValue(10001) As String

        Dim NoMatch5 As Integer = 0
        Dim NoMatch1 As Integer = 0

        ' CombinedValue holds one joined text per history line, built at the end of the history
        ' loop and compared with each candidate's LastValue.
        Dim CombinedValue(10001) As String

        Dim BreakLoop As Integer = 0
        ' LastValue is overwritten for each candidate with that candidate's joined counts.
        Dim LastValue As Integer = 0

        ' The history loop relies on this reset to store its first line at index 1. A second reset
        ' comes before the candidate file is read.
        i = 0

        Dim myArrayPO(10001) As String

        FrmPBFS.lblFilterName.Text = "(First Filter)"
        FrmPBFS.Label5.Text = "Calculating (Please Wait)..."
        FrmPBFS.percent11.Text = "Calculating..."

        My.Application.DoEvents()

        ' Every history line is scored before the first candidate is read, because each candidate
        ' test below compares against the finished arrays. This file sits in the Database folder
        ' itself, not in Database\Filters.
        Using reader As New StreamReader($"{My.Application.Info.DirectoryPath}/Database/PB_Drawings_Compare.txt")

            ' Peek returns -1 once the stream is exhausted, so the loop ends after the last line,
            ' including a last line that has no line break.
            Do While reader.Peek() >= 0

                ' In test mode the Last15 passes run twice per line: once before the line is read,
                ' and again after i_PreviousT and i_PreviousBT point at it.
                If Test_Mode Then
                    ' Both counters rise once per history line and are not reset in this method.
                    TestModeiCount += 1 ' Increment index
                    TestModeiCount_T += 1
                    Dim last15Run As New Last15()
                    last15Run.Last15WithSingles()
                    Dim last15Second As New Last15SecondPass()
                    last15Second.Last15WithSingles_Second_Pass()
                End If

                ' i rises before the read, so the first line goes to index 1 and index 0 of every
                ' history array stays unused.
                i = i + 1

                myArrayPO(i) = reader.ReadLine()

                ' LastBoth is declared inside the loop, so each history line starts with a fresh
                ' array and no field from the previous line remains.
                Dim LastBoth(7) As String
                ' History lines are fixed width, with two-digit fields at columns 1, 4, 7, 10 and
                ' 13 and one separator between them, e.g. "05 12 23 34 45". A shorter line gives
                ' empty fields, which Val reads as 0.
                LastBoth(5) = Mid(myArrayPO(i), 13, 2)
                LastBoth(4) = Mid(myArrayPO(i), 10, 2)
                LastBoth(3) = Mid(myArrayPO(i), 7, 2)
                LastBoth(2) = Mid(myArrayPO(i), 4, 2)
                LastBoth(1) = Mid(myArrayPO(i), 1, 2)

                If Test_Mode Then
                    i_PreviousT = i
                    i_PreviousBT = i
                    Dim last15Run As New Last15()
                    last15Run.Last15WithSingles()
                    Dim last15Second As New Last15SecondPass()
                    last15Second.Last15WithSingles_Second_Pass()
                End If

                ' Both branches below give the distance between the line's first number and 10, so
                ' the comparison does not change the result. Example: a first number of 3 gives 7,
                ' and 14 gives 4.
                SecondFilterValue(i) = "10"

                ' Values above 10 are capped at 10.
                If Val(BothLastA(1)) > 10 Then
                    FirstFilterValue(i) = "10"
                Else
                    ' At 10 or below the earlier first value is stored unchanged. Example: 7 is
                    ' stored as 7, while 23 is stored as 10.
                    FirstFilterValue(i) = Val(BothLastA(1))
                End If

                If FirstFilterValue(i) > SecondFilterValue(i) Then
                    SecondFilterValue(i) = Math.Abs(Val(LastBoth(1)) - Val(SecondFilterValue(i)))
                Else
                    SecondFilterValue(i) = Math.Abs(Val(SecondFilterValue(i)) - Val(LastBoth(1)))
                End If


                'Low Check
                Dim BothLastLow(6) As String
                ' BothLastLow holds the five earlier values as text again after Val has read them.
                ' Example: "07" is stored as "7". The counting loops below read these through Val.
                BothLastLow(1) = Val(BothLastA(1))
                BothLastLow(2) = Val(BothLastA(2))
                BothLastLow(3) = Val(BothLastA(3))
                BothLastLow(4) = Val(BothLastA(4))
                BothLastLow(5) = Val(BothLastA(5))

                ' For each of the five earlier values, every line number within four of it adds
                ' one, and an exact match adds one as well. Math.Abs folds small values: for a
                ' value of 1, |1 - 2| is 1, so a line number of 1 is counted twice, once as equal
                ' and once through the minus-two check. Example: a value of 10 with a line number
                ' of 12 adds exactly one.
                For x = 1 To 5

                    ' EqualLow is not cleared before this loop. It starts at 0 for each line only
                    ' because every history line is written to a fresh index of a new array.
                    If Math.Abs(Val(BothLastLow(x)) + 1) = Val(LastBoth(1)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 1) = Val(LastBoth(2)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 1) = Val(LastBoth(3)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 1) = Val(LastBoth(4)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 1) = Val(LastBoth(5)) Then
                        EqualLow(i) += 1
                    End If

                    ' An earlier value of 0, which an empty field gives through Val, makes |0 - 1|
                    ' equal 1, so a line number of 1 still counts here.
                    If Math.Abs(Val(BothLastLow(x)) - 1) = Val(LastBoth(1)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 1) = Val(LastBoth(2)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 1) = Val(LastBoth(3)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 1) = Val(LastBoth(4)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 1) = Val(LastBoth(5)) Then
                        EqualLow(i) += 1
                    End If

                    If Math.Abs(Val(BothLastLow(x)) + 2) = Val(LastBoth(1)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 2) = Val(LastBoth(2)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 2) = Val(LastBoth(3)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 2) = Val(LastBoth(4)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 2) = Val(LastBoth(5)) Then
                        EqualLow(i) += 1
                    End If

                    If Math.Abs(Val(BothLastLow(x)) - 2) = Val(LastBoth(1)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 2) = Val(LastBoth(2)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 2) = Val(LastBoth(3)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 2) = Val(LastBoth(4)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 2) = Val(LastBoth(5)) Then
                        EqualLow(i) += 1
                    End If

                    If Math.Abs(Val(BothLastLow(x)) + 3) = Val(LastBoth(1)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 3) = Val(LastBoth(2)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 3) = Val(LastBoth(3)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 3) = Val(LastBoth(4)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 3) = Val(LastBoth(5)) Then
                        EqualLow(i) += 1
                    End If

                    If Math.Abs(Val(BothLastLow(x)) - 3) = Val(LastBoth(1)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 3) = Val(LastBoth(2)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 3) = Val(LastBoth(3)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 3) = Val(LastBoth(4)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 3) = Val(LastBoth(5)) Then
                        EqualLow(i) += 1
                    End If

                    If Math.Abs(Val(BothLastLow(x)) + 4) = Val(LastBoth(1)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 4) = Val(LastBoth(2)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 4) = Val(LastBoth(3)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 4) = Val(LastBoth(4)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) + 4) = Val(LastBoth(5)) Then
                        EqualLow(i) += 1
                    End If

                    If Math.Abs(Val(BothLastLow(x)) - 4) = Val(LastBoth(1)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 4) = Val(LastBoth(2)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 4) = Val(LastBoth(3)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 4) = Val(LastBoth(4)) Then
                        EqualLow(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(x)) - 4) = Val(LastBoth(5)) Then
                        EqualLow(i) += 1
                    End If

                    If Val(BothLastLow(x)) = Val(LastBoth(1)) Then
                        EqualLow(i) += 1
                    End If
                    If Val(BothLastLow(x)) = Val(LastBoth(2)) Then
                        EqualLow(i) += 1
                    End If
                    If Val(BothLastLow(x)) = Val(LastBoth(3)) Then
                        EqualLow(i) += 1
                    End If
                    If Val(BothLastLow(x)) = Val(LastBoth(4)) Then
                        EqualLow(i) += 1
                    End If
                    If Val(BothLastLow(x)) = Val(LastBoth(5)) Then
                        EqualLow(i) += 1
                    End If

                Next x

                ' At x = 0 the minus and plus checks compare against the same number, so an exact
                ' match adds two to EqualHigh.
                For x = 0 To 10

                    'high check or Less/Greater check
                    'First value less or greater than only
                    If Math.Abs(Val(BothLastLow(5)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(5)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(5)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(5)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(5)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) - x) Then
                        EqualHigh(i) += 1
                    End If

                    If Math.Abs(Val(BothLastLow(5)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(5)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(5)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(5)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(5)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) + x) Then
                        EqualHigh(i) += 1
                    End If

                Next x

                ' The decade checks with offsets of 10 and 20 also sit in this loop, so they are
                ' tried only with x from 0 to 5, not 0 to 10.
                For x = 0 To 5

                    ' ZCount compares the third earlier value with each line number, once as a
                    ' difference and once as a sum with the capped first value. Example: 20 and 10
                    ' give 10 and 30, so a line number of 12 hits 10 through |12 - 2| at x = 2,
                    ' and 28 hits 30 through |28 + 2|.
                    If Math.Abs(Val(BothLastLow(3)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) - x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) - x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) - x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) - x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) - x) Then
                        ZCount(i) += 1
                    End If

                    If Math.Abs(Val(BothLastLow(3)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) + x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) + x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) + x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) + x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) + x) Then
                        ZCount(i) += 1
                    End If

                    If Math.Abs(Val(BothLastLow(3)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) - x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) - x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) - x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) - x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) - x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) + x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) + x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) + x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) + x) Then
                        ZCount(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(3)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) + x) Then
                        ZCount(i) += 1
                    End If


                    ' c repeats the ZCount checks with the fourth earlier value in place of the
                    ' third. Example: a fourth value of 30 and a capped first value of 10 give 20
                    ' and 40. A line number of 18 hits through |18 + 2| and 42 through |42 - 2|,
                    ' each at x = 2.
                    If Math.Abs(Val(BothLastLow(4)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) - x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) - x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) - x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) - x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) - x) Then
                        c(i) += 1
                    End If

                    If Math.Abs(Val(BothLastLow(4)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) + x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) + x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) + x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) + x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) + x) Then
                        c(i) += 1
                    End If

                    If Math.Abs(Val(BothLastLow(4)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) - x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) - x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) - x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) - x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) - x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) + x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) + x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) + x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) + x) Then
                        c(i) += 1
                    End If
                    If Math.Abs(Val(BothLastLow(4)) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) + x) Then
                        c(i) += 1
                    End If

                    'decade check
                    If Math.Abs((Val(BothLastLow(5)) - 10) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 10) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 10) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 10) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 10) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) - x) Then
                        EqualHigh(i) += 1
                    End If

                    If Math.Abs((Val(BothLastLow(5)) - 10) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 10) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 10) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 10) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 10) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) + x) Then
                        EqualHigh(i) += 1
                    End If


                    ' The plus forms are one-sided. The sum with the capped first value is checked
                    ' only against line numbers minus x, and the difference in the next block only
                    ' against line numbers plus x. Example: a fifth value of 15 and a capped first
                    ' value of 5 give 30 here, so a line number of 32 hits at x = 2.
                    If Math.Abs((Val(BothLastLow(5)) + 10) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 10) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 10) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 10) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 10) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) - x) Then
                        EqualHigh(i) += 1
                    End If


                    ' Example: a fifth value of 15 and a capped first value of 5 give |15 + 10 -
                    ' 5| = 20, so a line number of 18 hits at x = 2 through |18 + 2|.
                    If Math.Abs((Val(BothLastLow(5)) + 10) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 10) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 10) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 10) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 10) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) + x) Then
                        EqualHigh(i) += 1
                    End If

                    ' The 20-offset forms mirror the 10-offset ones. Example: a fifth value of 45
                    ' and a capped first value of 10 give |45 - 20 - 10| = 15. A line number of 17
                    ' hits here at x = 2 through |17 - 2|, and 13 hits in the next block through
                    ' |13 + 2|.
                    If Math.Abs((Val(BothLastLow(5)) - 20) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 20) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 20) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 20) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 20) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) - x) Then
                        EqualHigh(i) += 1
                    End If

                    If Math.Abs((Val(BothLastLow(5)) - 20) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 20) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 20) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 20) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) - 20) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) + x) Then
                        EqualHigh(i) += 1
                    End If


                    ' Example: a fifth value of 5 and a capped first value of 5 give 30, so a line
                    ' number of 33 hits at x = 3 through |33 - 3|.
                    If Math.Abs((Val(BothLastLow(5)) + 20) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 20) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 20) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 20) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) - x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 20) + Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) - x) Then
                        EqualHigh(i) += 1
                    End If


                    ' Example: a fifth value of 5 and a capped first value of 5 give |5 + 20 - 5|
                    ' = 20, so a line number of 16 hits at x = 4 through |16 + 4|.
                    If Math.Abs((Val(BothLastLow(5)) + 20) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(1)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 20) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(2)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 20) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(3)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 20) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(4)) + x) Then
                        EqualHigh(i) += 1
                    End If
                    If Math.Abs((Val(BothLastLow(5)) + 20) - Val(FirstFilterValue(i))) = Math.Abs(Val(LastBoth(5)) + x) Then
                        EqualHigh(i) += 1
                    End If

                Next x

                'Shadow
                If Val(LastBoth(1)) = Val(BothLastA(7)) Then
                    If Val(LastBoth(1)) = Val(BothLastA(13)) Then
                        If Val(LastBoth(1)) = Val(BothLastA(19)) Then
                            result(i) += 1
                        End If
                    End If
                End If

                If Val(LastBoth(2)) = Val(BothLastA(7)) Then
                    If Val(LastBoth(2)) = Val(BothLastA(13)) Then
                        If Val(LastBoth(2)) = Val(BothLastA(19)) Then
                            result(i) += 1
                        End If
                    End If
                End If

                If Val(LastBoth(3)) = Val(BothLastA(7)) Then
                    If Val(LastBoth(3)) = Val(BothLastA(13)) Then
                        If Val(LastBoth(3)) = Val(BothLastA(19)) Then
                            result(i) += 1
                        End If
                    End If
                End If

                If Val(LastBoth(4)) = Val(BothLastA(7)) Then
                    If Val(LastBoth(4)) = Val(BothLastA(13)) Then
                        If Val(LastBoth(4)) = Val(BothLastA(19)) Then
                            result(i) += 1
                        End If
                    End If
                End If

                If Val(LastBoth(5)) = Val(BothLastA(7)) Then
                    If Val(LastBoth(5)) = Val(BothLastA(13)) Then
                        If Val(LastBoth(5)) = Val(BothLastA(19)) Then
                            result(i) += 1
                        End If
                    End If
                End If


                ' Each pair block checks one line number against two earlier values six indexes
                ' apart. The blocks are independent, so one number can add several times. Example:
                ' if indexes 8 and 14 both hold 12, and so do 9 and 15, a line number of 12 adds
                ' two to result.
                If Val(LastBoth(1)) = Val(BothLastA(8)) Then
                    If Val(LastBoth(1)) = Val(BothLastA(14)) Then
                        result(i) += 1
                    End If
                End If

                If Val(LastBoth(1)) = Val(BothLastA(9)) Then
                    If Val(LastBoth(1)) = Val(BothLastA(15)) Then
                        result(i) += 1
                    End If
                End If

                If Val(LastBoth(1)) = Val(BothLastA(10)) Then
                    If Val(LastBoth(1)) = Val(BothLastA(16)) Then
                        result(i) += 1
                    End If
                End If

                If Val(LastBoth(1)) = Val(BothLastA(11)) Then
                    If Val(LastBoth(1)) = Val(BothLastA(17)) Then
                        result(i) += 1
                    End If
                End If

                'Shadow
                If Val(LastBoth(2)) = Val(BothLastA(8)) Then
                    If Val(LastBoth(2)) = Val(BothLastA(14)) Then
                        result(i) += 1
                    End If
                End If

                If Val(LastBoth(2)) = Val(BothLastA(9)) Then
                    If Val(LastBoth(2)) = Val(BothLastA(15)) Then
                        result(i) += 1
                    End If
                End If

                If Val(LastBoth(2)) = Val(BothLastA(10)) Then
                    If Val(LastBoth(2)) = Val(BothLastA(16)) Then
                        result(i) += 1
                    End If
                End If

                If Val(LastBoth(2)) = Val(BothLastA(11)) Then
                    If Val(LastBoth(2)) = Val(BothLastA(17)) Then
                        result(i) += 1
                    End If
                End If


                'Shadow
                If Val(LastBoth(3)) = Val(BothLastA(8)) Then
                    If Val(LastBoth(3)) = Val(BothLastA(14)) Then
                        result(i) += 1
                    End If
                End If

                If Val(LastBoth(3)) = Val(BothLastA(9)) Then
                    If Val(LastBoth(3)) = Val(BothLastA(15)) Then
                        result(i) += 1
                    End If
                End If

                If Val(LastBoth(3)) = Val(BothLastA(10)) Then
                    If Val(LastBoth(3)) = Val(BothLastA(16)) Then
                        result(i) += 1
                    End If
                End If

                If Val(LastBoth(3)) = Val(BothLastA(11)) Then
                    If Val(LastBoth(3)) = Val(BothLastA(17)) Then
                        result(i) += 1
                    End If
                End If

                'Shadow
                If Val(LastBoth(4)) = Val(BothLastA(8)) Then
                    If Val(LastBoth(4)) = Val(BothLastA(14)) Then
                        result(i) += 1
                    End If
                End If

                If Val(LastBoth(4)) = Val(BothLastA(9)) Then
                    If Val(LastBoth(4)) = Val(BothLastA(15)) Then
                        result(i) += 1
                    End If
                End If

                If Val(LastBoth(4)) = Val(BothLastA(10)) Then
                    If Val(LastBoth(4)) = Val(BothLastA(16)) Then
                        result(i) += 1
                    End If
                End If

                If Val(LastBoth(4)) = Val(BothLastA(11)) Then
                    If Val(LastBoth(4)) = Val(BothLastA(17)) Then
                        result(i) += 1
                    End If
                End If

                'Shadow
                If Val(LastBoth(5)) = Val(BothLastA(8)) Then
                    If Val(LastBoth(5)) = Val(BothLastA(14)) Then
                        result(i) += 1
                    End If
                End If

                If Val(LastBoth(5)) = Val(BothLastA(9)) Then
                    If Val(LastBoth(5)) = Val(BothLastA(15)) Then
                        result(i) += 1
                    End If
                End If

                If Val(LastBoth(5)) = Val(BothLastA(10)) Then
                    If Val(LastBoth(5)) = Val(BothLastA(16)) Then
                        result(i) += 1
                    End If
                End If

                If Val(LastBoth(5)) = Val(BothLastA(11)) Then
                    If Val(LastBoth(5)) = Val(BothLastA(17)) Then
                        result(i) += 1
                    End If
                End If

                ' Counts are joined with no separator, so different sets of counts can give the
                ' same text. A c of 1 with a result of 12 begins "112", and so does a c of 11 with
                ' a result of 2. FirstFilterValue (at most 10) and SecondFilterValue are appended
                ' as plain digits.
                CombinedValue(i) = Val(c(i)) & Val(result(i)) & Val(ZCount(i)) & Val(EqualHigh(i)) & Val(EqualLow(i)) & Val(FirstFilterValue(i)) & Val(SecondFilterValue(i))

            Loop

        End Using

        FrmPBFS.Label5.Text = "Running Filter..."
        FrmPBFS.percent11.Text = "Running Filter..."
        My.Application.DoEvents()

        ' Test mode always scores the fixed test list and restarts Start_Total.
        If Test_Mode Then
            filterFile = "Smart_List--(Test).txt"
            DbCount(filterFile)
            FileLength = CountTotal
            FrmPBFS.lblDT.Text = FileLength
            Start_Total = 0
        End If

        If SaveACF Then
            ' SaveACF runs skip the chain block, so the count is taken here on whatever file
            ' filterFile names at this point, just before it sizes the arrays below.
            DbCount(filterFile)
            FileLength = CountTotal
        End If

        ' Lines are stored from index 1, so the file must hold no more than FileLength lines.
        ' FileLength must come from the same file just before this read.
        Dim pawc(FileLength) As String
        ' resultsA has the same bounds as pawc. Matches are stored from 1, so slot 0 stays empty
        ' and the array can hold one match per candidate.
        Dim resultsA(FileLength) As String

        ' From here i numbers candidate lines, and it also drives the progress bar and the
        ' percentage shown every 120 lines.
        i = 0

        Using reader As New StreamReader($"{My.Application.Info.DirectoryPath}/Database/Filters/{filterFile}")

            Do While reader.Peek() >= 0

                i = i + 1

                pawc(i) = reader.ReadLine()

                Dim myLine() As String
                ' ReDim without Preserve makes a fresh array for each candidate, so fields from a
                ' longer earlier line cannot leak into a shorter one.
                ReDim myLine(7)

                ' Candidate lines carry six two-digit fields from column 1 to 17, e.g. "01 02 03
                ' 04 05 06". Only the first five are scored; the sixth is kept for the saved line
                ' and the display.
                myLine(6) = Mid(pawc(i), 16, 2)
                ' Mid returns an empty string when the line is shorter than the start column. A
                ' short candidate line therefore gives empty fields, which Val reads as 0 and
                ' which are copied unchanged into a saved line.
                myLine(5) = Mid(pawc(i), 13, 2)
                myLine(4) = Mid(pawc(i), 10, 2)
                myLine(3) = Mid(pawc(i), 7, 2)
                myLine(2) = Mid(pawc(i), 4, 2)
                myLine(1) = Mid(pawc(i), 1, 2)

                Dim bb(7) As String
                bb(1) = Mid(myLine(1), 1, 1)
                bb(2) = Mid(myLine(2), 1, 1)
                bb(3) = Mid(myLine(3), 1, 1)
                bb(4) = Mid(myLine(4), 1, 1)
                bb(5) = Mid(myLine(5), 1, 1)

                Dim bb2(7) As String
                bb2(1) = Mid(myLine(1), 2, 1)
                bb2(2) = Mid(myLine(2), 2, 1)
                bb2(3) = Mid(myLine(3), 2, 1)
                bb2(4) = Mid(myLine(4), 2, 1)
                bb2(5) = Mid(myLine(5), 2, 1)

                Dim myLines() As String
                ReDim myLines(6)

                'Low
                myLines(1) = Val(BothLastA(1))
                myLines(2) = Val(BothLastA(2))
                myLines(3) = Val(BothLastA(3))
                myLines(4) = Val(BothLastA(4))
                myLines(5) = Val(BothLastA(5))

                ' Each earlier value adds at most one here, because the OrElse chain stops at the
                ' first hit, so NoMatch4 ranges from 0 to 5.
                For x = 1 To 5
                    ' EqualLow in the history loop adds one for every equal pair, while this adds
                    ' one per earlier value, so equal totals need not come from equal hits.
                    ' Example: an earlier value of 10 and a line holding 9 and 11 add two to
                    ' EqualLow but only one here.
                    If Math.Abs(Val(myLines(x)) + 1) = Val(myLine(1)) OrElse Math.Abs(Val(myLines(x)) + 1) = Val(myLine(2)) OrElse Math.Abs(Val(myLines(x)) + 1) = Val(myLine(3)) OrElse
                    Math.Abs(Val(myLines(x)) + 1) = Val(myLine(4)) OrElse Math.Abs(Val(myLines(x)) + 1) = Val(myLine(5)) OrElse Math.Abs(Val(myLines(x)) - 1) = Val(myLine(1)) OrElse
                    Math.Abs(Val(myLines(x)) - 1) = Val(myLine(2)) OrElse Math.Abs(Val(myLines(x)) - 1) = Val(myLine(3)) OrElse Math.Abs(Val(myLines(x)) - 1) = Val(myLine(4)) OrElse
                    Math.Abs(Val(myLines(x)) - 1) = Val(myLine(5)) OrElse Math.Abs(Val(myLines(x)) + 2) = Val(myLine(1)) OrElse Math.Abs(Val(myLines(x)) + 2) = Val(myLine(2)) OrElse
                    Math.Abs(Val(myLines(x)) + 2) = Val(myLine(3)) OrElse Math.Abs(Val(myLines(x)) + 2) = Val(myLine(4)) OrElse Math.Abs(Val(myLines(x)) + 2) = Val(myLine(5)) OrElse
                    Math.Abs(Val(myLines(x)) - 2) = Val(myLine(1)) OrElse Math.Abs(Val(myLines(x)) - 2) = Val(myLine(2)) OrElse Math.Abs(Val(myLines(x)) - 2) = Val(myLine(3)) OrElse
                    Math.Abs(Val(myLines(x)) - 2) = Val(myLine(4)) OrElse Math.Abs(Val(myLines(x)) - 2) = Val(myLine(5)) OrElse Math.Abs(Val(myLines(x)) + 3) = Val(myLine(1)) OrElse
                    Math.Abs(Val(myLines(x)) + 3) = Val(myLine(2)) OrElse Math.Abs(Val(myLines(x)) + 3) = Val(myLine(3)) OrElse Math.Abs(Val(myLines(x)) + 3) = Val(myLine(4)) OrElse
                    Math.Abs(Val(myLines(x)) + 3) = Val(myLine(5)) OrElse Math.Abs(Val(myLines(x)) - 3) = Val(myLine(1)) OrElse Math.Abs(Val(myLines(x)) - 3) = Val(myLine(2)) OrElse
                    Math.Abs(Val(myLines(x)) - 3) = Val(myLine(3)) OrElse Math.Abs(Val(myLines(x)) - 3) = Val(myLine(4)) OrElse Math.Abs(Val(myLines(x)) - 3) = Val(myLine(5)) OrElse
                    Math.Abs(Val(myLines(x)) + 4) = Val(myLine(1)) OrElse Math.Abs(Val(myLines(x)) + 4) = Val(myLine(2)) OrElse Math.Abs(Val(myLines(x)) + 4) = Val(myLine(3)) OrElse
                    Math.Abs(Val(myLines(x)) + 4) = Val(myLine(4)) OrElse Math.Abs(Val(myLines(x)) + 4) = Val(myLine(5)) OrElse Math.Abs(Val(myLines(x)) - 4) = Val(myLine(1)) OrElse
                    Math.Abs(Val(myLines(x)) - 4) = Val(myLine(2)) OrElse Math.Abs(Val(myLines(x)) - 4) = Val(myLine(3)) OrElse Math.Abs(Val(myLines(x)) - 4) = Val(myLine(4)) OrElse
                    Math.Abs(Val(myLines(x)) - 4) = Val(myLine(5)) OrElse Val(myLines(x)) = Val(myLine(1)) OrElse Val(myLines(x)) = Val(myLine(2)) OrElse
                    Val(myLines(x)) = Val(myLine(3)) OrElse Val(myLines(x)) = Val(myLine(4)) OrElse Val(myLines(x)) = Val(myLine(5)) Then

                        ' NoMatch4 enters only LastValue. None of tests 1 to 4 compares it with a
                        ' history array.
                        NoMatch4 += 1

                    End If
                Next x

                ' NoMatch3 gains at most one per x here, and at most one more per x in the decade
                ' checks below, so it ranges from 0 to 15.
                For x = 1 To 10

                    ' With NoMatch1 at 0, the left side is the fifth earlier value itself.
                    ' Example: a value of 40 and a line number of 36 hit at x = 4 through |36 +
                    ' 4|. The OrElse chain adds only one for that x, even when another number also
                    ' hits.
                    If Math.Abs(Val(myLines(5)) - Val(NoMatch1)) = Math.Abs(Val(myLine(1)) - x) OrElse Math.Abs(Val(myLines(5)) - Val(NoMatch1)) = Math.Abs(Val(myLine(2)) - x) OrElse
                Math.Abs(Val(myLines(5)) - Val(NoMatch1)) = Math.Abs(Val(myLine(3)) - x) OrElse Math.Abs(Val(myLines(5)) - Val(NoMatch1)) = Math.Abs(Val(myLine(4)) - x) OrElse
                Math.Abs(Val(myLines(5)) - Val(NoMatch1)) = Math.Abs(Val(myLine(5)) - x) OrElse Math.Abs(Val(myLines(5)) - Val(NoMatch1)) = Math.Abs(Val(myLine(1)) + x) OrElse
                Math.Abs(Val(myLines(5)) - Val(NoMatch1)) = Math.Abs(Val(myLine(2)) + x) OrElse Math.Abs(Val(myLines(5)) - Val(NoMatch1)) = Math.Abs(Val(myLine(3)) + x) OrElse
                Math.Abs(Val(myLines(5)) - Val(NoMatch1)) = Math.Abs(Val(myLine(4)) + x) OrElse Math.Abs(Val(myLines(5)) - Val(NoMatch1)) = Math.Abs(Val(myLine(5)) + x) Then

                        NoMatch3 += 1

                    End If

                Next x

                ' NoMatch2 and BC each gain at most one per x, so each ranges from 0 to 5.
                For x = 1 To 5

                    'low
                    If Math.Abs(Val(myLines(3)) - Val(NoMatch1)) = Math.Abs(Val(myLine(1)) - x) OrElse Math.Abs(Val(myLines(3)) - Val(NoMatch1)) = Math.Abs(Val(myLine(2)) - x) OrElse
                Math.Abs(Val(myLines(3)) - Val(NoMatch1)) = Math.Abs(Val(myLine(3)) - x) OrElse Math.Abs(Val(myLines(3)) - Val(NoMatch1)) = Math.Abs(Val(myLine(4)) - x) OrElse
                Math.Abs(Val(myLines(3)) - Val(NoMatch1)) = Math.Abs(Val(myLine(5)) - x) OrElse Math.Abs(Val(myLines(3)) - Val(NoMatch1)) = Math.Abs(Val(myLine(1)) + x) OrElse
                Math.Abs(Val(myLines(3)) - Val(NoMatch1)) = Math.Abs(Val(myLine(2)) + x) OrElse Math.Abs(Val(myLines(3)) - Val(NoMatch1)) = Math.Abs(Val(myLine(3)) + x) OrElse
                Math.Abs(Val(myLines(3)) - Val(NoMatch1)) = Math.Abs(Val(myLine(4)) + x) OrElse Math.Abs(Val(myLines(3)) - Val(NoMatch1)) = Math.Abs(Val(myLine(5)) + x) OrElse
                Math.Abs(Val(myLines(3)) + Val(NoMatch1)) = Math.Abs(Val(myLine(1)) - x) OrElse Math.Abs(Val(myLines(3)) + Val(NoMatch1)) = Math.Abs(Val(myLine(2)) - x) OrElse
                Math.Abs(Val(myLines(3)) + Val(NoMatch1)) = Math.Abs(Val(myLine(3)) - x) OrElse Math.Abs(Val(myLines(3)) + Val(NoMatch1)) = Math.Abs(Val(myLine(4)) - x) OrElse
                Math.Abs(Val(myLines(3)) + Val(NoMatch1)) = Math.Abs(Val(myLine(5)) - x) OrElse Math.Abs(Val(myLines(3)) + Val(NoMatch1)) = Math.Abs(Val(myLine(1)) + x) OrElse
                Math.Abs(Val(myLines(3)) + Val(NoMatch1)) = Math.Abs(Val(myLine(2)) + x) OrElse Math.Abs(Val(myLines(3)) + Val(NoMatch1)) = Math.Abs(Val(myLine(3)) + x) OrElse
                Math.Abs(Val(myLines(3)) + Val(NoMatch1)) = Math.Abs(Val(myLine(4)) + x) OrElse Math.Abs(Val(myLines(3)) + Val(NoMatch1)) = Math.Abs(Val(myLine(5)) + x) Then

                        ' NoMatch2 uses the third earlier value, as ZCount does in the history
                        ' loop, and test 1 compares the two. Example: a third value of 20 and a
                        ' line number of 17 hit at x = 3 through |17 + 3|.
                        NoMatch2 += 1

                    End If

                    'greater
                    If Math.Abs(Val(myLines(4)) - Val(NoMatch1)) = Math.Abs(Val(myLine(1)) - x) OrElse Math.Abs(Val(myLines(4)) - Val(NoMatch1)) = Math.Abs(Val(myLine(2)) - x) OrElse
                Math.Abs(Val(myLines(4)) - Val(NoMatch1)) = Math.Abs(Val(myLine(3)) - x) OrElse Math.Abs(Val(myLines(4)) - Val(NoMatch1)) = Math.Abs(Val(myLine(4)) - x) OrElse
                Math.Abs(Val(myLines(4)) - Val(NoMatch1)) = Math.Abs(Val(myLine(5)) - x) OrElse Math.Abs(Val(myLines(4)) - Val(NoMatch1)) = Math.Abs(Val(myLine(1)) + x) OrElse
                Math.Abs(Val(myLines(4)) - Val(NoMatch1)) = Math.Abs(Val(myLine(2)) + x) OrElse Math.Abs(Val(myLines(4)) - Val(NoMatch1)) = Math.Abs(Val(myLine(3)) + x) OrElse
                Math.Abs(Val(myLines(4)) - Val(NoMatch1)) = Math.Abs(Val(myLine(4)) + x) OrElse Math.Abs(Val(myLines(4)) - Val(NoMatch1)) = Math.Abs(Val(myLine(5)) + x) OrElse
                Math.Abs(Val(myLines(4)) + Val(NoMatch1)) = Math.Abs(Val(myLine(1)) - x) OrElse Math.Abs(Val(myLines(4)) + Val(NoMatch1)) = Math.Abs(Val(myLine(2)) - x) OrElse
                Math.Abs(Val(myLines(4)) + Val(NoMatch1)) = Math.Abs(Val(myLine(3)) - x) OrElse Math.Abs(Val(myLines(4)) + Val(NoMatch1)) = Math.Abs(Val(myLine(4)) - x) OrElse
                Math.Abs(Val(myLines(4)) + Val(NoMatch1)) = Math.Abs(Val(myLine(5)) - x) OrElse Math.Abs(Val(myLines(4)) + Val(NoMatch1)) = Math.Abs(Val(myLine(1)) + x) OrElse
                Math.Abs(Val(myLines(4)) + Val(NoMatch1)) = Math.Abs(Val(myLine(2)) + x) OrElse Math.Abs(Val(myLines(4)) + Val(NoMatch1)) = Math.Abs(Val(myLine(3)) + x) OrElse
                Math.Abs(Val(myLines(4)) + Val(NoMatch1)) = Math.Abs(Val(myLine(4)) + x) OrElse Math.Abs(Val(myLines(4)) + Val(NoMatch1)) = Math.Abs(Val(myLine(5)) + x) Then

                        ' BC uses the fourth earlier value, as c does in the history loop, and
                        ' like NoMatch4 it enters only LastValue. Example: a fourth value of 30
                        ' and a line number of 33 hit at x = 3 through |33 - 3|.
                        BC += 1

                    End If

                    'decade check
                    If Math.Abs((Val(myLines(5)) - 10) - Val(NoMatch1)) = Math.Abs(Val(myLine(1)) - x) OrElse Math.Abs((Val(myLines(5)) - 10) - Val(NoMatch1)) = Math.Abs(Val(myLine(2)) - x) OrElse
                        Math.Abs((Val(myLines(5)) - 10) - Val(NoMatch1)) = Math.Abs(Val(myLine(3)) - x) OrElse Math.Abs((Val(myLines(5)) - 10) - Val(NoMatch1)) = Math.Abs(Val(myLine(4)) - x) OrElse
                        Math.Abs((Val(myLines(5)) - 10) - Val(NoMatch1)) = Math.Abs(Val(myLine(5)) - x) OrElse Math.Abs((Val(myLines(5)) - 10) - Val(NoMatch1)) = Math.Abs(Val(myLine(1)) + x) OrElse
                        Math.Abs((Val(myLines(5)) - 10) - Val(NoMatch1)) = Math.Abs(Val(myLine(2)) + x) OrElse Math.Abs((Val(myLines(5)) - 10) - Val(NoMatch1)) = Math.Abs(Val(myLine(3)) + x) OrElse
                        Math.Abs((Val(myLines(5)) - 10) - Val(NoMatch1)) = Math.Abs(Val(myLine(4)) + x) OrElse Math.Abs((Val(myLines(5)) - 10) - Val(NoMatch1)) = Math.Abs(Val(myLine(5)) + x) OrElse
                        Math.Abs((Val(myLines(5)) + 10) + Val(NoMatch1)) = Math.Abs(Val(myLine(1)) - x) OrElse Math.Abs((Val(myLines(5)) + 10) + Val(NoMatch1)) = Math.Abs(Val(myLine(2)) - x) OrElse
                        Math.Abs((Val(myLines(5)) + 10) + Val(NoMatch1)) = Math.Abs(Val(myLine(3)) - x) OrElse Math.Abs((Val(myLines(5)) + 10) + Val(NoMatch1)) = Math.Abs(Val(myLine(4)) - x) OrElse
                        Math.Abs((Val(myLines(5)) + 10) + Val(NoMatch1)) = Math.Abs(Val(myLine(5)) - x) OrElse Math.Abs((Val(myLines(5)) + 10) - Val(NoMatch1)) = Math.Abs(Val(myLine(1)) + x) OrElse
                        Math.Abs((Val(myLines(5)) + 10) - Val(NoMatch1)) = Math.Abs(Val(myLine(2)) + x) OrElse Math.Abs((Val(myLines(5)) + 10) - Val(NoMatch1)) = Math.Abs(Val(myLine(3)) + x) OrElse
                        Math.Abs((Val(myLines(5)) + 10) - Val(NoMatch1)) = Math.Abs(Val(myLine(4)) + x) OrElse Math.Abs((Val(myLines(5)) + 10) - Val(NoMatch1)) = Math.Abs(Val(myLine(5)) + x) OrElse
                        Math.Abs((Val(myLines(5)) - 20) - Val(NoMatch1)) = Math.Abs(Val(myLine(1)) - x) OrElse Math.Abs((Val(myLines(5)) - 20) - Val(NoMatch1)) = Math.Abs(Val(myLine(2)) - x) OrElse
                        Math.Abs((Val(myLines(5)) - 20) - Val(NoMatch1)) = Math.Abs(Val(myLine(3)) - x) OrElse Math.Abs((Val(myLines(5)) - 20) - Val(NoMatch1)) = Math.Abs(Val(myLine(4)) - x) OrElse
                        Math.Abs((Val(myLines(5)) - 20) - Val(NoMatch1)) = Math.Abs(Val(myLine(5)) - x) OrElse Math.Abs((Val(myLines(5)) - 20) - Val(NoMatch1)) = Math.Abs(Val(myLine(1)) + x) OrElse
                        Math.Abs((Val(myLines(5)) - 20) - Val(NoMatch1)) = Math.Abs(Val(myLine(2)) + x) OrElse Math.Abs((Val(myLines(5)) - 20) - Val(NoMatch1)) = Math.Abs(Val(myLine(3)) + x) OrElse
                        Math.Abs((Val(myLines(5)) - 20) - Val(NoMatch1)) = Math.Abs(Val(myLine(4)) + x) OrElse Math.Abs((Val(myLines(5)) - 20) - Val(NoMatch1)) = Math.Abs(Val(myLine(5)) + x) OrElse
                        Math.Abs((Val(myLines(5)) + 20) + Val(NoMatch1)) = Math.Abs(Val(myLine(1)) - x) OrElse Math.Abs((Val(myLines(5)) + 20) + Val(NoMatch1)) = Math.Abs(Val(myLine(2)) - x) OrElse
                        Math.Abs((Val(myLines(5)) + 20) + Val(NoMatch1)) = Math.Abs(Val(myLine(3)) - x) OrElse Math.Abs((Val(myLines(5)) + 20) + Val(NoMatch1)) = Math.Abs(Val(myLine(4)) - x) OrElse
                        Math.Abs((Val(myLines(5)) + 20) + Val(NoMatch1)) = Math.Abs(Val(myLine(5)) - x) OrElse Math.Abs((Val(myLines(5)) + 20) - Val(NoMatch1)) = Math.Abs(Val(myLine(1)) + x) OrElse
                        Math.Abs((Val(myLines(5)) + 20) - Val(NoMatch1)) = Math.Abs(Val(myLine(2)) + x) OrElse Math.Abs((Val(myLines(5)) + 20) - Val(NoMatch1)) = Math.Abs(Val(myLine(3)) + x) OrElse
                        Math.Abs((Val(myLines(5)) + 20) - Val(NoMatch1)) = Math.Abs(Val(myLine(4)) + x) OrElse Math.Abs((Val(myLines(5)) + 20) - Val(NoMatch1)) = Math.Abs(Val(myLine(5)) + x) Then

                        ' Decade hits go into NoMatch3, the same count that holds the hits from
                        ' the x = 1 to 10 loop. The history loop adds its decade hits to EqualHigh
                        ' the same way, and test 3 compares the two.
                        NoMatch3 += 1

                    End If

                Next x

                ' The seven counts are joined as decimal text before the conversion. With the loop
                ' bounds used here, BC, NoMatch2 and NoMatch4 are at most 5 and NoMatch3 is at
                ' most 15, and the other three are 0. The text is therefore at most 8 digits: 5,
                ' 0, 5, 15, 5, 0, 0 gives 50515500, which is inside Int32 range. Widening a loop
                ' or adding a field can make CInt overflow.
                LastValue = CInt(Val(BC) & Val(NF) & Val(NoMatch2) & Val(NoMatch3) & Val(NoMatch4) & Val(NoMatch1) & Val(NoMatch5))

                For x = 1 To 1000

                    ' Val returns a Double, so a joined history text too long for Int32 is still
                    ' compared as a number without overflow, and leading zeros do not matter.
                    ' Example: "0012" and 12 compare equal.
                    If Val(CombinedValue(x)) = Val(LastValue) Then

                        BreakLoop += 1

                    End If

                Next x

                If Val(NoMatch5) < 0 Then

                    NoMatch5 = 0

                End If
                ' Only the first 100 history lines are compared, whatever the length of the
                ' history. A flag turns True at the first equal line and is not cleared inside
                ' this loop, so one equal line is enough.
                For x = 1 To 100

                    ' Each of tests 1 to 4 pairs a candidate count with one history array.
                    ' NoMatch2 goes with ZCount, both built from the third earlier value. NoMatch3
                    ' goes with EqualHigh, both built from the fifth earlier value and its decade
                    ' shifts.
                    If Val(NoMatch2) = Val(ZCount(x)) Then

                        Save1(1) = True

                    End If

                    If Val(NF) = Val(result(x)) Then

                        Save1(2) = True

                    End If

                    ' Example: a candidate with a NoMatch3 of 4 passes test 3 if any of the first
                    ' 100 history lines has an EqualHigh of exactly 4.
                    If Val(NoMatch3) = Val(EqualHigh(x)) Then

                        Save1(3) = True

                    End If

                    ' SecondFilterValue is text, so Val reads it back. A history line whose first
                    ' number is 10 stores 0 there.
                    If Val(NoMatch5) = Val(SecondFilterValue(x)) Then

                        Save1(4) = True

                    End If

                Next x

                Save1(5) = Val(NoMatch2) >= 12 OrElse Val(NoMatch2) <= 15
                Save1(6) = Val(NF) <= 2
                Save1(7) = Val(NoMatch5) <= 5
                Save1(8) = Val(Count1) <= 1000
                Save1(9) = Val(Count2) = 0
                Save1(10) = Val(Count3) = 0
                Save1(11) = Val(Count4) = 0
                Save1(12) = Val(Count5) = 0

                ' Skip_Total counts the passed tests, from 0 to 12. Each failed test number is
                ' written to the console.
                For x = 1 To 12
                    If Save1(x) = True Then
                        ' Skip_Total is not local, so this tally is right only because the bottom
                        ' of the loop resets it; the first candidate also needs it at 0 on entry.
                        Skip_Total += 1
                    End If

                    ' Failures are written to the console in every mode, so a normal run can print
                    ' up to twelve lines per candidate.
                    If Save1(x) = False Then
                        Console.WriteLine("Fail | Filter 11: " & CStr(x))
                    End If

                Next x
                Console.WriteLine("Skip Total | Filter 11: " & CStr(Skip_Total))

                FilterN(11) = x

                ' Test mode writes one line per failed test to Failed/Filter11.txt: the skip
                ' total, the five numbers and the test number, both totals padded to two digits,
                ' e.g. "11 05 12 23 34 45 03". Every candidate also goes to Filter11.txt, without
                ' a test number.
                If Test_Mode Then
                    For x = 1 To 12

                        If Save1(x) = False Then

                            ' Pads the test number to two digits, so 3 becomes "03" while 10 to 12
                            ' are written as they are.
                            If x = 1 Then
                                yF = "01"
                            End If

                            If x = 2 Then
                                yF = "02"
                            End If

                            If x = 3 Then
                                yF = "03"
                            End If

                            If x = 4 Then
                                yF = "04"
                            End If

                            If x = 5 Then
                                yF = "05"
                            End If

                            If x = 6 Then
                                yF = "06"
                            End If

                            If x = 7 Then
                                yF = "07"
                            End If

                            If x = 8 Then
                                yF = "08"
                            End If

                            If x = 9 Then
                                yF = "09"
                            End If

                            If x > 9 Then
                                yF = CStr(x)
                            End If

                            ' A Skip_Total of 0 is written as "00".
                            If Skip_Total = 0 Then sF = "00"
                            If Skip_Total = 1 Then
                                sF = "01"
                            End If

                            If Skip_Total = 2 Then
                                sF = "02"
                            End If

                            If Skip_Total = 3 Then
                                sF = "03"
                            End If

                            If Skip_Total = 4 Then
                                sF = "04"
                            End If

                            If Skip_Total = 5 Then
                                sF = "05"
                            End If

                            If Skip_Total = 6 Then
                                sF = "06"
                            End If

                            If Skip_Total = 7 Then
                                sF = "07"
                            End If

                            If Skip_Total = 8 Then
                                sF = "08"
                            End If

                            If Skip_Total = 9 Then
                                sF = "09"
                            End If

                            If Skip_Total > 9 Then
                                ' Only twelve flags are counted, so Skip_Total is at most 12 and
                                ' this field always has two digits.
                                sF = CStr(Skip_Total)
                            End If

                            Dim NTFS As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter11.txt"

                            ' The log is opened in append mode once per failed test, so one
                            ' candidate can add up to twelve lines. The delete near the top keeps
                            ' lines from an earlier run out.
                            Using writer As New StreamWriter(NTFS, True)
                                writer.Write(sF & " " & myLine(1) & " " & myLine(2) & " " & myLine(3) & " " & myLine(4) & " " & myLine(5) & " " & yF & "" & vbNewLine)
                                writer.Close()
                            End Using

                        End If

                    Next x

                    ' sF is set again here because the inner block runs only when some test
                    ' failed. When every test passes, sF would otherwise keep the value from an
                    ' earlier candidate.
                    If Skip_Total = 0 Then sF = "00"
                    If Skip_Total = 1 Then
                        sF = "01"
                    End If

                    If Skip_Total = 2 Then
                        sF = "02"
                    End If

                    If Skip_Total = 3 Then
                        sF = "03"
                    End If

                    If Skip_Total = 4 Then
                        sF = "04"
                    End If

                    If Skip_Total = 5 Then
                        sF = "05"
                    End If

                    If Skip_Total = 6 Then
                        sF = "06"
                    End If

                    If Skip_Total = 7 Then
                        sF = "07"
                    End If

                    If Skip_Total = 8 Then
                        sF = "08"
                    End If

                    If Skip_Total = 9 Then
                        sF = "09"
                    End If

                    If Skip_Total > 9 Then
                        sF = CStr(Skip_Total)
                    End If

                    Dim PDF As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter11.txt"

                    ' One line per candidate is appended, with no test number. The delete near the
                    ' top empties this log at the start of each test run.
                    Using writer As New StreamWriter(PDF, True)
                        writer.Write(sF & " " & myLine(1) & " " & myLine(2) & " " & myLine(3) & " " & myLine(4) & " " & myLine(5) & vbNewLine)
                        writer.Close()
                    End Using

                End If

                ' Stores this line's score for filter 11 in SATM and sets the flag.
                If AutoSetA = True OrElse FrmPBFS.chkBoxSL.CheckState <> Windows.Forms.CheckState.Checked Then

                    SATM(11) = Skip_Total
                    ' SATM(11) is overwritten for every candidate that reaches here, so after the
                    ' loop it holds the total of the last such line.
                    ASAF = True

                End If

                ' sAF11 can be rewritten here while the file is still being read, so later
                ' combinations are judged against the new lower bound. Only the A11 entries equal
                ' to the first number of the current line take effect. With both boxes ticked the
                ' count value is written last and wins.
                If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = Windows.Forms.CheckState.Checked OrElse
                    SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = Windows.Forms.CheckState.Checked Then

                    ' For a first number n from 1 to 51, only the pass with x equal to n can
                    ' change sAF11, and a first number outside 1 to 51 leaves it unchanged. When
                    ' several A11 entries equal n, the last one in index order sets the text.
                    For x = 1 To 51
                        For y = 1 To 300

                            If Val(myLine(1)) = x Then

                                If x = Val(A11(y)) Then

                                    If SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = Windows.Forms.CheckState.Checked Then

                                        SetAnswers.sAF11.Text = Val(pac11(y))

                                    End If

                                    If SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = Windows.Forms.CheckState.Checked Then

                                        ' asCount11 does not depend on y, so with the count box
                                        ' ticked every matching entry writes the same value.
                                        SetAnswers.sAF11.Text = Val(asCount11)

                                    End If

                                End If

                            End If

                        Next

                    Next x

                End If

                ' Tallies the same flags as Skip_Total except Save1(3), so the most this can reach
                ' is 11 while Skip_Total can reach 12.
                If Save1(1) = True Then
                    Skip_Total_TM += 1
                End If

                If Save1(2) = True Then
                    Skip_Total_TM += 1
                End If

                If Save1(4) = True Then
                    Skip_Total_TM += 1
                End If

                If Save1(5) = True Then
                    Skip_Total_TM += 1
                End If

                If Save1(6) = True Then
                    Skip_Total_TM += 1
                End If

                If Save1(7) = True Then
                    Skip_Total_TM += 1
                End If

                If Save1(8) = True Then
                    Skip_Total_TM += 1
                End If

                If Save1(9) = True Then
                    Skip_Total_TM += 1
                End If

                If Save1(10) = True Then
                    Skip_Total_TM += 1
                End If

                If Save1(11) = True Then
                    Skip_Total_TM += 1
                End If

                If Save1(12) = True Then
                    Skip_Total_TM += 1
                End If
                Console.WriteLine("Skip Total TM (Filter 11): " & CStr(Skip_Total_TM))
                ' Keeps the combination only when Skip_Total lies in the inclusive range sAF11 to
                ' sAF11b and Skip_Total_TM is at least 11. Skip_Total_TM reaches 11 only when
                ' every test except test 3 passed, so test 3 moves Skip_Total alone. Example: with
                ' a range of 10 to 12 and every test passing except 3, Skip_Total is 11 and
                ' Skip_Total_TM is 11, so the line is kept. CInt throws if either box holds text
                ' that is not a number.
                If Skip_Total >= CInt(SetAnswers.sAF11.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF11b.Text) AndAlso Skip_Total_TM >= 11 Then

                    ' In this method Next_File is set back to False only in the early exit near
                    ' the top.
                    Next_File = True
                    FrmPBFS.lblMatch.Text = "Match"

                    ' ResultsSave indexes resultsA from 1 and is not reset in this method. It must
                    ' be 0 on entry so the matches fit in the FileLength + 1 slots.
                    ResultsSave += 1
                    ' Rebuilding the line from the two-character fields keeps the column layout
                    ' that the next pass reads with Mid, e.g. "01 02 03 04 05 06".
                    resultsA(ResultsSave) = $"{myLine(1)} {myLine(2)} {myLine(3)} {myLine(4)} {myLine(5)} {myLine(6)}"
                    With FrmPBFS
                        ' Ft counts matches on the form and is raised here once per kept line.
                        .Ft += 1
                        .lblFT.Text = .Ft
                    End With

                Else

                    ' Fnm is not reset in this method.
                    Fnm += 1
                    With FrmPBFS
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = Fnm
                        ' lblDT starts at the number of candidate lines and drops by one for each
                        ' rejected line, so after the loop it holds the match count. A value of
                        ' "0" in the checks at the end therefore means nothing survived.
                        .lblDT.Text = Val(CInt(.lblDT.Text) - 1)
                    End With

                End If

                ' Save1 is not local, and tests 1 to 4 are only ever set to True. Every flag and
                ' count must be cleared here, or a pass would carry over to the next candidate.
                NoMatch2 = 0
                NoMatch3 = 0
                NF = 0
                BC = 0
                NoMatch4 = 0
                BreakLoop = 0
                Count1 = 0
                Count2 = 0
                Count3 = 0
                Count4 = 0
                Count5 = 0
                Skip_Total = 0
                Skip_Total_TM = 0
                For x = 1 To 12
                    Save1(x) = False
                Next x

                ' The display is refreshed only every 120 candidates. Example: a file of 1000
                ' lines updates at 120, 240 and so on up to 960, and the last 40 lines show only
                ' through the closing labels.
                If i Mod 120 = 0 Then
                    With FrmPBFS.PBarMain
                        ' The maximum is set to FileLength each time, so Value i stays within the
                        ' bar's range while i is at most FileLength.
                        .Maximum = FileLength
                        .Minimum = 0
                        .Value = i
                        ' The taskbar button shows the same fraction as the form's bar.
                        TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                    End With

                    With FrmPBFS
                        ' The six fields are shown as they were read, including any leading zero.
                        .lblB1.Text = myLine(1)
                        .lblB2.Text = myLine(2)
                        .lblB3.Text = myLine(3)
                        .lblB4.Text = myLine(4)
                        .lblB5.Text = myLine(5)
                        .lblB6.Text = myLine(6)
                    End With

                    FrmPBFS.lblRemaining_Time.Text = $"Remaining Time: {SecsHhmmss(Remain_Time)}"
                    ' The division gives a Double, and CInt rounds it to the nearest whole number.
                    ' Example: 120 of 7000 lines is 1.71, shown as 2%.
                    FrmPBFS.percentage.Text = $"{CInt(i / FileLength * 100)}%"
                    FrmPBFS.percent11.Text = $"Running {FrmPBFS.percentage.Text}"
                    FrmPBFS.Label5.Text = $"Running Filter... ({FrmPBFS.percentage.Text}) Complete"
                    My.Application.DoEvents()
                End If
            Loop

        End Using

        ' With no matches, the input goes back to the previous pass's output, e.g.
        ' lotto_filter2.txt on pass 3.
        If ResultsSave = 0 Then
            filterFile = $"lotto_filter{CInt(FilterNumber - 1)}.txt"
        End If

        If SaveACF = False Then
            If Test_Mode = False Then
                If ResultsSave <> 0 Then
                    FrmPBFS.lblMatch.Text = "(Please Wait...)"
                    'save matched as filter file
                    Using writer As New StreamWriter($"{Path}{FilterFileSave}", True)
                        ' The writer appends, so any content already at this path stays ahead of
                        ' the new lines. The labels show the share of matches written so far.
                        For x = 1 To ResultsSave
                            ' Update the progress bar value
                            FrmPBFS.percent11.Text = $"Saving {CInt(x / ResultsSave * 100)}%"
                            FrmPBFS.Label5.Text = $"Saving Results... {CInt(x / ResultsSave * 100)}%"
                            With FrmPBFS.PBarMain
                                ' The bar is rescaled to the number of matches, so it runs from 0
                                ' to ResultsSave while saving.
                                .Maximum = ResultsSave
                                .Minimum = 0
                                .Value = x
                            End With

                            writer.WriteLine(resultsA(x))
                            ' Each line is released after it is written, so its string can be
                            ' collected before the array itself goes out of scope.
                            resultsA(x) = Nothing

                            ' The form gets a chance to repaint every 100 written lines.
                            If x Mod 100 = 0 Then
                                ' Allow UI updates to occur
                                My.Application.DoEvents()
                            End If
                        Next x
                    End Using
                End If
            End If
        End If

        FrmPBFS.lblMatch.Text = "(Please Wait...)"
        FrmPBFS.Label5.Text = "Cleaning..."
        FrmPBFS.percent11.Text = "Cleaning..."
        My.Application.DoEvents()

        With FrmPBFS
            .ChkFilter11.Enabled = True
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .WaitC11.Visible = False
            .picCheck11.Visible = True
            .percent11.Text = "Finished"
            ' Clears the taskbar progress that was set during scoring.
            TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)
            ' WaitForPendingFinalizers blocks until the finalizers queued by this collection have
            ' run.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            ' Matches remain, so move to the next pass number, which makes the next run read this
            ' pass's output. The start handler is called directly, and lblDT is read once before
            ' it is called.
            Dim remainingAtEnd As String = .lblDT.Text
            If remainingAtEnd <> "0" Then
                If SaveACF = False Then
                    If Test_Mode = False Then
                        FilterNumber += 1
                        ' The handler runs while this constructor is still on the stack. When it
                        ' returns, the checks after it still run, using the value of lblDT
                        ' captured above.
                        .CmdStartm_Click(Nothing, EventArgs.Empty)
                    End If
                End If
            End If

            ' SaveACF and test runs move to the next pass whether or not anything matched.
            If SaveACF OrElse Test_Mode Then
                FilterNumber += 1
                .CmdStartm_Click(Nothing, EventArgs.Empty)
            End If

            ' Auto-run with no survivors returns to the original list, lowers the bound sAF11 by
            ' one, stores it and starts again. This repeats until sAF11 reaches 0, where it stops
            ' without restarting.
            If remainingAtEnd = "0" Then
                If My.Settings.AutoRun = True Then

                    filterFile = SaveFilterFile

                    If CInt(SetAnswers.sAF11.Text) <> 0 Then
                        Dim sAF11a As Integer = CInt(SetAnswers.sAF11.Text)
                        sAF11a -= 1
                        ' The lowered bound is written back to the box, so the restarted run reads
                        ' it through CInt as the new lower limit.
                        SetAnswers.sAF11.Text = sAF11a

                        Dim textFilePath As String = IO.Path.Combine(
                        My.Application.Info.DirectoryPath,
                        "Database", "Answers", "sAf11.txt"
                        )
                        ' The file is opened for appending, so it is deleted first to leave only
                        ' the new value. Example: 3 becomes 2, and the file then holds "2".
                        If File.Exists(textFilePath) = True Then
                            File.Delete(textFilePath)
                        End If

                        Dim NewDataFilePath As String = IO.Path.Combine(
                        My.Application.Info.DirectoryPath,
                        "Database", "Answers", "sAf11.txt"
                        )

                        Using writer As New StreamWriter(NewDataFilePath, True) ' Create a StreamWriter object with "true" to append data to the file
                            writer.Write(sAF11a)
                        End Using

                        FrmPBFS.ChkFilter11.Checked = True

                        filterFile = SaveFilterFile

                        ' The restart uses the original input list and the lowered bound now in
                        ' place.
                        FrmPBFS.CmdStartm_Click(Nothing, EventArgs.Empty)

                    Else
                        .EnableControlsFR()
                        filterFile = "Smart_List.txt"
                    End If

                Else

                    ' A manual run has finished, so the controls are given back and the default
                    ' list is restored.
                    .EnableControlsFR()

                    filterFile = "Smart_List.txt"

                End If
            End If
        End With

    End Sub
End Class
End Namespace
