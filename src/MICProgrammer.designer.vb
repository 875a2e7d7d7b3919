<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MICProgrammer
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
        Me.components = New System.ComponentModel.Container
        Dim StatusGroupBox As System.Windows.Forms.GroupBox
        Dim ControlsGroupBox As System.Windows.Forms.GroupBox
        Me.m_ctlStatusText = New System.Windows.Forms.RichTextBox
        Me.m_ctlClearStatus = New System.Windows.Forms.Button
        Me.m_ctlProgressBar = New System.Windows.Forms.ProgressBar
        Me.m_ctlUploadFile = New System.Windows.Forms.Button
        Me.m_ctlSettingsGroupBox = New System.Windows.Forms.GroupBox
        Me.m_ctlUseDirect = New System.Windows.Forms.RadioButton
        Me.m_ctlUseTelemetery = New System.Windows.Forms.RadioButton
        Me.m_ctlUseHighSpeed = New System.Windows.Forms.CheckBox
        Me.m_ctlUseOldHeader = New System.Windows.Forms.CheckBox
        Me.m_ctlSecurityGroupBox = New System.Windows.Forms.GroupBox
        Me.m_ctlUseSecurity = New System.Windows.Forms.RadioButton
        Me.m_ctlGenerateCode = New System.Windows.Forms.Button
        Me.m_ctlSetSecurityCode = New System.Windows.Forms.Button
        Me.m_ctlUseSerial = New System.Windows.Forms.RadioButton
        Me.m_ctlUseFixed = New System.Windows.Forms.RadioButton
        Me.m_ctlSerialText = New System.Windows.Forms.TextBox
        Me.m_ctlSecurityText = New System.Windows.Forms.TextBox
        Me.m_ctlFileGroupBox = New System.Windows.Forms.GroupBox
        Me.m_ctlOpenFileButton = New System.Windows.Forms.Button
        Me.m_ctlFileLocation = New System.Windows.Forms.TextBox
        Me.m_ctlUseMOTFile = New System.Windows.Forms.RadioButton
        Me.m_ctlUseMICFile = New System.Windows.Forms.RadioButton
        Me.m_ctlProtocolLabel = New System.Windows.Forms.Label
        Me.m_ctlProtocolCombo = New System.Windows.Forms.ComboBox
        Me.m_ctlModelCombo = New System.Windows.Forms.ComboBox
        Me.m_ctlModelLabel = New System.Windows.Forms.Label
        Me.m_ctlToolTip = New System.Windows.Forms.ToolTip(Me.components)
        StatusGroupBox = New System.Windows.Forms.GroupBox
        ControlsGroupBox = New System.Windows.Forms.GroupBox
        StatusGroupBox.SuspendLayout()
        ControlsGroupBox.SuspendLayout()
        Me.m_ctlSettingsGroupBox.SuspendLayout()
        Me.m_ctlSecurityGroupBox.SuspendLayout()
        Me.m_ctlFileGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusGroupBox
        '
        StatusGroupBox.Controls.Add(Me.m_ctlStatusText)
        StatusGroupBox.Controls.Add(Me.m_ctlClearStatus)
        StatusGroupBox.Location = New System.Drawing.Point(360, 0)
        StatusGroupBox.Name = "StatusGroupBox"
        StatusGroupBox.Size = New System.Drawing.Size(245, 520)
        StatusGroupBox.TabIndex = 35
        StatusGroupBox.TabStop = False
        StatusGroupBox.Text = "Programming Status"
        '
        'm_ctlStatusText
        '
        Me.m_ctlStatusText.BackColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.m_ctlStatusText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.m_ctlStatusText.Location = New System.Drawing.Point(10, 20)
        Me.m_ctlStatusText.Name = "m_ctlStatusText"
        Me.m_ctlStatusText.Size = New System.Drawing.Size(225, 470)
        Me.m_ctlStatusText.TabIndex = 0
        Me.m_ctlStatusText.Text = ""
        '
        'm_ctlClearStatus
        '
        Me.m_ctlClearStatus.AutoSize = True
        Me.m_ctlClearStatus.BackColor = System.Drawing.Color.WhiteSmoke
        Me.m_ctlClearStatus.Location = New System.Drawing.Point(10, 491)
        Me.m_ctlClearStatus.Name = "m_ctlClearStatus"
        Me.m_ctlClearStatus.Size = New System.Drawing.Size(115, 23)
        Me.m_ctlClearStatus.TabIndex = 9
        Me.m_ctlClearStatus.Text = "Clear status window"
        Me.m_ctlClearStatus.UseVisualStyleBackColor = False
        '
        'ControlsGroupBox
        '
        ControlsGroupBox.Controls.Add(Me.m_ctlProgressBar)
        ControlsGroupBox.Controls.Add(Me.m_ctlUploadFile)
        ControlsGroupBox.Controls.Add(Me.m_ctlSettingsGroupBox)
        ControlsGroupBox.Controls.Add(Me.m_ctlSecurityGroupBox)
        ControlsGroupBox.Controls.Add(Me.m_ctlFileGroupBox)
        ControlsGroupBox.Location = New System.Drawing.Point(5, 0)
        ControlsGroupBox.Name = "ControlsGroupBox"
        ControlsGroupBox.Size = New System.Drawing.Size(345, 520)
        ControlsGroupBox.TabIndex = 38
        ControlsGroupBox.TabStop = False
        ControlsGroupBox.Text = "Programmer Controls"
        '
        'm_ctlProgressBar
        '
        Me.m_ctlProgressBar.Location = New System.Drawing.Point(6, 497)
        Me.m_ctlProgressBar.Name = "m_ctlProgressBar"
        Me.m_ctlProgressBar.Size = New System.Drawing.Size(333, 17)
        Me.m_ctlProgressBar.TabIndex = 0
        Me.m_ctlProgressBar.Visible = False
        '
        'm_ctlUploadFile
        '
        Me.m_ctlUploadFile.BackColor = System.Drawing.Color.WhiteSmoke
        Me.m_ctlUploadFile.Location = New System.Drawing.Point(110, 380)
        Me.m_ctlUploadFile.Name = "m_ctlUploadFile"
        Me.m_ctlUploadFile.Size = New System.Drawing.Size(125, 23)
        Me.m_ctlUploadFile.TabIndex = 0
        Me.m_ctlUploadFile.Text = "Upload File to MIC"
        Me.m_ctlUploadFile.UseVisualStyleBackColor = False
        '
        'm_ctlSettingsGroupBox
        '
        Me.m_ctlSettingsGroupBox.Controls.Add(Me.m_ctlUseDirect)
        Me.m_ctlSettingsGroupBox.Controls.Add(Me.m_ctlUseTelemetery)
        Me.m_ctlSettingsGroupBox.Controls.Add(Me.m_ctlUseHighSpeed)
        Me.m_ctlSettingsGroupBox.Controls.Add(Me.m_ctlUseOldHeader)
        Me.m_ctlSettingsGroupBox.Location = New System.Drawing.Point(7, 271)
        Me.m_ctlSettingsGroupBox.Name = "m_ctlSettingsGroupBox"
        Me.m_ctlSettingsGroupBox.Size = New System.Drawing.Size(332, 103)
        Me.m_ctlSettingsGroupBox.TabIndex = 39
        Me.m_ctlSettingsGroupBox.TabStop = False
        Me.m_ctlSettingsGroupBox.Text = "Additional settings"
        '
        'm_ctlUseDirect
        '
        Me.m_ctlUseDirect.AutoSize = True
        Me.m_ctlUseDirect.Location = New System.Drawing.Point(6, 80)
        Me.m_ctlUseDirect.Name = "m_ctlUseDirect"
        Me.m_ctlUseDirect.Size = New System.Drawing.Size(181, 17)
        Me.m_ctlUseDirect.TabIndex = 4
        Me.m_ctlUseDirect.Text = "Program Directly using a 900-200"
        Me.m_ctlUseDirect.UseVisualStyleBackColor = True
        '
        'm_ctlUseTelemetery
        '
        Me.m_ctlUseTelemetery.AutoSize = True
        Me.m_ctlUseTelemetery.Checked = True
        Me.m_ctlUseTelemetery.Location = New System.Drawing.Point(6, 61)
        Me.m_ctlUseTelemetery.Name = "m_ctlUseTelemetery"
        Me.m_ctlUseTelemetery.Size = New System.Drawing.Size(152, 17)
        Me.m_ctlUseTelemetery.TabIndex = 3
        Me.m_ctlUseTelemetery.TabStop = True
        Me.m_ctlUseTelemetery.Text = "Program through Telemetry"
        Me.m_ctlUseTelemetery.UseVisualStyleBackColor = True
        '
        'm_ctlUseHighSpeed
        '
        Me.m_ctlUseHighSpeed.AutoSize = True
        Me.m_ctlUseHighSpeed.Checked = True
        Me.m_ctlUseHighSpeed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.m_ctlUseHighSpeed.Location = New System.Drawing.Point(6, 19)
        Me.m_ctlUseHighSpeed.Name = "m_ctlUseHighSpeed"
        Me.m_ctlUseHighSpeed.Size = New System.Drawing.Size(119, 17)
        Me.m_ctlUseHighSpeed.TabIndex = 2
        Me.m_ctlUseHighSpeed.Text = "High Speed Upload"
        Me.m_ctlUseHighSpeed.UseVisualStyleBackColor = True
        '
        'm_ctlUseOldHeader
        '
        Me.m_ctlUseOldHeader.AutoSize = True
        Me.m_ctlUseOldHeader.Location = New System.Drawing.Point(6, 38)
        Me.m_ctlUseOldHeader.Name = "m_ctlUseOldHeader"
        Me.m_ctlUseOldHeader.Size = New System.Drawing.Size(205, 17)
        Me.m_ctlUseOldHeader.TabIndex = 0
        Me.m_ctlUseOldHeader.Text = "Plug in telemetry programming header "
        Me.m_ctlUseOldHeader.UseVisualStyleBackColor = True
        '
        'm_ctlSecurityGroupBox
        '
        Me.m_ctlSecurityGroupBox.Controls.Add(Me.m_ctlUseSecurity)
        Me.m_ctlSecurityGroupBox.Controls.Add(Me.m_ctlGenerateCode)
        Me.m_ctlSecurityGroupBox.Controls.Add(Me.m_ctlSetSecurityCode)
        Me.m_ctlSecurityGroupBox.Controls.Add(Me.m_ctlUseSerial)
        Me.m_ctlSecurityGroupBox.Controls.Add(Me.m_ctlUseFixed)
        Me.m_ctlSecurityGroupBox.Controls.Add(Me.m_ctlSerialText)
        Me.m_ctlSecurityGroupBox.Controls.Add(Me.m_ctlSecurityText)
        Me.m_ctlSecurityGroupBox.Location = New System.Drawing.Point(7, 177)
        Me.m_ctlSecurityGroupBox.Name = "m_ctlSecurityGroupBox"
        Me.m_ctlSecurityGroupBox.Size = New System.Drawing.Size(332, 88)
        Me.m_ctlSecurityGroupBox.TabIndex = 38
        Me.m_ctlSecurityGroupBox.TabStop = False
        Me.m_ctlSecurityGroupBox.Text = "Security settings"
        '
        'm_ctlUseSecurity
        '
        Me.m_ctlUseSecurity.AutoSize = True
        Me.m_ctlUseSecurity.Location = New System.Drawing.Point(6, 65)
        Me.m_ctlUseSecurity.Name = "m_ctlUseSecurity"
        Me.m_ctlUseSecurity.Size = New System.Drawing.Size(94, 17)
        Me.m_ctlUseSecurity.TabIndex = 2
        Me.m_ctlUseSecurity.TabStop = True
        Me.m_ctlUseSecurity.Text = "Security Code:"
        Me.m_ctlUseSecurity.UseVisualStyleBackColor = True
        '
        'm_ctlGenerateCode
        '
        Me.m_ctlGenerateCode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.m_ctlGenerateCode.Enabled = False
        Me.m_ctlGenerateCode.Location = New System.Drawing.Point(231, 39)
        Me.m_ctlGenerateCode.Name = "m_ctlGenerateCode"
        Me.m_ctlGenerateCode.Size = New System.Drawing.Size(95, 23)
        Me.m_ctlGenerateCode.TabIndex = 6
        Me.m_ctlGenerateCode.Text = "Generate Code"
        Me.m_ctlGenerateCode.UseVisualStyleBackColor = False
        '
        'm_ctlSetSecurityCode
        '
        Me.m_ctlSetSecurityCode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.m_ctlSetSecurityCode.Enabled = False
        Me.m_ctlSetSecurityCode.Location = New System.Drawing.Point(231, 62)
        Me.m_ctlSetSecurityCode.Name = "m_ctlSetSecurityCode"
        Me.m_ctlSetSecurityCode.Size = New System.Drawing.Size(95, 23)
        Me.m_ctlSetSecurityCode.TabIndex = 7
        Me.m_ctlSetSecurityCode.Text = "Set Code in MIC"
        Me.m_ctlSetSecurityCode.UseVisualStyleBackColor = False
        '
        'm_ctlUseSerial
        '
        Me.m_ctlUseSerial.AutoSize = True
        Me.m_ctlUseSerial.Location = New System.Drawing.Point(6, 42)
        Me.m_ctlUseSerial.Name = "m_ctlUseSerial"
        Me.m_ctlUseSerial.Size = New System.Drawing.Size(94, 17)
        Me.m_ctlUseSerial.TabIndex = 1
        Me.m_ctlUseSerial.TabStop = True
        Me.m_ctlUseSerial.Text = "Serial Number:"
        Me.m_ctlUseSerial.UseVisualStyleBackColor = True
        '
        'm_ctlUseFixed
        '
        Me.m_ctlUseFixed.AutoSize = True
        Me.m_ctlUseFixed.Checked = True
        Me.m_ctlUseFixed.Location = New System.Drawing.Point(6, 19)
        Me.m_ctlUseFixed.Name = "m_ctlUseFixed"
        Me.m_ctlUseFixed.Size = New System.Drawing.Size(181, 17)
        Me.m_ctlUseFixed.TabIndex = 0
        Me.m_ctlUseFixed.TabStop = True
        Me.m_ctlUseFixed.Text = "Do not use unique Security Code"
        Me.m_ctlUseFixed.UseVisualStyleBackColor = True
        '
        'm_ctlSerialText
        '
        Me.m_ctlSerialText.Enabled = False
        Me.m_ctlSerialText.Location = New System.Drawing.Point(106, 41)
        Me.m_ctlSerialText.MaxLength = 18
        Me.m_ctlSerialText.Name = "m_ctlSerialText"
        Me.m_ctlSerialText.Size = New System.Drawing.Size(119, 20)
        Me.m_ctlSerialText.TabIndex = 1
        '
        'm_ctlSecurityText
        '
        Me.m_ctlSecurityText.Enabled = False
        Me.m_ctlSecurityText.Location = New System.Drawing.Point(106, 64)
        Me.m_ctlSecurityText.MaxLength = 12
        Me.m_ctlSecurityText.Name = "m_ctlSecurityText"
        Me.m_ctlSecurityText.Size = New System.Drawing.Size(119, 20)
        Me.m_ctlSecurityText.TabIndex = 3
        '
        'm_ctlFileGroupBox
        '
        Me.m_ctlFileGroupBox.Controls.Add(Me.m_ctlOpenFileButton)
        Me.m_ctlFileGroupBox.Controls.Add(Me.m_ctlFileLocation)
        Me.m_ctlFileGroupBox.Controls.Add(Me.m_ctlUseMOTFile)
        Me.m_ctlFileGroupBox.Controls.Add(Me.m_ctlUseMICFile)
        Me.m_ctlFileGroupBox.Controls.Add(Me.m_ctlProtocolLabel)
        Me.m_ctlFileGroupBox.Controls.Add(Me.m_ctlProtocolCombo)
        Me.m_ctlFileGroupBox.Controls.Add(Me.m_ctlModelCombo)
        Me.m_ctlFileGroupBox.Controls.Add(Me.m_ctlModelLabel)
        Me.m_ctlFileGroupBox.Location = New System.Drawing.Point(7, 20)
        Me.m_ctlFileGroupBox.Name = "m_ctlFileGroupBox"
        Me.m_ctlFileGroupBox.Size = New System.Drawing.Size(332, 151)
        Me.m_ctlFileGroupBox.TabIndex = 37
        Me.m_ctlFileGroupBox.TabStop = False
        Me.m_ctlFileGroupBox.Text = "File selection"
        '
        'm_ctlOpenFileButton
        '
        Me.m_ctlOpenFileButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.m_ctlOpenFileButton.Location = New System.Drawing.Point(94, 122)
        Me.m_ctlOpenFileButton.Name = "m_ctlOpenFileButton"
        Me.m_ctlOpenFileButton.Size = New System.Drawing.Size(145, 23)
        Me.m_ctlOpenFileButton.TabIndex = 2
        Me.m_ctlOpenFileButton.Text = "Browse"
        Me.m_ctlOpenFileButton.UseVisualStyleBackColor = False
        '
        'm_ctlFileLocation
        '
        Me.m_ctlFileLocation.Location = New System.Drawing.Point(6, 17)
        Me.m_ctlFileLocation.Multiline = True
        Me.m_ctlFileLocation.Name = "m_ctlFileLocation"
        Me.m_ctlFileLocation.ReadOnly = True
        Me.m_ctlFileLocation.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.m_ctlFileLocation.Size = New System.Drawing.Size(320, 49)
        Me.m_ctlFileLocation.TabIndex = 3
        '
        'm_ctlUseMOTFile
        '
        Me.m_ctlUseMOTFile.AutoSize = True
        Me.m_ctlUseMOTFile.Location = New System.Drawing.Point(17, 96)
        Me.m_ctlUseMOTFile.Name = "m_ctlUseMOTFile"
        Me.m_ctlUseMOTFile.Size = New System.Drawing.Size(100, 17)
        Me.m_ctlUseMOTFile.TabIndex = 1
        Me.m_ctlUseMOTFile.Text = "Single MOT File"
        Me.m_ctlUseMOTFile.UseVisualStyleBackColor = True
        '
        'm_ctlUseMICFile
        '
        Me.m_ctlUseMICFile.AutoSize = True
        Me.m_ctlUseMICFile.Checked = True
        Me.m_ctlUseMICFile.Location = New System.Drawing.Point(17, 73)
        Me.m_ctlUseMICFile.Name = "m_ctlUseMICFile"
        Me.m_ctlUseMICFile.Size = New System.Drawing.Size(64, 17)
        Me.m_ctlUseMICFile.TabIndex = 0
        Me.m_ctlUseMICFile.TabStop = True
        Me.m_ctlUseMICFile.Text = "MIC FIle"
        Me.m_ctlUseMICFile.UseVisualStyleBackColor = True
        '
        'm_ctlProtocolLabel
        '
        Me.m_ctlProtocolLabel.AutoSize = True
        Me.m_ctlProtocolLabel.Location = New System.Drawing.Point(145, 98)
        Me.m_ctlProtocolLabel.Name = "m_ctlProtocolLabel"
        Me.m_ctlProtocolLabel.Size = New System.Drawing.Size(49, 13)
        Me.m_ctlProtocolLabel.TabIndex = 16
        Me.m_ctlProtocolLabel.Text = "Protocol:"
        '
        'm_ctlProtocolCombo
        '
        Me.m_ctlProtocolCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.m_ctlProtocolCombo.FormattingEnabled = True
        Me.m_ctlProtocolCombo.Location = New System.Drawing.Point(211, 95)
        Me.m_ctlProtocolCombo.MaxDropDownItems = 20
        Me.m_ctlProtocolCombo.Name = "m_ctlProtocolCombo"
        Me.m_ctlProtocolCombo.Size = New System.Drawing.Size(105, 21)
        Me.m_ctlProtocolCombo.Sorted = True
        Me.m_ctlProtocolCombo.TabIndex = 4
        '
        'm_ctlModelCombo
        '
        Me.m_ctlModelCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.m_ctlModelCombo.FormattingEnabled = True
        Me.m_ctlModelCombo.Location = New System.Drawing.Point(211, 72)
        Me.m_ctlModelCombo.MaxDropDownItems = 20
        Me.m_ctlModelCombo.Name = "m_ctlModelCombo"
        Me.m_ctlModelCombo.Size = New System.Drawing.Size(105, 21)
        Me.m_ctlModelCombo.TabIndex = 3
        '
        'm_ctlModelLabel
        '
        Me.m_ctlModelLabel.AutoSize = True
        Me.m_ctlModelLabel.Location = New System.Drawing.Point(133, 75)
        Me.m_ctlModelLabel.Name = "m_ctlModelLabel"
        Me.m_ctlModelLabel.Size = New System.Drawing.Size(61, 13)
        Me.m_ctlModelLabel.TabIndex = 14
        Me.m_ctlModelLabel.Text = "MIC Model:"
        '
        'MICProgrammer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(ControlsGroupBox)
        Me.Controls.Add(StatusGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "MICProgrammer"
        Me.Text = "Programmer"
        StatusGroupBox.ResumeLayout(False)
        StatusGroupBox.PerformLayout()
        ControlsGroupBox.ResumeLayout(False)
        Me.m_ctlSettingsGroupBox.ResumeLayout(False)
        Me.m_ctlSettingsGroupBox.PerformLayout()
        Me.m_ctlSecurityGroupBox.ResumeLayout(False)
        Me.m_ctlSecurityGroupBox.PerformLayout()
        Me.m_ctlFileGroupBox.ResumeLayout(False)
        Me.m_ctlFileGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_ctlUseMOTFile As System.Windows.Forms.RadioButton
    Private WithEvents m_ctlUseMICFile As System.Windows.Forms.RadioButton
    Private WithEvents m_ctlModelLabel As System.Windows.Forms.Label
    Private WithEvents m_ctlProtocolLabel As System.Windows.Forms.Label
    Private WithEvents m_ctlOpenFileButton As System.Windows.Forms.Button
    Private WithEvents m_ctlModelCombo As System.Windows.Forms.ComboBox
    Private WithEvents m_ctlProtocolCombo As System.Windows.Forms.ComboBox
    Private WithEvents m_ctlFileLocation As System.Windows.Forms.TextBox
    Private WithEvents m_ctlSecurityGroupBox As System.Windows.Forms.GroupBox
    Private WithEvents m_ctlUseFixed As System.Windows.Forms.RadioButton
    Private WithEvents m_ctlUseSerial As System.Windows.Forms.RadioButton
    Private WithEvents m_ctlUseSecurity As System.Windows.Forms.RadioButton
    Private WithEvents m_ctlSerialText As System.Windows.Forms.TextBox
    Private WithEvents m_ctlSecurityText As System.Windows.Forms.TextBox
    Private WithEvents m_ctlSetSecurityCode As System.Windows.Forms.Button
    Private WithEvents m_ctlGenerateCode As System.Windows.Forms.Button
    Private WithEvents m_ctlSettingsGroupBox As System.Windows.Forms.GroupBox
    Private WithEvents m_ctlToolTip As System.Windows.Forms.ToolTip
    Private WithEvents m_ctlUseOldHeader As System.Windows.Forms.CheckBox
    Private WithEvents m_ctlUseHighSpeed As System.Windows.Forms.CheckBox
    Private WithEvents m_ctlClearStatus As System.Windows.Forms.Button
    Private WithEvents m_ctlUseTelemetery As System.Windows.Forms.RadioButton
    Private WithEvents m_ctlUseDirect As System.Windows.Forms.RadioButton
    Private WithEvents m_ctlUploadFile As System.Windows.Forms.Button
    Private WithEvents m_ctlProgressBar As System.Windows.Forms.ProgressBar
    Private WithEvents m_ctlFileGroupBox As System.Windows.Forms.GroupBox
    Private WithEvents m_ctlStatusText As System.Windows.Forms.RichTextBox

End Class
