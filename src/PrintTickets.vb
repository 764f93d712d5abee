' Prints lottery play slips from a filter file chosen in a combo box. On load, the combo lists
' whichever of lotto_filter0 to lotto_filter100 exist under Database/Filters. Choosing one stores
' its file name in the shared filterFile and passes it to DbCount. The check boxes only write 0/1
' flags into form fields. Each print button builds a fresh PrintDocument whose PrintPage handler
' reads those flags while drawing. Paging state (_pgp, _pgc, _iL1, _lines) lives in fields, so it
' carries from one PrintPage call to the next within a job and is reset after the last page.
Imports System.Drawing.Printing
Imports PB_Filter_System.MdlFileLength
Imports PB_Filter_System.mdlPublic

Public Class PrintTickets
    Dim _iB1 As Integer = 0
    Dim _iB2 As Integer = 0
    Dim _iBe As Integer = 0
    ''' <summary>
    ''' Index of the next line of _lines to place on a slip; reset to 0 whenever page 1 starts.
    ''' </summary>
    Dim _iL1 As Integer = 0
    Dim _iL2 As Integer = 0
    Dim _iMd As Integer = 0
    Dim _iPb As Integer = 0
    Dim _iPp As Integer = 0
    Dim _iQp As Integer = 0
    Dim _iQpb As Integer = 0
    Dim _iQpbm As Integer = 0
    Dim _iQpm As Integer = 0
    Dim _iQppb As Integer = 0
    ReadOnly _iV1 As Integer = 0
    ReadOnly _iV2 As Integer = 0
    ReadOnly _iV3 As Integer = 0
    ReadOnly _iV4 As Integer = 0
    ReadOnly _iV5 As Integer = 0
    ReadOnly _pbEndBlock1 As Integer = 0
    ReadOnly _pbEndLine1 As Integer = 0
    ReadOnly _pbEndLine2 As Integer = 0
    ''' <summary>
    ''' Declared As Object, so indexing it is late-bound. The element index is the ball number
    ''' itself (1-69), and a 1 marks that ball for the current play.
    ''' </summary>
    ReadOnly _pbPrintNumbers As Object = New Integer(70) {}
    ''' <summary>
    ''' Indices 1 to 6 stand for the multi-draw boxes 2, 4, 6, 8, 10 and 16, in the same order as
    ''' the draws array in Print_PrintPage.
    ''' </summary>
    ReadOnly _pbPrintNumbersMd As Object = New Integer(7) {}
    ''' <summary>
    ''' Indexed by Powerball number 1-26; a 1 marks it for the current play.
    ''' </summary>
    ReadOnly _pbPrintNumbersPb As Object = New Integer(26) {}
    ''' <summary>
    ''' Power Play flag, 1 when CkbPP is checked; it is drawn at the foot of every slip.
    ''' </summary>
    Dim _pbPrintNumbersPp As Integer = 0
    ''' <summary>
    ''' Quick-pick Powerball flags for plays A to E, mirrored from CkbQPPA to CkbQPPE.
    ''' </summary>
    Dim _pbPrintNumbersQppbr1 As Integer = 0
    Dim _pbPrintNumbersQppbr2 As Integer = 0
    Dim _pbPrintNumbersQppbr3 As Integer = 0
    Dim _pbPrintNumbersQppbr4 As Integer = 0
    Dim _pbPrintNumbersQppbr5 As Integer = 0
    ''' <summary>
    ''' Quick-pick main-number flags for plays A to E, mirrored from CkbQPPMNA to CkbQPPMNE.
    ''' </summary>
    Dim _pbPrintNumbersQpr1 As Integer = 0
    Dim _pbPrintNumbersQpr2 As Integer = 0
    Dim _pbPrintNumbersQpr3 As Integer = 0
    Dim _pbPrintNumbersQpr4 As Integer = 0
    Dim _pbPrintNumbersQpr5 As Integer = 0
    ReadOnly _pbPrintNumbersV1 As Integer = 0
    ReadOnly _pbPrintNumbersV2 As Integer = 0
    ReadOnly _pbPrintNumbersV3 As Integer = 0
    ReadOnly _pbPrintNumbersV4 As Integer = 0
    ReadOnly _pbPrintNumbersV5 As Integer = 0
    ReadOnly _pbStartBlock1 As Integer = 0
    ReadOnly _pbStartBlock2 As Integer = 0
    ReadOnly _pg As Integer = 0
    ''' <summary>
    ''' Page count of the current job, computed when page 1 is drawn.
    ''' </summary>
    Dim _pgc As Integer = 0
    ReadOnly _pgm As Integer = 0
    ''' <summary>
    ''' Page about to be drawn. While it is 1, the next PrintPage call rereads the filter file and
    ''' restarts at its first line.
    ''' </summary>
    Dim _pgp As Integer = 1
    ReadOnly _pgx As Integer = 0
    Dim _qpmw As Integer = 0
    Dim _qpw As Integer = 0
    ''' <summary>
    ''' Shared scratch value: the Load loop uses it as a file counter, and printing uses it as a
    ''' grid cell's left edge.
    ''' </summary>
    Dim _x As Integer = 0
    Dim _xb1 As Integer = 0
    Dim _xb2 As Integer = 0
    Dim _xbe As Integer = 0
    ReadOnly _xiPb As Integer = 0
    ReadOnly _xiPp As Integer = 0
    ReadOnly _xiQp As Integer = 0
    ReadOnly _xiQppb As Integer = 0
    ReadOnly _xiV1 As Integer = 0
    ReadOnly _xiV2 As Integer = 0
    ReadOnly _xiV3 As Integer = 0
    ReadOnly _xiV4 As Integer = 0
    ReadOnly _xiV5 As Integer = 0
    ReadOnly _xmd As Integer = 0
    Dim _xpb As Integer = 0
    Dim _xpp As Integer = 0
    Dim _xqpb As Integer = 0
    Dim _xqpm As Integer = 0
    Dim _y As Integer = 0
    Dim _yb1 As Integer = 0
    Dim _yb2 As Integer = 0
    Dim _ybe As Integer = 0
    ReadOnly _ymd As Integer = 0
    Dim _ypb As Integer = 0
    Dim _ypp As Integer = 0
    Dim _yqpb As Integer = 0
    Dim _yqpm As Integer = 0
    ''' <summary>
    ''' Lines of the filter file, read when page 1 is drawn and kept for the rest of the job.
    ''' </summary>
    Dim _lines() As String = {}

    Private Sub BtnPrintNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintNow.Click
        ' The button stays disabled while the job runs, so repeated clicks cannot start
        ' overlapping jobs; the Finally block re-enables it even if printing throws.
        BtnPrintNow.Enabled = False
        Try
            ' Print_PrintPage reads filterFile, which only gets set by a selection. An empty combo
            ' text therefore stops the job before any document exists.
            If CmbSelectDatabase.Text <> String.Empty Then
                Dim document As PrintDocument = PreparePrintDocument()
                ' Print sends the job to the default printer with no dialog. Each call gets a new
                ' document, so handlers never stack up on an old one.
                document.Print()
            Else
                MsgBox("Select From List Fist.")
            End If
        Finally
            BtnPrintNow.Enabled = True
        End Try
    End Sub

    Private Sub BtnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintPreview.Click
        BtnPrintPreview.Enabled = False
        Try
            If CmbSelectDatabase.Text <> String.Empty Then
                ' The preview renders its pages by running Print_PrintPage. Because _pgp returns
                ' to 1 after the last page, a later print starts from the first line again.
                DlgPrintPreview.Document = PreparePrintDocument()
                DlgPrintPreview.WindowState = FormWindowState.Maximized
                DlgPrintPreview.ShowDialog()
            Else
                MsgBox("Select Database From List First.")
            End If
        Finally
            BtnPrintPreview.Enabled = True
        End Try
    End Sub

    Private Sub BtnPrintWithDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintWithDialog.Click
        BtnPrintWithDialog.Enabled = False
        Try
            If CmbSelectDatabase.Text <> String.Empty Then
                DlgPrint.Document = PreparePrintDocument()
                ' Printing happens only when the user confirms with OK. The printer chosen in the
                ' dialog is written to this document's PrinterSettings, because the dialog holds
                ' the same document.
                If DlgPrint.ShowDialog() = DialogResult.OK Then
                    DlgPrint.Document.Print()
                End If
            Else
                MsgBox("Select Database From List First.")
            End If
        Finally
            BtnPrintWithDialog.Enabled = True
        End Try
    End Sub

    Private Sub BtnSelectDatabase_Click(sender As Object, e As EventArgs) Handles BtnSelectDatabase.Click
        BtnSelectDatabase.Enabled = False
        Try
            If CmbSelectDatabase.Text <> String.Empty Then
                ' With lotto_filter3 selected, this becomes "lotto_filter3.txt", the name
                ' Print_PrintPage appends to Database/Filters.
                filterFile = $"{CmbSelectDatabase.Text}.txt"
                DbCount(filterFile)
                ' CountTotal, filled in by DbCount, is converted to Integer and stored in the
                ' shared FileLength; this form never reads FileLength itself.
                FileLength = CInt(CountTotal)
            Else
                MsgBox("Select Database From List First.")
            End If
        Finally
            BtnSelectDatabase.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' The six multi-draw boxes form a single choice. Each handler sets its own flag; a checked box
    ''' then unchecks the other five and zeroes their flags, so at most one stays checked. Unchecking
    ''' a box that was checked raises that box's handler, which only clears its own flag.
    ''' </summary>
    Private Sub CkbMD10_CheckedChanged(sender As Object, e As EventArgs) Handles CkbMD10.CheckedChanged
        If CkbMD10.Checked = True Then
            ' Index 5 is the "10" box at the foot of the slip.
            _pbPrintNumbersMd(5) = 1
        Else
            _pbPrintNumbersMd(5) = 0
            Exit Sub
        End If

        ' Each assignment below raises the other box's CheckedChanged handler, which takes its
        ' Else branch only if that box was checked. The explicit zeroing keeps the flags right
        ' either way.
        CkbMD4.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(2) = 0
        CkbMD6.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(3) = 0
        CkbMD8.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(4) = 0
        CkbMD2.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(1) = 0
        CkbMD16.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(6) = 0
    End Sub

    Private Sub CkbMD16_CheckedChanged(sender As Object, e As EventArgs) Handles CkbMD16.CheckedChanged
        If CkbMD16.Checked = True Then
            ' Index 6 is the "16" box, the last of the multi-draw boxes.
            _pbPrintNumbersMd(6) = 1
        Else
            _pbPrintNumbersMd(6) = 0
            Exit Sub
        End If

        CkbMD4.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(2) = 0
        CkbMD6.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(3) = 0
        CkbMD8.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(4) = 0
        CkbMD10.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(5) = 0
        CkbMD2.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(1) = 0
    End Sub

    Private Sub CkbMD2_CheckedChanged(sender As Object, e As EventArgs) Handles CkbMD2.CheckedChanged
        If CkbMD2.Checked = True Then
            ' Index 1 is the "2" box, the first of the multi-draw boxes.
            _pbPrintNumbersMd(1) = 1
        Else
            _pbPrintNumbersMd(1) = 0
            Exit Sub
        End If

        CkbMD4.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(2) = 0
        CkbMD6.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(3) = 0
        CkbMD8.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(4) = 0
        CkbMD10.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(5) = 0
        CkbMD16.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(6) = 0
    End Sub

    Private Sub CkbMD4_CheckedChanged(sender As Object, e As EventArgs) Handles CkbMD4.CheckedChanged
        If CkbMD4.Checked = True Then
            ' Index 2 is the "4" box.
            _pbPrintNumbersMd(2) = 1
        Else
            _pbPrintNumbersMd(2) = 0
            Exit Sub
        End If

        CkbMD2.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(1) = 0
        CkbMD6.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(3) = 0
        CkbMD8.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(4) = 0
        CkbMD10.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(5) = 0
        CkbMD16.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(6) = 0
    End Sub

    Private Sub CkbMD6_CheckedChanged(sender As Object, e As EventArgs) Handles CkbMD6.CheckedChanged
        If CkbMD6.Checked = True Then
            ' Index 3 is the "6" box.
            _pbPrintNumbersMd(3) = 1
        Else
            _pbPrintNumbersMd(3) = 0
            Exit Sub
        End If

        CkbMD4.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(2) = 0
        CkbMD2.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(1) = 0
        CkbMD8.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(4) = 0
        CkbMD10.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(5) = 0
        CkbMD16.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(6) = 0
    End Sub

    Private Sub CkbMD8_CheckedChanged(sender As Object, e As EventArgs) Handles CkbMD8.CheckedChanged
        If CkbMD8.Checked = True Then
            ' Index 4 is the "8" box.
            _pbPrintNumbersMd(4) = 1
        Else
            _pbPrintNumbersMd(4) = 0
            Exit Sub
        End If

        CkbMD4.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(2) = 0
        CkbMD6.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(3) = 0
        CkbMD2.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(1) = 0
        CkbMD10.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(5) = 0
        CkbMD16.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(6) = 0
    End Sub

    Private Sub CkbPP_CheckedChanged(sender As Object, e As EventArgs) Handles CkbPP.CheckedChanged
        If CkbPP.Checked = True Then
            _pbPrintNumbersPp = 1
        Else
            _pbPrintNumbersPp = 0
        End If
    End Sub

    ''' <summary>
    ''' All five Powerball quick-pick handlers re-read all five boxes. Whichever box changes, the
    ''' five flags then match the boxes, with box A feeding play A through E feeding play E.
    ''' </summary>
    Private Sub CkbQPPA_CheckedChanged(sender As Object, e As EventArgs) Handles CkbQPPA.CheckedChanged
        If CkbQPPA.Checked = True Then
            _pbPrintNumbersQppbr1 = 1
        Else
            _pbPrintNumbersQppbr1 = 0
        End If

        If CkbQPPB.Checked = True Then
            _pbPrintNumbersQppbr2 = 1
        Else
            _pbPrintNumbersQppbr2 = 0
        End If

        If CkbQPPC.Checked = True Then
            _pbPrintNumbersQppbr3 = 1
        Else
            _pbPrintNumbersQppbr3 = 0
        End If

        If CkbQPPD.Checked = True Then
            _pbPrintNumbersQppbr4 = 1
        Else
            _pbPrintNumbersQppbr4 = 0
        End If

        If CkbQPPE.Checked = True Then
            _pbPrintNumbersQppbr5 = 1
        Else
            _pbPrintNumbersQppbr5 = 0
        End If
    End Sub

    ''' <summary>
    ''' Same body as CkbQPPA_CheckedChanged, so it does not matter which box raised the event.
    ''' </summary>
    Private Sub CkbQPPB_CheckedChanged(sender As Object, e As EventArgs) Handles CkbQPPB.CheckedChanged
        If CkbQPPA.Checked = True Then
            _pbPrintNumbersQppbr1 = 1
        Else
            _pbPrintNumbersQppbr1 = 0
        End If

        If CkbQPPB.Checked = True Then
            _pbPrintNumbersQppbr2 = 1
        Else
            _pbPrintNumbersQppbr2 = 0
        End If

        If CkbQPPC.Checked = True Then
            _pbPrintNumbersQppbr3 = 1
        Else
            _pbPrintNumbersQppbr3 = 0
        End If

        If CkbQPPD.Checked = True Then
            _pbPrintNumbersQppbr4 = 1
        Else
            _pbPrintNumbersQppbr4 = 0
        End If

        If CkbQPPE.Checked = True Then
            _pbPrintNumbersQppbr5 = 1
        Else
            _pbPrintNumbersQppbr5 = 0
        End If
    End Sub

    ''' <summary>
    ''' Same body as CkbQPPA_CheckedChanged; all five flags are refreshed together.
    ''' </summary>
    Private Sub CkbQPPC_CheckedChanged(sender As Object, e As EventArgs) Handles CkbQPPC.CheckedChanged
        If CkbQPPA.Checked = True Then
            _pbPrintNumbersQppbr1 = 1
        Else
            _pbPrintNumbersQppbr1 = 0
        End If

        If CkbQPPB.Checked = True Then
            _pbPrintNumbersQppbr2 = 1
        Else
            _pbPrintNumbersQppbr2 = 0
        End If

        If CkbQPPC.Checked = True Then
            _pbPrintNumbersQppbr3 = 1
        Else
            _pbPrintNumbersQppbr3 = 0
        End If

        If CkbQPPD.Checked = True Then
            _pbPrintNumbersQppbr4 = 1
        Else
            _pbPrintNumbersQppbr4 = 0
        End If

        If CkbQPPE.Checked = True Then
            _pbPrintNumbersQppbr5 = 1
        Else
            _pbPrintNumbersQppbr5 = 0
        End If
    End Sub

    ''' <summary>
    ''' Same body as CkbQPPA_CheckedChanged; all five flags are refreshed together.
    ''' </summary>
    Private Sub CkbQPPD_CheckedChanged(sender As Object, e As EventArgs) Handles CkbQPPD.CheckedChanged
        If CkbQPPA.Checked = True Then
            _pbPrintNumbersQppbr1 = 1
        Else
            _pbPrintNumbersQppbr1 = 0
        End If

        If CkbQPPB.Checked = True Then
            _pbPrintNumbersQppbr2 = 1
        Else
            _pbPrintNumbersQppbr2 = 0
        End If

        If CkbQPPC.Checked = True Then
            _pbPrintNumbersQppbr3 = 1
        Else
            _pbPrintNumbersQppbr3 = 0
        End If

        If CkbQPPD.Checked = True Then
            _pbPrintNumbersQppbr4 = 1
        Else
            _pbPrintNumbersQppbr4 = 0
        End If

        If CkbQPPE.Checked = True Then
            _pbPrintNumbersQppbr5 = 1
        Else
            _pbPrintNumbersQppbr5 = 0
        End If
    End Sub

    ''' <summary>
    ''' Same body as CkbQPPA_CheckedChanged; all five flags are refreshed together.
    ''' </summary>
    Private Sub CkbQPPE_CheckedChanged(sender As Object, e As EventArgs) Handles CkbQPPE.CheckedChanged
        If CkbQPPA.Checked = True Then
            _pbPrintNumbersQppbr1 = 1
        Else
            _pbPrintNumbersQppbr1 = 0
        End If

        If CkbQPPB.Checked = True Then
            _pbPrintNumbersQppbr2 = 1
        Else
            _pbPrintNumbersQppbr2 = 0
        End If

        If CkbQPPC.Checked = True Then
            _pbPrintNumbersQppbr3 = 1
        Else
            _pbPrintNumbersQppbr3 = 0
        End If

        If CkbQPPD.Checked = True Then
            _pbPrintNumbersQppbr4 = 1
        Else
            _pbPrintNumbersQppbr4 = 0
        End If

        If CkbQPPE.Checked = True Then
            _pbPrintNumbersQppbr5 = 1
        Else
            _pbPrintNumbersQppbr5 = 0
        End If
    End Sub

    ''' <summary>
    ''' Main-number counterpart of the Powerball quick-pick handlers. Its flags feed quickPickMain,
    ''' which hides a play's 1-69 marks and fills its QP box instead.
    ''' </summary>
    Private Sub CkbQPPMNA_CheckedChanged(sender As Object, e As EventArgs) Handles CkbQPPMNA.CheckedChanged
        If CkbQPPMNA.Checked = True Then
            _pbPrintNumbersQpr1 = 1
        Else
            _pbPrintNumbersQpr1 = 0
        End If

        If CkbQPPMNB.Checked = True Then
            _pbPrintNumbersQpr2 = 1
        Else
            _pbPrintNumbersQpr2 = 0
        End If

        If CkbQPPMNC.Checked = True Then
            _pbPrintNumbersQpr3 = 1
        Else
            _pbPrintNumbersQpr3 = 0
        End If

        If CkbQPPMND.Checked = True Then
            _pbPrintNumbersQpr4 = 1
        Else
            _pbPrintNumbersQpr4 = 0
        End If

        If CkbQPPMNE.Checked = True Then
            _pbPrintNumbersQpr5 = 1
        Else
            _pbPrintNumbersQpr5 = 0
        End If
    End Sub

    ''' <summary>
    ''' Same body as CkbQPPMNA_CheckedChanged; all five flags are refreshed together.
    ''' </summary>
    Private Sub CkbQPPMNB_CheckedChanged(sender As Object, e As EventArgs) Handles CkbQPPMNB.CheckedChanged
        If CkbQPPMNA.Checked = True Then
            _pbPrintNumbersQpr1 = 1
        Else
            _pbPrintNumbersQpr1 = 0
        End If

        If CkbQPPMNB.Checked = True Then
            _pbPrintNumbersQpr2 = 1
        Else
            _pbPrintNumbersQpr2 = 0
        End If

        If CkbQPPMNC.Checked = True Then
            _pbPrintNumbersQpr3 = 1
        Else
            _pbPrintNumbersQpr3 = 0
        End If

        If CkbQPPMND.Checked = True Then
            _pbPrintNumbersQpr4 = 1
        Else
            _pbPrintNumbersQpr4 = 0
        End If

        If CkbQPPMNE.Checked = True Then
            _pbPrintNumbersQpr5 = 1
        Else
            _pbPrintNumbersQpr5 = 0
        End If
    End Sub

    ''' <summary>
    ''' Same body as CkbQPPMNA_CheckedChanged; all five flags are refreshed together.
    ''' </summary>
    Private Sub CkbQPPMNC_CheckedChanged(sender As Object, e As EventArgs) Handles CkbQPPMNC.CheckedChanged
        If CkbQPPMNA.Checked = True Then
            _pbPrintNumbersQpr1 = 1
        Else
            _pbPrintNumbersQpr1 = 0
        End If

        If CkbQPPMNB.Checked = True Then
            _pbPrintNumbersQpr2 = 1
        Else
            _pbPrintNumbersQpr2 = 0
        End If

        If CkbQPPMNC.Checked = True Then
            _pbPrintNumbersQpr3 = 1
        Else
            _pbPrintNumbersQpr3 = 0
        End If

        If CkbQPPMND.Checked = True Then
            _pbPrintNumbersQpr4 = 1
        Else
            _pbPrintNumbersQpr4 = 0
        End If

        If CkbQPPMNE.Checked = True Then
            _pbPrintNumbersQpr5 = 1
        Else
            _pbPrintNumbersQpr5 = 0
        End If
    End Sub

    ''' <summary>
    ''' Same body as CkbQPPMNA_CheckedChanged; all five flags are refreshed together.
    ''' </summary>
    Private Sub CkbQPPMND_CheckedChanged(sender As Object, e As EventArgs) Handles CkbQPPMND.CheckedChanged
        If CkbQPPMNA.Checked = True Then
            _pbPrintNumbersQpr1 = 1
        Else
            _pbPrintNumbersQpr1 = 0
        End If

        If CkbQPPMNB.Checked = True Then
            _pbPrintNumbersQpr2 = 1
        Else
            _pbPrintNumbersQpr2 = 0
        End If

        If CkbQPPMNC.Checked = True Then
            _pbPrintNumbersQpr3 = 1
        Else
            _pbPrintNumbersQpr3 = 0
        End If

        If CkbQPPMND.Checked = True Then
            _pbPrintNumbersQpr4 = 1
        Else
            _pbPrintNumbersQpr4 = 0
        End If

        If CkbQPPMNE.Checked = True Then
            _pbPrintNumbersQpr5 = 1
        Else
            _pbPrintNumbersQpr5 = 0
        End If
    End Sub

    ''' <summary>
    ''' Same body as CkbQPPMNA_CheckedChanged; all five flags are refreshed together.
    ''' </summary>
    Private Sub CkbQPPMNE_CheckedChanged(sender As Object, e As EventArgs) Handles CkbQPPMNE.CheckedChanged
        If CkbQPPMNA.Checked = True Then
            _pbPrintNumbersQpr1 = 1
        Else
            _pbPrintNumbersQpr1 = 0
        End If

        If CkbQPPMNB.Checked = True Then
            _pbPrintNumbersQpr2 = 1
        Else
            _pbPrintNumbersQpr2 = 0
        End If

        If CkbQPPMNC.Checked = True Then
            _pbPrintNumbersQpr3 = 1
        Else
            _pbPrintNumbersQpr3 = 0
        End If

        If CkbQPPMND.Checked = True Then
            _pbPrintNumbersQpr4 = 1
        Else
            _pbPrintNumbersQpr4 = 0
        End If

        If CkbQPPMNE.Checked = True Then
            _pbPrintNumbersQpr5 = 1
        Else
            _pbPrintNumbersQpr5 = 0
        End If
    End Sub

    ''' <summary>
    ''' Repeats the BtnSelectDatabase work on every selection, so picking from the list is enough
    ''' before printing.
    ''' </summary>
    Private Sub CmbSelectDatabase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSelectDatabase.SelectedIndexChanged
        If CmbSelectDatabase.Text <> String.Empty Then
            filterFile = $"{CmbSelectDatabase.Text}.txt"
            DbCount(filterFile)
            FileLength = CInt(CountTotal)
        End If
    End Sub

    ''' <summary>
    ''' A new document per request, with only the PrintPage handler attached; all paging state stays
    ''' in the form's fields.
    ''' </summary>
    Private Function PreparePrintDocument() As PrintDocument
        Dim document As New PrintDocument
        AddHandler document.PrintPage, AddressOf Print_PrintPage
        Return document
    End Function

    Private Sub PrintTickets_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' _x also serves as a drawing coordinate, so it is reset before counting.
        _x = 0

        Do
            ' Dir returns a file name only when a normal file of that name exists, so only
            ' existing filter files are listed. They are added in ascending number order.
            If (Len(Dir($"{My.Application.Info.DirectoryPath}/Database/Filters/lotto_filter{_x}.txt", FileAttribute.Normal)) > 0) Then
                Dim entries As String = $"lotto_filter{_x}"
                CmbSelectDatabase.Items.Add(entries)
            End If

            ' Keeps the form responsive while 101 names are probed. Loop While tests after the
            ' body, so 0 through 100 inclusive are all tried.
            My.Application.DoEvents()
            _x += 1
        Loop While _x <= 100
    End Sub
    ''' <summary>
    ''' Prints one play slip per page from Database/Filters/{filterFile}: the lines
    ''' "NN NN NN NN NN PB" fill plays A to E in order, so each page takes the next five lines and
    ''' HasMorePages stays True while lines remain. The chosen numbers are filled in the 1-69 and
    ''' 1-26 grids; a quick-pick play marks its QP box instead of its numbers. Power Play and the
    ''' multi-draw box are marked at the foot of every slip. The page counter goes back to 1 after
    ''' the last page, so the next document starts over at the first line.
    ''' </summary>
    Private Sub Print_PrintPage(sender As Object, e As Printing.PrintPageEventArgs)
        If _pgp = 1 Then
            ' The file is read on the first page of every document, so edits made between runs are
            ' picked up.
            _lines = IO.File.ReadAllLines(String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, filterFile))
            _iL1 = 0
            ' Five lines per slip. For example, 12 lines give Ceiling(2.4) = 3 pages. An empty
            ' file still gives one page of five blank plays.
            _pgc = Math.Max(1, CInt(Math.Ceiling(_lines.Length / 5)))
            ' Maximum is set before Value. Page p is drawn only if more than 5(p-1) lines exist,
            ' so _pgp never exceeds _pgc.
            PgbPrintPB.Maximum = _pgc
        End If
        PgbPrintPB.Value = _pgp
        LblPagesProgressBar.Text = $"Page {_pgp} of {_pgc}"
        PgbPrintPB.Refresh()
        LblPagesProgressBar.Refresh()

        Dim center As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
        ' The quick-pick flags are copied once per page; position 0 to 4 is play A to E.
        Dim quickPickMain() As Integer = {_pbPrintNumbersQpr1, _pbPrintNumbersQpr2, _pbPrintNumbersQpr3, _pbPrintNumbersQpr4, _pbPrintNumbersQpr5}
        Dim quickPickPb() As Integer = {_pbPrintNumbersQppbr1, _pbPrintNumbersQppbr2, _pbPrintNumbersQppbr3, _pbPrintNumbersQppbr4, _pbPrintNumbersQppbr5}
        DrawSlipText(e.Graphics, $"PowerBall Filter System - {filterFile} - Slip {_pgp} of {_pgc}", 9, FontStyle.Bold, Brushes.Black, New Rectangle(e.MarginBounds.Left, e.MarginBounds.Top, e.MarginBounds.Width, 20), New StringFormat)

        ' Plays A to E, 160 hundredths of an inch apart below the 40 high heading.
        For _iPb = 0 To 4
            ' Marks from the previous play are wiped; 71 and 27 cover the whole of each array.
            Array.Clear(_pbPrintNumbers, 0, 71)
            Array.Clear(_pbPrintNumbersPb, 0, 27)
            _xb1 = e.MarginBounds.Left
            ' Example: play C (_iPb = 2) starts at Top + 40 + 320 = Top + 360.
            _yb1 = e.MarginBounds.Top + 40 + _iPb * 160
            Dim playText As String = ""
            ' Once the lines run out mid-page, the remaining plays print with empty text and no
            ' marks, and _iL1 stays put.
            If _iL1 < _lines.Length Then
                playText = _lines(_iL1).Trim
                ' Removing empty entries keeps double spaces from shifting positions. For example,
                ' "05 12 33 41 60 07" gives five main numbers and Powerball 7.
                Dim numbers() As String = playText.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                For _iB1 = 0 To Math.Min(numbers.Length, 6) - 1
                    ' Val returns 0 for non-numeric text, so such tokens fail the range tests and
                    ' are skipped. Tokens past the sixth are never read.
                    If _iB1 < 5 AndAlso Val(numbers(_iB1)) >= 1 AndAlso Val(numbers(_iB1)) <= 69 Then _pbPrintNumbers(CInt(Val(numbers(_iB1)))) = 1
                    If _iB1 = 5 AndAlso Val(numbers(_iB1)) >= 1 AndAlso Val(numbers(_iB1)) <= 26 Then _pbPrintNumbersPb(CInt(Val(numbers(_iB1)))) = 1
                Next
                ' Every line consumes one play, even when it is blank or marks nothing.
                _iL1 += 1
            End If
            ' Chr(65 + _iPb) gives the play letters A to E.
            DrawSlipText(e.Graphics, $"PLAY {Chr(65 + _iPb)}   {playText}", 9, FontStyle.Bold, Brushes.Black, New Rectangle(_xb1, _yb1, e.MarginBounds.Width, 18), New StringFormat)

            ' 1-69 in rows of ten, then the Powerball 1-26 grid beside it, cells 24 x 17.
            _yb1 += 18
            ' The main grid is 10 × 24 = 240 wide, so the Powerball grid starts 20 past it.
            _xb2 = _xb1 + 260
            _yb2 = _yb1
            For _iB1 = 1 To 69
                ' Example: ball 23 sits in column 2, row 2, at (_xb1 + 48, _yb1 + 34). The 69
                ' balls fill seven rows, ending 117 below _yb1.
                _x = _xb1 + ((_iB1 - 1) Mod 10) * 24
                _y = _yb1 + ((_iB1 - 1) \ 10) * 17
                ' A quick-pick play shows its grid unmarked even if the line named numbers.
                DrawSlipBox(e.Graphics, center, _x, _y, 22, 15, _iB1.ToString("00"), quickPickMain(_iPb) = 0 AndAlso _pbPrintNumbers(_iB1) = 1)
            Next
            For _iB2 = 1 To 26
                _x = _xb2 + ((_iB2 - 1) Mod 10) * 24
                _y = _yb2 + ((_iB2 - 1) \ 10) * 17
                ' The 26 Powerball cells take three rows, ending 49 below _yb2, which the QP boxes
                ' at +60 clear.
                DrawSlipBox(e.Graphics, center, _x, _y, 22, 15, _iB2.ToString("00"), quickPickPb(_iPb) = 0 AndAlso _pbPrintNumbersPb(_iB2) = 1)
            Next

            ' The quick-pick boxes, main numbers and Powerball, under the Powerball grid.
            _qpmw = 60
            _qpw = 60
            _xqpm = _xb2
            _yqpm = _yb2 + 60
            ' The QP PB box sits 10 to the right of the 60-wide QP box.
            _xqpb = _xqpm + _qpmw + 10
            _yqpb = _yqpm
            DrawSlipBox(e.Graphics, center, _xqpm, _yqpm, _qpmw, 15, "QP", quickPickMain(_iPb) = 1)
            DrawSlipBox(e.Graphics, center, _xqpb, _yqpb, _qpw, 15, "QP PB", quickPickPb(_iPb) = 1)
        Next

        ' Foot of the slip: Power Play and the multi-draw boxes 2, 4, 6, 8, 10, 16.
        _xpp = e.MarginBounds.Left
        ' Below all five plays: Top + 40 + 5 × 160 = Top + 840.
        _ypp = e.MarginBounds.Top + 40 + 5 * 160
        DrawSlipBox(e.Graphics, center, _xpp, _ypp, 80, 15, "POWER PLAY", _pbPrintNumbersPp = 1)
        _xbe = _xpp + 100
        _ybe = _ypp
        DrawSlipText(e.Graphics, "MULTI-DRAW", 6, FontStyle.Regular, Brushes.Black, New Rectangle(_xbe, _ybe, 60, 15), New StringFormat With {.LineAlignment = StringAlignment.Center})
        Dim draws() As String = {"", "2", "4", "6", "8", "10", "16"}
        For _iBe = 1 To 6
            ' The first box sits at _xbe + 70, just past the 60-wide caption. The loop starts at 1
            ' so draws(i) and _pbPrintNumbersMd(i) line up.
            DrawSlipBox(e.Graphics, center, _xbe + 40 + _iBe * 30, _ybe, 26, 15, draws(_iBe), _pbPrintNumbersMd(_iBe) = 1)
        Next

        ' Another page is requested only while unread lines remain. Otherwise _pgp goes back to 1
        ' for the next document.
        If _iL1 < _lines.Length Then
            _pgp += 1
            e.HasMorePages = True
        Else
            _pgp = 1
            e.HasMorePages = False
        End If
    End Sub

    ''' <summary>
    ''' One box of the slip with its caption; a marked box is filled black with the caption in white.
    ''' </summary>
    Private Sub DrawSlipBox(g As Graphics, format As StringFormat, x As Integer, y As Integer, width As Integer, height As Integer, caption As String, marked As Boolean)
        ' Filled and outlined boxes share the same rectangle, so marked and unmarked cells line up
        ' in the grid.
        Dim box As New Rectangle(x, y, width, height)
        If marked Then
            g.FillRectangle(Brushes.Black, box)
            DrawSlipText(g, caption, 6, FontStyle.Regular, Brushes.White, box, format)
        Else
            g.DrawRectangle(Pens.Black, box)
            DrawSlipText(g, caption, 6, FontStyle.Regular, Brushes.Black, box, format)
        End If
    End Sub

    ''' <summary>
    ''' Arial text of the given point size as a filled outline. Under Mono's printing DrawString
    ''' places text in points whatever the page unit, while lines and boxes follow the page unit
    ''' (hundredths of an inch), so captions would land outside their boxes; an outline is a shape
    ''' and stays with them.
    ''' </summary>
    Private Sub DrawSlipText(g As Graphics, text As String, size As Single, style As FontStyle, brush As Brush, box As Rectangle, format As StringFormat)
        Using outline As New Drawing2D.GraphicsPath
            ' The point size becomes hundredths of an inch: 6 pt gives 6 × 100 / 72 ≈ 8.33 units.
            ' The path is laid out inside box using the given format.
            outline.AddString(text, New FontFamily("Arial"), style, size * 100 / 72, box, format)
            g.FillPath(brush, outline)
        End Using
    End Sub
End Class
