<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SetAnswersOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetAnswersOptions))
        Me.lblVTMA = New System.Windows.Forms.Label()
        Me.cmbTMA = New System.Windows.Forms.ComboBox()
        Me.btnViewAllTMA = New System.Windows.Forms.Button()
        Me.btnViewPreviousAnswers = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbVSA = New System.Windows.Forms.ComboBox()
        Me.btnSAOClose = New System.Windows.Forms.Button()
        Me.btnAutoCA = New System.Windows.Forms.Button()
        Me.btnSAStats = New System.Windows.Forms.Button()
        Me.btnSetAnswersPer = New System.Windows.Forms.Button()
        Me.btnSARTp = New System.Windows.Forms.Button()
        Me.btnSetAanswers = New System.Windows.Forms.Button()
        Me.btnAutoSA = New System.Windows.Forms.Button()
        Me.cmbACPA = New System.Windows.Forms.ComboBox()
        Me.lblACPA = New System.Windows.Forms.Label()
        Me.btnSABLV = New System.Windows.Forms.Button()
        Me.ckBoxAutoSetAnswersCycle = New System.Windows.Forms.CheckBox()
        Me.ckBoxAutoSetAnswersCount = New System.Windows.Forms.CheckBox()
        Me.btnUseMostCommonSA = New System.Windows.Forms.Button()
        Me.cmbMCFSA = New System.Windows.Forms.ComboBox()
        Me.lblMcfSA = New System.Windows.Forms.Label()
        Me.btnSAFailedCount = New System.Windows.Forms.Button()
        Me.btnSetAnswersFailedAll = New System.Windows.Forms.Button()
        Me.btnSAFailedAverages = New System.Windows.Forms.Button()
        Me.btnSetAnswersAveragesAll = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ckbSkipTestModeFailedAnswers = New System.Windows.Forms.CheckBox()
        Me.btnAutoAIML1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblVTMA
        '
        Me.lblVTMA.AutoSize = True
        Me.lblVTMA.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVTMA.Location = New System.Drawing.Point(37, 38)
        Me.lblVTMA.Name = "lblVTMA"
        Me.lblVTMA.Size = New System.Drawing.Size(209, 19)
        Me.lblVTMA.TabIndex = 162
        Me.lblVTMA.Text = "View Test Mode Answers:"
        '
        'cmbTMA
        '
        Me.cmbTMA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMA.FormattingEnabled = True
        Me.cmbTMA.Location = New System.Drawing.Point(40, 67)
        Me.cmbTMA.Name = "cmbTMA"
        Me.cmbTMA.Size = New System.Drawing.Size(357, 26)
        Me.cmbTMA.TabIndex = 1
        '
        'btnViewAllTMA
        '
        Me.btnViewAllTMA.AutoSize = True
        Me.btnViewAllTMA.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewAllTMA.Location = New System.Drawing.Point(37, 128)
        Me.btnViewAllTMA.Name = "btnViewAllTMA"
        Me.btnViewAllTMA.Size = New System.Drawing.Size(357, 29)
        Me.btnViewAllTMA.TabIndex = 4
        Me.btnViewAllTMA.Tag = "View All Test Mode Answers"
        Me.btnViewAllTMA.Text = "Test Mode Answers All"
        Me.btnViewAllTMA.UseVisualStyleBackColor = True
        '
        'btnViewPreviousAnswers
        '
        Me.btnViewPreviousAnswers.AutoSize = True
        Me.btnViewPreviousAnswers.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewPreviousAnswers.Location = New System.Drawing.Point(829, 324)
        Me.btnViewPreviousAnswers.Name = "btnViewPreviousAnswers"
        Me.btnViewPreviousAnswers.Size = New System.Drawing.Size(357, 29)
        Me.btnViewPreviousAnswers.TabIndex = 3
        Me.btnViewPreviousAnswers.Tag = "View All Previous Set Answers"
        Me.btnViewPreviousAnswers.Text = "Previous Set Answers All"
        Me.btnViewPreviousAnswers.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(433, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(229, 19)
        Me.Label1.TabIndex = 166
        Me.Label1.Text = "View Previous Set Answers:"
        '
        'cmbVSA
        '
        Me.cmbVSA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVSA.FormattingEnabled = True
        Me.cmbVSA.Location = New System.Drawing.Point(436, 67)
        Me.cmbVSA.Name = "cmbVSA"
        Me.cmbVSA.Size = New System.Drawing.Size(356, 26)
        Me.cmbVSA.TabIndex = 10
        '
        'btnSAOClose
        '
        Me.btnSAOClose.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSAOClose.Location = New System.Drawing.Point(1093, 572)
        Me.btnSAOClose.Name = "btnSAOClose"
        Me.btnSAOClose.Size = New System.Drawing.Size(113, 42)
        Me.btnSAOClose.TabIndex = 15
        Me.btnSAOClose.Text = "Close"
        Me.btnSAOClose.UseVisualStyleBackColor = True
        '
        'btnAutoCA
        '
        Me.btnAutoCA.AutoSize = True
        Me.btnAutoCA.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutoCA.Location = New System.Drawing.Point(435, 223)
        Me.btnAutoCA.Name = "btnAutoCA"
        Me.btnAutoCA.Size = New System.Drawing.Size(357, 29)
        Me.btnAutoCA.TabIndex = 11
        Me.btnAutoCA.Tag = "Use AI to predict next Set Answers"
        Me.btnAutoCA.Text = "Auto Calculate (AI) Pattern Analysis"
        Me.btnAutoCA.UseVisualStyleBackColor = True
        '
        'btnSAStats
        '
        Me.btnSAStats.AutoSize = True
        Me.btnSAStats.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSAStats.Location = New System.Drawing.Point(39, 275)
        Me.btnSAStats.Name = "btnSAStats"
        Me.btnSAStats.Size = New System.Drawing.Size(357, 29)
        Me.btnSAStats.TabIndex = 6
        Me.btnSAStats.Tag = "View how offten Set Answers occure for each filter"
        Me.btnSAStats.Text = "Set Answers Counts (Test Mode)"
        Me.btnSAStats.UseVisualStyleBackColor = True
        '
        'btnSetAnswersPer
        '
        Me.btnSetAnswersPer.AutoSize = True
        Me.btnSetAnswersPer.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetAnswersPer.Location = New System.Drawing.Point(39, 227)
        Me.btnSetAnswersPer.Name = "btnSetAnswersPer"
        Me.btnSetAnswersPer.Size = New System.Drawing.Size(357, 29)
        Me.btnSetAnswersPer.TabIndex = 5
        Me.btnSetAnswersPer.Tag = "View Average for Set Answers Stats"
        Me.btnSetAnswersPer.Text = "Set Answers Averages (Test Mode)"
        Me.btnSetAnswersPer.UseVisualStyleBackColor = True
        '
        'btnSARTp
        '
        Me.btnSARTp.AutoSize = True
        Me.btnSARTp.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSARTp.Location = New System.Drawing.Point(39, 177)
        Me.btnSARTp.Name = "btnSARTp"
        Me.btnSARTp.Size = New System.Drawing.Size(357, 29)
        Me.btnSARTp.TabIndex = 8
        Me.btnSARTp.Tag = "View Average for Pairs"
        Me.btnSARTp.Text = "Pairs Repeat Averages (Test Mode)"
        Me.btnSARTp.UseVisualStyleBackColor = True
        '
        'btnSetAanswers
        '
        Me.btnSetAanswers.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetAanswers.Location = New System.Drawing.Point(435, 128)
        Me.btnSetAanswers.Name = "btnSetAanswers"
        Me.btnSetAanswers.Size = New System.Drawing.Size(357, 29)
        Me.btnSetAanswers.TabIndex = 2
        Me.btnSetAanswers.Tag = "Update/View Set Answers"
        Me.btnSetAanswers.Text = "View / Edit Set Answers"
        Me.btnSetAanswers.UseVisualStyleBackColor = True
        '
        'btnAutoSA
        '
        Me.btnAutoSA.AutoSize = True
        Me.btnAutoSA.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutoSA.Location = New System.Drawing.Point(436, 374)
        Me.btnAutoSA.Name = "btnAutoSA"
        Me.btnAutoSA.Size = New System.Drawing.Size(357, 29)
        Me.btnAutoSA.TabIndex = 9
        Me.btnAutoSA.Tag = "Save current Set Answers and save to Database."
        Me.btnAutoSA.Text = "Calculate Current Set Answers"
        Me.btnAutoSA.UseVisualStyleBackColor = True
        '
        'cmbACPA
        '
        Me.cmbACPA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbACPA.FormattingEnabled = True
        Me.cmbACPA.Location = New System.Drawing.Point(441, 487)
        Me.cmbACPA.Name = "cmbACPA"
        Me.cmbACPA.Size = New System.Drawing.Size(359, 26)
        Me.cmbACPA.TabIndex = 14
        '
        'lblACPA
        '
        Me.lblACPA.AutoSize = True
        Me.lblACPA.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblACPA.Location = New System.Drawing.Point(437, 455)
        Me.lblACPA.Name = "lblACPA"
        Me.lblACPA.Size = New System.Drawing.Size(310, 19)
        Me.lblACPA.TabIndex = 178
        Me.lblACPA.Text = "Auto Set Using Previous Set Answers:"
        '
        'btnSABLV
        '
        Me.btnSABLV.AutoSize = True
        Me.btnSABLV.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSABLV.Location = New System.Drawing.Point(38, 324)
        Me.btnSABLV.Name = "btnSABLV"
        Me.btnSABLV.Size = New System.Drawing.Size(357, 29)
        Me.btnSABLV.TabIndex = 179
        Me.btnSABLV.Tag = "How offten Set Answers are drawn between drawings."
        Me.btnSABLV.Text = "Between Last Set Answers (Test Mode)"
        Me.btnSABLV.UseVisualStyleBackColor = True
        '
        'ckBoxAutoSetAnswersCycle
        '
        Me.ckBoxAutoSetAnswersCycle.AutoSize = True
        Me.ckBoxAutoSetAnswersCycle.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBoxAutoSetAnswersCycle.Location = New System.Drawing.Point(856, 455)
        Me.ckBoxAutoSetAnswersCycle.Name = "ckBoxAutoSetAnswersCycle"
        Me.ckBoxAutoSetAnswersCycle.Size = New System.Drawing.Size(276, 23)
        Me.ckBoxAutoSetAnswersCycle.TabIndex = 180
        Me.ckBoxAutoSetAnswersCycle.Text = "Enable Auto Set Answers Cycle"
        Me.ckBoxAutoSetAnswersCycle.UseVisualStyleBackColor = True
        '
        'ckBoxAutoSetAnswersCount
        '
        Me.ckBoxAutoSetAnswersCount.AutoSize = True
        Me.ckBoxAutoSetAnswersCount.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBoxAutoSetAnswersCount.Location = New System.Drawing.Point(857, 494)
        Me.ckBoxAutoSetAnswersCount.Name = "ckBoxAutoSetAnswersCount"
        Me.ckBoxAutoSetAnswersCount.Size = New System.Drawing.Size(281, 23)
        Me.ckBoxAutoSetAnswersCount.TabIndex = 182
        Me.ckBoxAutoSetAnswersCount.Text = "Enable Auto Set Answers Count"
        Me.ckBoxAutoSetAnswersCount.UseVisualStyleBackColor = True
        '
        'btnUseMostCommonSA
        '
        Me.btnUseMostCommonSA.AutoSize = True
        Me.btnUseMostCommonSA.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUseMostCommonSA.Location = New System.Drawing.Point(435, 177)
        Me.btnUseMostCommonSA.Name = "btnUseMostCommonSA"
        Me.btnUseMostCommonSA.Size = New System.Drawing.Size(357, 29)
        Me.btnUseMostCommonSA.TabIndex = 184
        Me.btnUseMostCommonSA.Tag = "Auto Set Set Answers to use Most Common"
        Me.btnUseMostCommonSA.Text = "Use Most Common Set Answers"
        Me.btnUseMostCommonSA.UseVisualStyleBackColor = True
        '
        'cmbMCFSA
        '
        Me.cmbMCFSA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMCFSA.FormattingEnabled = True
        Me.cmbMCFSA.Location = New System.Drawing.Point(831, 67)
        Me.cmbMCFSA.Name = "cmbMCFSA"
        Me.cmbMCFSA.Size = New System.Drawing.Size(356, 26)
        Me.cmbMCFSA.TabIndex = 186
        '
        'lblMcfSA
        '
        Me.lblMcfSA.AutoSize = True
        Me.lblMcfSA.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMcfSA.Location = New System.Drawing.Point(829, 38)
        Me.lblMcfSA.Name = "lblMcfSA"
        Me.lblMcfSA.Size = New System.Drawing.Size(206, 19)
        Me.lblMcfSA.TabIndex = 187
        Me.lblMcfSA.Text = "View Failed Set Answers:"
        '
        'btnSAFailedCount
        '
        Me.btnSAFailedCount.AutoSize = True
        Me.btnSAFailedCount.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSAFailedCount.Location = New System.Drawing.Point(830, 128)
        Me.btnSAFailedCount.Name = "btnSAFailedCount"
        Me.btnSAFailedCount.Size = New System.Drawing.Size(357, 29)
        Me.btnSAFailedCount.TabIndex = 188
        Me.btnSAFailedCount.Tag = "How often a Set Answer Failed based on Filter number."
        Me.btnSAFailedCount.Text = "Set Answers Failed Count"
        Me.btnSAFailedCount.UseVisualStyleBackColor = True
        '
        'btnSetAnswersFailedAll
        '
        Me.btnSetAnswersFailedAll.AutoSize = True
        Me.btnSetAnswersFailedAll.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetAnswersFailedAll.Location = New System.Drawing.Point(829, 177)
        Me.btnSetAnswersFailedAll.Name = "btnSetAnswersFailedAll"
        Me.btnSetAnswersFailedAll.Size = New System.Drawing.Size(357, 29)
        Me.btnSetAnswersFailedAll.TabIndex = 190
        Me.btnSetAnswersFailedAll.Tag = "View all Set Answers Failed."
        Me.btnSetAnswersFailedAll.Text = "Set Answers Failed All"
        Me.btnSetAnswersFailedAll.UseVisualStyleBackColor = True
        '
        'btnSAFailedAverages
        '
        Me.btnSAFailedAverages.AutoSize = True
        Me.btnSAFailedAverages.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSAFailedAverages.Location = New System.Drawing.Point(829, 223)
        Me.btnSAFailedAverages.Name = "btnSAFailedAverages"
        Me.btnSAFailedAverages.Size = New System.Drawing.Size(357, 29)
        Me.btnSAFailedAverages.TabIndex = 189
        Me.btnSAFailedAverages.Tag = "Average of how often Set Answer Failed based on Filter number."
        Me.btnSAFailedAverages.Text = "Set Answers Failed Averages"
        Me.btnSAFailedAverages.UseVisualStyleBackColor = True
        '
        'btnSetAnswersAveragesAll
        '
        Me.btnSetAnswersAveragesAll.AutoSize = True
        Me.btnSetAnswersAveragesAll.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetAnswersAveragesAll.Location = New System.Drawing.Point(829, 275)
        Me.btnSetAnswersAveragesAll.Name = "btnSetAnswersAveragesAll"
        Me.btnSetAnswersAveragesAll.Size = New System.Drawing.Size(357, 29)
        Me.btnSetAnswersAveragesAll.TabIndex = 191
        Me.btnSetAnswersAveragesAll.Tag = "Average of how often Set Answer Failed based on Filter number."
        Me.btnSetAnswersAveragesAll.Text = "Set Answers Count All"
        Me.btnSetAnswersAveragesAll.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(39, 378)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(357, 29)
        Me.Button1.TabIndex = 193
        Me.Button1.Text = "Test Mode Answers | Filters Pairs"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ckbSkipTestModeFailedAnswers
        '
        Me.ckbSkipTestModeFailedAnswers.AutoSize = True
        Me.ckbSkipTestModeFailedAnswers.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbSkipTestModeFailedAnswers.Location = New System.Drawing.Point(54, 455)
        Me.ckbSkipTestModeFailedAnswers.Name = "ckbSkipTestModeFailedAnswers"
        Me.ckbSkipTestModeFailedAnswers.Size = New System.Drawing.Size(315, 23)
        Me.ckbSkipTestModeFailedAnswers.TabIndex = 195
        Me.ckbSkipTestModeFailedAnswers.Text = "Auto Skip Test Mode Failed Answers"
        Me.ckbSkipTestModeFailedAnswers.UseVisualStyleBackColor = True
        '
        'btnAutoAIML1
        '
        Me.btnAutoAIML1.AutoSize = True
        Me.btnAutoAIML1.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutoAIML1.Location = New System.Drawing.Point(437, 275)
        Me.btnAutoAIML1.Name = "btnAutoAIML1"
        Me.btnAutoAIML1.Size = New System.Drawing.Size(357, 29)
        Me.btnAutoAIML1.TabIndex = 197
        Me.btnAutoAIML1.Tag = "Use AI to predict next Set Answers"
        Me.btnAutoAIML1.Text = "Auto Calculate (AI) Test Mode"
        Me.btnAutoAIML1.UseVisualStyleBackColor = True
        AddHandler Me.btnAutoAIML1.Click, AddressOf Me.btnAutoAIML1_Click
        '
        'SetAnswersOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1218, 629)
        Me.Controls.Add(Me.btnAutoAIML1)
        Me.Controls.Add(Me.ckbSkipTestModeFailedAnswers)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnSetAnswersAveragesAll)
        Me.Controls.Add(Me.btnSetAnswersFailedAll)
        Me.Controls.Add(Me.btnSAFailedAverages)
        Me.Controls.Add(Me.btnSAFailedCount)
        Me.Controls.Add(Me.lblMcfSA)
        Me.Controls.Add(Me.cmbMCFSA)
        Me.Controls.Add(Me.btnUseMostCommonSA)
        Me.Controls.Add(Me.ckBoxAutoSetAnswersCount)
        Me.Controls.Add(Me.ckBoxAutoSetAnswersCycle)
        Me.Controls.Add(Me.btnSABLV)
        Me.Controls.Add(Me.lblACPA)
        Me.Controls.Add(Me.cmbACPA)
        Me.Controls.Add(Me.btnAutoSA)
        Me.Controls.Add(Me.btnSetAanswers)
        Me.Controls.Add(Me.btnSARTp)
        Me.Controls.Add(Me.btnSetAnswersPer)
        Me.Controls.Add(Me.btnSAStats)
        Me.Controls.Add(Me.btnAutoCA)
        Me.Controls.Add(Me.btnSAOClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbVSA)
        Me.Controls.Add(Me.btnViewAllTMA)
        Me.Controls.Add(Me.btnViewPreviousAnswers)
        Me.Controls.Add(Me.lblVTMA)
        Me.Controls.Add(Me.cmbTMA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SetAnswersOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PowerBall Filter System (Set Answers Options)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblVTMA As Label
    Friend WithEvents cmbTMA As ComboBox
    Friend WithEvents btnViewAllTMA As Button
    Friend WithEvents btnViewPreviousAnswers As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents cmbVSA As ComboBox
    Friend WithEvents btnSAOClose As Button
    Friend WithEvents btnAutoCA As Button
    Friend WithEvents btnSAStats As Button
    Friend WithEvents btnSetAnswersPer As Button
    Friend WithEvents btnSARTp As Button
    Friend WithEvents btnSetAanswers As Button
    Friend WithEvents btnAutoSA As Button
    Friend WithEvents cmbACPA As ComboBox
    Friend WithEvents lblACPA As Label
    Friend WithEvents btnSABLV As Button
    Friend WithEvents ckBoxAutoSetAnswersCycle As CheckBox
    Friend WithEvents ckBoxAutoSetAnswersCount As CheckBox
    Friend WithEvents btnUseMostCommonSA As Button
    Friend WithEvents cmbMCFSA As ComboBox
    Friend WithEvents lblMcfSA As Label
    Friend WithEvents btnSAFailedCount As Button
    Friend WithEvents btnSetAnswersFailedAll As Button
    Friend WithEvents btnSAFailedAverages As Button
    Friend WithEvents btnSetAnswersAveragesAll As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents ckbSkipTestModeFailedAnswers As CheckBox
    Friend WithEvents btnAutoAIML1 As Button
End Class
