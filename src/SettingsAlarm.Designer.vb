<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsAlarm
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
        Me.LearnAlarmPosButton = New System.Windows.Forms.Button
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.AutoAlarmOffRadio = New System.Windows.Forms.RadioButton
        Me.AutoAlarmOnRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.MultiAlarmOffRadio = New System.Windows.Forms.RadioButton
        Me.MultiAlarmOnRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.MultiAlarmPos2 = New System.Windows.Forms.Button
        Me.MultiAlarmPos1 = New System.Windows.Forms.Button
        Me.MultiAlarmPos3 = New System.Windows.Forms.Button
        Me.MultiAlarmPos4 = New System.Windows.Forms.Button
        Me.MultiAlarmPos5 = New System.Windows.Forms.Button
        Me.MultiAlarmPos6 = New System.Windows.Forms.Button
        Me.MultiAlarmPos12 = New System.Windows.Forms.Button
        Me.MultiAlarmPos7 = New System.Windows.Forms.Button
        Me.MultiAlarmPos11 = New System.Windows.Forms.Button
        Me.MultiAlarmPos8 = New System.Windows.Forms.Button
        Me.MultiAlarmPos10 = New System.Windows.Forms.Button
        Me.MultiAlarmPos9 = New System.Windows.Forms.Button
        Me.SetAlarmRelaysButton = New System.Windows.Forms.Button
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.ReArm60Radio = New System.Windows.Forms.RadioButton
        Me.ReArm10Radio = New System.Windows.Forms.RadioButton
        Me.ReArm5Radio = New System.Windows.Forms.RadioButton
        Me.ReArm1Radio = New System.Windows.Forms.RadioButton
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.Relay2NormClosedRadio = New System.Windows.Forms.RadioButton
        Me.Relay2NormOpenRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.Relay1NormClosedRadio = New System.Windows.Forms.RadioButton
        Me.Relay1NormOpenRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.Relay2Alarms1to8Radio = New System.Windows.Forms.RadioButton
        Me.Relay2Alarms5to8Radio = New System.Windows.Forms.RadioButton
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.Relay1Alarms1to8Radio = New System.Windows.Forms.RadioButton
        Me.Relay1Alarms1to4Radio = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PTZPanel = New System.Windows.Forms.Panel
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LearnAlarmPosButton
        '
        Me.LearnAlarmPosButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LearnAlarmPosButton.Location = New System.Drawing.Point(130, 40)
        Me.LearnAlarmPosButton.Name = "LearnAlarmPosButton"
        Me.LearnAlarmPosButton.Size = New System.Drawing.Size(95, 23)
        Me.LearnAlarmPosButton.TabIndex = 11
        Me.LearnAlarmPosButton.Text = "Set Position"
        Me.LearnAlarmPosButton.UseVisualStyleBackColor = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.AutoAlarmOffRadio)
        Me.GroupBox9.Controls.Add(Me.AutoAlarmOnRadio)
        Me.GroupBox9.Location = New System.Drawing.Point(10, 25)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(105, 40)
        Me.GroupBox9.TabIndex = 13
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Auto Alarm"
        '
        'AutoAlarmOffRadio
        '
        Me.AutoAlarmOffRadio.AutoSize = True
        Me.AutoAlarmOffRadio.Location = New System.Drawing.Point(60, 15)
        Me.AutoAlarmOffRadio.Name = "AutoAlarmOffRadio"
        Me.AutoAlarmOffRadio.Size = New System.Drawing.Size(39, 17)
        Me.AutoAlarmOffRadio.TabIndex = 1
        Me.AutoAlarmOffRadio.TabStop = True
        Me.AutoAlarmOffRadio.Text = "Off"
        Me.AutoAlarmOffRadio.UseVisualStyleBackColor = True
        '
        'AutoAlarmOnRadio
        '
        Me.AutoAlarmOnRadio.AutoSize = True
        Me.AutoAlarmOnRadio.Location = New System.Drawing.Point(10, 15)
        Me.AutoAlarmOnRadio.Name = "AutoAlarmOnRadio"
        Me.AutoAlarmOnRadio.Size = New System.Drawing.Size(39, 17)
        Me.AutoAlarmOnRadio.TabIndex = 0
        Me.AutoAlarmOnRadio.TabStop = True
        Me.AutoAlarmOnRadio.Text = "On"
        Me.AutoAlarmOnRadio.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.MultiAlarmOffRadio)
        Me.GroupBox8.Controls.Add(Me.MultiAlarmOnRadio)
        Me.GroupBox8.Location = New System.Drawing.Point(10, 20)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(105, 40)
        Me.GroupBox8.TabIndex = 14
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Multi Alarm"
        '
        'MultiAlarmOffRadio
        '
        Me.MultiAlarmOffRadio.AutoSize = True
        Me.MultiAlarmOffRadio.Location = New System.Drawing.Point(60, 15)
        Me.MultiAlarmOffRadio.Name = "MultiAlarmOffRadio"
        Me.MultiAlarmOffRadio.Size = New System.Drawing.Size(39, 17)
        Me.MultiAlarmOffRadio.TabIndex = 1
        Me.MultiAlarmOffRadio.TabStop = True
        Me.MultiAlarmOffRadio.Text = "Off"
        Me.MultiAlarmOffRadio.UseVisualStyleBackColor = True
        '
        'MultiAlarmOnRadio
        '
        Me.MultiAlarmOnRadio.AutoSize = True
        Me.MultiAlarmOnRadio.Location = New System.Drawing.Point(10, 15)
        Me.MultiAlarmOnRadio.Name = "MultiAlarmOnRadio"
        Me.MultiAlarmOnRadio.Size = New System.Drawing.Size(39, 17)
        Me.MultiAlarmOnRadio.TabIndex = 0
        Me.MultiAlarmOnRadio.TabStop = True
        Me.MultiAlarmOnRadio.Text = "On"
        Me.MultiAlarmOnRadio.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.GroupBox27)
        Me.GroupBox21.Controls.Add(Me.GroupBox8)
        Me.GroupBox21.Controls.Add(Me.SetAlarmRelaysButton)
        Me.GroupBox21.Controls.Add(Me.GroupBox26)
        Me.GroupBox21.Controls.Add(Me.GroupBox24)
        Me.GroupBox21.Controls.Add(Me.GroupBox25)
        Me.GroupBox21.Controls.Add(Me.GroupBox23)
        Me.GroupBox21.Controls.Add(Me.GroupBox22)
        Me.GroupBox21.Location = New System.Drawing.Point(260, 0)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(255, 355)
        Me.GroupBox21.TabIndex = 12
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Multi Alarm"
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.MultiAlarmPos2)
        Me.GroupBox27.Controls.Add(Me.MultiAlarmPos1)
        Me.GroupBox27.Controls.Add(Me.MultiAlarmPos3)
        Me.GroupBox27.Controls.Add(Me.MultiAlarmPos4)
        Me.GroupBox27.Controls.Add(Me.MultiAlarmPos5)
        Me.GroupBox27.Controls.Add(Me.MultiAlarmPos6)
        Me.GroupBox27.Controls.Add(Me.MultiAlarmPos12)
        Me.GroupBox27.Controls.Add(Me.MultiAlarmPos7)
        Me.GroupBox27.Controls.Add(Me.MultiAlarmPos11)
        Me.GroupBox27.Controls.Add(Me.MultiAlarmPos8)
        Me.GroupBox27.Controls.Add(Me.MultiAlarmPos10)
        Me.GroupBox27.Controls.Add(Me.MultiAlarmPos9)
        Me.GroupBox27.Location = New System.Drawing.Point(10, 75)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(235, 70)
        Me.GroupBox27.TabIndex = 0
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Learn Alarm Position"
        '
        'MultiAlarmPos2
        '
        Me.MultiAlarmPos2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MultiAlarmPos2.Location = New System.Drawing.Point(50, 20)
        Me.MultiAlarmPos2.Name = "MultiAlarmPos2"
        Me.MultiAlarmPos2.Size = New System.Drawing.Size(30, 20)
        Me.MultiAlarmPos2.TabIndex = 1
        Me.MultiAlarmPos2.Text = "2"
        Me.MultiAlarmPos2.UseVisualStyleBackColor = False
        '
        'MultiAlarmPos1
        '
        Me.MultiAlarmPos1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MultiAlarmPos1.Location = New System.Drawing.Point(15, 20)
        Me.MultiAlarmPos1.Name = "MultiAlarmPos1"
        Me.MultiAlarmPos1.Size = New System.Drawing.Size(30, 20)
        Me.MultiAlarmPos1.TabIndex = 0
        Me.MultiAlarmPos1.Text = "1"
        Me.MultiAlarmPos1.UseVisualStyleBackColor = False
        '
        'MultiAlarmPos3
        '
        Me.MultiAlarmPos3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MultiAlarmPos3.Location = New System.Drawing.Point(85, 20)
        Me.MultiAlarmPos3.Name = "MultiAlarmPos3"
        Me.MultiAlarmPos3.Size = New System.Drawing.Size(30, 20)
        Me.MultiAlarmPos3.TabIndex = 2
        Me.MultiAlarmPos3.Text = "3"
        Me.MultiAlarmPos3.UseVisualStyleBackColor = False
        '
        'MultiAlarmPos4
        '
        Me.MultiAlarmPos4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MultiAlarmPos4.Location = New System.Drawing.Point(120, 20)
        Me.MultiAlarmPos4.Name = "MultiAlarmPos4"
        Me.MultiAlarmPos4.Size = New System.Drawing.Size(30, 20)
        Me.MultiAlarmPos4.TabIndex = 3
        Me.MultiAlarmPos4.Text = "4"
        Me.MultiAlarmPos4.UseVisualStyleBackColor = False
        '
        'MultiAlarmPos5
        '
        Me.MultiAlarmPos5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MultiAlarmPos5.Location = New System.Drawing.Point(155, 20)
        Me.MultiAlarmPos5.Name = "MultiAlarmPos5"
        Me.MultiAlarmPos5.Size = New System.Drawing.Size(30, 20)
        Me.MultiAlarmPos5.TabIndex = 4
        Me.MultiAlarmPos5.Text = "5"
        Me.MultiAlarmPos5.UseVisualStyleBackColor = False
        '
        'MultiAlarmPos6
        '
        Me.MultiAlarmPos6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MultiAlarmPos6.Location = New System.Drawing.Point(190, 20)
        Me.MultiAlarmPos6.Name = "MultiAlarmPos6"
        Me.MultiAlarmPos6.Size = New System.Drawing.Size(30, 20)
        Me.MultiAlarmPos6.TabIndex = 5
        Me.MultiAlarmPos6.Text = "6"
        Me.MultiAlarmPos6.UseVisualStyleBackColor = False
        '
        'MultiAlarmPos12
        '
        Me.MultiAlarmPos12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MultiAlarmPos12.Location = New System.Drawing.Point(190, 40)
        Me.MultiAlarmPos12.Name = "MultiAlarmPos12"
        Me.MultiAlarmPos12.Size = New System.Drawing.Size(30, 20)
        Me.MultiAlarmPos12.TabIndex = 11
        Me.MultiAlarmPos12.Text = "12"
        Me.MultiAlarmPos12.UseVisualStyleBackColor = False
        '
        'MultiAlarmPos7
        '
        Me.MultiAlarmPos7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MultiAlarmPos7.Location = New System.Drawing.Point(15, 40)
        Me.MultiAlarmPos7.Name = "MultiAlarmPos7"
        Me.MultiAlarmPos7.Size = New System.Drawing.Size(30, 20)
        Me.MultiAlarmPos7.TabIndex = 6
        Me.MultiAlarmPos7.Text = "7"
        Me.MultiAlarmPos7.UseVisualStyleBackColor = False
        '
        'MultiAlarmPos11
        '
        Me.MultiAlarmPos11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MultiAlarmPos11.Location = New System.Drawing.Point(155, 40)
        Me.MultiAlarmPos11.Name = "MultiAlarmPos11"
        Me.MultiAlarmPos11.Size = New System.Drawing.Size(30, 20)
        Me.MultiAlarmPos11.TabIndex = 10
        Me.MultiAlarmPos11.Text = "11"
        Me.MultiAlarmPos11.UseVisualStyleBackColor = False
        '
        'MultiAlarmPos8
        '
        Me.MultiAlarmPos8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MultiAlarmPos8.Location = New System.Drawing.Point(50, 40)
        Me.MultiAlarmPos8.Name = "MultiAlarmPos8"
        Me.MultiAlarmPos8.Size = New System.Drawing.Size(30, 20)
        Me.MultiAlarmPos8.TabIndex = 7
        Me.MultiAlarmPos8.Text = "8"
        Me.MultiAlarmPos8.UseVisualStyleBackColor = False
        '
        'MultiAlarmPos10
        '
        Me.MultiAlarmPos10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MultiAlarmPos10.Location = New System.Drawing.Point(120, 40)
        Me.MultiAlarmPos10.Name = "MultiAlarmPos10"
        Me.MultiAlarmPos10.Size = New System.Drawing.Size(30, 20)
        Me.MultiAlarmPos10.TabIndex = 9
        Me.MultiAlarmPos10.Text = "10"
        Me.MultiAlarmPos10.UseVisualStyleBackColor = False
        '
        'MultiAlarmPos9
        '
        Me.MultiAlarmPos9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MultiAlarmPos9.Location = New System.Drawing.Point(85, 40)
        Me.MultiAlarmPos9.Name = "MultiAlarmPos9"
        Me.MultiAlarmPos9.Size = New System.Drawing.Size(30, 20)
        Me.MultiAlarmPos9.TabIndex = 8
        Me.MultiAlarmPos9.Text = "9"
        Me.MultiAlarmPos9.UseVisualStyleBackColor = False
        '
        'SetAlarmRelaysButton
        '
        Me.SetAlarmRelaysButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SetAlarmRelaysButton.Location = New System.Drawing.Point(185, 305)
        Me.SetAlarmRelaysButton.Name = "SetAlarmRelaysButton"
        Me.SetAlarmRelaysButton.Size = New System.Drawing.Size(60, 40)
        Me.SetAlarmRelaysButton.TabIndex = 6
        Me.SetAlarmRelaysButton.Text = "Set Relays"
        Me.SetAlarmRelaysButton.UseVisualStyleBackColor = False
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.ReArm60Radio)
        Me.GroupBox26.Controls.Add(Me.ReArm10Radio)
        Me.GroupBox26.Controls.Add(Me.ReArm5Radio)
        Me.GroupBox26.Controls.Add(Me.ReArm1Radio)
        Me.GroupBox26.Location = New System.Drawing.Point(10, 300)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(170, 45)
        Me.GroupBox26.TabIndex = 5
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Re-arm Time (Secs)"
        '
        'ReArm60Radio
        '
        Me.ReArm60Radio.AutoSize = True
        Me.ReArm60Radio.Location = New System.Drawing.Point(130, 20)
        Me.ReArm60Radio.Name = "ReArm60Radio"
        Me.ReArm60Radio.Size = New System.Drawing.Size(37, 17)
        Me.ReArm60Radio.TabIndex = 3
        Me.ReArm60Radio.Text = "60"
        Me.ReArm60Radio.UseVisualStyleBackColor = True
        '
        'ReArm10Radio
        '
        Me.ReArm10Radio.AutoSize = True
        Me.ReArm10Radio.Location = New System.Drawing.Point(85, 20)
        Me.ReArm10Radio.Name = "ReArm10Radio"
        Me.ReArm10Radio.Size = New System.Drawing.Size(37, 17)
        Me.ReArm10Radio.TabIndex = 2
        Me.ReArm10Radio.Text = "10"
        Me.ReArm10Radio.UseVisualStyleBackColor = True
        '
        'ReArm5Radio
        '
        Me.ReArm5Radio.AutoSize = True
        Me.ReArm5Radio.Checked = True
        Me.ReArm5Radio.Location = New System.Drawing.Point(45, 20)
        Me.ReArm5Radio.Name = "ReArm5Radio"
        Me.ReArm5Radio.Size = New System.Drawing.Size(31, 17)
        Me.ReArm5Radio.TabIndex = 1
        Me.ReArm5Radio.TabStop = True
        Me.ReArm5Radio.Text = "5"
        Me.ReArm5Radio.UseVisualStyleBackColor = True
        '
        'ReArm1Radio
        '
        Me.ReArm1Radio.AutoSize = True
        Me.ReArm1Radio.Location = New System.Drawing.Point(5, 20)
        Me.ReArm1Radio.Name = "ReArm1Radio"
        Me.ReArm1Radio.Size = New System.Drawing.Size(31, 17)
        Me.ReArm1Radio.TabIndex = 0
        Me.ReArm1Radio.Text = "1"
        Me.ReArm1Radio.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.Relay2NormClosedRadio)
        Me.GroupBox24.Controls.Add(Me.Relay2NormOpenRadio)
        Me.GroupBox24.Location = New System.Drawing.Point(130, 230)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(115, 65)
        Me.GroupBox24.TabIndex = 4
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Relay 2 State"
        '
        'Relay2NormClosedRadio
        '
        Me.Relay2NormClosedRadio.AutoSize = True
        Me.Relay2NormClosedRadio.Checked = True
        Me.Relay2NormClosedRadio.Location = New System.Drawing.Point(10, 40)
        Me.Relay2NormClosedRadio.Name = "Relay2NormClosedRadio"
        Me.Relay2NormClosedRadio.Size = New System.Drawing.Size(100, 17)
        Me.Relay2NormClosedRadio.TabIndex = 1
        Me.Relay2NormClosedRadio.TabStop = True
        Me.Relay2NormClosedRadio.Text = "Normally Closed"
        Me.Relay2NormClosedRadio.UseVisualStyleBackColor = True
        '
        'Relay2NormOpenRadio
        '
        Me.Relay2NormOpenRadio.AutoSize = True
        Me.Relay2NormOpenRadio.Location = New System.Drawing.Point(10, 20)
        Me.Relay2NormOpenRadio.Name = "Relay2NormOpenRadio"
        Me.Relay2NormOpenRadio.Size = New System.Drawing.Size(94, 17)
        Me.Relay2NormOpenRadio.TabIndex = 0
        Me.Relay2NormOpenRadio.Text = "Normally Open"
        Me.Relay2NormOpenRadio.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Relay1NormClosedRadio)
        Me.GroupBox25.Controls.Add(Me.Relay1NormOpenRadio)
        Me.GroupBox25.Location = New System.Drawing.Point(10, 230)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(115, 65)
        Me.GroupBox25.TabIndex = 3
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Relay 1 State"
        '
        'Relay1NormClosedRadio
        '
        Me.Relay1NormClosedRadio.AutoSize = True
        Me.Relay1NormClosedRadio.Checked = True
        Me.Relay1NormClosedRadio.Location = New System.Drawing.Point(10, 40)
        Me.Relay1NormClosedRadio.Name = "Relay1NormClosedRadio"
        Me.Relay1NormClosedRadio.Size = New System.Drawing.Size(100, 17)
        Me.Relay1NormClosedRadio.TabIndex = 1
        Me.Relay1NormClosedRadio.TabStop = True
        Me.Relay1NormClosedRadio.Text = "Normally Closed"
        Me.Relay1NormClosedRadio.UseVisualStyleBackColor = True
        '
        'Relay1NormOpenRadio
        '
        Me.Relay1NormOpenRadio.AutoSize = True
        Me.Relay1NormOpenRadio.Location = New System.Drawing.Point(10, 20)
        Me.Relay1NormOpenRadio.Name = "Relay1NormOpenRadio"
        Me.Relay1NormOpenRadio.Size = New System.Drawing.Size(94, 17)
        Me.Relay1NormOpenRadio.TabIndex = 0
        Me.Relay1NormOpenRadio.Text = "Normally Open"
        Me.Relay1NormOpenRadio.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.Relay2Alarms1to8Radio)
        Me.GroupBox23.Controls.Add(Me.Relay2Alarms5to8Radio)
        Me.GroupBox23.Location = New System.Drawing.Point(130, 160)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(115, 65)
        Me.GroupBox23.TabIndex = 2
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Relay 2 Activation"
        '
        'Relay2Alarms1to8Radio
        '
        Me.Relay2Alarms1to8Radio.AutoSize = True
        Me.Relay2Alarms1to8Radio.Location = New System.Drawing.Point(10, 40)
        Me.Relay2Alarms1to8Radio.Name = "Relay2Alarms1to8Radio"
        Me.Relay2Alarms1to8Radio.Size = New System.Drawing.Size(86, 17)
        Me.Relay2Alarms1to8Radio.TabIndex = 1
        Me.Relay2Alarms1to8Radio.Text = "Alarms 1 to 8"
        Me.Relay2Alarms1to8Radio.UseVisualStyleBackColor = True
        '
        'Relay2Alarms5to8Radio
        '
        Me.Relay2Alarms5to8Radio.AutoSize = True
        Me.Relay2Alarms5to8Radio.Checked = True
        Me.Relay2Alarms5to8Radio.Location = New System.Drawing.Point(10, 20)
        Me.Relay2Alarms5to8Radio.Name = "Relay2Alarms5to8Radio"
        Me.Relay2Alarms5to8Radio.Size = New System.Drawing.Size(86, 17)
        Me.Relay2Alarms5to8Radio.TabIndex = 0
        Me.Relay2Alarms5to8Radio.TabStop = True
        Me.Relay2Alarms5to8Radio.Text = "Alarms 5 to 8"
        Me.Relay2Alarms5to8Radio.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.Relay1Alarms1to8Radio)
        Me.GroupBox22.Controls.Add(Me.Relay1Alarms1to4Radio)
        Me.GroupBox22.Location = New System.Drawing.Point(10, 160)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(115, 65)
        Me.GroupBox22.TabIndex = 1
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Relay 1 Activation"
        '
        'Relay1Alarms1to8Radio
        '
        Me.Relay1Alarms1to8Radio.AutoSize = True
        Me.Relay1Alarms1to8Radio.Location = New System.Drawing.Point(10, 40)
        Me.Relay1Alarms1to8Radio.Name = "Relay1Alarms1to8Radio"
        Me.Relay1Alarms1to8Radio.Size = New System.Drawing.Size(86, 17)
        Me.Relay1Alarms1to8Radio.TabIndex = 1
        Me.Relay1Alarms1to8Radio.Text = "Alarms 1 to 8"
        Me.Relay1Alarms1to8Radio.UseVisualStyleBackColor = True
        '
        'Relay1Alarms1to4Radio
        '
        Me.Relay1Alarms1to4Radio.AutoSize = True
        Me.Relay1Alarms1to4Radio.Checked = True
        Me.Relay1Alarms1to4Radio.Location = New System.Drawing.Point(10, 20)
        Me.Relay1Alarms1to4Radio.Name = "Relay1Alarms1to4Radio"
        Me.Relay1Alarms1to4Radio.Size = New System.Drawing.Size(86, 17)
        Me.Relay1Alarms1to4Radio.TabIndex = 0
        Me.Relay1Alarms1to4Radio.TabStop = True
        Me.Relay1Alarms1to4Radio.Text = "Alarms 1 to 4"
        Me.Relay1Alarms1to4Radio.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox9)
        Me.GroupBox1.Controls.Add(Me.LearnAlarmPosButton)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 215)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(235, 75)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Single Alarm / Tamper"
        '
        'PTZPanel
        '
        Me.PTZPanel.Location = New System.Drawing.Point(5, 0)
        Me.PTZPanel.Name = "PTZPanel"
        Me.PTZPanel.Size = New System.Drawing.Size(245, 210)
        Me.PTZPanel.TabIndex = 37
        '
        'SettingsAlarm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.PTZPanel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox21)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "SettingsAlarm"
        Me.Text = "SettingsAlarm"
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LearnAlarmPosButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents AutoAlarmOffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AutoAlarmOnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents MultiAlarmOffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MultiAlarmOnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents MultiAlarmPos2 As System.Windows.Forms.Button
    Friend WithEvents MultiAlarmPos1 As System.Windows.Forms.Button
    Friend WithEvents MultiAlarmPos3 As System.Windows.Forms.Button
    Friend WithEvents MultiAlarmPos4 As System.Windows.Forms.Button
    Friend WithEvents MultiAlarmPos5 As System.Windows.Forms.Button
    Friend WithEvents MultiAlarmPos6 As System.Windows.Forms.Button
    Friend WithEvents MultiAlarmPos12 As System.Windows.Forms.Button
    Friend WithEvents MultiAlarmPos7 As System.Windows.Forms.Button
    Friend WithEvents MultiAlarmPos11 As System.Windows.Forms.Button
    Friend WithEvents MultiAlarmPos8 As System.Windows.Forms.Button
    Friend WithEvents MultiAlarmPos10 As System.Windows.Forms.Button
    Friend WithEvents MultiAlarmPos9 As System.Windows.Forms.Button
    Friend WithEvents SetAlarmRelaysButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents ReArm60Radio As System.Windows.Forms.RadioButton
    Friend WithEvents ReArm10Radio As System.Windows.Forms.RadioButton
    Friend WithEvents ReArm5Radio As System.Windows.Forms.RadioButton
    Friend WithEvents ReArm1Radio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents Relay2NormClosedRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Relay2NormOpenRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents Relay1NormClosedRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Relay1NormOpenRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents Relay2Alarms1to8Radio As System.Windows.Forms.RadioButton
    Friend WithEvents Relay2Alarms5to8Radio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents Relay1Alarms1to8Radio As System.Windows.Forms.RadioButton
    Friend WithEvents Relay1Alarms1to4Radio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PTZPanel As System.Windows.Forms.Panel

End Class
