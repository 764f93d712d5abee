Imports System.Drawing
Imports System.Drawing.Printing

''' <summary>
''' Print Tickets (play slips through PreviewPrintController, no printer needed), the saved hot/cold
''' list (frmHotColdViewData) and the test database's Edit (notepad.exe on PATH).
''' </summary>
Public Class PrintTests
    ' Slip layout of PrintTickets.Print_PrintPage on the default page (margins 100): plays 160 apart
    ' from 158, cells 24 x 17; the Powerball grid 260 to the right; the QP boxes 60 below it.
    Private Shared Function Marked(page As Bitmap, x As Integer, y As Integer) As Boolean
        ' Samples one pixel 3 in from the cell's top-left corner. Brightness below 0.5 counts as
        ' marked.
        Return page.GetPixel(x + 3, y + 3).GetBrightness < 0.5
    End Function
    Private Shared Function Ball(page As Bitmap, play As Integer, n As Integer) As Boolean
        ' Ball n sits at column (n - 1) Mod 10 and row (n - 1) \ 10. Ball 23 in play 0 is column
        ' 2, row 2: x = 148, y = 158 + 34 = 192.
        Return Marked(page, 100 + ((n - 1) Mod 10) * 24, 158 + play * 160 + ((n - 1) \ 10) * 17)
    End Function
    Private Shared Function PowerBall(page As Bitmap, play As Integer, n As Integer) As Boolean
        Return Marked(page, 360 + ((n - 1) Mod 10) * 24, 158 + play * 160 + ((n - 1) \ 10) * 17)
    End Function

    Private Shared Function PrintPages(document As PrintDocument) As Bitmap()
        ' PreviewPrintController draws the pages as images instead of sending them to a printer.
        ' GetPreviewPageInfo gives one image per page.
        Dim controller As New PreviewPrintController
        document.PrintController = controller
        document.Print()
        Return controller.GetPreviewPageInfo().Select(Function(p) CType(p.Image, Bitmap)).ToArray
    End Function

    Private Shared Function OpenPrintTickets(ParamArray lines As String()) As PrintTickets
        ' Mono prints and previews only through an installed printer (CUPS): .ci/run starts the PDF printer.
        Assert.True(PrinterSettings.InstalledPrinters.Count > 0, "No printer: start cups with the PDF printer (README).")
        ' The slip lines go to lotto_filter97.txt, which the form lists by name in
        ' CmbSelectDatabase.
        WriteData("Database/Filters/lotto_filter97.txt", lines)
        Dim form As New PrintTickets
        form.Show()
        form.CmbSelectDatabase.SelectedItem = "lotto_filter97"
        Return form
    End Function

    <Fact>
    Public Sub PreviewPrintsThreeLinesOnOneSlip()
        Using form = OpenPrintTickets("01 12 23 34 45 06", "02 13 24 35 46 07", "69 68 67 66 65 26")
            ' Cancel closes the preview dialog. Its Document stays set, so PrintPages can print it
            ' again.
            Answering(DialogResult.Cancel, Sub() form.BtnPrintPreview.PerformClick())
            Dim pages = PrintPages(form.DlgPrintPreview.Document)
            Assert.Single(pages)
            Assert.Equal("Page 1 of 1", form.LblPagesProgressBar.Text)
            Assert.True({1, 12, 23, 34, 45}.All(Function(n) Ball(pages(0), 0, n)))
            Assert.True({2, 13, 24, 35, 46}.All(Function(n) Ball(pages(0), 1, n)))
            Assert.True({69, 68, 67, 66, 65}.All(Function(n) Ball(pages(0), 2, n)))
            ' 15 = three plays of five balls. Scanning all five plays for balls 1 to 69 finds
            ' nothing else marked.
            Assert.Equal(15, Enumerable.Range(0, 5).Sum(Function(p) Enumerable.Range(1, 69).Count(Function(n) Ball(pages(0), p, n))))
        End Using
    End Sub

    <Fact>
    Public Sub SixLinesMakeTwoSlipsAndTheOptionsAreMarked()
        ' Six lines need two slips. The sixth line (26 to 30) is the first play on page 2, and
        ' that page's second play stays empty.
        Using form = OpenPrintTickets("01 02 03 04 05 01", "06 07 08 09 10 02", "11 12 13 14 15 03",
                                      "16 17 18 19 20 04", "21 22 23 24 25 05", "26 27 28 29 30 06")
            Answering(DialogResult.Cancel, Sub() form.BtnPrintPreview.PerformClick())
            Dim document = form.DlgPrintPreview.Document
            Dim pages = PrintPages(document)
            Assert.Equal(2, pages.Length)
            Assert.Equal("Page 2 of 2", form.LblPagesProgressBar.Text)
            Assert.True(Ball(pages(1), 0, 26) AndAlso Ball(pages(1), 0, 30))
            Assert.False(Enumerable.Range(1, 69).Any(Function(n) Ball(pages(1), 1, n)))
            ' Designer defaults: Power Play on, Powerball quick pick on for every play.
            Assert.True(Marked(pages(0), 100, 940))
            Assert.True(Marked(pages(0), 430, 218))
            ' With Powerball quick pick on, the Powerball grid of play 0 stays unmarked.
            Assert.False(PowerBall(pages(0), 0, 1))

            form.CkbPP.Checked = False
            form.CkbQPPA.Checked = False
            form.CkbQPPMNA.Checked = True
            form.CkbMD4.Checked = True
            pages = PrintPages(document)
            Assert.False(Marked(pages(0), 100, 940))
            ' The multi-draw boxes sit 30 apart on the Power Play row: MD4 at 200 + 40 + 2 × 30 =
            ' 300, MD2 at 270. Power Play itself is at 100.
            Assert.True(Marked(pages(0), 200 + 40 + 2 * 30, 940))
            Assert.True(PowerBall(pages(0), 0, 1))
            Assert.True(Marked(pages(0), 360, 218))
            ' After these changes the first play's main numbers are unmarked while the second
            ' play's are marked.
            Assert.False(Ball(pages(0), 0, 1))
            Assert.True(Ball(pages(0), 1, 6))
            ' Another multi-draw box takes over from the checked one.
            form.CkbMD2.Checked = True
            Assert.False(form.CkbMD4.Checked)
            Assert.True(Marked(PrintPages(document)(0), 200 + 40 + 30, 940))
        End Using
    End Sub

    <Fact>
    Public Sub PrintWithDialogPrintsAfterOk()
        Dim pdfFolder As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        ' Counts the files already there so a leftover PDF cannot pass the test.
        Dim before As Integer = If(Directory.Exists(pdfFolder), Directory.GetFiles(pdfFolder).Length, 0)
        Using form = OpenPrintTickets("01 12 23 34 45 06")
            Answering(DialogResult.Cancel, Sub() form.BtnPrintWithDialog.PerformClick())
            ' Cancelling the print dialog prints nothing, and the page label stays empty.
            Assert.Equal("", form.LblPagesProgressBar.Text)
            Answering(DialogResult.OK, Sub() form.BtnPrintWithDialog.PerformClick())
            Assert.Equal("Page 1 of 1", form.LblPagesProgressBar.Text)
        End Using
        ' The PDF printer (cups-pdf) writes the job to ~/PDF.
        Dim waited = Stopwatch.StartNew
        ' The PDF printer writes the job later, so this polls every 200 ms for up to 20 s.
        Do Until (Directory.Exists(pdfFolder) AndAlso Directory.GetFiles(pdfFolder).Length > before) OrElse waited.ElapsedMilliseconds > 20000
            Threading.Thread.Sleep(200)
        Loop
        Assert.True(Directory.GetFiles(pdfFolder).Length > before)
    End Sub

    <Fact>
    Public Sub SavedHotColdListLoadsIsEditedAndSaves()
        ' Each line is a number followed by number-and-value pairs. The grid's second cell of row
        ' 0 is "12 02".
        WriteData("Database/HotCold/HotColdSave.txt", "07 01 12 02 33 00 45 01 69 02", "05 02 06 00 07 01 08 02 09 00")
        DeleteData("Database/HotCold/chkStateHCN.txt")
        Using change As New frmChangeHotColdNeut
            change.Show()
            change.btnHCSaved.PerformClick()
        End Using
        Dim form = PB_Filter_System.My.Forms.frmHotColdViewData
        Try
            Assert.True(form.Visible)
            Dim grid = form.dgvHotColdSave
            Assert.Equal(2, grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Assert.Equal("12 02", grid.Rows(0).Cells(1).Value)
            grid.Rows(0).Cells(1).Value = "12 01"
            grid.Rows.RemoveAt(1)
            Answering(DialogResult.OK, Sub() form.btnSave.PerformClick())
        Finally
            ' Disposed in Finally so a failed assert does not leave the window for later tests.
            form.Dispose()
        End Try
        ' The saved file should hold only the edited first line. Blank and padded lines are
        ' trimmed away before comparing.
        Assert.Equal({"07 01 12 01 33 00 45 01 69 02"}, ReadData("Database/HotCold/HotColdSave.txt").Select(Function(l) l.Trim()).Where(Function(l) l <> "").ToArray())
    End Sub

    <Fact>
    Public Sub EditTestDatabaseOpensTheFileThroughNotepadOnPath()
        ' The repository's stubs/notepad/notepad.exe hands the file to xdg-open.
        Assert.Equal($"{AppDir}/Database/Filters/Smart_List--(Test).txt", HandedToXdgOpen(Sub() FrmPBFS.LblEditTD_Click(Nothing, EventArgs.Empty)))
    End Sub
End Class
