' Backs a form for entering rows of five numbers, each paired with a hot/cold/neutral code, and
' persists an enable checkbox between sessions. Valid rows are appended to a text file under the
' application folder, which is then rewritten without duplicate lines. The checkbox state lives in
' a second file: Load reads it and the close handler writes it back, both as the integer value of
' the CheckState. A further button builds a three-column grid from shared hot, cold and neutral
' arrays on a freshly created form.
Imports System.IO
Public Class frmChangeHotColdNeut

    ''' <summary>
    ''' Target file for saved rows; each line holds ten space-separated two-digit tokens,
    ''' alternating a main number and its code.
    ''' </summary>
    Private ReadOnly Path As String = String.Format("{0}/Database/HotCold/HotColdSave.txt", My.Application.Info.DirectoryPath)
    ''' <summary>
    ''' Holds the checkbox state as a single integer line; an empty file leaves the checkbox at its
    ''' designer default.
    ''' </summary>
    Private ReadOnly chkStateHCN As String = String.Format("{0}/Database/HotCold/chkStateHCN.txt", My.Application.Info.DirectoryPath)
    Private Sub frmChangeHotColdNeut_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Creating an empty file here lets the reader below open it without a missing-file
        ' exception on first run.
        If Not File.Exists(chkStateHCN) Then
            Using fs As FileStream = File.Create(chkStateHCN)
            End Using
        End If
        Dim checkedHCN As CheckState
        Using sr As New StreamReader(chkStateHCN)
            ' Every line is applied in turn, so only the last line decides the final state. Each
            ' string is converted implicitly to CheckState, so a line such as "1" gives Checked.
            Do While sr.Peek() >= 0
                checkedHCN = sr.ReadLine()
                ckbEnableHCN.CheckState = checkedHCN
            Loop
        End Using
    End Sub
    Private Sub btnHCNClose_Click(sender As Object, e As EventArgs) Handles btnHCNClose.Click
        btnHCNClose.Enabled = False
        Try
            ' Overwrites rather than appends, so the file keeps exactly one value for Load to read
            ' back.
            Dim objWriter As New System.IO.StreamWriter(String.Format("{0}", chkStateHCN), False)
            objWriter.WriteLine(CInt(ckbEnableHCN.CheckState))
            objWriter.Close()
            Visible = False
            Me.Close()
            Me.Dispose()
        Finally
            btnHCNClose.Enabled = True
        End Try
    End Sub

    Private Sub txtBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBox1.KeyPress
        ' Only digits and backspace reach the box. Text can still arrive by pasting, which is why
        ' btnAddRow re-checks each value with IsNumeric.
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBox2.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBox3.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBox4.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBox5.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Saves one row only when all ten boxes hold numbers in range. An empty or non-numeric box
    ''' leaves its flag at 0 without any message, so nothing is written and the boxes keep their
    ''' text.
    ''' </summary>
    Private Sub btnAddRow_Click(sender As Object, e As EventArgs) Handles btnAddRow.Click
        btnAddRow.Enabled = False
        Try
            Dim number1 As Integer = 0
            Dim number2 As Integer = 0
            Dim number3 As Integer = 0
            Dim number4 As Integer = 0
            Dim number5 As Integer = 0
            Dim HCNNumber1 As Integer = 0
            Dim HCNNumber2 As Integer = 0
            Dim HCNNumber3 As Integer = 0
            Dim HCNNumber4 As Integer = 0
            Dim HCNNumber5 As Integer = 0

            ' The main numbers have only an upper bound of 69, so "0" or "00" also passes. Each
            ' box over 69 shows its own message and turns light blue, but the other boxes are
            ' still checked.
            If IsNumeric(txtBox1.Text) Then
                If CDbl(txtBox1.Text) <= 69 Then
                    number1 = 1
                Else
                    MessageBox.Show("Please Enter Valid Number", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtBox1.BackColor = Color.FromArgb(173, 216, 230)
                End If

            End If
            If IsNumeric(txtBox2.Text) Then
                If CDbl(txtBox2.Text) <= 69 Then
                    number2 = 1
                Else
                    MessageBox.Show("Please Enter Valid Number", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtBox2.BackColor = Color.FromArgb(173, 216, 230)
                End If
            End If
            If IsNumeric(txtBox3.Text) Then
                If CDbl(txtBox3.Text) <= 69 Then
                    number3 = 1
                Else
                    MessageBox.Show("Please Enter Valid Number", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtBox3.BackColor = Color.FromArgb(173, 216, 230)
                End If
            End If
            If IsNumeric(txtBox4.Text) Then
                If CDbl(txtBox4.Text) <= 69 Then
                    number4 = 1
                Else
                    MessageBox.Show("Please Enter Valid Number", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtBox4.BackColor = Color.FromArgb(173, 216, 230)
                End If
            End If
            If IsNumeric(txtBox5.Text) Then
                If CDbl(txtBox5.Text) <= 69 Then
                    number5 = 1
                Else
                    MessageBox.Show("Please Enter Valid Number", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtBox5.BackColor = Color.FromArgb(173, 216, 230)
                End If
            End If
            ' Code boxes accept values below 3 only, which matches the 00, 01 and 02 codes written
            ' by btnAutoSetHCNStats.
            If IsNumeric(txbHCN1.Text) Then
                If CDbl(txbHCN1.Text) < 3 Then
                    HCNNumber1 = 1
                Else
                    MessageBox.Show("Please Enter Valid Number", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txbHCN1.BackColor = Color.FromArgb(173, 216, 230)
                End If
            End If
            If IsNumeric(txbHCN2.Text) Then
                If CDbl(txbHCN2.Text) < 3 Then
                    HCNNumber2 = 1
                Else
                    MessageBox.Show("Please Enter Valid Number", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txbHCN2.BackColor = Color.FromArgb(173, 216, 230)
                End If
            End If
            If IsNumeric(txbHCN3.Text) Then
                If CDbl(txbHCN3.Text) < 3 Then
                    HCNNumber3 = 1
                Else
                    MessageBox.Show("Please Enter Valid Number", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txbHCN3.BackColor = Color.FromArgb(173, 216, 230)
                End If
            End If
            If IsNumeric(txbHCN4.Text) Then
                If CDbl(txbHCN4.Text) < 3 Then
                    HCNNumber4 = 1
                Else
                    MessageBox.Show("Please Enter Valid Number", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txbHCN4.BackColor = Color.FromArgb(173, 216, 230)
                End If
            End If
            If IsNumeric(txbHCN5.Text) Then
                If CDbl(txbHCN5.Text) < 3 Then
                    HCNNumber5 = 1
                Else
                    MessageBox.Show("Please Enter Valid Number", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txbHCN5.BackColor = Color.FromArgb(173, 216, 230)
                End If
            End If
            ' A flag stays 1 only when its box was numeric and in range, so this single test needs
            ' all ten boxes valid before anything is saved.
            If number1 = 1 AndAlso number2 = 1 AndAlso number3 = 1 AndAlso number4 = 1 AndAlso number5 = 1 _
            AndAlso HCNNumber1 = 1 AndAlso HCNNumber2 = 1 AndAlso HCNNumber3 = 1 AndAlso HCNNumber4 = 1 AndAlso HCNNumber5 = 1 Then

                ' Single-digit values are zero-padded so every token is two characters wide: "7"
                ' becomes "07". A value already padded, such as "07", is left unchanged because it
                ' already has length 2.
                If Val(txtBox1.Text) < 10 Then
                    txtBox1.Text = txtBox1.Text.PadLeft(2, "0"c)
                End If
                If Val(txtBox2.Text) < 10 Then
                    txtBox2.Text = txtBox2.Text.PadLeft(2, "0"c)
                End If
                If Val(txtBox3.Text) < 10 Then
                    txtBox3.Text = txtBox3.Text.PadLeft(2, "0"c)
                End If
                If Val(txtBox4.Text) < 10 Then
                    txtBox4.Text = txtBox4.Text.PadLeft(2, "0"c)
                End If
                If Val(txtBox5.Text) < 10 Then
                    txtBox5.Text = txtBox5.Text.PadLeft(2, "0"c)
                End If
                If Val(txbHCN1.Text) < 10 Then
                    txbHCN1.Text = txbHCN1.Text.PadLeft(2, "0"c)
                End If
                If Val(txbHCN2.Text) < 10 Then
                    txbHCN2.Text = txbHCN2.Text.PadLeft(2, "0"c)
                End If
                If Val(txbHCN3.Text) < 10 Then
                    txbHCN3.Text = txbHCN3.Text.PadLeft(2, "0"c)
                End If
                If Val(txbHCN4.Text) < 10 Then
                    txbHCN4.Text = txbHCN4.Text.PadLeft(2, "0"c)
                End If
                If Val(txbHCN5.Text) < 10 Then
                    txbHCN5.Text = txbHCN5.Text.PadLeft(2, "0"c)
                End If

                ' Appending in this way does not create the Database/HotCold folder, so the folder
                ' has to exist already; the same holds for the checkbox state file.
                If Not File.Exists(Path) Then
                    Using fs As FileStream = File.Create(Path)
                    End Using
                End If
                Using sw As New StreamWriter(String.Format("{0}", Path), True)

                    ' The pairs are interleaved, for example "07 01 23 00 45 02 08 01 69 00", so
                    ' each number sits directly before its code.
                    sw.WriteLine(txtBox1.Text & " " & txbHCN1.Text & " " & txtBox2.Text & " " & txbHCN2.Text & " " & txtBox3.Text & " " & txbHCN3.Text & " " & txtBox4.Text & " " & txbHCN4.Text & " " & txtBox5.Text & " " & txbHCN5.Text)
                    sw.Close()

                End Using
                ' Clearing the boxes and resetting the colours happens only after a successful
                ' write, which also clears the light blue marks left by earlier failed attempts.
                txbHCN1.Text = ""
                txbHCN2.Text = ""
                txbHCN3.Text = ""
                txbHCN4.Text = ""
                txbHCN5.Text = ""
                txbHCN1.BackColor = Color.White
                txbHCN2.BackColor = Color.White
                txbHCN3.BackColor = Color.White
                txbHCN4.BackColor = Color.White
                txbHCN5.BackColor = Color.White
                txtBox1.Text = ""
                txtBox2.Text = ""
                txtBox3.Text = ""
                txtBox4.Text = ""
                txtBox5.Text = ""
                txtBox1.BackColor = Color.White
                txtBox2.BackColor = Color.White
                txtBox3.BackColor = Color.White
                txtBox4.BackColor = Color.White
                txtBox5.BackColor = Color.White
                ' Deduplication runs after every append, so adding a row that matches an existing
                ' line exactly leaves the file with just one copy. The success message appears
                ' even if deduplication fails, because that method reports errors only to the
                ' console.
                Call RemoveDuplicateLines(Path)
                MessageBox.Show("Data saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                number1 = 0
                number2 = 0
                number3 = 0
                number4 = 0
                number5 = 0
            End If
        Finally
            btnAddRow.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' The parameter shadows the Path field; the caller passes that field. Lines are compared as
    ''' exact strings, so "7 01" and "07 01" would both be kept, which is one reason btnAddRow pads
    ''' before writing.
    ''' </summary>
    Public Sub RemoveDuplicateLines(Path As String)
        Try
            ' Read all lines from the file
            Dim lines() As String = System.IO.File.ReadAllLines(Path)

            ' Create a HashSet to store unique lines
            Dim uniqueLines As New HashSet(Of String)

            ' Iterate through each line and add to the HashSet if it's not already present
            For Each line As String In lines
                ' The first occurrence of each line is kept and later copies are dropped.
                If Not uniqueLines.Contains(line) Then
                    uniqueLines.Add(line)
                End If
            Next

            ' Write the unique lines back to the file
            System.IO.File.WriteAllLines(Path, uniqueLines.ToArray())

            Console.WriteLine("Duplicate lines removed successfully!")
        Catch ex As Exception
            ' Failures are caught and written to the console only, so the file is left as it was
            ' if the read fails, and the user sees no error.
            Console.WriteLine("Error: " & ex.Message)
        End Try
    End Sub

    Private Sub btnHCSaved_Click(sender As Object, e As EventArgs) Handles btnHCSaved.Click
        btnHCSaved.Enabled = False
        Try
            ' Shows the default instance of the viewer form rather than creating a new one.
            frmHotColdViewData.Visible = True
        Finally
            btnHCSaved.Enabled = True
        End Try
    End Sub
    Private Sub btnAutoSetHCNStats_Click(sender As Object, e As EventArgs) Handles btnAutoSetHCNStats.Click
        btnAutoSetHCNStats.Enabled = False
        Try
            Dim hotList As New List(Of String)()
            Dim coldList As New List(Of String)()
            Dim neutralList As New List(Of String)()
            ' Each click creates and shows another instance of the form, so repeated clicks open
            ' several grids.
            Dim _frmHotColdSaved As New frmHotColdSave()
            _frmHotColdSaved.Show()
            _frmHotColdSaved.dgvHotColdSave.Visible = True

            With _frmHotColdSaved.dgvHotColdSave
                .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
                .ColumnCount = 3
                .Columns(0).Name = "Hot"
                .Columns(1).Name = "Cold"
                .Columns(2).Name = "Neutral"

                ' For each number from 1 to 69, five entries are checked in each category. A
                ' non-empty entry yields the padded number plus that category's code (01 hot, 02
                ' cold, 00 neutral), and an empty entry yields "00 00". For example, a non-empty
                ' Hot_Numbers2(7) adds "07 01". Each list therefore ends with 345 items.
                For i = 1 To 69
                    Dim paddedNumber = i.ToString().PadLeft(2, "0"c)
                    hotList.Add(If(Len(Hot_Numbers1(i)) >= 1, $"{paddedNumber} 01", "00 00"))
                    hotList.Add(If(Len(Hot_Numbers2(i)) >= 1, $"{paddedNumber} 01", "00 00"))
                    hotList.Add(If(Len(Hot_Numbers3(i)) >= 1, $"{paddedNumber} 01", "00 00"))
                    hotList.Add(If(Len(Hot_Numbers4(i)) >= 1, $"{paddedNumber} 01", "00 00"))
                    hotList.Add(If(Len(Hot_Numbers5(i)) >= 1, $"{paddedNumber} 01", "00 00"))

                    coldList.Add(If(Len(Cold_Numbers1(i)) >= 1, $"{paddedNumber} 02", "00 00"))
                    coldList.Add(If(Len(Cold_Numbers2(i)) >= 1, $"{paddedNumber} 02", "00 00"))
                    coldList.Add(If(Len(Cold_Numbers3(i)) >= 1, $"{paddedNumber} 02", "00 00"))
                    coldList.Add(If(Len(Cold_Numbers4(i)) >= 1, $"{paddedNumber} 02", "00 00"))
                    coldList.Add(If(Len(Cold_Numbers5(i)) >= 1, $"{paddedNumber} 02", "00 00"))

                    neutralList.Add(If(Len(Hot_Cold_Neutral1(i)) >= 1, $"{paddedNumber} 00", "00 00"))
                    neutralList.Add(If(Len(Hot_Cold_Neutral2(i)) >= 1, $"{paddedNumber} 00", "00 00"))
                    neutralList.Add(If(Len(Hot_Cold_Neutral3(i)) >= 1, $"{paddedNumber} 00", "00 00"))
                    neutralList.Add(If(Len(Hot_Cold_Neutral4(i)) >= 1, $"{paddedNumber} 00", "00 00"))
                    neutralList.Add(If(Len(Hot_Cold_Neutral5(i)) >= 1, $"{paddedNumber} 00", "00 00"))
                Next

                ' The bound uses the longest list and fills gaps with "00 00". All three lists
                ' currently have the same length, so this produces 345 rows and the fallbacks only
                ' matter if the lists ever differ in length.
                For i = 0 To Math.Max(Math.Max(hotList.Count, coldList.Count), neutralList.Count) - 1
                    _frmHotColdSaved.dgvHotColdSave.Rows.Add(If(i < hotList.Count, hotList(i), "00 00"),
                              If(i < coldList.Count, coldList(i), "00 00"),
                              If(i < neutralList.Count, neutralList(i), "00 00"))
                Next

                Call SetDataGridViewStyles(_frmHotColdSaved.dgvHotColdSave)
                ' Processes pending window messages so the newly filled grid can paint before the
                ' handler returns.
                Application.DoEvents()
            End With
        Finally
            btnAutoSetHCNStats.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' There is no Handles clause here, so this runs only if the handler is attached elsewhere.
    ''' When it runs, it writes the state in the same overwrite, single-integer format that the
    ''' close button uses.
    ''' </summary>
    Private Sub ckbEnableHCN_CheckedChanged(sender As Object, e As EventArgs)
        Dim objWriter As New System.IO.StreamWriter(String.Format("{0}", chkStateHCN), False)
        objWriter.WriteLine(CInt(ckbEnableHCN.CheckState))
        objWriter.Close()
    End Sub

    ''' <summary>
    ''' There is no Handles clause here either; when attached, it shows the default instance of the
    ''' stats form.
    ''' </summary>
    Private Sub btnHCNStats_Click(sender As Object, e As EventArgs)
        HotColdNeutralStats.Show()
    End Sub
End Class
