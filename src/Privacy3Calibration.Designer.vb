<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Privacy3Calibration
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
        Me.PTZPanel = New System.Windows.Forms.Panel
        Me.GroupBox87 = New System.Windows.Forms.GroupBox
        Me.PrivacyLegacyBasicCalibrationButton = New System.Windows.Forms.Button
        Me.PrivacyLoadFactoryDefaultsButton = New System.Windows.Forms.Button
        Me.GroupBox85 = New System.Windows.Forms.GroupBox
        Me.PrivacyBasicCalThirtySixPALButton = New System.Windows.Forms.Button
        Me.PrivacyBasicCalEighteenPALButton = New System.Windows.Forms.Button
        Me.PrivacyBasicCalThirtySixNTSCButton = New System.Windows.Forms.Button
        Me.PrivacyBasicCalEighteenNTSCButton = New System.Windows.Forms.Button
        Me.GroupBox55 = New System.Windows.Forms.GroupBox
        Me.PrivacyPanSpeedLabel = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.PrivacyPanSpeedFasterButton = New System.Windows.Forms.Button
        Me.PrivacyPanSpeedSlowerButton = New System.Windows.Forms.Button
        Me.GroupBox80 = New System.Windows.Forms.GroupBox
        Me.PrivacyVerticalBendLabel = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.PrivacyVerticalBendMoreButton = New System.Windows.Forms.Button
        Me.PrivacyVerticalBendLessButton = New System.Windows.Forms.Button
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.PrivacyZoomAlignVertLabel = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.PrivacyZoomAlignHorizLabel = New System.Windows.Forms.Label
        Me.PrivacyZoomAlignUpButton = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.PrivacyZoomAlignDownButton = New System.Windows.Forms.Button
        Me.PrivacyZoomAlignLeftButton = New System.Windows.Forms.Button
        Me.PrivacyZoomAlignRightButton = New System.Windows.Forms.Button
        Me.DirectCommandPanel = New System.Windows.Forms.Panel
        Me.GroupBox87.SuspendLayout()
        Me.GroupBox85.SuspendLayout()
        Me.GroupBox55.SuspendLayout()
        Me.GroupBox80.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.SuspendLayout()
        '
        'PTZPanel
        '
        Me.PTZPanel.Location = New System.Drawing.Point(5, 0)
        Me.PTZPanel.Name = "PTZPanel"
        Me.PTZPanel.Size = New System.Drawing.Size(245, 210)
        Me.PTZPanel.TabIndex = 0
        '
        'GroupBox87
        '
        Me.GroupBox87.Controls.Add(Me.PrivacyLegacyBasicCalibrationButton)
        Me.GroupBox87.Controls.Add(Me.PrivacyLoadFactoryDefaultsButton)
        Me.GroupBox87.Location = New System.Drawing.Point(260, 85)
        Me.GroupBox87.Name = "GroupBox87"
        Me.GroupBox87.Size = New System.Drawing.Size(275, 75)
        Me.GroupBox87.TabIndex = 1
        Me.GroupBox87.TabStop = False
        Me.GroupBox87.Text = "Legacy Basic Setup (Pre Feb '09)"
        '
        'PrivacyLegacyBasicCalibrationButton
        '
        Me.PrivacyLegacyBasicCalibrationButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyLegacyBasicCalibrationButton.Location = New System.Drawing.Point(55, 20)
        Me.PrivacyLegacyBasicCalibrationButton.Name = "PrivacyLegacyBasicCalibrationButton"
        Me.PrivacyLegacyBasicCalibrationButton.Size = New System.Drawing.Size(160, 23)
        Me.PrivacyLegacyBasicCalibrationButton.TabIndex = 0
        Me.PrivacyLegacyBasicCalibrationButton.Text = "Basic Calibration"
        Me.PrivacyLegacyBasicCalibrationButton.UseVisualStyleBackColor = False
        '
        'PrivacyLoadFactoryDefaultsButton
        '
        Me.PrivacyLoadFactoryDefaultsButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyLoadFactoryDefaultsButton.Location = New System.Drawing.Point(55, 45)
        Me.PrivacyLoadFactoryDefaultsButton.Name = "PrivacyLoadFactoryDefaultsButton"
        Me.PrivacyLoadFactoryDefaultsButton.Size = New System.Drawing.Size(160, 22)
        Me.PrivacyLoadFactoryDefaultsButton.TabIndex = 1
        Me.PrivacyLoadFactoryDefaultsButton.Text = "Load Factory Defaults"
        Me.PrivacyLoadFactoryDefaultsButton.UseVisualStyleBackColor = False
        '
        'GroupBox85
        '
        Me.GroupBox85.Controls.Add(Me.PrivacyBasicCalThirtySixPALButton)
        Me.GroupBox85.Controls.Add(Me.PrivacyBasicCalEighteenPALButton)
        Me.GroupBox85.Controls.Add(Me.PrivacyBasicCalThirtySixNTSCButton)
        Me.GroupBox85.Controls.Add(Me.PrivacyBasicCalEighteenNTSCButton)
        Me.GroupBox85.Location = New System.Drawing.Point(260, 0)
        Me.GroupBox85.Name = "GroupBox85"
        Me.GroupBox85.Size = New System.Drawing.Size(275, 75)
        Me.GroupBox85.TabIndex = 0
        Me.GroupBox85.TabStop = False
        Me.GroupBox85.Text = "Basic Setup"
        '
        'PrivacyBasicCalThirtySixPALButton
        '
        Me.PrivacyBasicCalThirtySixPALButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyBasicCalThirtySixPALButton.Location = New System.Drawing.Point(150, 45)
        Me.PrivacyBasicCalThirtySixPALButton.Name = "PrivacyBasicCalThirtySixPALButton"
        Me.PrivacyBasicCalThirtySixPALButton.Size = New System.Drawing.Size(105, 23)
        Me.PrivacyBasicCalThirtySixPALButton.TabIndex = 3
        Me.PrivacyBasicCalThirtySixPALButton.Text = "PAL : 36x"
        Me.PrivacyBasicCalThirtySixPALButton.UseVisualStyleBackColor = False
        '
        'PrivacyBasicCalEighteenPALButton
        '
        Me.PrivacyBasicCalEighteenPALButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyBasicCalEighteenPALButton.Location = New System.Drawing.Point(150, 20)
        Me.PrivacyBasicCalEighteenPALButton.Name = "PrivacyBasicCalEighteenPALButton"
        Me.PrivacyBasicCalEighteenPALButton.Size = New System.Drawing.Size(105, 23)
        Me.PrivacyBasicCalEighteenPALButton.TabIndex = 2
        Me.PrivacyBasicCalEighteenPALButton.Text = "PAL : 18x"
        Me.PrivacyBasicCalEighteenPALButton.UseVisualStyleBackColor = False
        '
        'PrivacyBasicCalThirtySixNTSCButton
        '
        Me.PrivacyBasicCalThirtySixNTSCButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyBasicCalThirtySixNTSCButton.Location = New System.Drawing.Point(20, 45)
        Me.PrivacyBasicCalThirtySixNTSCButton.Name = "PrivacyBasicCalThirtySixNTSCButton"
        Me.PrivacyBasicCalThirtySixNTSCButton.Size = New System.Drawing.Size(105, 23)
        Me.PrivacyBasicCalThirtySixNTSCButton.TabIndex = 1
        Me.PrivacyBasicCalThirtySixNTSCButton.Text = "NTSC : 36x"
        Me.PrivacyBasicCalThirtySixNTSCButton.UseVisualStyleBackColor = False
        '
        'PrivacyBasicCalEighteenNTSCButton
        '
        Me.PrivacyBasicCalEighteenNTSCButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyBasicCalEighteenNTSCButton.Location = New System.Drawing.Point(20, 20)
        Me.PrivacyBasicCalEighteenNTSCButton.Name = "PrivacyBasicCalEighteenNTSCButton"
        Me.PrivacyBasicCalEighteenNTSCButton.Size = New System.Drawing.Size(105, 23)
        Me.PrivacyBasicCalEighteenNTSCButton.TabIndex = 0
        Me.PrivacyBasicCalEighteenNTSCButton.Text = "NTSC : 18x"
        Me.PrivacyBasicCalEighteenNTSCButton.UseVisualStyleBackColor = False
        '
        'GroupBox55
        '
        Me.GroupBox55.Controls.Add(Me.PrivacyPanSpeedLabel)
        Me.GroupBox55.Controls.Add(Me.Label70)
        Me.GroupBox55.Controls.Add(Me.Label68)
        Me.GroupBox55.Controls.Add(Me.Label5)
        Me.GroupBox55.Controls.Add(Me.PrivacyPanSpeedFasterButton)
        Me.GroupBox55.Controls.Add(Me.PrivacyPanSpeedSlowerButton)
        Me.GroupBox55.Location = New System.Drawing.Point(405, 250)
        Me.GroupBox55.Name = "GroupBox55"
        Me.GroupBox55.Size = New System.Drawing.Size(130, 70)
        Me.GroupBox55.TabIndex = 3
        Me.GroupBox55.TabStop = False
        Me.GroupBox55.Text = "Pan Speed"
        '
        'PrivacyPanSpeedLabel
        '
        Me.PrivacyPanSpeedLabel.Location = New System.Drawing.Point(55, 40)
        Me.PrivacyPanSpeedLabel.Name = "PrivacyPanSpeedLabel"
        Me.PrivacyPanSpeedLabel.Size = New System.Drawing.Size(25, 13)
        Me.PrivacyPanSpeedLabel.TabIndex = 20
        Me.PrivacyPanSpeedLabel.Text = "20"
        Me.PrivacyPanSpeedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label70
        '
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(45, 25)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(45, 13)
        Me.Label70.TabIndex = 21
        Me.Label70.Text = "Value"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(85, 15)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(44, 15)
        Me.Label68.TabIndex = 19
        Me.Label68.Text = "Faster"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(5, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Slower"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrivacyPanSpeedFasterButton
        '
        Me.PrivacyPanSpeedFasterButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyPanSpeedFasterButton.Image = Global.Universal_Camset.My.Resources.Resources.Right24x24
        Me.PrivacyPanSpeedFasterButton.Location = New System.Drawing.Point(95, 30)
        Me.PrivacyPanSpeedFasterButton.Name = "PrivacyPanSpeedFasterButton"
        Me.PrivacyPanSpeedFasterButton.Size = New System.Drawing.Size(25, 35)
        Me.PrivacyPanSpeedFasterButton.TabIndex = 1
        Me.PrivacyPanSpeedFasterButton.UseVisualStyleBackColor = False
        '
        'PrivacyPanSpeedSlowerButton
        '
        Me.PrivacyPanSpeedSlowerButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyPanSpeedSlowerButton.Image = Global.Universal_Camset.My.Resources.Resources.Left24x24
        Me.PrivacyPanSpeedSlowerButton.Location = New System.Drawing.Point(10, 30)
        Me.PrivacyPanSpeedSlowerButton.Name = "PrivacyPanSpeedSlowerButton"
        Me.PrivacyPanSpeedSlowerButton.Size = New System.Drawing.Size(25, 35)
        Me.PrivacyPanSpeedSlowerButton.TabIndex = 0
        Me.PrivacyPanSpeedSlowerButton.UseVisualStyleBackColor = False
        '
        'GroupBox80
        '
        Me.GroupBox80.Controls.Add(Me.PrivacyVerticalBendLabel)
        Me.GroupBox80.Controls.Add(Me.Label72)
        Me.GroupBox80.Controls.Add(Me.Label73)
        Me.GroupBox80.Controls.Add(Me.Label74)
        Me.GroupBox80.Controls.Add(Me.PrivacyVerticalBendMoreButton)
        Me.GroupBox80.Controls.Add(Me.PrivacyVerticalBendLessButton)
        Me.GroupBox80.Location = New System.Drawing.Point(405, 170)
        Me.GroupBox80.Name = "GroupBox80"
        Me.GroupBox80.Size = New System.Drawing.Size(130, 70)
        Me.GroupBox80.TabIndex = 4
        Me.GroupBox80.TabStop = False
        Me.GroupBox80.Text = "Vertical Bend"
        '
        'PrivacyVerticalBendLabel
        '
        Me.PrivacyVerticalBendLabel.Location = New System.Drawing.Point(55, 40)
        Me.PrivacyVerticalBendLabel.Name = "PrivacyVerticalBendLabel"
        Me.PrivacyVerticalBendLabel.Size = New System.Drawing.Size(25, 13)
        Me.PrivacyVerticalBendLabel.TabIndex = 20
        Me.PrivacyVerticalBendLabel.Text = "1F"
        Me.PrivacyVerticalBendLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label72
        '
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(45, 25)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(45, 13)
        Me.Label72.TabIndex = 21
        Me.Label72.Text = "Value"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(85, 15)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(44, 15)
        Me.Label73.TabIndex = 19
        Me.Label73.Text = "More"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(5, 15)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(35, 13)
        Me.Label74.TabIndex = 2
        Me.Label74.Text = "Less"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrivacyVerticalBendMoreButton
        '
        Me.PrivacyVerticalBendMoreButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyVerticalBendMoreButton.Image = Global.Universal_Camset.My.Resources.Resources.Right24x24
        Me.PrivacyVerticalBendMoreButton.Location = New System.Drawing.Point(95, 30)
        Me.PrivacyVerticalBendMoreButton.Name = "PrivacyVerticalBendMoreButton"
        Me.PrivacyVerticalBendMoreButton.Size = New System.Drawing.Size(25, 35)
        Me.PrivacyVerticalBendMoreButton.TabIndex = 1
        Me.PrivacyVerticalBendMoreButton.UseVisualStyleBackColor = False
        '
        'PrivacyVerticalBendLessButton
        '
        Me.PrivacyVerticalBendLessButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyVerticalBendLessButton.Image = Global.Universal_Camset.My.Resources.Resources.Left24x24
        Me.PrivacyVerticalBendLessButton.Location = New System.Drawing.Point(10, 30)
        Me.PrivacyVerticalBendLessButton.Name = "PrivacyVerticalBendLessButton"
        Me.PrivacyVerticalBendLessButton.Size = New System.Drawing.Size(25, 35)
        Me.PrivacyVerticalBendLessButton.TabIndex = 0
        Me.PrivacyVerticalBendLessButton.UseVisualStyleBackColor = False
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.PrivacyZoomAlignVertLabel)
        Me.GroupBox31.Controls.Add(Me.Label12)
        Me.GroupBox31.Controls.Add(Me.PrivacyZoomAlignHorizLabel)
        Me.GroupBox31.Controls.Add(Me.PrivacyZoomAlignUpButton)
        Me.GroupBox31.Controls.Add(Me.Label9)
        Me.GroupBox31.Controls.Add(Me.PrivacyZoomAlignDownButton)
        Me.GroupBox31.Controls.Add(Me.PrivacyZoomAlignLeftButton)
        Me.GroupBox31.Controls.Add(Me.PrivacyZoomAlignRightButton)
        Me.GroupBox31.Location = New System.Drawing.Point(260, 170)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(130, 120)
        Me.GroupBox31.TabIndex = 2
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Zoom Alignment"
        '
        'PrivacyZoomAlignVertLabel
        '
        Me.PrivacyZoomAlignVertLabel.Location = New System.Drawing.Point(10, 100)
        Me.PrivacyZoomAlignVertLabel.Name = "PrivacyZoomAlignVertLabel"
        Me.PrivacyZoomAlignVertLabel.Size = New System.Drawing.Size(30, 13)
        Me.PrivacyZoomAlignVertLabel.TabIndex = 7
        Me.PrivacyZoomAlignVertLabel.Text = "F0"
        Me.PrivacyZoomAlignVertLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 85)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Vert"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PrivacyZoomAlignHorizLabel
        '
        Me.PrivacyZoomAlignHorizLabel.Location = New System.Drawing.Point(85, 100)
        Me.PrivacyZoomAlignHorizLabel.Name = "PrivacyZoomAlignHorizLabel"
        Me.PrivacyZoomAlignHorizLabel.Size = New System.Drawing.Size(40, 13)
        Me.PrivacyZoomAlignHorizLabel.TabIndex = 5
        Me.PrivacyZoomAlignHorizLabel.Text = "20"
        Me.PrivacyZoomAlignHorizLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PrivacyZoomAlignUpButton
        '
        Me.PrivacyZoomAlignUpButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyZoomAlignUpButton.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrivacyZoomAlignUpButton.Image = Global.Universal_Camset.My.Resources.Resources.Up24x24
        Me.PrivacyZoomAlignUpButton.Location = New System.Drawing.Point(45, 20)
        Me.PrivacyZoomAlignUpButton.Name = "PrivacyZoomAlignUpButton"
        Me.PrivacyZoomAlignUpButton.Size = New System.Drawing.Size(35, 25)
        Me.PrivacyZoomAlignUpButton.TabIndex = 0
        Me.PrivacyZoomAlignUpButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.PrivacyZoomAlignUpButton.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(85, 85)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Horiz"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PrivacyZoomAlignDownButton
        '
        Me.PrivacyZoomAlignDownButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyZoomAlignDownButton.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrivacyZoomAlignDownButton.Image = Global.Universal_Camset.My.Resources.Resources.Down24x24
        Me.PrivacyZoomAlignDownButton.Location = New System.Drawing.Point(45, 80)
        Me.PrivacyZoomAlignDownButton.Name = "PrivacyZoomAlignDownButton"
        Me.PrivacyZoomAlignDownButton.Size = New System.Drawing.Size(35, 25)
        Me.PrivacyZoomAlignDownButton.TabIndex = 3
        Me.PrivacyZoomAlignDownButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.PrivacyZoomAlignDownButton.UseVisualStyleBackColor = False
        '
        'PrivacyZoomAlignLeftButton
        '
        Me.PrivacyZoomAlignLeftButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyZoomAlignLeftButton.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrivacyZoomAlignLeftButton.Image = Global.Universal_Camset.My.Resources.Resources.Left24x24
        Me.PrivacyZoomAlignLeftButton.Location = New System.Drawing.Point(20, 45)
        Me.PrivacyZoomAlignLeftButton.Name = "PrivacyZoomAlignLeftButton"
        Me.PrivacyZoomAlignLeftButton.Size = New System.Drawing.Size(25, 35)
        Me.PrivacyZoomAlignLeftButton.TabIndex = 1
        Me.PrivacyZoomAlignLeftButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.PrivacyZoomAlignLeftButton.UseVisualStyleBackColor = False
        '
        'PrivacyZoomAlignRightButton
        '
        Me.PrivacyZoomAlignRightButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacyZoomAlignRightButton.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrivacyZoomAlignRightButton.Image = Global.Universal_Camset.My.Resources.Resources.Right24x24
        Me.PrivacyZoomAlignRightButton.Location = New System.Drawing.Point(80, 45)
        Me.PrivacyZoomAlignRightButton.Name = "PrivacyZoomAlignRightButton"
        Me.PrivacyZoomAlignRightButton.Size = New System.Drawing.Size(25, 35)
        Me.PrivacyZoomAlignRightButton.TabIndex = 2
        Me.PrivacyZoomAlignRightButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.PrivacyZoomAlignRightButton.UseVisualStyleBackColor = False
        '
        'DirectCommandPanel
        '
        Me.DirectCommandPanel.Location = New System.Drawing.Point(5, 220)
        Me.DirectCommandPanel.Name = "DirectCommandPanel"
        Me.DirectCommandPanel.Size = New System.Drawing.Size(245, 110)
        Me.DirectCommandPanel.TabIndex = 5
        '
        'Privacy3Calibration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.DirectCommandPanel)
        Me.Controls.Add(Me.GroupBox31)
        Me.Controls.Add(Me.GroupBox87)
        Me.Controls.Add(Me.GroupBox80)
        Me.Controls.Add(Me.GroupBox55)
        Me.Controls.Add(Me.GroupBox85)
        Me.Controls.Add(Me.PTZPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "Privacy3Calibration"
        Me.Text = "Privacy_Calibration"
        Me.GroupBox87.ResumeLayout(False)
        Me.GroupBox85.ResumeLayout(False)
        Me.GroupBox55.ResumeLayout(False)
        Me.GroupBox80.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PTZPanel As System.Windows.Forms.Panel
    Friend WithEvents GroupBox87 As System.Windows.Forms.GroupBox
    Friend WithEvents PrivacyLegacyBasicCalibrationButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyLoadFactoryDefaultsButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox85 As System.Windows.Forms.GroupBox
    Friend WithEvents PrivacyBasicCalThirtySixPALButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyBasicCalEighteenPALButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyBasicCalThirtySixNTSCButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyBasicCalEighteenNTSCButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox55 As System.Windows.Forms.GroupBox
    Friend WithEvents PrivacyPanSpeedLabel As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PrivacyPanSpeedFasterButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyPanSpeedSlowerButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox80 As System.Windows.Forms.GroupBox
    Friend WithEvents PrivacyVerticalBendLabel As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents PrivacyVerticalBendMoreButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyVerticalBendLessButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox31 As System.Windows.Forms.GroupBox
    Friend WithEvents PrivacyZoomAlignVertLabel As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PrivacyZoomAlignHorizLabel As System.Windows.Forms.Label
    Friend WithEvents PrivacyZoomAlignUpButton As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PrivacyZoomAlignDownButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyZoomAlignLeftButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyZoomAlignRightButton As System.Windows.Forms.Button
    Friend WithEvents DirectCommandPanel As System.Windows.Forms.Panel
End Class
