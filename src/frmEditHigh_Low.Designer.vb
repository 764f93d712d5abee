<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditHigh_Low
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditHigh_Low))
        Me.FrmPBFSBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.dgvHighLow = New System.Windows.Forms.DataGridView()
        Me.btnSaveHL = New System.Windows.Forms.Button()
        Me.btnHLClose = New System.Windows.Forms.Button()
        CType(Me.FrmPBFSBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvHighLow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrmPBFSBindingSource
        '
        Me.FrmPBFSBindingSource.DataSource = GetType(PB_Filter_System.FrmPBFS)
        '
        'dgvHighLow
        '
        Me.dgvHighLow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHighLow.Location = New System.Drawing.Point(10, 9)
        Me.dgvHighLow.Name = "dgvHighLow"
        Me.dgvHighLow.RowHeadersWidth = 51
        Me.dgvHighLow.RowTemplate.Height = 24
        Me.dgvHighLow.Size = New System.Drawing.Size(696, 500)
        Me.dgvHighLow.TabIndex = 7
        '
        'btnSaveHL
        '
        Me.btnSaveHL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveHL.Location = New System.Drawing.Point(10, 525)
        Me.btnSaveHL.Name = "btnSaveHL"
        Me.btnSaveHL.Size = New System.Drawing.Size(86, 32)
        Me.btnSaveHL.TabIndex = 6
        Me.btnSaveHL.Text = "Save"
        Me.btnSaveHL.UseVisualStyleBackColor = True
        AddHandler Me.btnSaveHL.Click, AddressOf Me.btnSaveHL_Click
        '
        'btnHLClose
        '
        Me.btnHLClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHLClose.Location = New System.Drawing.Point(620, 525)
        Me.btnHLClose.Name = "btnHLClose"
        Me.btnHLClose.Size = New System.Drawing.Size(86, 32)
        Me.btnHLClose.TabIndex = 5
        Me.btnHLClose.Text = "Close"
        Me.btnHLClose.UseVisualStyleBackColor = True
        '
        'frmEditHigh_Low
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(718, 569)
        Me.Controls.Add(Me.dgvHighLow)
        Me.Controls.Add(Me.btnSaveHL)
        Me.Controls.Add(Me.btnHLClose)
        Me.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEditHigh_Low"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "High / Low (Edit)"
        CType(Me.FrmPBFSBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvHighLow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FrmPBFSBindingSource As BindingSource
    Friend WithEvents dgvHighLow As DataGridView
    Friend WithEvents btnSaveHL As Button
    Friend WithEvents btnHLClose As Button
End Class
