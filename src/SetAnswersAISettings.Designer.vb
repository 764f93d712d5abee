<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetAnswersAISettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetAnswersAISettings))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numCriteriaValueMin = New System.Windows.Forms.NumericUpDown()
        Me.numCriteriaValueMax = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbCustomCriteria = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.numCriteriaValue = New System.Windows.Forms.NumericUpDown()
        Me.cmbCriteria = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnCloseAISettings = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnML = New System.Windows.Forms.Button()
        CType(Me.numCriteriaValueMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCriteriaValueMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCriteriaValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(951, 43)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "AI (Auto Set Answers Settings)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numCriteriaValueMin
        '
        Me.numCriteriaValueMin.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numCriteriaValueMin.Location = New System.Drawing.Point(512, 211)
        Me.numCriteriaValueMin.Name = "numCriteriaValueMin"
        Me.numCriteriaValueMin.Size = New System.Drawing.Size(99, 28)
        Me.numCriteriaValueMin.TabIndex = 33
        '
        'numCriteriaValueMax
        '
        Me.numCriteriaValueMax.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numCriteriaValueMax.Location = New System.Drawing.Point(641, 211)
        Me.numCriteriaValueMax.Name = "numCriteriaValueMax"
        Me.numCriteriaValueMax.Size = New System.Drawing.Size(85, 28)
        Me.numCriteriaValueMax.TabIndex = 32
        Me.numCriteriaValueMax.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(218, 178)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(206, 21)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "Between Last Criteria:"
        '
        'cmbCustomCriteria
        '
        Me.cmbCustomCriteria.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustomCriteria.FormattingEnabled = True
        Me.cmbCustomCriteria.Location = New System.Drawing.Point(218, 211)
        Me.cmbCustomCriteria.Name = "cmbCustomCriteria"
        Me.cmbCustomCriteria.Size = New System.Drawing.Size(276, 29)
        Me.cmbCustomCriteria.TabIndex = 38
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(506, 276)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 21)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "Drawings:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(218, 276)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(159, 21)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "Patterns Criteria:"
        '
        'numCriteriaValue
        '
        Me.numCriteriaValue.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numCriteriaValue.Location = New System.Drawing.Point(506, 310)
        Me.numCriteriaValue.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCriteriaValue.Name = "numCriteriaValue"
        Me.numCriteriaValue.Size = New System.Drawing.Size(99, 28)
        Me.numCriteriaValue.TabIndex = 35
        Me.numCriteriaValue.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'cmbCriteria
        '
        Me.cmbCriteria.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCriteria.FormattingEnabled = True
        Me.cmbCriteria.Items.AddRange(New Object() {"Most Likely Patterns", "Least Likely Patterns", "Top Patterns", "Bottom Patterns"})
        Me.cmbCriteria.Location = New System.Drawing.Point(218, 309)
        Me.cmbCriteria.Name = "cmbCriteria"
        Me.cmbCriteria.Size = New System.Drawing.Size(276, 29)
        Me.cmbCriteria.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(431, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 21)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Select Criteria"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(512, 172)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 16)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Min. Value"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(641, 172)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 16)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Max. Value"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(344, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(306, 18)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Choose the criteria for pattern analysis."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 430)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(345, 16)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "Min. Value: Set the minimum value for the selected criteria"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(412, 430)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(353, 16)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "Max. Value: Set the maximum value for the selected criteria"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(141, 652)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(374, 16)
        Me.Label20.TabIndex = 49
        Me.Label20.Text = "Top / Bottom Numbers: Uses the Top or Bottom Answers only."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(141, 627)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(423, 16)
        Me.Label19.TabIndex = 48
        Me.Label19.Text = "Most / Least Likely: Calculates for the Most / Least Likely Answers only."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(14, 684)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(724, 16)
        Me.Label18.TabIndex = 47
        Me.Label18.Text = "Drawings:  Tell AI to to analyze and identify patterns in (Answers Patterns) base" &
    "d on the number of selected past drawings."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(12, 601)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(638, 16)
        Me.Label17.TabIndex = 46
        Me.Label17.Text = "Patterns Criteria:  The ""Criteria"" selection allows you to filter and analyze patt" &
    "erns based on specific criteria. "
        '
        'btnCloseAISettings
        '
        Me.btnCloseAISettings.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseAISettings.Location = New System.Drawing.Point(862, 669)
        Me.btnCloseAISettings.Name = "btnCloseAISettings"
        Me.btnCloseAISettings.Size = New System.Drawing.Size(101, 37)
        Me.btnCloseAISettings.TabIndex = 51
        Me.btnCloseAISettings.Text = "Close"
        Me.btnCloseAISettings.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 465)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(669, 16)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "Between Last Criteria:  The ""Criteria"" selection allows you to filter and analyz" &
    "e patterns based on specific criteria. "
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(148, 495)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(423, 16)
        Me.Label12.TabIndex = 53
        Me.Label12.Text = "Most / Least Likely: Calculates for the Most / Least Likely Answers only."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(148, 551)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(600, 16)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "Custom Range: Uses the Min. / Max. Values to calculate number of past drawings fr" &
    "om the Database."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(148, 523)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(398, 16)
        Me.Label14.TabIndex = 55
        Me.Label14.Text = "Between Last: Sets the Min. / Max. Values for Between Last criteria."
        '
        'btnApply
        '
        Me.btnApply.AutoSize = True
        Me.btnApply.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.Location = New System.Drawing.Point(623, 360)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(103, 37)
        Me.btnApply.TabIndex = 56
        Me.btnApply.Text = "Calculate"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnML
        '
        Me.btnML.AutoSize = True
        Me.btnML.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnML.Location = New System.Drawing.Point(218, 360)
        Me.btnML.Name = "btnML"
        Me.btnML.Size = New System.Drawing.Size(119, 37)
        Me.btnML.TabIndex = 57
        Me.btnML.Text = "AI Test Mode"
        Me.btnML.UseVisualStyleBackColor = True
        AddHandler Me.btnML.Click, AddressOf Me.btnML_Click
        '
        'SetAnswersAISettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(975, 718)
        Me.Controls.Add(Me.btnML)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnCloseAISettings)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbCustomCriteria)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.numCriteriaValue)
        Me.Controls.Add(Me.cmbCriteria)
        Me.Controls.Add(Me.numCriteriaValueMin)
        Me.Controls.Add(Me.numCriteriaValueMax)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SetAnswersAISettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Answers AI Settings"
        CType(Me.numCriteriaValueMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCriteriaValueMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCriteriaValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As Label
    Friend WithEvents numCriteriaValueMin As NumericUpDown
    Friend WithEvents numCriteriaValueMax As NumericUpDown
    Friend WithEvents Label8 As Label
    Friend WithEvents cmbCustomCriteria As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents numCriteriaValue As NumericUpDown
    Friend WithEvents cmbCriteria As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents btnCloseAISettings As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents btnApply As Button
    Friend WithEvents btnML As Button
End Class
