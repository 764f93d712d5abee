<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetAnswersAllFailed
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetAnswersAllFailed))
        Me.DgvSetAnswersAllFailed = New System.Windows.Forms.DataGridView()
        Me.btnSAAF = New System.Windows.Forms.Button()
        Me.lblWait_SAF = New System.Windows.Forms.Label()
        CType(Me.DgvSetAnswersAllFailed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgvSetAnswersAllFailed
        '
        Me.DgvSetAnswersAllFailed.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvSetAnswersAllFailed.Location = New System.Drawing.Point(12, 12)
        Me.DgvSetAnswersAllFailed.Name = "DgvSetAnswersAllFailed"
        Me.DgvSetAnswersAllFailed.RowHeadersWidth = 51
        Me.DgvSetAnswersAllFailed.RowTemplate.Height = 24
        Me.DgvSetAnswersAllFailed.Size = New System.Drawing.Size(1136, 601)
        Me.DgvSetAnswersAllFailed.TabIndex = 0
        '
        'btnSAAF
        '
        Me.btnSAAF.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSAAF.Location = New System.Drawing.Point(1035, 634)
        Me.btnSAAF.Name = "btnSAAF"
        Me.btnSAAF.Size = New System.Drawing.Size(113, 38)
        Me.btnSAAF.TabIndex = 1
        Me.btnSAAF.Text = "Close"
        Me.btnSAAF.UseVisualStyleBackColor = True
        '
        'lblWait_SAF
        '
        Me.lblWait_SAF.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWait_SAF.Location = New System.Drawing.Point(213, 308)
        Me.lblWait_SAF.Name = "lblWait_SAF"
        Me.lblWait_SAF.Size = New System.Drawing.Size(663, 40)
        Me.lblWait_SAF.TabIndex = 3
        Me.lblWait_SAF.Text = "Please Wait..."
        Me.lblWait_SAF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblWait_SAF.Visible = False
        '
        'frmSetAnswersAllFailed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1160, 684)
        Me.Controls.Add(Me.lblWait_SAF)
        Me.Controls.Add(Me.btnSAAF)
        Me.Controls.Add(Me.DgvSetAnswersAllFailed)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSetAnswersAllFailed"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Answers All Failed"
        CType(Me.DgvSetAnswersAllFailed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DgvSetAnswersAllFailed As DataGridView
    Friend WithEvents btnSAAF As Button
    Friend WithEvents lblWait_SAF As Label
End Class
