Partial Class FrmPBFS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPBFS))
        '
        'picCheck18
        '
        Me.picCheck18.Name = "picCheck18"
        Me.picCheck18.Size = New System.Drawing.Size(25, 23)
        Me.picCheck18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck18.TabIndex = 107
        Me.picCheck18.TabStop = False
        Me.picCheck18.Visible = False
        '
        'picCheck14
        '
        Me.picCheck14.BackColor = System.Drawing.Color.Transparent
        Me.picCheck14.Image = CType(resources.GetObject("picCheck14.Image"), System.Drawing.Image)
        Me.picCheck14.Location = New System.Drawing.Point(10, 480)
        Me.picCheck14.Name = "picCheck14"
        Me.picCheck14.Size = New System.Drawing.Size(25, 23)
        Me.picCheck14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck14.TabIndex = 103
        Me.picCheck14.TabStop = False
        Me.picCheck14.Visible = False
        '
        'picCheck13
        '
        Me.picCheck13.BackColor = System.Drawing.Color.Transparent
        Me.picCheck13.Image = CType(resources.GetObject("picCheck13.Image"), System.Drawing.Image)
        Me.picCheck13.Location = New System.Drawing.Point(10, 450)
        Me.picCheck13.Name = "picCheck13"
        Me.picCheck13.Size = New System.Drawing.Size(25, 23)
        Me.picCheck13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck13.TabIndex = 102
        Me.picCheck13.TabStop = False
        Me.picCheck13.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(10, 510)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(25, 23)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 115
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'ChkFilter23
        '
        Me.ChkFilter23.AutoSize = True
        Me.ChkFilter23.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter23.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter23.Location = New System.Drawing.Point(542, 271)
        Me.ChkFilter23.Name = "ChkFilter23"
        Me.ChkFilter23.Size = New System.Drawing.Size(311, 29)
        Me.ChkFilter23.TabIndex = 113
        Me.ChkFilter23.Text = "Frontwards / Backwards (23)"
        Me.ChkFilter23.UseVisualStyleBackColor = False
        '
        'picCheck15
        '
        Me.picCheck15.BackColor = System.Drawing.Color.Transparent
        Me.picCheck15.Image = CType(resources.GetObject("picCheck15.Image"), System.Drawing.Image)
        Me.picCheck15.Location = New System.Drawing.Point(0, 51)
        Me.picCheck15.Name = "picCheck15"
        Me.picCheck15.Size = New System.Drawing.Size(0, 504)
        Me.picCheck15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck15.TabIndex = 104
        Me.picCheck15.TabStop = False
        Me.picCheck15.Visible = False
        '
        'picCheck12
        '
        Me.picCheck12.BackColor = System.Drawing.Color.Transparent
        Me.picCheck12.Image = CType(resources.GetObject("picCheck12.Image"), System.Drawing.Image)
        Me.picCheck12.Location = New System.Drawing.Point(10, 421)
        Me.picCheck12.Name = "picCheck12"
        Me.picCheck12.Size = New System.Drawing.Size(25, 23)
        Me.picCheck12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck12.TabIndex = 101
        Me.picCheck12.TabStop = False
        Me.picCheck12.Visible = False
        '
        'picCheck11
        '
        Me.picCheck11.BackColor = System.Drawing.Color.Transparent
        Me.picCheck11.Image = CType(resources.GetObject("picCheck11.Image"), System.Drawing.Image)
        Me.picCheck11.Location = New System.Drawing.Point(10, 391)
        Me.picCheck11.Name = "picCheck11"
        Me.picCheck11.Size = New System.Drawing.Size(25, 23)
        Me.picCheck11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck11.TabIndex = 100
        Me.picCheck11.TabStop = False
        Me.picCheck11.Visible = False
        '
        'picCheck10
        '
        Me.picCheck10.BackColor = System.Drawing.Color.Transparent
        Me.picCheck10.Image = CType(resources.GetObject("picCheck10.Image"), System.Drawing.Image)
        Me.picCheck10.Location = New System.Drawing.Point(10, 362)
        Me.picCheck10.Name = "picCheck10"
        Me.picCheck10.Size = New System.Drawing.Size(25, 23)
        Me.picCheck10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck10.TabIndex = 99
        Me.picCheck10.TabStop = False
        Me.picCheck10.Visible = False
        '
        'picCheck09
        '
        Me.picCheck09.BackColor = System.Drawing.Color.Transparent
        Me.picCheck09.Image = CType(resources.GetObject("picCheck09.Image"), System.Drawing.Image)
        Me.picCheck09.Location = New System.Drawing.Point(10, 331)
        Me.picCheck09.Name = "picCheck09"
        Me.picCheck09.Size = New System.Drawing.Size(25, 23)
        Me.picCheck09.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck09.TabIndex = 98
        Me.picCheck09.TabStop = False
        Me.picCheck09.Visible = False
        '
        'picCheck08
        '
        Me.picCheck08.BackColor = System.Drawing.Color.Transparent
        Me.picCheck08.Image = CType(resources.GetObject("picCheck08.Image"), System.Drawing.Image)
        Me.picCheck08.Location = New System.Drawing.Point(10, 302)
        Me.picCheck08.Name = "picCheck08"
        Me.picCheck08.Size = New System.Drawing.Size(25, 23)
        Me.picCheck08.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck08.TabIndex = 97
        Me.picCheck08.TabStop = False
        Me.picCheck08.Visible = False
        '
        'picCheck07
        '
        Me.picCheck07.BackColor = System.Drawing.Color.Transparent
        Me.picCheck07.Image = CType(resources.GetObject("picCheck07.Image"), System.Drawing.Image)
        Me.picCheck07.Location = New System.Drawing.Point(10, 272)
        Me.picCheck07.Name = "picCheck07"
        Me.picCheck07.Size = New System.Drawing.Size(25, 23)
        Me.picCheck07.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck07.TabIndex = 96
        Me.picCheck07.TabStop = False
        Me.picCheck07.Visible = False
        '
        'picCheck06
        '
        Me.picCheck06.BackColor = System.Drawing.Color.Transparent
        Me.picCheck06.Image = CType(resources.GetObject("picCheck06.Image"), System.Drawing.Image)
        Me.picCheck06.Location = New System.Drawing.Point(10, 242)
        Me.picCheck06.Name = "picCheck06"
        Me.picCheck06.Size = New System.Drawing.Size(25, 23)
        Me.picCheck06.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck06.TabIndex = 95
        Me.picCheck06.TabStop = False
        Me.picCheck06.Visible = False
        '
        'picCheck05
        '
        Me.picCheck05.BackColor = System.Drawing.Color.Transparent
        Me.picCheck05.Image = CType(resources.GetObject("picCheck05.Image"), System.Drawing.Image)
        Me.picCheck05.Location = New System.Drawing.Point(10, 212)
        Me.picCheck05.Name = "picCheck05"
        Me.picCheck05.Size = New System.Drawing.Size(25, 23)
        Me.picCheck05.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck05.TabIndex = 94
        Me.picCheck05.TabStop = False
        Me.picCheck05.Visible = False
        '
        'picCheck04
        '
        Me.picCheck04.BackColor = System.Drawing.Color.Transparent
        Me.picCheck04.Image = CType(resources.GetObject("picCheck04.Image"), System.Drawing.Image)
        Me.picCheck04.Location = New System.Drawing.Point(10, 182)
        Me.picCheck04.Name = "picCheck04"
        Me.picCheck04.Size = New System.Drawing.Size(25, 23)
        Me.picCheck04.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck04.TabIndex = 93
        Me.picCheck04.TabStop = False
        Me.picCheck04.Visible = False
        '
        'picCheck03
        '
        Me.picCheck03.BackColor = System.Drawing.Color.Transparent
        Me.picCheck03.Image = CType(resources.GetObject("picCheck03.Image"), System.Drawing.Image)
        Me.picCheck03.Location = New System.Drawing.Point(10, 152)
        Me.picCheck03.Name = "picCheck03"
        Me.picCheck03.Size = New System.Drawing.Size(25, 23)
        Me.picCheck03.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck03.TabIndex = 92
        Me.picCheck03.TabStop = False
        Me.picCheck03.Visible = False
        '
        'picCheck02
        '
        Me.picCheck02.BackColor = System.Drawing.Color.Transparent
        Me.picCheck02.Image = CType(resources.GetObject("picCheck02.Image"), System.Drawing.Image)
        Me.picCheck02.Location = New System.Drawing.Point(10, 122)
        Me.picCheck02.Name = "picCheck02"
        Me.picCheck02.Size = New System.Drawing.Size(25, 23)
        Me.picCheck02.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck02.TabIndex = 91
        Me.picCheck02.TabStop = False
        Me.picCheck02.Visible = False
        '
        'picCheck01
        '
        Me.picCheck01.BackColor = System.Drawing.Color.Transparent
        Me.picCheck01.Image = CType(resources.GetObject("picCheck01.Image"), System.Drawing.Image)
        Me.picCheck01.Location = New System.Drawing.Point(10, 91)
        Me.picCheck01.Name = "picCheck01"
        Me.picCheck01.Size = New System.Drawing.Size(25, 24)
        Me.picCheck01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck01.TabIndex = 90
        Me.picCheck01.TabStop = False
        Me.picCheck01.Visible = False
        '
        'cmdStartm
        '
        Me.cmdStartm.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStartm.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStartm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStartm.Location = New System.Drawing.Point(823, 517)
        Me.cmdStartm.Name = "cmdStartm"
        Me.cmdStartm.Size = New System.Drawing.Size(92, 32)
        Me.cmdStartm.TabIndex = 89
        Me.cmdStartm.Text = "&Start"
        Me.cmdStartm.UseVisualStyleBackColor = False
        '
        'ChkFilter21
        '
        Me.ChkFilter21.AutoSize = True
        Me.ChkFilter21.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter21.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter21.Location = New System.Drawing.Point(542, 211)
        Me.ChkFilter21.Name = "ChkFilter21"
        Me.ChkFilter21.Size = New System.Drawing.Size(267, 29)
        Me.ChkFilter21.TabIndex = 62
        Me.ChkFilter21.Text = "Difference Between (21)"
        Me.ChkFilter21.UseVisualStyleBackColor = False
        '
        'ChkFilter3
        '
        Me.ChkFilter3.AutoSize = True
        Me.ChkFilter3.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter3.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter3.Location = New System.Drawing.Point(53, 150)
        Me.ChkFilter3.Name = "ChkFilter3"
        Me.ChkFilter3.Size = New System.Drawing.Size(181, 29)
        Me.ChkFilter3.TabIndex = 63
        Me.ChkFilter3.Text = "Criss Cross (3)"
        Me.ChkFilter3.UseVisualStyleBackColor = False
        '
        'ChkFilter14
        '
        Me.ChkFilter14.AutoSize = True
        Me.ChkFilter14.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter14.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter14.Location = New System.Drawing.Point(53, 480)
        Me.ChkFilter14.Name = "ChkFilter14"
        Me.ChkFilter14.Size = New System.Drawing.Size(216, 29)
        Me.ChkFilter14.TabIndex = 61
        Me.ChkFilter14.Text = "Prime Number (14)"
        Me.ChkFilter14.UseVisualStyleBackColor = False
        '
        'ChkFilter13
        '
        Me.ChkFilter13.AutoSize = True
        Me.ChkFilter13.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter13.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter13.Location = New System.Drawing.Point(53, 447)
        Me.ChkFilter13.Name = "ChkFilter13"
        Me.ChkFilter13.Size = New System.Drawing.Size(210, 29)
        Me.ChkFilter13.TabIndex = 60
        Me.ChkFilter13.Text = "Last And Ten (13)"
        Me.ChkFilter13.UseVisualStyleBackColor = False
        '
        'ChkFilter1
        '
        Me.ChkFilter1.AutoSize = True
        Me.ChkFilter1.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter1.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter1.Location = New System.Drawing.Point(53, 90)
        Me.ChkFilter1.Name = "ChkFilter1"
        Me.ChkFilter1.Size = New System.Drawing.Size(208, 29)
        Me.ChkFilter1.TabIndex = 69
        Me.ChkFilter1.Text = "Pattern Match (1) "
        Me.ChkFilter1.UseVisualStyleBackColor = False
        '
        'ChkFilter5
        '
        Me.ChkFilter5.AutoSize = True
        Me.ChkFilter5.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter5.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter5.Location = New System.Drawing.Point(53, 210)
        Me.ChkFilter5.Name = "ChkFilter5"
        Me.ChkFilter5.Size = New System.Drawing.Size(252, 29)
        Me.ChkFilter5.TabIndex = 58
        Me.ChkFilter5.Text = "Sum Or Difference (5) "
        Me.ChkFilter5.UseVisualStyleBackColor = False
        '
        'ChkFilter4
        '
        Me.ChkFilter4.AutoSize = True
        Me.ChkFilter4.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter4.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter4.Location = New System.Drawing.Point(53, 180)
        Me.ChkFilter4.Name = "ChkFilter4"
        Me.ChkFilter4.Size = New System.Drawing.Size(166, 29)
        Me.ChkFilter4.TabIndex = 57
        Me.ChkFilter4.Text = "Leap Frog (4)"
        Me.ChkFilter4.UseVisualStyleBackColor = False
        '
        'ChkFilter19
        '
        Me.ChkFilter19.AutoSize = True
        Me.ChkFilter19.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter19.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter19.Location = New System.Drawing.Point(542, 151)
        Me.ChkFilter19.Name = "ChkFilter19"
        Me.ChkFilter19.Size = New System.Drawing.Size(155, 29)
        Me.ChkFilter19.TabIndex = 56
        Me.ChkFilter19.Text = "Multiple (19)"
        Me.ChkFilter19.UseVisualStyleBackColor = False
        '
        'ChkFilter22
        '
        Me.ChkFilter22.AutoSize = True
        Me.ChkFilter22.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter22.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter22.Location = New System.Drawing.Point(542, 241)
        Me.ChkFilter22.Name = "ChkFilter22"
        Me.ChkFilter22.Size = New System.Drawing.Size(222, 29)
        Me.ChkFilter22.TabIndex = 55
        Me.ChkFilter22.Text = "Half Or Double (22)"
        Me.ChkFilter22.UseVisualStyleBackColor = False
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        Me.chkAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAll.ForeColor = System.Drawing.Color.Black
        Me.chkAll.Location = New System.Drawing.Point(53, 51)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(127, 29)
        Me.chkAll.TabIndex = 54
        Me.chkAll.Text = "Check &All"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'ChkFilter28
        '
        Me.ChkFilter28.AutoSize = True
        Me.ChkFilter28.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter28.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter28.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter28.Location = New System.Drawing.Point(543, 419)
        Me.ChkFilter28.Name = "ChkFilter28"
        Me.ChkFilter28.Size = New System.Drawing.Size(236, 29)
        Me.ChkFilter28.TabIndex = 53
        Me.ChkFilter28.Text = "Sorted Numbers (28)"
        Me.ChkFilter28.UseVisualStyleBackColor = False
        '
        'ChkFilter2
        '
        Me.ChkFilter2.AutoSize = True
        Me.ChkFilter2.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter2.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter2.Location = New System.Drawing.Point(53, 120)
        Me.ChkFilter2.Name = "ChkFilter2"
        Me.ChkFilter2.Size = New System.Drawing.Size(257, 29)
        Me.ChkFilter2.TabIndex = 52
        Me.ChkFilter2.Text = "Reversed Numbers (2) "
        Me.ChkFilter2.UseVisualStyleBackColor = False
        '
        'ChkFilter9
        '
        Me.ChkFilter9.AutoSize = True
        Me.ChkFilter9.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter9.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter9.Location = New System.Drawing.Point(53, 330)
        Me.ChkFilter9.Name = "ChkFilter9"
        Me.ChkFilter9.Size = New System.Drawing.Size(216, 29)
        Me.ChkFilter9.TabIndex = 50
        Me.ChkFilter9.Text = "Single Number (9) "
        Me.ChkFilter9.UseVisualStyleBackColor = False
        '
        'ChkFilter16
        '
        Me.ChkFilter16.AutoSize = True
        Me.ChkFilter16.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter16.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter16.Location = New System.Drawing.Point(53, 538)
        Me.ChkFilter16.Name = "ChkFilter16"
        Me.ChkFilter16.Size = New System.Drawing.Size(208, 29)
        Me.ChkFilter16.TabIndex = 49
        Me.ChkFilter16.Text = "Double Digits (16)"
        Me.ChkFilter16.UseVisualStyleBackColor = False
        '
        'ChkFilter8
        '
        Me.ChkFilter8.AutoSize = True
        Me.ChkFilter8.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter8.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter8.Location = New System.Drawing.Point(53, 300)
        Me.ChkFilter8.Name = "ChkFilter8"
        Me.ChkFilter8.Size = New System.Drawing.Size(374, 29)
        Me.ChkFilter8.TabIndex = 48
        Me.ChkFilter8.Text = "Last Drawing Powerball Number (8)"
        Me.ChkFilter8.UseVisualStyleBackColor = False
        '
        'ChkFilter12
        '
        Me.ChkFilter12.AutoSize = True
        Me.ChkFilter12.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter12.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter12.Location = New System.Drawing.Point(53, 419)
        Me.ChkFilter12.Name = "ChkFilter12"
        Me.ChkFilter12.Size = New System.Drawing.Size(298, 29)
        Me.ChkFilter12.TabIndex = 47
        Me.ChkFilter12.Text = "Consecutive Numbers (12) "
        Me.ChkFilter12.UseVisualStyleBackColor = False
        '
        'ChkFilter17
        '
        Me.ChkFilter17.AutoSize = True
        Me.ChkFilter17.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter17.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter17.Location = New System.Drawing.Point(542, 91)
        Me.ChkFilter17.Name = "ChkFilter17"
        Me.ChkFilter17.Size = New System.Drawing.Size(182, 29)
        Me.ChkFilter17.TabIndex = 46
        Me.ChkFilter17.Text = "High / Low (17)"
        Me.ChkFilter17.UseVisualStyleBackColor = False
        '
        'ChkFilter7
        '
        Me.ChkFilter7.AutoSize = True
        Me.ChkFilter7.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter7.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter7.Location = New System.Drawing.Point(53, 270)
        Me.ChkFilter7.Name = "ChkFilter7"
        Me.ChkFilter7.Size = New System.Drawing.Size(252, 29)
        Me.ChkFilter7.TabIndex = 45
        Me.ChkFilter7.Text = "Last Number / Digit (7)"
        Me.ChkFilter7.UseVisualStyleBackColor = False
        '
        'ChkFilter15
        '
        Me.ChkFilter15.AutoSize = True
        Me.ChkFilter15.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter15.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter15.Location = New System.Drawing.Point(53, 510)
        Me.ChkFilter15.Name = "ChkFilter15"
        Me.ChkFilter15.Size = New System.Drawing.Size(206, 29)
        Me.ChkFilter15.TabIndex = 44
        Me.ChkFilter15.Text = "Sum Of Line (15) "
        Me.ChkFilter15.UseVisualStyleBackColor = False
        '
        'ChkFilter10
        '
        Me.ChkFilter10.AutoSize = True
        Me.ChkFilter10.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter10.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter10.Location = New System.Drawing.Point(53, 360)
        Me.ChkFilter10.Name = "ChkFilter10"
        Me.ChkFilter10.Size = New System.Drawing.Size(405, 29)
        Me.ChkFilter10.TabIndex = 43
        Me.ChkFilter10.Text = "Add / Subtract From Last Drawing (10)"
        Me.ChkFilter10.UseVisualStyleBackColor = False
        '
        'ChkFilter18
        '
        Me.ChkFilter18.AutoSize = True
        Me.ChkFilter18.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter18.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter18.Location = New System.Drawing.Point(542, 121)
        Me.ChkFilter18.Name = "ChkFilter18"
        Me.ChkFilter18.Size = New System.Drawing.Size(195, 29)
        Me.ChkFilter18.TabIndex = 42
        Me.ChkFilter18.Text = "Odd / Even (18) "
        Me.ChkFilter18.UseVisualStyleBackColor = False
        '
        'ChkFilter20
        '
        Me.ChkFilter20.AutoSize = True
        Me.ChkFilter20.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter20.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter20.Location = New System.Drawing.Point(542, 181)
        Me.ChkFilter20.Name = "ChkFilter20"
        Me.ChkFilter20.Size = New System.Drawing.Size(353, 29)
        Me.ChkFilter20.TabIndex = 41
        Me.ChkFilter20.Text = "Add / Sub From Each Other  (20)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ChkFilter20.UseVisualStyleBackColor = False
        '
        'ChkFilter6
        '
        Me.ChkFilter6.AutoSize = True
        Me.ChkFilter6.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter6.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter6.Location = New System.Drawing.Point(53, 240)
        Me.ChkFilter6.Name = "ChkFilter6"
        Me.ChkFilter6.Size = New System.Drawing.Size(321, 29)
        Me.ChkFilter6.TabIndex = 40
        Me.ChkFilter6.Text = "Same From Last Drawings (6)"
        Me.ChkFilter6.UseVisualStyleBackColor = False
        '
        'ChkFilter11
        '
        Me.ChkFilter11.AutoSize = True
        Me.ChkFilter11.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter11.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter11.Location = New System.Drawing.Point(53, 390)
        Me.ChkFilter11.Name = "ChkFilter11"
        Me.ChkFilter11.Size = New System.Drawing.Size(128, 29)
        Me.ChkFilter11.TabIndex = 39
        Me.ChkFilter11.Text = "First (11) "
        Me.ChkFilter11.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(1, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(971, 42)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "PowerBall Filter System (Filters)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tabCheck_Results
        '
        Me.tabCheck_Results.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.tabCheck_Results.BackColor = System.Drawing.Color.Transparent
        Me.tabCheck_Results.BackgroundImage = CType(resources.GetObject("tabCheck_Results.BackgroundImage"), System.Drawing.Image)
        Me.tabCheck_Results.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tabCheck_Results.Controls.Add(Me.Prize_Chart)
        Me.tabCheck_Results.Controls.Add(Me.GroupBox1)
        Me.tabCheck_Results.Controls.Add(Me.btnPrize_Chart)
        Me.tabCheck_Results.Controls.Add(Me.Label29)
        Me.tabCheck_Results.Controls.Add(Me.Label30)
        Me.tabCheck_Results.Controls.Add(Me.Label20)
        Me.tabCheck_Results.Controls.Add(Me.Label3)
        Me.tabCheck_Results.Controls.Add(Me.pgBar)
        Me.tabCheck_Results.Controls.Add(Me.btnView_Results)
        Me.tabCheck_Results.Controls.Add(Me.cmbFilter)
        Me.tabCheck_Results.Controls.Add(Me.CmbPP)
        Me.tabCheck_Results.Controls.Add(Me.PBR)
        Me.tabCheck_Results.Controls.Add(Me.WB5)
        Me.tabCheck_Results.Controls.Add(Me.WB4)
        Me.tabCheck_Results.Controls.Add(Me.WB3)
        Me.tabCheck_Results.Controls.Add(Me.WB2)
        Me.tabCheck_Results.Controls.Add(Me.WB1)
        Me.tabCheck_Results.Controls.Add(Me.T6)
        Me.tabCheck_Results.Controls.Add(Me.T5)
        Me.tabCheck_Results.Controls.Add(Me.T4)
        Me.tabCheck_Results.Controls.Add(Me.T3)
        Me.tabCheck_Results.Controls.Add(Me.T2)
        Me.tabCheck_Results.Controls.Add(Me.btnCheck_Results_Start)
        Me.tabCheck_Results.Controls.Add(Me.btnCheck_Results_Close)
        Me.tabCheck_Results.Controls.Add(Me.T1)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_8)
        Me.tabCheck_Results.Controls.Add(Me._Label6_8)
        Me.tabCheck_Results.Controls.Add(Me.RsTotal)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_1)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_0)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_7)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_6)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_5)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_4)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_3)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_2)
        Me.tabCheck_Results.Controls.Add(Me._Label6_7)
        Me.tabCheck_Results.Controls.Add(Me._Label6_6)
        Me.tabCheck_Results.Controls.Add(Me._Label6_5)
        Me.tabCheck_Results.Controls.Add(Me._Label6_4)
        Me.tabCheck_Results.Controls.Add(Me._Label6_3)
        Me.tabCheck_Results.Controls.Add(Me.lblMatchR)
        Me.tabCheck_Results.Controls.Add(Me.lblTotalF)
        Me.tabCheck_Results.Controls.Add(Me.Label12)
        Me.tabCheck_Results.Controls.Add(Me.lblPowerPlay)
        Me.tabCheck_Results.Controls.Add(Me.lblwpp)
        Me.tabCheck_Results.Controls.Add(Me.lblw)
        Me.tabCheck_Results.Controls.Add(Me.lblCostPP)
        Me.tabCheck_Results.Controls.Add(Me.lblCost)
        Me.tabCheck_Results.Controls.Add(Me.Label10)
        Me.tabCheck_Results.Controls.Add(Me.Label9)
        Me.tabCheck_Results.Controls.Add(Me._Label8_3)
        Me.tabCheck_Results.Controls.Add(Me._Label8_2)
        Me.tabCheck_Results.Controls.Add(Me._Label8_1)
        Me.tabCheck_Results.Controls.Add(Me._Label8_0)
        Me.tabCheck_Results.Controls.Add(Me.Label14)
        Me.tabCheck_Results.Controls.Add(Me._Label6_2)
        Me.tabCheck_Results.Controls.Add(Me._Label6_1)
        Me.tabCheck_Results.Controls.Add(Me._Label6_0)
        Me.tabCheck_Results.Controls.Add(Me.Label15)
        Me.tabCheck_Results.Controls.Add(Me.Label16)
        Me.tabCheck_Results.Controls.Add(Me.lblInformation)
        Me.tabCheck_Results.Controls.Add(Me.Label18)
        Me.tabCheck_Results.Controls.Add(Me.Label19)
        Me.tabCheck_Results.Controls.Add(Me.Label41)
        Me.tabCheck_Results.ImageIndex = 20
        Me.tabCheck_Results.Location = New System.Drawing.Point(4, 32)
        Me.tabCheck_Results.Name = "tabCheck_Results"
        Me.tabCheck_Results.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCheck_Results.Size = New System.Drawing.Size(977, 579)
        Me.tabCheck_Results.TabIndex = 2
        Me.tabCheck_Results.Text = "Check Results"
        Me.tabCheck_Results.ToolTipText = "Check Drawing Results Numbers"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.PictureBox5)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox1.Location = New System.Drawing.Point(-1, 22)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(975, 502)
        Me.GroupBox1.TabIndex = 124
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "PowerBall Prize Chart"
        Me.GroupBox1.Visible = False
        '
        'Button3
        '
        Me.Button3.AutoSize = True
        Me.Button3.Location = New System.Drawing.Point(872, 452)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 30)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Close"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(14, 34)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(933, 403)
        Me.PictureBox5.TabIndex = 2
        Me.PictureBox5.TabStop = False
        '
        'btnPrize_Chart
        '
        Me.btnPrize_Chart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrize_Chart.Location = New System.Drawing.Point(10, 134)
        Me.btnPrize_Chart.Name = "btnPrize_Chart"
        Me.btnPrize_Chart.Size = New System.Drawing.Size(138, 31)
        Me.btnPrize_Chart.TabIndex = 119
        Me.btnPrize_Chart.Text = "&Prize Chart"
        Me.btnPrize_Chart.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Silver
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(367, 339)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(248, 23)
        Me.Label29.TabIndex = 118
        Me.Label29.Text = " " & Global.Microsoft.VisualBasic.ChrW(9) & "Current Estimated Jackpot"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.White
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(367, 385)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(248, 21)
        Me.Label30.TabIndex = 117
        Me.Label30.Text = "..."
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(234, 25)
        Me.Label20.TabIndex = 116
        Me.Label20.Text = "Select Filter To Check:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(770, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 20)
        Me.Label3.TabIndex = 115
        Me.Label3.Text = "Total:"
        '
        'pgBar
        '
        Me.pgBar.Location = New System.Drawing.Point(10, 532)
        Me.pgBar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pgBar.Name = "pgBar"
        Me.pgBar.Size = New System.Drawing.Size(960, 30)
        Me.pgBar.TabIndex = 114
        '
        'btnView_Results
        '
        Me.btnView_Results.BackColor = System.Drawing.SystemColors.Control
        Me.btnView_Results.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnView_Results.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnView_Results.Location = New System.Drawing.Point(775, 435)
        Me.btnView_Results.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnView_Results.Name = "btnView_Results"
        Me.btnView_Results.Size = New System.Drawing.Size(188, 37)
        Me.btnView_Results.TabIndex = 113
        Me.btnView_Results.Text = "&View Results"
        Me.btnView_Results.UseVisualStyleBackColor = False
        '
        'cmbFilter
        '
        Me.cmbFilter.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFilter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFilter.Location = New System.Drawing.Point(10, 42)
        Me.cmbFilter.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbFilter.Name = "cmbFilter"
        Me.cmbFilter.Size = New System.Drawing.Size(230, 23)
        Me.cmbFilter.TabIndex = 95
        '
        'CmbPP
        '
        Me.CmbPP.BackColor = System.Drawing.SystemColors.Window
        Me.CmbPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbPP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbPP.Location = New System.Drawing.Point(775, 48)
        Me.CmbPP.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbPP.Name = "CmbPP"
        Me.CmbPP.Size = New System.Drawing.Size(47, 28)
        Me.CmbPP.TabIndex = 92
        Me.CmbPP.Text = "2"
        '
        'PBR
        '
        Me.PBR.AcceptsReturn = True
        Me.PBR.BackColor = System.Drawing.SystemColors.Window
        Me.PBR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PBR.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBR.ForeColor = System.Drawing.Color.Red
        Me.PBR.Location = New System.Drawing.Point(577, 48)
        Me.PBR.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PBR.MaxLength = 2
        Me.PBR.Name = "PBR"
        Me.PBR.Size = New System.Drawing.Size(32, 33)
        Me.PBR.TabIndex = 74
        Me.PBR.Text = "0"
        Me.PBR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WB5
        '
        Me.WB5.AcceptsReturn = True
        Me.WB5.BackColor = System.Drawing.SystemColors.Window
        Me.WB5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.WB5.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WB5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WB5.Location = New System.Drawing.Point(538, 48)
        Me.WB5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.WB5.MaxLength = 2
        Me.WB5.Name = "WB5"
        Me.WB5.Size = New System.Drawing.Size(32, 33)
        Me.WB5.TabIndex = 73
        Me.WB5.Text = "0"
        Me.WB5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WB4
        '
        Me.WB4.AcceptsReturn = True
        Me.WB4.BackColor = System.Drawing.SystemColors.Window
        Me.WB4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.WB4.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WB4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WB4.Location = New System.Drawing.Point(498, 48)
        Me.WB4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.WB4.MaxLength = 2
        Me.WB4.Name = "WB4"
        Me.WB4.Size = New System.Drawing.Size(32, 33)
        Me.WB4.TabIndex = 72
        Me.WB4.Text = "0"
        Me.WB4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WB3
        '
        Me.WB3.AcceptsReturn = True
        Me.WB3.BackColor = System.Drawing.SystemColors.Window
        Me.WB3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.WB3.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WB3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WB3.Location = New System.Drawing.Point(458, 48)
        Me.WB3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.WB3.MaxLength = 2
        Me.WB3.Name = "WB3"
        Me.WB3.Size = New System.Drawing.Size(32, 33)
        Me.WB3.TabIndex = 71
        Me.WB3.Text = "0"
        Me.WB3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WB2
        '
        Me.WB2.AcceptsReturn = True
        Me.WB2.BackColor = System.Drawing.SystemColors.Window
        Me.WB2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.WB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WB2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WB2.Location = New System.Drawing.Point(415, 48)
        Me.WB2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.WB2.MaxLength = 2
        Me.WB2.Name = "WB2"
        Me.WB2.Size = New System.Drawing.Size(32, 33)
        Me.WB2.TabIndex = 70
        Me.WB2.Text = "0"
        Me.WB2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WB1
        '
        Me.WB1.AcceptsReturn = True
        Me.WB1.BackColor = System.Drawing.SystemColors.Window
        Me.WB1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.WB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WB1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WB1.Location = New System.Drawing.Point(372, 48)
        Me.WB1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.WB1.MaxLength = 2
        Me.WB1.Name = "WB1"
        Me.WB1.Size = New System.Drawing.Size(32, 33)
        Me.WB1.TabIndex = 69
        Me.WB1.Text = "0"
        Me.WB1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T6
        '
        Me.T6.AcceptsReturn = True
        Me.T6.BackColor = System.Drawing.SystemColors.Window
        Me.T6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.T6.Enabled = False
        Me.T6.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T6.ForeColor = System.Drawing.Color.Red
        Me.T6.Location = New System.Drawing.Point(577, 161)
        Me.T6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.T6.MaxLength = 2
        Me.T6.Name = "T6"
        Me.T6.Size = New System.Drawing.Size(32, 33)
        Me.T6.TabIndex = 65
        Me.T6.Text = "0"
        Me.T6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T5
        '
        Me.T5.AcceptsReturn = True
        Me.T5.BackColor = System.Drawing.SystemColors.Window
        Me.T5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.T5.Enabled = False
        Me.T5.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.T5.Location = New System.Drawing.Point(538, 161)
        Me.T5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.T5.MaxLength = 2
        Me.T5.Name = "T5"
        Me.T5.Size = New System.Drawing.Size(32, 33)
        Me.T5.TabIndex = 64
        Me.T5.Text = "0"
        Me.T5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T4
        '
        Me.T4.AcceptsReturn = True
        Me.T4.BackColor = System.Drawing.SystemColors.Window
        Me.T4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.T4.Enabled = False
        Me.T4.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.T4.Location = New System.Drawing.Point(498, 161)
        Me.T4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.T4.MaxLength = 2
        Me.T4.Name = "T4"
        Me.T4.Size = New System.Drawing.Size(32, 33)
        Me.T4.TabIndex = 63
        Me.T4.Text = "0"
        Me.T4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T3
        '
        Me.T3.AcceptsReturn = True
        Me.T3.BackColor = System.Drawing.SystemColors.Window
        Me.T3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.T3.Enabled = False
        Me.T3.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.T3.Location = New System.Drawing.Point(458, 161)
        Me.T3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.T3.MaxLength = 2
        Me.T3.Name = "T3"
        Me.T3.Size = New System.Drawing.Size(32, 33)
        Me.T3.TabIndex = 62
        Me.T3.Text = "0"
        Me.T3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T2
        '
        Me.T2.AcceptsReturn = True
        Me.T2.BackColor = System.Drawing.SystemColors.Window
        Me.T2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.T2.Enabled = False
        Me.T2.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.T2.Location = New System.Drawing.Point(415, 161)
        Me.T2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.T2.MaxLength = 2
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(32, 33)
        Me.T2.TabIndex = 61
        Me.T2.Text = "0"
        Me.T2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCheck_Results_Start
        '
        Me.btnCheck_Results_Start.BackColor = System.Drawing.SystemColors.Control
        Me.btnCheck_Results_Start.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheck_Results_Start.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCheck_Results_Start.Location = New System.Drawing.Point(10, 88)
        Me.btnCheck_Results_Start.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnCheck_Results_Start.Name = "btnCheck_Results_Start"
        Me.btnCheck_Results_Start.Size = New System.Drawing.Size(61, 31)
        Me.btnCheck_Results_Start.TabIndex = 60
        Me.btnCheck_Results_Start.Text = "Star&t"
        Me.btnCheck_Results_Start.UseVisualStyleBackColor = False
        '
        'btnCheck_Results_Close
        '
        Me.btnCheck_Results_Close.BackColor = System.Drawing.SystemColors.Control
        Me.btnCheck_Results_Close.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheck_Results_Close.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCheck_Results_Close.Location = New System.Drawing.Point(83, 88)
        Me.btnCheck_Results_Close.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnCheck_Results_Close.Name = "btnCheck_Results_Close"
        Me.btnCheck_Results_Close.Size = New System.Drawing.Size(65, 31)
        Me.btnCheck_Results_Close.TabIndex = 69
        Me.btnCheck_Results_Close.Text = "C&lose"
        Me.btnCheck_Results_Close.UseVisualStyleBackColor = False
        '
        'T1
        '
        Me.T1.AcceptsReturn = True
        Me.T1.BackColor = System.Drawing.SystemColors.Window
        Me.T1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.T1.Enabled = False
        Me.T1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.T1.Location = New System.Drawing.Point(372, 161)
        Me.T1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.T1.MaxLength = 2
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(32, 33)
        Me.T1.TabIndex = 58
        Me.T1.Text = "0"
        Me.T1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblNumbers_8
        '
        Me._lblNumbers_8.BackColor = System.Drawing.Color.White
        Me._lblNumbers_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblNumbers_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNumbers_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNumbers_8.Location = New System.Drawing.Point(898, 396)
        Me._lblNumbers_8.Name = "_lblNumbers_8"
        Me._lblNumbers_8.Size = New System.Drawing.Size(65, 20)
        Me._lblNumbers_8.TabIndex = 112
        Me._lblNumbers_8.Text = "0"
        Me._lblNumbers_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_Label6_8
        '
        Me._Label6_8.AutoSize = True
        Me._Label6_8.BackColor = System.Drawing.Color.White
        Me._Label6_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_8.ForeColor = System.Drawing.Color.Black
        Me._Label6_8.Location = New System.Drawing.Point(770, 398)
        Me._Label6_8.Name = "_Label6_8"
        Me._Label6_8.Size = New System.Drawing.Size(91, 20)
        Me._Label6_8.TabIndex = 111
        Me._Label6_8.Text = "5 Num PB:"
        '
        'RsTotal
        '
        Me.RsTotal.BackColor = System.Drawing.Color.White
        Me.RsTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RsTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RsTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RsTotal.Location = New System.Drawing.Point(895, 126)
        Me.RsTotal.Name = "RsTotal"
        Me.RsTotal.Size = New System.Drawing.Size(68, 20)
        Me.RsTotal.TabIndex = 110
        Me.RsTotal.Text = "0"
        Me.RsTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblNumbers_1
        '
        Me._lblNumbers_1.BackColor = System.Drawing.Color.White
        Me._lblNumbers_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblNumbers_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNumbers_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNumbers_1.Location = New System.Drawing.Point(898, 190)
        Me._lblNumbers_1.Name = "_lblNumbers_1"
        Me._lblNumbers_1.Size = New System.Drawing.Size(65, 20)
        Me._lblNumbers_1.TabIndex = 103
        Me._lblNumbers_1.Text = "0"
        Me._lblNumbers_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblNumbers_0
        '
        Me._lblNumbers_0.BackColor = System.Drawing.Color.White
        Me._lblNumbers_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblNumbers_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNumbers_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNumbers_0.Location = New System.Drawing.Point(898, 162)
        Me._lblNumbers_0.Name = "_lblNumbers_0"
        Me._lblNumbers_0.Size = New System.Drawing.Size(65, 20)
        Me._lblNumbers_0.TabIndex = 102
        Me._lblNumbers_0.Text = "0"
        Me._lblNumbers_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblNumbers_7
        '
        Me._lblNumbers_7.BackColor = System.Drawing.Color.White
        Me._lblNumbers_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblNumbers_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNumbers_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNumbers_7.Location = New System.Drawing.Point(898, 368)
        Me._lblNumbers_7.Name = "_lblNumbers_7"
        Me._lblNumbers_7.Size = New System.Drawing.Size(65, 20)
        Me._lblNumbers_7.TabIndex = 109
        Me._lblNumbers_7.Text = "0"
        Me._lblNumbers_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblNumbers_6
        '
        Me._lblNumbers_6.BackColor = System.Drawing.Color.White
        Me._lblNumbers_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblNumbers_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNumbers_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNumbers_6.Location = New System.Drawing.Point(898, 339)
        Me._lblNumbers_6.Name = "_lblNumbers_6"
        Me._lblNumbers_6.Size = New System.Drawing.Size(65, 20)
        Me._lblNumbers_6.TabIndex = 108
        Me._lblNumbers_6.Text = "0"
        Me._lblNumbers_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblNumbers_5
        '
        Me._lblNumbers_5.BackColor = System.Drawing.Color.White
        Me._lblNumbers_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblNumbers_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNumbers_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNumbers_5.Location = New System.Drawing.Point(898, 311)
        Me._lblNumbers_5.Name = "_lblNumbers_5"
        Me._lblNumbers_5.Size = New System.Drawing.Size(65, 20)
        Me._lblNumbers_5.TabIndex = 107
        Me._lblNumbers_5.Text = "0"
        Me._lblNumbers_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblNumbers_4
        '
        Me._lblNumbers_4.BackColor = System.Drawing.Color.White
        Me._lblNumbers_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblNumbers_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNumbers_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNumbers_4.Location = New System.Drawing.Point(898, 282)
        Me._lblNumbers_4.Name = "_lblNumbers_4"
        Me._lblNumbers_4.Size = New System.Drawing.Size(65, 20)
        Me._lblNumbers_4.TabIndex = 106
        Me._lblNumbers_4.Text = "0"
        Me._lblNumbers_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblNumbers_3
        '
        Me._lblNumbers_3.BackColor = System.Drawing.Color.White
        Me._lblNumbers_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblNumbers_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNumbers_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNumbers_3.Location = New System.Drawing.Point(898, 254)
        Me._lblNumbers_3.Name = "_lblNumbers_3"
        Me._lblNumbers_3.Size = New System.Drawing.Size(65, 20)
        Me._lblNumbers_3.TabIndex = 105
        Me._lblNumbers_3.Text = "0"
        Me._lblNumbers_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblNumbers_2
        '
        Me._lblNumbers_2.BackColor = System.Drawing.Color.White
        Me._lblNumbers_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblNumbers_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNumbers_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNumbers_2.Location = New System.Drawing.Point(898, 218)
        Me._lblNumbers_2.Name = "_lblNumbers_2"
        Me._lblNumbers_2.Size = New System.Drawing.Size(65, 20)
        Me._lblNumbers_2.TabIndex = 104
        Me._lblNumbers_2.Text = "0"
        Me._lblNumbers_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_Label6_7
        '
        Me._Label6_7.AutoSize = True
        Me._Label6_7.BackColor = System.Drawing.Color.White
        Me._Label6_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_7.ForeColor = System.Drawing.Color.Black
        Me._Label6_7.Location = New System.Drawing.Point(770, 370)
        Me._Label6_7.Name = "_Label6_7"
        Me._Label6_7.Size = New System.Drawing.Size(91, 20)
        Me._Label6_7.TabIndex = 101
        Me._Label6_7.Text = "4 Num PB:"
        '
        '_Label6_6
        '
        Me._Label6_6.AutoSize = True
        Me._Label6_6.BackColor = System.Drawing.Color.White
        Me._Label6_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_6.ForeColor = System.Drawing.Color.Black
        Me._Label6_6.Location = New System.Drawing.Point(770, 341)
        Me._Label6_6.Name = "_Label6_6"
        Me._Label6_6.Size = New System.Drawing.Size(91, 20)
        Me._Label6_6.TabIndex = 100
        Me._Label6_6.Text = "3 Num PB:"
        '
        '_Label6_5
        '
        Me._Label6_5.AutoSize = True
        Me._Label6_5.BackColor = System.Drawing.Color.White
        Me._Label6_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_5.ForeColor = System.Drawing.Color.Black
        Me._Label6_5.Location = New System.Drawing.Point(770, 313)
        Me._Label6_5.Name = "_Label6_5"
        Me._Label6_5.Size = New System.Drawing.Size(91, 20)
        Me._Label6_5.TabIndex = 99
        Me._Label6_5.Text = "2 Num PB:"
        '
        '_Label6_4
        '
        Me._Label6_4.AutoSize = True
        Me._Label6_4.BackColor = System.Drawing.Color.White
        Me._Label6_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_4.ForeColor = System.Drawing.Color.Black
        Me._Label6_4.Location = New System.Drawing.Point(770, 284)
        Me._Label6_4.Name = "_Label6_4"
        Me._Label6_4.Size = New System.Drawing.Size(91, 20)
        Me._Label6_4.TabIndex = 98
        Me._Label6_4.Text = "1 Num PB:"
        '
        '_Label6_3
        '
        Me._Label6_3.AutoSize = True
        Me._Label6_3.BackColor = System.Drawing.Color.White
        Me._Label6_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_3.ForeColor = System.Drawing.Color.Black
        Me._Label6_3.Location = New System.Drawing.Point(770, 256)
        Me._Label6_3.Name = "_Label6_3"
        Me._Label6_3.Size = New System.Drawing.Size(76, 20)
        Me._Label6_3.TabIndex = 97
        Me._Label6_3.Text = "PB Only:"
        '
        'lblMatchR
        '
        Me.lblMatchR.BackColor = System.Drawing.Color.White
        Me.lblMatchR.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatchR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMatchR.Location = New System.Drawing.Point(372, 257)
        Me.lblMatchR.Name = "lblMatchR"
        Me.lblMatchR.Size = New System.Drawing.Size(237, 20)
        Me.lblMatchR.TabIndex = 96
        Me.lblMatchR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalF
        '
        Me.lblTotalF.BackColor = System.Drawing.Color.White
        Me.lblTotalF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalF.Location = New System.Drawing.Point(155, 224)
    End Sub

End Class
