<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetAnswers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSAF1 = New System.Windows.Forms.Label()
        Me.sAF1 = New System.Windows.Forms.TextBox()
        Me.sAF1b = New System.Windows.Forms.TextBox()
        Me.lblSAF2 = New System.Windows.Forms.Label()
        Me.sAF2 = New System.Windows.Forms.TextBox()
        Me.sAF2b = New System.Windows.Forms.TextBox()
        Me.lblSAF3 = New System.Windows.Forms.Label()
        Me.sAF3 = New System.Windows.Forms.TextBox()
        Me.sAF3b = New System.Windows.Forms.TextBox()
        Me.lblSAF4 = New System.Windows.Forms.Label()
        Me.sAF4 = New System.Windows.Forms.TextBox()
        Me.sAF4b = New System.Windows.Forms.TextBox()
        Me.lblSAF5 = New System.Windows.Forms.Label()
        Me.sAF5 = New System.Windows.Forms.TextBox()
        Me.sAF5b = New System.Windows.Forms.TextBox()
        Me.lblSAF6 = New System.Windows.Forms.Label()
        Me.sAF6 = New System.Windows.Forms.TextBox()
        Me.sAF6b = New System.Windows.Forms.TextBox()
        Me.lblSAF7 = New System.Windows.Forms.Label()
        Me.sAF7 = New System.Windows.Forms.TextBox()
        Me.sAF7b = New System.Windows.Forms.TextBox()
        Me.lblSAF8 = New System.Windows.Forms.Label()
        Me.sAF8 = New System.Windows.Forms.TextBox()
        Me.sAF8b = New System.Windows.Forms.TextBox()
        Me.lblSAF9 = New System.Windows.Forms.Label()
        Me.sAF9 = New System.Windows.Forms.TextBox()
        Me.sAF9b = New System.Windows.Forms.TextBox()
        Me.lblSAF10 = New System.Windows.Forms.Label()
        Me.sAF10 = New System.Windows.Forms.TextBox()
        Me.sAF10b = New System.Windows.Forms.TextBox()
        Me.lblSAF11 = New System.Windows.Forms.Label()
        Me.sAF11 = New System.Windows.Forms.TextBox()
        Me.sAF11b = New System.Windows.Forms.TextBox()
        Me.lblSAF12 = New System.Windows.Forms.Label()
        Me.sAF12 = New System.Windows.Forms.TextBox()
        Me.sAF12b = New System.Windows.Forms.TextBox()
        Me.lblSAF13 = New System.Windows.Forms.Label()
        Me.sAF13 = New System.Windows.Forms.TextBox()
        Me.sAF13b = New System.Windows.Forms.TextBox()
        Me.lblSAF14 = New System.Windows.Forms.Label()
        Me.sAF14 = New System.Windows.Forms.TextBox()
        Me.sAF14b = New System.Windows.Forms.TextBox()
        Me.lblSAF15 = New System.Windows.Forms.Label()
        Me.sAF15 = New System.Windows.Forms.TextBox()
        Me.sAF15b = New System.Windows.Forms.TextBox()
        Me.lblSAF16 = New System.Windows.Forms.Label()
        Me.sAF16 = New System.Windows.Forms.TextBox()
        Me.sAF16b = New System.Windows.Forms.TextBox()
        Me.lblSAF17 = New System.Windows.Forms.Label()
        Me.sAF17 = New System.Windows.Forms.TextBox()
        Me.sAF17b = New System.Windows.Forms.TextBox()
        Me.lblSAF18 = New System.Windows.Forms.Label()
        Me.sAF18 = New System.Windows.Forms.TextBox()
        Me.sAF18b = New System.Windows.Forms.TextBox()
        Me.lblSAF19 = New System.Windows.Forms.Label()
        Me.sAF19 = New System.Windows.Forms.TextBox()
        Me.sAF19b = New System.Windows.Forms.TextBox()
        Me.lblSAF20 = New System.Windows.Forms.Label()
        Me.sAF20 = New System.Windows.Forms.TextBox()
        Me.sAF20b = New System.Windows.Forms.TextBox()
        Me.lblSAF21 = New System.Windows.Forms.Label()
        Me.sAF21 = New System.Windows.Forms.TextBox()
        Me.sAF21b = New System.Windows.Forms.TextBox()
        Me.lblSAF22 = New System.Windows.Forms.Label()
        Me.sAF22 = New System.Windows.Forms.TextBox()
        Me.sAF22b = New System.Windows.Forms.TextBox()
        Me.lblSAF23 = New System.Windows.Forms.Label()
        Me.sAF23 = New System.Windows.Forms.TextBox()
        Me.sAF23b = New System.Windows.Forms.TextBox()
        Me.lblSAF24 = New System.Windows.Forms.Label()
        Me.sAF24 = New System.Windows.Forms.TextBox()
        Me.sAF24b = New System.Windows.Forms.TextBox()
        Me.lblSAF25 = New System.Windows.Forms.Label()
        Me.sAF25 = New System.Windows.Forms.TextBox()
        Me.sAF25b = New System.Windows.Forms.TextBox()
        Me.lblSAF26 = New System.Windows.Forms.Label()
        Me.sAF26 = New System.Windows.Forms.TextBox()
        Me.sAF26b = New System.Windows.Forms.TextBox()
        Me.lblSAF27 = New System.Windows.Forms.Label()
        Me.sAF27 = New System.Windows.Forms.TextBox()
        Me.sAF27b = New System.Windows.Forms.TextBox()
        Me.lblSAF28 = New System.Windows.Forms.Label()
        Me.sAF28 = New System.Windows.Forms.TextBox()
        Me.sAF28b = New System.Windows.Forms.TextBox()
        Me.lblSAF29 = New System.Windows.Forms.Label()
        Me.sAF29 = New System.Windows.Forms.TextBox()
        Me.sAF29b = New System.Windows.Forms.TextBox()
        Me.btnSaveSA = New System.Windows.Forms.Button()
        Me.btnCloseSA = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSAF1
        '
        Me.lblSAF1.Location = New System.Drawing.Point(12, 15)
        Me.lblSAF1.Name = "lblSAF1"
        Me.lblSAF1.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF1.Text = "Pattern Match (1)"
        '
        'sAF1
        '
        Me.sAF1.Location = New System.Drawing.Point(292, 12)
        Me.sAF1.Name = "sAF1"
        Me.sAF1.Size = New System.Drawing.Size(55, 22)
        Me.sAF1.TabIndex = 0
        Me.sAF1.Text = "0"
        Me.sAF1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF1b
        '
        Me.sAF1b.Location = New System.Drawing.Point(357, 12)
        Me.sAF1b.Name = "sAF1b"
        Me.sAF1b.Size = New System.Drawing.Size(55, 22)
        Me.sAF1b.TabIndex = 1
        Me.sAF1b.Text = "0"
        Me.sAF1b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF2
        '
        Me.lblSAF2.Location = New System.Drawing.Point(12, 45)
        Me.lblSAF2.Name = "lblSAF2"
        Me.lblSAF2.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF2.Text = "Reversed Numbers (2)"
        '
        'sAF2
        '
        Me.sAF2.Location = New System.Drawing.Point(292, 42)
        Me.sAF2.Name = "sAF2"
        Me.sAF2.Size = New System.Drawing.Size(55, 22)
        Me.sAF2.TabIndex = 2
        Me.sAF2.Text = "0"
        Me.sAF2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF2b
        '
        Me.sAF2b.Location = New System.Drawing.Point(357, 42)
        Me.sAF2b.Name = "sAF2b"
        Me.sAF2b.Size = New System.Drawing.Size(55, 22)
        Me.sAF2b.TabIndex = 3
        Me.sAF2b.Text = "0"
        Me.sAF2b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF3
        '
        Me.lblSAF3.Location = New System.Drawing.Point(12, 75)
        Me.lblSAF3.Name = "lblSAF3"
        Me.lblSAF3.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF3.Text = "Criss Cross (3)"
        '
        'sAF3
        '
        Me.sAF3.Location = New System.Drawing.Point(292, 72)
        Me.sAF3.Name = "sAF3"
        Me.sAF3.Size = New System.Drawing.Size(55, 22)
        Me.sAF3.TabIndex = 4
        Me.sAF3.Text = "0"
        Me.sAF3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF3b
        '
        Me.sAF3b.Location = New System.Drawing.Point(357, 72)
        Me.sAF3b.Name = "sAF3b"
        Me.sAF3b.Size = New System.Drawing.Size(55, 22)
        Me.sAF3b.TabIndex = 5
        Me.sAF3b.Text = "0"
        Me.sAF3b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF4
        '
        Me.lblSAF4.Location = New System.Drawing.Point(12, 105)
        Me.lblSAF4.Name = "lblSAF4"
        Me.lblSAF4.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF4.Text = "Leap Frog (4)"
        '
        'sAF4
        '
        Me.sAF4.Location = New System.Drawing.Point(292, 102)
        Me.sAF4.Name = "sAF4"
        Me.sAF4.Size = New System.Drawing.Size(55, 22)
        Me.sAF4.TabIndex = 6
        Me.sAF4.Text = "0"
        Me.sAF4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF4b
        '
        Me.sAF4b.Location = New System.Drawing.Point(357, 102)
        Me.sAF4b.Name = "sAF4b"
        Me.sAF4b.Size = New System.Drawing.Size(55, 22)
        Me.sAF4b.TabIndex = 7
        Me.sAF4b.Text = "0"
        Me.sAF4b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF5
        '
        Me.lblSAF5.Location = New System.Drawing.Point(12, 135)
        Me.lblSAF5.Name = "lblSAF5"
        Me.lblSAF5.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF5.Text = "Sum Or Difference (5)"
        '
        'sAF5
        '
        Me.sAF5.Location = New System.Drawing.Point(292, 132)
        Me.sAF5.Name = "sAF5"
        Me.sAF5.Size = New System.Drawing.Size(55, 22)
        Me.sAF5.TabIndex = 8
        Me.sAF5.Text = "0"
        Me.sAF5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF5b
        '
        Me.sAF5b.Location = New System.Drawing.Point(357, 132)
        Me.sAF5b.Name = "sAF5b"
        Me.sAF5b.Size = New System.Drawing.Size(55, 22)
        Me.sAF5b.TabIndex = 9
        Me.sAF5b.Text = "0"
        Me.sAF5b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF6
        '
        Me.lblSAF6.Location = New System.Drawing.Point(12, 165)
        Me.lblSAF6.Name = "lblSAF6"
        Me.lblSAF6.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF6.Text = "Same From Last Drawings (6)"
        '
        'sAF6
        '
        Me.sAF6.Location = New System.Drawing.Point(292, 162)
        Me.sAF6.Name = "sAF6"
        Me.sAF6.Size = New System.Drawing.Size(55, 22)
        Me.sAF6.TabIndex = 10
        Me.sAF6.Text = "0"
        Me.sAF6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF6b
        '
        Me.sAF6b.Location = New System.Drawing.Point(357, 162)
        Me.sAF6b.Name = "sAF6b"
        Me.sAF6b.Size = New System.Drawing.Size(55, 22)
        Me.sAF6b.TabIndex = 11
        Me.sAF6b.Text = "0"
        Me.sAF6b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF7
        '
        Me.lblSAF7.Location = New System.Drawing.Point(12, 195)
        Me.lblSAF7.Name = "lblSAF7"
        Me.lblSAF7.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF7.Text = "Last Number / Digit (7)"
        '
        'sAF7
        '
        Me.sAF7.Location = New System.Drawing.Point(292, 192)
        Me.sAF7.Name = "sAF7"
        Me.sAF7.Size = New System.Drawing.Size(55, 22)
        Me.sAF7.TabIndex = 12
        Me.sAF7.Text = "0"
        Me.sAF7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF7b
        '
        Me.sAF7b.Location = New System.Drawing.Point(357, 192)
        Me.sAF7b.Name = "sAF7b"
        Me.sAF7b.Size = New System.Drawing.Size(55, 22)
        Me.sAF7b.TabIndex = 13
        Me.sAF7b.Text = "0"
        Me.sAF7b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF8
        '
        Me.lblSAF8.Location = New System.Drawing.Point(12, 225)
        Me.lblSAF8.Name = "lblSAF8"
        Me.lblSAF8.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF8.Text = "Last Drawing Powerball Number (8)"
        '
        'sAF8
        '
        Me.sAF8.Location = New System.Drawing.Point(292, 222)
        Me.sAF8.Name = "sAF8"
        Me.sAF8.Size = New System.Drawing.Size(55, 22)
        Me.sAF8.TabIndex = 14
        Me.sAF8.Text = "0"
        Me.sAF8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF8b
        '
        Me.sAF8b.Location = New System.Drawing.Point(357, 222)
        Me.sAF8b.Name = "sAF8b"
        Me.sAF8b.Size = New System.Drawing.Size(55, 22)
        Me.sAF8b.TabIndex = 15
        Me.sAF8b.Text = "0"
        Me.sAF8b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF9
        '
        Me.lblSAF9.Location = New System.Drawing.Point(12, 255)
        Me.lblSAF9.Name = "lblSAF9"
        Me.lblSAF9.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF9.Text = "Single Number (9)"
        '
        'sAF9
        '
        Me.sAF9.Location = New System.Drawing.Point(292, 252)
        Me.sAF9.Name = "sAF9"
        Me.sAF9.Size = New System.Drawing.Size(55, 22)
        Me.sAF9.TabIndex = 16
        Me.sAF9.Text = "0"
        Me.sAF9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF9b
        '
        Me.sAF9b.Location = New System.Drawing.Point(357, 252)
        Me.sAF9b.Name = "sAF9b"
        Me.sAF9b.Size = New System.Drawing.Size(55, 22)
        Me.sAF9b.TabIndex = 17
        Me.sAF9b.Text = "0"
        Me.sAF9b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF10
        '
        Me.lblSAF10.Location = New System.Drawing.Point(12, 285)
        Me.lblSAF10.Name = "lblSAF10"
        Me.lblSAF10.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF10.Text = "Add / Subtract From Last Drawing (10)"
        '
        'sAF10
        '
        Me.sAF10.Location = New System.Drawing.Point(292, 282)
        Me.sAF10.Name = "sAF10"
        Me.sAF10.Size = New System.Drawing.Size(55, 22)
        Me.sAF10.TabIndex = 18
        Me.sAF10.Text = "0"
        Me.sAF10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF10b
        '
        Me.sAF10b.Location = New System.Drawing.Point(357, 282)
        Me.sAF10b.Name = "sAF10b"
        Me.sAF10b.Size = New System.Drawing.Size(55, 22)
        Me.sAF10b.TabIndex = 19
        Me.sAF10b.Text = "0"
        Me.sAF10b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF11
        '
        Me.lblSAF11.Location = New System.Drawing.Point(12, 315)
        Me.lblSAF11.Name = "lblSAF11"
        Me.lblSAF11.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF11.Text = "First (11)"
        '
        'sAF11
        '
        Me.sAF11.Location = New System.Drawing.Point(292, 312)
        Me.sAF11.Name = "sAF11"
        Me.sAF11.Size = New System.Drawing.Size(55, 22)
        Me.sAF11.TabIndex = 20
        Me.sAF11.Text = "0"
        Me.sAF11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF11b
        '
        Me.sAF11b.Location = New System.Drawing.Point(357, 312)
        Me.sAF11b.Name = "sAF11b"
        Me.sAF11b.Size = New System.Drawing.Size(55, 22)
        Me.sAF11b.TabIndex = 21
        Me.sAF11b.Text = "0"
        Me.sAF11b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF12
        '
        Me.lblSAF12.Location = New System.Drawing.Point(12, 345)
        Me.lblSAF12.Name = "lblSAF12"
        Me.lblSAF12.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF12.Text = "Consecutive Numbers (12)"
        '
        'sAF12
        '
        Me.sAF12.Location = New System.Drawing.Point(292, 342)
        Me.sAF12.Name = "sAF12"
        Me.sAF12.Size = New System.Drawing.Size(55, 22)
        Me.sAF12.TabIndex = 22
        Me.sAF12.Text = "0"
        Me.sAF12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF12b
        '
        Me.sAF12b.Location = New System.Drawing.Point(357, 342)
        Me.sAF12b.Name = "sAF12b"
        Me.sAF12b.Size = New System.Drawing.Size(55, 22)
        Me.sAF12b.TabIndex = 23
        Me.sAF12b.Text = "0"
        Me.sAF12b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF13
        '
        Me.lblSAF13.Location = New System.Drawing.Point(12, 375)
        Me.lblSAF13.Name = "lblSAF13"
        Me.lblSAF13.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF13.Text = "Last And Ten (13)"
        '
        'sAF13
        '
        Me.sAF13.Location = New System.Drawing.Point(292, 372)
        Me.sAF13.Name = "sAF13"
        Me.sAF13.Size = New System.Drawing.Size(55, 22)
        Me.sAF13.TabIndex = 24
        Me.sAF13.Text = "0"
        Me.sAF13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF13b
        '
        Me.sAF13b.Location = New System.Drawing.Point(357, 372)
        Me.sAF13b.Name = "sAF13b"
        Me.sAF13b.Size = New System.Drawing.Size(55, 22)
        Me.sAF13b.TabIndex = 25
        Me.sAF13b.Text = "0"
        Me.sAF13b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF14
        '
        Me.lblSAF14.Location = New System.Drawing.Point(12, 405)
        Me.lblSAF14.Name = "lblSAF14"
        Me.lblSAF14.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF14.Text = "Prime Number (14)"
        '
        'sAF14
        '
        Me.sAF14.Location = New System.Drawing.Point(292, 402)
        Me.sAF14.Name = "sAF14"
        Me.sAF14.Size = New System.Drawing.Size(55, 22)
        Me.sAF14.TabIndex = 26
        Me.sAF14.Text = "0"
        Me.sAF14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF14b
        '
        Me.sAF14b.Location = New System.Drawing.Point(357, 402)
        Me.sAF14b.Name = "sAF14b"
        Me.sAF14b.Size = New System.Drawing.Size(55, 22)
        Me.sAF14b.TabIndex = 27
        Me.sAF14b.Text = "0"
        Me.sAF14b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF15
        '
        Me.lblSAF15.Location = New System.Drawing.Point(12, 435)
        Me.lblSAF15.Name = "lblSAF15"
        Me.lblSAF15.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF15.Text = "Sum Of Line (15)"
        '
        'sAF15
        '
        Me.sAF15.Location = New System.Drawing.Point(292, 432)
        Me.sAF15.Name = "sAF15"
        Me.sAF15.Size = New System.Drawing.Size(55, 22)
        Me.sAF15.TabIndex = 28
        Me.sAF15.Text = "0"
        Me.sAF15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF15b
        '
        Me.sAF15b.Location = New System.Drawing.Point(357, 432)
        Me.sAF15b.Name = "sAF15b"
        Me.sAF15b.Size = New System.Drawing.Size(55, 22)
        Me.sAF15b.TabIndex = 29
        Me.sAF15b.Text = "0"
        Me.sAF15b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF16
        '
        Me.lblSAF16.Location = New System.Drawing.Point(442, 15)
        Me.lblSAF16.Name = "lblSAF16"
        Me.lblSAF16.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF16.Text = "Double Digits (16)"
        '
        'sAF16
        '
        Me.sAF16.Location = New System.Drawing.Point(722, 12)
        Me.sAF16.Name = "sAF16"
        Me.sAF16.Size = New System.Drawing.Size(55, 22)
        Me.sAF16.TabIndex = 30
        Me.sAF16.Text = "0"
        Me.sAF16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF16b
        '
        Me.sAF16b.Location = New System.Drawing.Point(787, 12)
        Me.sAF16b.Name = "sAF16b"
        Me.sAF16b.Size = New System.Drawing.Size(55, 22)
        Me.sAF16b.TabIndex = 31
        Me.sAF16b.Text = "0"
        Me.sAF16b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF17
        '
        Me.lblSAF17.Location = New System.Drawing.Point(442, 45)
        Me.lblSAF17.Name = "lblSAF17"
        Me.lblSAF17.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF17.Text = "High / Low (17)"
        '
        'sAF17
        '
        Me.sAF17.Location = New System.Drawing.Point(722, 42)
        Me.sAF17.Name = "sAF17"
        Me.sAF17.Size = New System.Drawing.Size(55, 22)
        Me.sAF17.TabIndex = 32
        Me.sAF17.Text = "0"
        Me.sAF17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF17b
        '
        Me.sAF17b.Location = New System.Drawing.Point(787, 42)
        Me.sAF17b.Name = "sAF17b"
        Me.sAF17b.Size = New System.Drawing.Size(55, 22)
        Me.sAF17b.TabIndex = 33
        Me.sAF17b.Text = "0"
        Me.sAF17b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF18
        '
        Me.lblSAF18.Location = New System.Drawing.Point(442, 75)
        Me.lblSAF18.Name = "lblSAF18"
        Me.lblSAF18.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF18.Text = "Odd / Even (18)"
        '
        'sAF18
        '
        Me.sAF18.Location = New System.Drawing.Point(722, 72)
        Me.sAF18.Name = "sAF18"
        Me.sAF18.Size = New System.Drawing.Size(55, 22)
        Me.sAF18.TabIndex = 34
        Me.sAF18.Text = "0"
        Me.sAF18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF18b
        '
        Me.sAF18b.Location = New System.Drawing.Point(787, 72)
        Me.sAF18b.Name = "sAF18b"
        Me.sAF18b.Size = New System.Drawing.Size(55, 22)
        Me.sAF18b.TabIndex = 35
        Me.sAF18b.Text = "0"
        Me.sAF18b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF19
        '
        Me.lblSAF19.Location = New System.Drawing.Point(442, 105)
        Me.lblSAF19.Name = "lblSAF19"
        Me.lblSAF19.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF19.Text = "Multiple (19)"
        '
        'sAF19
        '
        Me.sAF19.Location = New System.Drawing.Point(722, 102)
        Me.sAF19.Name = "sAF19"
        Me.sAF19.Size = New System.Drawing.Size(55, 22)
        Me.sAF19.TabIndex = 36
        Me.sAF19.Text = "0"
        Me.sAF19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF19b
        '
        Me.sAF19b.Location = New System.Drawing.Point(787, 102)
        Me.sAF19b.Name = "sAF19b"
        Me.sAF19b.Size = New System.Drawing.Size(55, 22)
        Me.sAF19b.TabIndex = 37
        Me.sAF19b.Text = "0"
        Me.sAF19b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF20
        '
        Me.lblSAF20.Location = New System.Drawing.Point(442, 135)
        Me.lblSAF20.Name = "lblSAF20"
        Me.lblSAF20.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF20.Text = "Add / Sub From Each Other  (20)"
        '
        'sAF20
        '
        Me.sAF20.Location = New System.Drawing.Point(722, 132)
        Me.sAF20.Name = "sAF20"
        Me.sAF20.Size = New System.Drawing.Size(55, 22)
        Me.sAF20.TabIndex = 38
        Me.sAF20.Text = "0"
        Me.sAF20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF20b
        '
        Me.sAF20b.Location = New System.Drawing.Point(787, 132)
        Me.sAF20b.Name = "sAF20b"
        Me.sAF20b.Size = New System.Drawing.Size(55, 22)
        Me.sAF20b.TabIndex = 39
        Me.sAF20b.Text = "0"
        Me.sAF20b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF21
        '
        Me.lblSAF21.Location = New System.Drawing.Point(442, 165)
        Me.lblSAF21.Name = "lblSAF21"
        Me.lblSAF21.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF21.Text = "Difference Between (21)"
        '
        'sAF21
        '
        Me.sAF21.Location = New System.Drawing.Point(722, 162)
        Me.sAF21.Name = "sAF21"
        Me.sAF21.Size = New System.Drawing.Size(55, 22)
        Me.sAF21.TabIndex = 40
        Me.sAF21.Text = "0"
        Me.sAF21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF21b
        '
        Me.sAF21b.Location = New System.Drawing.Point(787, 162)
        Me.sAF21b.Name = "sAF21b"
        Me.sAF21b.Size = New System.Drawing.Size(55, 22)
        Me.sAF21b.TabIndex = 41
        Me.sAF21b.Text = "0"
        Me.sAF21b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF22
        '
        Me.lblSAF22.Location = New System.Drawing.Point(442, 195)
        Me.lblSAF22.Name = "lblSAF22"
        Me.lblSAF22.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF22.Text = "Half Or Double (22)"
        '
        'sAF22
        '
        Me.sAF22.Location = New System.Drawing.Point(722, 192)
        Me.sAF22.Name = "sAF22"
        Me.sAF22.Size = New System.Drawing.Size(55, 22)
        Me.sAF22.TabIndex = 42
        Me.sAF22.Text = "0"
        Me.sAF22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF22b
        '
        Me.sAF22b.Location = New System.Drawing.Point(787, 192)
        Me.sAF22b.Name = "sAF22b"
        Me.sAF22b.Size = New System.Drawing.Size(55, 22)
        Me.sAF22b.TabIndex = 43
        Me.sAF22b.Text = "0"
        Me.sAF22b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF23
        '
        Me.lblSAF23.Location = New System.Drawing.Point(442, 225)
        Me.lblSAF23.Name = "lblSAF23"
        Me.lblSAF23.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF23.Text = "Frontwards / Backwards (23)"
        '
        'sAF23
        '
        Me.sAF23.Location = New System.Drawing.Point(722, 222)
        Me.sAF23.Name = "sAF23"
        Me.sAF23.Size = New System.Drawing.Size(55, 22)
        Me.sAF23.TabIndex = 44
        Me.sAF23.Text = "0"
        Me.sAF23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF23b
        '
        Me.sAF23b.Location = New System.Drawing.Point(787, 222)
        Me.sAF23b.Name = "sAF23b"
        Me.sAF23b.Size = New System.Drawing.Size(55, 22)
        Me.sAF23b.TabIndex = 45
        Me.sAF23b.Text = "0"
        Me.sAF23b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF24
        '
        Me.lblSAF24.Location = New System.Drawing.Point(442, 255)
        Me.lblSAF24.Name = "lblSAF24"
        Me.lblSAF24.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF24.Text = "Fibonacci (24)"
        '
        'sAF24
        '
        Me.sAF24.Location = New System.Drawing.Point(722, 252)
        Me.sAF24.Name = "sAF24"
        Me.sAF24.Size = New System.Drawing.Size(55, 22)
        Me.sAF24.TabIndex = 46
        Me.sAF24.Text = "0"
        Me.sAF24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF24b
        '
        Me.sAF24b.Location = New System.Drawing.Point(787, 252)
        Me.sAF24b.Name = "sAF24b"
        Me.sAF24b.Size = New System.Drawing.Size(55, 22)
        Me.sAF24b.TabIndex = 47
        Me.sAF24b.Text = "0"
        Me.sAF24b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF25
        '
        Me.lblSAF25.Location = New System.Drawing.Point(442, 285)
        Me.lblSAF25.Name = "lblSAF25"
        Me.lblSAF25.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF25.Text = "Hot / Cold (25)"
        '
        'sAF25
        '
        Me.sAF25.Location = New System.Drawing.Point(722, 282)
        Me.sAF25.Name = "sAF25"
        Me.sAF25.Size = New System.Drawing.Size(55, 22)
        Me.sAF25.TabIndex = 48
        Me.sAF25.Text = "0"
        Me.sAF25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF25b
        '
        Me.sAF25b.Location = New System.Drawing.Point(787, 282)
        Me.sAF25b.Name = "sAF25b"
        Me.sAF25b.Size = New System.Drawing.Size(55, 22)
        Me.sAF25b.TabIndex = 49
        Me.sAF25b.Text = "0"
        Me.sAF25b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF26
        '
        Me.lblSAF26.Location = New System.Drawing.Point(442, 315)
        Me.lblSAF26.Name = "lblSAF26"
        Me.lblSAF26.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF26.Text = "Set Numbers (26)"
        '
        'sAF26
        '
        Me.sAF26.Location = New System.Drawing.Point(722, 312)
        Me.sAF26.Name = "sAF26"
        Me.sAF26.Size = New System.Drawing.Size(55, 22)
        Me.sAF26.TabIndex = 50
        Me.sAF26.Text = "0"
        Me.sAF26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF26b
        '
        Me.sAF26b.Location = New System.Drawing.Point(787, 312)
        Me.sAF26b.Name = "sAF26b"
        Me.sAF26b.Size = New System.Drawing.Size(55, 22)
        Me.sAF26b.TabIndex = 51
        Me.sAF26b.Text = "0"
        Me.sAF26b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF27
        '
        Me.lblSAF27.Location = New System.Drawing.Point(442, 345)
        Me.lblSAF27.Name = "lblSAF27"
        Me.lblSAF27.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF27.Text = "Least Common Numbers (27)"
        '
        'sAF27
        '
        Me.sAF27.Location = New System.Drawing.Point(722, 342)
        Me.sAF27.Name = "sAF27"
        Me.sAF27.Size = New System.Drawing.Size(55, 22)
        Me.sAF27.TabIndex = 52
        Me.sAF27.Text = "0"
        Me.sAF27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF27b
        '
        Me.sAF27b.Location = New System.Drawing.Point(787, 342)
        Me.sAF27b.Name = "sAF27b"
        Me.sAF27b.Size = New System.Drawing.Size(55, 22)
        Me.sAF27b.TabIndex = 53
        Me.sAF27b.Text = "0"
        Me.sAF27b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF28
        '
        Me.lblSAF28.Location = New System.Drawing.Point(442, 375)
        Me.lblSAF28.Name = "lblSAF28"
        Me.lblSAF28.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF28.Text = "Sorted Numbers (28)"
        '
        'sAF28
        '
        Me.sAF28.Location = New System.Drawing.Point(722, 372)
        Me.sAF28.Name = "sAF28"
        Me.sAF28.Size = New System.Drawing.Size(55, 22)
        Me.sAF28.TabIndex = 54
        Me.sAF28.Text = "0"
        Me.sAF28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF28b
        '
        Me.sAF28b.Location = New System.Drawing.Point(787, 372)
        Me.sAF28b.Name = "sAF28b"
        Me.sAF28b.Size = New System.Drawing.Size(55, 22)
        Me.sAF28b.TabIndex = 55
        Me.sAF28b.Text = "0"
        Me.sAF28b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSAF29
        '
        Me.lblSAF29.Location = New System.Drawing.Point(442, 405)
        Me.lblSAF29.Name = "lblSAF29"
        Me.lblSAF29.Size = New System.Drawing.Size(270, 20)
        Me.lblSAF29.Text = "Compare w/ Previous Drawings (29)"
        '
        'sAF29
        '
        Me.sAF29.Location = New System.Drawing.Point(722, 402)
        Me.sAF29.Name = "sAF29"
        Me.sAF29.Size = New System.Drawing.Size(55, 22)
        Me.sAF29.TabIndex = 56
        Me.sAF29.Text = "0"
        Me.sAF29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sAF29b
        '
        Me.sAF29b.Location = New System.Drawing.Point(787, 402)
        Me.sAF29b.Name = "sAF29b"
        Me.sAF29b.Size = New System.Drawing.Size(55, 22)
        Me.sAF29b.TabIndex = 57
        Me.sAF29b.Text = "0"
        Me.sAF29b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSaveSA
        '
        Me.btnSaveSA.Location = New System.Drawing.Point(632, 462)
        Me.btnSaveSA.Name = "btnSaveSA"
        Me.btnSaveSA.Size = New System.Drawing.Size(100, 32)
        Me.btnSaveSA.TabIndex = 58
        Me.btnSaveSA.Text = "&Save"
        Me.btnSaveSA.UseVisualStyleBackColor = True
        '
        'btnCloseSA
        '
        Me.btnCloseSA.Location = New System.Drawing.Point(742, 462)
        Me.btnCloseSA.Name = "btnCloseSA"
        Me.btnCloseSA.Size = New System.Drawing.Size(100, 32)
        Me.btnCloseSA.TabIndex = 59
        Me.btnCloseSA.Text = "&Close"
        Me.btnCloseSA.UseVisualStyleBackColor = True
        '
        'SetAnswers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(856, 506)
        Me.Controls.Add(Me.lblSAF1)
        Me.Controls.Add(Me.sAF1)
        Me.Controls.Add(Me.sAF1b)
        Me.Controls.Add(Me.lblSAF2)
        Me.Controls.Add(Me.sAF2)
        Me.Controls.Add(Me.sAF2b)
        Me.Controls.Add(Me.lblSAF3)
        Me.Controls.Add(Me.sAF3)
        Me.Controls.Add(Me.sAF3b)
        Me.Controls.Add(Me.lblSAF4)
        Me.Controls.Add(Me.sAF4)
        Me.Controls.Add(Me.sAF4b)
        Me.Controls.Add(Me.lblSAF5)
        Me.Controls.Add(Me.sAF5)
        Me.Controls.Add(Me.sAF5b)
        Me.Controls.Add(Me.lblSAF6)
        Me.Controls.Add(Me.sAF6)
        Me.Controls.Add(Me.sAF6b)
        Me.Controls.Add(Me.lblSAF7)
        Me.Controls.Add(Me.sAF7)
        Me.Controls.Add(Me.sAF7b)
        Me.Controls.Add(Me.lblSAF8)
        Me.Controls.Add(Me.sAF8)
        Me.Controls.Add(Me.sAF8b)
        Me.Controls.Add(Me.lblSAF9)
        Me.Controls.Add(Me.sAF9)
        Me.Controls.Add(Me.sAF9b)
        Me.Controls.Add(Me.lblSAF10)
        Me.Controls.Add(Me.sAF10)
        Me.Controls.Add(Me.sAF10b)
        Me.Controls.Add(Me.lblSAF11)
        Me.Controls.Add(Me.sAF11)
        Me.Controls.Add(Me.sAF11b)
        Me.Controls.Add(Me.lblSAF12)
        Me.Controls.Add(Me.sAF12)
        Me.Controls.Add(Me.sAF12b)
        Me.Controls.Add(Me.lblSAF13)
        Me.Controls.Add(Me.sAF13)
        Me.Controls.Add(Me.sAF13b)
        Me.Controls.Add(Me.lblSAF14)
        Me.Controls.Add(Me.sAF14)
        Me.Controls.Add(Me.sAF14b)
        Me.Controls.Add(Me.lblSAF15)
        Me.Controls.Add(Me.sAF15)
        Me.Controls.Add(Me.sAF15b)
        Me.Controls.Add(Me.lblSAF16)
        Me.Controls.Add(Me.sAF16)
        Me.Controls.Add(Me.sAF16b)
        Me.Controls.Add(Me.lblSAF17)
        Me.Controls.Add(Me.sAF17)
        Me.Controls.Add(Me.sAF17b)
        Me.Controls.Add(Me.lblSAF18)
        Me.Controls.Add(Me.sAF18)
        Me.Controls.Add(Me.sAF18b)
        Me.Controls.Add(Me.lblSAF19)
        Me.Controls.Add(Me.sAF19)
        Me.Controls.Add(Me.sAF19b)
        Me.Controls.Add(Me.lblSAF20)
        Me.Controls.Add(Me.sAF20)
        Me.Controls.Add(Me.sAF20b)
        Me.Controls.Add(Me.lblSAF21)
        Me.Controls.Add(Me.sAF21)
        Me.Controls.Add(Me.sAF21b)
        Me.Controls.Add(Me.lblSAF22)
        Me.Controls.Add(Me.sAF22)
        Me.Controls.Add(Me.sAF22b)
        Me.Controls.Add(Me.lblSAF23)
        Me.Controls.Add(Me.sAF23)
        Me.Controls.Add(Me.sAF23b)
        Me.Controls.Add(Me.lblSAF24)
        Me.Controls.Add(Me.sAF24)
        Me.Controls.Add(Me.sAF24b)
        Me.Controls.Add(Me.lblSAF25)
        Me.Controls.Add(Me.sAF25)
        Me.Controls.Add(Me.sAF25b)
        Me.Controls.Add(Me.lblSAF26)
        Me.Controls.Add(Me.sAF26)
        Me.Controls.Add(Me.sAF26b)
        Me.Controls.Add(Me.lblSAF27)
        Me.Controls.Add(Me.sAF27)
        Me.Controls.Add(Me.sAF27b)
        Me.Controls.Add(Me.lblSAF28)
        Me.Controls.Add(Me.sAF28)
        Me.Controls.Add(Me.sAF28b)
        Me.Controls.Add(Me.lblSAF29)
        Me.Controls.Add(Me.sAF29)
        Me.Controls.Add(Me.sAF29b)
        Me.Controls.Add(Me.btnSaveSA)
        Me.Controls.Add(Me.btnCloseSA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SetAnswers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Answers"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblSAF1 As Label
    Friend WithEvents sAF1 As TextBox
    Friend WithEvents sAF1b As TextBox
    Friend WithEvents lblSAF2 As Label
    Friend WithEvents sAF2 As TextBox
    Friend WithEvents sAF2b As TextBox
    Friend WithEvents lblSAF3 As Label
    Friend WithEvents sAF3 As TextBox
    Friend WithEvents sAF3b As TextBox
    Friend WithEvents lblSAF4 As Label
    Friend WithEvents sAF4 As TextBox
    Friend WithEvents sAF4b As TextBox
    Friend WithEvents lblSAF5 As Label
    Friend WithEvents sAF5 As TextBox
    Friend WithEvents sAF5b As TextBox
    Friend WithEvents lblSAF6 As Label
    Friend WithEvents sAF6 As TextBox
    Friend WithEvents sAF6b As TextBox
    Friend WithEvents lblSAF7 As Label
    Friend WithEvents sAF7 As TextBox
    Friend WithEvents sAF7b As TextBox
    Friend WithEvents lblSAF8 As Label
    Friend WithEvents sAF8 As TextBox
    Friend WithEvents sAF8b As TextBox
    Friend WithEvents lblSAF9 As Label
    Friend WithEvents sAF9 As TextBox
    Friend WithEvents sAF9b As TextBox
    Friend WithEvents lblSAF10 As Label
    Friend WithEvents sAF10 As TextBox
    Friend WithEvents sAF10b As TextBox
    Friend WithEvents lblSAF11 As Label
    Friend WithEvents sAF11 As TextBox
    Friend WithEvents sAF11b As TextBox
    Friend WithEvents lblSAF12 As Label
    Friend WithEvents sAF12 As TextBox
    Friend WithEvents sAF12b As TextBox
    Friend WithEvents lblSAF13 As Label
    Friend WithEvents sAF13 As TextBox
    Friend WithEvents sAF13b As TextBox
    Friend WithEvents lblSAF14 As Label
    Friend WithEvents sAF14 As TextBox
    Friend WithEvents sAF14b As TextBox
    Friend WithEvents lblSAF15 As Label
    Friend WithEvents sAF15 As TextBox
    Friend WithEvents sAF15b As TextBox
    Friend WithEvents lblSAF16 As Label
    Friend WithEvents sAF16 As TextBox
    Friend WithEvents sAF16b As TextBox
    Friend WithEvents lblSAF17 As Label
    Friend WithEvents sAF17 As TextBox
    Friend WithEvents sAF17b As TextBox
    Friend WithEvents lblSAF18 As Label
    Friend WithEvents sAF18 As TextBox
    Friend WithEvents sAF18b As TextBox
    Friend WithEvents lblSAF19 As Label
    Friend WithEvents sAF19 As TextBox
    Friend WithEvents sAF19b As TextBox
    Friend WithEvents lblSAF20 As Label
    Friend WithEvents sAF20 As TextBox
    Friend WithEvents sAF20b As TextBox
    Friend WithEvents lblSAF21 As Label
    Friend WithEvents sAF21 As TextBox
    Friend WithEvents sAF21b As TextBox
    Friend WithEvents lblSAF22 As Label
    Friend WithEvents sAF22 As TextBox
    Friend WithEvents sAF22b As TextBox
    Friend WithEvents lblSAF23 As Label
    Friend WithEvents sAF23 As TextBox
    Friend WithEvents sAF23b As TextBox
    Friend WithEvents lblSAF24 As Label
    Friend WithEvents sAF24 As TextBox
    Friend WithEvents sAF24b As TextBox
    Friend WithEvents lblSAF25 As Label
    Friend WithEvents sAF25 As TextBox
    Friend WithEvents sAF25b As TextBox
    Friend WithEvents lblSAF26 As Label
    Friend WithEvents sAF26 As TextBox
    Friend WithEvents sAF26b As TextBox
    Friend WithEvents lblSAF27 As Label
    Friend WithEvents sAF27 As TextBox
    Friend WithEvents sAF27b As TextBox
    Friend WithEvents lblSAF28 As Label
    Friend WithEvents sAF28 As TextBox
    Friend WithEvents sAF28b As TextBox
    Friend WithEvents lblSAF29 As Label
    Friend WithEvents sAF29 As TextBox
    Friend WithEvents sAF29b As TextBox
    Friend WithEvents btnSaveSA As Button
    Friend WithEvents btnCloseSA As Button
End Class
