<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsControl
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
        Me.GroupBox41 = New System.Windows.Forms.GroupBox
        Me.ClearNonDwellButton = New System.Windows.Forms.Button
        Me.NDZBottomRightButton = New System.Windows.Forms.Button
        Me.NDZTopLeftButton = New System.Windows.Forms.Button
        Me.WashwipeOffRadio = New System.Windows.Forms.RadioButton
        Me.WashwipeOnRadio = New System.Windows.Forms.RadioButton
        Me.ImageFlipOnRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox40 = New System.Windows.Forms.GroupBox
        Me.ClearSoftStopsButton = New System.Windows.Forms.Button
        Me.SSBottomRightButton = New System.Windows.Forms.Button
        Me.SSTopLeftButton = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ImageFlipOffRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.AutoFlipOffRadio = New System.Windows.Forms.RadioButton
        Me.AutoFlipOnRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox93 = New System.Windows.Forms.GroupBox
        Me.EFlipOffRadio = New System.Windows.Forms.RadioButton
        Me.EFlipOnRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LearnWashPosButton = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.FindEndStopsButton = New System.Windows.Forms.Button
        Me.TiltReverseOffRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.PanReverseOffRadio = New System.Windows.Forms.RadioButton
        Me.PanReverseOnRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.TiltReverseOnRadio = New System.Windows.Forms.RadioButton
        Me.HomeToPatternRadio = New System.Windows.Forms.RadioButton
        Me.LearnHomePositionButton = New System.Windows.Forms.Button
        Me.AutoHomeOffRadio = New System.Windows.Forms.RadioButton
        Me.HomeToTourRadio = New System.Windows.Forms.RadioButton
        Me.HomeToPresetRadio = New System.Windows.Forms.RadioButton
        Me.SetHomeTimeButton = New System.Windows.Forms.Button
        Me.Label46 = New System.Windows.Forms.Label
        Me.HomeSecondsText = New System.Windows.Forms.TextBox
        Me.GroupBox73 = New System.Windows.Forms.GroupBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.HomeMinutesText = New System.Windows.Forms.TextBox
        Me.PTZPanel = New System.Windows.Forms.Panel
        Me.GroupBox41.SuspendLayout()
        Me.GroupBox40.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox93.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox73.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox41
        '
        Me.GroupBox41.Controls.Add(Me.ClearNonDwellButton)
        Me.GroupBox41.Controls.Add(Me.NDZBottomRightButton)
        Me.GroupBox41.Controls.Add(Me.NDZTopLeftButton)
        Me.GroupBox41.Location = New System.Drawing.Point(385, 215)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(110, 85)
        Me.GroupBox41.TabIndex = 35
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = "Non-Dwell Zone"
        '
        'ClearNonDwellButton
        '
        Me.ClearNonDwellButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClearNonDwellButton.Location = New System.Drawing.Point(10, 55)
        Me.ClearNonDwellButton.Name = "ClearNonDwellButton"
        Me.ClearNonDwellButton.Size = New System.Drawing.Size(90, 23)
        Me.ClearNonDwellButton.TabIndex = 2
        Me.ClearNonDwellButton.Text = "Clear"
        Me.ClearNonDwellButton.UseVisualStyleBackColor = False
        '
        'NDZBottomRightButton
        '
        Me.NDZBottomRightButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.NDZBottomRightButton.Image = Global.Universal_Camset.My.Resources.Resources.BottomRight24x24
        Me.NDZBottomRightButton.Location = New System.Drawing.Point(70, 20)
        Me.NDZBottomRightButton.Name = "NDZBottomRightButton"
        Me.NDZBottomRightButton.Size = New System.Drawing.Size(30, 30)
        Me.NDZBottomRightButton.TabIndex = 1
        Me.NDZBottomRightButton.UseVisualStyleBackColor = False
        '
        'NDZTopLeftButton
        '
        Me.NDZTopLeftButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.NDZTopLeftButton.Image = Global.Universal_Camset.My.Resources.Resources.TopLeft24x24
        Me.NDZTopLeftButton.Location = New System.Drawing.Point(10, 20)
        Me.NDZTopLeftButton.Name = "NDZTopLeftButton"
        Me.NDZTopLeftButton.Size = New System.Drawing.Size(30, 30)
        Me.NDZTopLeftButton.TabIndex = 0
        Me.NDZTopLeftButton.UseVisualStyleBackColor = False
        '
        'WashwipeOffRadio
        '
        Me.WashwipeOffRadio.AutoSize = True
        Me.WashwipeOffRadio.Location = New System.Drawing.Point(20, 42)
        Me.WashwipeOffRadio.Name = "WashwipeOffRadio"
        Me.WashwipeOffRadio.Size = New System.Drawing.Size(39, 17)
        Me.WashwipeOffRadio.TabIndex = 1
        Me.WashwipeOffRadio.TabStop = True
        Me.WashwipeOffRadio.Text = "Off"
        Me.WashwipeOffRadio.UseVisualStyleBackColor = True
        '
        'WashwipeOnRadio
        '
        Me.WashwipeOnRadio.AutoSize = True
        Me.WashwipeOnRadio.Location = New System.Drawing.Point(20, 19)
        Me.WashwipeOnRadio.Name = "WashwipeOnRadio"
        Me.WashwipeOnRadio.Size = New System.Drawing.Size(39, 17)
        Me.WashwipeOnRadio.TabIndex = 0
        Me.WashwipeOnRadio.TabStop = True
        Me.WashwipeOnRadio.Text = "On"
        Me.WashwipeOnRadio.UseVisualStyleBackColor = True
        '
        'ImageFlipOnRadio
        '
        Me.ImageFlipOnRadio.AutoSize = True
        Me.ImageFlipOnRadio.Location = New System.Drawing.Point(10, 15)
        Me.ImageFlipOnRadio.Name = "ImageFlipOnRadio"
        Me.ImageFlipOnRadio.Size = New System.Drawing.Size(39, 17)
        Me.ImageFlipOnRadio.TabIndex = 0
        Me.ImageFlipOnRadio.TabStop = True
        Me.ImageFlipOnRadio.Text = "On"
        Me.ImageFlipOnRadio.UseVisualStyleBackColor = True
        '
        'GroupBox40
        '
        Me.GroupBox40.Controls.Add(Me.ClearSoftStopsButton)
        Me.GroupBox40.Controls.Add(Me.SSBottomRightButton)
        Me.GroupBox40.Controls.Add(Me.SSTopLeftButton)
        Me.GroupBox40.Location = New System.Drawing.Point(260, 215)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(110, 85)
        Me.GroupBox40.TabIndex = 34
        Me.GroupBox40.TabStop = False
        Me.GroupBox40.Text = "Soft Stops"
        '
        'ClearSoftStopsButton
        '
        Me.ClearSoftStopsButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClearSoftStopsButton.Location = New System.Drawing.Point(10, 55)
        Me.ClearSoftStopsButton.Name = "ClearSoftStopsButton"
        Me.ClearSoftStopsButton.Size = New System.Drawing.Size(90, 23)
        Me.ClearSoftStopsButton.TabIndex = 2
        Me.ClearSoftStopsButton.Text = "Clear"
        Me.ClearSoftStopsButton.UseVisualStyleBackColor = False
        '
        'SSBottomRightButton
        '
        Me.SSBottomRightButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SSBottomRightButton.Image = Global.Universal_Camset.My.Resources.Resources.BottomRight24x24
        Me.SSBottomRightButton.Location = New System.Drawing.Point(70, 20)
        Me.SSBottomRightButton.Name = "SSBottomRightButton"
        Me.SSBottomRightButton.Size = New System.Drawing.Size(30, 30)
        Me.SSBottomRightButton.TabIndex = 1
        Me.SSBottomRightButton.UseVisualStyleBackColor = False
        '
        'SSTopLeftButton
        '
        Me.SSTopLeftButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SSTopLeftButton.Image = Global.Universal_Camset.My.Resources.Resources.TopLeft24x24
        Me.SSTopLeftButton.Location = New System.Drawing.Point(10, 20)
        Me.SSTopLeftButton.Name = "SSTopLeftButton"
        Me.SSTopLeftButton.Size = New System.Drawing.Size(30, 30)
        Me.SSTopLeftButton.TabIndex = 0
        Me.SSTopLeftButton.UseVisualStyleBackColor = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ImageFlipOffRadio)
        Me.GroupBox7.Controls.Add(Me.ImageFlipOnRadio)
        Me.GroupBox7.Location = New System.Drawing.Point(10, 65)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(105, 40)
        Me.GroupBox7.TabIndex = 19
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Image Flip"
        '
        'ImageFlipOffRadio
        '
        Me.ImageFlipOffRadio.AutoSize = True
        Me.ImageFlipOffRadio.Location = New System.Drawing.Point(60, 15)
        Me.ImageFlipOffRadio.Name = "ImageFlipOffRadio"
        Me.ImageFlipOffRadio.Size = New System.Drawing.Size(39, 17)
        Me.ImageFlipOffRadio.TabIndex = 1
        Me.ImageFlipOffRadio.TabStop = True
        Me.ImageFlipOffRadio.Text = "Off"
        Me.ImageFlipOffRadio.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox11)
        Me.GroupBox4.Controls.Add(Me.GroupBox93)
        Me.GroupBox4.Location = New System.Drawing.Point(260, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(235, 70)
        Me.GroupBox4.TabIndex = 33
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Auto Flip"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.AutoFlipOffRadio)
        Me.GroupBox11.Controls.Add(Me.AutoFlipOnRadio)
        Me.GroupBox11.Location = New System.Drawing.Point(5, 20)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(105, 40)
        Me.GroupBox11.TabIndex = 21
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Auto Flip"
        '
        'AutoFlipOffRadio
        '
        Me.AutoFlipOffRadio.AutoSize = True
        Me.AutoFlipOffRadio.Location = New System.Drawing.Point(60, 15)
        Me.AutoFlipOffRadio.Name = "AutoFlipOffRadio"
        Me.AutoFlipOffRadio.Size = New System.Drawing.Size(39, 17)
        Me.AutoFlipOffRadio.TabIndex = 1
        Me.AutoFlipOffRadio.TabStop = True
        Me.AutoFlipOffRadio.Text = "Off"
        Me.AutoFlipOffRadio.UseVisualStyleBackColor = True
        '
        'AutoFlipOnRadio
        '
        Me.AutoFlipOnRadio.AutoSize = True
        Me.AutoFlipOnRadio.Location = New System.Drawing.Point(10, 15)
        Me.AutoFlipOnRadio.Name = "AutoFlipOnRadio"
        Me.AutoFlipOnRadio.Size = New System.Drawing.Size(39, 17)
        Me.AutoFlipOnRadio.TabIndex = 0
        Me.AutoFlipOnRadio.TabStop = True
        Me.AutoFlipOnRadio.Text = "On"
        Me.AutoFlipOnRadio.UseVisualStyleBackColor = True
        '
        'GroupBox93
        '
        Me.GroupBox93.Controls.Add(Me.EFlipOffRadio)
        Me.GroupBox93.Controls.Add(Me.EFlipOnRadio)
        Me.GroupBox93.Location = New System.Drawing.Point(125, 20)
        Me.GroupBox93.Name = "GroupBox93"
        Me.GroupBox93.Size = New System.Drawing.Size(105, 40)
        Me.GroupBox93.TabIndex = 22
        Me.GroupBox93.TabStop = False
        Me.GroupBox93.Text = "E-Flip"
        '
        'EFlipOffRadio
        '
        Me.EFlipOffRadio.AutoSize = True
        Me.EFlipOffRadio.Location = New System.Drawing.Point(60, 15)
        Me.EFlipOffRadio.Name = "EFlipOffRadio"
        Me.EFlipOffRadio.Size = New System.Drawing.Size(39, 17)
        Me.EFlipOffRadio.TabIndex = 1
        Me.EFlipOffRadio.TabStop = True
        Me.EFlipOffRadio.Text = "Off"
        Me.EFlipOffRadio.UseVisualStyleBackColor = True
        '
        'EFlipOnRadio
        '
        Me.EFlipOnRadio.AutoSize = True
        Me.EFlipOnRadio.Location = New System.Drawing.Point(10, 15)
        Me.EFlipOnRadio.Name = "EFlipOnRadio"
        Me.EFlipOnRadio.Size = New System.Drawing.Size(39, 17)
        Me.EFlipOnRadio.TabIndex = 0
        Me.EFlipOnRadio.TabStop = True
        Me.EFlipOnRadio.Text = "On"
        Me.EFlipOnRadio.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.WashwipeOffRadio)
        Me.GroupBox3.Controls.Add(Me.LearnWashPosButton)
        Me.GroupBox3.Controls.Add(Me.WashwipeOnRadio)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(10, 336)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(235, 70)
        Me.GroupBox3.TabIndex = 32
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Washer"
        '
        'LearnWashPosButton
        '
        Me.LearnWashPosButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LearnWashPosButton.Location = New System.Drawing.Point(125, 24)
        Me.LearnWashPosButton.Name = "LearnWashPosButton"
        Me.LearnWashPosButton.Size = New System.Drawing.Size(95, 23)
        Me.LearnWashPosButton.TabIndex = 14
        Me.LearnWashPosButton.Text = "Set Position"
        Me.LearnWashPosButton.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.FindEndStopsButton)
        Me.GroupBox2.Location = New System.Drawing.Point(260, 310)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(235, 55)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Mechanical Limits"
        '
        'FindEndStopsButton
        '
        Me.FindEndStopsButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FindEndStopsButton.Location = New System.Drawing.Point(35, 25)
        Me.FindEndStopsButton.Name = "FindEndStopsButton"
        Me.FindEndStopsButton.Size = New System.Drawing.Size(170, 23)
        Me.FindEndStopsButton.TabIndex = 18
        Me.FindEndStopsButton.Text = "Find End Stops"
        Me.FindEndStopsButton.UseVisualStyleBackColor = False
        '
        'TiltReverseOffRadio
        '
        Me.TiltReverseOffRadio.AutoSize = True
        Me.TiltReverseOffRadio.Location = New System.Drawing.Point(60, 15)
        Me.TiltReverseOffRadio.Name = "TiltReverseOffRadio"
        Me.TiltReverseOffRadio.Size = New System.Drawing.Size(39, 17)
        Me.TiltReverseOffRadio.TabIndex = 1
        Me.TiltReverseOffRadio.TabStop = True
        Me.TiltReverseOffRadio.Text = "Off"
        Me.TiltReverseOffRadio.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 215)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(235, 115)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "MIC Orientation"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PanReverseOffRadio)
        Me.GroupBox5.Controls.Add(Me.PanReverseOnRadio)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 20)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(105, 40)
        Me.GroupBox5.TabIndex = 15
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Pan Reverse"
        '
        'PanReverseOffRadio
        '
        Me.PanReverseOffRadio.AutoSize = True
        Me.PanReverseOffRadio.Location = New System.Drawing.Point(60, 15)
        Me.PanReverseOffRadio.Name = "PanReverseOffRadio"
        Me.PanReverseOffRadio.Size = New System.Drawing.Size(39, 17)
        Me.PanReverseOffRadio.TabIndex = 1
        Me.PanReverseOffRadio.TabStop = True
        Me.PanReverseOffRadio.Text = "Off"
        Me.PanReverseOffRadio.UseVisualStyleBackColor = True
        '
        'PanReverseOnRadio
        '
        Me.PanReverseOnRadio.AutoSize = True
        Me.PanReverseOnRadio.Location = New System.Drawing.Point(10, 15)
        Me.PanReverseOnRadio.Name = "PanReverseOnRadio"
        Me.PanReverseOnRadio.Size = New System.Drawing.Size(39, 17)
        Me.PanReverseOnRadio.TabIndex = 0
        Me.PanReverseOnRadio.TabStop = True
        Me.PanReverseOnRadio.Text = "On"
        Me.PanReverseOnRadio.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TiltReverseOffRadio)
        Me.GroupBox6.Controls.Add(Me.TiltReverseOnRadio)
        Me.GroupBox6.Location = New System.Drawing.Point(120, 20)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(105, 40)
        Me.GroupBox6.TabIndex = 17
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Tilt Reverse"
        '
        'TiltReverseOnRadio
        '
        Me.TiltReverseOnRadio.AutoSize = True
        Me.TiltReverseOnRadio.Location = New System.Drawing.Point(10, 15)
        Me.TiltReverseOnRadio.Name = "TiltReverseOnRadio"
        Me.TiltReverseOnRadio.Size = New System.Drawing.Size(39, 17)
        Me.TiltReverseOnRadio.TabIndex = 0
        Me.TiltReverseOnRadio.TabStop = True
        Me.TiltReverseOnRadio.Text = "On"
        Me.TiltReverseOnRadio.UseVisualStyleBackColor = True
        '
        'HomeToPatternRadio
        '
        Me.HomeToPatternRadio.AutoSize = True
        Me.HomeToPatternRadio.Location = New System.Drawing.Point(15, 50)
        Me.HomeToPatternRadio.Name = "HomeToPatternRadio"
        Me.HomeToPatternRadio.Size = New System.Drawing.Size(102, 17)
        Me.HomeToPatternRadio.TabIndex = 2
        Me.HomeToPatternRadio.TabStop = True
        Me.HomeToPatternRadio.Text = "Home to Pattern"
        Me.HomeToPatternRadio.UseVisualStyleBackColor = True
        '
        'LearnHomePositionButton
        '
        Me.LearnHomePositionButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LearnHomePositionButton.Location = New System.Drawing.Point(10, 90)
        Me.LearnHomePositionButton.Name = "LearnHomePositionButton"
        Me.LearnHomePositionButton.Size = New System.Drawing.Size(125, 23)
        Me.LearnHomePositionButton.TabIndex = 6
        Me.LearnHomePositionButton.Text = "Learn Home Position"
        Me.LearnHomePositionButton.UseVisualStyleBackColor = False
        '
        'AutoHomeOffRadio
        '
        Me.AutoHomeOffRadio.AutoSize = True
        Me.AutoHomeOffRadio.Location = New System.Drawing.Point(15, 65)
        Me.AutoHomeOffRadio.Name = "AutoHomeOffRadio"
        Me.AutoHomeOffRadio.Size = New System.Drawing.Size(95, 17)
        Me.AutoHomeOffRadio.TabIndex = 3
        Me.AutoHomeOffRadio.TabStop = True
        Me.AutoHomeOffRadio.Text = "Auto Home Off"
        Me.AutoHomeOffRadio.UseVisualStyleBackColor = True
        '
        'HomeToTourRadio
        '
        Me.HomeToTourRadio.AutoSize = True
        Me.HomeToTourRadio.Location = New System.Drawing.Point(15, 35)
        Me.HomeToTourRadio.Name = "HomeToTourRadio"
        Me.HomeToTourRadio.Size = New System.Drawing.Size(90, 17)
        Me.HomeToTourRadio.TabIndex = 1
        Me.HomeToTourRadio.TabStop = True
        Me.HomeToTourRadio.Text = "Home to Tour"
        Me.HomeToTourRadio.UseVisualStyleBackColor = True
        '
        'HomeToPresetRadio
        '
        Me.HomeToPresetRadio.AutoSize = True
        Me.HomeToPresetRadio.Location = New System.Drawing.Point(15, 20)
        Me.HomeToPresetRadio.Name = "HomeToPresetRadio"
        Me.HomeToPresetRadio.Size = New System.Drawing.Size(98, 17)
        Me.HomeToPresetRadio.TabIndex = 0
        Me.HomeToPresetRadio.TabStop = True
        Me.HomeToPresetRadio.Text = "Home to Preset"
        Me.HomeToPresetRadio.UseVisualStyleBackColor = True
        '
        'SetHomeTimeButton
        '
        Me.SetHomeTimeButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SetHomeTimeButton.Location = New System.Drawing.Point(150, 90)
        Me.SetHomeTimeButton.Name = "SetHomeTimeButton"
        Me.SetHomeTimeButton.Size = New System.Drawing.Size(70, 23)
        Me.SetHomeTimeButton.TabIndex = 7
        Me.SetHomeTimeButton.Text = "Set Time"
        Me.SetHomeTimeButton.UseVisualStyleBackColor = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(195, 60)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(31, 13)
        Me.Label46.TabIndex = 6
        Me.Label46.Text = "Secs"
        '
        'HomeSecondsText
        '
        Me.HomeSecondsText.Location = New System.Drawing.Point(155, 55)
        Me.HomeSecondsText.Name = "HomeSecondsText"
        Me.HomeSecondsText.Size = New System.Drawing.Size(35, 20)
        Me.HomeSecondsText.TabIndex = 5
        Me.HomeSecondsText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox73
        '
        Me.GroupBox73.Controls.Add(Me.HomeToPatternRadio)
        Me.GroupBox73.Controls.Add(Me.LearnHomePositionButton)
        Me.GroupBox73.Controls.Add(Me.AutoHomeOffRadio)
        Me.GroupBox73.Controls.Add(Me.HomeToTourRadio)
        Me.GroupBox73.Controls.Add(Me.HomeToPresetRadio)
        Me.GroupBox73.Controls.Add(Me.SetHomeTimeButton)
        Me.GroupBox73.Controls.Add(Me.Label46)
        Me.GroupBox73.Controls.Add(Me.HomeSecondsText)
        Me.GroupBox73.Controls.Add(Me.Label45)
        Me.GroupBox73.Controls.Add(Me.HomeMinutesText)
        Me.GroupBox73.Location = New System.Drawing.Point(260, 80)
        Me.GroupBox73.Name = "GroupBox73"
        Me.GroupBox73.Size = New System.Drawing.Size(235, 125)
        Me.GroupBox73.TabIndex = 29
        Me.GroupBox73.TabStop = False
        Me.GroupBox73.Text = "Auto Home"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(195, 30)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 13)
        Me.Label45.TabIndex = 4
        Me.Label45.Text = "Mins"
        '
        'HomeMinutesText
        '
        Me.HomeMinutesText.Location = New System.Drawing.Point(155, 25)
        Me.HomeMinutesText.Name = "HomeMinutesText"
        Me.HomeMinutesText.Size = New System.Drawing.Size(35, 20)
        Me.HomeMinutesText.TabIndex = 4
        Me.HomeMinutesText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PTZPanel
        '
        Me.PTZPanel.Location = New System.Drawing.Point(5, 0)
        Me.PTZPanel.Name = "PTZPanel"
        Me.PTZPanel.Size = New System.Drawing.Size(245, 210)
        Me.PTZPanel.TabIndex = 36
        '
        'SettingsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.PTZPanel)
        Me.Controls.Add(Me.GroupBox41)
        Me.Controls.Add(Me.GroupBox40)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox73)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "SettingsControl"
        Me.Text = "SettingsControl"
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox40.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox93.ResumeLayout(False)
        Me.GroupBox93.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox73.ResumeLayout(False)
        Me.GroupBox73.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox41 As System.Windows.Forms.GroupBox
    Friend WithEvents ClearNonDwellButton As System.Windows.Forms.Button
    Friend WithEvents NDZBottomRightButton As System.Windows.Forms.Button
    Friend WithEvents NDZTopLeftButton As System.Windows.Forms.Button
    Friend WithEvents WashwipeOffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents WashwipeOnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ImageFlipOnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox40 As System.Windows.Forms.GroupBox
    Friend WithEvents ClearSoftStopsButton As System.Windows.Forms.Button
    Friend WithEvents SSBottomRightButton As System.Windows.Forms.Button
    Friend WithEvents SSTopLeftButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ImageFlipOffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents AutoFlipOffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AutoFlipOnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox93 As System.Windows.Forms.GroupBox
    Friend WithEvents EFlipOffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents EFlipOnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents FindEndStopsButton As System.Windows.Forms.Button
    Friend WithEvents TiltReverseOffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents PanReverseOffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PanReverseOnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TiltReverseOnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents HomeToPatternRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LearnHomePositionButton As System.Windows.Forms.Button
    Friend WithEvents AutoHomeOffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents HomeToTourRadio As System.Windows.Forms.RadioButton
    Friend WithEvents HomeToPresetRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SetHomeTimeButton As System.Windows.Forms.Button
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents HomeSecondsText As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox73 As System.Windows.Forms.GroupBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents HomeMinutesText As System.Windows.Forms.TextBox
    Friend WithEvents PTZPanel As System.Windows.Forms.Panel
    Friend WithEvents LearnWashPosButton As System.Windows.Forms.Button
    Private WithEvents GroupBox3 As System.Windows.Forms.GroupBox
End Class
