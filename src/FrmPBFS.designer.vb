Partial Class FrmPBFS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer _   It can be modified using the Windows Form Designer.   Do not modify using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPBFS))
        Me._lbl_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl_0
        '
        Me._lbl_0.BackColor = System.Drawing.SystemColors.ScrollBar
        Me._lbl_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lbl_0.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lbl_0.Location = New System.Drawing.Point(23, 85)
        Me._lbl_0.Name = "_lbl_0"
        Me._lbl_0.Size = New System.Drawing.Size(192, 32)
        Me._lbl_0.TabIndex = 9
        Me._lbl_0.Text = "Database Total:"
        Me._lbl_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans Unicode", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(971, 35)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "PowerBall Filter System "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDrawDate
        '
        Me.lblDrawDate.AutoSize = True
        Me.lblDrawDate.Location = New System.Drawing.Point(945, 31)
        Me.lblDrawDate.Name = "lblDrawDate"
        Me.lblDrawDate.Size = New System.Drawing.Size(0, 20)
        Me.lblDrawDate.TabIndex = 108
        Me.lblDrawDate.Visible = False
        '
        'lblNext_Drawing
        '
        Me.lblNext_Drawing.BackColor = System.Drawing.Color.White
        Me.lblNext_Drawing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNext_Drawing.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Bold)
        Me.lblNext_Drawing.Location = New System.Drawing.Point(582, 275)
        Me.lblNext_Drawing.Name = "lblNext_Drawing"
        Me.lblNext_Drawing.Size = New System.Drawing.Size(372, 23)
        Me.lblNext_Drawing.TabIndex = 110
        Me.lblNext_Drawing.Text = "The Next Drawing Will Be"
        Me.lblNext_Drawing.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PBarMain
        '
        Me.PBarMain.BackColor = System.Drawing.Color.GhostWhite
        Me.PBarMain.ForeColor = System.Drawing.Color.Navy
        Me.PBarMain.Location = New System.Drawing.Point(20, 484)
        Me.PBarMain.Name = "PBarMain"
        Me.PBarMain.Size = New System.Drawing.Size(936, 27)
        Me.PBarMain.TabIndex = 77
        '
        'percentage
        '
        Me.percentage.AutoSize = True
        Me.percentage.BackColor = System.Drawing.Color.White
        Me.percentage.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percentage.ForeColor = System.Drawing.Color.Black
        Me.percentage.Location = New System.Drawing.Point(446, 537)
        Me.percentage.Name = "percentage"
        Me.percentage.Size = New System.Drawing.Size(43, 27)
        Me.percentage.TabIndex = 131
        Me.percentage.Text = "0%"
        Me.percentage.Visible = False
        '
        'Elapse_Time
        '
        Me.Elapse_Time.AutoSize = True
        Me.Elapse_Time.BackColor = System.Drawing.Color.Transparent
        Me.Elapse_Time.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Elapse_Time.Location = New System.Drawing.Point(319, 547)
        Me.Elapse_Time.Name = "Elapse_Time"
        Me.Elapse_Time.Size = New System.Drawing.Size(137, 23)
        Me.Elapse_Time.TabIndex = 134
        Me.Elapse_Time.Text = "Elapsed Time"
        Me.Elapse_Time.Visible = False
        '
        'tabFilters
        '
        Me.tabFilters.BackColor = System.Drawing.Color.White
        Me.tabFilters.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tabFilters.Controls.Add(Me.percent29)
        Me.tabFilters.Controls.Add(Me.percent28)
        Me.tabFilters.Controls.Add(Me.percent27)
        Me.tabFilters.Controls.Add(Me.percent26)
        Me.tabFilters.Controls.Add(Me.percent25)
        Me.tabFilters.Controls.Add(Me.percent24)
        Me.tabFilters.Controls.Add(Me.percent23)
        Me.tabFilters.Controls.Add(Me.percent22)
        Me.tabFilters.Controls.Add(Me.percent21)
        Me.tabFilters.Controls.Add(Me.percent20)
        Me.tabFilters.Controls.Add(Me.percent19)
        Me.tabFilters.Controls.Add(Me.percent18)
        Me.tabFilters.Controls.Add(Me.percent17)
        Me.tabFilters.Controls.Add(Me.percent16)
        Me.tabFilters.Controls.Add(Me.percent15)
        Me.tabFilters.Controls.Add(Me.percent14)
        Me.tabFilters.Controls.Add(Me.percent13)
        Me.tabFilters.Controls.Add(Me.percent12)
        Me.tabFilters.Controls.Add(Me.percent11)
        Me.tabFilters.Controls.Add(Me.percent10)
        Me.tabFilters.Controls.Add(Me.percent9)
        Me.tabFilters.Controls.Add(Me.percent8)
        Me.tabFilters.Controls.Add(Me.percent7)
        Me.tabFilters.Controls.Add(Me.percent6)
        Me.tabFilters.Controls.Add(Me.percent5)
        Me.tabFilters.Controls.Add(Me.percent4)
        Me.tabFilters.Controls.Add(Me.percent3)
        Me.tabFilters.Controls.Add(Me.percent2)
        Me.tabFilters.Controls.Add(Me.percent1)
        Me.tabFilters.Controls.Add(Me.Label51)
        Me.tabFilters.Controls.Add(Me.Label50)
        Me.tabFilters.Controls.Add(Me.Label49)
        Me.tabFilters.Controls.Add(Me.Label48)
        Me.tabFilters.Controls.Add(Me.Label47)
        Me.tabFilters.Controls.Add(Me.Label46)
        Me.tabFilters.Controls.Add(Me.Label45)
        Me.tabFilters.Controls.Add(Me.Label44)
        Me.tabFilters.Controls.Add(Me.WaitC29)
        Me.tabFilters.Controls.Add(Me.WaitC28)
        Me.tabFilters.Controls.Add(Me.WaitC27)
        Me.tabFilters.Controls.Add(Me.WaitC26)
        Me.tabFilters.Controls.Add(Me.WaitC25)
        Me.tabFilters.Controls.Add(Me.WaitC24)
        Me.tabFilters.Controls.Add(Me.WaitC23)
        Me.tabFilters.Controls.Add(Me.WaitC22)
        Me.tabFilters.Controls.Add(Me.WaitC21)
        Me.tabFilters.Controls.Add(Me.WaitC20)
        Me.tabFilters.Controls.Add(Me.WaitC19)
        Me.tabFilters.Controls.Add(Me.WaitC18)
        Me.tabFilters.Controls.Add(Me.WaitC17)
        Me.tabFilters.Controls.Add(Me.WaitC16)
        Me.tabFilters.Controls.Add(Me.WaitC15)
        Me.tabFilters.Controls.Add(Me.WaitC14)
        Me.tabFilters.Controls.Add(Me.WaitC13)
        Me.tabFilters.Controls.Add(Me.WaitC12)
        Me.tabFilters.Controls.Add(Me.WaitC11)
        Me.tabFilters.Controls.Add(Me.WaitC10)
        Me.tabFilters.Controls.Add(Me.WaitC9)
        Me.tabFilters.Controls.Add(Me.WaitC8)
        Me.tabFilters.Controls.Add(Me.WaitC7)
        Me.tabFilters.Controls.Add(Me.WaitC6)
        Me.tabFilters.Controls.Add(Me.WaitC5)
        Me.tabFilters.Controls.Add(Me.WaitC4)
        Me.tabFilters.Controls.Add(Me.WaitC3)
        Me.tabFilters.Controls.Add(Me.WaitC2)
        Me.tabFilters.Controls.Add(Me.WaitC1)
        Me.tabFilters.Controls.Add(Me.lnkActivatePBFS)
        Me.tabFilters.Controls.Add(Me.lblActivate)
        Me.tabFilters.Controls.Add(Me.picCheck27)
        Me.tabFilters.Controls.Add(Me.picCheck26)
        Me.tabFilters.Controls.Add(Me.picCheck25)
        Me.tabFilters.Controls.Add(Me.picCheck24)
        Me.tabFilters.Controls.Add(Me.ChkFilter27)
        Me.tabFilters.Controls.Add(Me.ChkFilter26)
        Me.tabFilters.Controls.Add(Me.ChkFilter25)
        Me.tabFilters.Controls.Add(Me.ChkFilter24)
        Me.tabFilters.Controls.Add(Me.picCheck29)
        Me.tabFilters.Controls.Add(Me.ChkFilter29)
        Me.tabFilters.Controls.Add(Me.picCheck17)
        Me.tabFilters.Controls.Add(Me.picCheck16)
        Me.tabFilters.Controls.Add(Me.picCheck23)
        Me.tabFilters.Controls.Add(Me.picCheck28)
        Me.tabFilters.Controls.Add(Me.picCheck22)
        Me.tabFilters.Controls.Add(Me.picCheck21)
        Me.tabFilters.Controls.Add(Me.picCheck20)
        Me.tabFilters.Controls.Add(Me.picCheck19)
        Me.tabFilters.Controls.Add(Me.picCheck18)
        Me.tabFilters.Controls.Add(Me.picCheck14)
        Me.tabFilters.Controls.Add(Me.picCheck13)
        Me.tabFilters.Controls.Add(Me.PictureBox2)
        Me.tabFilters.Controls.Add(Me.ChkFilter23)
        Me.tabFilters.Controls.Add(Me.picCheck15)
        Me.tabFilters.Controls.Add(Me.picCheck12)
        Me.tabFilters.Controls.Add(Me.picCheck11)
        Me.tabFilters.Controls.Add(Me.picCheck10)
        Me.tabFilters.Controls.Add(Me.picCheck09)
        Me.tabFilters.Controls.Add(Me.picCheck08)
        Me.tabFilters.Controls.Add(Me.picCheck07)
        Me.tabFilters.Controls.Add(Me.picCheck06)
        Me.tabFilters.Controls.Add(Me.picCheck05)
        Me.tabFilters.Controls.Add(Me.picCheck04)
        Me.tabFilters.Controls.Add(Me.picCheck03)
        Me.tabFilters.Controls.Add(Me.picCheck02)
        Me.tabFilters.Controls.Add(Me.picCheck01)
        Me.tabFilters.Controls.Add(Me.cmdStartm)
        Me.tabFilters.Controls.Add(Me.ChkFilter21)
        Me.tabFilters.Controls.Add(Me.ChkFilter3)
        Me.tabFilters.Controls.Add(Me.ChkFilter14)
        Me.tabFilters.Controls.Add(Me.ChkFilter13)
        Me.tabFilters.Controls.Add(Me.ChkFilter1)
        Me.tabFilters.Controls.Add(Me.ChkFilter5)
        Me.tabFilters.Controls.Add(Me.ChkFilter4)
        Me.tabFilters.Controls.Add(Me.ChkFilter19)
        Me.tabFilters.Controls.Add(Me.ChkFilter22)
        Me.tabFilters.Controls.Add(Me.chkAll)
        Me.tabFilters.Controls.Add(Me.ChkFilter28)
        Me.tabFilters.Controls.Add(Me.ChkFilter2)
        Me.tabFilters.Controls.Add(Me.ChkFilter9)
        Me.tabFilters.Controls.Add(Me.ChkFilter16)
        Me.tabFilters.Controls.Add(Me.ChkFilter8)
        Me.tabFilters.Controls.Add(Me.ChkFilter12)
        Me.tabFilters.Controls.Add(Me.ChkFilter17)
        Me.tabFilters.Controls.Add(Me.ChkFilter7)
        Me.tabFilters.Controls.Add(Me.ChkFilter15)
        Me.tabFilters.Controls.Add(Me.ChkFilter10)
        Me.tabFilters.Controls.Add(Me.ChkFilter18)
        Me.tabFilters.Controls.Add(Me.ChkFilter20)
        Me.tabFilters.Controls.Add(Me.ChkFilter6)
        Me.tabFilters.Controls.Add(Me.ChkFilter11)
        Me.tabFilters.Controls.Add(Me.Label2)
        Me.tabFilters.ImageIndex = 12
        Me.tabFilters.Location = New System.Drawing.Point(4, 32)
        Me.tabFilters.Name = "tabFilters"
        Me.tabFilters.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFilters.Size = New System.Drawing.Size(977, 579)
        Me.tabFilters.TabIndex = 1
        Me.tabFilters.Text = "Filters"
        Me.tabFilters.UseVisualStyleBackColor = True
        '
        'percent29
        '
        Me.percent29.AutoSize = True
        Me.percent29.BackColor = System.Drawing.Color.White
        Me.percent29.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent29.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent29.Location = New System.Drawing.Point(871, 451)
        Me.percent29.Name = "percent29"
        Me.percent29.Size = New System.Drawing.Size(38, 24)
        Me.percent29.TabIndex = 194
        Me.percent29.Text = "0%"
        Me.percent29.Visible = False
        '
        'percent28
        '
        Me.percent28.AutoSize = True
        Me.percent28.BackColor = System.Drawing.Color.White
        Me.percent28.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent28.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent28.Location = New System.Drawing.Point(771, 422)
        Me.percent28.Name = "percent28"
        Me.percent28.Size = New System.Drawing.Size(38, 24)
        Me.percent28.TabIndex = 193
        Me.percent28.Text = "0%"
        Me.percent28.Visible = False
        '
        'percent27
        '
        Me.percent27.AutoSize = True
        Me.percent27.BackColor = System.Drawing.Color.White
        Me.percent27.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent27.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent27.Location = New System.Drawing.Point(842, 393)
        Me.percent27.Name = "percent27"
        Me.percent27.Size = New System.Drawing.Size(38, 24)
        Me.percent27.TabIndex = 192
        Me.percent27.Text = "0%"
        Me.percent27.Visible = False
        '
        'percent26
        '
        Me.percent26.AutoSize = True
        Me.percent26.BackColor = System.Drawing.Color.White
        Me.percent26.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent26.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent26.Location = New System.Drawing.Point(740, 363)
        Me.percent26.Name = "percent26"
        Me.percent26.Size = New System.Drawing.Size(38, 24)
        Me.percent26.TabIndex = 191
        Me.percent26.Text = "0%"
        Me.percent26.Visible = False
        '
        'percent25
        '
        Me.percent25.AutoSize = True
        Me.percent25.BackColor = System.Drawing.Color.White
        Me.percent25.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent25.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent25.Location = New System.Drawing.Point(710, 333)
        Me.percent25.Name = "percent25"
        Me.percent25.Size = New System.Drawing.Size(38, 24)
        Me.percent25.TabIndex = 190
        Me.percent25.Text = "0%"
        Me.percent25.Visible = False
        '
        'percent24
        '
        Me.percent24.AutoSize = True
        Me.percent24.BackColor = System.Drawing.Color.White
        Me.percent24.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent24.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent24.Location = New System.Drawing.Point(707, 306)
        Me.percent24.Name = "percent24"
        Me.percent24.Size = New System.Drawing.Size(38, 24)
        Me.percent24.TabIndex = 189
        Me.percent24.Text = "0%"
        Me.percent24.Visible = False
        '
        'percent23
        '
        Me.percent23.AutoSize = True
        Me.percent23.BackColor = System.Drawing.Color.White
        Me.percent23.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent23.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent23.Location = New System.Drawing.Point(834, 274)
        Me.percent23.Name = "percent23"
        Me.percent23.Size = New System.Drawing.Size(38, 24)
        Me.percent23.TabIndex = 188
        Me.percent23.Text = "0%"
        Me.percent23.Visible = False
        '
        'percent22
        '
        Me.percent22.AutoSize = True
        Me.percent22.BackColor = System.Drawing.Color.White
        Me.percent22.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent22.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent22.Location = New System.Drawing.Point(756, 244)
        Me.percent22.Name = "percent22"
        Me.percent22.Size = New System.Drawing.Size(38, 24)
        Me.percent22.TabIndex = 187
        Me.percent22.Text = "0%"
        Me.percent22.Visible = False
        '
        'percent21
        '
        Me.percent21.AutoSize = True
        Me.percent21.BackColor = System.Drawing.Color.White
        Me.percent21.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent21.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent21.Location = New System.Drawing.Point(802, 215)
        Me.percent21.Name = "percent21"
        Me.percent21.Size = New System.Drawing.Size(38, 24)
        Me.percent21.TabIndex = 186
        Me.percent21.Text = "0%"
        Me.percent21.Visible = False
        '
        'percent20
        '
        Me.percent20.AutoSize = True
        Me.percent20.BackColor = System.Drawing.Color.White
        Me.percent20.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent20.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent20.Location = New System.Drawing.Point(846, 185)
        Me.percent20.Name = "percent20"
        Me.percent20.Size = New System.Drawing.Size(38, 24)
        Me.percent20.TabIndex = 185
        Me.percent20.Text = "0%"
        Me.percent20.Visible = False
        '
        'percent19
        '
        Me.percent19.AutoSize = True
        Me.percent19.BackColor = System.Drawing.Color.White
        Me.percent19.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent19.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent19.Location = New System.Drawing.Point(689, 154)
        Me.percent19.Name = "percent19"
        Me.percent19.Size = New System.Drawing.Size(38, 24)
        Me.percent19.TabIndex = 184
        Me.percent19.Text = "0%"
        Me.percent19.Visible = False
        '
        'percent18
        '
        Me.percent18.AutoSize = True
        Me.percent18.BackColor = System.Drawing.Color.White
        Me.percent18.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent18.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent18.Location = New System.Drawing.Point(723, 125)
        Me.percent18.Name = "percent18"
        Me.percent18.Size = New System.Drawing.Size(38, 24)
        Me.percent18.TabIndex = 183
        Me.percent18.Text = "0%"
        Me.percent18.Visible = False
        '
        'percent17
        '
        Me.percent17.AutoSize = True
        Me.percent17.BackColor = System.Drawing.Color.White
        Me.percent17.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent17.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent17.Location = New System.Drawing.Point(717, 94)
        Me.percent17.Name = "percent17"
        Me.percent17.Size = New System.Drawing.Size(38, 24)
        Me.percent17.TabIndex = 182
        Me.percent17.Text = "0%"
        Me.percent17.Visible = False
        '
        'percent16
        '
        Me.percent16.AutoSize = True
        Me.percent16.BackColor = System.Drawing.Color.White
        Me.percent16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent16.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent16.Location = New System.Drawing.Point(253, 541)
        Me.percent16.Name = "percent16"
        Me.percent16.Size = New System.Drawing.Size(38, 24)
        Me.percent16.TabIndex = 181
        Me.percent16.Text = "0%"
        Me.percent16.Visible = False
        '
        'percent15
        '
        Me.percent15.AutoSize = True
        Me.percent15.BackColor = System.Drawing.Color.White
        Me.percent15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent15.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent15.Location = New System.Drawing.Point(245, 513)
        Me.percent15.Name = "percent15"
        Me.percent15.Size = New System.Drawing.Size(38, 24)
        Me.percent15.TabIndex = 180
        Me.percent15.Text = "0%"
        Me.percent15.Visible = False
        '
        'percent14
        '
        Me.percent14.AutoSize = True
        Me.percent14.BackColor = System.Drawing.Color.White
        Me.percent14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent14.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent14.Location = New System.Drawing.Point(261, 484)
        Me.percent14.Name = "percent14"
        Me.percent14.Size = New System.Drawing.Size(38, 24)
        Me.percent14.TabIndex = 179
        Me.percent14.Text = "0%"
        Me.percent14.Visible = False
        '
        'percent13
        '
        Me.percent13.AutoSize = True
        Me.percent13.BackColor = System.Drawing.Color.White
        Me.percent13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent13.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent13.Location = New System.Drawing.Point(256, 451)
        Me.percent13.Name = "percent13"
        Me.percent13.Size = New System.Drawing.Size(38, 24)
        Me.percent13.TabIndex = 178
        Me.percent13.Text = "0%"
        Me.percent13.Visible = False
        '
        'percent12
        '
        Me.percent12.AutoSize = True
        Me.percent12.BackColor = System.Drawing.Color.White
        Me.percent12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent12.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent12.Location = New System.Drawing.Point(337, 421)
        Me.percent12.Name = "percent12"
        Me.percent12.Size = New System.Drawing.Size(38, 24)
        Me.percent12.TabIndex = 177
        Me.percent12.Text = "0%"
        Me.percent12.Visible = False
        '
        'percent11
        '
        Me.percent11.AutoSize = True
        Me.percent11.BackColor = System.Drawing.Color.White
        Me.percent11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent11.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent11.Location = New System.Drawing.Point(168, 392)
        Me.percent11.Name = "percent11"
        Me.percent11.Size = New System.Drawing.Size(38, 24)
        Me.percent11.TabIndex = 176
        Me.percent11.Text = "0%"
        Me.percent11.Visible = False
        '
        'percent10
        '
        Me.percent10.AutoSize = True
        Me.percent10.BackColor = System.Drawing.Color.White
        Me.percent10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent10.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent10.Location = New System.Drawing.Point(409, 362)
        Me.percent10.Name = "percent10"
        Me.percent10.Size = New System.Drawing.Size(38, 24)
        Me.percent10.TabIndex = 175
        Me.percent10.Text = "0%"
        Me.percent10.Visible = False
        '
        'percent9
        '
        Me.percent9.AutoSize = True
        Me.percent9.BackColor = System.Drawing.Color.White
        Me.percent9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent9.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent9.Location = New System.Drawing.Point(255, 333)
        Me.percent9.Name = "percent9"
        Me.percent9.Size = New System.Drawing.Size(38, 24)
        Me.percent9.TabIndex = 174
        Me.percent9.Text = "0%"
        Me.percent9.Visible = False
        '
        'percent8
        '
        Me.percent8.AutoSize = True
        Me.percent8.BackColor = System.Drawing.Color.White
        Me.percent8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent8.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent8.Location = New System.Drawing.Point(419, 303)
        Me.percent8.Name = "percent8"
        Me.percent8.Size = New System.Drawing.Size(38, 24)
        Me.percent8.TabIndex = 173
        Me.percent8.Text = "0%"
        Me.percent8.Visible = False
        '
        'percent7
        '
        Me.percent7.AutoSize = True
        Me.percent7.BackColor = System.Drawing.Color.White
        Me.percent7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent7.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent7.Location = New System.Drawing.Point(297, 273)
        Me.percent7.Name = "percent7"
        Me.percent7.Size = New System.Drawing.Size(38, 24)
        Me.percent7.TabIndex = 172
        Me.percent7.Text = "0%"
        Me.percent7.Visible = False
        '
        'percent6
        '
        Me.percent6.AutoSize = True
        Me.percent6.BackColor = System.Drawing.Color.White
        Me.percent6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent6.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent6.Location = New System.Drawing.Point(366, 243)
        Me.percent6.Name = "percent6"
        Me.percent6.Size = New System.Drawing.Size(38, 24)
        Me.percent6.TabIndex = 171
        Me.percent6.Text = "0%"
        Me.percent6.Visible = False
        '
        'percent5
        '
        Me.percent5.AutoSize = True
        Me.percent5.BackColor = System.Drawing.Color.White
        Me.percent5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent5.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent5.Location = New System.Drawing.Point(291, 214)
        Me.percent5.Name = "percent5"
        Me.percent5.Size = New System.Drawing.Size(38, 24)
        Me.percent5.TabIndex = 170
        Me.percent5.Text = "0%"
        Me.percent5.Visible = False
        '
        'percent4
        '
        Me.percent4.AutoSize = True
        Me.percent4.BackColor = System.Drawing.Color.White
        Me.percent4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent4.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent4.Location = New System.Drawing.Point(211, 184)
        Me.percent4.Name = "percent4"
        Me.percent4.Size = New System.Drawing.Size(38, 24)
        Me.percent4.TabIndex = 169
        Me.percent4.Text = "0%"
        Me.percent4.Visible = False
        '
        'percent3
        '
        Me.percent3.AutoSize = True
        Me.percent3.BackColor = System.Drawing.Color.White
        Me.percent3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent3.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent3.Location = New System.Drawing.Point(226, 153)
        Me.percent3.Name = "percent3"
        Me.percent3.Size = New System.Drawing.Size(38, 24)
        Me.percent3.TabIndex = 168
        Me.percent3.Text = "0%"
        Me.percent3.Visible = False
        '
        'percent2
        '
        Me.percent2.AutoSize = True
        Me.percent2.BackColor = System.Drawing.Color.White
        Me.percent2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent2.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent2.Location = New System.Drawing.Point(296, 121)
        Me.percent2.Name = "percent2"
        Me.percent2.Size = New System.Drawing.Size(38, 24)
        Me.percent2.TabIndex = 167
        Me.percent2.Text = "0%"
        Me.percent2.Visible = False
        '
        'percent1
        '
        Me.percent1.AutoSize = True
        Me.percent1.BackColor = System.Drawing.Color.White
        Me.percent1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent1.ForeColor = System.Drawing.Color.SteelBlue
        Me.percent1.Location = New System.Drawing.Point(248, 93)
        Me.percent1.Name = "percent1"
        Me.percent1.Size = New System.Drawing.Size(38, 24)
        Me.percent1.TabIndex = 166
        Me.percent1.Text = "0%"
        Me.percent1.Visible = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label51.Font = New System.Drawing.Font("Arial", 10.2!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label51.Location = New System.Drawing.Point(900, 97)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(40, 19)
        Me.Label51.TabIndex = 164
        Me.Label51.Text = "Edit"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label50.Font = New System.Drawing.Font("Arial", 10.2!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label50.Location = New System.Drawing.Point(905, 366)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(40, 19)
        Me.Label50.TabIndex = 163
        Me.Label50.Text = "Edit"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label49.Font = New System.Drawing.Font("Arial", 10.2!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label49.Location = New System.Drawing.Point(905, 396)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(40, 19)
        Me.Label49.TabIndex = 162
        Me.Label49.Text = "Edit"
        Me.Label49.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label48.Font = New System.Drawing.Font("Arial", 10.2!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label48.Location = New System.Drawing.Point(905, 337)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(40, 19)
        Me.Label48.TabIndex = 161
        Me.Label48.Text = "Edit"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label47.Font = New System.Drawing.Font("Arial", 10.2!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label47.Location = New System.Drawing.Point(905, 309)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(40, 19)
        Me.Label47.TabIndex = 160
        Me.Label47.Text = "Edit"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label46.Font = New System.Drawing.Font("Arial", 10.2!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label46.Location = New System.Drawing.Point(900, 127)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(40, 19)
        Me.Label46.TabIndex = 159
        Me.Label46.Text = "Edit"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label45.Font = New System.Drawing.Font("Arial", 10.2!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label45.Location = New System.Drawing.Point(334, 486)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(40, 19)
        Me.Label45.TabIndex = 158
        Me.Label45.Text = "Edit"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label44.Font = New System.Drawing.Font("Arial", 10.2!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label44.Location = New System.Drawing.Point(334, 94)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(40, 19)
        Me.Label44.TabIndex = 157
        Me.Label44.Text = "Edit"
        '
        'WaitC29
        '
        Me.WaitC29.BackColor = System.Drawing.Color.Transparent
        Me.WaitC29.Image = CType(resources.GetObject("WaitC29.Image"), System.Drawing.Image)
        Me.WaitC29.Location = New System.Drawing.Point(505, 445)
        Me.WaitC29.Name = "WaitC29"
        Me.WaitC29.Size = New System.Drawing.Size(30, 26)
        Me.WaitC29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC29.TabIndex = 156
        Me.WaitC29.TabStop = False
        Me.WaitC29.Visible = False
        '
        'WaitC28
        '
        Me.WaitC28.BackColor = System.Drawing.Color.Transparent
        Me.WaitC28.Image = CType(resources.GetObject("WaitC28.Image"), System.Drawing.Image)
        Me.WaitC28.Location = New System.Drawing.Point(505, 416)
        Me.WaitC28.Name = "WaitC28"
        Me.WaitC28.Size = New System.Drawing.Size(30, 26)
        Me.WaitC28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC28.TabIndex = 155
        Me.WaitC28.TabStop = False
        Me.WaitC28.Visible = False
        '
        'WaitC27
        '
        Me.WaitC27.BackColor = System.Drawing.Color.Transparent
        Me.WaitC27.Image = CType(resources.GetObject("WaitC27.Image"), System.Drawing.Image)
        Me.WaitC27.Location = New System.Drawing.Point(505, 387)
        Me.WaitC27.Name = "WaitC27"
        Me.WaitC27.Size = New System.Drawing.Size(30, 26)
        Me.WaitC27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC27.TabIndex = 154
        Me.WaitC27.TabStop = False
        Me.WaitC27.Visible = False
        '
        'WaitC26
        '
        Me.WaitC26.BackColor = System.Drawing.Color.Transparent
        Me.WaitC26.Image = CType(resources.GetObject("WaitC26.Image"), System.Drawing.Image)
        Me.WaitC26.Location = New System.Drawing.Point(506, 358)
        Me.WaitC26.Name = "WaitC26"
        Me.WaitC26.Size = New System.Drawing.Size(30, 26)
        Me.WaitC26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC26.TabIndex = 153
        Me.WaitC26.TabStop = False
        Me.WaitC26.Visible = False
        '
        'WaitC25
        '
        Me.WaitC25.BackColor = System.Drawing.Color.Transparent
        Me.WaitC25.Image = CType(resources.GetObject("WaitC25.Image"), System.Drawing.Image)
        Me.WaitC25.Location = New System.Drawing.Point(506, 328)
        Me.WaitC25.Name = "WaitC25"
        Me.WaitC25.Size = New System.Drawing.Size(30, 26)
        Me.WaitC25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC25.TabIndex = 152
        Me.WaitC25.TabStop = False
        Me.WaitC25.Visible = False
        '
        'WaitC24
        '
        Me.WaitC24.BackColor = System.Drawing.Color.Transparent
        Me.WaitC24.Image = CType(resources.GetObject("WaitC24.Image"), System.Drawing.Image)
        Me.WaitC24.Location = New System.Drawing.Point(505, 300)
        Me.WaitC24.Name = "WaitC24"
        Me.WaitC24.Size = New System.Drawing.Size(30, 26)
        Me.WaitC24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC24.TabIndex = 151
        Me.WaitC24.TabStop = False
        Me.WaitC24.Visible = False
        '
        'WaitC23
        '
        Me.WaitC23.BackColor = System.Drawing.Color.Transparent
        Me.WaitC23.Image = CType(resources.GetObject("WaitC23.Image"), System.Drawing.Image)
        Me.WaitC23.Location = New System.Drawing.Point(505, 271)
        Me.WaitC23.Name = "WaitC23"
        Me.WaitC23.Size = New System.Drawing.Size(30, 26)
        Me.WaitC23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC23.TabIndex = 150
        Me.WaitC23.TabStop = False
        Me.WaitC23.Visible = False
        '
        'WaitC22
        '
        Me.WaitC22.BackColor = System.Drawing.Color.Transparent
        Me.WaitC22.Image = CType(resources.GetObject("WaitC22.Image"), System.Drawing.Image)
        Me.WaitC22.Location = New System.Drawing.Point(505, 242)
        Me.WaitC22.Name = "WaitC22"
        Me.WaitC22.Size = New System.Drawing.Size(30, 26)
        Me.WaitC22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC22.TabIndex = 149
        Me.WaitC22.TabStop = False
        Me.WaitC22.Visible = False
        '
        'WaitC21
        '
        Me.WaitC21.BackColor = System.Drawing.Color.Transparent
        Me.WaitC21.Image = CType(resources.GetObject("WaitC21.Image"), System.Drawing.Image)
        Me.WaitC21.Location = New System.Drawing.Point(506, 212)
        Me.WaitC21.Name = "WaitC21"
        Me.WaitC21.Size = New System.Drawing.Size(30, 26)
        Me.WaitC21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC21.TabIndex = 148
        Me.WaitC21.TabStop = False
        Me.WaitC21.Visible = False
        '
        'WaitC20
        '
        Me.WaitC20.BackColor = System.Drawing.Color.Transparent
        Me.WaitC20.Image = CType(resources.GetObject("WaitC20.Image"), System.Drawing.Image)
        Me.WaitC20.Location = New System.Drawing.Point(506, 182)
        Me.WaitC20.Name = "WaitC20"
        Me.WaitC20.Size = New System.Drawing.Size(30, 26)
        Me.WaitC20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC20.TabIndex = 147
        Me.WaitC20.TabStop = False
        Me.WaitC20.Visible = False
        '
        'WaitC19
        '
        Me.WaitC19.BackColor = System.Drawing.Color.Transparent
        Me.WaitC19.Image = CType(resources.GetObject("WaitC19.Image"), System.Drawing.Image)
        Me.WaitC19.Location = New System.Drawing.Point(505, 153)
        Me.WaitC19.Name = "WaitC19"
        Me.WaitC19.Size = New System.Drawing.Size(30, 26)
        Me.WaitC19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC19.TabIndex = 146
        Me.WaitC19.TabStop = False
        Me.WaitC19.Visible = False
        '
        'WaitC18
        '
        Me.WaitC18.BackColor = System.Drawing.Color.Transparent
        Me.WaitC18.Image = CType(resources.GetObject("WaitC18.Image"), System.Drawing.Image)
        Me.WaitC18.Location = New System.Drawing.Point(505, 122)
        Me.WaitC18.Name = "WaitC18"
        Me.WaitC18.Size = New System.Drawing.Size(30, 26)
        Me.WaitC18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC18.TabIndex = 145
        Me.WaitC18.TabStop = False
        Me.WaitC18.Visible = False
        '
        'WaitC17
        '
        Me.WaitC17.BackColor = System.Drawing.Color.Transparent
        Me.WaitC17.Image = CType(resources.GetObject("WaitC17.Image"), System.Drawing.Image)
        Me.WaitC17.Location = New System.Drawing.Point(505, 92)
        Me.WaitC17.Name = "WaitC17"
        Me.WaitC17.Size = New System.Drawing.Size(30, 26)
        Me.WaitC17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC17.TabIndex = 144
        Me.WaitC17.TabStop = False
        Me.WaitC17.Visible = False
        '
        'WaitC16
        '
        Me.WaitC16.BackColor = System.Drawing.Color.Transparent
        Me.WaitC16.Image = CType(resources.GetObject("WaitC16.Image"), System.Drawing.Image)
        Me.WaitC16.Location = New System.Drawing.Point(10, 539)
        Me.WaitC16.Name = "WaitC16"
        Me.WaitC16.Size = New System.Drawing.Size(30, 26)
        Me.WaitC16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC16.TabIndex = 143
        Me.WaitC16.TabStop = False
        Me.WaitC16.Visible = False
        '
        'WaitC15
        '
        Me.WaitC15.BackColor = System.Drawing.Color.Transparent
        Me.WaitC15.Image = CType(resources.GetObject("WaitC15.Image"), System.Drawing.Image)
        Me.WaitC15.Location = New System.Drawing.Point(10, 510)
        Me.WaitC15.Name = "WaitC15"
        Me.WaitC15.Size = New System.Drawing.Size(30, 26)
        Me.WaitC15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC15.TabIndex = 142
        Me.WaitC15.TabStop = False
        Me.WaitC15.Visible = False
        '
        'WaitC14
        '
        Me.WaitC14.BackColor = System.Drawing.Color.Transparent
        Me.WaitC14.Image = CType(resources.GetObject("WaitC14.Image"), System.Drawing.Image)
        Me.WaitC14.Location = New System.Drawing.Point(10, 482)
        Me.WaitC14.Name = "WaitC14"
        Me.WaitC14.Size = New System.Drawing.Size(30, 26)
        Me.WaitC14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC14.TabIndex = 141
        Me.WaitC14.TabStop = False
        Me.WaitC14.Visible = False
        '
        'WaitC13
        '
        Me.WaitC13.BackColor = System.Drawing.Color.Transparent
        Me.WaitC13.Image = CType(resources.GetObject("WaitC13.Image"), System.Drawing.Image)
        Me.WaitC13.Location = New System.Drawing.Point(10, 450)
        Me.WaitC13.Name = "WaitC13"
        Me.WaitC13.Size = New System.Drawing.Size(30, 26)
        Me.WaitC13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC13.TabIndex = 140
        Me.WaitC13.TabStop = False
        Me.WaitC13.Visible = False
        '
        'WaitC12
        '
        Me.WaitC12.BackColor = System.Drawing.Color.Transparent
        Me.WaitC12.Image = CType(resources.GetObject("WaitC12.Image"), System.Drawing.Image)
        Me.WaitC12.Location = New System.Drawing.Point(10, 421)
        Me.WaitC12.Name = "WaitC12"
        Me.WaitC12.Size = New System.Drawing.Size(30, 26)
        Me.WaitC12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC12.TabIndex = 139
        Me.WaitC12.TabStop = False
        Me.WaitC12.Visible = False
        '
        'WaitC11
        '
        Me.WaitC11.BackColor = System.Drawing.Color.Transparent
        Me.WaitC11.Image = CType(resources.GetObject("WaitC11.Image"), System.Drawing.Image)
        Me.WaitC11.Location = New System.Drawing.Point(10, 391)
        Me.WaitC11.Name = "WaitC11"
        Me.WaitC11.Size = New System.Drawing.Size(30, 26)
        Me.WaitC11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC11.TabIndex = 138
        Me.WaitC11.TabStop = False
        Me.WaitC11.Visible = False
        '
        'WaitC10
        '
        Me.WaitC10.BackColor = System.Drawing.Color.Transparent
        Me.WaitC10.Image = CType(resources.GetObject("WaitC10.Image"), System.Drawing.Image)
        Me.WaitC10.Location = New System.Drawing.Point(10, 362)
        Me.WaitC10.Name = "WaitC10"
        Me.WaitC10.Size = New System.Drawing.Size(30, 26)
        Me.WaitC10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC10.TabIndex = 137
        Me.WaitC10.TabStop = False
        Me.WaitC10.Visible = False
        '
        'WaitC9
        '
        Me.WaitC9.BackColor = System.Drawing.Color.Transparent
        Me.WaitC9.Image = CType(resources.GetObject("WaitC9.Image"), System.Drawing.Image)
        Me.WaitC9.Location = New System.Drawing.Point(10, 333)
        Me.WaitC9.Name = "WaitC9"
        Me.WaitC9.Size = New System.Drawing.Size(30, 26)
        Me.WaitC9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC9.TabIndex = 136
        Me.WaitC9.TabStop = False
        Me.WaitC9.Visible = False
        '
        'WaitC8
        '
        Me.WaitC8.BackColor = System.Drawing.Color.Transparent
        Me.WaitC8.Image = CType(resources.GetObject("WaitC8.Image"), System.Drawing.Image)
        Me.WaitC8.Location = New System.Drawing.Point(10, 302)
        Me.WaitC8.Name = "WaitC8"
        Me.WaitC8.Size = New System.Drawing.Size(30, 26)
        Me.WaitC8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC8.TabIndex = 135
        Me.WaitC8.TabStop = False
        Me.WaitC8.Visible = False
        '
        'WaitC7
        '
        Me.WaitC7.BackColor = System.Drawing.Color.Transparent
        Me.WaitC7.Image = CType(resources.GetObject("WaitC7.Image"), System.Drawing.Image)
        Me.WaitC7.Location = New System.Drawing.Point(10, 272)
        Me.WaitC7.Name = "WaitC7"
        Me.WaitC7.Size = New System.Drawing.Size(30, 26)
        Me.WaitC7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC7.TabIndex = 134
        Me.WaitC7.TabStop = False
        Me.WaitC7.Visible = False
        '
        'WaitC6
        '
        Me.WaitC6.BackColor = System.Drawing.Color.Transparent
        Me.WaitC6.Image = CType(resources.GetObject("WaitC6.Image"), System.Drawing.Image)
        Me.WaitC6.Location = New System.Drawing.Point(10, 242)
        Me.WaitC6.Name = "WaitC6"
        Me.WaitC6.Size = New System.Drawing.Size(30, 26)
        Me.WaitC6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC6.TabIndex = 133
        Me.WaitC6.TabStop = False
        Me.WaitC6.Visible = False
        '
        'WaitC5
        '
        Me.WaitC5.BackColor = System.Drawing.Color.Transparent
        Me.WaitC5.Image = CType(resources.GetObject("WaitC5.Image"), System.Drawing.Image)
        Me.WaitC5.Location = New System.Drawing.Point(10, 211)
        Me.WaitC5.Name = "WaitC5"
        Me.WaitC5.Size = New System.Drawing.Size(30, 26)
        Me.WaitC5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC5.TabIndex = 132
        Me.WaitC5.TabStop = False
        Me.WaitC5.Visible = False
        '
        'WaitC4
        '
        Me.WaitC4.BackColor = System.Drawing.Color.Transparent
        Me.WaitC4.Image = CType(resources.GetObject("WaitC4.Image"), System.Drawing.Image)
        Me.WaitC4.Location = New System.Drawing.Point(10, 179)
        Me.WaitC4.Name = "WaitC4"
        Me.WaitC4.Size = New System.Drawing.Size(30, 26)
        Me.WaitC4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC4.TabIndex = 131
        Me.WaitC4.TabStop = False
        Me.WaitC4.Visible = False
        '
        'WaitC3
        '
        Me.WaitC3.BackColor = System.Drawing.Color.Transparent
        Me.WaitC3.Image = CType(resources.GetObject("WaitC3.Image"), System.Drawing.Image)
        Me.WaitC3.Location = New System.Drawing.Point(10, 148)
        Me.WaitC3.Name = "WaitC3"
        Me.WaitC3.Size = New System.Drawing.Size(30, 26)
        Me.WaitC3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC3.TabIndex = 130
        Me.WaitC3.TabStop = False
        Me.WaitC3.Visible = False
        '
        'WaitC2
        '
        Me.WaitC2.BackColor = System.Drawing.Color.Transparent
        Me.WaitC2.Image = CType(resources.GetObject("WaitC2.Image"), System.Drawing.Image)
        Me.WaitC2.Location = New System.Drawing.Point(10, 119)
        Me.WaitC2.Name = "WaitC2"
        Me.WaitC2.Size = New System.Drawing.Size(30, 26)
        Me.WaitC2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC2.TabIndex = 129
        Me.WaitC2.TabStop = False
        Me.WaitC2.Visible = False
        '
        'WaitC1
        '
        Me.WaitC1.BackColor = System.Drawing.Color.Transparent
        Me.WaitC1.Image = CType(resources.GetObject("WaitC1.Image"), System.Drawing.Image)
        Me.WaitC1.Location = New System.Drawing.Point(10, 91)
        Me.WaitC1.Name = "WaitC1"
        Me.WaitC1.Size = New System.Drawing.Size(30, 26)
        Me.WaitC1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaitC1.TabIndex = 128
        Me.WaitC1.TabStop = False
        Me.WaitC1.Visible = False
        '
        'lnkActivatePBFS
        '
        Me.lnkActivatePBFS.AutoSize = True
        Me.lnkActivatePBFS.BackColor = System.Drawing.Color.Transparent
        Me.lnkActivatePBFS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkActivatePBFS.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkActivatePBFS.Location = New System.Drawing.Point(501, 517)
        Me.lnkActivatePBFS.Name = "lnkActivatePBFS"
        Me.lnkActivatePBFS.Size = New System.Drawing.Size(74, 22)
        Me.lnkActivatePBFS.TabIndex = 127
        Me.lnkActivatePBFS.TabStop = True
        Me.lnkActivatePBFS.Text = "Activate"
        Me.lnkActivatePBFS.Visible = False
        '
        'lblActivate
        '
        Me.lblActivate.AutoSize = True
        Me.lblActivate.Location = New System.Drawing.Point(501, 519)
        Me.lblActivate.Name = "lblActivate"
        Me.lblActivate.Size = New System.Drawing.Size(227, 20)
        Me.lblActivate.TabIndex = 126
        Me.lblActivate.Text = "Activate To Enable Filters"
        Me.lblActivate.Visible = False
        '
        'picCheck27
        '
        Me.picCheck27.BackColor = System.Drawing.Color.Transparent
        Me.picCheck27.Image = CType(resources.GetObject("picCheck27.Image"), System.Drawing.Image)
        Me.picCheck27.Location = New System.Drawing.Point(505, 390)
        Me.picCheck27.Name = "picCheck27"
        Me.picCheck27.Size = New System.Drawing.Size(25, 23)
        Me.picCheck27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck27.TabIndex = 125
        Me.picCheck27.TabStop = False
        Me.picCheck27.Visible = False
        '
        'picCheck26
        '
        Me.picCheck26.BackColor = System.Drawing.Color.Transparent
        Me.picCheck26.Image = CType(resources.GetObject("picCheck26.Image"), System.Drawing.Image)
        Me.picCheck26.Location = New System.Drawing.Point(505, 362)
        Me.picCheck26.Name = "picCheck26"
        Me.picCheck26.Size = New System.Drawing.Size(25, 23)
        Me.picCheck26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck26.TabIndex = 124
        Me.picCheck26.TabStop = False
        Me.picCheck26.Visible = False
        '
        'picCheck25
        '
        Me.picCheck25.BackColor = System.Drawing.Color.Transparent
        Me.picCheck25.Image = CType(resources.GetObject("picCheck25.Image"), System.Drawing.Image)
        Me.picCheck25.Location = New System.Drawing.Point(505, 331)
        Me.picCheck25.Name = "picCheck25"
        Me.picCheck25.Size = New System.Drawing.Size(25, 23)
        Me.picCheck25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck25.TabIndex = 123
        Me.picCheck25.TabStop = False
        Me.picCheck25.Visible = False
        '
        'picCheck24
        '
        Me.picCheck24.BackColor = System.Drawing.Color.Transparent
        Me.picCheck24.Image = CType(resources.GetObject("picCheck24.Image"), System.Drawing.Image)
        Me.picCheck24.Location = New System.Drawing.Point(505, 302)
        Me.picCheck24.Name = "picCheck24"
        Me.picCheck24.Size = New System.Drawing.Size(25, 23)
        Me.picCheck24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck24.TabIndex = 122
        Me.picCheck24.TabStop = False
        Me.picCheck24.Visible = False
        '
        'ChkFilter27
        '
        Me.ChkFilter27.AutoSize = True
        Me.ChkFilter27.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter27.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter27.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter27.Location = New System.Drawing.Point(542, 390)
        Me.ChkFilter27.Name = "ChkFilter27"
        Me.ChkFilter27.Size = New System.Drawing.Size(323, 29)
        Me.ChkFilter27.TabIndex = 121
        Me.ChkFilter27.Text = "Least Common Numbers (27) "
        Me.ChkFilter27.UseVisualStyleBackColor = False
        '
        'ChkFilter26
        '
        Me.ChkFilter26.AutoSize = True
        Me.ChkFilter26.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter26.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter26.Location = New System.Drawing.Point(542, 360)
        Me.ChkFilter26.Name = "ChkFilter26"
        Me.ChkFilter26.Size = New System.Drawing.Size(211, 29)
        Me.ChkFilter26.TabIndex = 120
        Me.ChkFilter26.Text = "Set Numbers (26) "
        Me.ChkFilter26.UseVisualStyleBackColor = False
        '
        'ChkFilter25
        '
        Me.ChkFilter25.AutoSize = True
        Me.ChkFilter25.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter25.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter25.Location = New System.Drawing.Point(541, 330)
        Me.ChkFilter25.Name = "ChkFilter25"
        Me.ChkFilter25.Size = New System.Drawing.Size(177, 29)
        Me.ChkFilter25.TabIndex = 119
        Me.ChkFilter25.Text = "Hot / Cold (25)"
        Me.ChkFilter25.UseVisualStyleBackColor = False
        '
        'ChkFilter24
        '
        Me.ChkFilter24.AutoSize = True
        Me.ChkFilter24.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter24.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter24.Location = New System.Drawing.Point(541, 302)
        Me.ChkFilter24.Name = "ChkFilter24"
        Me.ChkFilter24.Size = New System.Drawing.Size(179, 29)
        Me.ChkFilter24.TabIndex = 118
        Me.ChkFilter24.Text = "Fibonacci (24) "
        Me.ChkFilter24.UseVisualStyleBackColor = False
        '
        'picCheck29
        '
        Me.picCheck29.BackColor = System.Drawing.Color.Transparent
        Me.picCheck29.Image = CType(resources.GetObject("picCheck29.Image"), System.Drawing.Image)
        Me.picCheck29.Location = New System.Drawing.Point(505, 448)
        Me.picCheck29.Name = "picCheck29"
        Me.picCheck29.Size = New System.Drawing.Size(25, 23)
        Me.picCheck29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck29.TabIndex = 117
        Me.picCheck29.TabStop = False
        Me.picCheck29.Visible = False
        '
        'ChkFilter29
        '
        Me.ChkFilter29.AutoSize = True
        Me.ChkFilter29.BackColor = System.Drawing.Color.Transparent
        Me.ChkFilter29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFilter29.ForeColor = System.Drawing.Color.Black
        Me.ChkFilter29.Location = New System.Drawing.Point(543, 448)
        Me.ChkFilter29.Name = "ChkFilter29"
        Me.ChkFilter29.Size = New System.Drawing.Size(381, 29)
        Me.ChkFilter29.TabIndex = 116
        Me.ChkFilter29.Text = "Compare w/ Previous Drawings (29)"
        Me.ChkFilter29.UseVisualStyleBackColor = False
        '
        'picCheck17
        '
        Me.picCheck17.BackColor = System.Drawing.Color.Transparent
        Me.picCheck17.Image = CType(resources.GetObject("picCheck17.Image"), System.Drawing.Image)
        Me.picCheck17.Location = New System.Drawing.Point(505, 92)
        Me.picCheck17.Name = "picCheck17"
        Me.picCheck17.Size = New System.Drawing.Size(25, 23)
        Me.picCheck17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck17.TabIndex = 106
        Me.picCheck17.TabStop = False
        Me.picCheck17.Visible = False
        '
        'picCheck16
        '
        Me.picCheck16.BackColor = System.Drawing.Color.Transparent
        Me.picCheck16.Image = CType(resources.GetObject("picCheck16.Image"), System.Drawing.Image)
        Me.picCheck16.Location = New System.Drawing.Point(10, 540)
        Me.picCheck16.Name = "picCheck16"
        Me.picCheck16.Size = New System.Drawing.Size(25, 23)
        Me.picCheck16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck16.TabIndex = 105
        Me.picCheck16.TabStop = False
        Me.picCheck16.Visible = False
        '
        'picCheck23
        '
        Me.picCheck23.BackColor = System.Drawing.Color.Transparent
        Me.picCheck23.Image = CType(resources.GetObject("picCheck23.Image"), System.Drawing.Image)
        Me.picCheck23.Location = New System.Drawing.Point(505, 272)
        Me.picCheck23.Name = "picCheck23"
        Me.picCheck23.Size = New System.Drawing.Size(25, 23)
        Me.picCheck23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck23.TabIndex = 114
        Me.picCheck23.TabStop = False
        Me.picCheck23.Visible = False
        '
        'picCheck28
        '
        Me.picCheck28.BackColor = System.Drawing.Color.Transparent
        Me.picCheck28.Image = CType(resources.GetObject("picCheck28.Image"), System.Drawing.Image)
        Me.picCheck28.Location = New System.Drawing.Point(505, 419)
        Me.picCheck28.Name = "picCheck28"
        Me.picCheck28.Size = New System.Drawing.Size(25, 23)
        Me.picCheck28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck28.TabIndex = 112
        Me.picCheck28.TabStop = False
        Me.picCheck28.Visible = False
        '
        'picCheck22
        '
        Me.picCheck22.BackColor = System.Drawing.Color.Transparent
        Me.picCheck22.Image = CType(resources.GetObject("picCheck22.Image"), System.Drawing.Image)
        Me.picCheck22.Location = New System.Drawing.Point(505, 242)
        Me.picCheck22.Name = "picCheck22"
        Me.picCheck22.Size = New System.Drawing.Size(25, 23)
        Me.picCheck22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck22.TabIndex = 111
        Me.picCheck22.TabStop = False
        Me.picCheck22.Visible = False
        '
        'picCheck21
        '
        Me.picCheck21.BackColor = System.Drawing.Color.Transparent
        Me.picCheck21.Image = CType(resources.GetObject("picCheck21.Image"), System.Drawing.Image)
        Me.picCheck21.Location = New System.Drawing.Point(505, 213)
        Me.picCheck21.Name = "picCheck21"
        Me.picCheck21.Size = New System.Drawing.Size(25, 23)
        Me.picCheck21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck21.TabIndex = 110
        Me.picCheck21.TabStop = False
        Me.picCheck21.Visible = False
        '
        'picCheck20
        '
        Me.picCheck20.BackColor = System.Drawing.Color.Transparent
        Me.picCheck20.Image = CType(resources.GetObject("picCheck20.Image"), System.Drawing.Image)
        Me.picCheck20.Location = New System.Drawing.Point(505, 182)
        Me.picCheck20.Name = "picCheck20"
        Me.picCheck20.Size = New System.Drawing.Size(25, 23)
        Me.picCheck20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck20.TabIndex = 109
        Me.picCheck20.TabStop = False
        Me.picCheck20.Visible = False
        '
        'picCheck19
        '
        Me.picCheck19.BackColor = System.Drawing.Color.Transparent
        Me.picCheck19.Image = CType(resources.GetObject("picCheck19.Image"), System.Drawing.Image)
        Me.picCheck19.Location = New System.Drawing.Point(505, 151)
        Me.picCheck19.Name = "picCheck19"
        Me.picCheck19.Size = New System.Drawing.Size(25, 23)
        Me.picCheck19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCheck19.TabIndex = 108
        Me.picCheck19.TabStop = False
        Me.picCheck19.Visible = False
        '
        'picCheck18
        '
        Me.picCheck18.BackColor = System.Drawing.Color.Transparent
        Me.picCheck18.Image = CType(resources.GetObject("picCheck18.Image"), System.Drawing.Image)
        Me.picCheck18.Location = New System.Drawing.Point(505, 122)
    End Sub

End Class
