<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VisualizationForm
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
        Me.dgvVisualization = New System.Windows.Forms.DataGridView()
        Me.colNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnVisualizationClose = New System.Windows.Forms.Button()
        CType(Me.dgvVisualization, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvVisualization
        '
        Me.dgvVisualization.AllowUserToAddRows = False
        Me.dgvVisualization.AllowUserToDeleteRows = False
        Me.dgvVisualization.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvVisualization.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVisualization.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNumber, Me.colCount})
        Me.dgvVisualization.Location = New System.Drawing.Point(12, 12)
        Me.dgvVisualization.Name = "dgvVisualization"
        Me.dgvVisualization.ReadOnly = True
        Me.dgvVisualization.RowHeadersWidth = 51
        Me.dgvVisualization.Size = New System.Drawing.Size(320, 460)
        Me.dgvVisualization.TabIndex = 0
        '
        'colNumber
        '
        Me.colNumber.HeaderText = "Number"
        Me.colNumber.MinimumWidth = 6
        Me.colNumber.Name = "colNumber"
        Me.colNumber.ReadOnly = True
        '
        'colCount
        '
        Me.colCount.HeaderText = "Count"
        Me.colCount.MinimumWidth = 6
        Me.colCount.Name = "colCount"
        Me.colCount.ReadOnly = True
        '
        'btnVisualizationClose
        '
        Me.btnVisualizationClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnVisualizationClose.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVisualizationClose.Location = New System.Drawing.Point(219, 486)
        Me.btnVisualizationClose.Name = "btnVisualizationClose"
        Me.btnVisualizationClose.Size = New System.Drawing.Size(113, 42)
        Me.btnVisualizationClose.TabIndex = 1
        Me.btnVisualizationClose.Text = "Close"
        Me.btnVisualizationClose.UseVisualStyleBackColor = True
        '
        'VisualizationForm
        '
        Me.AcceptButton = Me.btnVisualizationClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 540)
        Me.Controls.Add(Me.btnVisualizationClose)
        Me.Controls.Add(Me.dgvVisualization)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "VisualizationForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pattern Visualization"
        CType(Me.dgvVisualization, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvVisualization As DataGridView
    Friend WithEvents colNumber As DataGridViewTextBoxColumn
    Friend WithEvents colCount As DataGridViewTextBoxColumn
    Friend WithEvents btnVisualizationClose As Button
End Class
