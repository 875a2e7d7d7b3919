<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamsetSettings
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
        Me.WiringGroup = New System.Windows.Forms.GroupBox
        Me.FourWire = New System.Windows.Forms.RadioButton
        Me.HalfDuplex = New System.Windows.Forms.RadioButton
        Me.TwoWire = New System.Windows.Forms.RadioButton
        Me.SerialPortGroup = New System.Windows.Forms.GroupBox
        Me.RTSCheck = New System.Windows.Forms.CheckBox
        Me.VideoGroup = New System.Windows.Forms.GroupBox
        Me.VideoAlwaysOnTopCheckBox = New System.Windows.Forms.CheckBox
        Me.AccessGroup = New System.Windows.Forms.GroupBox
        Me.AdvancedControlsPasswordLabel = New System.Windows.Forms.Label
        Me.AdvancedControlsPasswordText = New System.Windows.Forms.TextBox
        Me.ProtocolAccessPasswordLabel = New System.Windows.Forms.Label
        Me.ProtocolAccessPasswordText = New System.Windows.Forms.TextBox
        Me.SavePasswordCheckBox = New System.Windows.Forms.CheckBox
        Me.m_ctlCleaningTimeGroup = New System.Windows.Forms.GroupBox
        Me.WiringGroup.SuspendLayout()
        Me.SerialPortGroup.SuspendLayout()
        Me.VideoGroup.SuspendLayout()
        Me.AccessGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'WiringGroup
        '
        Me.WiringGroup.Controls.Add(Me.FourWire)
        Me.WiringGroup.Controls.Add(Me.HalfDuplex)
        Me.WiringGroup.Controls.Add(Me.TwoWire)
        Me.WiringGroup.Location = New System.Drawing.Point(10, 0)
        Me.WiringGroup.Name = "WiringGroup"
        Me.WiringGroup.Size = New System.Drawing.Size(290, 100)
        Me.WiringGroup.TabIndex = 0
        Me.WiringGroup.TabStop = False
        Me.WiringGroup.Text = "Communications Wiring"
        '
        'FourWire
        '
        Me.FourWire.AutoSize = True
        Me.FourWire.Location = New System.Drawing.Point(15, 20)
        Me.FourWire.Name = "FourWire"
        Me.FourWire.Size = New System.Drawing.Size(75, 17)
        Me.FourWire.TabIndex = 0
        Me.FourWire.TabStop = True
        Me.FourWire.Text = "Four Wire"
        Me.FourWire.UseVisualStyleBackColor = True
        '
        'HalfDuplex
        '
        Me.HalfDuplex.AutoSize = True
        Me.HalfDuplex.Location = New System.Drawing.Point(15, 45)
        Me.HalfDuplex.Name = "HalfDuplex"
        Me.HalfDuplex.Size = New System.Drawing.Size(80, 17)
        Me.HalfDuplex.TabIndex = 1
        Me.HalfDuplex.TabStop = True
        Me.HalfDuplex.Text = "Half Duplex"
        Me.HalfDuplex.UseVisualStyleBackColor = True
        '
        'TwoWire
        '
        Me.TwoWire.AutoSize = True
        Me.TwoWire.Location = New System.Drawing.Point(15, 70)
        Me.TwoWire.Name = "TwoWire"
        Me.TwoWire.Size = New System.Drawing.Size(71, 17)
        Me.TwoWire.TabIndex = 2
        Me.TwoWire.TabStop = True
        Me.TwoWire.Text = "Two Wire"
        Me.TwoWire.UseVisualStyleBackColor = True
        '
        'SerialPortGroup
        '
        Me.SerialPortGroup.Controls.Add(Me.RTSCheck)
        Me.SerialPortGroup.Location = New System.Drawing.Point(10, 105)
        Me.SerialPortGroup.Name = "SerialPortGroup"
        Me.SerialPortGroup.Size = New System.Drawing.Size(290, 50)
        Me.SerialPortGroup.TabIndex = 1
        Me.SerialPortGroup.TabStop = False
        Me.SerialPortGroup.Text = "Serial Port"
        '
        'RTSCheck
        '
        Me.RTSCheck.AutoSize = True
        Me.RTSCheck.Location = New System.Drawing.Point(15, 20)
        Me.RTSCheck.Name = "RTSCheck"
        Me.RTSCheck.Size = New System.Drawing.Size(87, 17)
        Me.RTSCheck.TabIndex = 0
        Me.RTSCheck.Text = "RTS Enabled"
        Me.RTSCheck.UseVisualStyleBackColor = True
        '
        'VideoGroup
        '
        Me.VideoGroup.Controls.Add(Me.VideoAlwaysOnTopCheckBox)
        Me.VideoGroup.Location = New System.Drawing.Point(10, 160)
        Me.VideoGroup.Name = "VideoGroup"
        Me.VideoGroup.Size = New System.Drawing.Size(290, 50)
        Me.VideoGroup.TabIndex = 2
        Me.VideoGroup.TabStop = False
        Me.VideoGroup.Text = "Video"
        '
        'VideoAlwaysOnTopCheckBox
        '
        Me.VideoAlwaysOnTopCheckBox.AutoSize = True
        Me.VideoAlwaysOnTopCheckBox.Location = New System.Drawing.Point(15, 20)
        Me.VideoAlwaysOnTopCheckBox.Name = "VideoAlwaysOnTopCheckBox"
        Me.VideoAlwaysOnTopCheckBox.Size = New System.Drawing.Size(160, 17)
        Me.VideoAlwaysOnTopCheckBox.TabIndex = 0
        Me.VideoAlwaysOnTopCheckBox.Text = "Video Window Always On Top"
        Me.VideoAlwaysOnTopCheckBox.UseVisualStyleBackColor = True
        '
        'AccessGroup
        '
        Me.AccessGroup.Controls.Add(Me.AdvancedControlsPasswordLabel)
        Me.AccessGroup.Controls.Add(Me.AdvancedControlsPasswordText)
        Me.AccessGroup.Controls.Add(Me.ProtocolAccessPasswordLabel)
        Me.AccessGroup.Controls.Add(Me.ProtocolAccessPasswordText)
        Me.AccessGroup.Controls.Add(Me.SavePasswordCheckBox)
        Me.AccessGroup.Location = New System.Drawing.Point(310, 0)
        Me.AccessGroup.Name = "AccessGroup"
        Me.AccessGroup.Size = New System.Drawing.Size(290, 155)
        Me.AccessGroup.TabIndex = 3
        Me.AccessGroup.TabStop = False
        Me.AccessGroup.Text = "Access"
        '
        'AdvancedControlsPasswordLabel
        '
        Me.AdvancedControlsPasswordLabel.AutoSize = True
        Me.AdvancedControlsPasswordLabel.Location = New System.Drawing.Point(15, 20)
        Me.AdvancedControlsPasswordLabel.Name = "AdvancedControlsPasswordLabel"
        Me.AdvancedControlsPasswordLabel.Size = New System.Drawing.Size(143, 13)
        Me.AdvancedControlsPasswordLabel.TabIndex = 0
        Me.AdvancedControlsPasswordLabel.Text = "Advanced Controls Password"
        '
        'AdvancedControlsPasswordText
        '
        Me.AdvancedControlsPasswordText.Location = New System.Drawing.Point(15, 38)
        Me.AdvancedControlsPasswordText.Name = "AdvancedControlsPasswordText"
        Me.AdvancedControlsPasswordText.Size = New System.Drawing.Size(260, 20)
        Me.AdvancedControlsPasswordText.TabIndex = 1
        Me.AdvancedControlsPasswordText.UseSystemPasswordChar = True
        '
        'ProtocolAccessPasswordLabel
        '
        Me.ProtocolAccessPasswordLabel.AutoSize = True
        Me.ProtocolAccessPasswordLabel.Location = New System.Drawing.Point(15, 68)
        Me.ProtocolAccessPasswordLabel.Name = "ProtocolAccessPasswordLabel"
        Me.ProtocolAccessPasswordLabel.Size = New System.Drawing.Size(131, 13)
        Me.ProtocolAccessPasswordLabel.TabIndex = 2
        Me.ProtocolAccessPasswordLabel.Text = "Protocol Access Password"
        '
        'ProtocolAccessPasswordText
        '
        Me.ProtocolAccessPasswordText.Location = New System.Drawing.Point(15, 86)
        Me.ProtocolAccessPasswordText.Name = "ProtocolAccessPasswordText"
        Me.ProtocolAccessPasswordText.Size = New System.Drawing.Size(260, 20)
        Me.ProtocolAccessPasswordText.TabIndex = 3
        Me.ProtocolAccessPasswordText.UseSystemPasswordChar = True
        '
        'SavePasswordCheckBox
        '
        Me.SavePasswordCheckBox.AutoSize = True
        Me.SavePasswordCheckBox.Location = New System.Drawing.Point(15, 120)
        Me.SavePasswordCheckBox.Name = "SavePasswordCheckBox"
        Me.SavePasswordCheckBox.Size = New System.Drawing.Size(104, 17)
        Me.SavePasswordCheckBox.TabIndex = 4
        Me.SavePasswordCheckBox.Text = "Save Passwords"
        Me.SavePasswordCheckBox.UseVisualStyleBackColor = True
        '
        'm_ctlCleaningTimeGroup
        '
        Me.m_ctlCleaningTimeGroup.Location = New System.Drawing.Point(310, 160)
        Me.m_ctlCleaningTimeGroup.Name = "m_ctlCleaningTimeGroup"
        Me.m_ctlCleaningTimeGroup.Size = New System.Drawing.Size(290, 50)
        Me.m_ctlCleaningTimeGroup.TabIndex = 4
        Me.m_ctlCleaningTimeGroup.TabStop = False
        Me.m_ctlCleaningTimeGroup.Text = "Cleaning Time"
        '
        'CamsetSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.WiringGroup)
        Me.Controls.Add(Me.SerialPortGroup)
        Me.Controls.Add(Me.VideoGroup)
        Me.Controls.Add(Me.AccessGroup)
        Me.Controls.Add(Me.m_ctlCleaningTimeGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "CamsetSettings"
        Me.Text = "CamsetSettings"
        Me.WiringGroup.ResumeLayout(False)
        Me.WiringGroup.PerformLayout()
        Me.SerialPortGroup.ResumeLayout(False)
        Me.SerialPortGroup.PerformLayout()
        Me.VideoGroup.ResumeLayout(False)
        Me.VideoGroup.PerformLayout()
        Me.AccessGroup.ResumeLayout(False)
        Me.AccessGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WiringGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FourWire As System.Windows.Forms.RadioButton
    Friend WithEvents HalfDuplex As System.Windows.Forms.RadioButton
    Friend WithEvents TwoWire As System.Windows.Forms.RadioButton
    Friend WithEvents SerialPortGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RTSCheck As System.Windows.Forms.CheckBox
    Friend WithEvents VideoGroup As System.Windows.Forms.GroupBox
    Friend WithEvents VideoAlwaysOnTopCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AccessGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AdvancedControlsPasswordLabel As System.Windows.Forms.Label
    Friend WithEvents AdvancedControlsPasswordText As System.Windows.Forms.TextBox
    Friend WithEvents ProtocolAccessPasswordLabel As System.Windows.Forms.Label
    Friend WithEvents ProtocolAccessPasswordText As System.Windows.Forms.TextBox
    Friend WithEvents SavePasswordCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents m_ctlCleaningTimeGroup As System.Windows.Forms.GroupBox
End Class
