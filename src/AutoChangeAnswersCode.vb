' Lays out the dgvSABFN grid of frmAutoChangeAnswer, fills it with one row per previous draw, then
' compares those draws slot by slot. Its input is module-level text arrays saTMAA1 to saTMAA29 and
' ATMAA1 to ATMAA29, read at indices 1 to CountTotalPrevious. These are turned into numeric pairs
' Ab1..Ab29 and A1..A29. Both the grid rows and the later matching pass read those pairs, so the
' populate step has to run first. The matching pass builds a text key for each draw and slot and
' records, in the shared asCount and pac variables, the Ab values of draws that produce the same
' key.
Imports Accord.Statistics
Imports System.Data.SqlClient
Imports Newtonsoft.Json.Linq
Imports System.Net.Http.Headers
Imports System.Net.Http
Imports System.Data.OleDb


''' <summary>
''' Has no fields of its own. Every array and counter that AutoChangeAnswer reads or writes lives
''' outside the class, so those values have to be set before the call. With CountTotalPrevious at
''' zero or below, no rows are added and every matching loop is skipped.
''' </summary>
Public Class AutoChangeAnswersCode

    ''' <summary>
    ''' Runs in a fixed order: shape the grid columns, convert the source text into numeric Ab/A
    ''' pairs, add and sort the rows, then compare every pair of draws in each slot. The last step
    ''' does CountTotalPrevious squared times 29 key comparisons, so it dominates the running time
    ''' for long histories.
    ''' </summary>
    Public Sub AutoChangeAnswer()

#Region "Answer Grid Format"

        With frmAutoChangeAnswer.dgvSABFN
            ' Every cell shows bold 10-point Arial. The 58 columns form 29 pairs, one pair per
            ' slot.
            .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
            ' ColumnCount creates the columns by number, so indexes 0 to 57 already exist when the
            ' names below are assigned.
            .ColumnCount = 58

            ' Even-indexed columns take the slot's Ab value and odd-indexed columns take its A
            ' value, as the row array below shows. Every odd column carries the same text "PB 1:",
            ' so a particular slot is reached by index, as the sort does.
            .Columns(0).Name = "Answer 1:"
            .Columns(1).Name = "PB 1:"
            .Columns(2).Name = "Answer 2:"
            .Columns(3).Name = "PB 1:"
            .Columns(4).Name = "Answer 3:"
            .Columns(5).Name = "PB 1:"
            .Columns(6).Name = "Answer 4:"
            .Columns(7).Name = "PB 1:"

            .Columns(8).Name = "Answer 5:"
            .Columns(9).Name = "PB 1:"
            .Columns(10).Name = "Answer6:"
            .Columns(11).Name = "PB 1:"
            .Columns(12).Name = "Answer7:"
            .Columns(13).Name = "PB 1:"
            .Columns(14).Name = "Answer 8:"
            .Columns(15).Name = "PB 1:"

            .Columns(16).Name = "Answer 9:"
            .Columns(17).Name = "PB 1:"
            .Columns(18).Name = "Answer 10:"
            .Columns(19).Name = "PB 1:"
            .Columns(20).Name = "Answer 11:"
            .Columns(21).Name = "PB 1:"
            .Columns(22).Name = "Answer 12:"
            .Columns(23).Name = "PB 1:"

            .Columns(24).Name = "Answer 13:"
            .Columns(25).Name = "PB 1:"
            .Columns(26).Name = "Answer 14:"
            .Columns(27).Name = "PB 1:"
            .Columns(28).Name = "Answer 15:"
            .Columns(29).Name = "PB 1:"
            .Columns(30).Name = "Answer 16:"
            .Columns(31).Name = "PB 1:"

            .Columns(32).Name = "Answer 17:"
            .Columns(33).Name = "PB 1:"
            .Columns(34).Name = "Answer 18:"
            .Columns(35).Name = "PB 1:"
            .Columns(36).Name = "Answer 19:"
            .Columns(37).Name = "PB 1:"
            .Columns(38).Name = "Answer 20:"
            .Columns(39).Name = "PB 1:"

            .Columns(40).Name = "Answer 21:"
            .Columns(41).Name = "PB 1:"
            .Columns(42).Name = "Answer 22:"
            .Columns(43).Name = "PB 1:"
            .Columns(44).Name = "Answer 23:"
            .Columns(45).Name = "PB 1:"
            .Columns(46).Name = "Answer 24:"
            .Columns(47).Name = "PB 1:"

            .Columns(48).Name = "Answer 25:"
            .Columns(49).Name = "PB 1:"
            .Columns(50).Name = "Answer 26:"
            .Columns(51).Name = "PB 1:"
            .Columns(52).Name = "Answer 27:"
            .Columns(53).Name = "PB 1:"
            .Columns(54).Name = "Answer 28:"
            .Columns(55).Name = "PB 1:"

            .Columns(56).Name = "Answer 29:"
            .Columns(57).Name = "PB 1:"

        End With

#End Region

#Region "Populate Necessary PB info"
        ' The x loop works as a range filter. A slot is filled only when Val of its saTMAA text
        ' equals a whole number from 1 to 300. For example, "45" sets Ab to 45. Text such as "0",
        ' "", "301" or "4.5" never matches, so that slot keeps whatever value A and Ab held
        ' before.
        For x = 1 To 300
            ' Arrays are read from index 1, so every source and target array needs at least
            ' CountTotalPrevious + 1 elements. Index 0 is never touched.
            For i = 1 To CountTotalPrevious

                ' For a given draw and slot the text is fixed, so at most one x matches. Ab then
                ' stores x, which is the number, not the original text.
                If x = Val(saTMAA1(i)) Then
                    ' A takes Val of the paired ATMAA text. Val reads leading digits, so "12a"
                    ' gives 12, and empty or non-numeric text gives 0.
                    A1(i) = Val(ATMAA1(i))
                    Ab1(i) = x
                End If
                If x = Val(saTMAA2(i)) Then
                    A2(i) = Val(ATMAA2(i))
                    Ab2(i) = x
                End If
                If x = Val(saTMAA3(i)) Then
                    A3(i) = Val(ATMAA3(i))
                    Ab3(i) = x
                End If
                If x = Val(saTMAA4(i)) Then
                    A4(i) = Val(ATMAA4(i))
                    Ab4(i) = x
                End If
                If x = Val(saTMAA5(i)) Then
                    A5(i) = Val(ATMAA5(i))
                    Ab5(i) = x
                End If
                If x = Val(saTMAA6(i)) Then
                    A6(i) = Val(ATMAA6(i))
                    Ab6(i) = x
                End If
                If x = Val(saTMAA7(i)) Then
                    A7(i) = Val(ATMAA7(i))
                    Ab7(i) = x
                End If
                If x = Val(saTMAA8(i)) Then
                    A8(i) = Val(ATMAA8(i))
                    Ab8(i) = x
                End If
                If x = Val(saTMAA9(i)) Then
                    A9(i) = Val(ATMAA9(i))
                    Ab9(i) = x
                End If
                If x = Val(saTMAA10(i)) Then
                    A10(i) = Val(ATMAA10(i))
                    Ab10(i) = x
                End If
                If x = Val(saTMAA11(i)) Then
                    A11(i) = Val(ATMAA11(i))
                    Ab11(i) = x
                End If
                If x = Val(saTMAA12(i)) Then
                    A12(i) = Val(ATMAA12(i))
                    Ab12(i) = x
                End If
                If x = Val(saTMAA13(i)) Then
                    A13(i) = Val(ATMAA13(i))
                    Ab13(i) = x
                End If
                If x = Val(saTMAA14(i)) Then
                    A14(i) = Val(ATMAA14(i))
                    Ab14(i) = x
                End If
                If x = Val(saTMAA15(i)) Then
                    A15(i) = Val(ATMAA15(i))
                    Ab15(i) = x
                End If
                If x = Val(saTMAA16(i)) Then
                    A16(i) = Val(ATMAA16(i))
                    Ab16(i) = x
                End If
                If x = Val(saTMAA17(i)) Then
                    A17(i) = Val(ATMAA17(i))
                    Ab17(i) = x
                End If
                If x = Val(saTMAA18(i)) Then
                    A18(i) = Val(ATMAA18(i))
                    Ab18(i) = x
                End If
                If x = Val(saTMAA19(i)) Then
                    A19(i) = Val(ATMAA19(i))
                    Ab19(i) = x
                End If
                If x = Val(saTMAA20(i)) Then
                    A20(i) = Val(ATMAA20(i))
                    Ab20(i) = x
                End If
                If x = Val(saTMAA21(i)) Then
                    A21(i) = Val(ATMAA21(i))
                    Ab21(i) = x
                End If
                If x = Val(saTMAA22(i)) Then
                    A22(i) = Val(ATMAA22(i))
                    Ab22(i) = x
                End If
                If x = Val(saTMAA23(i)) Then
                    A23(i) = Val(ATMAA23(i))
                    Ab23(i) = x
                End If
                If x = Val(saTMAA24(i)) Then
                    A24(i) = Val(ATMAA24(i))
                    Ab24(i) = x
                End If
                If x = Val(saTMAA25(i)) Then
                    A25(i) = Val(ATMAA25(i))
                    Ab25(i) = x
                End If
                If x = Val(saTMAA26(i)) Then
                    A26(i) = Val(ATMAA26(i))
                    Ab26(i) = x
                End If
                If x = Val(saTMAA27(i)) Then
                    A27(i) = Val(ATMAA27(i))
                    Ab27(i) = x
                End If
                If x = Val(saTMAA28(i)) Then
                    A28(i) = Val(ATMAA28(i))
                    Ab28(i) = x
                End If
                ' Slot 29 is the last one, which fills the final pair of the 58 grid columns.
                If x = Val(saTMAA29(i)) Then
                    A29(i) = Val(ATMAA29(i))
                    Ab29(i) = x
                End If
            Next
        Next
#End Region

        ' One row is added per draw, in index order, so row order matches the array order until
        ' the sort below.
        For i = 1 To CountTotalPrevious
            ' Each numeric value becomes a string cell. The order is Ab then A for each slot, so
            ' slot k lands in columns 2k-2 and 2k-1. For example, slot 3 puts Ab3 in column 4
            ' "Answer 3:" and A3 in column 5.
            Dim AddDataA1 As String() = {Ab1(i), A1(i), Ab2(i), A2(i), Ab3(i), A3(i), Ab4(i), A4(i), Ab5(i), A5(i), Ab6(i), A6(i), Ab7(i), A7(i), Ab8(i), A8(i), Ab9(i), A9(i), Ab10(i), A10(i), Ab11(i), A11(i), Ab12(i),
                A12(i), Ab13(i), A13(i), Ab14(i), A14(i), Ab15(i), A15(i), Ab16(i), A16(i), Ab17(i), A17(i), Ab18(i), A18(i), Ab19(i), A19(i), Ab20(i), A20(i), Ab21(i), A21(i), Ab22(i),
                A22(i), Ab23(i), A23(i), Ab24(i), A24(i), Ab25(i), A25(i), Ab26(i), A26(i), Ab27(i), A27(i), Ab28(i), A28(i), Ab29(i), A29(i)}

            ' Nothing in this method clears existing rows, so each call appends another
            ' CountTotalPrevious rows to whatever the grid already holds.
            frmAutoChangeAnswer.dgvSABFN.Rows.Add(AddDataA1)

        Next

        ' Orders the rows by column 1, which holds A1. The cells are strings, so the order is
        ' textual: "10" sorts before "9". Only the grid rows move; the arrays keep draw order, so
        ' the matching pass below is unaffected.
        frmAutoChangeAnswer.dgvSABFN.Sort(frmAutoChangeAnswer.dgvSABFN.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

        z = 1

        ' Every draw y is checked under each of the 29 slots.
        For y = 1 To CountTotalPrevious
            ' i counts the draws matching draw y's keys in all 29 slots and starts again at 0 for
            ' each draw y.
            i = 0
            ' Within one draw y, each z computes only its own slot's key, and the comparison loop
            ' that follows tests only that slot.
            For z = 1 To 29
            ' The key is the text of A followed by the text of Ab with no separator. For example,
            ' A1 = 7 and Ab1 = 12 give "712". Only element z of each p array is written, so p1
            ' uses only p1(1), p2 only p2(2), and so on.
            If z = 1 Then p1(z) = Val(A1(y)) & Val(Ab1(y))
            If z = 2 Then p2(z) = Val(A2(y)) & Val(Ab2(y))
            If z = 3 Then p3(z) = Val(A3(y)) & Val(Ab3(y))
            If z = 4 Then p4(z) = Val(A4(y)) & Val(Ab4(y))
            If z = 5 Then p5(z) = Val(A5(y)) & Val(Ab5(y))
            If z = 6 Then p6(z) = Val(A6(y)) & Val(Ab6(y))
            If z = 7 Then p7(z) = Val(A7(y)) & Val(Ab7(y))
            If z = 8 Then p8(z) = Val(A8(y)) & Val(Ab8(y))
            If z = 9 Then p9(z) = Val(A9(y)) & Val(Ab9(y))
            If z = 10 Then p10(z) = Val(A10(y)) & Val(Ab10(y))
            If z = 11 Then p11(z) = Val(A11(y)) & Val(Ab11(y))
            If z = 12 Then p12(z) = Val(A12(y)) & Val(Ab12(y))
            If z = 13 Then p13(z) = Val(A13(y)) & Val(Ab13(y))
            If z = 14 Then p14(z) = Val(A14(y)) & Val(Ab14(y))
            If z = 15 Then p15(z) = Val(A15(y)) & Val(Ab15(y))
            If z = 16 Then p16(z) = Val(A16(y)) & Val(Ab16(y))
            If z = 17 Then p17(z) = Val(A17(y)) & Val(Ab17(y))
            If z = 18 Then p18(z) = Val(A18(y)) & Val(Ab18(y))
            If z = 19 Then p19(z) = Val(A19(y)) & Val(Ab19(y))
            If z = 20 Then p20(z) = Val(A20(y)) & Val(Ab20(y))
            If z = 21 Then p21(z) = Val(A21(y)) & Val(Ab21(y))
            If z = 22 Then p22(z) = Val(A22(y)) & Val(Ab22(y))
            If z = 23 Then p23(z) = Val(A23(y)) & Val(Ab23(y))
            If z = 24 Then p24(z) = Val(A24(y)) & Val(Ab24(y))
            If z = 25 Then p25(z) = Val(A25(y)) & Val(Ab25(y))
            If z = 26 Then p26(z) = Val(A26(y)) & Val(Ab26(y))
            If z = 27 Then p27(z) = Val(A27(y)) & Val(Ab27(y))
            If z = 28 Then p28(z) = Val(A28(y)) & Val(Ab28(y))
            If z = 29 Then p29(z) = Val(A29(y)) & Val(Ab29(y))

#Region "Check Procedure"

            ' Scans every draw for the key that draw y produced in slot z. Draw y matches its own
            ' key, so i is at least 1 after the scan.
            For x = 1 To CountTotalPrevious
                ' The & operator binds tighter than =, so draw x's joined text is compared with
                ' the stored key as strings. AndAlso checks z first, so key text is built only for
                ' the active slot. After the scan, asCount1 holds the Ab1 of the highest-indexed
                ' matching draw. pac1 is never cleared between draws y, so entries written for
                ' earlier draws stay in place.
                If z = 1 AndAlso Val(A1(x)) & Val(Ab1(x)) = p1(z) Then
                    i = i + 1
                    asCount1 = Ab1(x)
                    pac1(x) = Ab1(x)
                End If
                ' Slot 2 follows the same rule as slot 1, using its own key p2(2) and writing
                ' asCount2 and pac2. Slots 3 to 28 repeat the pattern.
                If z = 2 AndAlso Val(A2(x)) & Val(Ab2(x)) = p2(z) Then
                    i = i + 1
                    asCount2 = Ab2(x)
                    pac2(x) = Ab2(x)
                End If
                If z = 3 AndAlso Val(A3(x)) & Val(Ab3(x)) = p3(z) Then
                    i = i + 1
                    asCount3 = Ab3(x)
                    pac3(x) = Ab3(x)
                End If
                If z = 4 AndAlso Val(A4(x)) & Val(Ab4(x)) = p4(z) Then
                    i = i + 1
                    asCount4 = Ab4(x)
                    pac4(x) = Ab4(x)
                End If
                If z = 5 AndAlso Val(A5(x)) & Val(Ab5(x)) = p5(z) Then
                    i = i + 1
                    asCount5 = Ab5(x)
                    pac5(x) = Ab5(x)
                End If
                If z = 6 AndAlso Val(A6(x)) & Val(Ab6(x)) = p6(z) Then
                    i = i + 1
                    asCount6 = Ab6(x)
                    pac6(x) = Ab6(x)
                End If
                If z = 7 AndAlso Val(A7(x)) & Val(Ab7(x)) = p7(z) Then
                    i = i + 1
                    asCount7 = Ab7(x)
                    pac7(x) = Ab7(x)
                End If
                If z = 8 AndAlso Val(A8(x)) & Val(Ab8(x)) = p8(z) Then
                    i = i + 1
                    asCount8 = Ab8(x)
                    pac8(x) = Ab8(x)
                End If
                If z = 9 AndAlso Val(A9(x)) & Val(Ab9(x)) = p9(z) Then
                    i = i + 1
                    asCount9 = Ab9(x)
                    pac9(x) = Ab9(x)
                End If
                If z = 10 AndAlso Val(A10(x)) & Val(Ab10(x)) = p10(z) Then
                    i = i + 1
                    asCount10 = Ab10(x)
                    pac10(x) = Ab10(x)
                End If
                If z = 11 AndAlso Val(A11(x)) & Val(Ab11(x)) = p11(z) Then
                    i = i + 1
                    asCount11 = Ab11(x)
                    pac11(x) = Ab11(x)
                End If
                If z = 12 AndAlso Val(A12(x)) & Val(Ab12(x)) = p12(z) Then
                    i = i + 1
                    asCount12 = Ab12(x)
                    pac12(x) = Ab12(x)
                End If
                If z = 13 AndAlso Val(A13(x)) & Val(Ab13(x)) = p13(z) Then
                    i = i + 1
                    asCount13 = Ab13(x)
                    pac13(x) = Ab13(x)
                End If
                If z = 14 AndAlso Val(A14(x)) & Val(Ab14(x)) = p14(z) Then
                    i = i + 1
                    asCount14 = Ab14(x)
                    pac14(x) = Ab14(x)
                End If
                If z = 15 AndAlso Val(A15(x)) & Val(Ab15(x)) = p15(z) Then
                    i = i + 1
                    asCount15 = Ab15(x)
                    pac15(x) = Ab15(x)
                End If
                If z = 16 AndAlso Val(A16(x)) & Val(Ab16(x)) = p16(z) Then
                    i = i + 1
                    asCount16 = Ab16(x)
                    pac16(x) = Ab16(x)
                End If
                If z = 17 AndAlso Val(A17(x)) & Val(Ab17(x)) = p17(z) Then
                    i = i + 1
                    asCount17 = Ab17(x)
                    pac17(x) = Ab17(x)
                End If
                If z = 18 AndAlso Val(A18(x)) & Val(Ab18(x)) = p18(z) Then
                    i = i + 1
                    asCount18 = Ab18(x)
                    pac18(x) = Ab18(x)
                End If
                If z = 19 AndAlso Val(A19(x)) & Val(Ab19(x)) = p19(z) Then
                    i = i + 1
                    asCount19 = Ab19(x)
                    pac19(x) = Ab19(x)
                End If
                If z = 20 AndAlso Val(A20(x)) & Val(Ab20(x)) = p20(z) Then
                    i = i + 1
                    asCount20 = Ab20(x)
                    pac20(x) = Ab20(x)
                End If
                If z = 21 AndAlso Val(A21(x)) & Val(Ab21(x)) = p21(z) Then
                    i = i + 1
                    asCount21 = Ab21(x)
                    pac21(x) = Ab21(x)
                End If
                If z = 22 AndAlso Val(A22(x)) & Val(Ab22(x)) = p22(z) Then
                    i = i + 1
                    asCount22 = Ab22(x)
                    pac22(x) = Ab22(x)
                End If
                If z = 23 AndAlso Val(A23(x)) & Val(Ab23(x)) = p23(z) Then
                    i = i + 1
                    asCount23 = Ab23(x)
                    pac23(x) = Ab23(x)
                End If
                If z = 24 AndAlso Val(A24(x)) & Val(Ab24(x)) = p24(z) Then
                    i = i + 1
                    asCount24 = Ab24(x)
                    pac24(x) = Ab24(x)
                End If
                If z = 25 AndAlso Val(A25(x)) & Val(Ab25(x)) = p25(z) Then
                    i = i + 1
                    asCount25 = Ab25(x)
                    pac25(x) = Ab25(x)
                End If
                If z = 26 AndAlso Val(A26(x)) & Val(Ab26(x)) = p26(z) Then
                    i = i + 1
                    asCount26 = Ab26(x)
                    pac26(x) = Ab26(x)
                End If
                If z = 27 AndAlso Val(A27(x)) & Val(Ab27(x)) = p27(z) Then
                    i = i + 1
                    asCount27 = Ab27(x)
                    pac27(x) = Ab27(x)
                End If
                If z = 28 AndAlso Val(A28(x)) & Val(Ab28(x)) = p28(z) Then
                    i = i + 1
                    asCount28 = Ab28(x)
                    pac28(x) = Ab28(x)
                End If
                ' Slot 29 uses p29(29). When this block finishes for the last x, the loop moves to
                ' the next slot or, after slot 29, to the next draw y.
                If z = 29 AndAlso Val(A29(x)) & Val(Ab29(x)) = p29(z) Then
                    i = i + 1
                    asCount29 = Ab29(x)
                    pac29(x) = Ab29(x)
                End If
            Next
#End Region
            Next z

        Next

#Region "DataGridView Toggle Sets"
        ' Applies the shared grid styling only after every row has been added and sorted.
        mdlDataGridViewHelper.SetDataGridViewStyles(frmAutoChangeAnswer.dgvSABFN)

#End Region

    End Sub


End Class
