' Builds a grid that shows, for each line of the AllTestMode.txt history file, its adjacent-pair
' values and how many lines in the whole file share each pair, and lets the user save, print or
' hide that grid. The da method reads the file twice. The first pass stores a joined key for every
' pair on every line. The second pass rebuilds the current line's keys, counts matches against the
' stored keys and adds one grid row per line. The Save and Print handlers only read what da
' already put into dgvMCABSNR, so da must run first or they output an empty grid.
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
''' <summary>
''' Form that owns dgvMCABSNR. Only da fills it; the button handlers and the PrintPage handler read
''' it back out.
''' </summary>
Public Class frmTwoTwoNoRepeat
    ' Initialize PrintDocument object
    Private WithEvents printDocument As New PrintDocument()
    ''' <summary>
    ''' Index of the first grid row the next PrintPage call draws. btnPrint_Click resets it to 0
    ''' before each job; PrintPage moves it forward when a page fills and sets it back to 0 after
    ''' the last row.
    ''' </summary>
    Private printRowIndex As Integer = 0

    ' Initialize PrintDialog object
    Private ReadOnly printDialog As New PrintDialog()

    ''' <summary>
    ''' Output path used by the Save button, in the same folder as the AllTestMode.txt source that
    ''' da reads. The save writes over any existing file with this name.
    ''' </summary>
    Private ReadOnly fileName As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/TwoTwoNoRepeat.txt"
    ''' <summary>
    ''' Reads the fixed-width lines of AllTestMode.txt, splits each into fields by character
    ''' position and turns neighbouring fields into pair keys. For each line, it counts how many
    ''' lines share each pair, then appends one grid row per line in file order.
    ''' </summary>
    Public Sub da()
        Dim sourceFile As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/AllTestMode.txt"
        ' Count comes from DbCountFailed for the same file name, and nothing runs unless it is
        ' positive. ray is sized 0 To Count and filled from index 1, so the file must not hold
        ' more lines than Count.
        Dim Count As Integer = DbCountFailed("AllTestMode.txt")
        If Count > 0 Then
            ' The per-pair arrays below are filled from index 1 to match ray. Their upper bounds
            ' of 10000 and 100000 cap how many lines one run can index.
            Dim ray(0 To Count) As String
            ' matchCountN(i) holds, for line i, how many lines have the same key for pair N. Each
            ' array is used only within this call and starts at zero.
            Dim matchCount1(10000) As Integer
            Dim matchCount2(10000) As Integer
            Dim matchCount3(10000) As Integer
            Dim matchCount4(10000) As Integer
            Dim matchCount5(10000) As Integer
            Dim matchCount6(10000) As Integer
            Dim matchCount7(10000) As Integer
            Dim matchCount8(10000) As Integer
            Dim matchCount9(10000) As Integer
            Dim matchCount10(10000) As Integer
            Dim matchCount11(10000) As Integer
            Dim matchCount12(10000) As Integer
            Dim matchCount13(10000) As Integer
            Dim matchCount14(10000) As Integer
            Dim matchCount15(10000) As Integer
            Dim matchCount16(10000) As Integer
            Dim matchCount17(10000) As Integer
            Dim matchCount18(10000) As Integer
            Dim matchCount19(10000) As Integer
            Dim matchCount20(10000) As Integer
            Dim matchCount21(10000) As Integer
            Dim matchCount22(10000) As Integer
            Dim matchCount23(10000) As Integer
            Dim matchCount24(10000) As Integer
            Dim matchCount25(10000) As Integer
            ' lineKeyN(x) is the key of pair N on line x from the first pass. These arrays must be
            ' complete for every line before any counting starts.
            Dim lineKey1(10000) As String
            Dim lineKey2(10000) As String
            Dim lineKey3(10000) As String
            Dim lineKey4(10000) As String
            Dim lineKey5(10000) As String
            Dim lineKey6(10000) As String
            Dim lineKey7(10000) As String
            Dim lineKey8(10000) As String
            Dim lineKey9(10000) As String
            Dim lineKey10(10000) As String
            Dim lineKey11(10000) As String
            Dim lineKey12(10000) As String
            Dim lineKey13(10000) As String
            Dim lineKey14(10000) As String
            Dim lineKey15(10000) As String
            Dim lineKey16(10000) As String
            Dim lineKey17(10000) As String
            Dim lineKey18(10000) As String
            Dim lineKey19(10000) As String
            Dim lineKey20(10000) As String
            Dim lineKey21(10000) As String
            Dim lineKey22(10000) As String
            Dim lineKey23(10000) As String
            Dim lineKey24(10000) As String
            Dim lineKey25(10000) As String
            Dim lineKey26(10000) As String
            ' currentKeyN keeps only the line being processed, always in slot N. Each new line of
            ' the second pass overwrites that slot.
            Dim currentKey1(100000) As String
            Dim currentKey2(100000) As String
            Dim currentKey3(100000) As String
            Dim currentKey4(100000) As String
            Dim currentKey5(100000) As String
            Dim currentKey6(100000) As String
            Dim currentKey7(100000) As String
            Dim currentKey8(100000) As String
            Dim currentKey9(100000) As String
            Dim currentKey10(100000) As String
            Dim currentKey11(100000) As String
            Dim currentKey12(100000) As String
            Dim currentKey13(100000) As String
            Dim currentKey14(100000) As String
            Dim currentKey15(100000) As String
            Dim currentKey16(100000) As String
            Dim currentKey17(100000) As String
            Dim currentKey18(100000) As String
            Dim currentKey19(100000) As String
            Dim currentKey20(100000) As String
            Dim currentKey21(100000) As String
            Dim currentKey22(100000) As String
            Dim currentKey23(100000) As String
            Dim currentKey24(100000) As String
            Dim currentKey25(100000) As String
            ' pairTextN(i) is the readable form of pair N on line i, with a space between the two
            ' numbers, for the Answers columns of the grid.
            Dim pairText1(100000) As String
            Dim pairText2(100000) As String
            Dim pairText3(100000) As String
            Dim pairText4(100000) As String
            Dim pairText5(100000) As String
            Dim pairText6(100000) As String
            Dim pairText7(100000) As String
            Dim pairText8(100000) As String
            Dim pairText9(100000) As String
            Dim pairText10(100000) As String
            Dim pairText11(100000) As String
            Dim pairText12(100000) As String
            Dim pairText13(100000) As String
            Dim pairText14(100000) As String
            Dim pairText15(100000) As String
            Dim pairText16(100000) As String
            Dim pairText17(100000) As String
            Dim pairText18(100000) As String
            Dim pairText19(100000) As String
            Dim pairText20(100000) As String
            Dim pairText21(100000) As String
            Dim pairText22(100000) As String
            Dim pairText23(100000) As String
            Dim pairText24(100000) As String
            Dim pairText25(100000) As String

            ' First pass: read every line once and record its pair keys. The file is opened again
            ' below, so the counts can compare each line against all lines, including later ones.
            Using FileReader As New System.IO.StreamReader(sourceFile)
                ' i is reset to 0 so the first line read lands at index 1. All the per-line arrays
                ' use that numbering, and the count loop runs x from 1 to Count.
                i = 0
                While FileReader.Peek >= 0
                    i += 1
                    ray(i) = FileReader.ReadLine
                    ' Fields are cut by fixed character positions, not by separators. Most fields
                    ' are 3 characters wide, but fields 1, 9, 18, 21, 25, 28 and 29 take 4. Val
                    ' then drops the padding, so " 5 " becomes 5.
                    Dim barray(29) As String
                    barray(29) = Mid(ray(i), 137, 4)
                    barray(28) = Mid(ray(i), 133, 4)
                    barray(27) = Mid(ray(i), 128, 3)
                    barray(26) = Mid(ray(i), 123, 3)
                    barray(25) = Mid(ray(i), 118, 4)
                    barray(24) = Mid(ray(i), 113, 3)
                    barray(23) = Mid(ray(i), 108, 3)
                    barray(22) = Mid(ray(i), 103, 3)
                    barray(21) = Mid(ray(i), 99, 4)
                    barray(20) = Mid(ray(i), 94, 3)
                    barray(19) = Mid(ray(i), 89, 3)
                    barray(18) = Mid(ray(i), 84, 4)
                    barray(17) = Mid(ray(i), 79, 3)
                    barray(16) = Mid(ray(i), 74, 3)
                    barray(15) = Mid(ray(i), 69, 3)
                    barray(14) = Mid(ray(i), 64, 3)
                    barray(13) = Mid(ray(i), 59, 3)
                    barray(12) = Mid(ray(i), 54, 3)
                    barray(11) = Mid(ray(i), 49, 3)
                    barray(10) = Mid(ray(i), 44, 3)
                    barray(9) = Mid(ray(i), 40, 4)
                    barray(8) = Mid(ray(i), 35, 3)
                    barray(7) = Mid(ray(i), 30, 3)
                    barray(6) = Mid(ray(i), 26, 3)
                    barray(5) = Mid(ray(i), 21, 3)
                    barray(4) = Mid(ray(i), 16, 3)
                    barray(3) = Mid(ray(i), 11, 3)
                    barray(2) = Mid(ray(i), 6, 3)
                    barray(1) = Mid(ray(i), 1, 4)
                    ' A key is the two Val results joined with no separator. For example, fields 5
                    ' and 12 give the key "512", which the count loop compares as a string.
                    lineKey1(i) = Val(barray(1)) & Val(barray(2))
                    lineKey2(i) = Val(barray(2)) & Val(barray(3))
                    lineKey3(i) = Val(barray(3)) & Val(barray(4))
                    lineKey4(i) = Val(barray(4)) & Val(barray(5))
                    lineKey5(i) = Val(barray(5)) & Val(barray(6))
                    lineKey6(i) = Val(barray(6)) & Val(barray(7))
                    lineKey7(i) = Val(barray(7)) & Val(barray(8))
                    lineKey8(i) = Val(barray(8)) & Val(barray(9))
                    lineKey9(i) = Val(barray(9)) & Val(barray(10))
                    lineKey10(i) = Val(barray(10)) & Val(barray(11))
                    lineKey11(i) = Val(barray(11)) & Val(barray(12))
                    lineKey12(i) = Val(barray(12)) & Val(barray(13))
                    lineKey13(i) = Val(barray(13)) & Val(barray(14))
                    lineKey14(i) = Val(barray(14)) & Val(barray(15))
                    lineKey15(i) = Val(barray(15)) & Val(barray(16))
                    lineKey16(i) = Val(barray(16)) & Val(barray(17))
                    lineKey17(i) = Val(barray(17)) & Val(barray(18))
                    lineKey18(i) = Val(barray(18)) & Val(barray(19))
                    lineKey19(i) = Val(barray(19)) & Val(barray(20))
                    lineKey20(i) = Val(barray(20)) & Val(barray(21))
                    lineKey21(i) = Val(barray(21)) & Val(barray(22))
                    lineKey22(i) = Val(barray(22)) & Val(barray(23))
                    lineKey23(i) = Val(barray(23)) & Val(barray(24))
                    lineKey24(i) = Val(barray(24)) & Val(barray(25))
                    lineKey25(i) = Val(barray(25)) & Val(barray(26))
                    lineKey26(i) = Val(barray(26)) & Val(barray(27))
                    lineKey26(i) = Val(barray(27)) & Val(barray(28))
                    lineKey26(i) = Val(barray(28)) & Val(barray(29))

                End While
            End Using

            ' Second pass over the same file: the fields are parsed again with the same positions,
            ' so the current line's keys are built exactly like the stored ones.
            Using FileReader As New System.IO.StreamReader(sourceFile)
                ' x is set here but is reassigned by the For loop further down before it is read.
                i = 0
                x = 1
                While FileReader.Peek >= 0
                    i += 1
                    ray(i) = FileReader.ReadLine
                    Dim barray(29) As String
                    barray(29) = Mid(ray(i), 137, 4)
                    barray(28) = Mid(ray(i), 133, 4)
                    barray(27) = Mid(ray(i), 128, 3)
                    barray(26) = Mid(ray(i), 123, 3)
                    barray(25) = Mid(ray(i), 118, 4)
                    barray(24) = Mid(ray(i), 113, 3)
                    barray(23) = Mid(ray(i), 108, 3)
                    barray(22) = Mid(ray(i), 103, 3)
                    barray(21) = Mid(ray(i), 99, 4)
                    barray(20) = Mid(ray(i), 94, 3)
                    barray(19) = Mid(ray(i), 89, 3)
                    barray(18) = Mid(ray(i), 84, 4)
                    barray(17) = Mid(ray(i), 79, 3)
                    barray(16) = Mid(ray(i), 74, 3)
                    barray(15) = Mid(ray(i), 69, 3)
                    barray(14) = Mid(ray(i), 64, 3)
                    barray(13) = Mid(ray(i), 59, 3)
                    barray(12) = Mid(ray(i), 54, 3)
                    barray(11) = Mid(ray(i), 49, 3)
                    barray(10) = Mid(ray(i), 44, 3)
                    barray(9) = Mid(ray(i), 40, 4)
                    barray(8) = Mid(ray(i), 35, 3)
                    barray(7) = Mid(ray(i), 30, 3)
                    barray(6) = Mid(ray(i), 26, 3)
                    barray(5) = Mid(ray(i), 21, 3)
                    barray(4) = Mid(ray(i), 16, 3)
                    barray(3) = Mid(ray(i), 11, 3)
                    barray(2) = Mid(ray(i), 6, 3)
                    barray(1) = Mid(ray(i), 1, 4)
                    ' The current line's keys go into fixed slots, not index i, because the count
                    ' loop below only needs the line being processed.
                    currentKey1(1) = Val(barray(1)) & Val(barray(2))
                    currentKey2(2) = Val(barray(2)) & Val(barray(3))
                    currentKey3(3) = Val(barray(3)) & Val(barray(4))
                    currentKey4(4) = Val(barray(4)) & Val(barray(5))
                    currentKey5(5) = Val(barray(5)) & Val(barray(6))
                    currentKey6(6) = Val(barray(6)) & Val(barray(7))
                    currentKey7(7) = Val(barray(7)) & Val(barray(8))
                    currentKey8(8) = Val(barray(8)) & Val(barray(9))
                    currentKey9(9) = Val(barray(9)) & Val(barray(10))
                    currentKey10(10) = Val(barray(10)) & Val(barray(11))
                    currentKey11(11) = Val(barray(11)) & Val(barray(12))
                    currentKey12(12) = Val(barray(12)) & Val(barray(13))
                    currentKey13(13) = Val(barray(13)) & Val(barray(14))
                    currentKey14(14) = Val(barray(14)) & Val(barray(15))
                    currentKey15(15) = Val(barray(15)) & Val(barray(16))
                    currentKey16(16) = Val(barray(16)) & Val(barray(17))
                    currentKey17(17) = Val(barray(17)) & Val(barray(18))
                    currentKey18(18) = Val(barray(18)) & Val(barray(19))
                    currentKey19(19) = Val(barray(19)) & Val(barray(20))
                    currentKey20(20) = Val(barray(20)) & Val(barray(21))
                    currentKey21(21) = Val(barray(21)) & Val(barray(22))
                    currentKey22(22) = Val(barray(22)) & Val(barray(23))
                    currentKey23(23) = Val(barray(23)) & Val(barray(24))
                    currentKey24(24) = Val(barray(24)) & Val(barray(25))
                    currentKey25(25) = Val(barray(26)) & Val(barray(27))
                    currentKey25(25) = Val(barray(27)) & Val(barray(28))
                    currentKey25(25) = Val(barray(28)) & Val(barray(29))
                    currentKey25(25) = Val(barray(25)) & Val(barray(26))

                    ' Display text for each pair, e.g. fields 5 and 12 become "5 12". It is stored
                    ' by line index, so the grid row below can pick up line i's values.
                    pairText1(i) = Val(barray(1)) & " " & Val(barray(2))
                    pairText2(i) = Val(barray(2)) & " " & Val(barray(3))
                    pairText3(i) = Val(barray(3)) & " " & Val(barray(4))
                    pairText4(i) = Val(barray(4)) & " " & Val(barray(5))
                    pairText5(i) = Val(barray(5)) & " " & Val(barray(6))
                    pairText6(i) = Val(barray(6)) & " " & Val(barray(7))
                    pairText7(i) = Val(barray(7)) & " " & Val(barray(8))
                    pairText8(i) = Val(barray(8)) & " " & Val(barray(9))
                    pairText9(i) = Val(barray(9)) & " " & Val(barray(10))
                    pairText10(i) = Val(barray(10)) & " " & Val(barray(11))
                    pairText11(i) = Val(barray(11)) & " " & Val(barray(12))
                    pairText12(i) = Val(barray(12)) & " " & Val(barray(13))
                    pairText13(i) = Val(barray(13)) & " " & Val(barray(14))
                    pairText14(i) = Val(barray(14)) & " " & Val(barray(15))
                    pairText15(i) = Val(barray(15)) & " " & Val(barray(16))
                    pairText16(i) = Val(barray(16)) & " " & Val(barray(17))
                    pairText17(i) = Val(barray(17)) & " " & Val(barray(18))
                    pairText18(i) = Val(barray(18)) & " " & Val(barray(19))
                    pairText19(i) = Val(barray(19)) & " " & Val(barray(20))
                    pairText20(i) = Val(barray(20)) & " " & Val(barray(21))
                    pairText21(i) = Val(barray(21)) & " " & Val(barray(22))
                    pairText22(i) = Val(barray(22)) & " " & Val(barray(23))
                    pairText23(i) = Val(barray(23)) & " " & Val(barray(24))
                    pairText24(i) = Val(barray(24)) & " " & Val(barray(25))
                    pairText25(i) = Val(barray(26)) & " " & Val(barray(27))
                    pairText25(i) = Val(barray(27)) & " " & Val(barray(28))
                    pairText25(i) = Val(barray(28)) & " " & Val(barray(29))
                    pairText25(i) = Val(barray(25)) & " " & Val(barray(26))

                    ' Compares line i against every stored line, including itself. A line always
                    ' matches its own key, so a count of 1 means no other line shares that pair.
                    ' This loop runs Count times for each of Count lines.
                    For x = 1 To Count
                        If lineKey1(x) = currentKey1(1) Then
                            matchCount1(i) += 1
                        End If
                        If lineKey2(x) = currentKey2(2) Then
                            matchCount2(i) += 1
                        End If
                        If lineKey3(x) = currentKey3(3) Then
                            matchCount3(i) += 1
                        End If
                        If lineKey4(x) = currentKey4(4) Then
                            matchCount4(i) += 1
                        End If
                        If lineKey5(x) = currentKey5(5) Then
                            matchCount5(i) += 1
                        End If
                        If lineKey6(x) = currentKey6(6) Then
                            matchCount6(i) += 1
                        End If
                        If lineKey7(x) = currentKey7(7) Then
                            matchCount7(i) += 1
                        End If
                        If lineKey8(x) = currentKey8(8) Then
                            matchCount8(i) += 1
                        End If
                        If lineKey9(x) = currentKey9(9) Then
                            matchCount9(i) += 1
                        End If
                        If lineKey10(x) = currentKey10(10) Then
                            matchCount10(i) += 1
                        End If
                        If lineKey11(x) = currentKey11(11) Then
                            matchCount11(i) += 1
                        End If
                        If lineKey12(x) = currentKey12(12) Then
                            matchCount12(i) += 1
                        End If
                        If lineKey13(x) = currentKey13(13) Then
                            matchCount13(i) += 1
                        End If
                        If lineKey14(x) = currentKey14(14) Then
                            matchCount14(i) += 1
                        End If
                        If lineKey15(x) = currentKey15(15) Then
                            matchCount15(i) += 1
                        End If
                        If lineKey16(x) = currentKey16(16) Then
                            matchCount16(i) += 1
                        End If
                        If lineKey17(x) = currentKey17(17) Then
                            matchCount17(i) += 1
                        End If
                        If lineKey18(x) = currentKey18(18) Then
                            matchCount18(i) += 1
                        End If
                        If lineKey19(x) = currentKey19(19) Then
                            matchCount19(i) += 1
                        End If
                        If lineKey20(x) = currentKey20(20) Then
                            matchCount20(i) += 1
                        End If
                        If lineKey21(x) = currentKey21(21) Then
                            matchCount21(i) += 1
                        End If
                        If lineKey22(x) = currentKey22(22) Then
                            matchCount22(i) += 1
                        End If
                        If lineKey23(x) = currentKey23(23) Then
                            matchCount23(i) += 1
                        End If
                        If lineKey24(x) = currentKey24(24) Then
                            matchCount24(i) += 1
                        End If
                        If lineKey25(x) = currentKey25(25) Then
                            matchCount25(i) += 1
                        End If
                    Next
                    matchCount1.Distinct()
                    matchCount2.Distinct()
                    matchCount3.Distinct()
                    matchCount4.Distinct()
                    matchCount5.Distinct()
                    matchCount6.Distinct()
                    matchCount7.Distinct()
                    matchCount8.Distinct()
                    matchCount9.Distinct()
                    matchCount10.Distinct()
                    matchCount11.Distinct()
                    matchCount12.Distinct()
                    matchCount13.Distinct()
                    matchCount14.Distinct()
                    matchCount15.Distinct()
                    matchCount16.Distinct()
                    matchCount17.Distinct()
                    matchCount18.Distinct()
                    matchCount19.Distinct()
                    matchCount20.Distinct()
                    matchCount21.Distinct()
                    matchCount22.Distinct()
                    matchCount23.Distinct()
                    matchCount24.Distinct()
                    matchCount25.Distinct()


                    pairText1.Distinct()
                    pairText2.Distinct()
                    pairText3.Distinct()
                    pairText4.Distinct()
                    pairText5.Distinct()
                    pairText6.Distinct()
                    pairText7.Distinct()
                    pairText8.Distinct()
                    pairText9.Distinct()
                    pairText10.Distinct()
                    pairText11.Distinct()
                    pairText12.Distinct()
                    pairText13.Distinct()
                    pairText14.Distinct()
                    pairText15.Distinct()
                    pairText16.Distinct()
                    pairText17.Distinct()
                    pairText18.Distinct()
                    pairText19.Distinct()
                    pairText20.Distinct()
                    pairText21.Distinct()
                    pairText22.Distinct()
                    pairText23.Distinct()
                    pairText24.Distinct()
                    pairText25.Distinct()

                    ' The grid is set up and filled inside the read loop, so each processed line
                    ' becomes a row before the next line is read.
                    With dgvMCABSNR
                        .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)

                        ' Fifty columns hold 25 pairs, each as a count column followed by a text
                        ' column. The columns are named each time a line is processed, with the
                        ' same values every time.
                        .ColumnCount = 50

                        .Columns(0).Name = "Filters: (1-2)"
                        .Columns(1).Name = "Answers: "
                        .Columns(2).Name = "Filters: (2-3)"
                        .Columns(3).Name = "Answers: "
                        .Columns(4).Name = "Filters: (3-4)"
                        .Columns(5).Name = "Answers: "
                        .Columns(6).Name = "Filters: (4-5)"
                        .Columns(7).Name = "Answers: "
                        .Columns(8).Name = "Filters: (5-6)"
                        .Columns(9).Name = "Answers: "
                        .Columns(10).Name = "Filters: (6-7)"
                        .Columns(11).Name = "Answers: "
                        .Columns(12).Name = "Filters: (7-8)"
                        .Columns(13).Name = "Answers: "
                        .Columns(14).Name = "Filters: (8-9)"
                        .Columns(15).Name = "Answers: "
                        .Columns(16).Name = "Filters: (9-10)"
                        .Columns(17).Name = "Answers: "
                        .Columns(18).Name = "Filters: (10-11)"
                        .Columns(19).Name = "Answers: "
                        .Columns(20).Name = "Filters: (11-12)"
                        .Columns(21).Name = "Answers: "
                        .Columns(22).Name = "Filters: (12-13)"
                        .Columns(23).Name = "Answers: "
                        .Columns(24).Name = "Filters: (13-14)"
                        .Columns(25).Name = "Answers: "
                        .Columns(26).Name = "Filters: (14-15)"
                        .Columns(27).Name = "Answers: "
                        .Columns(28).Name = "Filters: (15-16)"
                        .Columns(29).Name = "Answers: "
                        .Columns(30).Name = "Filters: (16-17)"
                        .Columns(31).Name = "Answers: "
                        .Columns(32).Name = "Filters: (17-18)"
                        .Columns(33).Name = "Answers: "
                        .Columns(34).Name = "Filters: (18-19)"
                        .Columns(35).Name = "Answers: "
                        .Columns(36).Name = "Filters: (19-20)"
                        .Columns(37).Name = "Answers: "
                        .Columns(38).Name = "Filters: (20-21)"
                        .Columns(39).Name = "Answers: "
                        .Columns(40).Name = "Filters: (21-22)"
                        .Columns(41).Name = "Answers: "
                        .Columns(42).Name = "Filters: (22-23)"
                        .Columns(43).Name = "Answers: "
                        .Columns(44).Name = "Filters: (23-24)"
                        .Columns(45).Name = "Answers: "
                        .Columns(46).Name = "Filters: (24-25)"
                        .Columns(47).Name = "Answers: "
                        .Columns(48).Name = "Filters: (25-26)"
                        .Columns(49).Name = "Answers: "


                        ' Add a row of data
                        Dim row As String() = New String() {matchCount1(i), pairText1(i), matchCount2(i), pairText2(i), matchCount3(i), pairText3(i), matchCount4(i), pairText4(i), matchCount5(i), pairText5(i), matchCount6(i), pairText6(i), matchCount7(i), pairText7(i), matchCount8(i), pairText8(i), matchCount9(i), pairText9(i), matchCount10(i), pairText10(i), matchCount11(i), pairText11(i), matchCount12(i), pairText12(i), matchCount13(i), pairText13(i), matchCount14(i), pairText14(i), matchCount15(i), pairText15(i), matchCount16(i), pairText16(i), matchCount17(i), pairText17(i), matchCount18(i), pairText18(i), matchCount19(i), pairText19(i), matchCount20(i), pairText20(i), matchCount21(i), pairText21(i), matchCount22(i), pairText22(i), matchCount23(i), pairText23(i), matchCount24(i), pairText24(i), matchCount25(i), pairText25(i)}
                        ' The row alternates line i's match count for a pair with its pair text,
                        ' in the column order named above. Pair 25 is shown under "Filters:
                        ' (25-26)" and the Answers column after it.
                        dgvMCABSNR.Rows.Add(row)

                    End With
                End While
            End Using
            ' Set column and row styles
            SetDataGridViewStyles(dgvMCABSNR)
        End If
    End Sub
    ' Close button click event
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' The button is disabled while the handler runs and re-enabled in Finally, so it comes
        ' back even if Hide throws.
        btnClose.Enabled = False
        Try
            ' Hide keeps the form instance and its filled grid in memory, so showing it again does
            ' not need another call to da.
            Me.Hide()
        Finally
            btnClose.Enabled = True
        End Try
    End Sub

    ' Save button click event
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Same disable and re-enable pattern as Close, which stops the save from starting again
        ' while one is in progress.
        btnSave.Enabled = False
        Try
            ' Saves to the fixed fileName field, so each save replaces the previous file.
            SaveDataGridViewToFile(fileName)
        Finally
            btnSave.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Writes the grid as plain text: one line per grid row, with every cell's text followed by a
    ''' space. For example, cells "2" and "5 12" give "2 5 12 ". Errors are shown in a message box
    ''' instead of being thrown to the caller.
    ''' </summary>
    Public Sub SaveDataGridViewToFile(fileName As String)
        Try
            ' The whole text is built in memory first, so the file is written in a single call
            ' after every row has been read.
            Dim sb As New StringBuilder()

            ' Loop through rows
            For rowIndex As Integer = 0 To dgvMCABSNR.Rows.Count - 1
                ' Loop through columns
                For columnIndex As Integer = 0 To dgvMCABSNR.Columns.Count - 1
                    ' Get cell value and append to StringBuilder
                    Dim cellValue = dgvMCABSNR.Rows(rowIndex).Cells(columnIndex).Value
                    ' A cell with no value still writes one space, so that row keeps one separator
                    ' per column.
                    If cellValue IsNot Nothing Then
                        sb.Append(cellValue.ToString() & " ")
                    Else
                        ' An unset cell adds this single space in place of text.
                        sb.Append(" ")
                    End If
                Next
                ' Add a new line after each row
                sb.AppendLine()
            Next

            ' Write DataGridView data to file
            File.WriteAllText(fileName, sb.ToString())

            ' Display message to confirm data was saved
            If TMAASM = True Then
                ' The success message appears only if TMAASM was already True when the method was
                ' entered. On a run where it was False, the save happens without a message.
                MessageBox.Show("Data saved successfully")
            End If
        Catch ex As Exception
            ' Display error message if any code error 
            MessageBox.Show("Error saving data: " & ex.Message)
        End Try
        ' TMAASM is set to True after the Try block, whether the write succeeded or raised an
        ' error, so later saves show the success message.
        TMAASM = True
    End Sub
    ' Print button click event
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Disabled until the dialog closes and printing returns. Finally re-enables it even if
        ' Print throws.
        btnPrint.Enabled = False
        Try
            ' Display print dialog
            If (printDialog.ShowDialog() = DialogResult.OK) Then
                ' Assign document to be printed
                printDocument.DocumentName = "PowerBall Filter System (Answers by Sets No Repeats)"

                ' Start printing process
                printRowIndex = 0
                ' Print raises PrintPage once per page until a handler call leaves HasMorePages
                ' False. Resetting printRowIndex just before this makes each job start at the
                ' first grid row.
                printDocument.Print()
            End If
        Finally
            btnPrint.Enabled = True
        End Try
    End Sub

    ' PrintPage event, fired when Print() is called
    Private Sub printDocument_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles printDocument.PrintPage
        ' Mono's printer draws text in points: with the page in points scaled by 0.72, one unit
        ' stays 1/100 inch for text and shapes alike.
        e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ScaleTransform(0.72F, 0.72F)
        ' Rows that do not fit above the bottom margin continue on the next page, below the
        ' column headers again.
        Dim font As New Font("Arial", 10)
        ' The font and brush are created for each page and disposed on both exits below: the early
        ' return for a full page and the end of the rows.
        Dim brush As New SolidBrush(Color.Black)

        ' Calculate the margin
        Dim bounds As Rectangle = e.MarginBounds

        ' Drawing starts at the top-left of the margin box, and every page repeats the header line
        ' there.
        Dim y As Integer = bounds.Top
        Dim x As Integer = bounds.Left

        ' Print headers
        For Each column As DataGridViewColumn In dgvMCABSNR.Columns
            e.Graphics.DrawString(column.HeaderText, font, brush, x, y)
            x += column.Width
        Next

        ' Rows start one font height below the headers and advance by the same height, so the
        ' space a row needs is font.Height.
        y += font.Height
        x = bounds.Left

        ' Print rows and cells
        For Each row As DataGridViewRow In dgvMCABSNR.Rows
            ' Rows already drawn on earlier pages are skipped, so each page continues where the
            ' last one stopped.
            If row.Index < printRowIndex Then Continue For
            ' The index check lets a page always draw its first remaining row, even if that row
            ' does not fit, so a page can never end without drawing a row and request another page
            ' forever.
            If y + font.Height > bounds.Bottom AndAlso row.Index > printRowIndex Then
                printRowIndex = row.Index
                e.HasMorePages = True
                ' The early exit needs its own disposal because the cleanup at the end of the
                ' method is not reached on this path.
                font.Dispose()
                brush.Dispose()
                Exit Sub
            End If
            ' Within a row, cells are drawn left to right from the left margin, and x is moved
            ' back to the margin after the row.
            For Each cell As DataGridViewCell In row.Cells
                If cell.Value IsNot Nothing Then
                    e.Graphics.DrawString(cell.Value.ToString(), font, brush, x, y)
                    x += cell.Size.Width
                End If
            Next
            y += font.Height
            x = bounds.Left
        Next row
        ' After the last row, the index goes back to 0 and HasMorePages stays False, which ends
        ' the job and leaves the state ready for the next print.
        printRowIndex = 0
        font.Dispose()
        brush.Dispose()
    End Sub

End Class
