Partial Class FrmPBFS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(FrmPBFS))
        Me.TextBox7.TabIndex = 9
        Me.TextBox7.Text = resources.GetString("TextBox7.Text")
        Me.DgvHistory.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvHistory.AllowUserToAddRows = False
        Me.DgvHistory.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllHeaders
        Me.DgvHistory.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvHistory.Location = New System.Drawing.Point(6, 7)
        Me.DgvHistory.Name = "DgvHistory"
        Me.DgvHistory.RowHeadersWidth = 51
        Me.DgvHistory.RowTemplate.Height = 24
        Me.DgvHistory.Size = New System.Drawing.Size(678, 514)
        Me.DgvHistory.TabIndex = 8
        Me.tabAbout.BackColor = System.Drawing.Color.White
        Me.tabAbout.Controls.Add(Me.PictureBox3)
        Me.tabAbout.Controls.Add(Me.TextBox6)
        Me.tabAbout.Controls.Add(Me.Label33)
        Me.tabAbout.Controls.Add(Me.Label32)
        Me.tabAbout.Controls.Add(Me.Label31)
        Me.tabAbout.Controls.Add(Me.lblAboutVersion)
        Me.tabAbout.ImageIndex = 15
        Me.tabAbout.Location = New System.Drawing.Point(4, 32)
        Me.tabAbout.Name = "tabAbout"
        Me.tabAbout.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAbout.Size = New System.Drawing.Size(977, 579)
        Me.tabAbout.TabIndex = 6
        Me.tabAbout.Text = "About"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(13, 15)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(92, 89)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 6
        Me.PictureBox3.TabStop = False
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox6.Location = New System.Drawing.Point(14, 112)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.TextBox6.Size = New System.Drawing.Size(956, 427)
        Me.TextBox6.TabIndex = 7
        Me.TextBox6.TabStop = False
        Me.TextBox6.Text = resources.GetString("TextBox6.Text")
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(13, 545)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(958, 24)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "Valrerix Software 2012-2025"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(0, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(970, 46)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "PowerBall Filter System (About)"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(9, 75)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(961, 29)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = "(Version)"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAboutVersion
        '
        Me.lblAboutVersion.AutoSize = True
        Me.lblAboutVersion.Location = New System.Drawing.Point(1903, 94)
        Me.lblAboutVersion.Name = "lblAboutVersion"
        Me.lblAboutVersion.Size = New System.Drawing.Size(75, 20)
        Me.lblAboutVersion.TabIndex = 1
        Me.lblAboutVersion.Text = "Label31"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "icon_comagt3dvc4oulhak2827gsqc7.ico")
        Me.ImageList1.Images.SetKeyName(1, "arrows-left-round-icon.png")
        Me.ImageList1.Images.SetKeyName(2, "arrows-right-round-icon.png")
        Me.ImageList1.Images.SetKeyName(3, "pbfiltericon2.png")
        Me.ImageList1.Images.SetKeyName(4, "PB.png")
        Me.ImageList1.Images.SetKeyName(5, "check-mark-hi.png")
        Me.ImageList1.Images.SetKeyName(6, "LINDA_PENGUIN_10-27-2001.gif")
        Me.ImageList1.Images.SetKeyName(7, "MnyxU.gif")
        Me.ImageList1.Images.SetKeyName(8, "powerplay_2.gif")
        Me.ImageList1.Images.SetKeyName(9, "th.gif")
        Me.ImageList1.Images.SetKeyName(10, "Actions-svn-update-icon.png")
        Me.ImageList1.Images.SetKeyName(11, "poweredbylinux.gif")
        Me.ImageList1.Images.SetKeyName(12, "filter.gif")
        Me.ImageList1.Images.SetKeyName(13, "PBFS_About.png")
        Me.ImageList1.Images.SetKeyName(14, "account-settings-icon-large.png")
        Me.ImageList1.Images.SetKeyName(15, "Actions-help-about-icon.png")
        Me.ImageList1.Images.SetKeyName(16, "dollar_currency_sign.png")
        Me.ImageList1.Images.SetKeyName(17, "Info-icon.png")
        Me.ImageList1.Images.SetKeyName(18, "settings_icon_2.jpg")
        Me.ImageList1.Images.SetKeyName(19, "settings-icon.jpg")
        Me.ImageList1.Images.SetKeyName(20, "dollar_currency_sign.png")
        Me.ImageList1.Images.SetKeyName(21, "stats_icon.png")
        Me.ImageList1.Images.SetKeyName(22, "mm_ball.ico")
        '
        'dgvViewResults
        '
        Me.dgvViewResults.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvViewResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvViewResults.Location = New System.Drawing.Point(15, 38)
        Me.dgvViewResults.Name = "dgvViewResults"
        Me.dgvViewResults.RowHeadersWidth = 51
        Me.dgvViewResults.Size = New System.Drawing.Size(667, 425)
        Me.dgvViewResults.TabIndex = 0
        '
        'Button10
        '
        Me.Button10.AutoSize = True
        Me.Button10.Location = New System.Drawing.Point(607, 469)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 30)
        Me.Button10.TabIndex = 1
        Me.Button10.Text = "Close"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Prize_Chart
        '
        Me.Prize_Chart.Controls.Add(Me.Button11)
        Me.Prize_Chart.Controls.Add(Me.PictureBox4)
        Me.Prize_Chart.Location = New System.Drawing.Point(10, 22)
        Me.Prize_Chart.Name = "Prize_Chart"
        Me.Prize_Chart.Size = New System.Drawing.Size(957, 475)
        Me.Prize_Chart.TabIndex = 125
        Me.Prize_Chart.Text = "PowerBall Prize Chart"
        '
        'Button11
        '
        Me.Button11.AutoSize = True
        Me.Button11.Location = New System.Drawing.Point(847, 431)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 30)
        Me.Button11.TabIndex = 1
        Me.Button11.Text = "Close"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(11, 28)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(934, 434)
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(355, 94)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Label17"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(355, 64)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Label13"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.ForeColor = System.Drawing.Color.Transparent
        Me.Panel1.Location = New System.Drawing.Point(890, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(71, 28)
        Me.Panel1.TabIndex = 93
        '
        'Current_Time
        '
        Me.Current_Time.AutoSize = True
        Me.Current_Time.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Current_Time.Location = New System.Drawing.Point(3, 9)
        Me.Current_Time.Name = "Current_Time"
        Me.Current_Time.Size = New System.Drawing.Size(0, 21)
        Me.Current_Time.TabIndex = 98
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Current_Time)
        Me.Panel2.Location = New System.Drawing.Point(750, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(146, 31)
        Me.Panel2.TabIndex = 94
        '
        'picBackLeft
        '
        Me.picBackLeft.BackColor = System.Drawing.Color.Transparent
        Me.picBackLeft.Image = CType(resources.GetObject("picBackLeft.Image"), System.Drawing.Image)
        Me.picBackLeft.Location = New System.Drawing.Point(910, 4)
        Me.picBackLeft.Name = "picBackLeft"
        Me.picBackLeft.Size = New System.Drawing.Size(26, 26)
        Me.picBackLeft.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBackLeft.TabIndex = 88
        Me.picBackLeft.TabStop = False
        Me.picBackLeft.Tag = "Back"
        '
        'picBackRight
        '
        Me.picBackRight.BackColor = System.Drawing.Color.Transparent
        Me.picBackRight.Image = CType(resources.GetObject("picBackRight.Image"), System.Drawing.Image)
        Me.picBackRight.Location = New System.Drawing.Point(947, 3)
        Me.picBackRight.Name = "picBackRight"
        Me.picBackRight.Size = New System.Drawing.Size(28, 28)
        Me.picBackRight.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBackRight.TabIndex = 89
        Me.picBackRight.TabStop = False
        Me.picBackRight.Tag = "Forward"
        '
        'FrmPBFS
        '
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(982, 614)
        Me.Controls.Add(Me.picBackLeft)
        Me.Controls.Add(Me.picBackRight)
        Me.Controls.Add(Me.tabPBFS)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmPBFS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PowerBall Filter System - Valrerix Software (2012-2025)"
        Me.tabPBFS.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.tabMain.PerformLayout()
        Me.gViewResults.ResumeLayout(False)
        Me.gViewResults.PerformLayout()
        CType(Me.dgvViewResultsM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFilters.ResumeLayout(False)
        Me.tabFilters.PerformLayout()
        CType(Me.WaitC29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCheck_Results.ResumeLayout(False)
        Me.tabCheck_Results.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabUpdate.ResumeLayout(False)
        CType(Me.picUpdateWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSetings.ResumeLayout(False)
        Me.tabSetings.PerformLayout()
        Me.tabStats.ResumeLayout(False)
        Me.pval.ResumeLayout(False)
        Me.Tab_Count.ResumeLayout(False)
        Me.Tab_Count.PerformLayout()
        CType(Me.DgvCounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_BetweenLast.ResumeLayout(False)
        Me.Tab_BetweenLast.PerformLayout()
        CType(Me.DgvAverages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_BetweenAverage.ResumeLayout(False)
        Me.Tab_BetweenAverage.PerformLayout()
        CType(Me.DgvValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Probability.ResumeLayout(False)
        Me.Tab_Probability.PerformLayout()
        CType(Me.DgbProbability, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_PVal.ResumeLayout(False)
        Me.Tab_PVal.PerformLayout()
        CType(Me.dgvPVal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_HotCold.ResumeLayout(False)
        Me.TabHot_Cold_All.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DgvHotColdWB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DgvHotColdWB2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.DgvHotColdWB3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.DgvHotColdWB4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.DgvHotColdWB5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvHotCold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Pairs.ResumeLayout(False)
        Me.Tab_Pairs.PerformLayout()
        CType(Me.DgvPairs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Frequency.ResumeLayout(False)
        Me.Tab_Frequency.PerformLayout()
        CType(Me.dgvFrequency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_History.ResumeLayout(False)
        Me.Tab_History.PerformLayout()
        CType(Me.DgvHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAbout.ResumeLayout(False)
        Me.tabAbout.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvViewResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.picBackLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBackRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
