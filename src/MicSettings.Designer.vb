<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MicSettings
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
        Me.AddressGroup = New System.Windows.Forms.GroupBox()
        Me.NewAddressLabel = New System.Windows.Forms.Label()
        Me.NewAddress = New System.Windows.Forms.TextBox()
        Me.ChangeAddressButton = New System.Windows.Forms.Button()
        Me.CommsGroup = New System.Windows.Forms.GroupBox()
        Me.MicBaudRateLabel = New System.Windows.Forms.Label()
        Me.MicBaudRateList = New System.Windows.Forms.ComboBox()
        Me.MicProtocolLabel = New System.Windows.Forms.Label()
        Me.MicProtocolList = New System.Windows.Forms.ComboBox()
        Me.SetCommsButton = New System.Windows.Forms.Button()
        Me.SiteGroup = New System.Windows.Forms.GroupBox()
        Me.SiteLabel = New System.Windows.Forms.Label()
        Me.SiteText = New System.Windows.Forms.TextBox()
        Me.ChangeSiteButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.AddressGroup.SuspendLayout()
        Me.CommsGroup.SuspendLayout()
        Me.SiteGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'AddressGroup
        '
        Me.AddressGroup.Controls.Add(Me.NewAddressLabel)
        Me.AddressGroup.Controls.Add(Me.NewAddress)
        Me.AddressGroup.Controls.Add(Me.ChangeAddressButton)
        Me.AddressGroup.Location = New System.Drawing.Point(10, 5)
        Me.AddressGroup.Name = "AddressGroup"
        Me.AddressGroup.Size = New System.Drawing.Size(270, 55)
        Me.AddressGroup.TabIndex = 0
        Me.AddressGroup.TabStop = False
        Me.AddressGroup.Text = "MIC Address"
        '
        'NewAddressLabel
        '
        Me.NewAddressLabel.AutoSize = True
        Me.NewAddressLabel.Location = New System.Drawing.Point(10, 25)
        Me.NewAddressLabel.Name = "NewAddressLabel"
        Me.NewAddressLabel.Size = New System.Drawing.Size(70, 13)
        Me.NewAddressLabel.TabIndex = 0
        Me.NewAddressLabel.Text = "New Address"
        '
        'NewAddress
        '
        Me.NewAddress.Location = New System.Drawing.Point(100, 22)
        Me.NewAddress.Name = "NewAddress"
        Me.NewAddress.Size = New System.Drawing.Size(60, 20)
        Me.NewAddress.TabIndex = 1
        Me.NewAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChangeAddressButton
        '
        Me.ChangeAddressButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ChangeAddressButton.Location = New System.Drawing.Point(185, 20)
        Me.ChangeAddressButton.Name = "ChangeAddressButton"
        Me.ChangeAddressButton.Size = New System.Drawing.Size(75, 23)
        Me.ChangeAddressButton.TabIndex = 2
        Me.ChangeAddressButton.Text = "Change"
        Me.ChangeAddressButton.UseVisualStyleBackColor = False
        '
        'CommsGroup
        '
        Me.CommsGroup.Controls.Add(Me.MicBaudRateLabel)
        Me.CommsGroup.Controls.Add(Me.MicBaudRateList)
        Me.CommsGroup.Controls.Add(Me.MicProtocolLabel)
        Me.CommsGroup.Controls.Add(Me.MicProtocolList)
        Me.CommsGroup.Controls.Add(Me.SetCommsButton)
        Me.CommsGroup.Location = New System.Drawing.Point(10, 65)
        Me.CommsGroup.Name = "CommsGroup"
        Me.CommsGroup.Size = New System.Drawing.Size(270, 110)
        Me.CommsGroup.TabIndex = 1
        Me.CommsGroup.TabStop = False
        Me.CommsGroup.Text = "MIC Communications"
        '
        'MicBaudRateLabel
        '
        Me.MicBaudRateLabel.AutoSize = True
        Me.MicBaudRateLabel.Location = New System.Drawing.Point(10, 25)
        Me.MicBaudRateLabel.Name = "MicBaudRateLabel"
        Me.MicBaudRateLabel.Size = New System.Drawing.Size(58, 13)
        Me.MicBaudRateLabel.TabIndex = 0
        Me.MicBaudRateLabel.Text = "Baud Rate"
        '
        'MicBaudRateList
        '
        Me.MicBaudRateList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MicBaudRateList.FormattingEnabled = True
        Me.MicBaudRateList.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "Toggle 9600/4800"})
        Me.MicBaudRateList.Location = New System.Drawing.Point(100, 22)
        Me.MicBaudRateList.Name = "MicBaudRateList"
        Me.MicBaudRateList.Size = New System.Drawing.Size(160, 21)
        Me.MicBaudRateList.TabIndex = 1
        '
        'MicProtocolLabel
        '
        Me.MicProtocolLabel.AutoSize = True
        Me.MicProtocolLabel.Location = New System.Drawing.Point(10, 53)
        Me.MicProtocolLabel.Name = "MicProtocolLabel"
        Me.MicProtocolLabel.Size = New System.Drawing.Size(46, 13)
        Me.MicProtocolLabel.TabIndex = 2
        Me.MicProtocolLabel.Text = "Protocol"
        '
        'MicProtocolList
        '
        Me.MicProtocolList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MicProtocolList.FormattingEnabled = True
        Me.MicProtocolList.Items.AddRange(New Object() {"FV", "Bosch", "Pelco D", "Pelco P", "VCL", "AD", "Kalatel", "Panasonic", "Vicon"})
        Me.MicProtocolList.Location = New System.Drawing.Point(100, 50)
        Me.MicProtocolList.Name = "MicProtocolList"
        Me.MicProtocolList.Size = New System.Drawing.Size(160, 21)
        Me.MicProtocolList.TabIndex = 3
        '
        'SetCommsButton
        '
        Me.SetCommsButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SetCommsButton.Location = New System.Drawing.Point(185, 78)
        Me.SetCommsButton.Name = "SetCommsButton"
        Me.SetCommsButton.Size = New System.Drawing.Size(75, 23)
        Me.SetCommsButton.TabIndex = 4
        Me.SetCommsButton.Text = "Set"
        Me.SetCommsButton.UseVisualStyleBackColor = False
        '
        'SiteGroup
        '
        Me.SiteGroup.Controls.Add(Me.SiteLabel)
        Me.SiteGroup.Controls.Add(Me.SiteText)
        Me.SiteGroup.Controls.Add(Me.ChangeSiteButton)
        Me.SiteGroup.Location = New System.Drawing.Point(10, 180)
        Me.SiteGroup.Name = "SiteGroup"
        Me.SiteGroup.Size = New System.Drawing.Size(270, 55)
        Me.SiteGroup.TabIndex = 2
        Me.SiteGroup.TabStop = False
        Me.SiteGroup.Text = "MIC Site"
        '
        'SiteLabel
        '
        Me.SiteLabel.AutoSize = True
        Me.SiteLabel.Location = New System.Drawing.Point(10, 25)
        Me.SiteLabel.Name = "SiteLabel"
        Me.SiteLabel.Size = New System.Drawing.Size(50, 13)
        Me.SiteLabel.TabIndex = 0
        Me.SiteLabel.Text = "New Site"
        '
        'SiteText
        '
        Me.SiteText.Location = New System.Drawing.Point(100, 22)
        Me.SiteText.Name = "SiteText"
        Me.SiteText.Size = New System.Drawing.Size(60, 20)
        Me.SiteText.TabIndex = 1
        Me.SiteText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChangeSiteButton
        '
        Me.ChangeSiteButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ChangeSiteButton.Location = New System.Drawing.Point(185, 20)
        Me.ChangeSiteButton.Name = "ChangeSiteButton"
        Me.ChangeSiteButton.Size = New System.Drawing.Size(75, 23)
        Me.ChangeSiteButton.TabIndex = 2
        Me.ChangeSiteButton.Text = "Change"
        Me.ChangeSiteButton.UseVisualStyleBackColor = False
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(205, 245)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 3
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'MicSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(290, 278)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.SiteGroup)
        Me.Controls.Add(Me.CommsGroup)
        Me.Controls.Add(Me.AddressGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MicSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configure MIC Communications"
        Me.AddressGroup.ResumeLayout(False)
        Me.AddressGroup.PerformLayout()
        Me.CommsGroup.ResumeLayout(False)
        Me.CommsGroup.PerformLayout()
        Me.SiteGroup.ResumeLayout(False)
        Me.SiteGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AddressGroup As System.Windows.Forms.GroupBox
    Friend WithEvents NewAddressLabel As System.Windows.Forms.Label
    Friend WithEvents NewAddress As System.Windows.Forms.TextBox
    Friend WithEvents ChangeAddressButton As System.Windows.Forms.Button
    Friend WithEvents CommsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MicBaudRateLabel As System.Windows.Forms.Label
    Friend WithEvents MicBaudRateList As System.Windows.Forms.ComboBox
    Friend WithEvents MicProtocolLabel As System.Windows.Forms.Label
    Friend WithEvents MicProtocolList As System.Windows.Forms.ComboBox
    Friend WithEvents SetCommsButton As System.Windows.Forms.Button
    Friend WithEvents SiteGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SiteLabel As System.Windows.Forms.Label
    Friend WithEvents SiteText As System.Windows.Forms.TextBox
    Friend WithEvents ChangeSiteButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
