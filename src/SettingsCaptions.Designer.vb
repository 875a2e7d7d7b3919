<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsCaptions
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
        Me.GroupBox92 = New System.Windows.Forms.GroupBox()
        Me.SetDefaultCapButton = New System.Windows.Forms.Button()
        Me.GroupBox79 = New System.Windows.Forms.GroupBox()
        Me.ToggleCaptionsButton = New System.Windows.Forms.Button()
        Me.ToggleCaptionModeButton = New System.Windows.Forms.Button()
        Me.GroupBox33 = New System.Windows.Forms.GroupBox()
        Me.CaptionText = New System.Windows.Forms.TextBox()
        Me.GroupBox35 = New System.Windows.Forms.GroupBox()
        Me.CaptionColourBlueRadio = New System.Windows.Forms.RadioButton()
        Me.CaptionColourGreenRadio = New System.Windows.Forms.RadioButton()
        Me.CaptionColourCyanRadio = New System.Windows.Forms.RadioButton()
        Me.CaptionColourRedRadio = New System.Windows.Forms.RadioButton()
        Me.CaptionColourPurpleRadio = New System.Windows.Forms.RadioButton()
        Me.CaptionColourYellowRadio = New System.Windows.Forms.RadioButton()
        Me.CaptionColourWhiteRadio = New System.Windows.Forms.RadioButton()
        Me.GroupBox34 = New System.Windows.Forms.GroupBox()
        Me.CaptionLocationBottomRightRadio = New System.Windows.Forms.RadioButton()
        Me.CaptionLocationBottomMiddleRadio = New System.Windows.Forms.RadioButton()
        Me.CaptionLocationBottomLeftRadio = New System.Windows.Forms.RadioButton()
        Me.CaptionLocationCentreRightRadio = New System.Windows.Forms.RadioButton()
        Me.CaptionLocationCentreMiddleRadio = New System.Windows.Forms.RadioButton()
        Me.CaptionLocationCentreLeftRadio = New System.Windows.Forms.RadioButton()
        Me.CaptionLocationTopRightRadio = New System.Windows.Forms.RadioButton()
        Me.CaptionLocationTopMiddleRadio = New System.Windows.Forms.RadioButton()
        Me.CaptionLocationTopLeftRadio = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox38 = New System.Windows.Forms.GroupBox()
        Me.SetPresetCapButton = New System.Windows.Forms.Button()
        Me.PresetCaptionNoText = New System.Windows.Forms.TextBox()
        Me.SetAllPresetCapButton = New System.Windows.Forms.Button()
        Me.ClearAllPresetCapButton = New System.Windows.Forms.Button()
        Me.GroupBox37 = New System.Windows.Forms.GroupBox()
        Me.SectorNoText = New System.Windows.Forms.TextBox()
        Me.SectorStartText = New System.Windows.Forms.TextBox()
        Me.SectorCaptionsBasicSetup = New System.Windows.Forms.Button()
        Me.SetSectorInfoButton = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.SectorEndText = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox92.SuspendLayout()
        Me.GroupBox79.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox92
        '
        Me.GroupBox92.Controls.Add(Me.SetDefaultCapButton)
        Me.GroupBox92.Location = New System.Drawing.Point(10, 225)
        Me.GroupBox92.Name = "GroupBox92"
        Me.GroupBox92.Size = New System.Drawing.Size(230, 55)
        Me.GroupBox92.TabIndex = 7
        Me.GroupBox92.TabStop = False
        Me.GroupBox92.Text = "Default Caption"
        '
        'SetDefaultCapButton
        '
        Me.SetDefaultCapButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SetDefaultCapButton.Location = New System.Drawing.Point(30, 20)
        Me.SetDefaultCapButton.Name = "SetDefaultCapButton"
        Me.SetDefaultCapButton.Size = New System.Drawing.Size(170, 23)
        Me.SetDefaultCapButton.TabIndex = 0
        Me.SetDefaultCapButton.Text = "Set Default Caption"
        Me.SetDefaultCapButton.UseVisualStyleBackColor = False
        '
        'GroupBox79
        '
        Me.GroupBox79.Controls.Add(Me.ToggleCaptionsButton)
        Me.GroupBox79.Controls.Add(Me.ToggleCaptionModeButton)
        Me.GroupBox79.Location = New System.Drawing.Point(10, 140)
        Me.GroupBox79.Name = "GroupBox79"
        Me.GroupBox79.Size = New System.Drawing.Size(230, 80)
        Me.GroupBox79.TabIndex = 6
        Me.GroupBox79.TabStop = False
        Me.GroupBox79.Text = "Caption Settings"
        '
        'ToggleCaptionsButton
        '
        Me.ToggleCaptionsButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToggleCaptionsButton.Location = New System.Drawing.Point(30, 20)
        Me.ToggleCaptionsButton.Name = "ToggleCaptionsButton"
        Me.ToggleCaptionsButton.Size = New System.Drawing.Size(170, 23)
        Me.ToggleCaptionsButton.TabIndex = 0
        Me.ToggleCaptionsButton.Text = "Toggle Captions On / Off"
        Me.ToggleCaptionsButton.UseVisualStyleBackColor = False
        '
        'ToggleCaptionModeButton
        '
        Me.ToggleCaptionModeButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToggleCaptionModeButton.Location = New System.Drawing.Point(30, 45)
        Me.ToggleCaptionModeButton.Name = "ToggleCaptionModeButton"
        Me.ToggleCaptionModeButton.Size = New System.Drawing.Size(170, 23)
        Me.ToggleCaptionModeButton.TabIndex = 1
        Me.ToggleCaptionModeButton.Text = "Toggle Sector / Preset"
        Me.ToggleCaptionModeButton.UseVisualStyleBackColor = False
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.CaptionText)
        Me.GroupBox33.Controls.Add(Me.GroupBox35)
        Me.GroupBox33.Controls.Add(Me.GroupBox34)
        Me.GroupBox33.Controls.Add(Me.Label13)
        Me.GroupBox33.Location = New System.Drawing.Point(10, 0)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(230, 135)
        Me.GroupBox33.TabIndex = 5
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "Caption "
        '
        'CaptionText
        '
        Me.CaptionText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CaptionText.Location = New System.Drawing.Point(65, 15)
        Me.CaptionText.MaxLength = 20
        Me.CaptionText.Name = "CaptionText"
        Me.CaptionText.Size = New System.Drawing.Size(150, 20)
        Me.CaptionText.TabIndex = 0
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.CaptionColourBlueRadio)
        Me.GroupBox35.Controls.Add(Me.CaptionColourGreenRadio)
        Me.GroupBox35.Controls.Add(Me.CaptionColourCyanRadio)
        Me.GroupBox35.Controls.Add(Me.CaptionColourRedRadio)
        Me.GroupBox35.Controls.Add(Me.CaptionColourPurpleRadio)
        Me.GroupBox35.Controls.Add(Me.CaptionColourYellowRadio)
        Me.GroupBox35.Controls.Add(Me.CaptionColourWhiteRadio)
        Me.GroupBox35.Location = New System.Drawing.Point(90, 45)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(130, 80)
        Me.GroupBox35.TabIndex = 2
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "Colour"
        '
        'CaptionColourBlueRadio
        '
        Me.CaptionColourBlueRadio.AutoSize = True
        Me.CaptionColourBlueRadio.Location = New System.Drawing.Point(70, 45)
        Me.CaptionColourBlueRadio.Name = "CaptionColourBlueRadio"
        Me.CaptionColourBlueRadio.Size = New System.Drawing.Size(46, 17)
        Me.CaptionColourBlueRadio.TabIndex = 6
        Me.CaptionColourBlueRadio.TabStop = True
        Me.CaptionColourBlueRadio.Text = "Blue"
        Me.CaptionColourBlueRadio.UseVisualStyleBackColor = True
        '
        'CaptionColourGreenRadio
        '
        Me.CaptionColourGreenRadio.AutoSize = True
        Me.CaptionColourGreenRadio.Location = New System.Drawing.Point(70, 30)
        Me.CaptionColourGreenRadio.Name = "CaptionColourGreenRadio"
        Me.CaptionColourGreenRadio.Size = New System.Drawing.Size(54, 17)
        Me.CaptionColourGreenRadio.TabIndex = 5
        Me.CaptionColourGreenRadio.TabStop = True
        Me.CaptionColourGreenRadio.Text = "Green"
        Me.CaptionColourGreenRadio.UseVisualStyleBackColor = True
        '
        'CaptionColourCyanRadio
        '
        Me.CaptionColourCyanRadio.AutoSize = True
        Me.CaptionColourCyanRadio.Location = New System.Drawing.Point(70, 15)
        Me.CaptionColourCyanRadio.Name = "CaptionColourCyanRadio"
        Me.CaptionColourCyanRadio.Size = New System.Drawing.Size(49, 17)
        Me.CaptionColourCyanRadio.TabIndex = 4
        Me.CaptionColourCyanRadio.TabStop = True
        Me.CaptionColourCyanRadio.Text = "Cyan"
        Me.CaptionColourCyanRadio.UseVisualStyleBackColor = True
        '
        'CaptionColourRedRadio
        '
        Me.CaptionColourRedRadio.AutoSize = True
        Me.CaptionColourRedRadio.Location = New System.Drawing.Point(10, 60)
        Me.CaptionColourRedRadio.Name = "CaptionColourRedRadio"
        Me.CaptionColourRedRadio.Size = New System.Drawing.Size(45, 17)
        Me.CaptionColourRedRadio.TabIndex = 3
        Me.CaptionColourRedRadio.TabStop = True
        Me.CaptionColourRedRadio.Text = "Red"
        Me.CaptionColourRedRadio.UseVisualStyleBackColor = True
        '
        'CaptionColourPurpleRadio
        '
        Me.CaptionColourPurpleRadio.AutoSize = True
        Me.CaptionColourPurpleRadio.Location = New System.Drawing.Point(10, 45)
        Me.CaptionColourPurpleRadio.Name = "CaptionColourPurpleRadio"
        Me.CaptionColourPurpleRadio.Size = New System.Drawing.Size(55, 17)
        Me.CaptionColourPurpleRadio.TabIndex = 2
        Me.CaptionColourPurpleRadio.TabStop = True
        Me.CaptionColourPurpleRadio.Text = "Purple"
        Me.CaptionColourPurpleRadio.UseVisualStyleBackColor = True
        '
        'CaptionColourYellowRadio
        '
        Me.CaptionColourYellowRadio.AutoSize = True
        Me.CaptionColourYellowRadio.Location = New System.Drawing.Point(10, 30)
        Me.CaptionColourYellowRadio.Name = "CaptionColourYellowRadio"
        Me.CaptionColourYellowRadio.Size = New System.Drawing.Size(56, 17)
        Me.CaptionColourYellowRadio.TabIndex = 1
        Me.CaptionColourYellowRadio.TabStop = True
        Me.CaptionColourYellowRadio.Text = "Yellow"
        Me.CaptionColourYellowRadio.UseVisualStyleBackColor = True
        '
        'CaptionColourWhiteRadio
        '
        Me.CaptionColourWhiteRadio.AutoSize = True
        Me.CaptionColourWhiteRadio.Location = New System.Drawing.Point(10, 15)
        Me.CaptionColourWhiteRadio.Name = "CaptionColourWhiteRadio"
        Me.CaptionColourWhiteRadio.Size = New System.Drawing.Size(53, 17)
        Me.CaptionColourWhiteRadio.TabIndex = 0
        Me.CaptionColourWhiteRadio.TabStop = True
        Me.CaptionColourWhiteRadio.Text = "White"
        Me.CaptionColourWhiteRadio.UseVisualStyleBackColor = True
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.CaptionLocationBottomRightRadio)
        Me.GroupBox34.Controls.Add(Me.CaptionLocationBottomMiddleRadio)
        Me.GroupBox34.Controls.Add(Me.CaptionLocationBottomLeftRadio)
        Me.GroupBox34.Controls.Add(Me.CaptionLocationCentreRightRadio)
        Me.GroupBox34.Controls.Add(Me.CaptionLocationCentreMiddleRadio)
        Me.GroupBox34.Controls.Add(Me.CaptionLocationCentreLeftRadio)
        Me.GroupBox34.Controls.Add(Me.CaptionLocationTopRightRadio)
        Me.GroupBox34.Controls.Add(Me.CaptionLocationTopMiddleRadio)
        Me.GroupBox34.Controls.Add(Me.CaptionLocationTopLeftRadio)
        Me.GroupBox34.Location = New System.Drawing.Point(10, 45)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(70, 80)
        Me.GroupBox34.TabIndex = 1
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "Location"
        '
        'CaptionLocationBottomRightRadio
        '
        Me.CaptionLocationBottomRightRadio.AutoSize = True
        Me.CaptionLocationBottomRightRadio.Location = New System.Drawing.Point(50, 60)
        Me.CaptionLocationBottomRightRadio.Name = "CaptionLocationBottomRightRadio"
        Me.CaptionLocationBottomRightRadio.Size = New System.Drawing.Size(14, 13)
        Me.CaptionLocationBottomRightRadio.TabIndex = 8
        Me.CaptionLocationBottomRightRadio.UseVisualStyleBackColor = True
        '
        'CaptionLocationBottomMiddleRadio
        '
        Me.CaptionLocationBottomMiddleRadio.AutoSize = True
        Me.CaptionLocationBottomMiddleRadio.Location = New System.Drawing.Point(30, 60)
        Me.CaptionLocationBottomMiddleRadio.Name = "CaptionLocationBottomMiddleRadio"
        Me.CaptionLocationBottomMiddleRadio.Size = New System.Drawing.Size(14, 13)
        Me.CaptionLocationBottomMiddleRadio.TabIndex = 7
        Me.CaptionLocationBottomMiddleRadio.UseVisualStyleBackColor = True
        '
        'CaptionLocationBottomLeftRadio
        '
        Me.CaptionLocationBottomLeftRadio.AutoSize = True
        Me.CaptionLocationBottomLeftRadio.Location = New System.Drawing.Point(10, 60)
        Me.CaptionLocationBottomLeftRadio.Name = "CaptionLocationBottomLeftRadio"
        Me.CaptionLocationBottomLeftRadio.Size = New System.Drawing.Size(14, 13)
        Me.CaptionLocationBottomLeftRadio.TabIndex = 6
        Me.CaptionLocationBottomLeftRadio.UseVisualStyleBackColor = True
        '
        'CaptionLocationCentreRightRadio
        '
        Me.CaptionLocationCentreRightRadio.AutoSize = True
        Me.CaptionLocationCentreRightRadio.Location = New System.Drawing.Point(50, 40)
        Me.CaptionLocationCentreRightRadio.Name = "CaptionLocationCentreRightRadio"
        Me.CaptionLocationCentreRightRadio.Size = New System.Drawing.Size(14, 13)
        Me.CaptionLocationCentreRightRadio.TabIndex = 5
        Me.CaptionLocationCentreRightRadio.UseVisualStyleBackColor = True
        '
        'CaptionLocationCentreMiddleRadio
        '
        Me.CaptionLocationCentreMiddleRadio.AutoSize = True
        Me.CaptionLocationCentreMiddleRadio.Location = New System.Drawing.Point(30, 40)
        Me.CaptionLocationCentreMiddleRadio.Name = "CaptionLocationCentreMiddleRadio"
        Me.CaptionLocationCentreMiddleRadio.Size = New System.Drawing.Size(14, 13)
        Me.CaptionLocationCentreMiddleRadio.TabIndex = 4
        Me.CaptionLocationCentreMiddleRadio.UseVisualStyleBackColor = True
        '
        'CaptionLocationCentreLeftRadio
        '
        Me.CaptionLocationCentreLeftRadio.AutoSize = True
        Me.CaptionLocationCentreLeftRadio.Location = New System.Drawing.Point(10, 40)
        Me.CaptionLocationCentreLeftRadio.Name = "CaptionLocationCentreLeftRadio"
        Me.CaptionLocationCentreLeftRadio.Size = New System.Drawing.Size(14, 13)
        Me.CaptionLocationCentreLeftRadio.TabIndex = 3
        Me.CaptionLocationCentreLeftRadio.UseVisualStyleBackColor = True
        '
        'CaptionLocationTopRightRadio
        '
        Me.CaptionLocationTopRightRadio.AutoSize = True
        Me.CaptionLocationTopRightRadio.Location = New System.Drawing.Point(50, 20)
        Me.CaptionLocationTopRightRadio.Name = "CaptionLocationTopRightRadio"
        Me.CaptionLocationTopRightRadio.Size = New System.Drawing.Size(14, 13)
        Me.CaptionLocationTopRightRadio.TabIndex = 2
        Me.CaptionLocationTopRightRadio.UseVisualStyleBackColor = True
        '
        'CaptionLocationTopMiddleRadio
        '
        Me.CaptionLocationTopMiddleRadio.AutoSize = True
        Me.CaptionLocationTopMiddleRadio.Checked = True
        Me.CaptionLocationTopMiddleRadio.Location = New System.Drawing.Point(30, 20)
        Me.CaptionLocationTopMiddleRadio.Name = "CaptionLocationTopMiddleRadio"
        Me.CaptionLocationTopMiddleRadio.Size = New System.Drawing.Size(14, 13)
        Me.CaptionLocationTopMiddleRadio.TabIndex = 1
        Me.CaptionLocationTopMiddleRadio.TabStop = True
        Me.CaptionLocationTopMiddleRadio.UseVisualStyleBackColor = True
        '
        'CaptionLocationTopLeftRadio
        '
        Me.CaptionLocationTopLeftRadio.AutoSize = True
        Me.CaptionLocationTopLeftRadio.Location = New System.Drawing.Point(10, 20)
        Me.CaptionLocationTopLeftRadio.Name = "CaptionLocationTopLeftRadio"
        Me.CaptionLocationTopLeftRadio.Size = New System.Drawing.Size(14, 13)
        Me.CaptionLocationTopLeftRadio.TabIndex = 0
        Me.CaptionLocationTopLeftRadio.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(15, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Caption"
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.SetPresetCapButton)
        Me.GroupBox38.Controls.Add(Me.PresetCaptionNoText)
        Me.GroupBox38.Controls.Add(Me.SetAllPresetCapButton)
        Me.GroupBox38.Controls.Add(Me.ClearAllPresetCapButton)
        Me.GroupBox38.Location = New System.Drawing.Point(255, 0)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(195, 105)
        Me.GroupBox38.TabIndex = 8
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "Preset Captions"
        '
        'SetPresetCapButton
        '
        Me.SetPresetCapButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SetPresetCapButton.Location = New System.Drawing.Point(10, 20)
        Me.SetPresetCapButton.Name = "SetPresetCapButton"
        Me.SetPresetCapButton.Size = New System.Drawing.Size(130, 23)
        Me.SetPresetCapButton.TabIndex = 0
        Me.SetPresetCapButton.Text = "Set Preset Caption"
        Me.SetPresetCapButton.UseVisualStyleBackColor = False
        '
        'PresetCaptionNoText
        '
        Me.PresetCaptionNoText.Location = New System.Drawing.Point(150, 21)
        Me.PresetCaptionNoText.Name = "PresetCaptionNoText"
        Me.PresetCaptionNoText.Size = New System.Drawing.Size(35, 20)
        Me.PresetCaptionNoText.TabIndex = 1
        '
        'SetAllPresetCapButton
        '
        Me.SetAllPresetCapButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SetAllPresetCapButton.Location = New System.Drawing.Point(10, 45)
        Me.SetAllPresetCapButton.Name = "SetAllPresetCapButton"
        Me.SetAllPresetCapButton.Size = New System.Drawing.Size(175, 23)
        Me.SetAllPresetCapButton.TabIndex = 2
        Me.SetAllPresetCapButton.Text = "Set All Preset Captions 1 to 64"
        Me.SetAllPresetCapButton.UseVisualStyleBackColor = False
        '
        'ClearAllPresetCapButton
        '
        Me.ClearAllPresetCapButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClearAllPresetCapButton.Location = New System.Drawing.Point(10, 70)
        Me.ClearAllPresetCapButton.Name = "ClearAllPresetCapButton"
        Me.ClearAllPresetCapButton.Size = New System.Drawing.Size(175, 23)
        Me.ClearAllPresetCapButton.TabIndex = 3
        Me.ClearAllPresetCapButton.Text = "Blank All Preset Captions 1 to 64"
        Me.ClearAllPresetCapButton.UseVisualStyleBackColor = False
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.SectorNoText)
        Me.GroupBox37.Controls.Add(Me.SectorStartText)
        Me.GroupBox37.Controls.Add(Me.SectorCaptionsBasicSetup)
        Me.GroupBox37.Controls.Add(Me.SetSectorInfoButton)
        Me.GroupBox37.Controls.Add(Me.Label16)
        Me.GroupBox37.Controls.Add(Me.SectorEndText)
        Me.GroupBox37.Controls.Add(Me.Label15)
        Me.GroupBox37.Controls.Add(Me.Label14)
        Me.GroupBox37.Location = New System.Drawing.Point(255, 115)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(195, 165)
        Me.GroupBox37.TabIndex = 9
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "Sector Captions"
        '
        'SectorNoText
        '
        Me.SectorNoText.Location = New System.Drawing.Point(10, 25)
        Me.SectorNoText.Name = "SectorNoText"
        Me.SectorNoText.Size = New System.Drawing.Size(45, 20)
        Me.SectorNoText.TabIndex = 0
        '
        'SectorStartText
        '
        Me.SectorStartText.Location = New System.Drawing.Point(10, 50)
        Me.SectorStartText.Name = "SectorStartText"
        Me.SectorStartText.Size = New System.Drawing.Size(45, 20)
        Me.SectorStartText.TabIndex = 1
        '
        'SectorCaptionsBasicSetup
        '
        Me.SectorCaptionsBasicSetup.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SectorCaptionsBasicSetup.Location = New System.Drawing.Point(10, 130)
        Me.SectorCaptionsBasicSetup.Name = "SectorCaptionsBasicSetup"
        Me.SectorCaptionsBasicSetup.Size = New System.Drawing.Size(175, 23)
        Me.SectorCaptionsBasicSetup.TabIndex = 4
        Me.SectorCaptionsBasicSetup.Text = "Basic N, E, S, W Setup"
        Me.SectorCaptionsBasicSetup.UseVisualStyleBackColor = False
        '
        'SetSectorInfoButton
        '
        Me.SetSectorInfoButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SetSectorInfoButton.Location = New System.Drawing.Point(10, 105)
        Me.SetSectorInfoButton.Name = "SetSectorInfoButton"
        Me.SetSectorInfoButton.Size = New System.Drawing.Size(175, 23)
        Me.SetSectorInfoButton.TabIndex = 3
        Me.SetSectorInfoButton.Text = "Set Sector Info"
        Me.SetSectorInfoButton.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(65, 79)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(102, 13)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Sector End (0 to 63)"
        '
        'SectorEndText
        '
        Me.SectorEndText.Location = New System.Drawing.Point(10, 75)
        Me.SectorEndText.Name = "SectorEndText"
        Me.SectorEndText.Size = New System.Drawing.Size(45, 20)
        Me.SectorEndText.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(65, 54)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(105, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Sector Start (0 to 63)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(65, 29)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(125, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Caption Number (1 to 64)"
        '
        'SettingsCaptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(500, 500)
        Me.Controls.Add(Me.GroupBox92)
        Me.Controls.Add(Me.GroupBox79)
        Me.Controls.Add(Me.GroupBox33)
        Me.Controls.Add(Me.GroupBox38)
        Me.Controls.Add(Me.GroupBox37)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "SettingsCaptions"
        Me.Text = "SettingsCaptions"
        Me.GroupBox92.ResumeLayout(False)
        Me.GroupBox79.ResumeLayout(False)
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox92 As System.Windows.Forms.GroupBox
    Friend WithEvents SetDefaultCapButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox79 As System.Windows.Forms.GroupBox
    Friend WithEvents ToggleCaptionsButton As System.Windows.Forms.Button
    Friend WithEvents ToggleCaptionModeButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    Friend WithEvents CaptionText As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox35 As System.Windows.Forms.GroupBox
    Friend WithEvents CaptionColourBlueRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CaptionColourGreenRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CaptionColourCyanRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CaptionColourRedRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CaptionColourPurpleRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CaptionColourYellowRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CaptionColourWhiteRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents CaptionLocationBottomRightRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CaptionLocationBottomMiddleRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CaptionLocationBottomLeftRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CaptionLocationCentreRightRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CaptionLocationCentreMiddleRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CaptionLocationCentreLeftRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CaptionLocationTopRightRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CaptionLocationTopMiddleRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CaptionLocationTopLeftRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox38 As System.Windows.Forms.GroupBox
    Friend WithEvents SetPresetCapButton As System.Windows.Forms.Button
    Friend WithEvents PresetCaptionNoText As System.Windows.Forms.TextBox
    Friend WithEvents SetAllPresetCapButton As System.Windows.Forms.Button
    Friend WithEvents ClearAllPresetCapButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox37 As System.Windows.Forms.GroupBox
    Friend WithEvents SectorNoText As System.Windows.Forms.TextBox
    Friend WithEvents SectorStartText As System.Windows.Forms.TextBox
    Friend WithEvents SectorCaptionsBasicSetup As System.Windows.Forms.Button
    Friend WithEvents SetSectorInfoButton As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents SectorEndText As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
