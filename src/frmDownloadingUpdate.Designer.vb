<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownloadingUpdate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDownloadingUpdate))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picUpdateWait = New System.Windows.Forms.PictureBox()
        Me.progressBarDownload = New System.Windows.Forms.ProgressBar()
        Me.lblDownloading = New System.Windows.Forms.Label()
        CType(Me.picUpdateWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(669, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PowerBall Filter System (Update)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picUpdateWait
        '
        Me.picUpdateWait.BackColor = System.Drawing.Color.Transparent
        Me.picUpdateWait.Image = CType(resources.GetObject("picUpdateWait.Image"), System.Drawing.Image)
        Me.picUpdateWait.Location = New System.Drawing.Point(311, 233)
        Me.picUpdateWait.Name = "picUpdateWait"
        Me.picUpdateWait.Size = New System.Drawing.Size(72, 55)
        Me.picUpdateWait.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picUpdateWait.TabIndex = 8
        Me.picUpdateWait.TabStop = False
        '
        'progressBarDownload
        '
        Me.progressBarDownload.Location = New System.Drawing.Point(18, 322)
        Me.progressBarDownload.Name = "progressBarDownload"
        Me.progressBarDownload.Size = New System.Drawing.Size(658, 22)
        Me.progressBarDownload.TabIndex = 10
        '
        'lblDownloading
        '
        Me.lblDownloading.BackColor = System.Drawing.Color.Transparent
        Me.lblDownloading.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDownloading.ForeColor = System.Drawing.Color.White
        Me.lblDownloading.Location = New System.Drawing.Point(12, 146)
        Me.lblDownloading.Name = "lblDownloading"
        Me.lblDownloading.Size = New System.Drawing.Size(669, 29)
        Me.lblDownloading.TabIndex = 11
        Me.lblDownloading.Text = "Downloading..."
        Me.lblDownloading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmDownloadingUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(693, 356)
        Me.Controls.Add(Me.lblDownloading)
        Me.Controls.Add(Me.progressBarDownload)
        Me.Controls.Add(Me.picUpdateWait)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmDownloadingUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PowerBall Filter System (Update)"
        Me.TopMost = True
        CType(Me.picUpdateWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents picUpdateWait As PictureBox
    Friend WithEvents progressBarDownload As ProgressBar
    Friend WithEvents lblDownloading As Label
End Class
