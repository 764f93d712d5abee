<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangeHotColdNeut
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChangeHotColdNeut))
        Me.txtBox1 = New System.Windows.Forms.TextBox()
        Me.txtBox2 = New System.Windows.Forms.TextBox()
        Me.txtBox3 = New System.Windows.Forms.TextBox()
        Me.lblHotSet = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBox4 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBox5 = New System.Windows.Forms.TextBox()
        Me.btnHCNClose = New System.Windows.Forms.Button()
        Me.btnAddRow = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnHCSaved = New System.Windows.Forms.Button()
        Me.txbHCN1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txbHCN2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txbHCN3 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txbHCN4 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txbHCN5 = New System.Windows.Forms.TextBox()
        Me.ckbEnableHCN = New System.Windows.Forms.CheckBox()
        Me.btnAutoSetHCNStats = New System.Windows.Forms.Button()
        Me.btnHCNStats = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtBox1
        '
        Me.txtBox1.Location = New System.Drawing.Point(31, 112)
        Me.txtBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtBox1.Name = "txtBox1"
        Me.txtBox1.Size = New System.Drawing.Size(100, 22)
        Me.txtBox1.TabIndex = 0
        '
        'txtBox2
        '
        Me.txtBox2.Location = New System.Drawing.Point(180, 112)
        Me.txtBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtBox2.Name = "txtBox2"
        Me.txtBox2.Size = New System.Drawing.Size(100, 22)
        Me.txtBox2.TabIndex = 1
        '
        'txtBox3
        '
        Me.txtBox3.Location = New System.Drawing.Point(337, 112)
        Me.txtBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtBox3.Name = "txtBox3"
        Me.txtBox3.Size = New System.Drawing.Size(100, 22)
        Me.txtBox3.TabIndex = 2
        '
        'lblHotSet
        '
        Me.lblHotSet.AutoSize = True
        Me.lblHotSet.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHotSet.Location = New System.Drawing.Point(28, 81)
        Me.lblHotSet.Name = "lblHotSet"
        Me.lblHotSet.Size = New System.Drawing.Size(92, 16)
        Me.lblHotSet.TabIndex = 3
        Me.lblHotSet.Text = "First Number:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(28, 271)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(359, 380)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(177, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Second Number:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(333, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Third Number:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(485, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Forth Number:"
        '
        'txtBox4
        '
        Me.txtBox4.Location = New System.Drawing.Point(489, 112)
        Me.txtBox4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtBox4.Name = "txtBox4"
        Me.txtBox4.Size = New System.Drawing.Size(100, 22)
        Me.txtBox4.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(629, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Fifth Number:"
        '
        'txtBox5
        '
        Me.txtBox5.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtBox5.Location = New System.Drawing.Point(633, 112)
        Me.txtBox5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtBox5.Name = "txtBox5"
        Me.txtBox5.Size = New System.Drawing.Size(100, 22)
        Me.txtBox5.TabIndex = 4
        '
        'btnHCNClose
        '
        Me.btnHCNClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHCNClose.Location = New System.Drawing.Point(697, 666)
        Me.btnHCNClose.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnHCNClose.Name = "btnHCNClose"
        Me.btnHCNClose.Size = New System.Drawing.Size(91, 37)
        Me.btnHCNClose.TabIndex = 13
        Me.btnHCNClose.Text = "Close"
        Me.btnHCNClose.UseVisualStyleBackColor = True
        '
        'btnAddRow
        '
        Me.btnAddRow.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddRow.Location = New System.Drawing.Point(566, 256)
        Me.btnAddRow.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnAddRow.Name = "btnAddRow"
        Me.btnAddRow.Size = New System.Drawing.Size(168, 32)
        Me.btnAddRow.TabIndex = 10
        Me.btnAddRow.Text = "Add Save Rows"
        Me.btnAddRow.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkRed
        Me.Label6.Location = New System.Drawing.Point(28, 675)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(288, 19)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Key: 1 = Hot / 2 = Cold / 0 = Neutral"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(133, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(533, 24)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "PowerBall Filter System (Set Hot/Cold/Neutral) Answers"
        '
        'btnHCSaved
        '
        Me.btnHCSaved.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHCSaved.Location = New System.Drawing.Point(565, 308)
        Me.btnHCSaved.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnHCSaved.Name = "btnHCSaved"
        Me.btnHCSaved.Size = New System.Drawing.Size(168, 31)
        Me.btnHCSaved.TabIndex = 11
        Me.btnHCSaved.Text = "View / Edit List"
        Me.btnHCSaved.UseVisualStyleBackColor = True
        '
        'txbHCN1
        '
        Me.txbHCN1.Location = New System.Drawing.Point(28, 174)
        Me.txbHCN1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txbHCN1.Name = "txbHCN1"
        Me.txbHCN1.Size = New System.Drawing.Size(100, 22)
        Me.txbHCN1.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(28, 146)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(115, 16)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Hot/Cold/Neutral:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(177, 146)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 16)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Hot/Cold/Neutral:"
        '
        'txbHCN2
        '
        Me.txbHCN2.Location = New System.Drawing.Point(177, 174)
        Me.txbHCN2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txbHCN2.Name = "txbHCN2"
        Me.txbHCN2.Size = New System.Drawing.Size(100, 22)
        Me.txbHCN2.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(333, 146)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(115, 16)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Hot/Cold/Neutral:"
        '
        'txbHCN3
        '
        Me.txbHCN3.Location = New System.Drawing.Point(333, 174)
        Me.txbHCN3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txbHCN3.Name = "txbHCN3"
        Me.txbHCN3.Size = New System.Drawing.Size(100, 22)
        Me.txbHCN3.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(489, 146)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(115, 16)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Hot/Cold/Neutral:"
        '
        'txbHCN4
        '
        Me.txbHCN4.Location = New System.Drawing.Point(489, 174)
        Me.txbHCN4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txbHCN4.Name = "txbHCN4"
        Me.txbHCN4.Size = New System.Drawing.Size(100, 22)
        Me.txbHCN4.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(629, 146)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(115, 16)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Hot/Cold/Neutral:"
        '
        'txbHCN5
        '
        Me.txbHCN5.Location = New System.Drawing.Point(629, 174)
        Me.txbHCN5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txbHCN5.Name = "txbHCN5"
        Me.txbHCN5.Size = New System.Drawing.Size(100, 22)
        Me.txbHCN5.TabIndex = 9
        '
        'ckbEnableHCN
        '
        Me.ckbEnableHCN.AutoSize = True
        Me.ckbEnableHCN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbEnableHCN.Location = New System.Drawing.Point(31, 214)
        Me.ckbEnableHCN.Name = "ckbEnableHCN"
        Me.ckbEnableHCN.Size = New System.Drawing.Size(461, 22)
        Me.ckbEnableHCN.TabIndex = 12
        Me.ckbEnableHCN.Text = "Enable Hot/Cold/Neutral (Custom List) in Filter 25 (Hot / Cold)"
        Me.ckbEnableHCN.UseVisualStyleBackColor = True
        '
        'btnAutoSetHCNStats
        '
        Me.btnAutoSetHCNStats.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutoSetHCNStats.Location = New System.Drawing.Point(565, 360)
        Me.btnAutoSetHCNStats.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnAutoSetHCNStats.Name = "btnAutoSetHCNStats"
        Me.btnAutoSetHCNStats.Size = New System.Drawing.Size(168, 31)
        Me.btnAutoSetHCNStats.TabIndex = 26
        Me.btnAutoSetHCNStats.Text = "Auto Set (Stats)"
        Me.btnAutoSetHCNStats.UseVisualStyleBackColor = True
        '
        'btnHCNStats
        '
        Me.btnHCNStats.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHCNStats.Location = New System.Drawing.Point(538, 415)
        Me.btnHCNStats.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnHCNStats.Name = "btnHCNStats"
        Me.btnHCNStats.Size = New System.Drawing.Size(228, 31)
        Me.btnHCNStats.TabIndex = 27
        Me.btnHCNStats.Text = "Hot/Cold/Neutral (Stats)"
        Me.btnHCNStats.UseVisualStyleBackColor = True
        AddHandler Me.btnHCNStats.Click, AddressOf Me.btnHCNStats_Click
        '
        'frmChangeHotColdNeut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 714)
        Me.Controls.Add(Me.btnHCNStats)
        Me.Controls.Add(Me.btnAutoSetHCNStats)
        Me.Controls.Add(Me.ckbEnableHCN)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txbHCN5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txbHCN4)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txbHCN3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txbHCN2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txbHCN1)
        Me.Controls.Add(Me.btnHCSaved)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnAddRow)
        Me.Controls.Add(Me.btnHCNClose)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtBox5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtBox4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblHotSet)
        Me.Controls.Add(Me.txtBox3)
        Me.Controls.Add(Me.txtBox2)
        Me.Controls.Add(Me.txtBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "frmChangeHotColdNeut"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set (Hot/Cold/Neutral Answers)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtBox1 As TextBox
    Friend WithEvents txtBox2 As TextBox
    Friend WithEvents txtBox3 As TextBox
    Friend WithEvents lblHotSet As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtBox4 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtBox5 As TextBox
    Friend WithEvents btnHCNClose As Button
    Friend WithEvents btnAddRow As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents btnHCSaved As Button
    Friend WithEvents txbHCN1 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents txbHCN2 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txbHCN3 As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txbHCN4 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txbHCN5 As TextBox
    Friend WithEvents ckbEnableHCN As CheckBox
    Friend WithEvents btnAutoSetHCNStats As Button
    Friend WithEvents btnHCNStats As Button
End Class
