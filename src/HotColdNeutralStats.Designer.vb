<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HotColdNeutralStats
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HotColdNeutralStats))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ComparisonResultsDataGridView = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.NumberPredictionsDataGridView = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.NumberPredictionsHighScaleDataGridView = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.NumberPredictionsScaleDataGridView = New System.Windows.Forms.DataGridView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.NumberScaleResultsDataGridView = New System.Windows.Forms.DataGridView()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.ComparisonResultsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.NumberPredictionsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.NumberPredictionsHighScaleDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.NumberPredictionsScaleDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.NumberScaleResultsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(12, 57)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(991, 513)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ComparisonResultsDataGridView)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(983, 484)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Comparison"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ComparisonResultsDataGridView
        '
        Me.ComparisonResultsDataGridView.AllowUserToAddRows = False
        Me.ComparisonResultsDataGridView.AllowUserToDeleteRows = False
        Me.ComparisonResultsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ComparisonResultsDataGridView.Location = New System.Drawing.Point(6, 6)
        Me.ComparisonResultsDataGridView.Name = "ComparisonResultsDataGridView"
        Me.ComparisonResultsDataGridView.ReadOnly = True
        Me.ComparisonResultsDataGridView.RowTemplate.Height = 24
        Me.ComparisonResultsDataGridView.Size = New System.Drawing.Size(971, 472)
        Me.ComparisonResultsDataGridView.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.NumberPredictionsDataGridView)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(983, 484)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Predictions"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'NumberPredictionsDataGridView
        '
        Me.NumberPredictionsDataGridView.AllowUserToAddRows = False
        Me.NumberPredictionsDataGridView.AllowUserToDeleteRows = False
        Me.NumberPredictionsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.NumberPredictionsDataGridView.Location = New System.Drawing.Point(6, 6)
        Me.NumberPredictionsDataGridView.Name = "NumberPredictionsDataGridView"
        Me.NumberPredictionsDataGridView.ReadOnly = True
        Me.NumberPredictionsDataGridView.RowTemplate.Height = 24
        Me.NumberPredictionsDataGridView.Size = New System.Drawing.Size(971, 472)
        Me.NumberPredictionsDataGridView.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.NumberPredictionsHighScaleDataGridView)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(983, 484)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Predictions High Scale"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'NumberPredictionsHighScaleDataGridView
        '
        Me.NumberPredictionsHighScaleDataGridView.AllowUserToAddRows = False
        Me.NumberPredictionsHighScaleDataGridView.AllowUserToDeleteRows = False
        Me.NumberPredictionsHighScaleDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.NumberPredictionsHighScaleDataGridView.Location = New System.Drawing.Point(6, 6)
        Me.NumberPredictionsHighScaleDataGridView.Name = "NumberPredictionsHighScaleDataGridView"
        Me.NumberPredictionsHighScaleDataGridView.ReadOnly = True
        Me.NumberPredictionsHighScaleDataGridView.RowTemplate.Height = 24
        Me.NumberPredictionsHighScaleDataGridView.Size = New System.Drawing.Size(971, 472)
        Me.NumberPredictionsHighScaleDataGridView.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.NumberPredictionsScaleDataGridView)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(983, 484)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Predictions Scale"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'NumberPredictionsScaleDataGridView
        '
        Me.NumberPredictionsScaleDataGridView.AllowUserToAddRows = False
        Me.NumberPredictionsScaleDataGridView.AllowUserToDeleteRows = False
        Me.NumberPredictionsScaleDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.NumberPredictionsScaleDataGridView.Location = New System.Drawing.Point(6, 6)
        Me.NumberPredictionsScaleDataGridView.Name = "NumberPredictionsScaleDataGridView"
        Me.NumberPredictionsScaleDataGridView.ReadOnly = True
        Me.NumberPredictionsScaleDataGridView.RowTemplate.Height = 24
        Me.NumberPredictionsScaleDataGridView.Size = New System.Drawing.Size(971, 472)
        Me.NumberPredictionsScaleDataGridView.TabIndex = 1
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.NumberScaleResultsDataGridView)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(983, 484)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Predictions Scale Results"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'NumberScaleResultsDataGridView
        '
        Me.NumberScaleResultsDataGridView.AllowUserToAddRows = False
        Me.NumberScaleResultsDataGridView.AllowUserToDeleteRows = False
        Me.NumberScaleResultsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.NumberScaleResultsDataGridView.Location = New System.Drawing.Point(6, 6)
        Me.NumberScaleResultsDataGridView.Name = "NumberScaleResultsDataGridView"
        Me.NumberScaleResultsDataGridView.ReadOnly = True
        Me.NumberScaleResultsDataGridView.RowTemplate.Height = 24
        Me.NumberScaleResultsDataGridView.Size = New System.Drawing.Size(971, 472)
        Me.NumberScaleResultsDataGridView.TabIndex = 1
        '
        'HotColdNeutralStats
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1015, 614)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "HotColdNeutralStats"
        Me.Text = "HotColdNeutralStats"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.ComparisonResultsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.NumberPredictionsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.NumberPredictionsHighScaleDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.NumberPredictionsScaleDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.NumberScaleResultsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents ComparisonResultsDataGridView As DataGridView
    Friend WithEvents NumberPredictionsDataGridView As DataGridView
    Friend WithEvents NumberPredictionsHighScaleDataGridView As DataGridView
    Friend WithEvents NumberPredictionsScaleDataGridView As DataGridView
    Friend WithEvents NumberScaleResultsDataGridView As DataGridView
End Class
