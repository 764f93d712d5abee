<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetAnwersAIOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetAnwersAIOptions))
        Me.cmbAIAll = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbAILastTwo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbAIPatterns = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbAIBetweenLast = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbPatternRecognitionAlgorithm = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmbAIAll
        '
        Me.cmbAIAll.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAIAll.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAIAll.FormattingEnabled = True
        Me.cmbAIAll.Items.AddRange(New Object() {"Calculate Best Answers", "Calculate Worst Answers", "Calculate Both Answers"})
        Me.cmbAIAll.Location = New System.Drawing.Point(197, 137)
        Me.cmbAIAll.Name = "cmbAIAll"
        Me.cmbAIAll.Size = New System.Drawing.Size(245, 29)
        Me.cmbAIAll.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(197, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 21)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Answers All:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(484, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(177, 21)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Answers Last Two:"
        '
        'cmbAILastTwo
        '
        Me.cmbAILastTwo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAILastTwo.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAILastTwo.FormattingEnabled = True
        Me.cmbAILastTwo.Items.AddRange(New Object() {"Calculate Best Answers", "Calculate Worst Answers", "Calculate Both Answers"})
        Me.cmbAILastTwo.Location = New System.Drawing.Point(484, 137)
        Me.cmbAILastTwo.Name = "cmbAILastTwo"
        Me.cmbAILastTwo.Size = New System.Drawing.Size(245, 29)
        Me.cmbAILastTwo.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(484, 211)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(172, 21)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Answers Patterns:"
        '
        'cmbAIPatterns
        '
        Me.cmbAIPatterns.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAIPatterns.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAIPatterns.FormattingEnabled = True
        Me.cmbAIPatterns.Items.AddRange(New Object() {"Calculate Best Answers", "Calculate Worst Answers", "Calculate Both Answers"})
        Me.cmbAIPatterns.Location = New System.Drawing.Point(484, 244)
        Me.cmbAIPatterns.Name = "cmbAIPatterns"
        Me.cmbAIPatterns.Size = New System.Drawing.Size(245, 29)
        Me.cmbAIPatterns.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(197, 211)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(219, 21)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Answers Between Last:"
        '
        'cmbAIBetweenLast
        '
        Me.cmbAIBetweenLast.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAIBetweenLast.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAIBetweenLast.FormattingEnabled = True
        Me.cmbAIBetweenLast.Items.AddRange(New Object() {"Calculate Best Answers", "Calculate Worst Answers", "Calculate Both Answers"})
        Me.cmbAIBetweenLast.Location = New System.Drawing.Point(197, 244)
        Me.cmbAIBetweenLast.Name = "cmbAIBetweenLast"
        Me.cmbAIBetweenLast.Size = New System.Drawing.Size(245, 29)
        Me.cmbAIBetweenLast.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(920, 43)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "AI (Auto Set Answers)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSelect
        '
        Me.btnSelect.AutoSize = True
        Me.btnSelect.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect.Location = New System.Drawing.Point(517, 350)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(103, 37)
        Me.btnSelect.TabIndex = 9
        Me.btnSelect.Text = "Calculate"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(831, 674)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(101, 37)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(10, 405)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(259, 18)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "How to Use AI Auto Set Answers:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.Label10.Location = New System.Drawing.Point(10, 448)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(532, 16)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Answers All:  Tell AI to use entire Database History Results to calculate the Set" & _
    " Answers.  "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.Label11.Location = New System.Drawing.Point(12, 613)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(451, 16)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Calculate Best / Worst Answers: Calculates the Most / Least likely  Answers."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.Label13.Location = New System.Drawing.Point(12, 644)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(510, 16)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Calculate Both Answers: Calculates the Least likely along with the Most likely An" & _
    "swers"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.Label14.Location = New System.Drawing.Point(10, 481)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(691, 16)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "Answers Last Two:  Tell AI to use only the Last Two Answers from the Database His" & _
    "tory to calculate the Set Answers."
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.Label15.Location = New System.Drawing.Point(10, 514)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(804, 16)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Answers Between Last:  Tell AI to use patterns that fall within the specified ran" & _
    "ge based on their counts or changes from the last analysis."
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.Label16.Location = New System.Drawing.Point(10, 551)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(575, 16)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "Answers Patterns:  Tell AI to to analyze and identify patterns based on statistic" & _
    "al analysis of data."
        '
        'btnSettings
        '
        Me.btnSettings.AutoSize = True
        Me.btnSettings.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettings.Location = New System.Drawing.Point(663, 350)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(113, 37)
        Me.btnSettings.TabIndex = 24
        Me.btnSettings.Text = "Set Criteria"
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(187, 321)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(212, 21)
        Me.Label6.TabIndex = 60
        Me.Label6.Text = "Recognition Algorithm:"
        '
        'cmbPatternRecognitionAlgorithm
        '
        Me.cmbPatternRecognitionAlgorithm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPatternRecognitionAlgorithm.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPatternRecognitionAlgorithm.FormattingEnabled = True
        Me.cmbPatternRecognitionAlgorithm.Items.AddRange(New Object() {"K-Nearest Neighbors (KNN)", "Support Vector Machines (SVM)", "Decision Trees", "Neural Networks", "Clustering Algorithms (e.g., K-Means)", "Most Likely Patterns", "Least Likely Patterns", "Top Patterns", "Bottom Patterns"})
        Me.cmbPatternRecognitionAlgorithm.Location = New System.Drawing.Point(187, 354)
        Me.cmbPatternRecognitionAlgorithm.Name = "cmbPatternRecognitionAlgorithm"
        Me.cmbPatternRecognitionAlgorithm.Size = New System.Drawing.Size(276, 29)
        Me.cmbPatternRecognitionAlgorithm.TabIndex = 59
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.Label7.Location = New System.Drawing.Point(12, 583)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(619, 16)
        Me.Label7.TabIndex = 61
        Me.Label7.Text = "Recognition Algorithm:  Selects the Algorithm for AI Auto Set Answers to use for " & _
    "calculating Set Answers. "
        '
        'SetAnwersAIOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 723)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbPatternRecognitionAlgorithm)
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbAIBetweenLast)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbAIPatterns)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbAILastTwo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbAIAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SetAnwersAIOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Anwers AI Options"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmbAIAll As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbAILastTwo As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmbAIPatterns As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cmbAIBetweenLast As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents btnSelect As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents btnSettings As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents cmbPatternRecognitionAlgorithm As ComboBox
    Friend WithEvents Label7 As Label
End Class
