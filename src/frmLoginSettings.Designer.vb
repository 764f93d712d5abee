<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoginSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoginSettings))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkEnableCount = New System.Windows.Forms.CheckBox()
        Me.chkEnableBetweenLast = New System.Windows.Forms.CheckBox()
        Me.chkEnableProbabilityPval = New System.Windows.Forms.CheckBox()
        Me.chkEnableProbability = New System.Windows.Forms.CheckBox()
        Me.chkEnableBetweenAverage = New System.Windows.Forms.CheckBox()
        Me.chkEnableHistory = New System.Windows.Forms.CheckBox()
        Me.chkEnableFrequency = New System.Windows.Forms.CheckBox()
        Me.chkEnablePairs = New System.Windows.Forms.CheckBox()
        Me.chkEnableHotCold = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkShowSplashScreen = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbLoadingImage = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(778, 33)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PowerBall Filter System (Login Settings)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkEnableCount
        '
        Me.chkEnableCount.AutoSize = True
        Me.chkEnableCount.Checked = True
        Me.chkEnableCount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableCount.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableCount.Location = New System.Drawing.Point(168, 115)
        Me.chkEnableCount.Name = "chkEnableCount"
        Me.chkEnableCount.Size = New System.Drawing.Size(137, 23)
        Me.chkEnableCount.TabIndex = 21
        Me.chkEnableCount.Text = "Enable Count"
        Me.chkEnableCount.UseVisualStyleBackColor = True
        '
        'chkEnableBetweenLast
        '
        Me.chkEnableBetweenLast.AutoSize = True
        Me.chkEnableBetweenLast.Checked = True
        Me.chkEnableBetweenLast.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableBetweenLast.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableBetweenLast.Location = New System.Drawing.Point(168, 158)
        Me.chkEnableBetweenLast.Name = "chkEnableBetweenLast"
        Me.chkEnableBetweenLast.Size = New System.Drawing.Size(196, 23)
        Me.chkEnableBetweenLast.TabIndex = 22
        Me.chkEnableBetweenLast.Text = "Enable Between Last"
        Me.chkEnableBetweenLast.UseVisualStyleBackColor = True
        '
        'chkEnableProbabilityPval
        '
        Me.chkEnableProbabilityPval.AutoSize = True
        Me.chkEnableProbabilityPval.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableProbabilityPval.Location = New System.Drawing.Point(450, 115)
        Me.chkEnableProbabilityPval.Name = "chkEnableProbabilityPval"
        Me.chkEnableProbabilityPval.Size = New System.Drawing.Size(212, 23)
        Me.chkEnableProbabilityPval.TabIndex = 25
        Me.chkEnableProbabilityPval.Text = "Enable Probability PVal"
        Me.chkEnableProbabilityPval.UseVisualStyleBackColor = True
        '
        'chkEnableProbability
        '
        Me.chkEnableProbability.AutoSize = True
        Me.chkEnableProbability.Checked = True
        Me.chkEnableProbability.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableProbability.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableProbability.Location = New System.Drawing.Point(168, 246)
        Me.chkEnableProbability.Name = "chkEnableProbability"
        Me.chkEnableProbability.Size = New System.Drawing.Size(173, 23)
        Me.chkEnableProbability.TabIndex = 24
        Me.chkEnableProbability.Text = "Enable Probability"
        Me.chkEnableProbability.UseVisualStyleBackColor = True
        '
        'chkEnableBetweenAverage
        '
        Me.chkEnableBetweenAverage.AutoSize = True
        Me.chkEnableBetweenAverage.Checked = True
        Me.chkEnableBetweenAverage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableBetweenAverage.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableBetweenAverage.Location = New System.Drawing.Point(168, 201)
        Me.chkEnableBetweenAverage.Name = "chkEnableBetweenAverage"
        Me.chkEnableBetweenAverage.Size = New System.Drawing.Size(224, 23)
        Me.chkEnableBetweenAverage.TabIndex = 23
        Me.chkEnableBetweenAverage.Text = "Enable Between Average"
        Me.chkEnableBetweenAverage.UseVisualStyleBackColor = True
        '
        'chkEnableHistory
        '
        Me.chkEnableHistory.AutoSize = True
        Me.chkEnableHistory.Checked = True
        Me.chkEnableHistory.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableHistory.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableHistory.Location = New System.Drawing.Point(168, 291)
        Me.chkEnableHistory.Name = "chkEnableHistory"
        Me.chkEnableHistory.Size = New System.Drawing.Size(146, 23)
        Me.chkEnableHistory.TabIndex = 31
        Me.chkEnableHistory.Text = "Enable History"
        Me.chkEnableHistory.UseVisualStyleBackColor = True
        '
        'chkEnableFrequency
        '
        Me.chkEnableFrequency.AutoSize = True
        Me.chkEnableFrequency.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableFrequency.Location = New System.Drawing.Point(450, 246)
        Me.chkEnableFrequency.Name = "chkEnableFrequency"
        Me.chkEnableFrequency.Size = New System.Drawing.Size(172, 23)
        Me.chkEnableFrequency.TabIndex = 30
        Me.chkEnableFrequency.Text = "Enable Frequency"
        Me.chkEnableFrequency.UseVisualStyleBackColor = True
        '
        'chkEnablePairs
        '
        Me.chkEnablePairs.AutoSize = True
        Me.chkEnablePairs.Checked = True
        Me.chkEnablePairs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnablePairs.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnablePairs.Location = New System.Drawing.Point(450, 203)
        Me.chkEnablePairs.Name = "chkEnablePairs"
        Me.chkEnablePairs.Size = New System.Drawing.Size(129, 23)
        Me.chkEnablePairs.TabIndex = 29
        Me.chkEnablePairs.Text = "Enable Pairs"
        Me.chkEnablePairs.UseVisualStyleBackColor = True
        '
        'chkEnableHotCold
        '
        Me.chkEnableHotCold.AutoSize = True
        Me.chkEnableHotCold.Checked = True
        Me.chkEnableHotCold.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableHotCold.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableHotCold.Location = New System.Drawing.Point(450, 162)
        Me.chkEnableHotCold.Name = "chkEnableHotCold"
        Me.chkEnableHotCold.Size = New System.Drawing.Size(158, 23)
        Me.chkEnableHotCold.TabIndex = 28
        Me.chkEnableHotCold.Text = "Enable Hot/Cold"
        Me.chkEnableHotCold.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(689, 402)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(99, 36)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkShowSplashScreen
        '
        Me.chkShowSplashScreen.AutoSize = True
        Me.chkShowSplashScreen.Checked = True
        Me.chkShowSplashScreen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowSplashScreen.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowSplashScreen.Location = New System.Drawing.Point(168, 347)
        Me.chkShowSplashScreen.Name = "chkShowSplashScreen"
        Me.chkShowSplashScreen.Size = New System.Drawing.Size(193, 23)
        Me.chkShowSplashScreen.TabIndex = 20
        Me.chkShowSplashScreen.Text = "Show Splash Screen"
        Me.chkShowSplashScreen.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(320, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 20)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Enable Stats"
        '
        'cmbLoadingImage
        '
        Me.cmbLoadingImage.FormattingEnabled = True
        Me.cmbLoadingImage.Items.AddRange(New Object() {"Loading Ball", "Loading Smart"})
        Me.cmbLoadingImage.Location = New System.Drawing.Point(193, 386)
        Me.cmbLoadingImage.Name = "cmbLoadingImage"
        Me.cmbLoadingImage.Size = New System.Drawing.Size(168, 24)
        Me.cmbLoadingImage.TabIndex = 34
        '
        'frmLoginSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.cmbLoadingImage)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chkEnableHistory)
        Me.Controls.Add(Me.chkEnableFrequency)
        Me.Controls.Add(Me.chkEnablePairs)
        Me.Controls.Add(Me.chkEnableHotCold)
        Me.Controls.Add(Me.chkEnableProbabilityPval)
        Me.Controls.Add(Me.chkEnableProbability)
        Me.Controls.Add(Me.chkEnableBetweenAverage)
        Me.Controls.Add(Me.chkEnableBetweenLast)
        Me.Controls.Add(Me.chkEnableCount)
        Me.Controls.Add(Me.chkShowSplashScreen)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmLoginSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PowerBall Filter System (Login Settings)"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents chkEnableCount As CheckBox
    Friend WithEvents chkEnableBetweenLast As CheckBox
    Friend WithEvents chkEnableProbabilityPval As CheckBox
    Friend WithEvents chkEnableProbability As CheckBox
    Friend WithEvents chkEnableBetweenAverage As CheckBox
    Friend WithEvents chkEnableHistory As CheckBox
    Friend WithEvents chkEnableFrequency As CheckBox
    Friend WithEvents chkEnablePairs As CheckBox
    Friend WithEvents chkEnableHotCold As CheckBox
    Friend WithEvents Button1 As Button
    Friend WithEvents chkShowSplashScreen As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbLoadingImage As ComboBox
End Class
