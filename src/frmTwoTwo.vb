' Reads a fixed-width text file of records and shows, for each record, how often each pair of
' adjacent fields occurs across the whole file. Loading makes two passes over the file. The first
' stores every record's joined pairs by line number. The second re-slices each record, counts the
' matching records for each of its 25 pair positions and adds one 50-column grid row. The filled
' grid can then be saved as space-separated text, printed over several pages with printRowIndex
' carrying the position between page events, or left behind when another form is opened. Save and
' print only produce content after the load has filled the grid.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text

Public Class frmTwoTwo
    ''' <summary>
    ''' Declared WithEvents so the PrintPage handler below can attach through its Handles clause.
    ''' </summary>
    Private WithEvents printDocument As New PrintDocument()
    Private ReadOnly printDialog As New PrintDialog()
    ''' <summary>
    ''' Index of the first grid row still to print; it carries the position from one PrintPage call
    ''' to the next within one job.
    ''' </summary>
    Private printRowIndex As Integer = 0
    ''' <summary>
    ''' Target of the Save button, under the application folder; forward slashes are accepted as
    ''' separators by the Windows file APIs.
    ''' </summary>
    Private ReadOnly fileName As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/TwoTwo.txt"

    ''' <summary>
    ''' Runs the whole computation during load, so the form appears only after both passes over the
    ''' file have finished.
    ''' </summary>
    Private Sub frmTwoTwo_Load(sender As Object, eventArgs As EventArgs) Handles MyBase.Load
        txbLoading.Visible = True
        ' Lets the loading text box paint before the long, blocking read and count that follow.
        Application.DoEvents()

        Dim filePath As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/AllTestMode.txt"

        ' The result is converted with CInt and also sizes allValues, which stores lines from
        ' index 1, so the file may hold up to dbCount lines.
        Dim dbCount As Integer = CInt(mdlFileLengthFailed.DbCountFailed("AllTestMode.txt"))

        ' With no records the grid stays empty and only the loading text is hidden.
        If dbCount > 0 Then
            ' Arriglo dinamico de todos los valores.
            Dim allValues(dbCount) As String

            'Arreglos Count
            Dim pairCount1(10000), pairCount2(10000), pairCount3(10000), pairCount4(10000), pairCount5(10000), pairCount6(10000), pairCount7(10000), pairCount8(10000) As Integer
            ' Indexed by line number i and bounded at 10000; pairCountN(i) ends as the number of
            ' file lines whose pair at position N equals line i's.
            Dim pairCount9(10000), pairCount10(10000), pairCount11(10000), pairCount12(10000), pairCount13(10000), pairCount14(10000), pairCount15(10000), pairCount16(10000) As Integer
            Dim pairCount17(10000), pairCount18(10000), pairCount19(10000), pairCount20(10000), pairCount21(10000), pairCount22(10000), pairCount23(10000), pairCount24(10000) As Integer
            Dim pairCount25(10000) As Integer
            'Conjunto para todas las series.
            Dim setPair1(10000), setPair2(10000), setPair3(10000), setPair4(10000), setPair5(10000), setPair6(10000), setPair7(10000), setPair8(10000) As String
            ' Filled for every line during the first pass, so the second pass can compare each
            ' line against all lines, including ones after it.
            Dim setPair9(10000), setPair10(10000), setPair11(10000), setPair12(10000), setPair13(10000), setPair14(10000), setPair15(10000), setPair16(10000) As String
            Dim setPair17(10000), setPair18(10000), setPair19(10000), setPair20(10000), setPair21(10000), setPair22(10000), setPair23(10000), setPair24(10000) As String
            Dim setPair25(10000), setPair26(10000) As String
            ' Only slot N of each fN array is used; it holds the current line's joined pair and is
            ' overwritten on every line of the second pass.
            Dim f1(100000), f2(100000), f3(100000), f4(100000), f5(100000), f6(100000), f7(100000), f8(100000), f9(100000), f10(100000) As String
            Dim f11(100000), f12(100000), f13(100000), f14(100000), f15(100000), f16(100000), f17(100000), f18(100000), f19(100000), f20(100000) As String
            Dim f21(100000), f22(100000), f23(100000), f24(100000), f25(100000) As String
            'Conjunto para todas las parejas
            Dim fs1(100000), fs2(100000), fs3(100000), fs4(100000), fs5(100000), fs6(100000), fs7(100000), fs8(100000), fs9(100000), fs10(100000) As String
            ' Indexed by line, these hold the displayed form of each pair with a space between the
            ' values, taken into the grid row for that line.
            Dim fs11(100000), fs12(100000), fs13(100000), fs14(100000), fs15(100000), fs16(100000), fs17(100000), fs18(100000), fs19(100000), fs20(100000) As String
            Dim fs21(100000), fs22(100000), fs23(100000), fs24(100000), fs25(100000) As String

            'all Title
            Using reader As New StreamReader(filePath)
                ' First pass: i counts lines from 1, matching the index that allValues, setPair
                ' and pairCount use.
                i = 0
                ' Peek returns -1 at the end of the stream, so the loop stops after the last line.
                While reader.Peek() >= 0
                    i += 1
                    allValues(i) = reader.ReadLine()

                    'Valores Solos ordenador por Sets
                    Dim SecondsAnswer(29) As String
                    ' Mid is 1-based, with a start position and a length. Field 1 is characters 1
                    ' to 4 and field 2 is characters 6 to 8, so character 5 is skipped between
                    ' them. Fields are 3 or 4 wide. On a line shorter than a field's start, Mid
                    ' gives an empty string.
                    SecondsAnswer(29) = Mid(allValues(i), 137, 4)
                    SecondsAnswer(28) = Mid(allValues(i), 133, 4)
                    SecondsAnswer(27) = Mid(allValues(i), 128, 3)
                    SecondsAnswer(26) = Mid(allValues(i), 123, 3)
                    SecondsAnswer(25) = Mid(allValues(i), 118, 4)
                    SecondsAnswer(24) = Mid(allValues(i), 113, 3)
                    SecondsAnswer(23) = Mid(allValues(i), 108, 3)
                    SecondsAnswer(22) = Mid(allValues(i), 103, 3)
                    SecondsAnswer(21) = Mid(allValues(i), 99, 4)
                    SecondsAnswer(20) = Mid(allValues(i), 94, 3)
                    SecondsAnswer(19) = Mid(allValues(i), 89, 3)
                    SecondsAnswer(18) = Mid(allValues(i), 84, 4)
                    SecondsAnswer(17) = Mid(allValues(i), 79, 3)
                    SecondsAnswer(16) = Mid(allValues(i), 74, 3)
                    SecondsAnswer(15) = Mid(allValues(i), 69, 3)
                    SecondsAnswer(14) = Mid(allValues(i), 64, 3)
                    SecondsAnswer(13) = Mid(allValues(i), 59, 3)
                    SecondsAnswer(12) = Mid(allValues(i), 54, 3)
                    SecondsAnswer(11) = Mid(allValues(i), 49, 3)
                    SecondsAnswer(10) = Mid(allValues(i), 44, 3)
                    SecondsAnswer(9) = Mid(allValues(i), 40, 4)
                    SecondsAnswer(8) = Mid(allValues(i), 35, 3)
                    SecondsAnswer(7) = Mid(allValues(i), 30, 3)
                    SecondsAnswer(6) = Mid(allValues(i), 26, 3)
                    SecondsAnswer(5) = Mid(allValues(i), 21, 3)
                    SecondsAnswer(4) = Mid(allValues(i), 16, 3)
                    SecondsAnswer(3) = Mid(allValues(i), 11, 3)
                    SecondsAnswer(2) = Mid(allValues(i), 6, 3)
                    SecondsAnswer(1) = Mid(allValues(i), 1, 4)

                    ' Val reads the leading number and ignores trailing spaces, so fields " 5 "
                    ' and "12" give "512". An empty field gives 0, so two empty fields give "00".
                    setPair1(i) = Val(SecondsAnswer(1)) & Val(SecondsAnswer(2))
                    setPair2(i) = Val(SecondsAnswer(2)) & Val(SecondsAnswer(3))
                    setPair3(i) = Val(SecondsAnswer(3)) & Val(SecondsAnswer(4))
                    setPair4(i) = Val(SecondsAnswer(4)) & Val(SecondsAnswer(5))
                    setPair5(i) = Val(SecondsAnswer(5)) & Val(SecondsAnswer(6))
                    setPair6(i) = Val(SecondsAnswer(6)) & Val(SecondsAnswer(7))
                    setPair7(i) = Val(SecondsAnswer(7)) & Val(SecondsAnswer(8))
                    setPair8(i) = Val(SecondsAnswer(8)) & Val(SecondsAnswer(9))
                    setPair9(i) = Val(SecondsAnswer(9)) & Val(SecondsAnswer(10))
                    setPair10(i) = Val(SecondsAnswer(10)) & Val(SecondsAnswer(11))
                    setPair11(i) = Val(SecondsAnswer(11)) & Val(SecondsAnswer(12))
                    setPair12(i) = Val(SecondsAnswer(12)) & Val(SecondsAnswer(13))
                    setPair13(i) = Val(SecondsAnswer(13)) & Val(SecondsAnswer(14))
                    setPair14(i) = Val(SecondsAnswer(14)) & Val(SecondsAnswer(15))
                    setPair15(i) = Val(SecondsAnswer(15)) & Val(SecondsAnswer(16))
                    setPair16(i) = Val(SecondsAnswer(16)) & Val(SecondsAnswer(17))
                    setPair17(i) = Val(SecondsAnswer(17)) & Val(SecondsAnswer(18))
                    setPair18(i) = Val(SecondsAnswer(18)) & Val(SecondsAnswer(19))
                    setPair19(i) = Val(SecondsAnswer(19)) & Val(SecondsAnswer(20))
                    setPair20(i) = Val(SecondsAnswer(20)) & Val(SecondsAnswer(21))
                    setPair21(i) = Val(SecondsAnswer(21)) & Val(SecondsAnswer(22))
                    setPair22(i) = Val(SecondsAnswer(22)) & Val(SecondsAnswer(23))
                    setPair23(i) = Val(SecondsAnswer(23)) & Val(SecondsAnswer(24))
                    setPair24(i) = Val(SecondsAnswer(24)) & Val(SecondsAnswer(25))
                    setPair25(i) = Val(SecondsAnswer(25)) & Val(SecondsAnswer(26))
                    setPair26(i) = Val(SecondsAnswer(26)) & Val(SecondsAnswer(27))
                    setPair26(i) = Val(SecondsAnswer(27)) & Val(SecondsAnswer(28))
                    setPair26(i) = Val(SecondsAnswer(28)) & Val(SecondsAnswer(29))
                End While
            End Using

            ' The file is read a second time because counting needs setPair filled for every line
            ' first. Counting in the first loop would only compare against lines read so far.
            Using reader As New StreamReader(filePath)
                i = 0
                x = 1
                While reader.Peek() >= 0
                    i += 1
                    allValues(i) = reader.ReadLine()

                    'Valores Parejas ordenador por Sets
                    Dim SecondsAnswer(29) As String
                    ' This slicing must stay identical to the first pass, or the joined pairs
                    ' would no longer match the stored setPair values.
                    SecondsAnswer(29) = Mid(allValues(i), 137, 4)
                    SecondsAnswer(28) = Mid(allValues(i), 133, 4)
                    SecondsAnswer(27) = Mid(allValues(i), 128, 3)
                    SecondsAnswer(26) = Mid(allValues(i), 123, 3)
                    SecondsAnswer(25) = Mid(allValues(i), 118, 4)
                    SecondsAnswer(24) = Mid(allValues(i), 113, 3)
                    SecondsAnswer(23) = Mid(allValues(i), 108, 3)
                    SecondsAnswer(22) = Mid(allValues(i), 103, 3)
                    SecondsAnswer(21) = Mid(allValues(i), 99, 4)
                    SecondsAnswer(20) = Mid(allValues(i), 94, 3)
                    SecondsAnswer(19) = Mid(allValues(i), 89, 3)
                    SecondsAnswer(18) = Mid(allValues(i), 84, 4)
                    SecondsAnswer(17) = Mid(allValues(i), 79, 3)
                    SecondsAnswer(16) = Mid(allValues(i), 74, 3)
                    SecondsAnswer(15) = Mid(allValues(i), 69, 3)
                    SecondsAnswer(14) = Mid(allValues(i), 64, 3)
                    SecondsAnswer(13) = Mid(allValues(i), 59, 3)
                    SecondsAnswer(12) = Mid(allValues(i), 54, 3)
                    SecondsAnswer(11) = Mid(allValues(i), 49, 3)
                    SecondsAnswer(10) = Mid(allValues(i), 44, 3)
                    SecondsAnswer(9) = Mid(allValues(i), 40, 4)
                    SecondsAnswer(8) = Mid(allValues(i), 35, 3)
                    SecondsAnswer(7) = Mid(allValues(i), 30, 3)
                    SecondsAnswer(6) = Mid(allValues(i), 26, 3)
                    SecondsAnswer(5) = Mid(allValues(i), 21, 3)
                    SecondsAnswer(4) = Mid(allValues(i), 16, 3)
                    SecondsAnswer(3) = Mid(allValues(i), 11, 3)
                    SecondsAnswer(2) = Mid(allValues(i), 6, 3)
                    SecondsAnswer(1) = Mid(allValues(i), 1, 4)

                    'Pair && Couples Sets
                    f1(1) = Val(SecondsAnswer(1)) & Val(SecondsAnswer(2))
                    ' Each value is built like setPairN in the first pass, so equal fields on two
                    ' lines give equal strings.
                    f2(2) = Val(SecondsAnswer(2)) & Val(SecondsAnswer(3))
                    f3(3) = Val(SecondsAnswer(3)) & Val(SecondsAnswer(4))
                    f4(4) = Val(SecondsAnswer(4)) & Val(SecondsAnswer(5))
                    f5(5) = Val(SecondsAnswer(5)) & Val(SecondsAnswer(6))
                    f6(6) = Val(SecondsAnswer(6)) & Val(SecondsAnswer(7))
                    f7(7) = Val(SecondsAnswer(7)) & Val(SecondsAnswer(8))
                    f8(8) = Val(SecondsAnswer(8)) & Val(SecondsAnswer(9))
                    f9(9) = Val(SecondsAnswer(9)) & Val(SecondsAnswer(10))
                    f10(10) = Val(SecondsAnswer(10)) & Val(SecondsAnswer(11))
                    f11(11) = Val(SecondsAnswer(11)) & Val(SecondsAnswer(12))
                    f12(12) = Val(SecondsAnswer(12)) & Val(SecondsAnswer(13))
                    f13(13) = Val(SecondsAnswer(13)) & Val(SecondsAnswer(14))
                    f14(14) = Val(SecondsAnswer(14)) & Val(SecondsAnswer(15))
                    f15(15) = Val(SecondsAnswer(15)) & Val(SecondsAnswer(16))
                    f16(16) = Val(SecondsAnswer(16)) & Val(SecondsAnswer(17))
                    f17(17) = Val(SecondsAnswer(17)) & Val(SecondsAnswer(18))
                    f18(18) = Val(SecondsAnswer(18)) & Val(SecondsAnswer(19))
                    f19(19) = Val(SecondsAnswer(19)) & Val(SecondsAnswer(20))
                    f20(20) = Val(SecondsAnswer(20)) & Val(SecondsAnswer(21))
                    f21(21) = Val(SecondsAnswer(21)) & Val(SecondsAnswer(22))
                    f22(22) = Val(SecondsAnswer(22)) & Val(SecondsAnswer(23))
                    f23(23) = Val(SecondsAnswer(23)) & Val(SecondsAnswer(24))
                    f24(24) = Val(SecondsAnswer(24)) & Val(SecondsAnswer(25))
                    f25(25) = Val(SecondsAnswer(26)) & Val(SecondsAnswer(27))
                    f25(25) = Val(SecondsAnswer(27)) & Val(SecondsAnswer(28))
                    f25(25) = Val(SecondsAnswer(28)) & Val(SecondsAnswer(29))
                    ' Only the last of these four assignments remains, so f25(25) joins fields 25
                    ' and 26, the same fields as setPair25.
                    f25(25) = Val(SecondsAnswer(25)) & Val(SecondsAnswer(26))

                    ' Display text for the grid, such as "5 12" for fields " 5 " and "12".
                    fs1(i) = Val(SecondsAnswer(1)) & " " & Val(SecondsAnswer(2))
                    fs2(i) = Val(SecondsAnswer(2)) & " " & Val(SecondsAnswer(3))
                    fs3(i) = Val(SecondsAnswer(3)) & " " & Val(SecondsAnswer(4))
                    fs4(i) = Val(SecondsAnswer(4)) & " " & Val(SecondsAnswer(5))
                    fs5(i) = Val(SecondsAnswer(5)) & " " & Val(SecondsAnswer(6))
                    fs6(i) = Val(SecondsAnswer(6)) & " " & Val(SecondsAnswer(7))
                    fs7(i) = Val(SecondsAnswer(7)) & " " & Val(SecondsAnswer(8))
                    fs8(i) = Val(SecondsAnswer(8)) & " " & Val(SecondsAnswer(9))
                    fs9(i) = Val(SecondsAnswer(9)) & " " & Val(SecondsAnswer(10))
                    fs10(i) = Val(SecondsAnswer(10)) & " " & Val(SecondsAnswer(11))
                    fs11(i) = Val(SecondsAnswer(11)) & " " & Val(SecondsAnswer(12))
                    fs12(i) = Val(SecondsAnswer(12)) & " " & Val(SecondsAnswer(13))
                    fs13(i) = Val(SecondsAnswer(13)) & " " & Val(SecondsAnswer(14))
                    fs14(i) = Val(SecondsAnswer(14)) & " " & Val(SecondsAnswer(15))
                    fs15(i) = Val(SecondsAnswer(15)) & " " & Val(SecondsAnswer(16))
                    fs16(i) = Val(SecondsAnswer(16)) & " " & Val(SecondsAnswer(17))
                    fs17(i) = Val(SecondsAnswer(17)) & " " & Val(SecondsAnswer(18))
                    fs18(i) = Val(SecondsAnswer(18)) & " " & Val(SecondsAnswer(19))
                    fs19(i) = Val(SecondsAnswer(19)) & " " & Val(SecondsAnswer(20))
                    fs20(i) = Val(SecondsAnswer(20)) & " " & Val(SecondsAnswer(21))
                    fs21(i) = Val(SecondsAnswer(21)) & " " & Val(SecondsAnswer(22))
                    fs22(i) = Val(SecondsAnswer(22)) & " " & Val(SecondsAnswer(23))
                    fs23(i) = Val(SecondsAnswer(23)) & " " & Val(SecondsAnswer(24))
                    fs24(i) = Val(SecondsAnswer(24)) & " " & Val(SecondsAnswer(25))
                    fs25(i) = Val(SecondsAnswer(26)) & " " & Val(SecondsAnswer(27))
                    fs25(i) = Val(SecondsAnswer(27)) & " " & Val(SecondsAnswer(28))
                    fs25(i) = Val(SecondsAnswer(28)) & " " & Val(SecondsAnswer(29))
                    ' As with f25, the final value pairs fields 25 and 26, matching the "(25-26)"
                    ' column header.
                    fs25(i) = Val(SecondsAnswer(25)) & " " & Val(SecondsAnswer(26))

                    'Digits 1&2 Sets
                    For x = 1 To dbCount
                        If setPair1(x) = f1(1) Then pairCount1(i) += 1
                        If setPair2(x) = f2(2) Then pairCount2(i) += 1
                        If setPair3(x) = f3(3) Then pairCount3(i) += 1
                        If setPair4(x) = f4(4) Then pairCount4(i) += 1
                        If setPair5(x) = f5(5) Then pairCount5(i) += 1
                        If setPair6(x) = f6(6) Then pairCount6(i) += 1
                        If setPair7(x) = f7(7) Then pairCount7(i) += 1
                        If setPair8(x) = f8(8) Then pairCount8(i) += 1
                        If setPair9(x) = f9(9) Then pairCount9(i) += 1
                        If setPair10(x) = f10(10) Then pairCount10(i) += 1
                        If setPair11(x) = f11(11) Then pairCount11(i) += 1
                        If setPair12(x) = f12(12) Then pairCount12(i) += 1
                        If setPair13(x) = f13(13) Then pairCount13(i) += 1
                        If setPair14(x) = f14(14) Then pairCount14(i) += 1
                        If setPair15(x) = f15(15) Then pairCount15(i) += 1
                        If setPair16(x) = f16(16) Then pairCount16(i) += 1
                        If setPair17(x) = f17(17) Then pairCount17(i) += 1
                        If setPair18(x) = f18(18) Then pairCount18(i) += 1
                        If setPair19(x) = f19(19) Then pairCount19(i) += 1
                        If setPair20(x) = f20(20) Then pairCount20(i) += 1
                        If setPair21(x) = f21(21) Then pairCount21(i) += 1
                        If setPair22(x) = f22(22) Then pairCount22(i) += 1
                        If setPair23(x) = f23(23) Then pairCount23(i) += 1
                        If setPair24(x) = f24(24) Then pairCount24(i) += 1
                        If setPair25(x) = f25(25) Then pairCount25(i) += 1
                    Next

                    ' The grid is set up again before every row; 50 columns hold 25 pair
                    ' positions, each as a count column followed by a pair column.
                    With dgvMCABS
                        .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
                        .ColumnCount = 50
                        Dim columnHeaders = New String() {"Filters: ", "Answers: "}
                        Dim SetCount As Integer = 1
                        ' Even columns are named by set, odd columns "Answers: ". j = 0 gives
                        ' "Filters: (1-2)", j = 2 gives "Filters: (2-3)", up to "Filters: (25-26)"
                        ' at j = 48.
                        For j As Integer = 0 To .ColumnCount - 1
                            If j Mod 2 = 0 Then
                                .Columns(j).Name = columnHeaders(0) & String.Format("({0}-{1})", SetCount, SetCount + 1)
                                SetCount += 1
                            Else
                                .Columns(j).Name = columnHeaders(1)
                            End If
                        Next
                    End With
                    ' The 50 values alternate count and pair in position order, so each count
                    ' lands in a "Filters: (n-n+1)" column and its pair in the "Answers: " column
                    ' after it.
                    Dim na As String() = New String() {CStr(pairCount1(i)), fs1(i), CStr(pairCount2(i)), fs2(i), CStr(pairCount3(i)), fs3(i),
                                        CStr(pairCount4(i)), fs4(i), CStr(pairCount5(i)), fs5(i), CStr(pairCount6(i)), fs6(i),
                                        CStr(pairCount7(i)), fs7(i), CStr(pairCount8(i)), fs8(i), CStr(pairCount9(i)), fs9(i),
                                        CStr(pairCount10(i)), fs10(i), CStr(pairCount11(i)), fs11(i), CStr(pairCount12(i)), fs12(i),
                                        CStr(pairCount13(i)), fs13(i), CStr(pairCount14(i)), fs14(i), CStr(pairCount15(i)), fs15(i),
                                        CStr(pairCount16(i)), fs16(i), CStr(pairCount17(i)), fs17(i), CStr(pairCount18(i)), fs18(i),
                                        CStr(pairCount19(i)), fs19(i), CStr(pairCount20(i)), fs20(i), CStr(pairCount21(i)), fs21(i),
                                        CStr(pairCount22(i)), fs22(i), CStr(pairCount23(i)), fs23(i), CStr(pairCount24(i)), fs24(i),
                                        CStr(pairCount25(i)), fs25(i)}
                    ' Rows.Add takes the array as its parameter list and fills the cells left to
                    ' right.
                    dgvMCABS.Rows.Add(na)
                End While
            End Using
            ' Styling is applied once, after every row has been added.
            SetDataGridViewStyles(dgvMCABS)
        End If
        ' Reached on both the empty and the loaded path, so the loading text never stays visible.
        txbLoading.Visible = False
    End Sub

    ''' <summary>
    ''' The button is disabled during the close, and the Finally block turns it back on even if
    ''' Close or Dispose throws.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        btnClose.Enabled = False
        Try
            ' Close raises the form's closing events first; Dispose then releases the form's
            ' resources.
            Me.Close()
            MyBase.Dispose()
        Finally
            btnClose.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Disabling the button blocks a second click while the file is being written.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        Try
            SaveDataGridViewToFile(fileName)
        Finally
            btnSave.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Writes the grid as plain text, one line per row. Each cell's text is followed by a space,
    ''' and an empty cell adds a single space. A row with cells "3" and "5 12" therefore becomes "3
    ''' 5 12 ". The existing file is replaced, and errors are reported in a message box rather than
    ''' thrown.
    ''' </summary>
    Public Sub SaveDataGridViewToFile(fileName As String)
        ' Only the text changes here; both the success path and the error path hide the box
        ' afterwards.
        txbLoading.Text = "Plese Wait... (Saving)"
        Try
            'Create a StringBuilder object to build the text content
            Dim sb As New StringBuilder()

            'Iterate through rows in DGV
            For rowIndex As Integer = 0 To dgvMCABS.Rows.Count - 1
                'Iterate though cells in the current row
                For colIndex As Integer = 0 To dgvMCABS.Columns.Count - 1
                    ' Cells are read by index over all columns, so the output keeps the grid's
                    ' column order.
                    Dim cellValue = dgvMCABS.Rows(rowIndex).Cells(colIndex).Value
                    'Append the cell value to the StringBudiler
                    If cellValue IsNot Nothing Then
                        sb.Append(cellValue.ToString() & " ")
                    Else
                        sb.Append(" ")
                    End If
                Next
                'Add a newline character after each row
                sb.AppendLine()
            Next

            'Write the content to the specified file
            IO.File.WriteAllText(fileName, sb.ToString())

            'Display a message box for confirmation
            If TMAASM = True Then
                ' Shown only when TMAASM is True. This method sets it to True at its end after
                ' every attempt, success or failure, so any later successful save from here shows
                ' the confirmation.
                MessageBox.Show("Data saved successfully")
            End If
            txbLoading.Visible = False

        Catch ex As Exception
            'Handle any exceptions that occur during file writing
            MessageBox.Show("Error saving data: " & ex.Message)
            ' A missing Database/Previous/TestMode folder or a locked file ends up here, with
            ' nothing written.
            txbLoading.Visible = False
        End Try
        TMAASM = True
    End Sub

    ''' <summary>
    ''' Printing starts only if the user confirms the dialog; the button is re-enabled when the job
    ''' ends or is cancelled.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        btnPrint.Enabled = False
        Try
            If printDialog.ShowDialog() = DialogResult.OK Then
                printDocument.DocumentName = "PowerBall Filter System (Answers by Sets)"
                ' Reset so a new job always begins at the first row, whatever an earlier job left
                ' behind.
                printRowIndex = 0
                ' Print raises PrintPage once per page for as long as the handler sets
                ' HasMorePages.
                printDocument.Print()
            End If
        Finally
            btnPrint.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Rows that do not fit above the bottom margin continue on the next page, which starts again
    ''' at the top margin with the column headers.
    ''' </summary>
    Private Sub printDocument_PrintPage(sender As Object, e As PrintPageEventArgs) Handles printDocument.PrintPage
        ' Mono's printer draws text in points: with the page in points scaled by 0.72, one unit
        ' stays 1/100 inch for text and shapes alike.
        e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ScaleTransform(0.72F, 0.72F)
        ' Created for each page and disposed on both exit paths of this handler.
        Dim font As New Font("Arial", 10)
        Dim brush As New SolidBrush(Color.Black)

        ' MarginBounds is in 1/100 inch, the same unit the scaled page uses, so its edges can be
        ' compared directly with y.
        Dim PrintPosition As Rectangle = e.MarginBounds
        Dim y As Integer = PrintPosition.Top
        Dim x As Integer = PrintPosition.Left

        'Printing Column Headers
        For Each column As DataGridViewColumn In dgvMCABS.Columns
            ' Headers are drawn on every page; x moves by each column's width so row cells line up
            ' under them.
            e.Graphics.DrawString(column.HeaderText, font, brush, x, y)
            x += column.Width
        Next

        ' The first row begins one font height below the headers.
        y += font.Height
        x = PrintPosition.Left

        'Printing rows
        For Each row As DataGridViewRow In dgvMCABS.Rows
            ' Rows printed on earlier pages are skipped.
            If row.Index < printRowIndex Then Continue For
            ' A row that would cross the bottom margin goes to the next page, unless it is the
            ' first row of this page, so every page prints at least one row. With Top 100, Bottom
            ' 1000 and font height 20, rows start at y = 120, 140, ..., 980, which is 44 rows per
            ' page.
            If y + font.Height > PrintPosition.Bottom AndAlso row.Index > printRowIndex Then
                ' The next PrintPage call resumes from this row.
                printRowIndex = row.Index
                e.HasMorePages = True
                font.Dispose()
                brush.Dispose()
                Exit Sub
            End If
            For Each cell As DataGridViewCell In row.Cells
                If cell.Value IsNot Nothing Then
                    e.Graphics.DrawString(cell.Value.ToString(), font, brush, x, y)
                    ' x moves only after a cell that had a value was drawn.
                    x += cell.Size.Width
                End If
            Next
            y += font.Height
            x = PrintPosition.Left
        Next
        ' Reached after the last row, so the next job starts again from the top.
        printRowIndex = 0
        font.Dispose()
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' Opens frmTwoTwoNoRepeat; the button is re-enabled in Finally even if creating or showing
    ''' that form fails.
    ''' </summary>
    Private Sub btnSort_Click(sender As Object, e As EventArgs) Handles btnSort.Click
        btnSort.Enabled = False
        Try
            Dim form As New frmTwoTwoNoRepeat
            ' Called before Show, so whatever it prepares is done before the new form is
            ' displayed.
            form.da()
            form.Show()
            ' This form is hidden, not closed, so its grid and data stay in memory while the new
            ' form is open.
            Me.Visible = False
        Finally
            btnSort.Enabled = True
        End Try
    End Sub
End Class
