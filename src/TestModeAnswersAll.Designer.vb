<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TestModeAnswersAll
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
        Me.dgvTMAA = New System.Windows.Forms.DataGridView()
        Me.btnTMAAClose = New System.Windows.Forms.Button()
        Me.btnSaveTMA = New System.Windows.Forms.Button()
        CType(Me.dgvTMAA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTMAA
        '
        Me.dgvTMAA.AllowUserToAddRows = False
        Me.dgvTMAA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTMAA.Location = New System.Drawing.Point(12, 12)
        Me.dgvTMAA.Name = "dgvTMAA"
        Me.dgvTMAA.RowHeadersWidth = 51
        Me.dgvTMAA.Size = New System.Drawing.Size(1157, 677)
        Me.dgvTMAA.TabIndex = 0
        '
        'btnTMAAClose
        '
        Me.btnTMAAClose.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTMAAClose.Location = New System.Drawing.Point(1056, 711)
        Me.btnTMAAClose.Name = "btnTMAAClose"
        Me.btnTMAAClose.Size = New System.Drawing.Size(113, 42)
        Me.btnTMAAClose.TabIndex = 2
        Me.btnTMAAClose.Text = "Close"
        Me.btnTMAAClose.UseVisualStyleBackColor = True
        '
        'btnSaveTMA
        '
        Me.btnSaveTMA.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveTMA.Location = New System.Drawing.Point(12, 711)
        Me.btnSaveTMA.Name = "btnSaveTMA"
        Me.btnSaveTMA.Size = New System.Drawing.Size(113, 42)
        Me.btnSaveTMA.TabIndex = 1
        Me.btnSaveTMA.Text = "Save"
        Me.btnSaveTMA.UseVisualStyleBackColor = True
        '
        'TestModeAnswersAll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1181, 765)
        Me.Controls.Add(Me.btnSaveTMA)
        Me.Controls.Add(Me.btnTMAAClose)
        Me.Controls.Add(Me.dgvTMAA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "TestModeAnswersAll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "All Test Mode Answers"
        CType(Me.dgvTMAA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvTMAA As DataGridView
    Friend WithEvents btnTMAAClose As Button
    Friend WithEvents btnSaveTMA As Button
End Class
