<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetAnswersLastFailed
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetAnswersLastFailed))
        Me.dgvMostCommonFailed = New System.Windows.Forms.DataGridView()
        Me.btnSAMCFClose = New System.Windows.Forms.Button()
        Me.lblWaitSaMcf = New System.Windows.Forms.Label()
        CType(Me.dgvMostCommonFailed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvMostCommonFailed
        '
        Me.dgvMostCommonFailed.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvMostCommonFailed.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvMostCommonFailed.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMostCommonFailed.Location = New System.Drawing.Point(12, 12)
        Me.dgvMostCommonFailed.Name = "dgvMostCommonFailed"
        Me.dgvMostCommonFailed.RowHeadersWidth = 51
        Me.dgvMostCommonFailed.RowTemplate.Height = 24
        Me.dgvMostCommonFailed.Size = New System.Drawing.Size(1084, 608)
        Me.dgvMostCommonFailed.TabIndex = 0
        '
        'btnSAMCFClose
        '
        Me.btnSAMCFClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSAMCFClose.Location = New System.Drawing.Point(1000, 644)
        Me.btnSAMCFClose.Name = "btnSAMCFClose"
        Me.btnSAMCFClose.Size = New System.Drawing.Size(96, 38)
        Me.btnSAMCFClose.TabIndex = 1
        Me.btnSAMCFClose.Text = "Close"
        Me.btnSAMCFClose.UseVisualStyleBackColor = True
        '
        'lblWaitSaMcf
        '
        Me.lblWaitSaMcf.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaitSaMcf.Location = New System.Drawing.Point(205, 278)
        Me.lblWaitSaMcf.Name = "lblWaitSaMcf"
        Me.lblWaitSaMcf.Size = New System.Drawing.Size(663, 40)
        Me.lblWaitSaMcf.TabIndex = 2
        Me.lblWaitSaMcf.Text = "Please Wait..."
        Me.lblWaitSaMcf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblWaitSaMcf.Visible = False
        '
        'SetAnswersLastFailed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1110, 697)
        Me.Controls.Add(Me.lblWaitSaMcf)
        Me.Controls.Add(Me.btnSAMCFClose)
        Me.Controls.Add(Me.dgvMostCommonFailed)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SetAnswersLastFailed"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Answers Last Failed"
        CType(Me.dgvMostCommonFailed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvMostCommonFailed As DataGridView
    Friend WithEvents btnSAMCFClose As Button
    Friend WithEvents lblWaitSaMcf As Label
End Class
