<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetAnswersAverageAll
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetAnswersAverageAll))
        Me.btnSAFAFClose = New System.Windows.Forms.Button()
        Me.lblWaitSaA = New System.Windows.Forms.Label()
        Me.dgvAverageAll = New System.Windows.Forms.DataGridView()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        CType(Me.dgvAverageAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSAFAFClose
        '
        Me.btnSAFAFClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSAFAFClose.Location = New System.Drawing.Point(413, 696)
        Me.btnSAFAFClose.Name = "btnSAFAFClose"
        Me.btnSAFAFClose.Size = New System.Drawing.Size(96, 38)
        Me.btnSAFAFClose.TabIndex = 12
        Me.btnSAFAFClose.Text = "Close"
        Me.btnSAFAFClose.UseVisualStyleBackColor = True
        '
        'lblWaitSaA
        '
        Me.lblWaitSaA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaitSaA.Location = New System.Drawing.Point(102, 307)
        Me.lblWaitSaA.Name = "lblWaitSaA"
        Me.lblWaitSaA.Size = New System.Drawing.Size(344, 40)
        Me.lblWaitSaA.TabIndex = 11
        Me.lblWaitSaA.Text = "Please Wait..."
        Me.lblWaitSaA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblWaitSaA.Visible = False
        '
        'dgvAverageAll
        '
        Me.dgvAverageAll.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvAverageAll.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvAverageAll.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAverageAll.Location = New System.Drawing.Point(11, 13)
        Me.dgvAverageAll.Name = "dgvAverageAll"
        Me.dgvAverageAll.RowHeadersWidth = 51
        Me.dgvAverageAll.RowTemplate.Height = 24
        Me.dgvAverageAll.Size = New System.Drawing.Size(498, 662)
        Me.dgvAverageAll.TabIndex = 10
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(11, 696)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(96, 38)
        Me.btnSave.TabIndex = 13
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(150, 696)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(96, 38)
        Me.btnPrint.TabIndex = 14
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'frmSetAnswersAverageAll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(521, 746)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnSAFAFClose)
        Me.Controls.Add(Me.lblWaitSaA)
        Me.Controls.Add(Me.dgvAverageAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSetAnswersAverageAll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Answers Averages All"
        CType(Me.dgvAverageAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnSAFAFClose As Button
    Friend WithEvents lblWaitSaA As Label
    Friend WithEvents dgvAverageAll As DataGridView
    Friend WithEvents btnSave As Button
    Friend WithEvents btnPrint As Button
End Class
