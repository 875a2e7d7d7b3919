<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MotorTestPTZ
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
        Me.GroupBox83 = New System.Windows.Forms.GroupBox()
        Me.LatchPTZCheckbox = New System.Windows.Forms.CheckBox()
        Me.MotorTestSpeedLabel = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.MotorTestPreset1Button = New System.Windows.Forms.Button()
        Me.MotorTestGoPreset1Button = New System.Windows.Forms.Button()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.MotorTestSpeedTrackBar = New System.Windows.Forms.TrackBar()
        Me.MotorTestGoPreset2Button = New System.Windows.Forms.Button()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.MotorTestLeftButton = New System.Windows.Forms.Button()
        Me.MotorTestRightButton = New System.Windows.Forms.Button()
        Me.MotorTestPreset2Button = New System.Windows.Forms.Button()
        Me.MotorTestDownButton = New System.Windows.Forms.Button()
        Me.MotorTestUpButton = New System.Windows.Forms.Button()
        Me.MotorTestStopButton = New System.Windows.Forms.Button()
        Me.GroupBox83.SuspendLayout()
        CType(Me.MotorTestSpeedTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox83
        '
        Me.GroupBox83.Controls.Add(Me.LatchPTZCheckbox)
        Me.GroupBox83.Controls.Add(Me.MotorTestSpeedLabel)
        Me.GroupBox83.Controls.Add(Me.Label76)
        Me.GroupBox83.Controls.Add(Me.MotorTestPreset1Button)
        Me.GroupBox83.Controls.Add(Me.MotorTestGoPreset1Button)
        Me.GroupBox83.Controls.Add(Me.Label71)
        Me.GroupBox83.Controls.Add(Me.MotorTestSpeedTrackBar)
        Me.GroupBox83.Controls.Add(Me.MotorTestGoPreset2Button)
        Me.GroupBox83.Controls.Add(Me.Label69)
        Me.GroupBox83.Controls.Add(Me.MotorTestLeftButton)
        Me.GroupBox83.Controls.Add(Me.MotorTestRightButton)
        Me.GroupBox83.Controls.Add(Me.MotorTestPreset2Button)
        Me.GroupBox83.Controls.Add(Me.MotorTestDownButton)
        Me.GroupBox83.Controls.Add(Me.MotorTestUpButton)
        Me.GroupBox83.Controls.Add(Me.MotorTestStopButton)
        Me.GroupBox83.Location = New System.Drawing.Point(5, 0)
        Me.GroupBox83.Name = "GroupBox83"
        Me.GroupBox83.Size = New System.Drawing.Size(185, 185)
        Me.GroupBox83.TabIndex = 2
        Me.GroupBox83.TabStop = False
        Me.GroupBox83.Text = "Manual Control"
        '
        'LatchPTZCheckbox
        '
        Me.LatchPTZCheckbox.AutoSize = True
        Me.LatchPTZCheckbox.Location = New System.Drawing.Point(10, 130)
        Me.LatchPTZCheckbox.Name = "LatchPTZCheckbox"
        Me.LatchPTZCheckbox.Size = New System.Drawing.Size(53, 17)
        Me.LatchPTZCheckbox.TabIndex = 32
        Me.LatchPTZCheckbox.Text = "Latch"
        Me.LatchPTZCheckbox.UseVisualStyleBackColor = True
        '
        'MotorTestSpeedLabel
        '
        Me.MotorTestSpeedLabel.Location = New System.Drawing.Point(150, 160)
        Me.MotorTestSpeedLabel.Name = "MotorTestSpeedLabel"
        Me.MotorTestSpeedLabel.Size = New System.Drawing.Size(30, 15)
        Me.MotorTestSpeedLabel.TabIndex = 29
        Me.MotorTestSpeedLabel.Text = "50%"
        '
        'Label76
        '
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(110, 160)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(45, 13)
        Me.Label76.TabIndex = 27
        Me.Label76.Text = "Speed"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MotorTestPreset1Button
        '
        Me.MotorTestPreset1Button.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MotorTestPreset1Button.Location = New System.Drawing.Point(10, 35)
        Me.MotorTestPreset1Button.Name = "MotorTestPreset1Button"
        Me.MotorTestPreset1Button.Size = New System.Drawing.Size(25, 20)
        Me.MotorTestPreset1Button.TabIndex = 5
        Me.MotorTestPreset1Button.Text = "1"
        Me.MotorTestPreset1Button.UseVisualStyleBackColor = False
        '
        'MotorTestGoPreset1Button
        '
        Me.MotorTestGoPreset1Button.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MotorTestGoPreset1Button.Location = New System.Drawing.Point(125, 35)
        Me.MotorTestGoPreset1Button.Name = "MotorTestGoPreset1Button"
        Me.MotorTestGoPreset1Button.Size = New System.Drawing.Size(25, 20)
        Me.MotorTestGoPreset1Button.TabIndex = 7
        Me.MotorTestGoPreset1Button.Text = "1"
        Me.MotorTestGoPreset1Button.UseVisualStyleBackColor = False
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(130, 15)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(40, 20)
        Me.Label71.TabIndex = 31
        Me.Label71.Text = "Go To"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MotorTestSpeedTrackBar
        '
        Me.MotorTestSpeedTrackBar.AutoSize = False
        Me.MotorTestSpeedTrackBar.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MotorTestSpeedTrackBar.Location = New System.Drawing.Point(5, 155)
        Me.MotorTestSpeedTrackBar.Maximum = 100
        Me.MotorTestSpeedTrackBar.Minimum = 1
        Me.MotorTestSpeedTrackBar.Name = "MotorTestSpeedTrackBar"
        Me.MotorTestSpeedTrackBar.Size = New System.Drawing.Size(110, 20)
        Me.MotorTestSpeedTrackBar.TabIndex = 9
        Me.MotorTestSpeedTrackBar.TickFrequency = 5
        Me.MotorTestSpeedTrackBar.Value = 50
        '
        'MotorTestGoPreset2Button
        '
        Me.MotorTestGoPreset2Button.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MotorTestGoPreset2Button.Location = New System.Drawing.Point(150, 35)
        Me.MotorTestGoPreset2Button.Name = "MotorTestGoPreset2Button"
        Me.MotorTestGoPreset2Button.Size = New System.Drawing.Size(25, 20)
        Me.MotorTestGoPreset2Button.TabIndex = 8
        Me.MotorTestGoPreset2Button.Text = "2"
        Me.MotorTestGoPreset2Button.UseVisualStyleBackColor = False
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(10, 15)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(45, 20)
        Me.Label69.TabIndex = 30
        Me.Label69.Text = "Learn"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MotorTestLeftButton
        '
        Me.MotorTestLeftButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MotorTestLeftButton.Image = My.Resources.ManualLeft35x35
        Me.MotorTestLeftButton.Location = New System.Drawing.Point(25, 60)
        Me.MotorTestLeftButton.Name = "MotorTestLeftButton"
        Me.MotorTestLeftButton.Size = New System.Drawing.Size(45, 45)
        Me.MotorTestLeftButton.TabIndex = 1
        Me.MotorTestLeftButton.UseVisualStyleBackColor = False
        '
        'MotorTestRightButton
        '
        Me.MotorTestRightButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MotorTestRightButton.Image = My.Resources.ManualRight35x35
        Me.MotorTestRightButton.Location = New System.Drawing.Point(115, 60)
        Me.MotorTestRightButton.Name = "MotorTestRightButton"
        Me.MotorTestRightButton.Size = New System.Drawing.Size(45, 45)
        Me.MotorTestRightButton.TabIndex = 3
        Me.MotorTestRightButton.UseVisualStyleBackColor = False
        '
        'MotorTestPreset2Button
        '
        Me.MotorTestPreset2Button.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MotorTestPreset2Button.Location = New System.Drawing.Point(35, 35)
        Me.MotorTestPreset2Button.Name = "MotorTestPreset2Button"
        Me.MotorTestPreset2Button.Size = New System.Drawing.Size(25, 20)
        Me.MotorTestPreset2Button.TabIndex = 6
        Me.MotorTestPreset2Button.Text = "2"
        Me.MotorTestPreset2Button.UseVisualStyleBackColor = False
        '
        'MotorTestDownButton
        '
        Me.MotorTestDownButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MotorTestDownButton.Image = My.Resources.ManualDown35x35
        Me.MotorTestDownButton.Location = New System.Drawing.Point(70, 105)
        Me.MotorTestDownButton.Name = "MotorTestDownButton"
        Me.MotorTestDownButton.Size = New System.Drawing.Size(45, 45)
        Me.MotorTestDownButton.TabIndex = 4
        Me.MotorTestDownButton.UseVisualStyleBackColor = False
        '
        'MotorTestUpButton
        '
        Me.MotorTestUpButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MotorTestUpButton.Image = My.Resources.ManualUp35x35
        Me.MotorTestUpButton.Location = New System.Drawing.Point(70, 15)
        Me.MotorTestUpButton.Name = "MotorTestUpButton"
        Me.MotorTestUpButton.Size = New System.Drawing.Size(45, 45)
        Me.MotorTestUpButton.TabIndex = 0
        Me.MotorTestUpButton.UseVisualStyleBackColor = False
        '
        'MotorTestStopButton
        '
        Me.MotorTestStopButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MotorTestStopButton.Image = My.Resources.ManualStop35x35
        Me.MotorTestStopButton.Location = New System.Drawing.Point(70, 60)
        Me.MotorTestStopButton.Name = "MotorTestStopButton"
        Me.MotorTestStopButton.Size = New System.Drawing.Size(45, 45)
        Me.MotorTestStopButton.TabIndex = 2
        Me.MotorTestStopButton.UseVisualStyleBackColor = False
        '
        'MotorTestPTZ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.ClientSize = New System.Drawing.Size(190, 205)
        Me.Controls.Add(Me.GroupBox83)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "MotorTestPTZ"
        Me.Text = "PotTestPTZ"
        Me.GroupBox83.ResumeLayout(False)
        Me.GroupBox83.PerformLayout()
        CType(Me.MotorTestSpeedTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox83 As System.Windows.Forms.GroupBox
    Friend WithEvents MotorTestSpeedLabel As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents MotorTestPreset1Button As System.Windows.Forms.Button
    Friend WithEvents MotorTestGoPreset1Button As System.Windows.Forms.Button
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents MotorTestSpeedTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents MotorTestGoPreset2Button As System.Windows.Forms.Button
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents MotorTestLeftButton As System.Windows.Forms.Button
    Friend WithEvents MotorTestRightButton As System.Windows.Forms.Button
    Friend WithEvents MotorTestPreset2Button As System.Windows.Forms.Button
    Friend WithEvents MotorTestDownButton As System.Windows.Forms.Button
    Friend WithEvents MotorTestUpButton As System.Windows.Forms.Button
    Friend WithEvents MotorTestStopButton As System.Windows.Forms.Button
    Friend WithEvents LatchPTZCheckbox As System.Windows.Forms.CheckBox
End Class
