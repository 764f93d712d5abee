<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSetAnswersFailedCount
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetAnswersFailedCount))
        Me.dgvFailedCount = New System.Windows.Forms.DataGridView()
        Me.lblWaitSaMccf = New System.Windows.Forms.Label()
        Me.btnSAMCcFClose = New System.Windows.Forms.Button()
        Me.lblSAFC = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        CType(Me.dgvFailedCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvFailedCount
        '
        Me.dgvFailedCount.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvFailedCount.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvFailedCount.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFailedCount.Location = New System.Drawing.Point(12, 12)
        Me.dgvFailedCount.Name = "dgvFailedCount"
        Me.dgvFailedCount.RowHeadersWidth = 51
        Me.dgvFailedCount.RowTemplate.Height = 24
        Me.dgvFailedCount.Size = New System.Drawing.Size(797, 333)
        Me.dgvFailedCount.TabIndex = 1
        '
        'lblWaitSaMccf
        '
        Me.lblWaitSaMccf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWaitSaMccf.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaitSaMccf.Location = New System.Drawing.Point(182, 141)
        Me.lblWaitSaMccf.Name = "lblWaitSaMccf"
        Me.lblWaitSaMccf.Size = New System.Drawing.Size(437, 40)
        Me.lblWaitSaMccf.TabIndex = 3
        Me.lblWaitSaMccf.Text = "Please Wait..."
        Me.lblWaitSaMccf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblWaitSaMccf.Visible = False
        '
        'btnSAMCcFClose
        '
        Me.btnSAMCcFClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSAMCcFClose.Location = New System.Drawing.Point(713, 529)
        Me.btnSAMCcFClose.Name = "btnSAMCcFClose"
        Me.btnSAMCcFClose.Size = New System.Drawing.Size(96, 38)
        Me.btnSAMCcFClose.TabIndex = 4
        Me.btnSAMCcFClose.Text = "Close"
        Me.btnSAMCcFClose.UseVisualStyleBackColor = True
        '
        'lblSAFC
        '
        Me.lblSAFC.AutoSize = True
        Me.lblSAFC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAFC.Location = New System.Drawing.Point(12, 364)
        Me.lblSAFC.Name = "lblSAFC"
        Me.lblSAFC.Size = New System.Drawing.Size(733, 126)
        Me.lblSAFC.TabIndex = 5
        Me.lblSAFC.Text = resources.GetString("lblSAFC.Text")
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(12, 529)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(96, 38)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(141, 529)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(96, 38)
        Me.btnPrint.TabIndex = 7
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'frmSetAnswersFailedCount
        '
        Me.AcceptButton = Me.btnSAMCcFClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(821, 579)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblSAFC)
        Me.Controls.Add(Me.btnSAMCcFClose)
        Me.Controls.Add(Me.lblWaitSaMccf)
        Me.Controls.Add(Me.dgvFailedCount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSetAnswersFailedCount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Answers Failed Count"
        CType(Me.dgvFailedCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvFailedCount As DataGridView
    Friend WithEvents lblWaitSaMccf As Label
    Friend WithEvents btnSAMCcFClose As Button
    Friend WithEvents lblSAFC As Label
    Friend WithEvents btnSave As Button
    Friend WithEvents btnPrint As Button
End Class
