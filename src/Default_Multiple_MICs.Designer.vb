<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Default_Multiple_MICs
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Default_Multiple_MICs))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.AddressRangeRadioButton = New System.Windows.Forms.RadioButton()
        Me.MultipleIPRadioButton = New System.Windows.Forms.RadioButton()
        Me.UploadDefaultsApplyButton = New System.Windows.Forms.Button()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.AddressRangeTextBox = New System.Windows.Forms.TextBox()
        Me.MultipleIPSelectAllCheckBox = New System.Windows.Forms.CheckBox()
        Me.MultipleIPDefaultAddressRangeTextBox = New System.Windows.Forms.TextBox()
        Me.MultipleIPDefaultAddressRangeButton = New System.Windows.Forms.Button()
        Me.MultipleIPRefreshListButton = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.IPDeviceGridView = New System.Windows.Forms.DataGridView()
        Me.UseIPAddress = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IPAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressRange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UploadMultipleStopButton = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.UploadDefaultsStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.UploadDefaultsCancelButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.IPDeviceGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AddressRangeRadioButton
        '
        Me.AddressRangeRadioButton.AutoSize = True
        Me.AddressRangeRadioButton.Checked = True
        Me.AddressRangeRadioButton.Location = New System.Drawing.Point(10, 10)
        Me.AddressRangeRadioButton.Name = "AddressRangeRadioButton"
        Me.AddressRangeRadioButton.Size = New System.Drawing.Size(98, 17)
        Me.AddressRangeRadioButton.TabIndex = 0
        Me.AddressRangeRadioButton.TabStop = True
        Me.AddressRangeRadioButton.Text = "Address Range"
        Me.ToolTip1.SetToolTip(Me.AddressRangeRadioButton, "Enter in a range of addresses for the current Universal Cam-set settings to be up" & _
                "loaded to using the current comms connection")
        Me.AddressRangeRadioButton.UseVisualStyleBackColor = True
        '
        'MultipleIPRadioButton
        '
        Me.MultipleIPRadioButton.AutoSize = True
        Me.MultipleIPRadioButton.Location = New System.Drawing.Point(10, 65)
        Me.MultipleIPRadioButton.Name = "MultipleIPRadioButton"
        Me.MultipleIPRadioButton.Size = New System.Drawing.Size(116, 17)
        Me.MultipleIPRadioButton.TabIndex = 1
        Me.MultipleIPRadioButton.Text = "Multiple IP Devices"
        Me.ToolTip1.SetToolTip(Me.MultipleIPRadioButton, "Specify an address range for each connected compatible IP device to upload Univer" & _
                "sal Cam-sets current settings")
        Me.MultipleIPRadioButton.UseVisualStyleBackColor = True
        '
        'UploadDefaultsApplyButton
        '
        Me.UploadDefaultsApplyButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UploadDefaultsApplyButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UploadDefaultsApplyButton.Location = New System.Drawing.Point(365, 5)
        Me.UploadDefaultsApplyButton.Name = "UploadDefaultsApplyButton"
        Me.UploadDefaultsApplyButton.Size = New System.Drawing.Size(65, 23)
        Me.UploadDefaultsApplyButton.TabIndex = 3
        Me.UploadDefaultsApplyButton.Text = "Apply"
        Me.ToolTip1.SetToolTip(Me.UploadDefaultsApplyButton, "Upload Universal Cam-set settings to the specified MICs and then close the window" & _
                "")
        Me.UploadDefaultsApplyButton.UseVisualStyleBackColor = False
        '
        'Label138
        '
        Me.Label138.Location = New System.Drawing.Point(150, 15)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(360, 60)
        Me.Label138.TabIndex = 4
        Me.Label138.Text = resources.GetString("Label138.Text")
        '
        'AddressRangeTextBox
        '
        Me.AddressRangeTextBox.Location = New System.Drawing.Point(25, 30)
        Me.AddressRangeTextBox.Name = "AddressRangeTextBox"
        Me.AddressRangeTextBox.Size = New System.Drawing.Size(115, 20)
        Me.AddressRangeTextBox.TabIndex = 2
        '
        'MultipleIPSelectAllCheckBox
        '
        Me.MultipleIPSelectAllCheckBox.AutoSize = True
        Me.MultipleIPSelectAllCheckBox.Location = New System.Drawing.Point(180, 88)
        Me.MultipleIPSelectAllCheckBox.Name = "MultipleIPSelectAllCheckBox"
        Me.MultipleIPSelectAllCheckBox.Size = New System.Drawing.Size(70, 17)
        Me.MultipleIPSelectAllCheckBox.TabIndex = 6
        Me.MultipleIPSelectAllCheckBox.Text = "Select All"
        Me.MultipleIPSelectAllCheckBox.UseVisualStyleBackColor = True
        '
        'MultipleIPDefaultAddressRangeTextBox
        '
        Me.MultipleIPDefaultAddressRangeTextBox.Location = New System.Drawing.Point(260, 86)
        Me.MultipleIPDefaultAddressRangeTextBox.Name = "MultipleIPDefaultAddressRangeTextBox"
        Me.MultipleIPDefaultAddressRangeTextBox.Size = New System.Drawing.Size(95, 20)
        Me.MultipleIPDefaultAddressRangeTextBox.TabIndex = 7
        '
        'MultipleIPDefaultAddressRangeButton
        '
        Me.MultipleIPDefaultAddressRangeButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MultipleIPDefaultAddressRangeButton.Location = New System.Drawing.Point(360, 85)
        Me.MultipleIPDefaultAddressRangeButton.Name = "MultipleIPDefaultAddressRangeButton"
        Me.MultipleIPDefaultAddressRangeButton.Size = New System.Drawing.Size(150, 23)
        Me.MultipleIPDefaultAddressRangeButton.TabIndex = 8
        Me.MultipleIPDefaultAddressRangeButton.Text = "Set Default Address Range"
        Me.MultipleIPDefaultAddressRangeButton.UseVisualStyleBackColor = False
        '
        'MultipleIPRefreshListButton
        '
        Me.MultipleIPRefreshListButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MultipleIPRefreshListButton.Location = New System.Drawing.Point(25, 85)
        Me.MultipleIPRefreshListButton.Name = "MultipleIPRefreshListButton"
        Me.MultipleIPRefreshListButton.Size = New System.Drawing.Size(135, 23)
        Me.MultipleIPRefreshListButton.TabIndex = 9
        Me.MultipleIPRefreshListButton.Text = "List Conected IP Devices"
        Me.MultipleIPRefreshListButton.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.AddressRangeRadioButton)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label138)
        Me.SplitContainer1.Panel1.Controls.Add(Me.MultipleIPRefreshListButton)
        Me.SplitContainer1.Panel1.Controls.Add(Me.MultipleIPDefaultAddressRangeTextBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.MultipleIPSelectAllCheckBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.MultipleIPRadioButton)
        Me.SplitContainer1.Panel1.Controls.Add(Me.AddressRangeTextBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.MultipleIPDefaultAddressRangeButton)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(514, 458)
        Me.SplitContainer1.SplitterDistance = 120
        Me.SplitContainer1.TabIndex = 10
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.IPDeviceGridView)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.UploadMultipleStopButton)
        Me.SplitContainer2.Panel2.Controls.Add(Me.StatusStrip1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.UploadDefaultsCancelButton)
        Me.SplitContainer2.Panel2.Controls.Add(Me.UploadDefaultsApplyButton)
        Me.SplitContainer2.Size = New System.Drawing.Size(514, 334)
        Me.SplitContainer2.SplitterDistance = 278
        Me.SplitContainer2.TabIndex = 6
        '
        'IPDeviceGridView
        '
        Me.IPDeviceGridView.AllowUserToAddRows = False
        Me.IPDeviceGridView.AllowUserToDeleteRows = False
        Me.IPDeviceGridView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.IPDeviceGridView.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(201, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.IPDeviceGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.IPDeviceGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.IPDeviceGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.UseIPAddress, Me.IPAddress, Me.DeviceName, Me.AddressRange})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.IPDeviceGridView.DefaultCellStyle = DataGridViewCellStyle5
        Me.IPDeviceGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IPDeviceGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.IPDeviceGridView.Location = New System.Drawing.Point(0, 0)
        Me.IPDeviceGridView.Name = "IPDeviceGridView"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.IPDeviceGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.IPDeviceGridView.RowHeadersVisible = False
        Me.IPDeviceGridView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.IPDeviceGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.IPDeviceGridView.Size = New System.Drawing.Size(514, 278)
        Me.IPDeviceGridView.TabIndex = 6
        '
        'UseIPAddress
        '
        Me.UseIPAddress.FillWeight = 10.0!
        Me.UseIPAddress.HeaderText = "Set"
        Me.UseIPAddress.Name = "UseIPAddress"
        Me.UseIPAddress.Width = 25
        '
        'IPAddress
        '
        Me.IPAddress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IPAddress.DefaultCellStyle = DataGridViewCellStyle2
        Me.IPAddress.FillWeight = 32.14!
        Me.IPAddress.HeaderText = "IP Address"
        Me.IPAddress.Name = "IPAddress"
        Me.IPAddress.ReadOnly = True
        '
        'DeviceName
        '
        Me.DeviceName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DeviceName.DefaultCellStyle = DataGridViewCellStyle3
        Me.DeviceName.FillWeight = 32.14!
        Me.DeviceName.HeaderText = "Device Name"
        Me.DeviceName.Name = "DeviceName"
        Me.DeviceName.ReadOnly = True
        '
        'AddressRange
        '
        Me.AddressRange.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.NullValue = Nothing
        Me.AddressRange.DefaultCellStyle = DataGridViewCellStyle4
        Me.AddressRange.FillWeight = 32.14!
        Me.AddressRange.HeaderText = "Address Range"
        Me.AddressRange.Name = "AddressRange"
        '
        'UploadMultipleStopButton
        '
        Me.UploadMultipleStopButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UploadMultipleStopButton.Location = New System.Drawing.Point(295, 5)
        Me.UploadMultipleStopButton.Name = "UploadMultipleStopButton"
        Me.UploadMultipleStopButton.Size = New System.Drawing.Size(65, 23)
        Me.UploadMultipleStopButton.TabIndex = 6
        Me.UploadMultipleStopButton.Text = "Stop"
        Me.UploadMultipleStopButton.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UploadDefaultsStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 30)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(514, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'UploadDefaultsStatusLabel
        '
        Me.UploadDefaultsStatusLabel.BackColor = System.Drawing.Color.White
        Me.UploadDefaultsStatusLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.UploadDefaultsStatusLabel.Name = "UploadDefaultsStatusLabel"
        Me.UploadDefaultsStatusLabel.Size = New System.Drawing.Size(499, 17)
        Me.UploadDefaultsStatusLabel.Spring = True
        Me.UploadDefaultsStatusLabel.Text = "Press Apply to Upload Defaults"
        Me.UploadDefaultsStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UploadDefaultsCancelButton
        '
        Me.UploadDefaultsCancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UploadDefaultsCancelButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UploadDefaultsCancelButton.Location = New System.Drawing.Point(435, 5)
        Me.UploadDefaultsCancelButton.Name = "UploadDefaultsCancelButton"
        Me.UploadDefaultsCancelButton.Size = New System.Drawing.Size(65, 23)
        Me.UploadDefaultsCancelButton.TabIndex = 4
        Me.UploadDefaultsCancelButton.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.UploadDefaultsCancelButton, "Close the window without loading any defaults")
        Me.UploadDefaultsCancelButton.UseVisualStyleBackColor = False
        '
        'Default_Multiple_MICs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(514, 458)
        Me.Controls.Add(Me.SplitContainer1)
        Me.MinimumSize = New System.Drawing.Size(522, 460)
        Me.Name = "Default_Multiple_MICs"
        Me.Text = "Upload Defaults to Multiple MIC Series Cameras"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.IPDeviceGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AddressRangeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents MultipleIPRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents UploadDefaultsApplyButton As System.Windows.Forms.Button
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents AddressRangeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MultipleIPSelectAllCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MultipleIPDefaultAddressRangeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MultipleIPDefaultAddressRangeButton As System.Windows.Forms.Button
    Friend WithEvents MultipleIPRefreshListButton As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents IPDeviceGridView As System.Windows.Forms.DataGridView
    Friend WithEvents UploadDefaultsCancelButton As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents UploadDefaultsStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents UseIPAddress As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IPAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AddressRange As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents UploadMultipleStopButton As System.Windows.Forms.Button
End Class
