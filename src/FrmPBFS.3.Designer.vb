Partial Class FrmPBFS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPBFS))
        '
        'lblTotalF
        '
        Me.lblTotalF.Name = "lblTotalF"
        Me.lblTotalF.Size = New System.Drawing.Size(156, 20)
        Me.lblTotalF.TabIndex = 94
        Me.lblTotalF.Text = "0"
        Me.lblTotalF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 377)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(181, 29)
        Me.Label12.TabIndex = 93
        Me.Label12.Text = "Winning Total:"
        '
        'lblPowerPlay
        '
        Me.lblPowerPlay.AutoSize = True
        Me.lblPowerPlay.BackColor = System.Drawing.Color.Transparent
        Me.lblPowerPlay.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPowerPlay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPowerPlay.Location = New System.Drawing.Point(637, 50)
        Me.lblPowerPlay.Name = "lblPowerPlay"
        Me.lblPowerPlay.Size = New System.Drawing.Size(121, 22)
        Me.lblPowerPlay.TabIndex = 91
        Me.lblPowerPlay.Text = "PowerPlay :"
        Me.lblPowerPlay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblwpp
        '
        Me.lblwpp.BackColor = System.Drawing.Color.White
        Me.lblwpp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblwpp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwpp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblwpp.Location = New System.Drawing.Point(155, 442)
        Me.lblwpp.Name = "lblwpp"
        Me.lblwpp.Size = New System.Drawing.Size(156, 20)
        Me.lblwpp.TabIndex = 90
        Me.lblwpp.Text = "0.00"
        Me.lblwpp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblw
        '
        Me.lblw.BackColor = System.Drawing.Color.White
        Me.lblw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblw.Location = New System.Drawing.Point(155, 412)
        Me.lblw.Name = "lblw"
        Me.lblw.Size = New System.Drawing.Size(156, 20)
        Me.lblw.TabIndex = 89
        Me.lblw.Text = "0.00"
        Me.lblw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCostPP
        '
        Me.lblCostPP.BackColor = System.Drawing.Color.White
        Me.lblCostPP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostPP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCostPP.Location = New System.Drawing.Point(155, 333)
        Me.lblCostPP.Name = "lblCostPP"
        Me.lblCostPP.Size = New System.Drawing.Size(156, 20)
        Me.lblCostPP.TabIndex = 88
        Me.lblCostPP.Text = "0.00"
        Me.lblCostPP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCost
        '
        Me.lblCost.BackColor = System.Drawing.Color.White
        Me.lblCost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCost.Location = New System.Drawing.Point(155, 303)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(156, 20)
        Me.lblCost.TabIndex = 87
        Me.lblCost.Text = "0.00"
        Me.lblCost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 267)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(140, 29)
        Me.Label10.TabIndex = 86
        Me.Label10.Text = "Total Cost:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 190)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(148, 29)
        Me.Label9.TabIndex = 85
        Me.Label9.Text = "Filter Total:"
        '
        '_Label8_3
        '
        Me._Label8_3.AutoSize = True
        Me._Label8_3.BackColor = System.Drawing.Color.White
        Me._Label8_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label8_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label8_3.Location = New System.Drawing.Point(13, 443)
        Me._Label8_3.Name = "_Label8_3"
        Me._Label8_3.Size = New System.Drawing.Size(139, 20)
        Me._Label8_3.TabIndex = 84
        Me._Label8_3.Text = "With PowerPlay :"
        '
        '_Label8_2
        '
        Me._Label8_2.AutoSize = True
        Me._Label8_2.BackColor = System.Drawing.Color.White
        Me._Label8_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label8_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label8_2.Location = New System.Drawing.Point(13, 413)
        Me._Label8_2.Name = "_Label8_2"
        Me._Label8_2.Size = New System.Drawing.Size(84, 20)
        Me._Label8_2.TabIndex = 83
        Me._Label8_2.Text = "Winnings:"
        '
        '_Label8_1
        '
        Me._Label8_1.AutoSize = True
        Me._Label8_1.BackColor = System.Drawing.Color.White
        Me._Label8_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label8_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label8_1.Location = New System.Drawing.Point(13, 333)
        Me._Label8_1.Name = "_Label8_1"
        Me._Label8_1.Size = New System.Drawing.Size(139, 20)
        Me._Label8_1.TabIndex = 82
        Me._Label8_1.Text = "With PowerPlay :"
        '
        '_Label8_0
        '
        Me._Label8_0.AutoSize = True
        Me._Label8_0.BackColor = System.Drawing.Color.White
        Me._Label8_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label8_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label8_0.Location = New System.Drawing.Point(16, 304)
        Me._Label8_0.Name = "_Label8_0"
        Me._Label8_0.Size = New System.Drawing.Size(51, 20)
        Me._Label8_0.TabIndex = 81
        Me._Label8_0.Text = "Cost:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(16, 225)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 20)
        Me.Label14.TabIndex = 80
        Me.Label14.Text = "Total:"
        '
        '_Label6_2
        '
        Me._Label6_2.AutoSize = True
        Me._Label6_2.BackColor = System.Drawing.Color.White
        Me._Label6_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_2.ForeColor = System.Drawing.Color.Black
        Me._Label6_2.Location = New System.Drawing.Point(770, 220)
        Me._Label6_2.Name = "_Label6_2"
        Me._Label6_2.Size = New System.Drawing.Size(97, 20)
        Me._Label6_2.TabIndex = 79
        Me._Label6_2.Text = "5 Numbers:"
        '
        '_Label6_1
        '
        Me._Label6_1.AutoSize = True
        Me._Label6_1.BackColor = System.Drawing.Color.White
        Me._Label6_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_1.ForeColor = System.Drawing.Color.Black
        Me._Label6_1.Location = New System.Drawing.Point(770, 192)
        Me._Label6_1.Name = "_Label6_1"
        Me._Label6_1.Size = New System.Drawing.Size(97, 20)
        Me._Label6_1.TabIndex = 78
        Me._Label6_1.Text = "4 Numbers:"
        '
        '_Label6_0
        '
        Me._Label6_0.AutoSize = True
        Me._Label6_0.BackColor = System.Drawing.Color.White
        Me._Label6_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_0.ForeColor = System.Drawing.Color.Black
        Me._Label6_0.Location = New System.Drawing.Point(770, 161)
        Me._Label6_0.Name = "_Label6_0"
        Me._Label6_0.Size = New System.Drawing.Size(97, 20)
        Me._Label6_0.TabIndex = 77
        Me._Label6_0.Text = "3 Numbers:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(769, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(107, 29)
        Me.Label15.TabIndex = 76
        Me.Label15.Text = "Results:"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(364, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(251, 25)
        Me.Label16.TabIndex = 75
        Me.Label16.Text = "Numbers to Check:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInformation
        '
        Me.lblInformation.BackColor = System.Drawing.Color.White
        Me.lblInformation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInformation.Font = New System.Drawing.Font("Arial", 13.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInformation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInformation.Location = New System.Drawing.Point(10, 494)
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.Size = New System.Drawing.Size(960, 30)
        Me.lblInformation.TabIndex = 68
        Me.lblInformation.Text = "Information: "
        Me.lblInformation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(364, 125)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(251, 23)
        Me.Label18.TabIndex = 67
        Me.Label18.Text = "Checking Combinations:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(364, 223)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(251, 23)
        Me.Label19.TabIndex = 66
        Me.Label19.Text = "Match / No Match"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.White
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label41.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(367, 412)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(248, 21)
        Me.Label41.TabIndex = 121
        Me.Label41.Text = "..."
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabUpdate
        '
        Me.tabUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.tabUpdate.BackgroundImage = CType(resources.GetObject("tabUpdate.BackgroundImage"), System.Drawing.Image)
        Me.tabUpdate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tabUpdate.Controls.Add(Me.picUpdateWait)
        Me.tabUpdate.Controls.Add(Me.cmdUpdateDB)
        Me.tabUpdate.Controls.Add(Me.Label8)
        Me.tabUpdate.Controls.Add(Me.Label4)
        Me.tabUpdate.ImageIndex = 10
        Me.tabUpdate.Location = New System.Drawing.Point(4, 32)
        Me.tabUpdate.Name = "tabUpdate"
        Me.tabUpdate.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUpdate.Size = New System.Drawing.Size(977, 579)
        Me.tabUpdate.TabIndex = 3
        Me.tabUpdate.Text = "Update Database"
        '
        'picUpdateWait
        '
        Me.picUpdateWait.BackColor = System.Drawing.Color.Transparent
        Me.picUpdateWait.Image = CType(resources.GetObject("picUpdateWait.Image"), System.Drawing.Image)
        Me.picUpdateWait.Location = New System.Drawing.Point(437, 512)
        Me.picUpdateWait.Name = "picUpdateWait"
        Me.picUpdateWait.Size = New System.Drawing.Size(72, 55)
        Me.picUpdateWait.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picUpdateWait.TabIndex = 7
        Me.picUpdateWait.TabStop = False
        '
        'cmdUpdateDB
        '
        Me.cmdUpdateDB.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdateDB.Location = New System.Drawing.Point(807, 508)
        Me.cmdUpdateDB.Name = "cmdUpdateDB"
        Me.cmdUpdateDB.Size = New System.Drawing.Size(124, 37)
        Me.cmdUpdateDB.TabIndex = 6
        Me.cmdUpdateDB.Text = "Up&date"
        Me.cmdUpdateDB.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Gainsboro
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(33, 469)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(898, 29)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Please Wait...."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label8.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(3, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(971, 41)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "PowerBall Filter System (Update Database) "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tabSetings
        '
        Me.tabSetings.BackColor = System.Drawing.Color.Transparent
        Me.tabSetings.Controls.Add(Me.chkBoxCD)
        Me.tabSetings.Controls.Add(Me.lblEditTD)
        Me.tabSetings.Controls.Add(Me.chkBoxMC)
        Me.tabSetings.Controls.Add(Me.ckbMainReturn)
        Me.tabSetings.Controls.Add(Me.Label43)
        Me.tabSetings.Controls.Add(Me.btnSAO)
        Me.tabSetings.Controls.Add(Me.btnSetAanswers)
        Me.tabSetings.Controls.Add(Me.btnPrintTcks)
        Me.tabSetings.Controls.Add(Me.Label40)
        Me.tabSetings.Controls.Add(Me.chkBoxTM)
        Me.tabSetings.Controls.Add(Me.chkBoxSD)
        Me.tabSetings.Controls.Add(Me.chkBoxSL)
        Me.tabSetings.Controls.Add(Me.chkBoxMD)
        Me.tabSetings.Controls.Add(Me.btnSelectResume)
        Me.tabSetings.Controls.Add(Me.Label42)
        Me.tabSetings.Controls.Add(Me.CmbResume)
        Me.tabSetings.Controls.Add(Me.Label13)
        Me.tabSetings.Controls.Add(Me.txtPoweBallMaxMD)
        Me.tabSetings.Controls.Add(Me.Label39)
        Me.tabSetings.Controls.Add(Me.Label38)
        Me.tabSetings.Controls.Add(Me.Label37)
        Me.tabSetings.Controls.Add(Me.Label36)
        Me.tabSetings.Controls.Add(Me.Label35)
        Me.tabSetings.Controls.Add(Me.Label34)
        Me.tabSetings.Controls.Add(Me.btnCreate)
        Me.tabSetings.Controls.Add(Me.btnDefaults)
        Me.tabSetings.Controls.Add(Me.txtFifthNumberMaxMD)
        Me.tabSetings.Controls.Add(Me.txtForthNumberMaxMD)
        Me.tabSetings.Controls.Add(Me.txtThirdNumberMaxMD)
        Me.tabSetings.Controls.Add(Me.txtSecondNumberMaxMD)
        Me.tabSetings.Controls.Add(Me.txtFirstNumberMaxMD)
        Me.tabSetings.Controls.Add(Me.Label27)
        Me.tabSetings.Controls.Add(Me.txtFifthNumberMinMD)
        Me.tabSetings.Controls.Add(Me.Label26)
        Me.tabSetings.Controls.Add(Me.txtForthNumberMinMD)
        Me.tabSetings.Controls.Add(Me.Label25)
        Me.tabSetings.Controls.Add(Me.txtThirdNumberMinMD)
        Me.tabSetings.Controls.Add(Me.Label24)
        Me.tabSetings.Controls.Add(Me.txtSecondNumberMinMD)
        Me.tabSetings.Controls.Add(Me.Label23)
        Me.tabSetings.Controls.Add(Me.Label17)
        Me.tabSetings.Controls.Add(Me.txtFirstNumberMinMD)
        Me.tabSetings.ImageIndex = 14
        Me.tabSetings.Location = New System.Drawing.Point(4, 32)
        Me.tabSetings.Name = "tabSetings"
        Me.tabSetings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSetings.Size = New System.Drawing.Size(977, 579)
        Me.tabSetings.TabIndex = 4
        Me.tabSetings.Text = "Settings"
        '
        'chkBoxCD
        '
        Me.chkBoxCD.AutoSize = True
        Me.chkBoxCD.Location = New System.Drawing.Point(578, 222)
        Me.chkBoxCD.Name = "chkBoxCD"
        Me.chkBoxCD.Size = New System.Drawing.Size(205, 24)
        Me.chkBoxCD.TabIndex = 93
        Me.chkBoxCD.Text = "Use Test Database: "
        Me.chkBoxCD.UseVisualStyleBackColor = True
        '
        'lblEditTD
        '
        Me.lblEditTD.AutoSize = True
        Me.lblEditTD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblEditTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEditTD.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblEditTD.Location = New System.Drawing.Point(789, 224)
        Me.lblEditTD.Name = "lblEditTD"
        Me.lblEditTD.Size = New System.Drawing.Size(125, 18)
        Me.lblEditTD.TabIndex = 91
        Me.lblEditTD.Text = "(Edit Database)"
        '
        'chkBoxMC
        '
        Me.chkBoxMC.AutoSize = True
        Me.chkBoxMC.Location = New System.Drawing.Point(578, 166)
        Me.chkBoxMC.Name = "chkBoxMC"
        Me.chkBoxMC.Size = New System.Drawing.Size(282, 24)
        Me.chkBoxMC.TabIndex = 90
        Me.chkBoxMC.Text = "Use Most Common Database:"
        Me.chkBoxMC.UseVisualStyleBackColor = True
        '
        'ckbMainReturn
        '
        Me.ckbMainReturn.AutoSize = True
        Me.ckbMainReturn.Location = New System.Drawing.Point(16, 543)
        Me.ckbMainReturn.Name = "ckbMainReturn"
        Me.ckbMainReturn.Size = New System.Drawing.Size(350, 24)
        Me.ckbMainReturn.TabIndex = 88
        Me.ckbMainReturn.Text = "Return To Main Window On Filter Run"
        Me.ckbMainReturn.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(574, 424)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(215, 24)
        Me.Label43.TabIndex = 87
        Me.Label43.Text = "Set Answers Options:"
        '
        'btnSAO
        '
        Me.btnSAO.AutoSize = True
        Me.btnSAO.Location = New System.Drawing.Point(578, 516)
        Me.btnSAO.Name = "btnSAO"
        Me.btnSAO.Size = New System.Drawing.Size(196, 38)
        Me.btnSAO.TabIndex = 86
        Me.btnSAO.Text = "Set Answers Options"
        Me.btnSAO.UseVisualStyleBackColor = True
        '
        'btnSetAanswers
        '
        Me.btnSetAanswers.Location = New System.Drawing.Point(578, 461)
        Me.btnSetAanswers.Name = "btnSetAanswers"
        Me.btnSetAanswers.Size = New System.Drawing.Size(165, 38)
        Me.btnSetAanswers.TabIndex = 83
        Me.btnSetAanswers.Text = "Set Answers"
        Me.btnSetAanswers.UseVisualStyleBackColor = True
        '
        'btnPrintTcks
        '
        Me.btnPrintTcks.Location = New System.Drawing.Point(9, 426)
        Me.btnPrintTcks.Name = "btnPrintTcks"
        Me.btnPrintTcks.Size = New System.Drawing.Size(137, 38)
        Me.btnPrintTcks.TabIndex = 82
        Me.btnPrintTcks.Text = "Print Tickets"
        Me.btnPrintTcks.UseVisualStyleBackColor = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(574, 70)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(169, 24)
        Me.Label40.TabIndex = 81
        Me.Label40.Text = "Select Database:"
        '
        'chkBoxTM
        '
        Me.chkBoxTM.AutoSize = True
        Me.chkBoxTM.Location = New System.Drawing.Point(578, 252)
        Me.chkBoxTM.Name = "chkBoxTM"
        Me.chkBoxTM.Size = New System.Drawing.Size(188, 24)
        Me.chkBoxTM.TabIndex = 80
        Me.chkBoxTM.Text = "Enable Test Mode:"
        Me.chkBoxTM.UseVisualStyleBackColor = True
        '
        'chkBoxSD
        '
        Me.chkBoxSD.AutoSize = True
        Me.chkBoxSD.Location = New System.Drawing.Point(578, 136)
        Me.chkBoxSD.Name = "chkBoxSD"
        Me.chkBoxSD.Size = New System.Drawing.Size(209, 24)
        Me.chkBoxSD.TabIndex = 79
        Me.chkBoxSD.Text = "Use Small Database:"
        Me.chkBoxSD.UseVisualStyleBackColor = True
        '
        'chkBoxSL
        '
        Me.chkBoxSL.AutoSize = True
        Me.chkBoxSL.Location = New System.Drawing.Point(578, 194)
        Me.chkBoxSL.Name = "chkBoxSL"
        Me.chkBoxSL.Size = New System.Drawing.Size(214, 24)
        Me.chkBoxSL.TabIndex = 78
        Me.chkBoxSL.Text = "Use Current Drawing:"
        Me.chkBoxSL.UseVisualStyleBackColor = True
        '
        'chkBoxMD
        '
        Me.chkBoxMD.AutoSize = True
        Me.chkBoxMD.Checked = True
        Me.chkBoxMD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBoxMD.Location = New System.Drawing.Point(578, 106)
        Me.chkBoxMD.Name = "chkBoxMD"
        Me.chkBoxMD.Size = New System.Drawing.Size(271, 24)
        Me.chkBoxMD.TabIndex = 77
        Me.chkBoxMD.Text = "Use Master Database: (Full)"
        Me.chkBoxMD.UseVisualStyleBackColor = True
        '
        'btnSelectResume
        '
        Me.btnSelectResume.Location = New System.Drawing.Point(849, 347)
        Me.btnSelectResume.Name = "btnSelectResume"
        Me.btnSelectResume.Size = New System.Drawing.Size(109, 37)
        Me.btnSelectResume.TabIndex = 74
        Me.btnSelectResume.Text = "Select"
        Me.btnSelectResume.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(573, 315)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(253, 25)
        Me.Label42.TabIndex = 73
        Me.Label42.Text = "Resume From Last Filter:"
        '
        'CmbResume
        '
        Me.CmbResume.FormattingEnabled = True
        Me.CmbResume.Location = New System.Drawing.Point(578, 352)
        Me.CmbResume.Name = "CmbResume"
        Me.CmbResume.Size = New System.Drawing.Size(238, 28)
        Me.CmbResume.TabIndex = 72
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(6, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(966, 48)
        Me.Label13.TabIndex = 64
        Me.Label13.Text = "PowerBall Filter System (Settings) "
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtPoweBallMaxMD
        '
        Me.txtPoweBallMaxMD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPoweBallMaxMD.Location = New System.Drawing.Point(388, 315)
        Me.txtPoweBallMaxMD.Name = "txtPoweBallMaxMD"
        Me.txtPoweBallMaxMD.Size = New System.Drawing.Size(40, 30)
        Me.txtPoweBallMaxMD.TabIndex = 62
        Me.txtPoweBallMaxMD.Text = "29"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(6, 328)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(207, 24)
        Me.Label39.TabIndex = 61
        Me.Label39.Text = "PowerBALL Number:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(333, 274)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(30, 25)
        Me.Label38.TabIndex = 60
        Me.Label38.Text = "to"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(333, 228)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(30, 25)
        Me.Label37.TabIndex = 59
        Me.Label37.Text = "to"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(333, 192)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(30, 25)
        Me.Label36.TabIndex = 58
        Me.Label36.Text = "to"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(333, 153)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(30, 25)
        Me.Label35.TabIndex = 57
        Me.Label35.Text = "to"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(333, 112)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(30, 25)
        Me.Label34.TabIndex = 56
        Me.Label34.Text = "to"
        '
        'btnCreate
        '
        Me.btnCreate.Location = New System.Drawing.Point(137, 364)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(109, 37)
        Me.btnCreate.TabIndex = 55
        Me.btnCreate.Text = "C&reate"
        Me.btnCreate.UseVisualStyleBackColor = True
        '
        'btnDefaults
        '
        Me.btnDefaults.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefaults.Location = New System.Drawing.Point(10, 364)
        Me.btnDefaults.Name = "btnDefaults"
        Me.btnDefaults.Size = New System.Drawing.Size(109, 37)
        Me.btnDefaults.TabIndex = 22
        Me.btnDefaults.Text = "D&efaults"
        Me.btnDefaults.UseVisualStyleBackColor = True
        '
        'txtFifthNumberMaxMD
        '
        Me.txtFifthNumberMaxMD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFifthNumberMaxMD.Location = New System.Drawing.Point(388, 268)
        Me.txtFifthNumberMaxMD.Name = "txtFifthNumberMaxMD"
        Me.txtFifthNumberMaxMD.Size = New System.Drawing.Size(40, 30)
        Me.txtFifthNumberMaxMD.TabIndex = 21
        Me.txtFifthNumberMaxMD.Text = "69"
        '
        'txtForthNumberMaxMD
        '
        Me.txtForthNumberMaxMD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtForthNumberMaxMD.Location = New System.Drawing.Point(388, 228)
        Me.txtForthNumberMaxMD.Name = "txtForthNumberMaxMD"
        Me.txtForthNumberMaxMD.Size = New System.Drawing.Size(40, 30)
        Me.txtForthNumberMaxMD.TabIndex = 20
        Me.txtForthNumberMaxMD.Text = "68"
        '
        'txtThirdNumberMaxMD
        '
        Me.txtThirdNumberMaxMD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtThirdNumberMaxMD.Location = New System.Drawing.Point(388, 186)
        Me.txtThirdNumberMaxMD.Name = "txtThirdNumberMaxMD"
        Me.txtThirdNumberMaxMD.Size = New System.Drawing.Size(40, 30)
        Me.txtThirdNumberMaxMD.TabIndex = 19
        Me.txtThirdNumberMaxMD.Text = "60"
        '
        'txtSecondNumberMaxMD
        '
        Me.txtSecondNumberMaxMD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecondNumberMaxMD.Location = New System.Drawing.Point(388, 147)
        Me.txtSecondNumberMaxMD.Name = "txtSecondNumberMaxMD"
        Me.txtSecondNumberMaxMD.Size = New System.Drawing.Size(40, 30)
        Me.txtSecondNumberMaxMD.TabIndex = 18
        Me.txtSecondNumberMaxMD.Text = "59"
        '
        'txtFirstNumberMaxMD
        '
        Me.txtFirstNumberMaxMD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstNumberMaxMD.Location = New System.Drawing.Point(388, 106)
        Me.txtFirstNumberMaxMD.Name = "txtFirstNumberMaxMD"
        Me.txtFirstNumberMaxMD.Size = New System.Drawing.Size(40, 30)
        Me.txtFirstNumberMaxMD.TabIndex = 17
        Me.txtFirstNumberMaxMD.Text = "50"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(12, 265)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(140, 24)
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "Fifth Number:"
        '
        'txtFifthNumberMinMD
        '
        Me.txtFifthNumberMinMD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFifthNumberMinMD.Location = New System.Drawing.Point(273, 268)
        Me.txtFifthNumberMinMD.Name = "txtFifthNumberMinMD"
        Me.txtFifthNumberMinMD.Size = New System.Drawing.Size(40, 30)
        Me.txtFifthNumberMinMD.TabIndex = 15
        Me.txtFifthNumberMinMD.Text = "31"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(12, 222)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(160, 24)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "Fourth Number:"
        '
        'txtForthNumberMinMD
        '
        Me.txtForthNumberMinMD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtForthNumberMinMD.Location = New System.Drawing.Point(273, 228)
        Me.txtForthNumberMinMD.Name = "txtForthNumberMinMD"
        Me.txtForthNumberMinMD.Size = New System.Drawing.Size(40, 30)
        Me.txtForthNumberMinMD.TabIndex = 13
        Me.txtForthNumberMinMD.Text = "19"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(12, 183)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(147, 24)
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "Third Number:"
        '
        'txtThirdNumberMinMD
        '
        Me.txtThirdNumberMinMD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtThirdNumberMinMD.Location = New System.Drawing.Point(273, 186)
        Me.txtThirdNumberMinMD.Name = "txtThirdNumberMinMD"
        Me.txtThirdNumberMinMD.Size = New System.Drawing.Size(40, 30)
        Me.txtThirdNumberMinMD.TabIndex = 11
        Me.txtThirdNumberMinMD.Text = "8"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(14, 145)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(168, 24)
        Me.Label24.TabIndex = 10
        Me.Label24.Text = "Second Number:"
        '
        'txtSecondNumberMinMD
        '
        Me.txtSecondNumberMinMD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecondNumberMinMD.Location = New System.Drawing.Point(273, 145)
        Me.txtSecondNumberMinMD.Name = "txtSecondNumberMinMD"
        Me.txtSecondNumberMinMD.Size = New System.Drawing.Size(40, 30)
        Me.txtSecondNumberMinMD.TabIndex = 9
        Me.txtSecondNumberMinMD.Text = "3"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(12, 106)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(140, 24)
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "First Number:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(6, 70)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(359, 24)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "Set Master Database Number Range:"
        '
        'txtFirstNumberMinMD
        '
        Me.txtFirstNumberMinMD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstNumberMinMD.Location = New System.Drawing.Point(273, 106)
        Me.txtFirstNumberMinMD.Name = "txtFirstNumberMinMD"
        Me.txtFirstNumberMinMD.Size = New System.Drawing.Size(40, 30)
        Me.txtFirstNumberMinMD.TabIndex = 6
        Me.txtFirstNumberMinMD.Text = "1"
        '
        'tabStats
        '
        Me.tabStats.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tabStats.Controls.Add(Me.pval)
        Me.tabStats.ImageIndex = 21
        Me.tabStats.Location = New System.Drawing.Point(4, 32)
        Me.tabStats.Name = "tabStats"
        Me.tabStats.Padding = New System.Windows.Forms.Padding(3)
        Me.tabStats.Size = New System.Drawing.Size(977, 579)
        Me.tabStats.TabIndex = 5
        Me.tabStats.Text = "Stats"
        Me.tabStats.UseVisualStyleBackColor = True
        '
        'pval
        '
        Me.pval.Controls.Add(Me.Tab_Count)
        Me.pval.Controls.Add(Me.Tab_BetweenLast)
        Me.pval.Controls.Add(Me.Tab_BetweenAverage)
        Me.pval.Controls.Add(Me.Tab_Probability)
        Me.pval.Controls.Add(Me.Tab_PVal)
        Me.pval.Controls.Add(Me.Tab_HotCold)
        Me.pval.Controls.Add(Me.Tab_Pairs)
        Me.pval.Controls.Add(Me.Tab_Frequency)
        Me.pval.Controls.Add(Me.Tab_History)
        Me.pval.Location = New System.Drawing.Point(6, 7)
        Me.pval.Name = "pval"
        Me.pval.SelectedIndex = 0
        Me.pval.Size = New System.Drawing.Size(966, 565)
        Me.pval.TabIndex = 2
        '
        'Tab_Count
        '
        Me.Tab_Count.Controls.Add(Me.TextBox2)
        Me.Tab_Count.Controls.Add(Me.DgvCounts)
        Me.Tab_Count.Location = New System.Drawing.Point(4, 29)
        Me.Tab_Count.Name = "Tab_Count"
        Me.Tab_Count.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Count.Size = New System.Drawing.Size(958, 532)
        Me.Tab_Count.TabIndex = 0
        Me.Tab_Count.Text = "Count"
        Me.Tab_Count.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(690, 6)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(262, 512)
        Me.TextBox2.TabIndex = 7
        Me.TextBox2.Text = "Count:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Calculates the total occurrences of e" &
    "ach number based on its position in previous draws, providing a frequency analysis for better insight into " &
    "past patterns."
        '
        'DgvCounts
        '
        Me.DgvCounts.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvCounts.AllowUserToAddRows = False
        Me.DgvCounts.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.DgvCounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvCounts.Location = New System.Drawing.Point(6, 7)
        Me.DgvCounts.Name = "DgvCounts"
        Me.DgvCounts.RowHeadersWidth = 51
        Me.DgvCounts.RowTemplate.Height = 24
        Me.DgvCounts.Size = New System.Drawing.Size(678, 511)
        Me.DgvCounts.TabIndex = 1
        '
        'Tab_BetweenLast
        '
        Me.Tab_BetweenLast.Controls.Add(Me.TextBox3)
        Me.Tab_BetweenLast.Controls.Add(Me.DgvAverages)
        Me.Tab_BetweenLast.Location = New System.Drawing.Point(4, 29)
        Me.Tab_BetweenLast.Name = "Tab_BetweenLast"
        Me.Tab_BetweenLast.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_BetweenLast.Size = New System.Drawing.Size(958, 532)
        Me.Tab_BetweenLast.TabIndex = 1
        Me.Tab_BetweenLast.Text = "Between Last"
        Me.Tab_BetweenLast.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(690, 3)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(262, 518)
        Me.TextBox3.TabIndex = 7
        Me.TextBox3.Text = resources.GetString("TextBox3.Text")
        '
        'DgvAverages
        '
        Me.DgvAverages.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvAverages.AllowUserToAddRows = False
        Me.DgvAverages.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.DgvAverages.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvAverages.Location = New System.Drawing.Point(6, 7)
        Me.DgvAverages.Name = "DgvAverages"
        Me.DgvAverages.ReadOnly = True
        Me.DgvAverages.RowHeadersWidth = 51
        Me.DgvAverages.RowTemplate.Height = 24
        Me.DgvAverages.Size = New System.Drawing.Size(678, 512)
        Me.DgvAverages.TabIndex = 2
        '
        'Tab_BetweenAverage
        '
        Me.Tab_BetweenAverage.Controls.Add(Me.TextBox4)
        Me.Tab_BetweenAverage.Controls.Add(Me.DgvValue)
        Me.Tab_BetweenAverage.Location = New System.Drawing.Point(4, 29)
        Me.Tab_BetweenAverage.Name = "Tab_BetweenAverage"
        Me.Tab_BetweenAverage.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_BetweenAverage.Size = New System.Drawing.Size(958, 532)
        Me.Tab_BetweenAverage.TabIndex = 2
        Me.Tab_BetweenAverage.Text = "Between Average"
        Me.Tab_BetweenAverage.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(690, 6)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(262, 512)
        Me.TextBox4.TabIndex = 7
        Me.TextBox4.Text = resources.GetString("TextBox4.Text")
        '
        'DgvValue
        '
        Me.DgvValue.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvValue.AllowUserToAddRows = False
        Me.DgvValue.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.DgvValue.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvValue.Location = New System.Drawing.Point(6, 7)
        Me.DgvValue.Name = "DgvValue"
        Me.DgvValue.RowHeadersWidth = 51
        Me.DgvValue.RowTemplate.Height = 24
        Me.DgvValue.Size = New System.Drawing.Size(678, 512)
        Me.DgvValue.TabIndex = 3
        '
        'Tab_Probability
        '
        Me.Tab_Probability.Controls.Add(Me.TextBox5)
        Me.Tab_Probability.Controls.Add(Me.DgbProbability)
        Me.Tab_Probability.Location = New System.Drawing.Point(4, 29)
        Me.Tab_Probability.Name = "Tab_Probability"
        Me.Tab_Probability.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Probability.Size = New System.Drawing.Size(958, 532)
        Me.Tab_Probability.TabIndex = 4
        Me.Tab_Probability.Text = "Probability"
        Me.Tab_Probability.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(690, 6)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(262, 512)
        Me.TextBox5.TabIndex = 7
        Me.TextBox5.Text = resources.GetString("TextBox5.Text")
        '
        'DgbProbability
        '
        Me.DgbProbability.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgbProbability.AllowUserToAddRows = False
        Me.DgbProbability.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.DgbProbability.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgbProbability.Location = New System.Drawing.Point(6, 7)
        Me.DgbProbability.Name = "DgbProbability"
        Me.DgbProbability.RowHeadersWidth = 51
        Me.DgbProbability.RowTemplate.Height = 24
        Me.DgbProbability.Size = New System.Drawing.Size(678, 514)
        Me.DgbProbability.TabIndex = 5
        '
        'Tab_PVal
        '
        Me.Tab_PVal.Controls.Add(Me.TextBox11)
        Me.Tab_PVal.Controls.Add(Me.dgvPVal)
        Me.Tab_PVal.Location = New System.Drawing.Point(4, 29)
        Me.Tab_PVal.Name = "Tab_PVal"
        Me.Tab_PVal.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_PVal.Size = New System.Drawing.Size(958, 532)
        Me.Tab_PVal.TabIndex = 9
        Me.Tab_PVal.Text = "Probability PVal"
        Me.Tab_PVal.UseVisualStyleBackColor = True
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(693, 7)
        Me.TextBox11.Multiline = True
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(262, 512)
        Me.TextBox11.TabIndex = 8
        Me.TextBox11.Text = resources.GetString("TextBox11.Text")
        '
        'dgvPVal
        '
        Me.dgvPVal.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPVal.AllowUserToAddRows = False
        Me.dgvPVal.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.dgvPVal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPVal.Location = New System.Drawing.Point(6, 7)
        Me.dgvPVal.Name = "dgvPVal"
        Me.dgvPVal.RowHeadersWidth = 51
        Me.dgvPVal.RowTemplate.Height = 24
        Me.dgvPVal.Size = New System.Drawing.Size(678, 514)
        Me.dgvPVal.TabIndex = 6
        '
        'Tab_HotCold
        '
        Me.Tab_HotCold.Controls.Add(Me.TabHot_Cold_All)
        Me.Tab_HotCold.Controls.Add(Me.DgvHotCold)
        Me.Tab_HotCold.Location = New System.Drawing.Point(4, 29)
        Me.Tab_HotCold.Name = "Tab_HotCold"
        Me.Tab_HotCold.Size = New System.Drawing.Size(958, 532)
        Me.Tab_HotCold.TabIndex = 6
        Me.Tab_HotCold.Text = "Hot/Cold"
        Me.Tab_HotCold.UseVisualStyleBackColor = True
        '
        'TabHot_Cold_All
        '
        Me.TabHot_Cold_All.Controls.Add(Me.TabPage2)
        Me.TabHot_Cold_All.Controls.Add(Me.TabPage3)
        Me.TabHot_Cold_All.Controls.Add(Me.TabPage4)
        Me.TabHot_Cold_All.Controls.Add(Me.TabPage5)
        Me.TabHot_Cold_All.Controls.Add(Me.TabPage6)
        Me.TabHot_Cold_All.Location = New System.Drawing.Point(0, 0)
        Me.TabHot_Cold_All.Name = "TabHot_Cold_All"
        Me.TabHot_Cold_All.SelectedIndex = 0
        Me.TabHot_Cold_All.Size = New System.Drawing.Size(955, 536)
        Me.TabHot_Cold_All.TabIndex = 7
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnHCNStats)
        Me.TabPage2.Controls.Add(Me.txtBoxHotCold)
        Me.TabPage2.Controls.Add(Me.DgvHotColdWB1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(947, 503)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Hot/Cold WB1"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnHCNStats
        '
        Me.btnHCNStats.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHCNStats.Location = New System.Drawing.Point(709, 446)
        Me.btnHCNStats.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnHCNStats.Name = "btnHCNStats"
        Me.btnHCNStats.Size = New System.Drawing.Size(228, 31)
        Me.btnHCNStats.TabIndex = 28
        Me.btnHCNStats.Text = "Hot/Cold/Neutral (Stats)"
        Me.btnHCNStats.UseVisualStyleBackColor = True
        AddHandler Me.btnHCNStats.Click, AddressOf Me.btnHCNStats_Click
        '
        'txtBoxHotCold
        '
        Me.txtBoxHotCold.Location = New System.Drawing.Point(699, 10)
        Me.txtBoxHotCold.Multiline = True
        Me.txtBoxHotCold.Name = "txtBoxHotCold"
        Me.txtBoxHotCold.ReadOnly = True
        Me.txtBoxHotCold.Size = New System.Drawing.Size(243, 480)
        Me.txtBoxHotCold.TabIndex = 10
        Me.txtBoxHotCold.Text = resources.GetString("txtBoxHotCold.Text")
        '
        'DgvHotColdWB1
        '
        Me.DgvHotColdWB1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvHotColdWB1.AllowUserToAddRows = False
        Me.DgvHotColdWB1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.DgvHotColdWB1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvHotColdWB1.Location = New System.Drawing.Point(6, 12)
        Me.DgvHotColdWB1.Name = "DgvHotColdWB1"
        Me.DgvHotColdWB1.RowHeadersWidth = 51
        Me.DgvHotColdWB1.RowTemplate.Height = 24
        Me.DgvHotColdWB1.Size = New System.Drawing.Size(687, 480)
        Me.DgvHotColdWB1.TabIndex = 7
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TextBox1)
        Me.TabPage3.Controls.Add(Me.DgvHotColdWB2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(947, 503)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Hot/Cold WB2"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(690, 11)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(262, 480)
        Me.TextBox1.TabIndex = 11
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'DgvHotColdWB2
        '
        Me.DgvHotColdWB2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvHotColdWB2.AllowUserToAddRows = False
        Me.DgvHotColdWB2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.DgvHotColdWB2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvHotColdWB2.Location = New System.Drawing.Point(2, 11)
        Me.DgvHotColdWB2.Name = "DgvHotColdWB2"
        Me.DgvHotColdWB2.RowHeadersWidth = 51
        Me.DgvHotColdWB2.RowTemplate.Height = 24
        Me.DgvHotColdWB2.Size = New System.Drawing.Size(682, 480)
        Me.DgvHotColdWB2.TabIndex = 7
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TextBox12)
        Me.TabPage4.Controls.Add(Me.DgvHotColdWB3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 29)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(947, 503)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Hot/Cold WB3"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(690, 11)
        Me.TextBox12.Multiline = True
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(254, 480)
        Me.TextBox12.TabIndex = 11
        Me.TextBox12.Text = resources.GetString("TextBox12.Text")
        '
        'DgvHotColdWB3
        '
        Me.DgvHotColdWB3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvHotColdWB3.AllowUserToAddRows = False
        Me.DgvHotColdWB3.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.DgvHotColdWB3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvHotColdWB3.Location = New System.Drawing.Point(2, 11)
        Me.DgvHotColdWB3.Name = "DgvHotColdWB3"
        Me.DgvHotColdWB3.RowHeadersWidth = 51
        Me.DgvHotColdWB3.RowTemplate.Height = 24
        Me.DgvHotColdWB3.Size = New System.Drawing.Size(682, 480)
        Me.DgvHotColdWB3.TabIndex = 7
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TextBox13)
        Me.TabPage5.Controls.Add(Me.DgvHotColdWB4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 29)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(947, 503)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Hot/Cold WB4"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(690, 11)
        Me.TextBox13.Multiline = True
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(261, 480)
        Me.TextBox13.TabIndex = 11
        Me.TextBox13.Text = resources.GetString("TextBox13.Text")
        '
        'DgvHotColdWB4
        '
        Me.DgvHotColdWB4.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvHotColdWB4.AllowUserToAddRows = False
        Me.DgvHotColdWB4.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.DgvHotColdWB4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvHotColdWB4.Location = New System.Drawing.Point(2, 11)
        Me.DgvHotColdWB4.Name = "DgvHotColdWB4"
        Me.DgvHotColdWB4.RowHeadersWidth = 51
        Me.DgvHotColdWB4.RowTemplate.Height = 24
        Me.DgvHotColdWB4.Size = New System.Drawing.Size(682, 480)
        Me.DgvHotColdWB4.TabIndex = 7
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.TextBox14)
        Me.TabPage6.Controls.Add(Me.DgvHotColdWB5)
        Me.TabPage6.Location = New System.Drawing.Point(4, 29)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(947, 503)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Hot/Cold WB5"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(690, 11)
        Me.TextBox14.Multiline = True
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(254, 480)
        Me.TextBox14.TabIndex = 11
        Me.TextBox14.Text = resources.GetString("TextBox14.Text")
        '
        'DgvHotColdWB5
        '
        Me.DgvHotColdWB5.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvHotColdWB5.AllowUserToAddRows = False
        Me.DgvHotColdWB5.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.DgvHotColdWB5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvHotColdWB5.Location = New System.Drawing.Point(2, 11)
        Me.DgvHotColdWB5.Name = "DgvHotColdWB5"
        Me.DgvHotColdWB5.RowHeadersWidth = 51
        Me.DgvHotColdWB5.RowTemplate.Height = 24
        Me.DgvHotColdWB5.Size = New System.Drawing.Size(682, 480)
        Me.DgvHotColdWB5.TabIndex = 7
        '
        'DgvHotCold
        '
        Me.DgvHotCold.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvHotCold.AllowUserToAddRows = False
        Me.DgvHotCold.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.DgvHotCold.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvHotCold.Location = New System.Drawing.Point(3, 49)
        Me.DgvHotCold.Name = "DgvHotCold"
        Me.DgvHotCold.RowHeadersWidth = 51
        Me.DgvHotCold.RowTemplate.Height = 24
        Me.DgvHotCold.Size = New System.Drawing.Size(952, 480)
        Me.DgvHotCold.TabIndex = 6
        '
        'Tab_Pairs
        '
        Me.Tab_Pairs.Controls.Add(Me.TextBox8)
        Me.Tab_Pairs.Controls.Add(Me.DgvPairs)
        Me.Tab_Pairs.Location = New System.Drawing.Point(4, 29)
        Me.Tab_Pairs.Name = "Tab_Pairs"
        Me.Tab_Pairs.Size = New System.Drawing.Size(958, 532)
        Me.Tab_Pairs.TabIndex = 7
        Me.Tab_Pairs.Text = "Pairs"
        Me.Tab_Pairs.UseVisualStyleBackColor = True
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(689, 7)
        Me.TextBox8.Multiline = True
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(263, 512)
        Me.TextBox8.TabIndex = 8
        Me.TextBox8.Text = resources.GetString("TextBox8.Text")
        '
        'DgvPairs
        '
        Me.DgvPairs.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvPairs.AllowUserToAddRows = False
        Me.DgvPairs.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.DgvPairs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvPairs.Location = New System.Drawing.Point(5, 7)
        Me.DgvPairs.Name = "DgvPairs"
        Me.DgvPairs.RowHeadersWidth = 51
        Me.DgvPairs.RowTemplate.Height = 24
        Me.DgvPairs.Size = New System.Drawing.Size(678, 511)
        Me.DgvPairs.TabIndex = 2
        '
        'Tab_Frequency
        '
        Me.Tab_Frequency.Controls.Add(Me.TextBox10)
        Me.Tab_Frequency.Controls.Add(Me.dgvFrequency)
        Me.Tab_Frequency.Location = New System.Drawing.Point(4, 29)
        Me.Tab_Frequency.Name = "Tab_Frequency"
        Me.Tab_Frequency.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Frequency.Size = New System.Drawing.Size(958, 532)
        Me.Tab_Frequency.TabIndex = 8
        Me.Tab_Frequency.Text = "Frequency"
        Me.Tab_Frequency.UseVisualStyleBackColor = True
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(693, 7)
        Me.TextBox10.Multiline = True
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(262, 512)
        Me.TextBox10.TabIndex = 10
        Me.TextBox10.Text = resources.GetString("TextBox10.Text")
        '
        'dgvFrequency
        '
        Me.dgvFrequency.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvFrequency.AllowUserToAddRows = False
        Me.dgvFrequency.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.dgvFrequency.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFrequency.Location = New System.Drawing.Point(6, 7)
        Me.dgvFrequency.Name = "dgvFrequency"
        Me.dgvFrequency.RowHeadersWidth = 51
        Me.dgvFrequency.RowTemplate.Height = 24
        Me.dgvFrequency.Size = New System.Drawing.Size(678, 514)
        Me.dgvFrequency.TabIndex = 9
        '
        'Tab_History
        '
        Me.Tab_History.Controls.Add(Me.TextBox7)
        Me.Tab_History.Controls.Add(Me.DgvHistory)
        Me.Tab_History.Location = New System.Drawing.Point(4, 29)
        Me.Tab_History.Name = "Tab_History"
        Me.Tab_History.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_History.Size = New System.Drawing.Size(958, 532)
        Me.Tab_History.TabIndex = 5
        Me.Tab_History.Text = "History"
        Me.Tab_History.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(690, 6)
        Me.TextBox7.Multiline = True
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(262, 512)
    End Sub
End Class
