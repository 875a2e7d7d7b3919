<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuxQuickStart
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
        Me.PTZPanel = New System.Windows.Forms.Panel()
        Me.QuickStartGroup = New System.Windows.Forms.GroupBox()
        Me.QuickStartLabel = New System.Windows.Forms.Label()
        Me.AuxiliariesGroup = New System.Windows.Forms.GroupBox()
        Me.WiperCheck = New System.Windows.Forms.CheckBox()
        Me.WasherCheck = New System.Windows.Forms.CheckBox()
        Me.IRCheck = New System.Windows.Forms.CheckBox()
        Me.DZCheck = New System.Windows.Forms.CheckBox()
        Me.PTZScaleCheck = New System.Windows.Forms.CheckBox()
        Me.AutoPanCheck = New System.Windows.Forms.CheckBox()
        Me.SlowZoomCheck = New System.Windows.Forms.CheckBox()
        Me.OnScreenDataCheck = New System.Windows.Forms.CheckBox()
        Me.LatchPTZCheck = New System.Windows.Forms.CheckBox()
        Me.FocusControls = New System.Windows.Forms.GroupBox()
        Me.AutoFocusRadio = New System.Windows.Forms.RadioButton()
        Me.ManualFocusRadio = New System.Windows.Forms.RadioButton()
        Me.FocusNearButton = New System.Windows.Forms.Button()
        Me.FocusFarButton = New System.Windows.Forms.Button()
        Me.IrisControls = New System.Windows.Forms.GroupBox()
        Me.AutoIrisRadio = New System.Windows.Forms.RadioButton()
        Me.ManualIrisRadio = New System.Windows.Forms.RadioButton()
        Me.IrisOpenButton = New System.Windows.Forms.Button()
        Me.IrisCloseButton = New System.Windows.Forms.Button()
        Me.AuxOutputsGroup = New System.Windows.Forms.GroupBox()
        Me.AuxNumberLabel = New System.Windows.Forms.Label()
        Me.AuxValueText = New System.Windows.Forms.TextBox()
        Me.AuxOnButton = New System.Windows.Forms.Button()
        Me.AuxOffButton = New System.Windows.Forms.Button()
        Me.MenuGroup = New System.Windows.Forms.GroupBox()
        Me.MenuButton = New System.Windows.Forms.Button()
        Me.QuickStartGroup.SuspendLayout()
        Me.AuxiliariesGroup.SuspendLayout()
        Me.FocusControls.SuspendLayout()
        Me.IrisControls.SuspendLayout()
        Me.AuxOutputsGroup.SuspendLayout()
        Me.MenuGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'PTZPanel
        '
        Me.PTZPanel.Location = New System.Drawing.Point(5, 0)
        Me.PTZPanel.Name = "PTZPanel"
        Me.PTZPanel.Size = New System.Drawing.Size(245, 210)
        Me.PTZPanel.TabIndex = 0
        '
        'QuickStartGroup
        '
        Me.QuickStartGroup.Controls.Add(Me.QuickStartLabel)
        Me.QuickStartGroup.Location = New System.Drawing.Point(5, 215)
        Me.QuickStartGroup.Name = "QuickStartGroup"
        Me.QuickStartGroup.Size = New System.Drawing.Size(245, 120)
        Me.QuickStartGroup.TabIndex = 1
        Me.QuickStartGroup.TabStop = False
        Me.QuickStartGroup.Text = "Quick Start"
        '
        'QuickStartLabel
        '
        Me.QuickStartLabel.Location = New System.Drawing.Point(10, 20)
        Me.QuickStartLabel.Name = "QuickStartLabel"
        Me.QuickStartLabel.Size = New System.Drawing.Size(225, 90)
        Me.QuickStartLabel.TabIndex = 0
        '
        'AuxiliariesGroup
        '
        Me.AuxiliariesGroup.Controls.Add(Me.WiperCheck)
        Me.AuxiliariesGroup.Controls.Add(Me.WasherCheck)
        Me.AuxiliariesGroup.Controls.Add(Me.IRCheck)
        Me.AuxiliariesGroup.Controls.Add(Me.DZCheck)
        Me.AuxiliariesGroup.Controls.Add(Me.PTZScaleCheck)
        Me.AuxiliariesGroup.Controls.Add(Me.AutoPanCheck)
        Me.AuxiliariesGroup.Controls.Add(Me.SlowZoomCheck)
        Me.AuxiliariesGroup.Controls.Add(Me.OnScreenDataCheck)
        Me.AuxiliariesGroup.Controls.Add(Me.LatchPTZCheck)
        Me.AuxiliariesGroup.Location = New System.Drawing.Point(260, 5)
        Me.AuxiliariesGroup.Name = "AuxiliariesGroup"
        Me.AuxiliariesGroup.Size = New System.Drawing.Size(340, 100)
        Me.AuxiliariesGroup.TabIndex = 2
        Me.AuxiliariesGroup.TabStop = False
        Me.AuxiliariesGroup.Text = "Auxiliaries"
        '
        'WiperCheck
        '
        Me.WiperCheck.Location = New System.Drawing.Point(10, 20)
        Me.WiperCheck.Name = "WiperCheck"
        Me.WiperCheck.Size = New System.Drawing.Size(100, 20)
        Me.WiperCheck.TabIndex = 0
        Me.WiperCheck.Text = "Wiper"
        '
        'WasherCheck
        '
        Me.WasherCheck.Location = New System.Drawing.Point(10, 45)
        Me.WasherCheck.Name = "WasherCheck"
        Me.WasherCheck.Size = New System.Drawing.Size(100, 20)
        Me.WasherCheck.TabIndex = 1
        Me.WasherCheck.Text = "Washer"
        '
        'IRCheck
        '
        Me.IRCheck.Location = New System.Drawing.Point(10, 70)
        Me.IRCheck.Name = "IRCheck"
        Me.IRCheck.Size = New System.Drawing.Size(100, 20)
        Me.IRCheck.TabIndex = 2
        Me.IRCheck.Text = "IR"
        '
        'DZCheck
        '
        Me.DZCheck.Location = New System.Drawing.Point(120, 20)
        Me.DZCheck.Name = "DZCheck"
        Me.DZCheck.Size = New System.Drawing.Size(100, 20)
        Me.DZCheck.TabIndex = 3
        Me.DZCheck.Text = "Digital Zoom"
        '
        'PTZScaleCheck
        '
        Me.PTZScaleCheck.Location = New System.Drawing.Point(120, 45)
        Me.PTZScaleCheck.Name = "PTZScaleCheck"
        Me.PTZScaleCheck.Size = New System.Drawing.Size(100, 20)
        Me.PTZScaleCheck.TabIndex = 4
        Me.PTZScaleCheck.Text = "PTZ Scale"
        '
        'AutoPanCheck
        '
        Me.AutoPanCheck.Location = New System.Drawing.Point(120, 70)
        Me.AutoPanCheck.Name = "AutoPanCheck"
        Me.AutoPanCheck.Size = New System.Drawing.Size(100, 20)
        Me.AutoPanCheck.TabIndex = 5
        Me.AutoPanCheck.Text = "Auto Pan"
        '
        'SlowZoomCheck
        '
        Me.SlowZoomCheck.Location = New System.Drawing.Point(230, 20)
        Me.SlowZoomCheck.Name = "SlowZoomCheck"
        Me.SlowZoomCheck.Size = New System.Drawing.Size(105, 20)
        Me.SlowZoomCheck.TabIndex = 6
        Me.SlowZoomCheck.Text = "Slow Zoom"
        '
        'OnScreenDataCheck
        '
        Me.OnScreenDataCheck.Location = New System.Drawing.Point(230, 45)
        Me.OnScreenDataCheck.Name = "OnScreenDataCheck"
        Me.OnScreenDataCheck.Size = New System.Drawing.Size(105, 20)
        Me.OnScreenDataCheck.TabIndex = 7
        Me.OnScreenDataCheck.Text = "On Screen Data"
        '
        'LatchPTZCheck
        '
        Me.LatchPTZCheck.Location = New System.Drawing.Point(230, 70)
        Me.LatchPTZCheck.Name = "LatchPTZCheck"
        Me.LatchPTZCheck.Size = New System.Drawing.Size(105, 20)
        Me.LatchPTZCheck.TabIndex = 8
        Me.LatchPTZCheck.Text = "Latch PTZ"
        '
        'FocusControls
        '
        Me.FocusControls.Controls.Add(Me.AutoFocusRadio)
        Me.FocusControls.Controls.Add(Me.ManualFocusRadio)
        Me.FocusControls.Controls.Add(Me.FocusNearButton)
        Me.FocusControls.Controls.Add(Me.FocusFarButton)
        Me.FocusControls.Location = New System.Drawing.Point(260, 110)
        Me.FocusControls.Name = "FocusControls"
        Me.FocusControls.Size = New System.Drawing.Size(165, 105)
        Me.FocusControls.TabIndex = 3
        Me.FocusControls.TabStop = False
        Me.FocusControls.Text = "Focus"
        '
        'AutoFocusRadio
        '
        Me.AutoFocusRadio.Checked = True
        Me.AutoFocusRadio.Location = New System.Drawing.Point(10, 20)
        Me.AutoFocusRadio.Name = "AutoFocusRadio"
        Me.AutoFocusRadio.Size = New System.Drawing.Size(145, 20)
        Me.AutoFocusRadio.TabIndex = 0
        Me.AutoFocusRadio.TabStop = True
        Me.AutoFocusRadio.Text = "Auto Focus"
        '
        'ManualFocusRadio
        '
        Me.ManualFocusRadio.Location = New System.Drawing.Point(10, 45)
        Me.ManualFocusRadio.Name = "ManualFocusRadio"
        Me.ManualFocusRadio.Size = New System.Drawing.Size(145, 20)
        Me.ManualFocusRadio.TabIndex = 1
        Me.ManualFocusRadio.Text = "Manual Focus"
        '
        'FocusNearButton
        '
        Me.FocusNearButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FocusNearButton.Location = New System.Drawing.Point(10, 72)
        Me.FocusNearButton.Name = "FocusNearButton"
        Me.FocusNearButton.Size = New System.Drawing.Size(70, 23)
        Me.FocusNearButton.TabIndex = 2
        Me.FocusNearButton.Text = "Near"
        Me.FocusNearButton.UseVisualStyleBackColor = False
        '
        'FocusFarButton
        '
        Me.FocusFarButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FocusFarButton.Location = New System.Drawing.Point(85, 72)
        Me.FocusFarButton.Name = "FocusFarButton"
        Me.FocusFarButton.Size = New System.Drawing.Size(70, 23)
        Me.FocusFarButton.TabIndex = 3
        Me.FocusFarButton.Text = "Far"
        Me.FocusFarButton.UseVisualStyleBackColor = False
        '
        'IrisControls
        '
        Me.IrisControls.Controls.Add(Me.AutoIrisRadio)
        Me.IrisControls.Controls.Add(Me.ManualIrisRadio)
        Me.IrisControls.Controls.Add(Me.IrisOpenButton)
        Me.IrisControls.Controls.Add(Me.IrisCloseButton)
        Me.IrisControls.Location = New System.Drawing.Point(435, 110)
        Me.IrisControls.Name = "IrisControls"
        Me.IrisControls.Size = New System.Drawing.Size(165, 105)
        Me.IrisControls.TabIndex = 4
        Me.IrisControls.TabStop = False
        Me.IrisControls.Text = "Iris"
        '
        'AutoIrisRadio
        '
        Me.AutoIrisRadio.Checked = True
        Me.AutoIrisRadio.Location = New System.Drawing.Point(10, 20)
        Me.AutoIrisRadio.Name = "AutoIrisRadio"
        Me.AutoIrisRadio.Size = New System.Drawing.Size(145, 20)
        Me.AutoIrisRadio.TabIndex = 0
        Me.AutoIrisRadio.TabStop = True
        Me.AutoIrisRadio.Text = "Auto Iris"
        '
        'ManualIrisRadio
        '
        Me.ManualIrisRadio.Location = New System.Drawing.Point(10, 45)
        Me.ManualIrisRadio.Name = "ManualIrisRadio"
        Me.ManualIrisRadio.Size = New System.Drawing.Size(145, 20)
        Me.ManualIrisRadio.TabIndex = 1
        Me.ManualIrisRadio.Text = "Manual Iris"
        '
        'IrisOpenButton
        '
        Me.IrisOpenButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.IrisOpenButton.Location = New System.Drawing.Point(10, 72)
        Me.IrisOpenButton.Name = "IrisOpenButton"
        Me.IrisOpenButton.Size = New System.Drawing.Size(70, 23)
        Me.IrisOpenButton.TabIndex = 2
        Me.IrisOpenButton.Text = "Open"
        Me.IrisOpenButton.UseVisualStyleBackColor = False
        '
        'IrisCloseButton
        '
        Me.IrisCloseButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.IrisCloseButton.Location = New System.Drawing.Point(85, 72)
        Me.IrisCloseButton.Name = "IrisCloseButton"
        Me.IrisCloseButton.Size = New System.Drawing.Size(70, 23)
        Me.IrisCloseButton.TabIndex = 3
        Me.IrisCloseButton.Text = "Close"
        Me.IrisCloseButton.UseVisualStyleBackColor = False
        '
        'AuxOutputsGroup
        '
        Me.AuxOutputsGroup.Controls.Add(Me.AuxNumberLabel)
        Me.AuxOutputsGroup.Controls.Add(Me.AuxValueText)
        Me.AuxOutputsGroup.Controls.Add(Me.AuxOnButton)
        Me.AuxOutputsGroup.Controls.Add(Me.AuxOffButton)
        Me.AuxOutputsGroup.Location = New System.Drawing.Point(260, 220)
        Me.AuxOutputsGroup.Name = "AuxOutputsGroup"
        Me.AuxOutputsGroup.Size = New System.Drawing.Size(165, 80)
        Me.AuxOutputsGroup.TabIndex = 5
        Me.AuxOutputsGroup.TabStop = False
        Me.AuxOutputsGroup.Text = "Aux Outputs"
        '
        'AuxNumberLabel
        '
        Me.AuxNumberLabel.AutoSize = True
        Me.AuxNumberLabel.Location = New System.Drawing.Point(10, 23)
        Me.AuxNumberLabel.Name = "AuxNumberLabel"
        Me.AuxNumberLabel.Size = New System.Drawing.Size(64, 13)
        Me.AuxNumberLabel.TabIndex = 0
        Me.AuxNumberLabel.Text = "Aux Number"
        '
        'AuxValueText
        '
        Me.AuxValueText.Location = New System.Drawing.Point(85, 20)
        Me.AuxValueText.Name = "AuxValueText"
        Me.AuxValueText.Size = New System.Drawing.Size(70, 20)
        Me.AuxValueText.TabIndex = 1
        Me.AuxValueText.Text = "1"
        Me.AuxValueText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AuxOnButton
        '
        Me.AuxOnButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AuxOnButton.Location = New System.Drawing.Point(10, 47)
        Me.AuxOnButton.Name = "AuxOnButton"
        Me.AuxOnButton.Size = New System.Drawing.Size(70, 23)
        Me.AuxOnButton.TabIndex = 2
        Me.AuxOnButton.Text = "On"
        Me.AuxOnButton.UseVisualStyleBackColor = False
        '
        'AuxOffButton
        '
        Me.AuxOffButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AuxOffButton.Location = New System.Drawing.Point(85, 47)
        Me.AuxOffButton.Name = "AuxOffButton"
        Me.AuxOffButton.Size = New System.Drawing.Size(70, 23)
        Me.AuxOffButton.TabIndex = 3
        Me.AuxOffButton.Text = "Off"
        Me.AuxOffButton.UseVisualStyleBackColor = False
        '
        'MenuGroup
        '
        Me.MenuGroup.Controls.Add(Me.MenuButton)
        Me.MenuGroup.Location = New System.Drawing.Point(435, 220)
        Me.MenuGroup.Name = "MenuGroup"
        Me.MenuGroup.Size = New System.Drawing.Size(165, 80)
        Me.MenuGroup.TabIndex = 6
        Me.MenuGroup.TabStop = False
        Me.MenuGroup.Text = "Menu"
        '
        'MenuButton
        '
        Me.MenuButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MenuButton.Location = New System.Drawing.Point(10, 30)
        Me.MenuButton.Name = "MenuButton"
        Me.MenuButton.Size = New System.Drawing.Size(145, 23)
        Me.MenuButton.TabIndex = 0
        Me.MenuButton.Text = "Display Menu"
        Me.MenuButton.UseVisualStyleBackColor = False
        '
        'AuxQuickStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.MenuGroup)
        Me.Controls.Add(Me.AuxOutputsGroup)
        Me.Controls.Add(Me.IrisControls)
        Me.Controls.Add(Me.FocusControls)
        Me.Controls.Add(Me.AuxiliariesGroup)
        Me.Controls.Add(Me.QuickStartGroup)
        Me.Controls.Add(Me.PTZPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "AuxQuickStart"
        Me.Text = "AuxQuickStart"
        Me.QuickStartGroup.ResumeLayout(False)
        Me.AuxiliariesGroup.ResumeLayout(False)
        Me.FocusControls.ResumeLayout(False)
        Me.IrisControls.ResumeLayout(False)
        Me.AuxOutputsGroup.ResumeLayout(False)
        Me.AuxOutputsGroup.PerformLayout()
        Me.MenuGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PTZPanel As System.Windows.Forms.Panel
    Friend WithEvents QuickStartGroup As System.Windows.Forms.GroupBox
    Friend WithEvents QuickStartLabel As System.Windows.Forms.Label
    Friend WithEvents AuxiliariesGroup As System.Windows.Forms.GroupBox
    Friend WithEvents WiperCheck As System.Windows.Forms.CheckBox
    Friend WithEvents WasherCheck As System.Windows.Forms.CheckBox
    Friend WithEvents IRCheck As System.Windows.Forms.CheckBox
    Friend WithEvents DZCheck As System.Windows.Forms.CheckBox
    Friend WithEvents PTZScaleCheck As System.Windows.Forms.CheckBox
    Friend WithEvents AutoPanCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SlowZoomCheck As System.Windows.Forms.CheckBox
    Friend WithEvents OnScreenDataCheck As System.Windows.Forms.CheckBox
    Friend WithEvents LatchPTZCheck As System.Windows.Forms.CheckBox
    Friend WithEvents FocusControls As System.Windows.Forms.GroupBox
    Friend WithEvents AutoFocusRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ManualFocusRadio As System.Windows.Forms.RadioButton
    Friend WithEvents FocusNearButton As System.Windows.Forms.Button
    Friend WithEvents FocusFarButton As System.Windows.Forms.Button
    Friend WithEvents IrisControls As System.Windows.Forms.GroupBox
    Friend WithEvents AutoIrisRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ManualIrisRadio As System.Windows.Forms.RadioButton
    Friend WithEvents IrisOpenButton As System.Windows.Forms.Button
    Friend WithEvents IrisCloseButton As System.Windows.Forms.Button
    Friend WithEvents AuxOutputsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AuxNumberLabel As System.Windows.Forms.Label
    Friend WithEvents AuxValueText As System.Windows.Forms.TextBox
    Friend WithEvents AuxOnButton As System.Windows.Forms.Button
    Friend WithEvents AuxOffButton As System.Windows.Forms.Button
    Friend WithEvents MenuGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MenuButton As System.Windows.Forms.Button
End Class
