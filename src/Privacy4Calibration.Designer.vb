<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Privacy4Calibration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Privacy4Calibration))
        Me.PTZPanel = New System.Windows.Forms.Panel
        Me.GroupBox77 = New System.Windows.Forms.GroupBox
        Me.Privacy4CalibrationButton = New System.Windows.Forms.Button
        Me.GroupBox88 = New System.Windows.Forms.GroupBox
        Me.Privacy4ParameterCalibrationValueByte2Text = New System.Windows.Forms.TextBox
        Me.Privacy4ParameterCalibrationUpLargeButton = New System.Windows.Forms.Button
        Me.Privacy4ParameterCalibrationDownLargeButton = New System.Windows.Forms.Button
        Me.Privacy4ParameterCalibrationUpSmallButton = New System.Windows.Forms.Button
        Me.Privacy4ParameterCalibrationDownSmallButton = New System.Windows.Forms.Button
        Me.Privacy4ParameterCalibrationButton = New System.Windows.Forms.Button
        Me.Privacy4ParameterCalibrationValueByte1Text = New System.Windows.Forms.TextBox
        Me.Privacy4ParameterCallibrationSettingCombo = New System.Windows.Forms.ComboBox
        Me.DirectCommandPanel = New System.Windows.Forms.Panel
        Me.GroupBox77.SuspendLayout()
        Me.GroupBox88.SuspendLayout()
        Me.SuspendLayout()
        '
        'PTZPanel
        '
        Me.PTZPanel.Location = New System.Drawing.Point(5, 0)
        Me.PTZPanel.Name = "PTZPanel"
        Me.PTZPanel.Size = New System.Drawing.Size(245, 210)
        Me.PTZPanel.TabIndex = 1
        '
        'GroupBox77
        '
        Me.GroupBox77.Controls.Add(Me.Privacy4CalibrationButton)
        Me.GroupBox77.Location = New System.Drawing.Point(260, 0)
        Me.GroupBox77.Name = "GroupBox77"
        Me.GroupBox77.Size = New System.Drawing.Size(165, 50)
        Me.GroupBox77.TabIndex = 5
        Me.GroupBox77.TabStop = False
        Me.GroupBox77.Text = "Basic Calibration"
        '
        'Privacy4CalibrationButton
        '
        Me.Privacy4CalibrationButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Privacy4CalibrationButton.Location = New System.Drawing.Point(20, 20)
        Me.Privacy4CalibrationButton.Name = "Privacy4CalibrationButton"
        Me.Privacy4CalibrationButton.Size = New System.Drawing.Size(125, 23)
        Me.Privacy4CalibrationButton.TabIndex = 0
        Me.Privacy4CalibrationButton.Text = "Privacy 4 Calibration"
        Me.Privacy4CalibrationButton.UseVisualStyleBackColor = False
        '
        'GroupBox88
        '
        Me.GroupBox88.Controls.Add(Me.Privacy4ParameterCalibrationValueByte2Text)
        Me.GroupBox88.Controls.Add(Me.Privacy4ParameterCalibrationUpLargeButton)
        Me.GroupBox88.Controls.Add(Me.Privacy4ParameterCalibrationDownLargeButton)
        Me.GroupBox88.Controls.Add(Me.Privacy4ParameterCalibrationUpSmallButton)
        Me.GroupBox88.Controls.Add(Me.Privacy4ParameterCalibrationDownSmallButton)
        Me.GroupBox88.Controls.Add(Me.Privacy4ParameterCalibrationButton)
        Me.GroupBox88.Controls.Add(Me.Privacy4ParameterCalibrationValueByte1Text)
        Me.GroupBox88.Controls.Add(Me.Privacy4ParameterCallibrationSettingCombo)
        Me.GroupBox88.Location = New System.Drawing.Point(260, 60)
        Me.GroupBox88.Name = "GroupBox88"
        Me.GroupBox88.Size = New System.Drawing.Size(165, 120)
        Me.GroupBox88.TabIndex = 6
        Me.GroupBox88.TabStop = False
        Me.GroupBox88.Text = "Advanced Calibration"
        '
        'Privacy4ParameterCalibrationValueByte2Text
        '
        Me.Privacy4ParameterCalibrationValueByte2Text.Location = New System.Drawing.Point(35, 46)
        Me.Privacy4ParameterCalibrationValueByte2Text.Name = "Privacy4ParameterCalibrationValueByte2Text"
        Me.Privacy4ParameterCalibrationValueByte2Text.Size = New System.Drawing.Size(20, 20)
        Me.Privacy4ParameterCalibrationValueByte2Text.TabIndex = 2
        Me.Privacy4ParameterCalibrationValueByte2Text.Text = "00"
        Me.Privacy4ParameterCalibrationValueByte2Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Privacy4ParameterCalibrationUpLargeButton
        '
        Me.Privacy4ParameterCalibrationUpLargeButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Privacy4ParameterCalibrationUpLargeButton.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Privacy4ParameterCalibrationUpLargeButton.Image = CType(resources.GetObject("Privacy4ParameterCalibrationUpLargeButton.Image"), System.Drawing.Image)
        Me.Privacy4ParameterCalibrationUpLargeButton.Location = New System.Drawing.Point(125, 80)
        Me.Privacy4ParameterCalibrationUpLargeButton.Name = "Privacy4ParameterCalibrationUpLargeButton"
        Me.Privacy4ParameterCalibrationUpLargeButton.Size = New System.Drawing.Size(20, 25)
        Me.Privacy4ParameterCalibrationUpLargeButton.TabIndex = 7
        Me.Privacy4ParameterCalibrationUpLargeButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Privacy4ParameterCalibrationUpLargeButton.UseVisualStyleBackColor = False
        '
        'Privacy4ParameterCalibrationDownLargeButton
        '
        Me.Privacy4ParameterCalibrationDownLargeButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Privacy4ParameterCalibrationDownLargeButton.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Privacy4ParameterCalibrationDownLargeButton.Image = CType(resources.GetObject("Privacy4ParameterCalibrationDownLargeButton.Image"), System.Drawing.Image)
        Me.Privacy4ParameterCalibrationDownLargeButton.Location = New System.Drawing.Point(15, 80)
        Me.Privacy4ParameterCalibrationDownLargeButton.Name = "Privacy4ParameterCalibrationDownLargeButton"
        Me.Privacy4ParameterCalibrationDownLargeButton.Size = New System.Drawing.Size(20, 25)
        Me.Privacy4ParameterCalibrationDownLargeButton.TabIndex = 4
        Me.Privacy4ParameterCalibrationDownLargeButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Privacy4ParameterCalibrationDownLargeButton.UseVisualStyleBackColor = False
        '
        'Privacy4ParameterCalibrationUpSmallButton
        '
        Me.Privacy4ParameterCalibrationUpSmallButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Privacy4ParameterCalibrationUpSmallButton.Image = My.Resources.Resources.Right24x24
        Me.Privacy4ParameterCalibrationUpSmallButton.Location = New System.Drawing.Point(100, 75)
        Me.Privacy4ParameterCalibrationUpSmallButton.Name = "Privacy4ParameterCalibrationUpSmallButton"
        Me.Privacy4ParameterCalibrationUpSmallButton.Size = New System.Drawing.Size(25, 35)
        Me.Privacy4ParameterCalibrationUpSmallButton.TabIndex = 6
        Me.Privacy4ParameterCalibrationUpSmallButton.UseVisualStyleBackColor = False
        '
        'Privacy4ParameterCalibrationDownSmallButton
        '
        Me.Privacy4ParameterCalibrationDownSmallButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Privacy4ParameterCalibrationDownSmallButton.Image = My.Resources.Resources.Left24x24
        Me.Privacy4ParameterCalibrationDownSmallButton.Location = New System.Drawing.Point(35, 75)
        Me.Privacy4ParameterCalibrationDownSmallButton.Name = "Privacy4ParameterCalibrationDownSmallButton"
        Me.Privacy4ParameterCalibrationDownSmallButton.Size = New System.Drawing.Size(25, 35)
        Me.Privacy4ParameterCalibrationDownSmallButton.TabIndex = 5
        Me.Privacy4ParameterCalibrationDownSmallButton.UseVisualStyleBackColor = False
        '
        'Privacy4ParameterCalibrationButton
        '
        Me.Privacy4ParameterCalibrationButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Privacy4ParameterCalibrationButton.Location = New System.Drawing.Point(80, 45)
        Me.Privacy4ParameterCalibrationButton.Name = "Privacy4ParameterCalibrationButton"
        Me.Privacy4ParameterCalibrationButton.Size = New System.Drawing.Size(75, 23)
        Me.Privacy4ParameterCalibrationButton.TabIndex = 3
        Me.Privacy4ParameterCalibrationButton.Text = "Set"
        Me.Privacy4ParameterCalibrationButton.UseVisualStyleBackColor = False
        '
        'Privacy4ParameterCalibrationValueByte1Text
        '
        Me.Privacy4ParameterCalibrationValueByte1Text.Location = New System.Drawing.Point(10, 46)
        Me.Privacy4ParameterCalibrationValueByte1Text.Name = "Privacy4ParameterCalibrationValueByte1Text"
        Me.Privacy4ParameterCalibrationValueByte1Text.Size = New System.Drawing.Size(20, 20)
        Me.Privacy4ParameterCalibrationValueByte1Text.TabIndex = 1
        Me.Privacy4ParameterCalibrationValueByte1Text.Text = "00"
        Me.Privacy4ParameterCalibrationValueByte1Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Privacy4ParameterCallibrationSettingCombo
        '
        Me.Privacy4ParameterCallibrationSettingCombo.FormattingEnabled = True
        Me.Privacy4ParameterCallibrationSettingCombo.Items.AddRange(New Object() {"0B00 : PRO", "0B02 : PRI", "0B04 : TRO", "0B06 : TRI", "0B08 : DZS", "0B0A : TOR", "0B0C : PO", "0B0E : POR", "0B10 : TV1", "0B12 : TH1", "0B14 : TV2", "0B16 : TH2", "0B18 : TV3", "0B1A : TO2", "0B1C : Mask", "0B1E : ZC", "0B20 : ZO", "0B22 : ZI", "0B24 : DZO", "0B26 : DZI", "0B28 : FLG", "0B2A : PZT", "0B2C : TZT", "0B2E : Bend", "0B30 : YPS", "0B32 : XPS", "0B34 : YPE", "0B36 : XPE", "0B38 : YNS", "0B3A : XNS", "0B3C : YNE", "0B3E : XNE", "0B40 : PPO", "0B42 : PS", "0B44 : PC", "0B46 : TPO", "0B48 : PO3", "0B4A : TC", "0B4C : CPS", "0B4E : CPE", "0B50 : DZPS", "0B52 : DZTS", "0B54 : TO3", "0B56 : Resv", "0B58 : ZSP1", "0B5A : ZSP2", "0B5C : ZSP3", "0B5E : ZSP4", "0B60 : ZSP5", "0B62 : ZSP6", "0B64 : ZSP7", "0B66 : ZSP8", "0B68 : ZSP9", "0B6A : ZSP10", "0B6C : ZSP11", "0B6E : ZSP12", "0B70 : ZSP13", "0B72 : ZSP14", "0B74 : ZSP15", "0B76 : ZSP16", "0B78 : ZSP17"})
        Me.Privacy4ParameterCallibrationSettingCombo.Location = New System.Drawing.Point(10, 20)
        Me.Privacy4ParameterCallibrationSettingCombo.Name = "Privacy4ParameterCallibrationSettingCombo"
        Me.Privacy4ParameterCallibrationSettingCombo.Size = New System.Drawing.Size(145, 21)
        Me.Privacy4ParameterCallibrationSettingCombo.TabIndex = 0
        '
        'DirectCommandPanel
        '
        Me.DirectCommandPanel.Location = New System.Drawing.Point(5, 220)
        Me.DirectCommandPanel.Name = "DirectCommandPanel"
        Me.DirectCommandPanel.Size = New System.Drawing.Size(245, 110)
        Me.DirectCommandPanel.TabIndex = 9
        '
        'Privacy4Calibration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(500, 500)
        Me.Controls.Add(Me.DirectCommandPanel)
        Me.Controls.Add(Me.GroupBox77)
        Me.Controls.Add(Me.GroupBox88)
        Me.Controls.Add(Me.PTZPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "Privacy4Calibration"
        Me.Text = "Privacy4Calibration"
        Me.GroupBox77.ResumeLayout(False)
        Me.GroupBox88.ResumeLayout(False)
        Me.GroupBox88.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PTZPanel As System.Windows.Forms.Panel
    Friend WithEvents GroupBox77 As System.Windows.Forms.GroupBox
    Friend WithEvents Privacy4CalibrationButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox88 As System.Windows.Forms.GroupBox
    Friend WithEvents Privacy4ParameterCalibrationValueByte2Text As System.Windows.Forms.TextBox
    Friend WithEvents Privacy4ParameterCalibrationUpLargeButton As System.Windows.Forms.Button
    Friend WithEvents Privacy4ParameterCalibrationDownLargeButton As System.Windows.Forms.Button
    Friend WithEvents Privacy4ParameterCalibrationUpSmallButton As System.Windows.Forms.Button
    Friend WithEvents Privacy4ParameterCalibrationDownSmallButton As System.Windows.Forms.Button
    Friend WithEvents Privacy4ParameterCalibrationButton As System.Windows.Forms.Button
    Friend WithEvents Privacy4ParameterCalibrationValueByte1Text As System.Windows.Forms.TextBox
    Friend WithEvents Privacy4ParameterCallibrationSettingCombo As System.Windows.Forms.ComboBox
    Friend WithEvents DirectCommandPanel As System.Windows.Forms.Panel
End Class
