<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSetAnswersFailedAverage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetAnswersFailedAverage))
        Me.lblSAFC = New System.Windows.Forms.Label()
        Me.btnSAFAFClose = New System.Windows.Forms.Button()
        Me.lblWaitSaFA = New System.Windows.Forms.Label()
        Me.dgvFailedAverage = New System.Windows.Forms.DataGridView()
        CType(Me.dgvFailedAverage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSAFC
        '
        Me.lblSAFC.AutoSize = True
        Me.lblSAFC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAFC.Location = New System.Drawing.Point(12, 364)
        Me.lblSAFC.Name = "lblSAFC"
        Me.lblSAFC.Size = New System.Drawing.Size(502, 90)
        Me.lblSAFC.TabIndex = 9
        Me.lblSAFC.Text = resources.GetString("lblSAFC.Text")
        '
        'btnSAFAFClose
        '
        Me.btnSAFAFClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSAFAFClose.Location = New System.Drawing.Point(533, 500)
        Me.btnSAFAFClose.Name = "btnSAFAFClose"
        Me.btnSAFAFClose.Size = New System.Drawing.Size(96, 38)
        Me.btnSAFAFClose.TabIndex = 8
        Me.btnSAFAFClose.Text = "Close"
        Me.btnSAFAFClose.UseVisualStyleBackColor = True
        '
        'lblWaitSaFA
        '
        Me.lblWaitSaFA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaitSaFA.Location = New System.Drawing.Point(182, 141)
        Me.lblWaitSaFA.Name = "lblWaitSaFA"
        Me.lblWaitSaFA.Size = New System.Drawing.Size(277, 40)
        Me.lblWaitSaFA.TabIndex = 7
        Me.lblWaitSaFA.Text = "Please Wait..."
        Me.lblWaitSaFA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblWaitSaFA.Visible = False
        '
        'dgvFailedAverage
        '
        Me.dgvFailedAverage.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvFailedAverage.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvFailedAverage.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFailedAverage.Location = New System.Drawing.Point(12, 12)
        Me.dgvFailedAverage.Name = "dgvFailedAverage"
        Me.dgvFailedAverage.RowHeadersWidth = 51
        Me.dgvFailedAverage.RowTemplate.Height = 24
        Me.dgvFailedAverage.Size = New System.Drawing.Size(617, 333)
        Me.dgvFailedAverage.TabIndex = 6
        '
        'frmSetAnswersFailedAverage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(643, 553)
        Me.Controls.Add(Me.lblSAFC)
        Me.Controls.Add(Me.btnSAFAFClose)
        Me.Controls.Add(Me.lblWaitSaFA)
        Me.Controls.Add(Me.dgvFailedAverage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSetAnswersFailedAverage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Answers Failed Aveage"
        CType(Me.dgvFailedAverage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblSAFC As Label
    Friend WithEvents btnSAFAFClose As Button
    Friend WithEvents lblWaitSaFA As Label
    Friend WithEvents dgvFailedAverage As DataGridView
End Class
