<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditPatternMatch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditPatternMatch))
        Me.btnPMClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.dgvPM = New System.Windows.Forms.DataGridView()
        Me.FrmPBFSBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.dgvPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrmPBFSBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnPMClose
        '
        Me.btnPMClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPMClose.Location = New System.Drawing.Point(710, 643)
        Me.btnPMClose.Name = "btnPMClose"
        Me.btnPMClose.Size = New System.Drawing.Size(98, 32)
        Me.btnPMClose.TabIndex = 1
        Me.btnPMClose.Text = "Close"
        Me.btnPMClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(12, 643)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(98, 32)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'dgvPM
        '
        Me.dgvPM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPM.Location = New System.Drawing.Point(12, 12)
        Me.dgvPM.Name = "dgvPM"
        Me.dgvPM.RowHeadersWidth = 51
        Me.dgvPM.RowTemplate.Height = 24
        Me.dgvPM.Size = New System.Drawing.Size(796, 613)
        Me.dgvPM.TabIndex = 3
        '
        'FrmPBFSBindingSource
        '
        Me.FrmPBFSBindingSource.DataSource = GetType(PB_Filter_System.FrmPBFS)
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(154, 643)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(136, 32)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Reset Default"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmEditPatternMatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 687)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.dgvPM)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnPMClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEditPatternMatch"
        Me.Text = "PowerBall Filter System (Edit Pattern Match Database)"
        CType(Me.dgvPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FrmPBFSBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPMClose As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents FrmPBFSBindingSource As BindingSource
    Friend WithEvents dgvPM As DataGridView
    Friend WithEvents Button1 As Button
End Class
