<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoChangeAnswer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutoChangeAnswer))
        Me.btnSABFNClose = New System.Windows.Forms.Button()
        Me.dgvSABFN = New System.Windows.Forms.DataGridView()
        CType(Me.dgvSABFN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSABFNClose
        '
        Me.btnSABFNClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSABFNClose.Location = New System.Drawing.Point(1015, 537)
        Me.btnSABFNClose.Name = "btnSABFNClose"
        Me.btnSABFNClose.Size = New System.Drawing.Size(109, 39)
        Me.btnSABFNClose.TabIndex = 1
        Me.btnSABFNClose.Text = "Close"
        Me.btnSABFNClose.UseVisualStyleBackColor = True
        '
        'dgvSABFN
        '
        Me.dgvSABFN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSABFN.Location = New System.Drawing.Point(12, 12)
        Me.dgvSABFN.Name = "dgvSABFN"
        Me.dgvSABFN.RowHeadersWidth = 51
        Me.dgvSABFN.RowTemplate.Height = 24
        Me.dgvSABFN.Size = New System.Drawing.Size(1112, 502)
        Me.dgvSABFN.TabIndex = 2
        '
        'frmAutoChangeAnswer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1136, 588)
        Me.Controls.Add(Me.dgvSABFN)
        Me.Controls.Add(Me.btnSABFNClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmAutoChangeAnswer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Answer Based on First Number"
        CType(Me.dgvSABFN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnSABFNClose As Button
    Friend WithEvents dgvSABFN As DataGridView
End Class
