<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsPrivacy
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsPrivacy))
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.Privacy4EraseAllMasksButton = New System.Windows.Forms.Button
        Me.PrivacySaveButton = New System.Windows.Forms.Button
        Me.PrivacyMasksOnButton = New System.Windows.Forms.Button
        Me.PrivacySetMaskTypeButton = New System.Windows.Forms.Button
        Me.PrivacyHideMaskStyleButton = New System.Windows.Forms.Button
        Me.PrivacySetCrossHairButton = New System.Windows.Forms.Button
        Me.PrivacyMasksOffButton = New System.Windows.Forms.Button
        Me.PrivacyShowMaskStyleButton = New System.Windows.Forms.Button
        Me.PrivacyMaskWholeButton = New System.Windows.Forms.Button
        Me.PrivacyClearPixelButton = New System.Windows.Forms.Button
        Me.PrivacyClearWholeButton = New System.Windows.Forms.Button
        Me.PrivacySetPixelButton = New System.Windows.Forms.Button
        Me.PrivacyCrosshairOnButton = New System.Windows.Forms.Button
        Me.PrivacyCrosshairOffButton = New System.Windows.Forms.Button
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.PrivacyInvertedRadioButton = New System.Windows.Forms.RadioButton
        Me.PrivacyInvertedIRRadioButton = New System.Windows.Forms.RadioButton
        Me.PrivacyCantedRadioButton = New System.Windows.Forms.RadioButton
        Me.PrivacyUprightRadioButton = New System.Windows.Forms.RadioButton
        Me.PTZPanel = New System.Windows.Forms.Panel
        Me.GroupBox78 = New System.Windows.Forms.GroupBox
        Me.GroupBox91 = New System.Windows.Forms.GroupBox
        Me.Privacy4PanOffsetLSBLabel = New System.Windows.Forms.Label
        Me.Privacy4PanOffsetMSBLabel = New System.Windows.Forms.Label
        Me.Privacy4PanOffsetRightMSBButton = New System.Windows.Forms.Button
        Me.Privacy4PanOffsetLeftMSBButton = New System.Windows.Forms.Button
        Me.Label141 = New System.Windows.Forms.Label
        Me.Privacy4PanOffsetRightLSBButton = New System.Windows.Forms.Button
        Me.Privacy4PanOffsetLeftLSBButton = New System.Windows.Forms.Button
        Me.PrivacyZoneCopierProgressBar = New System.Windows.Forms.ProgressBar
        Me.PrivacyUploadMaskDataButton = New System.Windows.Forms.Button
        Me.PrivacyDownloadMaskDataButton = New System.Windows.Forms.Button
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox78.SuspendLayout()
        Me.GroupBox91.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.Privacy4EraseAllMasksButton)
        Me.GroupBox28.Controls.Add(Me.PrivacySaveButton)
        Me.GroupBox28.Controls.Add(Me.PrivacyMasksOnButton)
        Me.GroupBox28.Controls.Add(Me.PrivacySetMaskTypeButton)
        Me.GroupBox28.Controls.Add(Me.PrivacyHideMaskStyleButton)
        Me.GroupBox28.Controls.Add(Me.PrivacySetCrossHairButton)
        Me.GroupBox28.Controls.Add(Me.PrivacyMasksOffButton)
        Me.GroupBox28.Controls.Add(Me.PrivacyShowMaskStyleButton)
        Me.GroupBox28.Controls.Add(Me.PrivacyMaskWholeButton)
        Me.GroupBox28.Controls.Add(Me.PrivacyClearPixelButton)
        Me.GroupBox28.Controls.Add(Me.PrivacyClearWholeButton)
        Me.GroupBox28.Controls.Add(Me.PrivacySetPixelButton)
        Me.GroupBox28.Controls.Add(Me.PrivacyCrosshairOnButton)
        Me.GroupBox28.Controls.Add(Me.PrivacyCrosshairOffButton)
        Me.GroupBox28.Location = New System.Drawing.Point(260, 0)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(220, 215)
        Me.GroupBox28.TabIndex = 1
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Standard Controls"
        '
        'Privacy4EraseAllMasksButton
        '
        Me.Privacy4EraseAllMasksButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Privacy4EraseAllMasksButton.Location = New System.Drawing.Point(115, 185)
        Me.Privacy4EraseAllMasksButton.Name = "Privacy4EraseAllMasksButton"
        Me.Privacy4EraseAllMasksButton.Size = New System.Drawing.Size(95, 23)
        Me.Privacy4EraseAllMasksButton.TabIndex = 0
        Me.Privacy4EraseAllMasksButton.Text = "Erase All Masks"
        Me.Privacy4EraseAllMasksButton.UseVisualStyleBackColor = False
        '
        'PrivacySaveButton
        '
        Me.PrivacySaveButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacySaveButton.Location = New System.Drawing.Point(10, 185)
        Me.PrivacySaveButton.Name = "PrivacySaveButton"
        Me.PrivacySaveButton.Size = New System.Drawing.Size(95, 22)
        Me.PrivacySaveButton.TabIndex = 12
        Me.PrivacySaveButton.Text = "Save Settings"
        Me.PrivacySaveButton.UseVisualStyleBackColor = False
        '
        'PrivacyMasksOnButton
        '
        Me.PrivacyMasksOnButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyMasksOnButton.Location = New System.Drawing.Point(10, 75)
        Me.PrivacyMasksOnButton.Name = "PrivacyMasksOnButton"
        Me.PrivacyMasksOnButton.Size = New System.Drawing.Size(95, 23)
        Me.PrivacyMasksOnButton.TabIndex = 4
        Me.PrivacyMasksOnButton.Text = "Masks On"
        Me.PrivacyMasksOnButton.UseVisualStyleBackColor = False
        '
        'PrivacySetMaskTypeButton
        '
        Me.PrivacySetMaskTypeButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacySetMaskTypeButton.Location = New System.Drawing.Point(115, 155)
        Me.PrivacySetMaskTypeButton.Name = "PrivacySetMaskTypeButton"
        Me.PrivacySetMaskTypeButton.Size = New System.Drawing.Size(95, 22)
        Me.PrivacySetMaskTypeButton.TabIndex = 11
        Me.PrivacySetMaskTypeButton.Text = "Set Mask Type"
        Me.PrivacySetMaskTypeButton.UseVisualStyleBackColor = False
        '
        'PrivacyHideMaskStyleButton
        '
        Me.PrivacyHideMaskStyleButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyHideMaskStyleButton.Location = New System.Drawing.Point(11, 155)
        Me.PrivacyHideMaskStyleButton.Name = "PrivacyHideMaskStyleButton"
        Me.PrivacyHideMaskStyleButton.Size = New System.Drawing.Size(94, 22)
        Me.PrivacyHideMaskStyleButton.TabIndex = 9
        Me.PrivacyHideMaskStyleButton.Text = "Hide Style"
        Me.PrivacyHideMaskStyleButton.UseVisualStyleBackColor = False
        '
        'PrivacySetCrossHairButton
        '
        Me.PrivacySetCrossHairButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacySetCrossHairButton.Location = New System.Drawing.Point(115, 130)
        Me.PrivacySetCrossHairButton.Name = "PrivacySetCrossHairButton"
        Me.PrivacySetCrossHairButton.Size = New System.Drawing.Size(95, 23)
        Me.PrivacySetCrossHairButton.TabIndex = 10
        Me.PrivacySetCrossHairButton.Text = "Set Crosshair"
        Me.PrivacySetCrossHairButton.UseVisualStyleBackColor = False
        '
        'PrivacyMasksOffButton
        '
        Me.PrivacyMasksOffButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyMasksOffButton.Location = New System.Drawing.Point(10, 100)
        Me.PrivacyMasksOffButton.Name = "PrivacyMasksOffButton"
        Me.PrivacyMasksOffButton.Size = New System.Drawing.Size(95, 23)
        Me.PrivacyMasksOffButton.TabIndex = 5
        Me.PrivacyMasksOffButton.Text = "Masks Off"
        Me.PrivacyMasksOffButton.UseVisualStyleBackColor = False
        '
        'PrivacyShowMaskStyleButton
        '
        Me.PrivacyShowMaskStyleButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyShowMaskStyleButton.Location = New System.Drawing.Point(10, 130)
        Me.PrivacyShowMaskStyleButton.Name = "PrivacyShowMaskStyleButton"
        Me.PrivacyShowMaskStyleButton.Size = New System.Drawing.Size(95, 23)
        Me.PrivacyShowMaskStyleButton.TabIndex = 8
        Me.PrivacyShowMaskStyleButton.Text = "Show Style"
        Me.PrivacyShowMaskStyleButton.UseVisualStyleBackColor = False
        '
        'PrivacyMaskWholeButton
        '
        Me.PrivacyMaskWholeButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyMaskWholeButton.Location = New System.Drawing.Point(10, 20)
        Me.PrivacyMaskWholeButton.Name = "PrivacyMaskWholeButton"
        Me.PrivacyMaskWholeButton.Size = New System.Drawing.Size(95, 23)
        Me.PrivacyMaskWholeButton.TabIndex = 0
        Me.PrivacyMaskWholeButton.Text = "Mask Screen"
        Me.PrivacyMaskWholeButton.UseVisualStyleBackColor = False
        '
        'PrivacyClearPixelButton
        '
        Me.PrivacyClearPixelButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyClearPixelButton.Location = New System.Drawing.Point(115, 44)
        Me.PrivacyClearPixelButton.Name = "PrivacyClearPixelButton"
        Me.PrivacyClearPixelButton.Size = New System.Drawing.Size(95, 23)
        Me.PrivacyClearPixelButton.TabIndex = 3
        Me.PrivacyClearPixelButton.Text = "Clear Pixel"
        Me.PrivacyClearPixelButton.UseVisualStyleBackColor = False
        '
        'PrivacyClearWholeButton
        '
        Me.PrivacyClearWholeButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyClearWholeButton.Location = New System.Drawing.Point(10, 45)
        Me.PrivacyClearWholeButton.Name = "PrivacyClearWholeButton"
        Me.PrivacyClearWholeButton.Size = New System.Drawing.Size(95, 23)
        Me.PrivacyClearWholeButton.TabIndex = 1
        Me.PrivacyClearWholeButton.Text = "Clear Screen"
        Me.PrivacyClearWholeButton.UseVisualStyleBackColor = False
        '
        'PrivacySetPixelButton
        '
        Me.PrivacySetPixelButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacySetPixelButton.Location = New System.Drawing.Point(115, 20)
        Me.PrivacySetPixelButton.Name = "PrivacySetPixelButton"
        Me.PrivacySetPixelButton.Size = New System.Drawing.Size(95, 23)
        Me.PrivacySetPixelButton.TabIndex = 2
        Me.PrivacySetPixelButton.Text = "Set Pixel"
        Me.PrivacySetPixelButton.UseVisualStyleBackColor = False
        '
        'PrivacyCrosshairOnButton
        '
        Me.PrivacyCrosshairOnButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyCrosshairOnButton.Location = New System.Drawing.Point(115, 75)
        Me.PrivacyCrosshairOnButton.Name = "PrivacyCrosshairOnButton"
        Me.PrivacyCrosshairOnButton.Size = New System.Drawing.Size(95, 23)
        Me.PrivacyCrosshairOnButton.TabIndex = 6
        Me.PrivacyCrosshairOnButton.Text = "Crosshair On"
        Me.PrivacyCrosshairOnButton.UseVisualStyleBackColor = False
        '
        'PrivacyCrosshairOffButton
        '
        Me.PrivacyCrosshairOffButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyCrosshairOffButton.Location = New System.Drawing.Point(116, 99)
        Me.PrivacyCrosshairOffButton.Name = "PrivacyCrosshairOffButton"
        Me.PrivacyCrosshairOffButton.Size = New System.Drawing.Size(94, 23)
        Me.PrivacyCrosshairOffButton.TabIndex = 7
        Me.PrivacyCrosshairOffButton.Text = "Crosshair Off"
        Me.PrivacyCrosshairOffButton.UseVisualStyleBackColor = False
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.PrivacyInvertedRadioButton)
        Me.GroupBox30.Controls.Add(Me.PrivacyInvertedIRRadioButton)
        Me.GroupBox30.Controls.Add(Me.PrivacyCantedRadioButton)
        Me.GroupBox30.Controls.Add(Me.PrivacyUprightRadioButton)
        Me.GroupBox30.Location = New System.Drawing.Point(10, 220)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(175, 60)
        Me.GroupBox30.TabIndex = 2
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "MIC Configuration"
        '
        'PrivacyInvertedRadioButton
        '
        Me.PrivacyInvertedRadioButton.AutoSize = True
        Me.PrivacyInvertedRadioButton.Location = New System.Drawing.Point(90, 20)
        Me.PrivacyInvertedRadioButton.Name = "PrivacyInvertedRadioButton"
        Me.PrivacyInvertedRadioButton.Size = New System.Drawing.Size(64, 17)
        Me.PrivacyInvertedRadioButton.TabIndex = 7
        Me.PrivacyInvertedRadioButton.TabStop = True
        Me.PrivacyInvertedRadioButton.Text = "Inverted"
        Me.PrivacyInvertedRadioButton.UseVisualStyleBackColor = True
        '
        'PrivacyInvertedIRRadioButton
        '
        Me.PrivacyInvertedIRRadioButton.AutoSize = True
        Me.PrivacyInvertedIRRadioButton.Location = New System.Drawing.Point(90, 35)
        Me.PrivacyInvertedIRRadioButton.Name = "PrivacyInvertedIRRadioButton"
        Me.PrivacyInvertedIRRadioButton.Size = New System.Drawing.Size(78, 17)
        Me.PrivacyInvertedIRRadioButton.TabIndex = 6
        Me.PrivacyInvertedIRRadioButton.TabStop = True
        Me.PrivacyInvertedIRRadioButton.Text = "Inverted IR"
        Me.PrivacyInvertedIRRadioButton.UseVisualStyleBackColor = True
        '
        'PrivacyCantedRadioButton
        '
        Me.PrivacyCantedRadioButton.AutoSize = True
        Me.PrivacyCantedRadioButton.Location = New System.Drawing.Point(15, 35)
        Me.PrivacyCantedRadioButton.Name = "PrivacyCantedRadioButton"
        Me.PrivacyCantedRadioButton.Size = New System.Drawing.Size(59, 17)
        Me.PrivacyCantedRadioButton.TabIndex = 5
        Me.PrivacyCantedRadioButton.TabStop = True
        Me.PrivacyCantedRadioButton.Text = "Canted"
        Me.PrivacyCantedRadioButton.UseVisualStyleBackColor = True
        '
        'PrivacyUprightRadioButton
        '
        Me.PrivacyUprightRadioButton.AutoSize = True
        Me.PrivacyUprightRadioButton.Location = New System.Drawing.Point(15, 20)
        Me.PrivacyUprightRadioButton.Name = "PrivacyUprightRadioButton"
        Me.PrivacyUprightRadioButton.Size = New System.Drawing.Size(59, 17)
        Me.PrivacyUprightRadioButton.TabIndex = 4
        Me.PrivacyUprightRadioButton.TabStop = True
        Me.PrivacyUprightRadioButton.Text = "Upright"
        Me.PrivacyUprightRadioButton.UseVisualStyleBackColor = True
        '
        'PTZPanel
        '
        Me.PTZPanel.Location = New System.Drawing.Point(5, 0)
        Me.PTZPanel.Name = "PTZPanel"
        Me.PTZPanel.Size = New System.Drawing.Size(245, 210)
        Me.PTZPanel.TabIndex = 3
        '
        'GroupBox78
        '
        Me.GroupBox78.Controls.Add(Me.GroupBox91)
        Me.GroupBox78.Controls.Add(Me.PrivacyZoneCopierProgressBar)
        Me.GroupBox78.Controls.Add(Me.PrivacyUploadMaskDataButton)
        Me.GroupBox78.Controls.Add(Me.PrivacyDownloadMaskDataButton)
        Me.GroupBox78.Location = New System.Drawing.Point(260, 225)
        Me.GroupBox78.Name = "GroupBox78"
        Me.GroupBox78.Size = New System.Drawing.Size(220, 185)
        Me.GroupBox78.TabIndex = 8
        Me.GroupBox78.TabStop = False
        Me.GroupBox78.Text = "Privacy Mask Copier"
        '
        'GroupBox91
        '
        Me.GroupBox91.Controls.Add(Me.Privacy4PanOffsetLSBLabel)
        Me.GroupBox91.Controls.Add(Me.Privacy4PanOffsetMSBLabel)
        Me.GroupBox91.Controls.Add(Me.Privacy4PanOffsetRightMSBButton)
        Me.GroupBox91.Controls.Add(Me.Privacy4PanOffsetLeftMSBButton)
        Me.GroupBox91.Controls.Add(Me.Label141)
        Me.GroupBox91.Controls.Add(Me.Privacy4PanOffsetRightLSBButton)
        Me.GroupBox91.Controls.Add(Me.Privacy4PanOffsetLeftLSBButton)
        Me.GroupBox91.Location = New System.Drawing.Point(30, 105)
        Me.GroupBox91.Name = "GroupBox91"
        Me.GroupBox91.Size = New System.Drawing.Size(165, 70)
        Me.GroupBox91.TabIndex = 9
        Me.GroupBox91.TabStop = False
        Me.GroupBox91.Text = "Pan Offset (Left - Right)"
        '
        'Privacy4PanOffsetLSBLabel
        '
        Me.Privacy4PanOffsetLSBLabel.Location = New System.Drawing.Point(80, 40)
        Me.Privacy4PanOffsetLSBLabel.Name = "Privacy4PanOffsetLSBLabel"
        Me.Privacy4PanOffsetLSBLabel.Size = New System.Drawing.Size(25, 13)
        Me.Privacy4PanOffsetLSBLabel.TabIndex = 3
        Me.Privacy4PanOffsetLSBLabel.Text = "20"
        Me.Privacy4PanOffsetLSBLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Privacy4PanOffsetMSBLabel
        '
        Me.Privacy4PanOffsetMSBLabel.Location = New System.Drawing.Point(60, 40)
        Me.Privacy4PanOffsetMSBLabel.Name = "Privacy4PanOffsetMSBLabel"
        Me.Privacy4PanOffsetMSBLabel.Size = New System.Drawing.Size(25, 13)
        Me.Privacy4PanOffsetMSBLabel.TabIndex = 2
        Me.Privacy4PanOffsetMSBLabel.Text = "00"
        Me.Privacy4PanOffsetMSBLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Privacy4PanOffsetRightMSBButton
        '
        Me.Privacy4PanOffsetRightMSBButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Privacy4PanOffsetRightMSBButton.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Privacy4PanOffsetRightMSBButton.Image = CType(resources.GetObject("Privacy4PanOffsetRightMSBButton.Image"), System.Drawing.Image)
        Me.Privacy4PanOffsetRightMSBButton.Location = New System.Drawing.Point(135, 30)
        Me.Privacy4PanOffsetRightMSBButton.Name = "Privacy4PanOffsetRightMSBButton"
        Me.Privacy4PanOffsetRightMSBButton.Size = New System.Drawing.Size(20, 25)
        Me.Privacy4PanOffsetRightMSBButton.TabIndex = 5
        Me.Privacy4PanOffsetRightMSBButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Privacy4PanOffsetRightMSBButton.UseVisualStyleBackColor = False
        '
        'Privacy4PanOffsetLeftMSBButton
        '
        Me.Privacy4PanOffsetLeftMSBButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Privacy4PanOffsetLeftMSBButton.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Privacy4PanOffsetLeftMSBButton.Image = CType(resources.GetObject("Privacy4PanOffsetLeftMSBButton.Image"), System.Drawing.Image)
        Me.Privacy4PanOffsetLeftMSBButton.Location = New System.Drawing.Point(10, 30)
        Me.Privacy4PanOffsetLeftMSBButton.Name = "Privacy4PanOffsetLeftMSBButton"
        Me.Privacy4PanOffsetLeftMSBButton.Size = New System.Drawing.Size(20, 25)
        Me.Privacy4PanOffsetLeftMSBButton.TabIndex = 0
        Me.Privacy4PanOffsetLeftMSBButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Privacy4PanOffsetLeftMSBButton.UseVisualStyleBackColor = False
        '
        'Label141
        '
        Me.Label141.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label141.Location = New System.Drawing.Point(60, 25)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(45, 13)
        Me.Label141.TabIndex = 37
        Me.Label141.Text = "Value"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Privacy4PanOffsetRightLSBButton
        '
        Me.Privacy4PanOffsetRightLSBButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Privacy4PanOffsetRightLSBButton.Image = Global.Universal_Camset.My.Resources.Resources.Right24x24
        Me.Privacy4PanOffsetRightLSBButton.Location = New System.Drawing.Point(110, 25)
        Me.Privacy4PanOffsetRightLSBButton.Name = "Privacy4PanOffsetRightLSBButton"
        Me.Privacy4PanOffsetRightLSBButton.Size = New System.Drawing.Size(25, 35)
        Me.Privacy4PanOffsetRightLSBButton.TabIndex = 4
        Me.Privacy4PanOffsetRightLSBButton.UseVisualStyleBackColor = False
        '
        'Privacy4PanOffsetLeftLSBButton
        '
        Me.Privacy4PanOffsetLeftLSBButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Privacy4PanOffsetLeftLSBButton.Image = Global.Universal_Camset.My.Resources.Resources.Left24x24
        Me.Privacy4PanOffsetLeftLSBButton.Location = New System.Drawing.Point(30, 25)
        Me.Privacy4PanOffsetLeftLSBButton.Name = "Privacy4PanOffsetLeftLSBButton"
        Me.Privacy4PanOffsetLeftLSBButton.Size = New System.Drawing.Size(25, 35)
        Me.Privacy4PanOffsetLeftLSBButton.TabIndex = 1
        Me.Privacy4PanOffsetLeftLSBButton.UseVisualStyleBackColor = False
        '
        'PrivacyZoneCopierProgressBar
        '
        Me.PrivacyZoneCopierProgressBar.Location = New System.Drawing.Point(10, 80)
        Me.PrivacyZoneCopierProgressBar.Name = "PrivacyZoneCopierProgressBar"
        Me.PrivacyZoneCopierProgressBar.Size = New System.Drawing.Size(200, 15)
        Me.PrivacyZoneCopierProgressBar.TabIndex = 20
        '
        'PrivacyUploadMaskDataButton
        '
        Me.PrivacyUploadMaskDataButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyUploadMaskDataButton.Location = New System.Drawing.Point(30, 45)
        Me.PrivacyUploadMaskDataButton.Name = "PrivacyUploadMaskDataButton"
        Me.PrivacyUploadMaskDataButton.Size = New System.Drawing.Size(165, 23)
        Me.PrivacyUploadMaskDataButton.TabIndex = 1
        Me.PrivacyUploadMaskDataButton.Text = "Upload Mask Data"
        Me.PrivacyUploadMaskDataButton.UseVisualStyleBackColor = False
        '
        'PrivacyDownloadMaskDataButton
        '
        Me.PrivacyDownloadMaskDataButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyDownloadMaskDataButton.Location = New System.Drawing.Point(30, 20)
        Me.PrivacyDownloadMaskDataButton.Name = "PrivacyDownloadMaskDataButton"
        Me.PrivacyDownloadMaskDataButton.Size = New System.Drawing.Size(165, 23)
        Me.PrivacyDownloadMaskDataButton.TabIndex = 0
        Me.PrivacyDownloadMaskDataButton.Text = "Download Mask Data"
        Me.PrivacyDownloadMaskDataButton.UseVisualStyleBackColor = False
        '
        'SettingsPrivacy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(500, 500)
        Me.Controls.Add(Me.GroupBox78)
        Me.Controls.Add(Me.PTZPanel)
        Me.Controls.Add(Me.GroupBox30)
        Me.Controls.Add(Me.GroupBox28)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "SettingsPrivacy"
        Me.Text = "SettingsPrivacy3"
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox78.ResumeLayout(False)
        Me.GroupBox91.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents Privacy4EraseAllMasksButton As System.Windows.Forms.Button
    Friend WithEvents PrivacySaveButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyMasksOnButton As System.Windows.Forms.Button
    Friend WithEvents PrivacySetMaskTypeButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyHideMaskStyleButton As System.Windows.Forms.Button
    Friend WithEvents PrivacySetCrossHairButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyMasksOffButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyShowMaskStyleButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyMaskWholeButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyClearPixelButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyClearWholeButton As System.Windows.Forms.Button
    Friend WithEvents PrivacySetPixelButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyCrosshairOnButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyCrosshairOffButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
    Friend WithEvents PTZPanel As System.Windows.Forms.Panel
    Friend WithEvents GroupBox78 As System.Windows.Forms.GroupBox
    Friend WithEvents PrivacyZoneCopierProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents PrivacyUploadMaskDataButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyDownloadMaskDataButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyInvertedRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents PrivacyInvertedIRRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents PrivacyCantedRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents PrivacyUprightRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox91 As System.Windows.Forms.GroupBox
    Friend WithEvents Privacy4PanOffsetLSBLabel As System.Windows.Forms.Label
    Friend WithEvents Privacy4PanOffsetMSBLabel As System.Windows.Forms.Label
    Friend WithEvents Privacy4PanOffsetRightMSBButton As System.Windows.Forms.Button
    Friend WithEvents Privacy4PanOffsetLeftMSBButton As System.Windows.Forms.Button
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents Privacy4PanOffsetRightLSBButton As System.Windows.Forms.Button
    Friend WithEvents Privacy4PanOffsetLeftLSBButton As System.Windows.Forms.Button
#End Region
End Class
