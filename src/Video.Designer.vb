<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Video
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Video))
        Me.CaptureFrameButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.IPVideo = New Bosch.VideoSDK.AxCameoLib.AxCameo()
        CType(Me.IPVideo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CaptureFrameButton
        '
        Me.CaptureFrameButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CaptureFrameButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CaptureFrameButton.Image = CType(resources.GetObject("CaptureFrameButton.Image"), System.Drawing.Image)
        Me.CaptureFrameButton.Location = New System.Drawing.Point(5, 251)
        Me.CaptureFrameButton.Name = "CaptureFrameButton"
        Me.CaptureFrameButton.Size = New System.Drawing.Size(25, 25)
        Me.CaptureFrameButton.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.CaptureFrameButton, "Save Image")
        Me.CaptureFrameButton.UseVisualStyleBackColor = False
        '
        'IPVideo
        '
        Me.IPVideo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IPVideo.Enabled = True
        Me.IPVideo.Location = New System.Drawing.Point(0, 1)
        Me.IPVideo.Name = "IPVideo"
        Me.IPVideo.OcxState = CType(resources.GetObject("IPVideo.OcxState"), System.Windows.Forms.AxHost.State)
        Me.IPVideo.Size = New System.Drawing.Size(371, 280)
        Me.IPVideo.TabIndex = 16
        '
        'Video
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(371, 282)
        Me.Controls.Add(Me.CaptureFrameButton)
        Me.Controls.Add(Me.IPVideo)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MinimumSize = New System.Drawing.Size(170, 148)
        Me.Name = "Video"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Video Preview"
        CType(Me.IPVideo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CaptureFrameButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents IPVideo As Bosch.VideoSDK.AxCameoLib.AxCameo
End Class
