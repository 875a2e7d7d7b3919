<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PresetsTours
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
        Me.GroupBox71 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.PresetNumberText = New System.Windows.Forms.TextBox
        Me.LearnAllPresetsButton = New System.Windows.Forms.Button
        Me.LearnPresetButton = New System.Windows.Forms.Button
        Me.PresetNumberButton = New System.Windows.Forms.Button
        Me.GotoPresetButton = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.PlayTourButton = New System.Windows.Forms.Button
        Me.Label44 = New System.Windows.Forms.Label
        Me.PatternTourNumberText = New System.Windows.Forms.TextBox
        Me.GroupBox36 = New System.Windows.Forms.GroupBox
        Me.StartTourButton = New System.Windows.Forms.Button
        Me.SetTourButton = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.PresetTourNumberText = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TourMethod1DwellText = New System.Windows.Forms.TextBox
        Me.TourMethod1PresetText = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.GroupBox39 = New System.Windows.Forms.GroupBox
        Me.TourMethod2DwellText = New System.Windows.Forms.TextBox
        Me.TourMethod2SpeedText = New System.Windows.Forms.TextBox
        Me.TourMethod2PresetText = New System.Windows.Forms.TextBox
        Me.StopRecordingTourButton = New System.Windows.Forms.Button
        Me.AddTourPointButton = New System.Windows.Forms.Button
        Me.StartRecordingTourButton = New System.Windows.Forms.Button
        Me.PTZPanel = New System.Windows.Forms.Panel
        Me.GroupBox71.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox71
        '
        Me.GroupBox71.Controls.Add(Me.Label6)
        Me.GroupBox71.Controls.Add(Me.PresetNumberText)
        Me.GroupBox71.Controls.Add(Me.LearnAllPresetsButton)
        Me.GroupBox71.Controls.Add(Me.LearnPresetButton)
        Me.GroupBox71.Controls.Add(Me.PresetNumberButton)
        Me.GroupBox71.Controls.Add(Me.GotoPresetButton)
        Me.GroupBox71.Controls.Add(Me.Label7)
        Me.GroupBox71.Location = New System.Drawing.Point(10, 220)
        Me.GroupBox71.Name = "GroupBox71"
        Me.GroupBox71.Size = New System.Drawing.Size(235, 85)
        Me.GroupBox71.TabIndex = 8
        Me.GroupBox71.TabStop = False
        Me.GroupBox71.Text = "Preset Positions"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Preset Number"
        '
        'PresetNumberText
        '
        Me.PresetNumberText.Location = New System.Drawing.Point(105, 20)
        Me.PresetNumberText.Name = "PresetNumberText"
        Me.PresetNumberText.Size = New System.Drawing.Size(35, 20)
        Me.PresetNumberText.TabIndex = 0
        Me.PresetNumberText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LearnAllPresetsButton
        '
        Me.LearnAllPresetsButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LearnAllPresetsButton.Location = New System.Drawing.Point(125, 50)
        Me.LearnAllPresetsButton.Name = "LearnAllPresetsButton"
        Me.LearnAllPresetsButton.Size = New System.Drawing.Size(100, 23)
        Me.LearnAllPresetsButton.TabIndex = 4
        Me.LearnAllPresetsButton.Text = "Learn All Presets"
        Me.LearnAllPresetsButton.UseVisualStyleBackColor = False
        '
        'LearnPresetButton
        '
        Me.LearnPresetButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LearnPresetButton.Location = New System.Drawing.Point(10, 50)
        Me.LearnPresetButton.Name = "LearnPresetButton"
        Me.LearnPresetButton.Size = New System.Drawing.Size(50, 23)
        Me.LearnPresetButton.TabIndex = 2
        Me.LearnPresetButton.Text = "Learn"
        Me.LearnPresetButton.UseVisualStyleBackColor = False
        '
        'PresetNumberButton
        '
        Me.PresetNumberButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PresetNumberButton.Location = New System.Drawing.Point(175, 20)
        Me.PresetNumberButton.Name = "PresetNumberButton"
        Me.PresetNumberButton.Size = New System.Drawing.Size(45, 20)
        Me.PresetNumberButton.TabIndex = 1
        Me.PresetNumberButton.Text = "1"
        Me.PresetNumberButton.UseVisualStyleBackColor = False
        '
        'GotoPresetButton
        '
        Me.GotoPresetButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GotoPresetButton.Location = New System.Drawing.Point(65, 50)
        Me.GotoPresetButton.Name = "GotoPresetButton"
        Me.GotoPresetButton.Size = New System.Drawing.Size(50, 23)
        Me.GotoPresetButton.TabIndex = 3
        Me.GotoPresetButton.Text = "Go To"
        Me.GotoPresetButton.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(150, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Or"
        '
        'PlayTourButton
        '
        Me.PlayTourButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PlayTourButton.Location = New System.Drawing.Point(125, 100)
        Me.PlayTourButton.Name = "PlayTourButton"
        Me.PlayTourButton.Size = New System.Drawing.Size(95, 20)
        Me.PlayTourButton.TabIndex = 7
        Me.PlayTourButton.Text = "Play Tour"
        Me.PlayTourButton.UseVisualStyleBackColor = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(5, 104)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(69, 13)
        Me.Label44.TabIndex = 16
        Me.Label44.Text = "Tour Number"
        '
        'PatternTourNumberText
        '
        Me.PatternTourNumberText.Location = New System.Drawing.Point(75, 100)
        Me.PatternTourNumberText.Name = "PatternTourNumberText"
        Me.PatternTourNumberText.Size = New System.Drawing.Size(40, 20)
        Me.PatternTourNumberText.TabIndex = 6
        Me.PatternTourNumberText.Text = "1"
        Me.PatternTourNumberText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.StartTourButton)
        Me.GroupBox36.Controls.Add(Me.SetTourButton)
        Me.GroupBox36.Controls.Add(Me.Label20)
        Me.GroupBox36.Controls.Add(Me.PresetTourNumberText)
        Me.GroupBox36.Controls.Add(Me.Label11)
        Me.GroupBox36.Controls.Add(Me.Label8)
        Me.GroupBox36.Controls.Add(Me.TourMethod1DwellText)
        Me.GroupBox36.Controls.Add(Me.TourMethod1PresetText)
        Me.GroupBox36.Location = New System.Drawing.Point(260, 0)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(230, 105)
        Me.GroupBox36.TabIndex = 0
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "Preset Tour"
        '
        'StartTourButton
        '
        Me.StartTourButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StartTourButton.Location = New System.Drawing.Point(125, 75)
        Me.StartTourButton.Name = "StartTourButton"
        Me.StartTourButton.Size = New System.Drawing.Size(95, 20)
        Me.StartTourButton.TabIndex = 4
        Me.StartTourButton.Text = "Start Tour"
        Me.StartTourButton.UseVisualStyleBackColor = False
        '
        'SetTourButton
        '
        Me.SetTourButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SetTourButton.Location = New System.Drawing.Point(55, 45)
        Me.SetTourButton.Name = "SetTourButton"
        Me.SetTourButton.Size = New System.Drawing.Size(115, 23)
        Me.SetTourButton.TabIndex = 2
        Me.SetTourButton.Text = "Program Tour"
        Me.SetTourButton.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(5, 79)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Tour Number"
        '
        'PresetTourNumberText
        '
        Me.PresetTourNumberText.Location = New System.Drawing.Point(75, 75)
        Me.PresetTourNumberText.Name = "PresetTourNumberText"
        Me.PresetTourNumberText.Size = New System.Drawing.Size(40, 20)
        Me.PresetTourNumberText.TabIndex = 3
        Me.PresetTourNumberText.Text = "1"
        Me.PresetTourNumberText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(135, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Dwell"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Presets 1 to"
        '
        'TourMethod1DwellText
        '
        Me.TourMethod1DwellText.Location = New System.Drawing.Point(170, 20)
        Me.TourMethod1DwellText.Name = "TourMethod1DwellText"
        Me.TourMethod1DwellText.Size = New System.Drawing.Size(40, 20)
        Me.TourMethod1DwellText.TabIndex = 1
        Me.TourMethod1DwellText.Text = "10"
        Me.TourMethod1DwellText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TourMethod1PresetText
        '
        Me.TourMethod1PresetText.Location = New System.Drawing.Point(80, 20)
        Me.TourMethod1PresetText.Name = "TourMethod1PresetText"
        Me.TourMethod1PresetText.Size = New System.Drawing.Size(40, 20)
        Me.TourMethod1PresetText.TabIndex = 0
        Me.TourMethod1PresetText.Text = "5"
        Me.TourMethod1PresetText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(140, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(37, 13)
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "Preset"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(140, 74)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(33, 13)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "Dwell"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(140, 49)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(38, 13)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = "Speed"
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.PlayTourButton)
        Me.GroupBox39.Controls.Add(Me.Label44)
        Me.GroupBox39.Controls.Add(Me.PatternTourNumberText)
        Me.GroupBox39.Controls.Add(Me.Label23)
        Me.GroupBox39.Controls.Add(Me.Label22)
        Me.GroupBox39.Controls.Add(Me.Label21)
        Me.GroupBox39.Controls.Add(Me.TourMethod2DwellText)
        Me.GroupBox39.Controls.Add(Me.TourMethod2SpeedText)
        Me.GroupBox39.Controls.Add(Me.TourMethod2PresetText)
        Me.GroupBox39.Controls.Add(Me.StopRecordingTourButton)
        Me.GroupBox39.Controls.Add(Me.AddTourPointButton)
        Me.GroupBox39.Controls.Add(Me.StartRecordingTourButton)
        Me.GroupBox39.Location = New System.Drawing.Point(260, 115)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(230, 130)
        Me.GroupBox39.TabIndex = 1
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "Pattern Tour"
        '
        'TourMethod2DwellText
        '
        Me.TourMethod2DwellText.Location = New System.Drawing.Point(180, 70)
        Me.TourMethod2DwellText.Name = "TourMethod2DwellText"
        Me.TourMethod2DwellText.Size = New System.Drawing.Size(40, 20)
        Me.TourMethod2DwellText.TabIndex = 5
        Me.TourMethod2DwellText.Text = "10"
        Me.TourMethod2DwellText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TourMethod2SpeedText
        '
        Me.TourMethod2SpeedText.Location = New System.Drawing.Point(180, 45)
        Me.TourMethod2SpeedText.Name = "TourMethod2SpeedText"
        Me.TourMethod2SpeedText.Size = New System.Drawing.Size(40, 20)
        Me.TourMethod2SpeedText.TabIndex = 4
        Me.TourMethod2SpeedText.Text = "128"
        Me.TourMethod2SpeedText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TourMethod2PresetText
        '
        Me.TourMethod2PresetText.Location = New System.Drawing.Point(180, 20)
        Me.TourMethod2PresetText.Name = "TourMethod2PresetText"
        Me.TourMethod2PresetText.Size = New System.Drawing.Size(40, 20)
        Me.TourMethod2PresetText.TabIndex = 3
        Me.TourMethod2PresetText.Text = "1"
        Me.TourMethod2PresetText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'StopRecordingTourButton
        '
        Me.StopRecordingTourButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StopRecordingTourButton.Location = New System.Drawing.Point(10, 69)
        Me.StopRecordingTourButton.Name = "StopRecordingTourButton"
        Me.StopRecordingTourButton.Size = New System.Drawing.Size(110, 23)
        Me.StopRecordingTourButton.TabIndex = 2
        Me.StopRecordingTourButton.Text = "Stop Recording"
        Me.StopRecordingTourButton.UseVisualStyleBackColor = False
        '
        'AddTourPointButton
        '
        Me.AddTourPointButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AddTourPointButton.Location = New System.Drawing.Point(10, 44)
        Me.AddTourPointButton.Name = "AddTourPointButton"
        Me.AddTourPointButton.Size = New System.Drawing.Size(110, 23)
        Me.AddTourPointButton.TabIndex = 1
        Me.AddTourPointButton.Text = "Add Tour Point"
        Me.AddTourPointButton.UseVisualStyleBackColor = False
        '
        'StartRecordingTourButton
        '
        Me.StartRecordingTourButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StartRecordingTourButton.Location = New System.Drawing.Point(10, 19)
        Me.StartRecordingTourButton.Name = "StartRecordingTourButton"
        Me.StartRecordingTourButton.Size = New System.Drawing.Size(110, 23)
        Me.StartRecordingTourButton.TabIndex = 0
        Me.StartRecordingTourButton.Text = "Start Recording"
        Me.StartRecordingTourButton.UseVisualStyleBackColor = False
        '
        'PTZPanel
        '
        Me.PTZPanel.Location = New System.Drawing.Point(5, 0)
        Me.PTZPanel.Name = "PTZPanel"
        Me.PTZPanel.Size = New System.Drawing.Size(245, 210)
        Me.PTZPanel.TabIndex = 10
        '
        'PresetsTours
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(500, 500)
        Me.Controls.Add(Me.GroupBox39)
        Me.Controls.Add(Me.PTZPanel)
        Me.Controls.Add(Me.GroupBox36)
        Me.Controls.Add(Me.GroupBox71)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "PresetsTours"
        Me.Text = "PresetTours"
        Me.GroupBox71.ResumeLayout(False)
        Me.GroupBox71.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox39.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox71 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PresetNumberText As System.Windows.Forms.TextBox
    Friend WithEvents LearnAllPresetsButton As System.Windows.Forms.Button
    Friend WithEvents LearnPresetButton As System.Windows.Forms.Button
    Friend WithEvents PresetNumberButton As System.Windows.Forms.Button
    Friend WithEvents GotoPresetButton As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PlayTourButton As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents PatternTourNumberText As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox36 As System.Windows.Forms.GroupBox
    Friend WithEvents StartTourButton As System.Windows.Forms.Button
    Friend WithEvents SetTourButton As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PresetTourNumberText As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TourMethod1DwellText As System.Windows.Forms.TextBox
    Friend WithEvents TourMethod1PresetText As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox
    Friend WithEvents TourMethod2DwellText As System.Windows.Forms.TextBox
    Friend WithEvents TourMethod2SpeedText As System.Windows.Forms.TextBox
    Friend WithEvents TourMethod2PresetText As System.Windows.Forms.TextBox
    Friend WithEvents StopRecordingTourButton As System.Windows.Forms.Button
    Friend WithEvents AddTourPointButton As System.Windows.Forms.Button
    Friend WithEvents StartRecordingTourButton As System.Windows.Forms.Button
    Friend WithEvents PTZPanel As System.Windows.Forms.Panel
End Class
