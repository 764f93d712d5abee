<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewResults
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ViewResults))
        Me.DgvView_Results = New System.Windows.Forms.DataGridView()
        Me.WB1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WB2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WB3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WB4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WB5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Winnings = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PowerPlay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.DgvView_Results, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgvView_Results
        '
        Me.DgvView_Results.AllowUserToAddRows = False
        Me.DgvView_Results.AllowUserToDeleteRows = False
        Me.DgvView_Results.AllowUserToResizeColumns = False
        Me.DgvView_Results.AllowUserToResizeRows = False
        Me.DgvView_Results.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvView_Results.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvView_Results.ColumnHeadersHeight = 29
        Me.DgvView_Results.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvView_Results.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.WB1, Me.WB2, Me.WB3, Me.WB4, Me.WB5, Me.PB, Me.Winnings, Me.PowerPlay})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.NullValue = "00"
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvView_Results.DefaultCellStyle = DataGridViewCellStyle5
        Me.DgvView_Results.Location = New System.Drawing.Point(15, 14)
        Me.DgvView_Results.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DgvView_Results.Name = "DgvView_Results"
        Me.DgvView_Results.RowHeadersWidth = 51
        Me.DgvView_Results.RowTemplate.Height = 24
        Me.DgvView_Results.Size = New System.Drawing.Size(704, 565)
        Me.DgvView_Results.TabIndex = 0
        '
        'WB1
        '
        Me.WB1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.WB1.HeaderText = "WB1"
        Me.WB1.MinimumWidth = 6
        Me.WB1.Name = "WB1"
        Me.WB1.Width = 61
        '
        'WB2
        '
        Me.WB2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.WB2.HeaderText = "WB2"
        Me.WB2.MinimumWidth = 6
        Me.WB2.Name = "WB2"
        Me.WB2.Width = 61
        '
        'WB3
        '
        Me.WB3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.WB3.HeaderText = "WB3"
        Me.WB3.MinimumWidth = 6
        Me.WB3.Name = "WB3"
        Me.WB3.Width = 61
        '
        'WB4
        '
        Me.WB4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.WB4.HeaderText = "WB4"
        Me.WB4.MinimumWidth = 6
        Me.WB4.Name = "WB4"
        Me.WB4.Width = 61
        '
        'WB5
        '
        Me.WB5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.WB5.HeaderText = "WB5"
        Me.WB5.MinimumWidth = 6
        Me.WB5.Name = "WB5"
        Me.WB5.Width = 61
        '
        'PB
        '
        Me.PB.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PB.HeaderText = "PB"
        Me.PB.MinimumWidth = 6
        Me.PB.Name = "PB"
        Me.PB.Width = 50
        '
        'Winnings
        '
        Me.Winnings.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Winnings.HeaderText = "Winnings"
        Me.Winnings.MinimumWidth = 6
        Me.Winnings.Name = "Winnings"
        Me.Winnings.Width = 87
        '
        'PowerPlay
        '
        Me.PowerPlay.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PowerPlay.HeaderText = "PowerPlay"
        Me.PowerPlay.MinimumWidth = 6
        Me.PowerPlay.Name = "PowerPlay"
        Me.PowerPlay.Width = 97
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(613, 599)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 39)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ViewResults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(735, 650)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DgvView_Results)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "ViewResults"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PowerBall Filter System (View Results)"
        CType(Me.DgvView_Results, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DgvView_Results As DataGridView
    Friend WithEvents WB1 As DataGridViewTextBoxColumn
    Friend WithEvents WB2 As DataGridViewTextBoxColumn
    Friend WithEvents WB3 As DataGridViewTextBoxColumn
    Friend WithEvents WB4 As DataGridViewTextBoxColumn
    Friend WithEvents WB5 As DataGridViewTextBoxColumn
    Friend WithEvents PB As DataGridViewTextBoxColumn
    Friend WithEvents Winnings As DataGridViewTextBoxColumn
    Friend WithEvents PowerPlay As DataGridViewTextBoxColumn
    Friend WithEvents Button1 As Button
End Class
