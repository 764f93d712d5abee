' Filters a file of candidate lines as soon as the object is constructed. The constructor picks an
' input file and splits each line into six two-character fields. It then runs numbered tests that
' compare the fields' digits, sums, products and concatenations with the shared arrays
' SecondLastA, FirstLastA and BothLastA. Passing tests are counted into Skip_Total, and a subset
' into Skip_Total_TM; a line is kept only when both counts meet limits read from the SetAnswers
' form. Kept lines are appended to the stage's output file, and the run then restarts itself
' through FrmPBFS.CmdStartm_Click, either with FilterNumber advanced or with the answer limit
' lowered. Working state lives in shared variables and FrmPBFS controls.
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Taskbar
Namespace Filters
''' <summary>
''' Has no members of its own: creating an instance runs the whole filter stage, and callers see the
''' outcome only through files, shared variables and the FrmPBFS form.
''' </summary>
Public Class Filter09
    ''' <summary>
    ''' All work happens inside the constructor, including the restart calls at its end, so any
    ''' chained CmdStartm_Click call made below runs to its own end before New returns.
    ''' </summary>
    Sub New()
        ' The resolved name is kept in SaveFilterFile so the AutoRun branch at the end can restart
        ' from the same source, even after filterFile has been pointed at a numbered stage file.
        filterFile = GetFilterFile.GetFilterFileName(filterFile)
        SaveFilterFile = filterFile
        ' FileLength, taken from CountTotal after DbCount runs on the file, later sizes the line
        ' arrays and the progress bar; a missing file gives 0, which the checks below treat as
        ' nothing to read.
        If File.Exists($"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}") Then
            DbCount(filterFile)
            FileLength = CountTotal
        Else
            FileLength = 0
        End If

        ' Zeroing i matters because it is incremented before each line is stored, so the first
        ' line goes to index 1 and index 0 of the line arrays stays empty.
        x = 0
        y = 0
        z = 0
        i = 0
        ' The resume path is taken only when the resolved file has a count and the resume flag is
        ' set. Every other case zeroes FileLength here, leaving the smart-list branch or the
        ' SaveACF and test-mode recount to supply a real count.
        If FileLength <> 0 AndAlso FilterResumeClicked = True Then
            ' The source is moved to the fixed name lotto_filter30.txt and read from there, while
            ' output restarts at lotto_filter1.txt with FilterNumber 1, so a resumed run begins a
            ' new numbered chain from the saved file.
            Dim filterFileRename As String = $"{My.Application.Info.DirectoryPath}\Database\Filters\lotto_filter30.txt"
            Dim filterFilePath As String = $"{My.Application.Info.DirectoryPath}\Database\Filters\{filterFile}"
            FilterNumber = 1
            FilterFileSave = "lotto_filter1.txt"
            If File.Exists(filterFilePath) Then
                ' An existing lotto_filter30.txt is removed so the rename has no file in its way.
                ' The case-insensitive path comparison stops the code from deleting the very file
                ' it is about to read when the source already has that name.
                If File.Exists(filterFileRename) AndAlso Not String.Equals(filterFilePath, filterFileRename, StringComparison.OrdinalIgnoreCase) Then
                    File.Delete(filterFileRename)
                End If
                ' Rename here is the Visual Basic file rename, which moves the file rather than
                ' copying it, so the old name no longer exists afterwards.
                If Not String.Equals(filterFilePath, filterFileRename, StringComparison.OrdinalIgnoreCase) Then Rename(filterFilePath, filterFileRename)
                filterFile = "lotto_filter30.txt"
                DbCount(filterFile)
                FileLength = CountTotal
                ' lblDT starts at the line count and loses one for every rejected line, so after
                ' the loop it shows how many lines were kept, which decides whether another stage
                ' runs.
                FrmPBFS.lblDT.Text = FileLength
                ' Clearing the flag and the combo box makes resuming a one-time action; later
                ' stages started through CmdStartm_Click take the normal path.
                FilterResumeClicked = False
                FrmPBFS.CmbResume.Text = String.Empty
            Else
                FileLength = 0
            End If
        Else
            FileLength = 0
        End If
        ' Keeps the stage numbering at 1 or above, so the chain never names a lotto_filter file
        ' numbered 0 or below.
        If FilterNumber < 1 Then
            FilterNumber = 1
        End If
        FrmPBFS.Label5.Text = "Loading Database..."
        FrmPBFS.percent9.Text = "Loading Database..."
        ' DoEvents lets the form repaint the loading text before the long reading loop holds the
        ' UI thread.
        My.Application.DoEvents()

        ' In normal runs a smart-list source is chained by stage number: stage N reads
        ' lotto_filter{N-1}.txt and writes lotto_filter{N}.txt. For example, FilterNumber 4 reads
        ' lotto_filter3.txt and writes lotto_filter4.txt, while stage 1 reads the smart list
        ' itself. Sources with other names skip this block and keep the FileLength set above.
        If SaveACF = False AndAlso Test_Mode = False Then
            If filterFile.Equals("Smart_List.txt", StringComparison.OrdinalIgnoreCase) OrElse
            filterFile.Equals("Smart_List_Test.txt", StringComparison.OrdinalIgnoreCase) OrElse
            filterFile.Equals("Smart_List_Small.txt", StringComparison.OrdinalIgnoreCase) OrElse
            filterFile.Equals("MostCommon.txt", StringComparison.OrdinalIgnoreCase) OrElse
            filterFile.Equals("Smart_List--(Test).txt", StringComparison.OrdinalIgnoreCase) OrElse
            filterFile.Equals("Smart_List-Test.txt", StringComparison.OrdinalIgnoreCase) Then
                If FilterNumber <> 1 Then
                    filterFile = $"lotto_filter{CInt(CStr(FilterNumber - 1))}.txt"
                    FilterFileSave = $"lotto_filter{CInt(CStr(FilterNumber))}.txt"
                    DbCount(filterFile)
                Else
                    FilterFileSave = "lotto_filter1.txt"
                    DbCount(filterFile)
                End If
                FileLength = CountTotal
                FrmPBFS.lblDT.Text = FileLength
            End If
        End If

        ' Nothing to read in a normal run without AutoRun: the form is set to its finished state,
        ' filterFile returns to the smart list, and the method exits before any file is deleted or
        ' opened.
        If SaveACF = False AndAlso Test_Mode = False AndAlso My.Settings.AutoRun = False AndAlso FileLength <= 0 Then
            Next_File = False
            FrmPBFS.lblFilterName.Text = "Finished..."
            FrmPBFS.Label5.Text = "Finished..."
            FrmPBFS.lblMatch.Text = "..."
            FrmPBFS.WaitC9.Visible = False
            FrmPBFS.picCheck09.Visible = True
            FrmPBFS.EnableControlsFR()
            filterFile = "Smart_List.txt"
            Dim tabCount As Integer = FrmPBFS.tabPBFS.TabPages.Count
            FrmPBFS.tabPBFS.SelectedIndex = 0
            Exit Sub
        End If

        ' Main work block. With AutoRun on and nothing to read in a normal run, this body is
        ' skipped and only the closing form updates and restart logic below run.
        If FileLength <> 0 OrElse SaveACF = True OrElse Test_Mode = True Then
        FrmPBFS.picCheck09.Visible = False
        FrmPBFS.WaitC9.Visible = True
        ' Results are later appended, so unless chkBoxSL is checked the previous output named by
        ' FilterFileSave is removed first; otherwise lines kept by an earlier run would stay ahead
        ' of the new ones. Test mode writes no results and leaves it alone.
        FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"
        If FrmPBFS.chkBoxSL.CheckState <> CheckState.Checked AndAlso Test_Mode = False Then
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If
        ' Both test-mode logs are appended to once per line further down, so they are removed here
        ' so that they hold only this run's lines.
        If Test_Mode = True Then
            FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter9.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
            FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter9.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If
        ' BB holds one flag per numbered test, with indices 1 to 129 in use. Tests only ever set a
        ' flag to 1, and all flags are cleared again after each line.
        Dim BB(130) As Integer
        Dim FirstNewFirst As Integer = 0
        FrmPBFS.lblFilterName.Text = "(Single Number)"
        FrmPBFS.Label5.Text = "Running Filter..."
        FrmPBFS.Label7.Text = $"Calculating Combinations:"
        FrmPBFS.percent9.Text = "Calculating..."
        FrmPBFS._cFmFt = 0
        FrmPBFS._cFmSfn = 0
        i = 0
        ' Test mode always reads the fixed test list, whatever was chosen above, and recounts it
        ' so the arrays and progress bar match that file.
        If Test_Mode = True Then
            filterFile = "Smart_List--(Test).txt"
            DbCount(filterFile)
            FileLength = CountTotal
            FrmPBFS.lblDT.Text = FileLength
            Start_Total = 0
        End If

        ' SaveACF and test mode skip the counting branches above, which can leave FileLength at 0;
        ' counting here sizes the arrays for the file actually opened.
        If SaveACF = True OrElse Test_Mode = True Then
            DbCount(filterFile)
            FileLength = CountTotal
        End If
        ' Both arrays are indexed from 1, by i and by ResultsSave, so their upper bound FileLength
        ' must be at least the number of lines read; index 0 is never used.
        Dim Result9(FileLength) As String
        Dim array9(FileLength) As String

        Using reader09 As New System.IO.StreamReader($"{My.Application.Info.DirectoryPath}/Database/Filters/{filterFile}")
            ' Peek returns -1 at the end of the stream, so the loop reads every remaining line
            ' exactly once.
            Do While reader09.Peek() >= 0
                ' In test mode two counters advance and Last15WithSingles is called once per line,
                ' before any of this line's tests run.
                If Test_Mode = True Then
                    TestModeiCount += 1
                    TestModeiCount_T += 1
                    Dim last15 As New Last15
                    last15.Last15WithSingles()
                End If
                i += 1
                array9(i) = reader09.ReadLine()
                ' Each line is read as six two-character fields at offsets 1, 4, 7, 10, 13 and 16,
                ' one separator apart; for "03 17 22 41 48 12" the fields are "03" through "12". A
                ' short line yields empty fields, which Val reads as 0.
                Dim drawart(7) As String
                drawart(6) = Mid(array9(i), 16, 2)
                drawart(5) = Mid(array9(i), 13, 2)
                drawart(4) = Mid(array9(i), 10, 2)
                drawart(3) = Mid(array9(i), 7, 2)
                drawart(2) = Mid(array9(i), 4, 2)
                drawart(1) = Mid(array9(i), 1, 2)
                ' p takes the first character and q the second character of each of the first five
                ' fields, so for "17" p is "1" and q is "7". The sixth field is never split and
                ' takes part in no test.
                Dim p(7) As String
                p(1) = Mid(drawart(1), 1, 1)
                p(2) = Mid(drawart(2), 1, 1)
                p(3) = Mid(drawart(3), 1, 1)
                p(4) = Mid(drawart(4), 1, 1)
                p(5) = Mid(drawart(5), 1, 1)
                Dim q(7) As String
                q(1) = Mid(drawart(1), 2, 1)
                q(2) = Mid(drawart(2), 2, 1)
                q(3) = Mid(drawart(3), 2, 1)
                q(4) = Mid(drawart(4), 2, 1)
                q(5) = Mid(drawart(5), 2, 1)
                ' Each pass compares position x of SecondLastA and FirstLastA with digits of the
                ' candidate. A flag stays set once any position matches, so these tests mean
                ' "matches at least one of the five positions".
                For x = 1 To 5
                    ' BB(1) is set when SecondLastA(x) equals the tens digit at position x or the
                    ' absolute value of that digit minus one. For a tens digit of 5, values 5 and
                    ' 4 set it; for 0, values 0 and 1 do.
                    If Val(SecondLastA(x)) = Val(p(x)) Then
                        BB(1) = 1
                    End If
                    If Val(SecondLastA(x)) = Math.Abs(Val(p(x)) - 1) Then
                        BB(1) = 1
                    End If
                    If Val(SecondLastA(x)) = Math.Abs(Val(p(x)) + 1) Then
                        BB(2) = 1
                    End If
                    If Val(SecondLastA(x)) = Val(q(x)) Then
                        BB(3) = 1
                    End If
                    If Val(q(1)) = Val(FirstLastA(x)) Then
                        BB(4) = 1
                    End If
                    If Val(q(1)) = Val(SecondLastA(x)) Then
                        BB(5) = 1
                    End If
                    If Val(q(2)) = Val(FirstLastA(x)) Then
                        BB(6) = 1
                    End If
                    If Val(q(2)) = Val(SecondLastA(x)) Then
                        BB(7) = 1
                    End If
                    If Val(q(3)) = Val(FirstLastA(x)) Then
                        BB(8) = 1
                    End If
                    If Val(q(3)) = Val(SecondLastA(x)) Then
                        BB(9) = 1
                    End If
                    If Math.Abs(Val(q(1)) + 1) = Val(FirstLastA(x)) Then
                        BB(10) = 1
                    End If
                    If Math.Abs(Val(q(1)) + 1) = Val(SecondLastA(x)) Then
                        BB(11) = 1
                    End If
                    If Math.Abs(Val(q(2)) + 1) = Val(FirstLastA(x)) Then
                        BB(12) = 1
                    End If
                    If Math.Abs(Val(q(2)) + 1) = Val(SecondLastA(x)) Then
                        BB(13) = 1
                    End If
                    If Math.Abs(Val(q(3)) + 1) = Val(FirstLastA(x)) Then
                        BB(14) = 1
                    End If
                    If Math.Abs(Val(q(3)) + 1) = Val(SecondLastA(x)) Then
                        BB(15) = 1
                    End If
                    ' BB(16) needs the first units digit to be exactly three more than
                    ' FirstLastA(x), for example 7 against 4.
                    If Val(q(1)) = Math.Abs(Val(FirstLastA(x)) + 3) Then
                        BB(16) = 1
                    End If
                    If Val(q(4)) = Val(FirstLastA(x)) Then
                        BB(17) = 1
                    End If
                    If Val(q(4)) = Val(SecondLastA(x)) Then
                        BB(18) = 1
                    End If
                    If Val(q(5)) = Val(FirstLastA(x)) Then
                        BB(19) = 1
                    End If
                    If Val(q(5)) = Val(SecondLastA(x)) Then
                        BB(20) = 1
                    End If
                    If Val(p(4)) = Val(FirstLastA(x)) Then
                        BB(21) = 1
                    End If
                    If Val(p(4)) = Val(SecondLastA(x)) Then
                        BB(22) = 1
                    End If
                    If Val(p(5)) = Val(FirstLastA(x)) Then
                        BB(23) = 1
                    End If
                    If Val(p(5)) = Val(SecondLastA(x)) Then
                        BB(24) = 1
                    End If
                    If Math.Abs(Val(q(4)) + 1) = Val(FirstLastA(x)) Then
                        BB(25) = 1
                    End If
                    If Math.Abs(Val(q(4)) + 1) = Val(SecondLastA(x)) Then
                        BB(26) = 1
                    End If
                    If Math.Abs(Val(q(5)) + 1) = Val(FirstLastA(x)) Then
                        BB(27) = 1
                    End If
                    If Math.Abs(Val(q(5)) + 1) = Val(SecondLastA(x)) Then
                        BB(28) = 1
                    End If
                    If Math.Abs(Val(p(4)) + 1) = Val(FirstLastA(x)) Then
                        BB(29) = 1
                    End If
                    If Math.Abs(Val(p(4)) + 1) = Val(SecondLastA(x)) Then
                        BB(30) = 1
                    End If
                    If Math.Abs(Val(p(5)) + 1) = Val(FirstLastA(x)) Then
                        BB(31) = 1
                    End If
                    If Math.Abs(Val(p(5)) + 1) = Val(SecondLastA(x)) Then
                        BB(32) = 1
                    End If
                Next
                ' For a field with tens digit t and units digit u this holds only when t + 7 = 10t
                ' + u, which only "07" satisfies, so BB(33) marks a second field of 07.
                If Math.Abs(Val(p(2)) + 7) = Val(drawart(2)) Then
                    BB(33) = 1
                End If
                Dim x1 As Integer = Val(q(1))
                Dim x2 As Integer = Val(q(2))
                Dim x3 As Integer = Val(q(3))
                Dim x4 As Integer = Val(q(4))
                Dim x5 As Integer = Val(q(5))
                ' BothLastA(2) plus ten is matched against the first and fifth fields only.
                Dim asd As Double = Math.Abs(Val(BothLastA(2)) + 10)
                If asd = Val(drawart(1)) OrElse asd = Val(drawart(5)) Then
                    BB(47) = 1
                End If
                ' SecondLastTotal sums the candidate's five units digits and FirstLastTotal its
                ' five tens digits. For "03 17 22 41 48" they are 21 and 11, so BB(51) to BB(53)
                ' fire when field 3, 4 or 5 equals 11, and BB(54) fires when field 1, 4 or 5
                ' equals 21.
                Dim SecondLastTotal As Integer = Math.Abs(Val(q(1)) + Val(q(2)) + Val(q(3)) + Val(q(4)) + Val(q(5)))
                Dim FirstLastTotal As Integer = Math.Abs(Val(p(1)) + Val(p(2)) + Val(p(3)) + Val(p(4)) + Val(p(5)))
                Dim FirstLastT1 As Integer = Math.Abs(Val(p(1)) + Val(p(2)))
                Dim FirstLastT3 As Integer = Math.Abs(Val(p(4)) + Val(p(5)))
                Dim FirstLastT4 As Integer = Math.Abs(Val(p(1)) + Val(p(2)))
                Dim FirstLastT5 As Integer = Math.Abs(Val(p(2)) + Val(p(3)))
                Dim FirstLastT6 As Integer = Math.Abs(Val(p(3)) + Val(p(4)))
                Dim FirstLastT7 As Integer = Math.Abs(Val(p(4)) + Val(p(5)))
                If Val(drawart(3)) = Val(FirstLastTotal) Then
                    BB(51) = 1
                End If
                If Val(drawart(4)) = Val(FirstLastTotal) Then
                    BB(52) = 1
                End If
                If Val(drawart(5)) = Val(FirstLastTotal) Then
                    BB(53) = 1
                End If
                If Val(drawart(1)) = Val(SecondLastTotal) OrElse Val(drawart(4)) = Val(SecondLastTotal) OrElse Val(drawart(5)) = Val(SecondLastTotal) Then
                    BB(54) = 1
                End If
                For x = 1 To 5
                    ' FirstLastT1 is the sum of the first two tens digits. The test is skipped
                    ' when that sum is 1 or either tens digit is 0, and otherwise fires when any
                    ' field equals it; for "12 25 ..." the sum is 3, so a field "03" sets BB(55).
                    If Val(FirstLastT1) <> 1 AndAlso Val(p(1)) <> 0 AndAlso Val(p(2)) <> 0 AndAlso
                        Val(drawart(x)) = Val(FirstLastT1) Then
                        BB(55) = 1
                    End If
                Next
                ' Only the last test in this loop uses x; the others compare fixed positions and
                ' give the same result on every pass.
                For x = 1 To 5
                    ' Concatenation builds a number from two values as text: FirstLastA(1) of 2
                    ' and SecondLastA(4) of 5 give 25, which is compared with the second field. A
                    ' second field of 9 is exempt.
                    If Val(drawart(2)) <> 9 AndAlso
                        CInt(Val(FirstLastA(1)) & Val(SecondLastA(4))) = Val(drawart(2)) Then
                        BB(59) = 1
                    End If
                    ' A FirstLastA(1) of 1 is raised to 2 before being joined with SecondLastA(2),
                    ' so 1 and 6 give "26"; other values are joined unchanged.
                    If Val(FirstLastA(1)) = 1 Then
                        FirstNewFirst = CInt(Val(FirstLastA(1))) + 1
                    Else
                        FirstNewFirst = Val(FirstLastA(1))
                    End If
                    If Val(drawart(2)) <> 27 Then
                        ' The join is compared as text against CStr(Val(field)), which drops a
                        ' leading zero, so a field "07" compares as "7". The whole test is skipped
                        ' when the second field is 27.
                        Dim FirstNewSecond As String = FirstNewFirst & Val(SecondLastA(2))
                        If FirstNewSecond = CStr(Val(drawart(1))) OrElse
                                FirstNewSecond = CStr(Val(drawart(2))) OrElse
                                FirstNewSecond = CStr(Val(drawart(4))) OrElse
                                FirstNewSecond = CStr(Val(drawart(5))) OrElse
                                False Then
                            BB(61) = 1
                        End If
                    End If
                    If CInt(Val(SecondLastA(3)) & Val(FirstLastA(4))) = Val(drawart(2)) Then
                        BB(64) = 1
                    End If
                    If CInt(Val(SecondLastA(3)) & Val(FirstLastA(4))) = Val(drawart(4)) Then
                        BB(65) = 1
                    End If
                    Dim SL1 As Integer = Math.Abs(Val(SecondLastA(5)) * Val(SecondLastA(1)))
                    ' Products of two SecondLastA values, or of equal positions of SecondLastA and
                    ' FirstLastA, are compared with chosen fields; for example, 3 and 6 give 18,
                    ' which sets BB(71) if field 2, 3 or 5 is 18.
                    Dim SL2 As Double = Math.Abs(Val(SecondLastA(2)) * Val(SecondLastA(4)))
                    If SL2 = Val(drawart(2)) OrElse
                        SL2 = Val(drawart(2)) OrElse
                        SL2 = Val(drawart(3)) OrElse
                        SL2 = Val(drawart(5)) OrElse
                        False Then
                        BB(71) = 1
                    End If
                    Dim SL3 As Double = Math.Abs(Val(SecondLastA(2)) * Val(SecondLastA(5)))
                    If SL3 = Val(drawart(1)) OrElse
                        SL3 = Val(drawart(3)) OrElse
                        SL3 = Val(drawart(4)) OrElse
                        SL3 = Val(drawart(5)) OrElse
                        False Then
                        BB(72) = 1
                    End If
                    If Math.Abs(Val(SecondLastA(5)) * Val(FirstLastA(5))) = Val(drawart(2)) Then
                        BB(73) = 1
                    End If
                    Dim FL1 As Double = Math.Abs(Val(SecondLastA(5)) * Val(FirstLastA(5)))
                    If FL1 = Val(drawart(3)) OrElse
                    FL1 = Val(drawart(4)) OrElse
                    FL1 = Val(drawart(5)) OrElse
                        False Then
                        BB(74) = 1
                    End If
                    Dim SLFL3 As Double = Math.Abs(Val(SecondLastA(4)) * Val(FirstLastA(4)))
                    If SLFL3 = Val(drawart(2)) OrElse
                    SLFL3 = Val(drawart(4)) OrElse
                    SLFL3 = Val(drawart(5)) OrElse
                        False Then
                        BB(75) = 1
                    End If
                    Dim SLFL4 As Double = Math.Abs(Val(SecondLastA(3)) * Val(FirstLastA(3)))
                    If SLFL4 = Val(drawart(4)) OrElse
                    SLFL4 = Val(drawart(5)) OrElse
                        False Then
                        BB(76) = 1
                    End If
                    If Math.Abs(Val(SecondLastA(2)) * Val(FirstLastA(2))) = Val(drawart(1)) Then
                        BB(77) = 1
                    End If
                    Dim SLFL5 As Double = Math.Abs(Val(SecondLastA(2)) * Val(FirstLastA(2)))
                    If SLFL5 = Val(drawart(3)) OrElse
                    SLFL5 = Val(drawart(4)) OrElse
                    SLFL5 = Val(drawart(5)) OrElse
                        False Then
                        BB(78) = 1
                    End If
                    ' BB(79) compares the product of the first SecondLastA and FirstLastA values
                    ' with field x, so over the whole loop it fires when any of the five fields
                    ' equals that product.
                    If Math.Abs(Val(SecondLastA(1)) * Val(FirstLastA(1))) = Val(drawart(x)) Then
                        BB(79) = 1
                    End If
                Next
                ' The units digit of field 2 is joined with the tens digit of field 5 and compared
                ' with fields 4 and 5; for "25" and "41" that gives 54.
                For x = 4 To 5
                    If CInt(Val(q(2)) & Val(p(5))) = Val(drawart(x)) Then
                        BB(81) = 1
                    End If
                Next
                ' With SecondLastA(3) of 4 and SecondLastA(2) of 1, BB(83) tests 41 against field
                ' 1, BB(85) tests 41 against field 5, and BB(84) tests the reversed 14 against
                ' field 5.
                If CInt(Val(SecondLastA(3)) & Val(SecondLastA(2))) = Val(drawart(1)) Then
                    BB(83) = 1
                End If
                If CInt(Val(SecondLastA(2)) & Val(SecondLastA(3))) = Val(drawart(5)) Then
                    BB(84) = 1
                End If
                If CInt(Val(SecondLastA(3)) & Val(SecondLastA(2))) = Val(drawart(5)) Then
                    BB(85) = 1
                End If
                ' These tests read position 8 of SecondLastA and position 7 of FirstLastA, so both
                ' arrays must have at least that many entries when this runs.
                Dim FirstLastA78 As String = Val(SecondLastA(8)) & Val(FirstLastA(7))
                If FirstLastA78 = CStr(Val(drawart(1))) OrElse
                    FirstLastA78 = CStr(Val(drawart(4))) OrElse
                    FirstLastA78 = CStr(Val(drawart(5))) OrElse
                    False Then
                    BB(86) = 1
                End If
                Dim SecondLastA78 As String = Val(SecondLastA(8)) & Val(SecondLastA(7))
                If SecondLastA78 = CStr(Val(drawart(2))) OrElse
                    SecondLastA78 = CStr(Val(drawart(3))) OrElse
                    SecondLastA78 = CStr(Val(drawart(5))) OrElse
                    False Then
                    BB(87) = 1
                End If
                For x = 1 To 5
                    If CInt(Val(SecondLastA(7)) & Val(SecondLastA(8))) = Val(drawart(x)) Then
                        BB(88) = 1
                    End If
                Next
                ' These are also text comparisons, so the joined digits must match the field with
                ' its leading zero removed; FirstLastA(3) of 1 and SecondLastA(4) of 9 match a
                ' field "19".
                Dim FinalResults1 As String = Val(FirstLastA(3)) & Val(SecondLastA(4))
                If FinalResults1 = CStr(Val(drawart(1))) OrElse
                    (FinalResults1) = CStr(Val(drawart(4))) OrElse
                    (FinalResults1) = CStr(Val(drawart(5))) OrElse
                    False Then
                    BB(89) = 1
                End If
                ' FirstLastA(4) joined with FirstLastA(5) is checked against fields 1, 2, 3 and 5
                ' separately, giving one flag per position from BB(90) to BB(93).
                If CInt(Val(FirstLastA(4)) & Val(FirstLastA(5))) = Val(drawart(1)) Then
                    BB(90) = 1
                End If
                If CInt(Val(FirstLastA(4)) & Val(FirstLastA(5))) = Val(drawart(2)) Then
                    BB(91) = 1
                End If
                If CInt(Val(FirstLastA(4)) & Val(FirstLastA(5))) = Val(drawart(3)) Then
                    BB(92) = 1
                End If
                If CInt(Val(FirstLastA(4)) & Val(FirstLastA(5))) = Val(drawart(5)) Then
                    BB(93) = 1
                End If
                ' The reversed join, FirstLastA(5) before FirstLastA(4), is compared with fields 1
                ' to 4 as text.
                Dim FinalResults2 As String = Val(FirstLastA(5)) & Val(FirstLastA(4))
                If FinalResults2 = CStr(Val(drawart(1))) OrElse
                    FinalResults2 = CStr(Val(drawart(2))) OrElse
                    FinalResults2 = CStr(Val(drawart(3))) OrElse
                    FinalResults2 = CStr(Val(drawart(4))) OrElse
                    False Then
                    BB(94) = 1
                End If
                ' The sum of the fifth FirstLastA and SecondLastA values is tested against each
                ' field separately, one flag per position from BB(95) to BB(99); 20 and 13 give
                ' 33.
                If Math.Abs(Val(FirstLastA(5)) + Val(SecondLastA(5))) = Val(drawart(1)) Then
                    BB(95) = 1
                End If
                If Math.Abs(Val(FirstLastA(5)) + Val(SecondLastA(5))) = Val(drawart(2)) Then
                    BB(96) = 1
                End If
                If Math.Abs(Val(FirstLastA(5)) + Val(SecondLastA(5))) = Val(drawart(3)) Then
                    BB(97) = 1
                End If
                If Math.Abs(Val(FirstLastA(5)) + Val(SecondLastA(5))) = Val(drawart(4)) Then
                    BB(98) = 1
                End If
                If Math.Abs(Val(FirstLastA(5)) + Val(SecondLastA(5))) = Val(drawart(5)) Then
                    BB(99) = 1
                End If
                ' The tens plus units digit of field 5, for example 4 + 8 = 12 for "48", is
                ' checked against fields 1, 3, 4 and 5.
                Dim FinalResults3 As Double = Math.Abs(Val(p(5)) + Val(q(5)))
                If FinalResults3 = Val(drawart(1)) OrElse
                    (FinalResults3) = Val(drawart(3)) OrElse
                    (FinalResults3) = Val(drawart(4)) OrElse
                    (FinalResults3) = Val(drawart(5)) OrElse
                    False Then
                    BB(100) = 1
                End If
                ' BB(101) stays clear only while SecondLastA(1) appears in none of fields 2 to 5,
                ' and BB(102) only while SecondLastA(2) appears in none of fields 3 to 5.
                Dim SL5_1 As Double = Val(SecondLastA(1))
                If SL5_1 = Val(drawart(2)) OrElse
                    SL5_1 = Val(drawart(3)) OrElse
                    SL5_1 = Val(drawart(4)) OrElse
                    SL5_1 = Val(drawart(5)) OrElse
                    False Then
                    BB(101) = 1
                End If
                Dim SL5_2 As Double = Val(SecondLastA(2))
                If SL5_2 = Val(drawart(3)) OrElse
                    SL5_2 = Val(drawart(4)) OrElse
                    SL5_2 = Val(drawart(5)) OrElse
                    False Then
                    BB(102) = 1
                End If
                Dim asd1 As Double = Math.Abs(Val(BothLastA(1)) + 10)
                If asd1 = Val(drawart(1)) OrElse
                    asd1 = Val(drawart(3)) OrElse
                    asd1 = Val(drawart(4)) OrElse
                    asd1 = Val(drawart(5)) OrElse
                    False Then
                    BB(104) = 1
                End If
                If CInt(Val(q(4)) & Val(p(4))) = Val(drawart(2)) Then
                    BB(105) = 1
                End If
                If Math.Abs(Val(p(2)) - Val(q(4))) = Val(drawart(1)) Then
                    BB(107) = 1
                End If
                ' The units digit of field n plus SecondLastA(n) equals field n only when
                ' SecondLastA(n) is ten times that field's tens digit, for example 20 for any
                ' field in the twenties. The zero check is needed because a value of 0 would match
                ' every field below 10.
                If Val(SecondLastA(1)) <> 0 AndAlso
                    Math.Abs(Val(q(1)) + Val(SecondLastA(1))) = Val(drawart(1)) Then
                    BB(109) = 1
                End If
                If Val(SecondLastA(2)) <> 0 AndAlso
                    Math.Abs(Val(q(2)) + Val(SecondLastA(2))) = Val(drawart(2)) Then
                    BB(110) = 1
                End If
                If Val(SecondLastA(3)) <> 0 AndAlso
                    Math.Abs(Val(q(3)) + Val(SecondLastA(3))) = Val(drawart(3)) Then
                    BB(111) = 1
                End If
                If Val(SecondLastA(4)) <> 0 AndAlso
                    Math.Abs(Val(q(4)) + Val(SecondLastA(4))) = Val(drawart(4)) Then
                    BB(112) = 1
                End If
                If Val(SecondLastA(5)) <> 0 AndAlso
                    Math.Abs(Val(q(5)) + Val(SecondLastA(5))) = Val(drawart(5)) Then
                    BB(113) = 1
                End If
                ' All of these are compared with field 2: BB(114) uses the sum of the first
                ' values, BB(115) their absolute difference, BB(117) the difference at position 2,
                ' and BB(116) BothLastA(4) minus 2.
                If Math.Abs(Val(FirstLastA(1)) + Val(SecondLastA(1))) = Val(drawart(2)) Then
                    BB(114) = 1
                End If
                If Math.Abs(Val(SecondLastA(1)) - Val(FirstLastA(1))) = Val(drawart(2)) Then
                    BB(115) = 1
                End If
                If Math.Abs(Val(BothLastA(4)) - 2) = Val(drawart(2)) Then
                    BB(116) = 1
                End If
                If Math.Abs(Val(SecondLastA(2)) - Val(FirstLastA(2))) = Val(drawart(2)) Then
                    BB(117) = 1
                End If
                Dim I3_1 As Integer = Val(q(4))
                Dim I3_2 As Integer = Val(q(1))
                If I3_1 = 0 Then
                    I3_1 = 1
                End If
                If I3_2 = 0 Then
                    I3_2 = 1
                End If
                If I3_1 = 0 AndAlso I3_2 = 0 Then
                    I3_1 = 1 : I3_2 = 0
                End If
                ' BB(120) needs the fourth SecondLastA and FirstLastA values to differ by exactly
                ' one while the first field is 1.
                If Math.Abs(Val(SecondLastA(4)) - Val(FirstLastA(4))) = 1 AndAlso
                    Val(drawart(1)) = 1 Then
                    BB(120) = 1
                End If
                If Val(p(1)) = 3 Then
                    BB(122) = 1
                End If
                ' The absolute value of SecondLastA(5) minus 2 equals 2 only for 0 or 4, so
                ' BB(128) needs one of those together with a fifth field ending in 2.
                If Math.Abs(Val(SecondLastA(5)) - 2) = 2 AndAlso
                    Val(q(5)) = 2 Then
                    BB(128) = 1
                End If
                ' Save1(n) is True when test n counts as passed. BB only ever holds 0 or 1 here,
                ' so conditions written as <= 1 always pass, and = 0 passes only when the test
                ' above did not fire; indices that no test sets stay 0 and pass.
                Save1(1) = If(BB(1) <= 1, True, False)
                Save1(2) = If(BB(2) <= 1, True, False)
                Save1(3) = If(BB(3) <= 1, True, False)
                Save1(4) = If(BB(4) <= 1, True, False)
                Save1(5) = If(BB(5) <= 1, True, False)
                Save1(6) = If(BB(6) <= 1, True, False)
                Save1(7) = If(BB(7) <= 1, True, False)
                Save1(8) = If(BB(8) <= 1, True, False)
                Save1(9) = If(BB(9) <= 1, True, False)
                Save1(10) = If(BB(10) <= 1, True, False)
                Save1(11) = If(BB(11) <= 1, True, False)
                Save1(12) = If(BB(12) <= 1, True, False)
                Save1(13) = If(BB(13) <= 1, True, False)
                Save1(14) = If(BB(14) <= 1, True, False)
                Save1(15) = If(BB(15) <= 1, True, False)
                Save1(16) = If(BB(16) <= 1, True, False)
                Save1(17) = If(BB(17) <= 1, True, False)
                Save1(18) = If(BB(18) <= 1, True, False)
                Save1(19) = If(BB(19) <= 1, True, False)
                Save1(20) = If(BB(20) <= 1, True, False)
                Save1(21) = If(BB(21) <= 1, True, False)
                Save1(22) = If(BB(22) <= 1, True, False)
                Save1(23) = If(BB(23) <= 1, True, False)
                Save1(24) = If(BB(24) <= 1, True, False)
                Save1(25) = If(BB(25) <= 1, True, False)
                Save1(26) = If(BB(26) <= 1, True, False)
                Save1(27) = If(BB(27) <= 1, True, False)
                Save1(28) = If(BB(28) <= 1, True, False)
                Save1(29) = If(BB(29) <= 1, True, False)
                Save1(30) = If(BB(30) <= 1, True, False)
                Save1(31) = If(BB(31) <= 1, True, False)
                Save1(32) = If(BB(32) <= 1, True, False)
                Save1(33) = If(BB(33) <= 1, True, False)
                Save1(34) = If(BB(34) = 0, True, False)
                Save1(35) = If(BB(35) = 0, True, False)
                Save1(36) = If(BB(36) = 0, True, False)
                Save1(37) = If(BB(37) = 0, True, False)
                Save1(38) = If(BB(38) = 0, True, False)
                Save1(39) = If(BB(39) = 0, True, False)
                Save1(40) = If(BB(40) = 0, True, False)
                Save1(41) = If(BB(41) = 0, True, False)
                Save1(42) = If(BB(42) = 0, True, False)
                Save1(43) = If(BB(43) = 0, True, False)
                Save1(44) = If(BB(44) = 0, True, False)
                Save1(45) = If(BB(45) = 0, True, False)
                Save1(46) = If(BB(46) = 0, True, False)
                Save1(47) = If(BB(47) = 0, True, False)
                Save1(48) = If(BB(48) = 0, True, False)
                Save1(49) = If(BB(49) = 0, True, False)
                Save1(50) = If(BB(50) = 0, True, False)
                Save1(51) = If(BB(51) = 0, True, False)
                Save1(52) = If(BB(52) = 0, True, False)
                Save1(53) = If(BB(53) = 0, True, False)
                Save1(54) = If(BB(54) = 0, True, False)
                Save1(55) = If(BB(55) = 0, True, False)
                Save1(56) = If(BB(56) = 0, True, False)
                Save1(57) = If(BB(57) = 0, True, False)
                Save1(58) = If(BB(58) = 0, True, False)
                Save1(59) = If(BB(59) = 0, True, False)
                Save1(60) = If(BB(60) = 0, True, False)
                Save1(61) = If(BB(61) <= 1, True, False)
                Save1(62) = If(BB(62) = 0, True, False)
                Save1(63) = If(BB(63) = 0, True, False)
                Save1(64) = If(BB(64) = 0, True, False)
                Save1(65) = If(BB(65) = 0, True, False)
                Save1(66) = If(BB(66) = 0, True, False)
                Save1(67) = If(BB(67) = 0, True, False)
                Save1(68) = If(BB(68) = 0, True, False)
                Save1(69) = If(BB(69) = 0, True, False)
                Save1(70) = If(BB(70) = 0, True, False)
                Save1(71) = If(BB(71) = 0, True, False)
                Save1(72) = If(BB(72) = 0, True, False)
                Save1(73) = If(BB(73) = 0, True, False)
                Save1(74) = If(BB(74) = 0, True, False)
                Save1(75) = If(BB(75) = 0, True, False)
                Save1(76) = If(BB(76) = 0, True, False)
                Save1(77) = If(BB(77) = 0, True, False)
                Save1(78) = If(BB(78) = 0, True, False)
                Save1(79) = If(BB(79) = 0, True, False)
                Save1(80) = If(BB(80) = 0, True, False)
                Save1(81) = If(BB(81) = 0, True, False)
                Save1(82) = If(BB(82) = 0, True, False)
                Save1(83) = If(BB(83) = 0, True, False)
                Save1(84) = If(BB(84) = 0, True, False)
                Save1(85) = If(BB(85) = 0, True, False)
                Save1(86) = If(BB(86) = 0, True, False)
                Save1(87) = If(BB(87) = 0, True, False)
                Save1(88) = If(BB(88) = 0, True, False)
                Save1(89) = If(BB(89) = 0, True, False)
                Save1(90) = If(BB(90) <= 1, True, False)
                Save1(91) = If(BB(91) = 0, True, False)
                Save1(92) = If(BB(92) = 0, True, False)
                Save1(93) = If(BB(93) = 0, True, False)
                Save1(94) = If(BB(94) <= 1, True, False)
                Save1(95) = If(BB(95) <= 1, True, False)
                Save1(96) = If(BB(96) = 0, True, False)
                Save1(97) = If(BB(97) = 0, True, False)
                Save1(98) = If(BB(98) = 0, True, False)
                Save1(99) = If(BB(99) = 0, True, False)
                Save1(100) = If(BB(100) <= 1, True, False)
                Save1(101) = If(BB(101) = 0, True, False)
                Save1(102) = If(BB(102) = 0, True, False)
                Save1(103) = If(BB(103) = 0, True, False)
                Save1(104) = If(BB(104) = 0, True, False)
                Save1(105) = If(BB(105) = 0, True, False)
                Save1(106) = If(BB(106) = 0, True, False)
                Save1(107) = If(BB(107) = 0, True, False)
                Save1(108) = If(BB(108) = 0, True, False)
                Save1(109) = If(BB(109) = 0, True, False)
                Save1(110) = If(BB(110) = 0, True, False)
                Save1(111) = If(BB(111) = 0, True, False)
                Save1(112) = If(BB(112) = 0, True, False)
                Save1(113) = If(BB(113) = 0, True, False)
                Save1(114) = If(BB(114) = 0, True, False)
                Save1(115) = If(BB(115) = 0, True, False)
                Save1(116) = If(BB(116) = 0, True, False)
                Save1(117) = If(BB(117) <= 1, True, False)
                Save1(118) = If(BB(118) = 0, True, False)
                Save1(119) = If(BB(119) = 0, True, False)
                Save1(120) = If(BB(120) = 0, True, False)
                Save1(121) = If(BB(121) = 0, True, False)
                Save1(122) = If(BB(122) <= 1, True, False)
                Save1(123) = If(BB(123) = 0, True, False)
                Save1(124) = If(BB(124) = 0, True, False)
                Save1(125) = If(BB(125) = 0, True, False)
                Save1(126) = If(BB(126) = 0, True, False)
                Save1(127) = If(BB(127) = 0, True, False)
                Save1(128) = If(BB(128) = 0, True, False)
                Save1(129) = If(BB(129) = 0, True, False)
                ' Skip_Total counts passes among the 129 conditions, so a line with no fired = 0
                ' condition scores 129; each failing index is written to the console.
                For x = 1 To 129
                    If Save1(x) = True Then
                        Skip_Total += 1
                    End If
                    If Save1(x) = False Then
                        Console.WriteLine($"Fail | Filter 9: {x}")
                    End If
                Next
                Console.WriteLine($"Skip Total | Filter 9: {Skip_Total}")

                ' With the skip option on, indices in the failed log are forced back to passed.
                ' Each logged line ends in a three-digit index such as "047", read as 47, and
                ' Distinct handles each index once. This runs after Skip_Total is counted, so it
                ' affects Skip_Total_TM and the test-mode log but not Skip_Total.
                If My.Forms.SetAnswersOptions.ckbSkipTestModeFailedAnswers.CheckState = CheckState.Checked Then
                    ' In test mode this log was cleared at the start and grows as failures are
                    ' appended below, so a later line sees the failures logged for earlier lines
                    ' of the same run.
                    Dim testModeFailedFile As String = $"{My.Application.Info.DirectoryPath}\Database\Previous\TestMode\Failed\Filter9.txt"
                    Dim testModeFailedNumbers As New List(Of String)()
                    Try
                        testModeFailedNumbers.AddRange(File.ReadAllLines(testModeFailedFile) _
                        .Where(Function(line) line.Length >= 3) _
                        .Select(Function(line) line.Substring(line.Length - 3)))

                        For Each number As String In testModeFailedNumbers.Distinct().ToArray()
                            For x = 1 To 129
                                If CInt(number) = x Then
                                    ' BB is never negative, so this sets Save1(x) to True for
                                    ' every listed index.
                                    Save1(x) = If(BB(x) >= 0, True, False)
                                End If
                            Next
                        Next
                    Catch e As Exception
                        Console.WriteLine("Error: " & e.Message)
                    End Try
                End If

                If Save1(x) = False Then
                    Console.Write($"Skip Total TM | Filter 9: {Skip_Total_TM}")
                End If
                ' While the failed log exists, each non-empty entry among the first z of mmPA is
                ' read with Val as a test index, so "12" becomes 12, and that test is forced to
                ' pass.
                If File.Exists($"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter9.txt") Then
                    For x = 1 To z
                        If mmPA(x) <> "" Then
                            Save1(Val(mmPA(x))) = True
                        End If
                    Next
                End If
                FilterN(9) = x
                ' Test mode appends one line per failed test to the failed log and one line per
                ' candidate to the other log. A failure line holds the padded pass count, the five
                ' fields and the padded test index, for example "112 03 17 22 41 48 047".
                If Test_Mode = True Then
                    For x = 1 To 129
                        If Save1(x) = False Then
                            ' yF pads the index to three digits: 5 becomes "005", 47 becomes
                            ' "047", and 120 stays "120". The skip-failed option depends on this
                            ' fixed width when it reads the last three characters.
                            If x <= 9 Then
                                yF = "00" & x
                            End If
                            If x > 9 AndAlso x <= 99 Then
                                yF = "0" & x
                            End If
                            If x > 99 Then
                                yF = x
                            End If
                            ' sF pads Skip_Total to at least two digits: 7 becomes "07", while 112
                            ' stays "112".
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
                                sF = Skip_Total
                            End If
                            Dim FilterFailed As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter9.txt"
                            Using writer As New StreamWriter(FilterFailed, True)
                                writer.Write(sF & " " & drawart(1) & " " & drawart(2) & " " & drawart(3) & " " & drawart(4) & " " & drawart(5) & " " & yF & vbCrLf)
                                writer.Close()
                            End Using
                        End If
                    Next
                    ' The same padding is computed again for the per-candidate line, which is
                    ' written whether or not this line failed any test.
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
                        sF = Skip_Total
                    End If
                    Dim FilterPassed As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter9.txt"
                    Using writer As New StreamWriter(FilterPassed, True)
                        writer.Write(sF & " " & drawart(1) & " " & drawart(2) & " " & drawart(3) & " " & drawart(4) & " " & drawart(5) & vbCrLf)
                        writer.Close()
                    End Using
                End If
                ' With automatic answers on and chkBoxSL checked, this line's pass count is stored
                ' in SATM(9) and ASAF is set.
                If AutoSetA = True AndAlso FrmPBFS.chkBoxSL.CheckState = CheckState.Checked Then
                    SATM(9) = Skip_Total
                    ASAF = True
                End If
                ' For a first field valued 1 to 51, the last y whose A9 entry equals that value
                ' sets sAF9: from pac9 in cycle mode, or from asCount9 in count mode. When both
                ' boxes are checked, the count setting is written last and wins. A first field
                ' outside 1 to 51 leaves sAF9 unchanged.
                If My.Forms.SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked OrElse My.Forms.SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                    For x = 1 To 51
                        For y = 1 To 300
                            If Val(drawart(1)) = x AndAlso x = Val(A9(y)) Then
                                If My.Forms.SetAnswersOptions.ckBoxAutoSetAnswersCycle.CheckState = CheckState.Checked Then
                                    My.Forms.SetAnswers.sAF9.Text = Val(pac9(y))
                                End If
                                If My.Forms.SetAnswersOptions.ckBoxAutoSetAnswersCount.CheckState = CheckState.Checked Then
                                    My.Forms.SetAnswers.sAF9.Text = Val(asCount9)
                                End If
                            End If
                        Next y
                    Next x
                End If
                ' Skip_Total_TM counts 65 selected conditions, read after the forced overrides
                ' above; the match test needs 64 of them, so at most one may fail.
                If Save1(34) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(35) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(36) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(37) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(38) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(39) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(40) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(41) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(42) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(43) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(44) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(45) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(46) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(48) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(49) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(50) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(51) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(52) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(53) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(55) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(56) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(57) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(58) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(60) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(61) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(62) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(63) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(65) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(66) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(67) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(68) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(69) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(70) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(75) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(76) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(78) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(79) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(80) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(82) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(92) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(93) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(98) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(99) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(101) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(102) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(103) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(106) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(108) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(109) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(110) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(111) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(112) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(113) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(114) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(115) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(118) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(119) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(120) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(121) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(123) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(124) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(125) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(126) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(127) = True Then
                    Skip_Total_TM += 1
                End If
                If Save1(128) = True Then
                    Skip_Total_TM += 1
                End If
                Console.WriteLine($"Skip Total TM (Filter 9): {Skip_Total_TM}")

                ' A line is kept when Skip_Total lies within sAF9 to sAF9b inclusive and
                ' Skip_Total_TM reaches 64. With limits 120 and 129, a line passing 125 conditions
                ' and 65 of the subset is kept, but one passing 119 is not.
                If Skip_Total >= CInt(My.Forms.SetAnswers.sAF9.Text) AndAlso Skip_Total <= CInt(My.Forms.SetAnswers.sAF9b.Text) AndAlso Skip_Total_TM >= 64 Then
                    Next_File = True
                    FrmPBFS.lblMatch.Text = "Match"
                    ResultsSave += 1
                    ' Kept lines are buffered in Result9 in read order and written only after the
                    ' whole file has been read, so a run stopped during reading writes no results.
                    Result9(ResultsSave) = $"{drawart(1)} {drawart(2)} {drawart(3)} {drawart(4)} {drawart(5)} {drawart(6)}"
                    With FrmPBFS
                        .Ft += 1
                        .lblFT.Text = .Ft
                    End With
                Else
                    ' Fnm and its label count rejected lines, and the displayed remaining count
                    ' drops by one for each.
                    Fnm += 1
                    FrmPBFS.lblMatch.Text = "No Match"
                    FrmPBFS.lblFNM.Text = Fnm
                    FrmPBFS.lblDT.Text = Val(FrmPBFS.lblDT.Text) - 1
                End If
                ' Flags, Save1 and both counters are cleared for the next line. BB lives for the
                ' whole run, so without this a flag set by one line would carry into every later
                ' line.
                Skip_Total = 0
                Skip_Total_TM = 0
                For x = 1 To 129
                    Save1(x) = False
                    BB(x) = 0 ' Reset the value of BB to 0
                    TestModeAF(x) = 0
                Next
                x = 0
                ' Every 120th line, the progress bar, taskbar and labels are refreshed and
                ' DoEvents lets the form repaint; at 1200 of 6000 lines the display reads 20%.
                ' Refreshing only periodically keeps the loop from spending its time on the form.
                If i Mod 120 = 0 Then
                    With FrmPBFS.PBarMain
                        .Maximum = FileLength
                        .Minimum = 0
                        .Value = i
                        TaskbarManager.Instance.SetProgressValue(i, .Maximum)
                    End With
                    FrmPBFS.lblB1.Text = drawart(1)
                    FrmPBFS.lblB2.Text = drawart(2)
                    FrmPBFS.lblB3.Text = drawart(3)
                    FrmPBFS.lblB4.Text = drawart(4)
                    FrmPBFS.lblB5.Text = drawart(5)
                    FrmPBFS.lblB6.Text = drawart(6)
                    FrmPBFS.lblRemaining_Time.Text = $"Remaining Time: {SecsHhmmss(Remain_Time)}"
                    FrmPBFS.percentage.Text = $"{CInt((i / FileLength) * 100)}%" 'I/TOTAL
                    FrmPBFS.percent9.Text = $"Running {FrmPBFS.percentage.Text}" 'I/TOTAL
                    FrmPBFS.Label5.Text = $"Running Filter... ({FrmPBFS.percentage.Text}) Complete"
                    My.Application.DoEvents()
                End If
            Loop
        End Using
        ' With no kept lines, filterFile is pointed back at the previous stage's file, for example
        ' lotto_filter2.txt for FilterNumber 3, and nothing is written.
        If ResultsSave = 0 Then
            filterFile = $"lotto_filter{CInt(CStr(FilterNumber - 1))}.txt"
        End If
        ' Kept lines are appended one per line, and each slot is cleared once written. The labels
        ' show progress, so 50 of 200 written reads 25%, and DoEvents runs every 100 lines.
        If SaveACF = False AndAlso Test_Mode = False AndAlso ResultsSave <> 0 Then
            FrmPBFS.lblMatch.Text = "(Please Wait...)"
            Using writer As New StreamWriter($"{Path}{FilterFileSave}", True)
                For x = 1 To ResultsSave
                    FrmPBFS.percent9.Text = $"Saving {CInt((x / ResultsSave) * 100)}%" 'I/TOTAL
                    FrmPBFS.Label5.Text = $"Saving Results... {CInt((x / ResultsSave) * 100)}%"
                    With FrmPBFS.PBarMain
                        .Maximum = ResultsSave
                        .Minimum = 0
                        .Value = x
                    End With
                    writer.WriteLine(Result9(x))
                    Result9(x) = Nothing
                    If x Mod 100 = 0 Then
                        My.Application.DoEvents()
                    End If
                Next
            End Using
        End If
        FrmPBFS.lblMatch.Text = "(Please Wait...)"
        FrmPBFS.Label5.Text = "Cleaning..."
        FrmPBFS.percent9.Text = "Cleaning..."
        My.Application.DoEvents()
        ' Releasing the line arrays before the forced collection below lets their memory be
        ' reclaimed before the next stage allocates its own.
        array9 = Nothing
        Result9 = Nothing
        BB = Nothing
        End If

        ' Runs on every path that did not exit early: the form shows the finished state, and the
        ' next step is chosen from the remaining count and the run mode.
        With FrmPBFS
            .ChkFilter9.Enabled = True
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .WaitC9.Visible = False
            .picCheck09.Visible = True
            .percent9.Text = "Finished"
            ' Clears the taskbar progress set during reading so that no bar is left showing after
            ' the stage ends.
            TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)
            GC.Collect()
            GC.WaitForPendingFinalizers()
            Dim remainingAtEnd As String = .lblDT.Text
            ' When lines were kept in a normal run, FilterNumber advances and CmdStartm_Click
            ' starts the next stage.
            If remainingAtEnd <> "0" AndAlso SaveACF = False AndAlso Test_Mode = False Then
                FilterNumber += 1
                .CmdStartm_Click(Nothing, EventArgs.Empty)
            End If
            ' SaveACF and test mode always advance and restart, whatever the remaining count. The
            ' two restart conditions never both hold, because the first requires both modes to be
            ' off.
            If SaveACF = True OrElse Test_Mode = True Then
                FilterNumber += 1
                .CmdStartm_Click(Nothing, EventArgs.Empty)
            End If
            ' Nothing kept: with AutoRun on, the stage retries from the original source with the
            ' lower limit sAF9 reduced by one, for example 118 to 117, which widens the accepted
            ' range. At 0 it stops and re-enables the controls instead.
            If remainingAtEnd = "0" Then
                If My.Settings.AutoRun = True Then
                    filterFile = SaveFilterFile
                    If CInt(My.Forms.SetAnswers.sAF9.Text) = 0 Then
                        .EnableControlsFR()
                        filterFile = "Smart_List.txt"
                        Exit Sub
                    End If
                    Dim sAf9 As Integer = CInt(My.Forms.SetAnswers.sAF9.Text)
                    sAf9 -= 1
                    My.Forms.SetAnswers.sAF9.Text = CStr(sAf9)
                    ' The file is deleted first because the writer appends, so afterwards it holds
                    ' only the new limit value.
                    Dim sAf9File As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf9.txt")
                    If File.Exists(sAf9File) Then
                        File.Delete(sAf9File)
                    End If
                    Dim filePath As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", "Answers", "sAf9.txt")
                    Using writer As New StreamWriter(filePath, True)
                        writer.Write(sAf9)
                    End Using
                    FrmPBFS.ChkFilter9.Checked = True
                    filterFile = SaveFilterFile
                    FrmPBFS.CmdStartm_Click(Nothing, EventArgs.Empty)
                Else
                    ' Without AutoRun the run ends here: the controls are re-enabled and the
                    ' source name returns to Smart_List.txt.
                    .EnableControlsFR()
                    filterFile = "Smart_List.txt"
                End If
            End If
        End With
    End Sub

End Class
End Namespace
