Imports System.Drawing.Printing
Imports PB_Filter_System.MdlFileLength
Imports PB_Filter_System.mdlPublic

''' <summary>
''' The 0/1 flag fields below are kept in step with the option checkboxes by the CheckedChanged
''' handlers.
''' </summary>
Public Class PrintTickets
    Dim _iB1 As Integer = 0
    Dim _iB2 As Integer = 0
    Dim _iBe As Integer = 0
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
    ''' VB array bounds are upper indexes, so these arrays hold 71, 8 and 27 elements (0..70, 0..7,
    ''' 0..26). Because they are declared As Object, element access is late bound and compiles only
    ''' with Option Strict Off.
    ''' </summary>
    ReadOnly _pbPrintNumbers As Object = New Integer(70) {}
    ''' <summary>
    ''' The multi-draw handlers use indexes 1 to 6 for the 2, 4, 6, 8, 10 and 16 draw boxes. They
    ''' never set indexes 0 and 7.
    ''' </summary>
    ReadOnly _pbPrintNumbersMd As Object = New Integer(7) {}
    ReadOnly _pbPrintNumbersPb As Object = New Integer(26) {}
    Dim _pbPrintNumbersPp As Integer = 0
    Dim _pbPrintNumbersQppbr1 As Integer = 0
    Dim _pbPrintNumbersQppbr2 As Integer = 0
    Dim _pbPrintNumbersQppbr3 As Integer = 0
    Dim _pbPrintNumbersQppbr4 As Integer = 0
    Dim _pbPrintNumbersQppbr5 As Integer = 0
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
    Dim _pgc As Integer = 0
    ReadOnly _pgm As Integer = 0
    Dim _pgp As Integer = 1
    ReadOnly _pgx As Integer = 0
    Dim _qpmw As Integer = 0
    Dim _qpw As Integer = 0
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
    ''' The button is disabled while the job runs so a second click cannot start another. Finally
    ''' re-enables it even when Print throws.
    ''' </summary>
    Private Sub BtnPrintNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintNow.Click
        BtnPrintNow.Enabled = False
        Try
            ' Only emptiness is checked. With the default DropDown style, typed text that matches
            ' no list entry also passes.
            If CmbSelectDatabase.Text <> String.Empty Then
                Dim document As PrintDocument = PreparePrintDocument()
                ' Print runs synchronously on the UI thread and returns after the last page.
                document.Print()
            Else
                MsgBox("Select From List Fist.")
            End If
        Finally
            BtnPrintNow.Enabled = True
        End Try
    End Sub

    Private Sub BtnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintPreview.Click
        ' Disabled until the modal preview closes, and re-enabled on any exit.
        BtnPrintPreview.Enabled = False
        Try
            If CmbSelectDatabase.Text <> String.Empty Then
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
                DlgPrint.ShowDialog()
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
                ' List entries carry no extension, so ".txt" is appended here.
                filterFile = $"{CmbSelectDatabase.Text}.txt"
                ' DbCount runs before CountTotal is read. CInt throws OverflowException when the
                ' value is outside the Integer range.
                DbCount(filterFile)
                FileLength = CInt(CountTotal)
            Else
                MsgBox("Select Database From List First.")
            End If
        Finally
            BtnSelectDatabase.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' The six multi-draw boxes form a single choice. Each handler sets its own flag, then unchecks
    ''' the other five and zeroes their flags, so at most one stays checked. Unchecking a box that
    ''' was checked raises that box's handler from inside this one.
    ''' </summary>
    Private Sub CkbMD10_CheckedChanged(sender As Object, e As EventArgs) Handles CkbMD10.CheckedChanged
        If CkbMD10.Checked = True Then
            _pbPrintNumbersMd(5) = 1
        Else
            _pbPrintNumbersMd(5) = 0
        End If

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

    ''' <summary>
    ''' Same one-of-six rule; this box owns index 6.
    ''' </summary>
    Private Sub CkbMD16_CheckedChanged(sender As Object, e As EventArgs) Handles CkbMD16.CheckedChanged
        If CkbMD16.Checked = True Then
            _pbPrintNumbersMd(6) = 1
        Else
            _pbPrintNumbersMd(6) = 0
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

    ''' <summary>
    ''' Same one-of-six rule; this box owns index 1.
    ''' </summary>
    Private Sub CkbMD2_CheckedChanged(sender As Object, e As EventArgs) Handles CkbMD2.CheckedChanged
        If CkbMD2.Checked = True Then
            _pbPrintNumbersMd(1) = 1
        Else
            _pbPrintNumbersMd(1) = 0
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

    ''' <summary>
    ''' Same one-of-six rule; this box owns index 2.
    ''' </summary>
    Private Sub CkbMD4_CheckedChanged(sender As Object, e As EventArgs) Handles CkbMD4.CheckedChanged
        If CkbMD4.Checked = True Then
            _pbPrintNumbersMd(2) = 1
        Else
            _pbPrintNumbersMd(2) = 0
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

    ''' <summary>
    ''' Same one-of-six rule; this box owns index 3.
    ''' </summary>
    Private Sub CkbMD6_CheckedChanged(sender As Object, e As EventArgs) Handles CkbMD6.CheckedChanged
        If CkbMD6.Checked = True Then
            _pbPrintNumbersMd(3) = 1
        Else
            _pbPrintNumbersMd(3) = 0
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

    ''' <summary>
    ''' Same one-of-six rule; this box owns index 4.
    ''' </summary>
    Private Sub CkbMD8_CheckedChanged(sender As Object, e As EventArgs) Handles CkbMD8.CheckedChanged
        If CkbMD8.Checked = True Then
            _pbPrintNumbersMd(4) = 1
        Else
            _pbPrintNumbersMd(4) = 0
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
        ' The designer sets Checked = True after the WithEvents field is assigned, so this handler
        ' runs inside InitializeComponent and the flag starts at 1, matching the box.
        If CkbPP.Checked = True Then
            _pbPrintNumbersPp = 1
        Else
            _pbPrintNumbersPp = 0
        End If
    End Sub

    ''' <summary>
    ''' The five Powerball quick-pick handlers each re-read all five boxes, not just their own. The
    ''' designer checks A to E one at a time in InitializeComponent, and each check raises a
    ''' handler. The handler for E runs last and leaves all five flags at 1.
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
    ''' Same full re-read of all five boxes as CkbQPPA_CheckedChanged.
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
    ''' Same full re-read of all five boxes as CkbQPPA_CheckedChanged.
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
    ''' Same full re-read of all five boxes as CkbQPPA_CheckedChanged.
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
    ''' Same full re-read of all five boxes as CkbQPPA_CheckedChanged.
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
    ''' The main-number quick-pick handlers re-read all five boxes the same way. None of these boxes
    ''' is checked in the designer, so their flags stay 0 until the user changes one.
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
    ''' Runs the same file lookup as the Select Database button as soon as a list entry is picked.
    ''' Adding items in Load does not change the selection, so this does not fire there.
    ''' </summary>
    Private Sub CmbSelectDatabase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSelectDatabase.SelectedIndexChanged
        If CmbSelectDatabase.Text <> String.Empty Then
            filterFile = $"{CmbSelectDatabase.Text}.txt"
            DbCount(filterFile)
            FileLength = CInt(CountTotal)
        End If
    End Sub

    ''' <summary>
    ''' Each call builds a new PrintDocument, so every document carries exactly one PrintPage
    ''' handler. Running AddHandler again on a reused document would draw every page twice.
    ''' </summary>
    Private Function PreparePrintDocument() As PrintDocument
        Dim document As New PrintDocument
        AddHandler document.PrintPage, AddressOf Print_PrintPage
        Return document
    End Function

    ''' <summary>
    ''' Probes the 101 names lotto_filter0.txt to lotto_filter100.txt under Database/Filters in the
    ''' application folder. Each file found is listed without its extension, in numeric order, and
    ''' gaps in the numbering are skipped.
    ''' </summary>
    Private Sub PrintTickets_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _x = 0

        ' This is a post-test loop, so the body runs for _x = 0 first and for _x = 100 last.
        Do
            ' Dir returns an empty string when no file matches, so Len > 0 means the file exists.
            ' Windows accepts the forward slash as a path separator.
            If (Len(Dir($"{My.Application.Info.DirectoryPath}/Database/Filters/lotto_filter{_x}.txt", FileAttribute.Normal)) > 0) Then
                Dim entries As String = $"lotto_filter{_x}"
                CmbSelectDatabase.Items.Add(entries)
            End If

            ' Lets the window process messages between the 101 probes.
            My.Application.DoEvents()
            _x += 1
        Loop While _x <= 100
    End Sub
    ' Filled by issue #9
    Private Sub Print_PrintPage(sender As Object, e As Printing.PrintPageEventArgs)
    End Sub
End Class
