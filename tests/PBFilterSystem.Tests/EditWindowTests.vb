''' <summary>
''' Drives three editing windows, the pattern table, the high/low bands and the hot/cold list, by
''' filling their controls and clicking Save or Add inside Answering with DialogResult.OK, then
''' checks the data file each window writes under AppDir. A second class does the same for the main
''' window's View Results, Save, Print and Close. Each test seeds or deletes its data file first,
''' since these files are shared with other tests.
''' </summary>
Public Class EditWindowTests
    <Fact>
    Public Sub PatternEditorSavesTheLinesFilterOneReads()
        ' Two rows of five colour names are seeded; editing row 0, column 0 must change only the
        ' first word of the first line.
        WriteData("Database/Patterns/Patterns.txt", "Blue Grey Green Purple Red", "Yellow Green Purple Brown Red")
        Using editor As New frmEditPatternMatch()
            editor.Show()
            editor.dgvPM.Rows(0).Cells(0).Value = "Grey"
            Answering(DialogResult.OK, Sub() editor.btnSave.PerformClick())
        End Using
        ' Blank lines and padding are ignored, so only the words of each row are compared.
        Dim lines = ReadData("Database/Patterns/Patterns.txt").Where(Function(l) l.Trim() <> "").ToArray()
        Assert.Equal({"Grey Grey Green Purple Red", "Yellow Green Purple Brown Red"}, lines.Select(Function(l) l.Trim()).ToArray())
    End Sub

    <Fact>
    Public Sub HighLowSavesOneBandLine()
        ' The file is deleted first, so the single line checked at the end can only come from this
        ' test's save.
        DeleteData("Database/HighLow/high_low_values.txt")
        Using bands As New frmHigh_Low()
            bands.Show()
            ' The saved line takes the boxes in the order HF, MF, LF, LT, MT, HT, comma-separated
            ' with no spaces: 50,30,1,20,45,69.
            bands.txbHF.Text = "50" : bands.txbMF.Text = "30" : bands.txbLF.Text = "1"
            bands.txbLT.Text = "20" : bands.txbMT.Text = "45" : bands.txbHT.Text = "69"
            Answering(DialogResult.OK, Sub() bands.btnSaveAddNew.PerformClick())
            ' An empty box is refused and the saved bands stay.
            bands.txbHT.Text = ""
            Answering(DialogResult.OK, Sub() bands.btnSaveAddNew.PerformClick())
        End Using
        ' There is still exactly one line, so the refused click neither appended a row nor rewrote
        ' the first.
        Assert.Equal({"50,30,1,20,45,69"}, ReadData("Database/HighLow/high_low_values.txt"))
    End Sub

    <Fact>
    Public Sub HotColdEditorAddsARowInTheSavedListFormat()
        ' The seed row differs from the one added below, so the Contains check can only match the
        ' new row.
        WriteData("Database/HotCold/HotColdSave.txt", "01 01 02 02 03 00 04 01 05 02")
        Using editor As New frmChangeHotColdNeut()
            editor.Show()
            Dim boxes = {editor.txtBox1, editor.txtBox2, editor.txtBox3, editor.txtBox4, editor.txtBox5}
            Dim codes = {editor.txbHCN1, editor.txbHCN2, editor.txbHCN3, editor.txbHCN4, editor.txbHCN5}
            For k = 0 To 4
                ' This gives the numbers 7, 14, 21, 28 and 35 with codes k mod 3, that is 0, 1, 2,
                ' 0, 1.
                boxes(k).Text = CStr(7 * (k + 1)) : codes(k).Text = CStr(k Mod 3)
            Next
            boxes(0).Text = "07"   ' already padded: stays two digits
            Answering(DialogResult.OK, Sub() editor.btnAddRow.PerformClick())
        End Using
        ' Single-digit codes are written as two digits, so code 0 is saved as 00 and the row reads
        ' 07 00 14 01 and so on.
        Assert.Contains("07 00 14 01 21 02 28 00 35 01", ReadData("Database/HotCold/HotColdSave.txt"))
    End Sub
End Class

Public Class MainTabTests
    <Fact>
    Public Sub ViewResultsListsTheChosenFiltersLines()
        WriteData("Database/Filters/lotto_filter3.txt", "01 02 03 04 05 06", "07 08 09 10 11 12")
        Dim main = MainWindowOn(0)
        main.cmbViewResults.Text = "lotto_filter3 - Created on today"
        main.btnViewResults.PerformClick()
        ' The grid may fill after the click returns, so messages are pumped for up to 20 seconds
        ' until both rows are there.
        Dim limit = Date.Now.AddSeconds(20)
        While main.dgvViewResultsM.Rows.Count < 2 AndAlso Date.Now < limit
            Application.DoEvents()
        End While
        ' The grid's blank new-row line is left out of the count.
        Assert.Equal(2, main.dgvViewResultsM.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))

        ' Save writes the rows, tab-separated under a header; Print sends them to the PDF printer.
        Dim saved = SavedAs(main.btnSaveResults)
        ' There are three lines, a header then one per row, and the second row starts 07, 08, 09
        ' with tabs between.
        Assert.Equal(3, saved.Length)
        Assert.StartsWith("07" & vbTab & "08" & vbTab & "09", saved(2))
        Dim pdfFolder As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        ' Files already in the PDF folder are counted first, so only a file added by Print passes;
        ' the wait checks every 200 ms for up to 20 seconds.
        Dim before As Integer = If(Directory.Exists(pdfFolder), Directory.GetFiles(pdfFolder).Length, 0)
        Answering(DialogResult.OK, Sub() main.btnPrintResults.PerformClick())
        Dim waited = Stopwatch.StartNew
        Do Until (Directory.Exists(pdfFolder) AndAlso Directory.GetFiles(pdfFolder).Length > before) OrElse waited.ElapsedMilliseconds > 20000
            Threading.Thread.Sleep(200)
        Loop
        Assert.True(Directory.GetFiles(pdfFolder).Length > before)
    End Sub

    <Fact>
    Public Sub CloseSavesTheReturnToMainChoice()
        Dim main = MainWindowOn(0)
        main.ckbMainReturn.Checked = True
        main.CmdClose_Click(Nothing, EventArgs.Empty)
        ' With the return-to-main box checked, Close writes 1 alone to RTMW.txt.
        Assert.Equal("1", File.ReadAllText(IO.Path.Combine(AppDir, "Database/Other/RTMW.txt")))
    End Sub
End Class
