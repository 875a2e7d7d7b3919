<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsThermal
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
        Me.GroupBox66 = New System.Windows.Forms.GroupBox
        Me.ThermalPerformManualFFCButton = New System.Windows.Forms.Button
        Me.GroupBox62 = New System.Windows.Forms.GroupBox
        Me.ThermalCloseShutterRadio = New System.Windows.Forms.RadioButton
        Me.ThermalOpenShutterRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox65 = New System.Windows.Forms.GroupBox
        Me.ThermalImageFlipOffRadio = New System.Windows.Forms.RadioButton
        Me.ThermalImageFlipOnRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox68 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.ThermalBrightnessButton = New System.Windows.Forms.Button
        Me.ThermalBrightnessText = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.ThermalContrastButton = New System.Windows.Forms.Button
        Me.ThermalContrastText = New System.Windows.Forms.TextBox
        Me.GroupBox64 = New System.Windows.Forms.GroupBox
        Me.ThermalColourIceFireRadio = New System.Windows.Forms.RadioButton
        Me.ThermalColourColour2Radio = New System.Windows.Forms.RadioButton
        Me.ThermalColourColour1Radio = New System.Windows.Forms.RadioButton
        Me.ThermalColourSepiaRadio = New System.Windows.Forms.RadioButton
        Me.ThermalColourIronBow2Radio = New System.Windows.Forms.RadioButton
        Me.ThermalColourIronBow1Radio = New System.Windows.Forms.RadioButton
        Me.ThermalColourGlowBowRadio = New System.Windows.Forms.RadioButton
        Me.ThermalColourRainbowRadio = New System.Windows.Forms.RadioButton
        Me.ThermalColourFusionRadio = New System.Windows.Forms.RadioButton
        Me.ThermalColourBlackHotRadio = New System.Windows.Forms.RadioButton
        Me.ThermalColourWhiteHotRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox63 = New System.Windows.Forms.GroupBox
        Me.ThermalGainModeHighRadio = New System.Windows.Forms.RadioButton
        Me.ThermalGainModeLowRadio = New System.Windows.Forms.RadioButton
        Me.ThermalGainModeAutoRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox67 = New System.Windows.Forms.GroupBox
        Me.ThermalAGCLogarithmicRadio = New System.Windows.Forms.RadioButton
        Me.ThermalAGCLinearRadio = New System.Windows.Forms.RadioButton
        Me.ThermalAGCManualRadio = New System.Windows.Forms.RadioButton
        Me.ThermalAGCAutoBrightRadio = New System.Windows.Forms.RadioButton
        Me.ThermalAGCOnceBrightRadio = New System.Windows.Forms.RadioButton
        Me.ThermalAGCHistogramRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox66.SuspendLayout()
        Me.GroupBox62.SuspendLayout()
        Me.GroupBox65.SuspendLayout()
        Me.GroupBox68.SuspendLayout()
        Me.GroupBox64.SuspendLayout()
        Me.GroupBox63.SuspendLayout()
        Me.GroupBox67.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox66
        '
        Me.GroupBox66.Controls.Add(Me.ThermalPerformManualFFCButton)
        Me.GroupBox66.Location = New System.Drawing.Point(10, 50)
        Me.GroupBox66.Name = "GroupBox66"
        Me.GroupBox66.Size = New System.Drawing.Size(260, 50)
        Me.GroupBox66.TabIndex = 9
        Me.GroupBox66.TabStop = False
        Me.GroupBox66.Text = "Flat Field Correction (Thermal Recalibrate)"
        '
        'ThermalPerformManualFFCButton
        '
        Me.ThermalPerformManualFFCButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ThermalPerformManualFFCButton.Location = New System.Drawing.Point(70, 20)
        Me.ThermalPerformManualFFCButton.Name = "ThermalPerformManualFFCButton"
        Me.ThermalPerformManualFFCButton.Size = New System.Drawing.Size(125, 23)
        Me.ThermalPerformManualFFCButton.TabIndex = 0
        Me.ThermalPerformManualFFCButton.Text = "Perform Manual FFC"
        Me.ThermalPerformManualFFCButton.UseVisualStyleBackColor = False
        '
        'GroupBox62
        '
        Me.GroupBox62.Controls.Add(Me.ThermalCloseShutterRadio)
        Me.GroupBox62.Controls.Add(Me.ThermalOpenShutterRadio)
        Me.GroupBox62.Location = New System.Drawing.Point(10, 0)
        Me.GroupBox62.Name = "GroupBox62"
        Me.GroupBox62.Size = New System.Drawing.Size(115, 40)
        Me.GroupBox62.TabIndex = 7
        Me.GroupBox62.TabStop = False
        Me.GroupBox62.Text = "Shutter"
        '
        'ThermalCloseShutterRadio
        '
        Me.ThermalCloseShutterRadio.AutoSize = True
        Me.ThermalCloseShutterRadio.Location = New System.Drawing.Point(60, 15)
        Me.ThermalCloseShutterRadio.Name = "ThermalCloseShutterRadio"
        Me.ThermalCloseShutterRadio.Size = New System.Drawing.Size(51, 17)
        Me.ThermalCloseShutterRadio.TabIndex = 1
        Me.ThermalCloseShutterRadio.Text = "Close"
        Me.ThermalCloseShutterRadio.UseVisualStyleBackColor = True
        '
        'ThermalOpenShutterRadio
        '
        Me.ThermalOpenShutterRadio.AutoSize = True
        Me.ThermalOpenShutterRadio.Checked = True
        Me.ThermalOpenShutterRadio.Location = New System.Drawing.Point(10, 15)
        Me.ThermalOpenShutterRadio.Name = "ThermalOpenShutterRadio"
        Me.ThermalOpenShutterRadio.Size = New System.Drawing.Size(51, 17)
        Me.ThermalOpenShutterRadio.TabIndex = 0
        Me.ThermalOpenShutterRadio.TabStop = True
        Me.ThermalOpenShutterRadio.Text = "Open"
        Me.ThermalOpenShutterRadio.UseVisualStyleBackColor = True
        '
        'GroupBox65
        '
        Me.GroupBox65.Controls.Add(Me.ThermalImageFlipOffRadio)
        Me.GroupBox65.Controls.Add(Me.ThermalImageFlipOnRadio)
        Me.GroupBox65.Location = New System.Drawing.Point(155, 0)
        Me.GroupBox65.Name = "GroupBox65"
        Me.GroupBox65.Size = New System.Drawing.Size(115, 40)
        Me.GroupBox65.TabIndex = 8
        Me.GroupBox65.TabStop = False
        Me.GroupBox65.Text = "Image Flip"
        '
        'ThermalImageFlipOffRadio
        '
        Me.ThermalImageFlipOffRadio.AutoSize = True
        Me.ThermalImageFlipOffRadio.Location = New System.Drawing.Point(60, 15)
        Me.ThermalImageFlipOffRadio.Name = "ThermalImageFlipOffRadio"
        Me.ThermalImageFlipOffRadio.Size = New System.Drawing.Size(39, 17)
        Me.ThermalImageFlipOffRadio.TabIndex = 1
        Me.ThermalImageFlipOffRadio.Text = "Off"
        Me.ThermalImageFlipOffRadio.UseVisualStyleBackColor = True
        '
        'ThermalImageFlipOnRadio
        '
        Me.ThermalImageFlipOnRadio.AutoSize = True
        Me.ThermalImageFlipOnRadio.Checked = True
        Me.ThermalImageFlipOnRadio.Location = New System.Drawing.Point(10, 15)
        Me.ThermalImageFlipOnRadio.Name = "ThermalImageFlipOnRadio"
        Me.ThermalImageFlipOnRadio.Size = New System.Drawing.Size(39, 17)
        Me.ThermalImageFlipOnRadio.TabIndex = 0
        Me.ThermalImageFlipOnRadio.TabStop = True
        Me.ThermalImageFlipOnRadio.Text = "On"
        Me.ThermalImageFlipOnRadio.UseVisualStyleBackColor = True
        '
        'GroupBox68
        '
        Me.GroupBox68.Controls.Add(Me.Label25)
        Me.GroupBox68.Controls.Add(Me.ThermalBrightnessButton)
        Me.GroupBox68.Controls.Add(Me.ThermalBrightnessText)
        Me.GroupBox68.Controls.Add(Me.Label24)
        Me.GroupBox68.Controls.Add(Me.ThermalContrastButton)
        Me.GroupBox68.Controls.Add(Me.ThermalContrastText)
        Me.GroupBox68.Location = New System.Drawing.Point(285, 115)
        Me.GroupBox68.Name = "GroupBox68"
        Me.GroupBox68.Size = New System.Drawing.Size(260, 75)
        Me.GroupBox68.TabIndex = 13
        Me.GroupBox68.TabStop = False
        Me.GroupBox68.Text = "Manual Gain Controls"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 49)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(58, 13)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "0 to 16383"
        '
        'ThermalBrightnessButton
        '
        Me.ThermalBrightnessButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ThermalBrightnessButton.Location = New System.Drawing.Point(135, 45)
        Me.ThermalBrightnessButton.Name = "ThermalBrightnessButton"
        Me.ThermalBrightnessButton.Size = New System.Drawing.Size(110, 20)
        Me.ThermalBrightnessButton.TabIndex = 3
        Me.ThermalBrightnessButton.Text = "Set Brightness"
        Me.ThermalBrightnessButton.UseVisualStyleBackColor = False
        '
        'ThermalBrightnessText
        '
        Me.ThermalBrightnessText.Location = New System.Drawing.Point(75, 45)
        Me.ThermalBrightnessText.Name = "ThermalBrightnessText"
        Me.ThermalBrightnessText.Size = New System.Drawing.Size(50, 20)
        Me.ThermalBrightnessText.TabIndex = 1
        Me.ThermalBrightnessText.Text = "6250"
        Me.ThermalBrightnessText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(46, 13)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "0 to 255"
        '
        'ThermalContrastButton
        '
        Me.ThermalContrastButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ThermalContrastButton.Location = New System.Drawing.Point(135, 20)
        Me.ThermalContrastButton.Name = "ThermalContrastButton"
        Me.ThermalContrastButton.Size = New System.Drawing.Size(110, 20)
        Me.ThermalContrastButton.TabIndex = 2
        Me.ThermalContrastButton.Text = "Set Contrast"
        Me.ThermalContrastButton.UseVisualStyleBackColor = False
        '
        'ThermalContrastText
        '
        Me.ThermalContrastText.Location = New System.Drawing.Point(75, 20)
        Me.ThermalContrastText.Name = "ThermalContrastText"
        Me.ThermalContrastText.Size = New System.Drawing.Size(50, 20)
        Me.ThermalContrastText.TabIndex = 0
        Me.ThermalContrastText.Text = "128"
        Me.ThermalContrastText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox64
        '
        Me.GroupBox64.Controls.Add(Me.ThermalColourIceFireRadio)
        Me.GroupBox64.Controls.Add(Me.ThermalColourColour2Radio)
        Me.GroupBox64.Controls.Add(Me.ThermalColourColour1Radio)
        Me.GroupBox64.Controls.Add(Me.ThermalColourSepiaRadio)
        Me.GroupBox64.Controls.Add(Me.ThermalColourIronBow2Radio)
        Me.GroupBox64.Controls.Add(Me.ThermalColourIronBow1Radio)
        Me.GroupBox64.Controls.Add(Me.ThermalColourGlowBowRadio)
        Me.GroupBox64.Controls.Add(Me.ThermalColourRainbowRadio)
        Me.GroupBox64.Controls.Add(Me.ThermalColourFusionRadio)
        Me.GroupBox64.Controls.Add(Me.ThermalColourBlackHotRadio)
        Me.GroupBox64.Controls.Add(Me.ThermalColourWhiteHotRadio)
        Me.GroupBox64.Location = New System.Drawing.Point(285, 0)
        Me.GroupBox64.Name = "GroupBox64"
        Me.GroupBox64.Size = New System.Drawing.Size(260, 95)
        Me.GroupBox64.TabIndex = 12
        Me.GroupBox64.TabStop = False
        Me.GroupBox64.Text = "False Colour"
        '
        'ThermalColourIceFireRadio
        '
        Me.ThermalColourIceFireRadio.AutoSize = True
        Me.ThermalColourIceFireRadio.Location = New System.Drawing.Point(180, 55)
        Me.ThermalColourIceFireRadio.Name = "ThermalColourIceFireRadio"
        Me.ThermalColourIceFireRadio.Size = New System.Drawing.Size(69, 17)
        Me.ThermalColourIceFireRadio.TabIndex = 10
        Me.ThermalColourIceFireRadio.Text = "Ice + Fire"
        Me.ThermalColourIceFireRadio.UseVisualStyleBackColor = True
        '
        'ThermalColourColour2Radio
        '
        Me.ThermalColourColour2Radio.AutoSize = True
        Me.ThermalColourColour2Radio.Location = New System.Drawing.Point(180, 35)
        Me.ThermalColourColour2Radio.Name = "ThermalColourColour2Radio"
        Me.ThermalColourColour2Radio.Size = New System.Drawing.Size(64, 17)
        Me.ThermalColourColour2Radio.TabIndex = 9
        Me.ThermalColourColour2Radio.Text = "Colour 2"
        Me.ThermalColourColour2Radio.UseVisualStyleBackColor = True
        '
        'ThermalColourColour1Radio
        '
        Me.ThermalColourColour1Radio.AutoSize = True
        Me.ThermalColourColour1Radio.Location = New System.Drawing.Point(180, 15)
        Me.ThermalColourColour1Radio.Name = "ThermalColourColour1Radio"
        Me.ThermalColourColour1Radio.Size = New System.Drawing.Size(64, 17)
        Me.ThermalColourColour1Radio.TabIndex = 8
        Me.ThermalColourColour1Radio.Text = "Colour 1"
        Me.ThermalColourColour1Radio.UseVisualStyleBackColor = True
        '
        'ThermalColourSepiaRadio
        '
        Me.ThermalColourSepiaRadio.AutoSize = True
        Me.ThermalColourSepiaRadio.Location = New System.Drawing.Point(95, 75)
        Me.ThermalColourSepiaRadio.Name = "ThermalColourSepiaRadio"
        Me.ThermalColourSepiaRadio.Size = New System.Drawing.Size(52, 17)
        Me.ThermalColourSepiaRadio.TabIndex = 7
        Me.ThermalColourSepiaRadio.Text = "Sepia"
        Me.ThermalColourSepiaRadio.UseVisualStyleBackColor = True
        '
        'ThermalColourIronBow2Radio
        '
        Me.ThermalColourIronBow2Radio.AutoSize = True
        Me.ThermalColourIronBow2Radio.Location = New System.Drawing.Point(95, 55)
        Me.ThermalColourIronBow2Radio.Name = "ThermalColourIronBow2Radio"
        Me.ThermalColourIronBow2Radio.Size = New System.Drawing.Size(73, 17)
        Me.ThermalColourIronBow2Radio.TabIndex = 6
        Me.ThermalColourIronBow2Radio.Text = "IronBow 2"
        Me.ThermalColourIronBow2Radio.UseVisualStyleBackColor = True
        '
        'ThermalColourIronBow1Radio
        '
        Me.ThermalColourIronBow1Radio.AutoSize = True
        Me.ThermalColourIronBow1Radio.Location = New System.Drawing.Point(95, 35)
        Me.ThermalColourIronBow1Radio.Name = "ThermalColourIronBow1Radio"
        Me.ThermalColourIronBow1Radio.Size = New System.Drawing.Size(73, 17)
        Me.ThermalColourIronBow1Radio.TabIndex = 5
        Me.ThermalColourIronBow1Radio.Text = "IronBow 1"
        Me.ThermalColourIronBow1Radio.UseVisualStyleBackColor = True
        '
        'ThermalColourGlowBowRadio
        '
        Me.ThermalColourGlowBowRadio.AutoSize = True
        Me.ThermalColourGlowBowRadio.Location = New System.Drawing.Point(95, 15)
        Me.ThermalColourGlowBowRadio.Name = "ThermalColourGlowBowRadio"
        Me.ThermalColourGlowBowRadio.Size = New System.Drawing.Size(70, 17)
        Me.ThermalColourGlowBowRadio.TabIndex = 4
        Me.ThermalColourGlowBowRadio.Text = "GlowBow"
        Me.ThermalColourGlowBowRadio.UseVisualStyleBackColor = True
        '
        'ThermalColourRainbowRadio
        '
        Me.ThermalColourRainbowRadio.AutoSize = True
        Me.ThermalColourRainbowRadio.Location = New System.Drawing.Point(10, 75)
        Me.ThermalColourRainbowRadio.Name = "ThermalColourRainbowRadio"
        Me.ThermalColourRainbowRadio.Size = New System.Drawing.Size(67, 17)
        Me.ThermalColourRainbowRadio.TabIndex = 3
        Me.ThermalColourRainbowRadio.Text = "Rainbow"
        Me.ThermalColourRainbowRadio.UseVisualStyleBackColor = True
        '
        'ThermalColourFusionRadio
        '
        Me.ThermalColourFusionRadio.AutoSize = True
        Me.ThermalColourFusionRadio.Location = New System.Drawing.Point(10, 55)
        Me.ThermalColourFusionRadio.Name = "ThermalColourFusionRadio"
        Me.ThermalColourFusionRadio.Size = New System.Drawing.Size(56, 17)
        Me.ThermalColourFusionRadio.TabIndex = 2
        Me.ThermalColourFusionRadio.Text = "Fusion"
        Me.ThermalColourFusionRadio.UseVisualStyleBackColor = True
        '
        'ThermalColourBlackHotRadio
        '
        Me.ThermalColourBlackHotRadio.AutoSize = True
        Me.ThermalColourBlackHotRadio.Location = New System.Drawing.Point(10, 35)
        Me.ThermalColourBlackHotRadio.Name = "ThermalColourBlackHotRadio"
        Me.ThermalColourBlackHotRadio.Size = New System.Drawing.Size(72, 17)
        Me.ThermalColourBlackHotRadio.TabIndex = 1
        Me.ThermalColourBlackHotRadio.Text = "Black Hot"
        Me.ThermalColourBlackHotRadio.UseVisualStyleBackColor = True
        '
        'ThermalColourWhiteHotRadio
        '
        Me.ThermalColourWhiteHotRadio.AutoSize = True
        Me.ThermalColourWhiteHotRadio.Checked = True
        Me.ThermalColourWhiteHotRadio.Location = New System.Drawing.Point(10, 15)
        Me.ThermalColourWhiteHotRadio.Name = "ThermalColourWhiteHotRadio"
        Me.ThermalColourWhiteHotRadio.Size = New System.Drawing.Size(73, 17)
        Me.ThermalColourWhiteHotRadio.TabIndex = 0
        Me.ThermalColourWhiteHotRadio.TabStop = True
        Me.ThermalColourWhiteHotRadio.Text = "White Hot"
        Me.ThermalColourWhiteHotRadio.UseVisualStyleBackColor = True
        '
        'GroupBox63
        '
        Me.GroupBox63.Controls.Add(Me.ThermalGainModeHighRadio)
        Me.GroupBox63.Controls.Add(Me.ThermalGainModeLowRadio)
        Me.GroupBox63.Controls.Add(Me.ThermalGainModeAutoRadio)
        Me.GroupBox63.Location = New System.Drawing.Point(10, 110)
        Me.GroupBox63.Name = "GroupBox63"
        Me.GroupBox63.Size = New System.Drawing.Size(80, 80)
        Me.GroupBox63.TabIndex = 10
        Me.GroupBox63.TabStop = False
        Me.GroupBox63.Text = "Gain Mode"
        '
        'ThermalGainModeHighRadio
        '
        Me.ThermalGainModeHighRadio.AutoSize = True
        Me.ThermalGainModeHighRadio.Location = New System.Drawing.Point(10, 55)
        Me.ThermalGainModeHighRadio.Name = "ThermalGainModeHighRadio"
        Me.ThermalGainModeHighRadio.Size = New System.Drawing.Size(47, 17)
        Me.ThermalGainModeHighRadio.TabIndex = 2
        Me.ThermalGainModeHighRadio.Text = "High"
        Me.ThermalGainModeHighRadio.UseVisualStyleBackColor = True
        '
        'ThermalGainModeLowRadio
        '
        Me.ThermalGainModeLowRadio.AutoSize = True
        Me.ThermalGainModeLowRadio.Location = New System.Drawing.Point(10, 35)
        Me.ThermalGainModeLowRadio.Name = "ThermalGainModeLowRadio"
        Me.ThermalGainModeLowRadio.Size = New System.Drawing.Size(45, 17)
        Me.ThermalGainModeLowRadio.TabIndex = 1
        Me.ThermalGainModeLowRadio.Text = "Low"
        Me.ThermalGainModeLowRadio.UseVisualStyleBackColor = True
        '
        'ThermalGainModeAutoRadio
        '
        Me.ThermalGainModeAutoRadio.AutoSize = True
        Me.ThermalGainModeAutoRadio.Checked = True
        Me.ThermalGainModeAutoRadio.Location = New System.Drawing.Point(10, 15)
        Me.ThermalGainModeAutoRadio.Name = "ThermalGainModeAutoRadio"
        Me.ThermalGainModeAutoRadio.Size = New System.Drawing.Size(47, 17)
        Me.ThermalGainModeAutoRadio.TabIndex = 0
        Me.ThermalGainModeAutoRadio.TabStop = True
        Me.ThermalGainModeAutoRadio.Text = "Auto"
        Me.ThermalGainModeAutoRadio.UseVisualStyleBackColor = True
        '
        'GroupBox67
        '
        Me.GroupBox67.Controls.Add(Me.ThermalAGCLogarithmicRadio)
        Me.GroupBox67.Controls.Add(Me.ThermalAGCLinearRadio)
        Me.GroupBox67.Controls.Add(Me.ThermalAGCManualRadio)
        Me.GroupBox67.Controls.Add(Me.ThermalAGCAutoBrightRadio)
        Me.GroupBox67.Controls.Add(Me.ThermalAGCOnceBrightRadio)
        Me.GroupBox67.Controls.Add(Me.ThermalAGCHistogramRadio)
        Me.GroupBox67.Location = New System.Drawing.Point(100, 110)
        Me.GroupBox67.Name = "GroupBox67"
        Me.GroupBox67.Size = New System.Drawing.Size(170, 80)
        Me.GroupBox67.TabIndex = 11
        Me.GroupBox67.TabStop = False
        Me.GroupBox67.Text = "Auto Gain Control Mode"
        '
        'ThermalAGCLogarithmicRadio
        '
        Me.ThermalAGCLogarithmicRadio.AutoSize = True
        Me.ThermalAGCLogarithmicRadio.Location = New System.Drawing.Point(90, 55)
        Me.ThermalAGCLogarithmicRadio.Name = "ThermalAGCLogarithmicRadio"
        Me.ThermalAGCLogarithmicRadio.Size = New System.Drawing.Size(79, 17)
        Me.ThermalAGCLogarithmicRadio.TabIndex = 5
        Me.ThermalAGCLogarithmicRadio.Text = "Logarithmic"
        Me.ThermalAGCLogarithmicRadio.UseVisualStyleBackColor = True
        '
        'ThermalAGCLinearRadio
        '
        Me.ThermalAGCLinearRadio.AutoSize = True
        Me.ThermalAGCLinearRadio.Location = New System.Drawing.Point(90, 35)
        Me.ThermalAGCLinearRadio.Name = "ThermalAGCLinearRadio"
        Me.ThermalAGCLinearRadio.Size = New System.Drawing.Size(54, 17)
        Me.ThermalAGCLinearRadio.TabIndex = 4
        Me.ThermalAGCLinearRadio.Text = "Linear"
        Me.ThermalAGCLinearRadio.UseVisualStyleBackColor = True
        '
        'ThermalAGCManualRadio
        '
        Me.ThermalAGCManualRadio.AutoSize = True
        Me.ThermalAGCManualRadio.Location = New System.Drawing.Point(90, 15)
        Me.ThermalAGCManualRadio.Name = "ThermalAGCManualRadio"
        Me.ThermalAGCManualRadio.Size = New System.Drawing.Size(60, 17)
        Me.ThermalAGCManualRadio.TabIndex = 3
        Me.ThermalAGCManualRadio.Text = "Manual"
        Me.ThermalAGCManualRadio.UseVisualStyleBackColor = True
        '
        'ThermalAGCAutoBrightRadio
        '
        Me.ThermalAGCAutoBrightRadio.AutoSize = True
        Me.ThermalAGCAutoBrightRadio.Location = New System.Drawing.Point(10, 55)
        Me.ThermalAGCAutoBrightRadio.Name = "ThermalAGCAutoBrightRadio"
        Me.ThermalAGCAutoBrightRadio.Size = New System.Drawing.Size(77, 17)
        Me.ThermalAGCAutoBrightRadio.TabIndex = 2
        Me.ThermalAGCAutoBrightRadio.Text = "Auto Bright"
        Me.ThermalAGCAutoBrightRadio.UseVisualStyleBackColor = True
        '
        'ThermalAGCOnceBrightRadio
        '
        Me.ThermalAGCOnceBrightRadio.AutoSize = True
        Me.ThermalAGCOnceBrightRadio.Location = New System.Drawing.Point(10, 35)
        Me.ThermalAGCOnceBrightRadio.Name = "ThermalAGCOnceBrightRadio"
        Me.ThermalAGCOnceBrightRadio.Size = New System.Drawing.Size(81, 17)
        Me.ThermalAGCOnceBrightRadio.TabIndex = 1
        Me.ThermalAGCOnceBrightRadio.Text = "Once Bright"
        Me.ThermalAGCOnceBrightRadio.UseVisualStyleBackColor = True
        '
        'ThermalAGCHistogramRadio
        '
        Me.ThermalAGCHistogramRadio.AutoSize = True
        Me.ThermalAGCHistogramRadio.Checked = True
        Me.ThermalAGCHistogramRadio.Location = New System.Drawing.Point(10, 15)
        Me.ThermalAGCHistogramRadio.Name = "ThermalAGCHistogramRadio"
        Me.ThermalAGCHistogramRadio.Size = New System.Drawing.Size(72, 17)
        Me.ThermalAGCHistogramRadio.TabIndex = 0
        Me.ThermalAGCHistogramRadio.TabStop = True
        Me.ThermalAGCHistogramRadio.Text = "Histogram"
        Me.ThermalAGCHistogramRadio.UseVisualStyleBackColor = True
        '
        'SettingsThermal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.GroupBox66)
        Me.Controls.Add(Me.GroupBox62)
        Me.Controls.Add(Me.GroupBox65)
        Me.Controls.Add(Me.GroupBox68)
        Me.Controls.Add(Me.GroupBox64)
        Me.Controls.Add(Me.GroupBox63)
        Me.Controls.Add(Me.GroupBox67)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "SettingsThermal"
        Me.Text = "SettingsThermal"
        Me.GroupBox66.ResumeLayout(False)
        Me.GroupBox62.ResumeLayout(False)
        Me.GroupBox62.PerformLayout()
        Me.GroupBox65.ResumeLayout(False)
        Me.GroupBox65.PerformLayout()
        Me.GroupBox68.ResumeLayout(False)
        Me.GroupBox68.PerformLayout()
        Me.GroupBox64.ResumeLayout(False)
        Me.GroupBox64.PerformLayout()
        Me.GroupBox63.ResumeLayout(False)
        Me.GroupBox63.PerformLayout()
        Me.GroupBox67.ResumeLayout(False)
        Me.GroupBox67.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox66 As System.Windows.Forms.GroupBox
    Friend WithEvents ThermalPerformManualFFCButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox62 As System.Windows.Forms.GroupBox
    Friend WithEvents ThermalCloseShutterRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalOpenShutterRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox65 As System.Windows.Forms.GroupBox
    Friend WithEvents ThermalImageFlipOffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalImageFlipOnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox68 As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ThermalBrightnessButton As System.Windows.Forms.Button
    Friend WithEvents ThermalBrightnessText As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ThermalContrastButton As System.Windows.Forms.Button
    Friend WithEvents ThermalContrastText As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox64 As System.Windows.Forms.GroupBox
    Friend WithEvents ThermalColourIceFireRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalColourColour2Radio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalColourColour1Radio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalColourSepiaRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalColourIronBow2Radio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalColourIronBow1Radio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalColourGlowBowRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalColourRainbowRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalColourFusionRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalColourBlackHotRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalColourWhiteHotRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox63 As System.Windows.Forms.GroupBox
    Friend WithEvents ThermalGainModeHighRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalGainModeLowRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalGainModeAutoRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox67 As System.Windows.Forms.GroupBox
    Friend WithEvents ThermalAGCLogarithmicRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalAGCLinearRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalAGCManualRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalAGCAutoBrightRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalAGCOnceBrightRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThermalAGCHistogramRadio As System.Windows.Forms.RadioButton
End Class
