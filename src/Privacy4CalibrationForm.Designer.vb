<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Privacy4CalibrationForm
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
        Me.StageLabel = New System.Windows.Forms.Label
        Me.InstructionsLabel = New System.Windows.Forms.Label
        Me.ValueGroupBox = New System.Windows.Forms.GroupBox
        Me.ValueCombo = New System.Windows.Forms.ComboBox
        Me.SetValueButton = New System.Windows.Forms.Button
        Me.MoveGroupBox = New System.Windows.Forms.GroupBox
        Me.UpButton = New System.Windows.Forms.Button
        Me.LeftButton = New System.Windows.Forms.Button
        Me.RightButton = New System.Windows.Forms.Button
        Me.DownButton = New System.Windows.Forms.Button
        Me.ZoomInButton = New System.Windows.Forms.Button
        Me.ZoomOutButton = New System.Windows.Forms.Button
        Me.SpeedTitleLabel = New System.Windows.Forms.Label
        Me.PrivacySpeedTrackBar = New System.Windows.Forms.TrackBar
        Me.PrivacySpeedLabel = New System.Windows.Forms.Label
        Me.PreviousStageButton = New System.Windows.Forms.Button
        Me.NextStageButton = New System.Windows.Forms.Button
        Me.ValueGroupBox.SuspendLayout()
        Me.MoveGroupBox.SuspendLayout()
        CType(Me.PrivacySpeedTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StageLabel
        '
        Me.StageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StageLabel.Location = New System.Drawing.Point(10, 10)
        Me.StageLabel.Name = "StageLabel"
        Me.StageLabel.Size = New System.Drawing.Size(400, 20)
        Me.StageLabel.TabIndex = 0
        Me.StageLabel.Text = "Stage"
        '
        'InstructionsLabel
        '
        Me.InstructionsLabel.Location = New System.Drawing.Point(10, 35)
        Me.InstructionsLabel.Name = "InstructionsLabel"
        Me.InstructionsLabel.Size = New System.Drawing.Size(400, 90)
        Me.InstructionsLabel.TabIndex = 1
        '
        'ValueGroupBox
        '
        Me.ValueGroupBox.Controls.Add(Me.ValueCombo)
        Me.ValueGroupBox.Controls.Add(Me.SetValueButton)
        Me.ValueGroupBox.Location = New System.Drawing.Point(10, 130)
        Me.ValueGroupBox.Name = "ValueGroupBox"
        Me.ValueGroupBox.Size = New System.Drawing.Size(400, 50)
        Me.ValueGroupBox.TabIndex = 2
        Me.ValueGroupBox.TabStop = False
        Me.ValueGroupBox.Text = "Calibration Value"
        '
        'ValueCombo
        '
        Me.ValueCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValueCombo.FormattingEnabled = True
        Me.ValueCombo.Location = New System.Drawing.Point(10, 20)
        Me.ValueCombo.Name = "ValueCombo"
        Me.ValueCombo.Size = New System.Drawing.Size(120, 21)
        Me.ValueCombo.TabIndex = 0
        '
        'SetValueButton
        '
        Me.SetValueButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SetValueButton.Location = New System.Drawing.Point(140, 19)
        Me.SetValueButton.Name = "SetValueButton"
        Me.SetValueButton.Size = New System.Drawing.Size(75, 23)
        Me.SetValueButton.TabIndex = 1
        Me.SetValueButton.Text = "Set"
        Me.SetValueButton.UseVisualStyleBackColor = False
        '
        'MoveGroupBox
        '
        Me.MoveGroupBox.Controls.Add(Me.UpButton)
        Me.MoveGroupBox.Controls.Add(Me.LeftButton)
        Me.MoveGroupBox.Controls.Add(Me.RightButton)
        Me.MoveGroupBox.Controls.Add(Me.DownButton)
        Me.MoveGroupBox.Controls.Add(Me.ZoomInButton)
        Me.MoveGroupBox.Controls.Add(Me.ZoomOutButton)
        Me.MoveGroupBox.Controls.Add(Me.SpeedTitleLabel)
        Me.MoveGroupBox.Controls.Add(Me.PrivacySpeedTrackBar)
        Me.MoveGroupBox.Controls.Add(Me.PrivacySpeedLabel)
        Me.MoveGroupBox.Location = New System.Drawing.Point(10, 185)
        Me.MoveGroupBox.Name = "MoveGroupBox"
        Me.MoveGroupBox.Size = New System.Drawing.Size(400, 165)
        Me.MoveGroupBox.TabIndex = 3
        Me.MoveGroupBox.TabStop = False
        Me.MoveGroupBox.Text = "Move Camera"
        '
        'UpButton
        '
        Me.UpButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UpButton.Image = My.Resources.Resources.ManualUp35x35
        Me.UpButton.Location = New System.Drawing.Point(55, 20)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(45, 45)
        Me.UpButton.TabIndex = 0
        Me.UpButton.UseVisualStyleBackColor = False
        '
        'LeftButton
        '
        Me.LeftButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LeftButton.Image = My.Resources.Resources.ManualLeft35x35
        Me.LeftButton.Location = New System.Drawing.Point(10, 65)
        Me.LeftButton.Name = "LeftButton"
        Me.LeftButton.Size = New System.Drawing.Size(45, 45)
        Me.LeftButton.TabIndex = 1
        Me.LeftButton.UseVisualStyleBackColor = False
        '
        'RightButton
        '
        Me.RightButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RightButton.Image = My.Resources.Resources.ManualRight35x35
        Me.RightButton.Location = New System.Drawing.Point(100, 65)
        Me.RightButton.Name = "RightButton"
        Me.RightButton.Size = New System.Drawing.Size(45, 45)
        Me.RightButton.TabIndex = 2
        Me.RightButton.UseVisualStyleBackColor = False
        '
        'DownButton
        '
        Me.DownButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DownButton.Image = My.Resources.Resources.ManualDown35x35
        Me.DownButton.Location = New System.Drawing.Point(55, 110)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(45, 45)
        Me.DownButton.TabIndex = 3
        Me.DownButton.UseVisualStyleBackColor = False
        '
        'ZoomInButton
        '
        Me.ZoomInButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ZoomInButton.Image = My.Resources.Resources.ZoomIn24x24
        Me.ZoomInButton.Location = New System.Drawing.Point(165, 25)
        Me.ZoomInButton.Name = "ZoomInButton"
        Me.ZoomInButton.Size = New System.Drawing.Size(35, 35)
        Me.ZoomInButton.TabIndex = 4
        Me.ZoomInButton.UseVisualStyleBackColor = False
        '
        'ZoomOutButton
        '
        Me.ZoomOutButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ZoomOutButton.Image = My.Resources.Resources.ZoomOut24x24
        Me.ZoomOutButton.Location = New System.Drawing.Point(205, 25)
        Me.ZoomOutButton.Name = "ZoomOutButton"
        Me.ZoomOutButton.Size = New System.Drawing.Size(35, 35)
        Me.ZoomOutButton.TabIndex = 5
        Me.ZoomOutButton.UseVisualStyleBackColor = False
        '
        'SpeedTitleLabel
        '
        Me.SpeedTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpeedTitleLabel.Location = New System.Drawing.Point(165, 80)
        Me.SpeedTitleLabel.Name = "SpeedTitleLabel"
        Me.SpeedTitleLabel.Size = New System.Drawing.Size(50, 15)
        Me.SpeedTitleLabel.TabIndex = 6
        Me.SpeedTitleLabel.Text = "Speed"
        '
        'PrivacySpeedTrackBar
        '
        Me.PrivacySpeedTrackBar.AutoSize = False
        Me.PrivacySpeedTrackBar.Location = New System.Drawing.Point(165, 100)
        Me.PrivacySpeedTrackBar.Maximum = 100
        Me.PrivacySpeedTrackBar.Minimum = 1
        Me.PrivacySpeedTrackBar.Name = "PrivacySpeedTrackBar"
        Me.PrivacySpeedTrackBar.Size = New System.Drawing.Size(170, 30)
        Me.PrivacySpeedTrackBar.TabIndex = 7
        Me.PrivacySpeedTrackBar.TickFrequency = 5
        Me.PrivacySpeedTrackBar.Value = 50
        '
        'PrivacySpeedLabel
        '
        Me.PrivacySpeedLabel.Location = New System.Drawing.Point(340, 105)
        Me.PrivacySpeedLabel.Name = "PrivacySpeedLabel"
        Me.PrivacySpeedLabel.Size = New System.Drawing.Size(50, 15)
        Me.PrivacySpeedLabel.TabIndex = 8
        Me.PrivacySpeedLabel.Text = "50%"
        Me.PrivacySpeedLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PreviousStageButton
        '
        Me.PreviousStageButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PreviousStageButton.Location = New System.Drawing.Point(250, 360)
        Me.PreviousStageButton.Name = "PreviousStageButton"
        Me.PreviousStageButton.Size = New System.Drawing.Size(75, 23)
        Me.PreviousStageButton.TabIndex = 4
        Me.PreviousStageButton.Text = "Back"
        Me.PreviousStageButton.UseVisualStyleBackColor = False
        '
        'NextStageButton
        '
        Me.NextStageButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.NextStageButton.Location = New System.Drawing.Point(335, 360)
        Me.NextStageButton.Name = "NextStageButton"
        Me.NextStageButton.Size = New System.Drawing.Size(75, 23)
        Me.NextStageButton.TabIndex = 5
        Me.NextStageButton.Text = "Next"
        Me.NextStageButton.UseVisualStyleBackColor = False
        '
        'Privacy4CalibrationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(420, 395)
        Me.Controls.Add(Me.NextStageButton)
        Me.Controls.Add(Me.PreviousStageButton)
        Me.Controls.Add(Me.MoveGroupBox)
        Me.Controls.Add(Me.ValueGroupBox)
        Me.Controls.Add(Me.InstructionsLabel)
        Me.Controls.Add(Me.StageLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Privacy4CalibrationForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Privacy 4 Calibration"
        Me.ValueGroupBox.ResumeLayout(False)
        Me.MoveGroupBox.ResumeLayout(False)
        CType(Me.PrivacySpeedTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents StageLabel As System.Windows.Forms.Label
    Friend WithEvents InstructionsLabel As System.Windows.Forms.Label
    Friend WithEvents ValueGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ValueCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SetValueButton As System.Windows.Forms.Button
    Friend WithEvents MoveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents UpButton As System.Windows.Forms.Button
    Friend WithEvents LeftButton As System.Windows.Forms.Button
    Friend WithEvents RightButton As System.Windows.Forms.Button
    Friend WithEvents DownButton As System.Windows.Forms.Button
    Friend WithEvents ZoomInButton As System.Windows.Forms.Button
    Friend WithEvents ZoomOutButton As System.Windows.Forms.Button
    Friend WithEvents SpeedTitleLabel As System.Windows.Forms.Label
    Friend WithEvents PrivacySpeedTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents PrivacySpeedLabel As System.Windows.Forms.Label
    Friend WithEvents PreviousStageButton As System.Windows.Forms.Button
    Friend WithEvents NextStageButton As System.Windows.Forms.Button
End Class
