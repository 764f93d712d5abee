<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnswerTotals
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnswerTotals))
        Me.dgvAnswersTotals = New System.Windows.Forms.DataGridView()
        Me.btnATC = New System.Windows.Forms.Button()
        CType(Me.dgvAnswersTotals, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvAnswersTotals
        '
        Me.dgvAnswersTotals.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAnswersTotals.Location = New System.Drawing.Point(7, 12)
        Me.dgvAnswersTotals.Name = "dgvAnswersTotals"
        Me.dgvAnswersTotals.RowHeadersWidth = 51
        Me.dgvAnswersTotals.RowTemplate.Height = 24
        Me.dgvAnswersTotals.Size = New System.Drawing.Size(983, 570)
        Me.dgvAnswersTotals.TabIndex = 0
        '
        'btnATC
        '
        Me.btnATC.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnATC.Location = New System.Drawing.Point(884, 612)
        Me.btnATC.Name = "btnATC"
        Me.btnATC.Size = New System.Drawing.Size(106, 38)
        Me.btnATC.TabIndex = 2
        Me.btnATC.Text = "Close"
        Me.btnATC.UseVisualStyleBackColor = True
        '
        'frmAnswerTotals
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1002, 662)
        Me.Controls.Add(Me.btnATC)
        Me.Controls.Add(Me.dgvAnswersTotals)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmAnswerTotals"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PowerBall Filter System (Set Answer's Totals)"
        CType(Me.dgvAnswersTotals, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvAnswersTotals As DataGridView
    Friend WithEvents btnATC As Button
End Class
