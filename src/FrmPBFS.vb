Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmPBFS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents percent19 As Label
    Friend WithEvents percent25 As Label
    Friend WithEvents percent24 As Label
    Friend WithEvents percent23 As Label
    Friend WithEvents percent28 As Label
    Friend WithEvents percent27 As Label
    Friend WithEvents percent26 As Label
    Friend WithEvents percent29 As Label
    Friend WithEvents Tab_Frequency As TabPage
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents dgvFrequency As DataGridView
    Friend WithEvents Tab_PVal As TabPage
    Friend WithEvents dgvPVal As DataGridView
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents dgvViewResultsM As DataGridView
    Friend WithEvents gViewResults As GroupBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents Button3 As Button
    Friend WithEvents btnHCNStats As Button
    Friend WithEvents btnSaveResults As Button
    Friend WithEvents btnPrintResults As Button
    Friend WithEvents btnRestart As Button
    Friend WithEvents lblTotalResults As Label
    Friend WithEvents lblLoadingResults As Label

    ''' <summary>
    ''' A Const is implicitly Shared, so other code reads it as FrmPBFS._dt without a form instance.
    ''' Its value is copied into every call site at compile time, so code built against an earlier
    ''' value keeps that value until it is rebuilt.
    ''' </summary>
    Public Const _dt As Integer = 0 'Do Not Change (zero) = 0
    ''' <summary>
    ''' A ReadOnly field can be assigned only in a constructor or an initializer. There is no
    ''' initializer here, so unless a constructor sets it, it stays Nothing for the life of the
    ''' form.
    ''' </summary>
    Public ReadOnly _nextDrawingDate As String
    ''' <summary>
    ''' Public Integer fields start at 0, so counts and flags read before any assignment are taken
    ''' as zero rather than failing.
    ''' </summary>
    Public _cFmFt As Integer
    ''' <summary>
    ''' Ft is the name the filters count kept lines under; it is the same field as _cFmFt.
    ''' </summary>
    Public Property Ft As Integer
        Get
            Return _cFmFt
        End Get
        Set(value As Integer)
            _cFmFt = value
        End Set
    End Property
    Public _cFmSfn As Integer
    Public _checkFilterCount As Integer
    ''' <summary>
    ''' Public String fields start as Nothing. Concatenation with &amp; treats Nothing as an empty
    ''' string, but calling a member such as Length or Trim on an unassigned field throws a
    ''' NullReferenceException.
    ''' </summary>
    Public _dd1 As String
    Public _dd2 As String
    Public _dd3P As String
    Public _ddp As Integer
    Public _filterFile As String
    ''' <summary>
    ''' _grandTotal and _grandTotalC are declared as String, not a numeric type. Arithmetic on them
    ''' needs an explicit conversion, and that conversion fails on Nothing or on text that is not a
    ''' number.
    ''' </summary>
    Public _grandTotal As String
    Public _grandTotalC As String
    ''' <summary>
    ''' These two Integer fields also start at 0, so comparisons against them before the first
    ''' assignment compare against zero.
    ''' </summary>
    Public _matchKeepOld As Integer
    Public _noMatchKeepOld As Integer
    ''' <summary>
    ''' filePathMD starts as Nothing, just like the other String fields above.
    ''' </summary>
    Public filePathMD As String

    ''' <summary>
    ''' FileLength is an Integer, so it holds at most 2,147,483,647. A byte count or line count
    ''' above that overflows, and Visual Basic raises an OverflowException on the conversion by
    ''' default.
    ''' </summary>
    Private FileLength As Integer
    ''' <summary>
    ''' This field is separate from PrintDocument1. The names differ by the trailing digit, not only
    ''' by case, so both can coexist. Each one raises its own events to its own Handles clauses.
    ''' </summary>
    Friend WithEvents printDocument As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' isDisablingControls is Public and can be changed from any code holding the form, so its
    ''' value at any given moment depends on the last writer.
    ''' </summary>
    Public isDisablingControls As Boolean
    ''' <summary>
    ''' This field has the same name as its type. Inside this class, the bare name FrmPBFSHandler
    ''' refers to the field, which holds the handler FrmPBFS_Load calls.
    ''' </summary>
    Private ReadOnly FrmPBFSHandler As FrmPBFSHandler = New FrmPBFSHandler()
    ''' <summary>
    ''' isProcessing starts as False when the form is created.
    ''' </summary>
    Private isProcessing As Boolean ' Flag to track if processing is active
End Class
