<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSetAnswersAIML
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetAnswersAIML))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnTrainModel = New System.Windows.Forms.Button()
        Me.btnTrainFromFile = New System.Windows.Forms.Button()
        Me.lblPW = New System.Windows.Forms.Label()
        Me.ckbEnableAIAutoRun = New System.Windows.Forms.CheckBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.WindowSizeComboBox = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.WindowSizeHelp = New System.Windows.Forms.RichTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbAnswerTrain = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(774, 43)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "AI ML (Auto Set Answers Filters)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTrainModel
        '
        Me.btnTrainModel.AutoSize = True
        Me.btnTrainModel.Enabled = False
        Me.btnTrainModel.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrainModel.Location = New System.Drawing.Point(618, 349)
        Me.btnTrainModel.Name = "btnTrainModel"
        Me.btnTrainModel.Size = New System.Drawing.Size(124, 39)
        Me.btnTrainModel.TabIndex = 10
        Me.btnTrainModel.Text = "Train ASA"
        Me.btnTrainModel.UseVisualStyleBackColor = True
        Me.btnTrainModel.Visible = False
        '
        'btnTrainFromFile
        '
        Me.btnTrainFromFile.AutoSize = True
        Me.btnTrainFromFile.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrainFromFile.Location = New System.Drawing.Point(618, 404)
        Me.btnTrainFromFile.Name = "btnTrainFromFile"
        Me.btnTrainFromFile.Size = New System.Drawing.Size(143, 39)
        Me.btnTrainFromFile.TabIndex = 3
        Me.btnTrainFromFile.Text = "Train Test Mode"
        Me.btnTrainFromFile.UseVisualStyleBackColor = True
        '
        'lblPW
        '
        Me.lblPW.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPW.Location = New System.Drawing.Point(12, 146)
        Me.lblPW.Name = "lblPW"
        Me.lblPW.Size = New System.Drawing.Size(774, 79)
        Me.lblPW.TabIndex = 12
        Me.lblPW.Text = "Training Model for AI Predictions" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Please Wait...)"
        Me.lblPW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPW.Visible = False
        '
        'ckbEnableAIAutoRun
        '
        Me.ckbEnableAIAutoRun.AutoSize = True
        Me.ckbEnableAIAutoRun.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbEnableAIAutoRun.Location = New System.Drawing.Point(35, 379)
        Me.ckbEnableAIAutoRun.Name = "ckbEnableAIAutoRun"
        Me.ckbEnableAIAutoRun.Size = New System.Drawing.Size(293, 23)
        Me.ckbEnableAIAutoRun.TabIndex = 2
        Me.ckbEnableAIAutoRun.Text = "Enable AI Auto Run | Set Answers"
        Me.ckbEnableAIAutoRun.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.AutoSize = True
        Me.btnClose.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(664, 476)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(124, 39)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'WindowSizeComboBox
        '
        Me.WindowSizeComboBox.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WindowSizeComboBox.FormattingEnabled = True
        Me.WindowSizeComboBox.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.WindowSizeComboBox.Location = New System.Drawing.Point(35, 318)
        Me.WindowSizeComboBox.Name = "WindowSizeComboBox"
        Me.WindowSizeComboBox.Size = New System.Drawing.Size(121, 27)
        Me.WindowSizeComboBox.TabIndex = 1
        Me.WindowSizeComboBox.Text = "3"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 290)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(243, 19)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Set Window Size for Training:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(182, 318)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(27, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'WindowSizeHelp
        '
        Me.WindowSizeHelp.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WindowSizeHelp.Location = New System.Drawing.Point(36, 77)
        Me.WindowSizeHelp.Name = "WindowSizeHelp"
        Me.WindowSizeHelp.Size = New System.Drawing.Size(725, 210)
        Me.WindowSizeHelp.TabIndex = 18
        Me.WindowSizeHelp.Text = resources.GetString("WindowSizeHelp.Text")
        Me.WindowSizeHelp.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(31, 414)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(544, 101)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = resources.GetString("Label2.Text")
        Me.Label2.Visible = False
        '
        'cmbAnswerTrain
        '
        Me.cmbAnswerTrain.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAnswerTrain.FormattingEnabled = True
        Me.cmbAnswerTrain.Items.AddRange(New Object() {"Best Answers", "Worst Answers", "Average Answers", "Most Frequent", "Weighted Average", "Median Answers", "Random Answers"})
        Me.cmbAnswerTrain.Location = New System.Drawing.Point(444, 318)
        Me.cmbAnswerTrain.Name = "cmbAnswerTrain"
        Me.cmbAnswerTrain.Size = New System.Drawing.Size(215, 27)
        Me.cmbAnswerTrain.TabIndex = 20
        Me.cmbAnswerTrain.Text = "Weighted Average"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(444, 290)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(215, 19)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Set Prediction for Training"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(679, 319)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(27, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 22
        Me.PictureBox2.TabStop = False
        '
        'frmSetAnswersAIML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 527)
        Me.Controls.Add(Me.btnTrainFromFile)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbAnswerTrain)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.WindowSizeHelp)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.WindowSizeComboBox)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.ckbEnableAIAutoRun)
        Me.Controls.Add(Me.lblPW)
        Me.Controls.Add(Me.btnTrainModel)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSetAnswersAIML"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PowerBall Filter System AI ML Filters"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label5 As Label
    Friend WithEvents btnTrainModel As Button
    Friend WithEvents btnTrainFromFile As Button
    Friend WithEvents lblPW As Label
    Friend WithEvents ckbEnableAIAutoRun As CheckBox
    Friend WithEvents btnClose As Button
    Friend WithEvents WindowSizeComboBox As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents WindowSizeHelp As RichTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbAnswerTrain As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents PictureBox2 As PictureBox
End Class
