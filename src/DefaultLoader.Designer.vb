<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DefaultLoader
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
        Me.GroupBox59 = New System.Windows.Forms.GroupBox
        Me.LoadFactoryDefaults = New System.Windows.Forms.Button
        Me.SetCurrentSettingsToMultipleMICsButton = New System.Windows.Forms.Button
        Me.GetMicSettings = New System.Windows.Forms.Button
        Me.SetCurrentSettingsToMicButton = New System.Windows.Forms.Button
        Me.LoadDefaultsFromFileButton = New System.Windows.Forms.Button
        Me.SaveDefaultsButton = New System.Windows.Forms.Button
        Me.GroupBox59.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox59
        '
        Me.GroupBox59.Controls.Add(Me.LoadFactoryDefaults)
        Me.GroupBox59.Controls.Add(Me.SetCurrentSettingsToMultipleMICsButton)
        Me.GroupBox59.Controls.Add(Me.GetMicSettings)
        Me.GroupBox59.Controls.Add(Me.SetCurrentSettingsToMicButton)
        Me.GroupBox59.Controls.Add(Me.LoadDefaultsFromFileButton)
        Me.GroupBox59.Controls.Add(Me.SaveDefaultsButton)
        Me.GroupBox59.Location = New System.Drawing.Point(10, 0)
        Me.GroupBox59.Name = "GroupBox59"
        Me.GroupBox59.Size = New System.Drawing.Size(205, 225)
        Me.GroupBox59.TabIndex = 4
        Me.GroupBox59.TabStop = False
        Me.GroupBox59.Text = "Default Settings"
        '
        'LoadFactoryDefaults
        '
        Me.LoadFactoryDefaults.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LoadFactoryDefaults.Location = New System.Drawing.Point(20, 190)
        Me.LoadFactoryDefaults.Name = "LoadFactoryDefaults"
        Me.LoadFactoryDefaults.Size = New System.Drawing.Size(165, 23)
        Me.LoadFactoryDefaults.TabIndex = 6
        Me.LoadFactoryDefaults.Text = "Load Factory Defaults"
        Me.LoadFactoryDefaults.UseVisualStyleBackColor = False
        '
        'SetCurrentSettingsToMultipleMICsButton
        '
        Me.SetCurrentSettingsToMultipleMICsButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SetCurrentSettingsToMultipleMICsButton.Location = New System.Drawing.Point(20, 150)
        Me.SetCurrentSettingsToMultipleMICsButton.Name = "SetCurrentSettingsToMultipleMICsButton"
        Me.SetCurrentSettingsToMultipleMICsButton.Size = New System.Drawing.Size(165, 23)
        Me.SetCurrentSettingsToMultipleMICsButton.TabIndex = 6
        Me.SetCurrentSettingsToMultipleMICsButton.Text = "Set Settings to Multiple MICs"
        Me.SetCurrentSettingsToMultipleMICsButton.UseVisualStyleBackColor = False
        '
        'GetMicSettings
        '
        Me.GetMicSettings.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GetMicSettings.Location = New System.Drawing.Point(20, 20)
        Me.GetMicSettings.Name = "GetMicSettings"
        Me.GetMicSettings.Size = New System.Drawing.Size(165, 23)
        Me.GetMicSettings.TabIndex = 0
        Me.GetMicSettings.Text = "Get MIC Settings"
        Me.GetMicSettings.UseVisualStyleBackColor = False
        '
        'SetCurrentSettingsToMicButton
        '
        Me.SetCurrentSettingsToMicButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SetCurrentSettingsToMicButton.Location = New System.Drawing.Point(20, 125)
        Me.SetCurrentSettingsToMicButton.Name = "SetCurrentSettingsToMicButton"
        Me.SetCurrentSettingsToMicButton.Size = New System.Drawing.Size(165, 23)
        Me.SetCurrentSettingsToMicButton.TabIndex = 3
        Me.SetCurrentSettingsToMicButton.Text = "Set Settings To Single MIC"
        Me.SetCurrentSettingsToMicButton.UseVisualStyleBackColor = False
        '
        'LoadDefaultsFromFileButton
        '
        Me.LoadDefaultsFromFileButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LoadDefaultsFromFileButton.Location = New System.Drawing.Point(20, 60)
        Me.LoadDefaultsFromFileButton.Name = "LoadDefaultsFromFileButton"
        Me.LoadDefaultsFromFileButton.Size = New System.Drawing.Size(165, 23)
        Me.LoadDefaultsFromFileButton.TabIndex = 2
        Me.LoadDefaultsFromFileButton.Text = "Load Settings Into Cam-set"
        Me.LoadDefaultsFromFileButton.UseVisualStyleBackColor = False
        '
        'SaveDefaultsButton
        '
        Me.SaveDefaultsButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SaveDefaultsButton.Location = New System.Drawing.Point(20, 85)
        Me.SaveDefaultsButton.Name = "SaveDefaultsButton"
        Me.SaveDefaultsButton.Size = New System.Drawing.Size(165, 23)
        Me.SaveDefaultsButton.TabIndex = 1
        Me.SaveDefaultsButton.Text = "Save Cam-set Settings"
        Me.SaveDefaultsButton.UseVisualStyleBackColor = False
        '
        'DefaultLoader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.GroupBox59)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "DefaultLoader"
        Me.Text = "FactoryDefaults"
        Me.GroupBox59.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox59 As System.Windows.Forms.GroupBox
    Friend WithEvents SetCurrentSettingsToMultipleMICsButton As System.Windows.Forms.Button
    Friend WithEvents GetMicSettings As System.Windows.Forms.Button
    Friend WithEvents SetCurrentSettingsToMicButton As System.Windows.Forms.Button
    Friend WithEvents LoadDefaultsFromFileButton As System.Windows.Forms.Button
    Friend WithEvents SaveDefaultsButton As System.Windows.Forms.Button
    Friend WithEvents LoadFactoryDefaults As System.Windows.Forms.Button
End Class
