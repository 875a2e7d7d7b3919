<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IPDeviceList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IPDeviceList))
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CancelIPDeviceButton = New System.Windows.Forms.Button()
        Me.SelectIPDeviceButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Password = New System.Windows.Forms.Label()
        Me.ServicePassword = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ListIPDevicesButton = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.IPAddress4Text = New System.Windows.Forms.TextBox()
        Me.IPAddress3Text = New System.Windows.Forms.TextBox()
        Me.IPAddress2Text = New System.Windows.Forms.TextBox()
        Me.IPAddress1Text = New System.Windows.Forms.TextBox()
        Me.ScanNetworkRadio = New System.Windows.Forms.RadioButton()
        Me.SpecifyIPAddressRadio = New System.Windows.Forms.RadioButton()
        Me.IPDeviceGridView = New System.Windows.Forms.DataGridView()
        Me.IPAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CameraName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CommsMode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CommsSettings = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.IPDeviceGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CancelIPDeviceButton
        '
        Me.CancelIPDeviceButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelIPDeviceButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelIPDeviceButton.Location = New System.Drawing.Point(537, 72)
        Me.CancelIPDeviceButton.Name = "CancelIPDeviceButton"
        Me.CancelIPDeviceButton.Size = New System.Drawing.Size(115, 23)
        Me.CancelIPDeviceButton.TabIndex = 3
        Me.CancelIPDeviceButton.Text = "Cancel"
        Me.CancelIPDeviceButton.UseVisualStyleBackColor = False
        '
        'SelectIPDeviceButton
        '
        Me.SelectIPDeviceButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelectIPDeviceButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SelectIPDeviceButton.Location = New System.Drawing.Point(537, 47)
        Me.SelectIPDeviceButton.Name = "SelectIPDeviceButton"
        Me.SelectIPDeviceButton.Size = New System.Drawing.Size(115, 23)
        Me.SelectIPDeviceButton.TabIndex = 4
        Me.SelectIPDeviceButton.Text = "Connect to Device"
        Me.SelectIPDeviceButton.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Note"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(500, 31)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CancelIPDeviceButton)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SelectIPDeviceButton)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Size = New System.Drawing.Size(657, 331)
        Me.SplitContainer1.SplitterDistance = 226
        Me.SplitContainer1.TabIndex = 7
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Password)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ServicePassword)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ListIPDevicesButton)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.IPAddress4Text)
        Me.SplitContainer2.Panel1.Controls.Add(Me.IPAddress3Text)
        Me.SplitContainer2.Panel1.Controls.Add(Me.IPAddress2Text)
        Me.SplitContainer2.Panel1.Controls.Add(Me.IPAddress1Text)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ScanNetworkRadio)
        Me.SplitContainer2.Panel1.Controls.Add(Me.SpecifyIPAddressRadio)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.IPDeviceGridView)
        Me.SplitContainer2.Size = New System.Drawing.Size(657, 226)
        Me.SplitContainer2.SplitterDistance = 65
        Me.SplitContainer2.TabIndex = 0
        '
        'Password
        '
        Me.Password.AutoSize = True
        Me.Password.Location = New System.Drawing.Point(531, 15)
        Me.Password.Name = "Password"
        Me.Password.Size = New System.Drawing.Size(121, 13)
        Me.Password.TabIndex = 13
        Me.Password.Text = "Service Level Password"
        '
        'ServicePassword
        '
        Me.ServicePassword.Enabled = False
        Me.ServicePassword.Location = New System.Drawing.Point(536, 36)
        Me.ServicePassword.Name = "ServicePassword"
        Me.ServicePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ServicePassword.Size = New System.Drawing.Size(116, 20)
        Me.ServicePassword.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(231, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Or"
        '
        'ListIPDevicesButton
        '
        Me.ListIPDevicesButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListIPDevicesButton.Location = New System.Drawing.Point(16, 35)
        Me.ListIPDevicesButton.Name = "ListIPDevicesButton"
        Me.ListIPDevicesButton.Size = New System.Drawing.Size(95, 23)
        Me.ListIPDevicesButton.TabIndex = 10
        Me.ListIPDevicesButton.Text = "Refresh List"
        Me.ListIPDevicesButton.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(275, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "IP Address"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(446, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(10, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(405, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(364, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "."
        '
        'IPAddress4Text
        '
        Me.IPAddress4Text.Location = New System.Drawing.Point(457, 36)
        Me.IPAddress4Text.MaxLength = 3
        Me.IPAddress4Text.Name = "IPAddress4Text"
        Me.IPAddress4Text.Size = New System.Drawing.Size(30, 20)
        Me.IPAddress4Text.TabIndex = 5
        Me.IPAddress4Text.Text = "255"
        Me.IPAddress4Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'IPAddress3Text
        '
        Me.IPAddress3Text.Location = New System.Drawing.Point(415, 36)
        Me.IPAddress3Text.MaxLength = 3
        Me.IPAddress3Text.Name = "IPAddress3Text"
        Me.IPAddress3Text.Size = New System.Drawing.Size(30, 20)
        Me.IPAddress3Text.TabIndex = 4
        Me.IPAddress3Text.Text = "255"
        Me.IPAddress3Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'IPAddress2Text
        '
        Me.IPAddress2Text.Location = New System.Drawing.Point(375, 36)
        Me.IPAddress2Text.MaxLength = 3
        Me.IPAddress2Text.Name = "IPAddress2Text"
        Me.IPAddress2Text.Size = New System.Drawing.Size(30, 20)
        Me.IPAddress2Text.TabIndex = 3
        Me.IPAddress2Text.Text = "255"
        Me.IPAddress2Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'IPAddress1Text
        '
        Me.IPAddress1Text.Location = New System.Drawing.Point(334, 36)
        Me.IPAddress1Text.MaxLength = 3
        Me.IPAddress1Text.Name = "IPAddress1Text"
        Me.IPAddress1Text.Size = New System.Drawing.Size(30, 20)
        Me.IPAddress1Text.TabIndex = 2
        Me.IPAddress1Text.Text = "255"
        Me.IPAddress1Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ScanNetworkRadio
        '
        Me.ScanNetworkRadio.AutoSize = True
        Me.ScanNetworkRadio.Checked = True
        Me.ScanNetworkRadio.Location = New System.Drawing.Point(6, 13)
        Me.ScanNetworkRadio.Name = "ScanNetworkRadio"
        Me.ScanNetworkRadio.Size = New System.Drawing.Size(225, 17)
        Me.ScanNetworkRadio.TabIndex = 1
        Me.ScanNetworkRadio.TabStop = True
        Me.ScanNetworkRadio.Text = "Automatic Scan for Connected IP Devices"
        Me.ScanNetworkRadio.UseVisualStyleBackColor = True
        '
        'SpecifyIPAddressRadio
        '
        Me.SpecifyIPAddressRadio.AutoSize = True
        Me.SpecifyIPAddressRadio.Location = New System.Drawing.Point(262, 13)
        Me.SpecifyIPAddressRadio.Name = "SpecifyIPAddressRadio"
        Me.SpecifyIPAddressRadio.Size = New System.Drawing.Size(164, 17)
        Me.SpecifyIPAddressRadio.TabIndex = 0
        Me.SpecifyIPAddressRadio.Text = "Connect to a Specific Device"
        Me.SpecifyIPAddressRadio.UseVisualStyleBackColor = True
        '
        'IPDeviceGridView
        '
        Me.IPDeviceGridView.AllowUserToAddRows = False
        Me.IPDeviceGridView.AllowUserToDeleteRows = False
        Me.IPDeviceGridView.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(201, Byte), Integer))
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.IPDeviceGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.IPDeviceGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.IPDeviceGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IPAddress, Me.DeviceName, Me.CameraName, Me.CommsMode, Me.CommsSettings})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.IPDeviceGridView.DefaultCellStyle = DataGridViewCellStyle1
        Me.IPDeviceGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IPDeviceGridView.Location = New System.Drawing.Point(0, 0)
        Me.IPDeviceGridView.Name = "IPDeviceGridView"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.IPDeviceGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.IPDeviceGridView.RowHeadersVisible = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IPDeviceGridView.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.IPDeviceGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.IPDeviceGridView.Size = New System.Drawing.Size(657, 157)
        Me.IPDeviceGridView.TabIndex = 3
        '
        'IPAddress
        '
        Me.IPAddress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IPAddress.DefaultCellStyle = DataGridViewCellStyle4
        Me.IPAddress.FillWeight = 90.0!
        Me.IPAddress.HeaderText = "IP Address"
        Me.IPAddress.Name = "IPAddress"
        Me.IPAddress.ReadOnly = True
        '
        'DeviceName
        '
        Me.DeviceName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DeviceName.DefaultCellStyle = DataGridViewCellStyle5
        Me.DeviceName.HeaderText = "Device Name"
        Me.DeviceName.Name = "DeviceName"
        Me.DeviceName.ReadOnly = True
        '
        'CameraName
        '
        Me.CameraName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CameraName.DefaultCellStyle = DataGridViewCellStyle6
        Me.CameraName.FillWeight = 80.0!
        Me.CameraName.HeaderText = "Camera Name"
        Me.CameraName.Name = "CameraName"
        Me.CameraName.ReadOnly = True
        '
        'CommsMode
        '
        Me.CommsMode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CommsMode.DefaultCellStyle = DataGridViewCellStyle7
        Me.CommsMode.FillWeight = 80.0!
        Me.CommsMode.HeaderText = "Comms Mode"
        Me.CommsMode.Name = "CommsMode"
        Me.CommsMode.ReadOnly = True
        '
        'CommsSettings
        '
        Me.CommsSettings.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CommsSettings.DefaultCellStyle = DataGridViewCellStyle8
        Me.CommsSettings.HeaderText = "Comms Settings"
        Me.CommsSettings.Name = "CommsSettings"
        Me.CommsSettings.ReadOnly = True
        '
        'IPDeviceList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(657, 331)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(665, 357)
        Me.Name = "IPDeviceList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Connect to IP Device"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.IPDeviceGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CancelIPDeviceButton As System.Windows.Forms.Button
    Friend WithEvents SelectIPDeviceButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents IPDeviceGridView As System.Windows.Forms.DataGridView
    Friend WithEvents IPAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CameraName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CommsMode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CommsSettings As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ScanNetworkRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SpecifyIPAddressRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents IPAddress4Text As System.Windows.Forms.TextBox
    Friend WithEvents IPAddress3Text As System.Windows.Forms.TextBox
    Friend WithEvents IPAddress2Text As System.Windows.Forms.TextBox
    Friend WithEvents IPAddress1Text As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ListIPDevicesButton As System.Windows.Forms.Button
    Friend WithEvents ServicePassword As System.Windows.Forms.TextBox
    Friend WithEvents Password As System.Windows.Forms.Label
End Class
