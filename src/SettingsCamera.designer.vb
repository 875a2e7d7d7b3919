<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsCamera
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
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.DigitalZoomOffRadio = New System.Windows.Forms.RadioButton
        Me.DigitalZoomOnRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.CameraPowerOffRadio = New System.Windows.Forms.RadioButton
        Me.CameraPowerOnRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox52 = New System.Windows.Forms.GroupBox
        Me.ApplyLensRecalButton = New System.Windows.Forms.Button
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.LensRecalPeriodText = New System.Windows.Forms.TextBox
        Me.LensRecalInactivityText = New System.Windows.Forms.TextBox
        Me.RecalibrateNowButton = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox52.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.DigitalZoomOffRadio)
        Me.GroupBox13.Controls.Add(Me.DigitalZoomOnRadio)
        Me.GroupBox13.Location = New System.Drawing.Point(140, 20)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(105, 40)
        Me.GroupBox13.TabIndex = 8
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Digital Zoom"
        '
        'DigitalZoomOffRadio
        '
        Me.DigitalZoomOffRadio.AutoSize = True
        Me.DigitalZoomOffRadio.Location = New System.Drawing.Point(60, 15)
        Me.DigitalZoomOffRadio.Name = "DigitalZoomOffRadio"
        Me.DigitalZoomOffRadio.Size = New System.Drawing.Size(39, 17)
        Me.DigitalZoomOffRadio.TabIndex = 1
        Me.DigitalZoomOffRadio.TabStop = True
        Me.DigitalZoomOffRadio.Text = "Off"
        Me.DigitalZoomOffRadio.UseVisualStyleBackColor = True
        '
        'DigitalZoomOnRadio
        '
        Me.DigitalZoomOnRadio.AutoSize = True
        Me.DigitalZoomOnRadio.Location = New System.Drawing.Point(10, 15)
        Me.DigitalZoomOnRadio.Name = "DigitalZoomOnRadio"
        Me.DigitalZoomOnRadio.Size = New System.Drawing.Size(39, 17)
        Me.DigitalZoomOnRadio.TabIndex = 0
        Me.DigitalZoomOnRadio.TabStop = True
        Me.DigitalZoomOnRadio.Text = "On"
        Me.DigitalZoomOnRadio.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.CameraPowerOffRadio)
        Me.GroupBox15.Controls.Add(Me.CameraPowerOnRadio)
        Me.GroupBox15.Location = New System.Drawing.Point(10, 20)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(105, 40)
        Me.GroupBox15.TabIndex = 6
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Camera Power"
        '
        'CameraPowerOffRadio
        '
        Me.CameraPowerOffRadio.AutoSize = True
        Me.CameraPowerOffRadio.Location = New System.Drawing.Point(60, 15)
        Me.CameraPowerOffRadio.Name = "CameraPowerOffRadio"
        Me.CameraPowerOffRadio.Size = New System.Drawing.Size(39, 17)
        Me.CameraPowerOffRadio.TabIndex = 1
        Me.CameraPowerOffRadio.TabStop = True
        Me.CameraPowerOffRadio.Text = "Off"
        Me.CameraPowerOffRadio.UseVisualStyleBackColor = True
        '
        'CameraPowerOnRadio
        '
        Me.CameraPowerOnRadio.AutoSize = True
        Me.CameraPowerOnRadio.Location = New System.Drawing.Point(10, 15)
        Me.CameraPowerOnRadio.Name = "CameraPowerOnRadio"
        Me.CameraPowerOnRadio.Size = New System.Drawing.Size(39, 17)
        Me.CameraPowerOnRadio.TabIndex = 0
        Me.CameraPowerOnRadio.TabStop = True
        Me.CameraPowerOnRadio.Text = "On"
        Me.CameraPowerOnRadio.UseVisualStyleBackColor = True
        '
        'GroupBox52
        '
        Me.GroupBox52.Controls.Add(Me.ApplyLensRecalButton)
        Me.GroupBox52.Controls.Add(Me.Label43)
        Me.GroupBox52.Controls.Add(Me.Label42)
        Me.GroupBox52.Controls.Add(Me.LensRecalPeriodText)
        Me.GroupBox52.Controls.Add(Me.LensRecalInactivityText)
        Me.GroupBox52.Controls.Add(Me.RecalibrateNowButton)
        Me.GroupBox52.Location = New System.Drawing.Point(280, 0)
        Me.GroupBox52.Name = "GroupBox52"
        Me.GroupBox52.Size = New System.Drawing.Size(255, 70)
        Me.GroupBox52.TabIndex = 7
        Me.GroupBox52.TabStop = False
        Me.GroupBox52.Text = "Lens Recalibration"
        '
        'ApplyLensRecalButton
        '
        Me.ApplyLensRecalButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ApplyLensRecalButton.Location = New System.Drawing.Point(155, 40)
        Me.ApplyLensRecalButton.Name = "ApplyLensRecalButton"
        Me.ApplyLensRecalButton.Size = New System.Drawing.Size(90, 23)
        Me.ApplyLensRecalButton.TabIndex = 3
        Me.ApplyLensRecalButton.Text = "Apply"
        Me.ApplyLensRecalButton.UseVisualStyleBackColor = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(10, 45)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(101, 13)
        Me.Label43.TabIndex = 4
        Me.Label43.Text = "Recal Period (Days)"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(25, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(86, 13)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "Inactivity (Hours)"
        '
        'LensRecalPeriodText
        '
        Me.LensRecalPeriodText.Location = New System.Drawing.Point(115, 40)
        Me.LensRecalPeriodText.Name = "LensRecalPeriodText"
        Me.LensRecalPeriodText.Size = New System.Drawing.Size(30, 20)
        Me.LensRecalPeriodText.TabIndex = 2
        Me.LensRecalPeriodText.Text = "0"
        Me.LensRecalPeriodText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LensRecalInactivityText
        '
        Me.LensRecalInactivityText.Location = New System.Drawing.Point(115, 15)
        Me.LensRecalInactivityText.Name = "LensRecalInactivityText"
        Me.LensRecalInactivityText.Size = New System.Drawing.Size(30, 20)
        Me.LensRecalInactivityText.TabIndex = 0
        Me.LensRecalInactivityText.Text = "0"
        Me.LensRecalInactivityText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RecalibrateNowButton
        '
        Me.RecalibrateNowButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RecalibrateNowButton.Location = New System.Drawing.Point(155, 15)
        Me.RecalibrateNowButton.Name = "RecalibrateNowButton"
        Me.RecalibrateNowButton.Size = New System.Drawing.Size(90, 23)
        Me.RecalibrateNowButton.TabIndex = 1
        Me.RecalibrateNowButton.Text = "Recal Now"
        Me.RecalibrateNowButton.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox15)
        Me.GroupBox1.Controls.Add(Me.GroupBox13)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(255, 70)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "General Settings"
        '
        'SettingsCamera
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox52)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "SettingsCamera"
        Me.Text = "SettingsCamera"
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox52.ResumeLayout(False)
        Me.GroupBox52.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents DigitalZoomOffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DigitalZoomOnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents CameraPowerOffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CameraPowerOnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox52 As System.Windows.Forms.GroupBox
    Friend WithEvents ApplyLensRecalButton As System.Windows.Forms.Button
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents LensRecalPeriodText As System.Windows.Forms.TextBox
    Friend WithEvents LensRecalInactivityText As System.Windows.Forms.TextBox
    Friend WithEvents RecalibrateNowButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
