<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TestModeAnswers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TestModeAnswers))
        Me.dgvTMA = New System.Windows.Forms.DataGridView()
        Me.btnTMAClose = New System.Windows.Forms.Button()
        Me.btnPrintTMA = New System.Windows.Forms.Button()
        CType(Me.dgvTMA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTMA
        '
        Me.dgvTMA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTMA.Location = New System.Drawing.Point(12, 12)
        Me.dgvTMA.Name = "dgvTMA"
        Me.dgvTMA.RowHeadersWidth = 51
        Me.dgvTMA.Size = New System.Drawing.Size(857, 677)
        Me.dgvTMA.TabIndex = 0
        '
        'btnTMAClose
        '
        Me.btnTMAClose.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTMAClose.Location = New System.Drawing.Point(756, 711)
        Me.btnTMAClose.Name = "btnTMAClose"
        Me.btnTMAClose.Size = New System.Drawing.Size(113, 42)
        Me.btnTMAClose.TabIndex = 168
        Me.btnTMAClose.Text = "Close"
        Me.btnTMAClose.UseVisualStyleBackColor = True
        '
        'btnPrintTMA
        '
        Me.btnPrintTMA.Enabled = False
        Me.btnPrintTMA.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintTMA.Location = New System.Drawing.Point(23, 711)
        Me.btnPrintTMA.Name = "btnPrintTMA"
        Me.btnPrintTMA.Size = New System.Drawing.Size(103, 42)
        Me.btnPrintTMA.TabIndex = 169
        Me.btnPrintTMA.Text = "Print"
        Me.btnPrintTMA.UseVisualStyleBackColor = True
        Me.btnPrintTMA.Visible = False
        '
        'TestModeAnswers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(881, 765)
        Me.Controls.Add(Me.btnPrintTMA)
        Me.Controls.Add(Me.btnTMAClose)
        Me.Controls.Add(Me.dgvTMA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "TestModeAnswers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Test Mode Answers"
        CType(Me.dgvTMA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvTMA As DataGridView
    Friend WithEvents btnTMAClose As Button
    Friend WithEvents btnPrintTMA As Button
End Class
