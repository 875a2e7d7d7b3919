<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PTZControls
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
        Me.SpeedLabel = New System.Windows.Forms.Label()
        Me.SpeedTrackBar = New System.Windows.Forms.TrackBar()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.UpButton = New System.Windows.Forms.Button()
        Me.ZoomOutButton = New System.Windows.Forms.Button()
        Me.ZoomInButton = New System.Windows.Forms.Button()
        Me.StopButton = New System.Windows.Forms.Button()
        Me.DownButton = New System.Windows.Forms.Button()
        Me.RightButton = New System.Windows.Forms.Button()
        Me.LeftButton = New System.Windows.Forms.Button()
        CType(Me.SpeedTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SpeedLabel
        '
        Me.SpeedLabel.Location = New System.Drawing.Point(180, 180)
        Me.SpeedLabel.Name = "SpeedLabel"
        Me.SpeedLabel.Size = New System.Drawing.Size(50, 15)
        Me.SpeedLabel.TabIndex = 13
        Me.SpeedLabel.Text = "50%"
        Me.SpeedLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SpeedTrackBar
        '
        Me.SpeedTrackBar.AutoSize = False
        Me.SpeedTrackBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.SpeedTrackBar.Location = New System.Drawing.Point(5, 165)
        Me.SpeedTrackBar.Maximum = 100
        Me.SpeedTrackBar.Minimum = 1
        Me.SpeedTrackBar.Name = "SpeedTrackBar"
        Me.SpeedTrackBar.Size = New System.Drawing.Size(170, 30)
        Me.SpeedTrackBar.TabIndex = 7
        Me.SpeedTrackBar.TickFrequency = 5
        Me.SpeedTrackBar.Value = 50
        '
        'Label66
        '
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(180, 165)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(50, 15)
        Me.Label66.TabIndex = 9
        Me.Label66.Text = "Speed"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.SpeedLabel)
        Me.GroupBox1.Controls.Add(Me.UpButton)
        Me.GroupBox1.Controls.Add(Me.SpeedTrackBar)
        Me.GroupBox1.Controls.Add(Me.ZoomOutButton)
        Me.GroupBox1.Controls.Add(Me.ZoomInButton)
        Me.GroupBox1.Controls.Add(Me.StopButton)
        Me.GroupBox1.Controls.Add(Me.DownButton)
        Me.GroupBox1.Controls.Add(Me.Label66)
        Me.GroupBox1.Controls.Add(Me.RightButton)
        Me.GroupBox1.Controls.Add(Me.LeftButton)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(235, 205)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "PTZ Controls"
        '
        'UpButton
        '
        Me.UpButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UpButton.Image = My.Resources.Resources.ManualUp35x35
        Me.UpButton.Location = New System.Drawing.Point(95, 20)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(45, 45)
        Me.UpButton.TabIndex = 10
        Me.UpButton.UseVisualStyleBackColor = False
        '
        'ZoomOutButton
        '
        Me.ZoomOutButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ZoomOutButton.Image = My.Resources.Resources.ZoomOut24x24
        Me.ZoomOutButton.Location = New System.Drawing.Point(145, 25)
        Me.ZoomOutButton.Name = "ZoomOutButton"
        Me.ZoomOutButton.Size = New System.Drawing.Size(35, 35)
        Me.ZoomOutButton.TabIndex = 11
        Me.ZoomOutButton.UseVisualStyleBackColor = False
        '
        'ZoomInButton
        '
        Me.ZoomInButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ZoomInButton.Image = My.Resources.Resources.ZoomIn24x24
        Me.ZoomInButton.Location = New System.Drawing.Point(55, 25)
        Me.ZoomInButton.Name = "ZoomInButton"
        Me.ZoomInButton.Size = New System.Drawing.Size(35, 35)
        Me.ZoomInButton.TabIndex = 8
        Me.ZoomInButton.UseVisualStyleBackColor = False
        '
        'StopButton
        '
        Me.StopButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StopButton.Image = My.Resources.Resources.ManualStop35x35
        Me.StopButton.Location = New System.Drawing.Point(95, 65)
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(45, 45)
        Me.StopButton.TabIndex = 14
        Me.StopButton.UseVisualStyleBackColor = False
        '
        'DownButton
        '
        Me.DownButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DownButton.Image = My.Resources.Resources.ManualDown35x35
        Me.DownButton.Location = New System.Drawing.Point(95, 110)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(45, 45)
        Me.DownButton.TabIndex = 16
        Me.DownButton.UseVisualStyleBackColor = False
        '
        'RightButton
        '
        Me.RightButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RightButton.Image = My.Resources.Resources.ManualRight35x35
        Me.RightButton.Location = New System.Drawing.Point(140, 65)
        Me.RightButton.Name = "RightButton"
        Me.RightButton.Size = New System.Drawing.Size(45, 45)
        Me.RightButton.TabIndex = 15
        Me.RightButton.UseVisualStyleBackColor = False
        '
        'LeftButton
        '
        Me.LeftButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LeftButton.Image = My.Resources.Resources.ManualLeft35x35
        Me.LeftButton.Location = New System.Drawing.Point(50, 65)
        Me.LeftButton.Name = "LeftButton"
        Me.LeftButton.Size = New System.Drawing.Size(45, 45)
        Me.LeftButton.TabIndex = 12
        Me.LeftButton.UseVisualStyleBackColor = False
        '
        'PTZControls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(245, 210)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "PTZControls"
        Me.Text = "PTZControls"
        CType(Me.SpeedTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SpeedLabel As System.Windows.Forms.Label
    Friend WithEvents UpButton As System.Windows.Forms.Button
    Friend WithEvents SpeedTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents ZoomOutButton As System.Windows.Forms.Button
    Friend WithEvents ZoomInButton As System.Windows.Forms.Button
    Friend WithEvents StopButton As System.Windows.Forms.Button
    Friend WithEvents DownButton As System.Windows.Forms.Button
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents RightButton As System.Windows.Forms.Button
    Friend WithEvents LeftButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
