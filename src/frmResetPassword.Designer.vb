<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResetPassword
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResetPassword))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnResetPassword1 = New System.Windows.Forms.Button()
        Me.txtNewPassword1 = New System.Windows.Forms.TextBox()
        Me.txtConfirmPassword1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.MenuBar
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 34)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(776, 27)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = "PowerBall Filter System (Reset Password)"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnResetPassword1
        '
        Me.btnResetPassword1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetPassword1.Location = New System.Drawing.Point(634, 358)
        Me.btnResetPassword1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnResetPassword1.Name = "btnResetPassword1"
        Me.btnResetPassword1.Size = New System.Drawing.Size(154, 38)
        Me.btnResetPassword1.TabIndex = 2
        Me.btnResetPassword1.Text = "Reset Password"
        Me.btnResetPassword1.UseVisualStyleBackColor = True
        Me.btnResetPassword1.Visible = False
        '
        'txtNewPassword1
        '
        Me.txtNewPassword1.BackColor = System.Drawing.SystemColors.Info
        Me.txtNewPassword1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtNewPassword1.Location = New System.Drawing.Point(358, 316)
        Me.txtNewPassword1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtNewPassword1.Name = "txtNewPassword1"
        Me.txtNewPassword1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPassword1.Size = New System.Drawing.Size(200, 25)
        Me.txtNewPassword1.TabIndex = 3
        Me.txtNewPassword1.Visible = False
        '
        'txtConfirmPassword1
        '
        Me.txtConfirmPassword1.BackColor = System.Drawing.SystemColors.Info
        Me.txtConfirmPassword1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtConfirmPassword1.Location = New System.Drawing.Point(358, 358)
        Me.txtConfirmPassword1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtConfirmPassword1.Name = "txtConfirmPassword1"
        Me.txtConfirmPassword1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPassword1.Size = New System.Drawing.Size(200, 25)
        Me.txtConfirmPassword1.TabIndex = 4
        Me.txtConfirmPassword1.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(174, 316)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(155, 25)
        Me.TextBox2.TabIndex = 5
        Me.TextBox2.Text = "Password:"
        Me.TextBox2.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(174, 358)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(155, 25)
        Me.TextBox3.TabIndex = 6
        Me.TextBox3.Text = "Confirm Password:"
        Me.TextBox3.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(116, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(619, 76)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "We've sent a password reset link to your email. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If you don't receive it soon" & _
    ", please check your spam folder " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or reach out to our customer support at support@app-portal.example."
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(678, 401)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(110, 38)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmResetPassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.txtConfirmPassword1)
        Me.Controls.Add(Me.txtNewPassword1)
        Me.Controls.Add(Me.btnResetPassword1)
        Me.Controls.Add(Me.TextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmResetPassword"
        Me.Text = "PowerBall Filter System (Reset Password)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents btnResetPassword1 As Button
    Friend WithEvents txtNewPassword1 As TextBox
    Friend WithEvents txtConfirmPassword1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnClose As Button
    Private WithEvents txtToken As New TextBox
    Private WithEvents txtNewPassword As New TextBox
    Private WithEvents txtConfirmPassword As New TextBox
    Private WithEvents btnResetPassword As New Button
End Class
