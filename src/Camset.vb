Partial Public Class Camset
    Inherits System.Windows.Forms.Form

#Region "Initialize Component"
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Camset))
        Me.SerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.UsbReadTimer = New System.Windows.Forms.Timer(Me.components)
        Me.KeyboardControlTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BootMessage = New System.Windows.Forms.TextBox()
        Me.ConfigureMicCommsButton = New System.Windows.Forms.Button()
        Me.ProtocolList = New System.Windows.Forms.ComboBox()
        Me.CamsetBaudRateList = New System.Windows.Forms.ComboBox()
        Me.CommPortList = New System.Windows.Forms.ComboBox()
        Me.MicModelList = New System.Windows.Forms.ComboBox()
        Me.StatusReceive = New System.Windows.Forms.StatusStrip()
        Me.ReceiveStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusTransmit = New System.Windows.Forms.StatusStrip()
        Me.TransmitStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.KalatelWheelTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CamsetActivePanel = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.BoschLogo = New System.Windows.Forms.PictureBox()
        Me.ShowVideoButton = New System.Windows.Forms.Button()
        Me.DisconnectIPDeviceButton = New System.Windows.Forms.Button()
        Me.CurrentIPAddressText = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SiteText = New System.Windows.Forms.TextBox()
        Me.SiteLabel = New System.Windows.Forms.Label()
        Me.CurrentAddress = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox46 = New System.Windows.Forms.GroupBox()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResetMICToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetUniversalCamSetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandardControlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PTZControlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgramMICToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PresetsAndToursToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuickStartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.GeneralControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CameraModuleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IRLowlightSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlarmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrivacyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThermalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SonySetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.DefaultLoaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerialNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrushedMotorParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReMapPelcoAuxiliaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagnosticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowBootMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunSelfDiagnosisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.CommunicationsTestingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataMonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MotorTestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RotationalAnalyserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MICStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvancedSetupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Privacy3CalibrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Privacy4CalibrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.SendCustomCommandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BootSetupMenuExplorerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EEPROMCopierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UniversalCamsetHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutContactToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.StatusReceive.SuspendLayout()
        Me.StatusTransmit.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.BoschLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox46.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'SerialPort
        '
        Me.SerialPort.ReadBufferSize = 20000
        '
        'SaveDialog
        '
        Me.SaveDialog.DefaultExt = "xml"
        '
        'OpenDialog
        '
        Me.OpenDialog.DefaultExt = "xml"
        Me.OpenDialog.FileName = "OpenFileDialog1"
        '
        'UsbReadTimer
        '
        Me.UsbReadTimer.Interval = 1
        '
        'BootMessage
        '
        Me.BootMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.BootMessage.Location = New System.Drawing.Point(5, 20)
        Me.BootMessage.Multiline = True
        Me.BootMessage.Name = "BootMessage"
        Me.BootMessage.Size = New System.Drawing.Size(205, 195)
        Me.BootMessage.TabIndex = 0
        Me.ToolTip.SetToolTip(Me.BootMessage, "This window displays the boot messages sent from a Mic when it is powered up.")
        '
        'ConfigureMicCommsButton
        '
        Me.ConfigureMicCommsButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ConfigureMicCommsButton.Location = New System.Drawing.Point(10, 45)
        Me.ConfigureMicCommsButton.Name = "ConfigureMicCommsButton"
        Me.ConfigureMicCommsButton.Size = New System.Drawing.Size(195, 23)
        Me.ConfigureMicCommsButton.TabIndex = 2
        Me.ConfigureMicCommsButton.Text = "Configure MIC Communications"
        Me.ToolTip.SetToolTip(Me.ConfigureMicCommsButton, "Change MIC Address, Baud Rate, and Protocol.")
        Me.ConfigureMicCommsButton.UseVisualStyleBackColor = False
        '
        'ProtocolList
        '
        Me.ProtocolList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProtocolList.FormattingEnabled = True
        Me.ProtocolList.Items.AddRange(New Object() {"AD", "Bosch", "FV", "Kalatel", "Mirilio", "Panasonic", "Pelco D", "Pelco P", "Photoscan", "VCL", "Vicon"})
        Me.ProtocolList.Location = New System.Drawing.Point(105, 20)
        Me.ProtocolList.MaxDropDownItems = 20
        Me.ProtocolList.Name = "ProtocolList"
        Me.ProtocolList.Size = New System.Drawing.Size(100, 21)
        Me.ProtocolList.TabIndex = 0
        Me.ToolTip.SetToolTip(Me.ProtocolList, "Set the protocol that commands are sent using.")
        '
        'CamsetBaudRateList
        '
        Me.CamsetBaudRateList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CamsetBaudRateList.FormattingEnabled = True
        Me.CamsetBaudRateList.Location = New System.Drawing.Point(105, 45)
        Me.CamsetBaudRateList.MaxDropDownItems = 20
        Me.CamsetBaudRateList.Name = "CamsetBaudRateList"
        Me.CamsetBaudRateList.Size = New System.Drawing.Size(100, 21)
        Me.CamsetBaudRateList.TabIndex = 1
        Me.ToolTip.SetToolTip(Me.CamsetBaudRateList, "This is the baud rate at which messages are sent from cam-set.")
        '
        'CommPortList
        '
        Me.CommPortList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CommPortList.FormattingEnabled = True
        Me.CommPortList.Location = New System.Drawing.Point(105, 95)
        Me.CommPortList.MaxDropDownItems = 20
        Me.CommPortList.Name = "CommPortList"
        Me.CommPortList.Size = New System.Drawing.Size(100, 21)
        Me.CommPortList.TabIndex = 3
        Me.ToolTip.SetToolTip(Me.CommPortList, "Select the comm. port or USB device to which the MIC is connected.")
        '
        'MicModelList
        '
        Me.MicModelList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MicModelList.FormattingEnabled = True
        Me.MicModelList.Items.AddRange(New Object() {"500", "300/400/440", "412"})
        Me.MicModelList.Location = New System.Drawing.Point(105, 70)
        Me.MicModelList.MaxDropDownItems = 20
        Me.MicModelList.Name = "MicModelList"
        Me.MicModelList.Size = New System.Drawing.Size(100, 21)
        Me.MicModelList.TabIndex = 2
        Me.ToolTip.SetToolTip(Me.MicModelList, "Select the model no. of your MIC")
        '
        'StatusReceive
        '
        Me.StatusReceive.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReceiveStatusLabel})
        Me.StatusReceive.Location = New System.Drawing.Point(0, 579)
        Me.StatusReceive.Name = "StatusReceive"
        Me.StatusReceive.Size = New System.Drawing.Size(839, 22)
        Me.StatusReceive.TabIndex = 9
        Me.StatusReceive.Text = "StatusStrip1"
        '
        'ReceiveStatusLabel
        '
        Me.ReceiveStatusLabel.AutoSize = False
        Me.ReceiveStatusLabel.BackColor = System.Drawing.Color.White
        Me.ReceiveStatusLabel.Name = "ReceiveStatusLabel"
        Me.ReceiveStatusLabel.Size = New System.Drawing.Size(824, 17)
        Me.ReceiveStatusLabel.Spring = True
        Me.ReceiveStatusLabel.Text = "Receive :: "
        Me.ReceiveStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusTransmit
        '
        Me.StatusTransmit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TransmitStatusLabel})
        Me.StatusTransmit.Location = New System.Drawing.Point(0, 557)
        Me.StatusTransmit.Name = "StatusTransmit"
        Me.StatusTransmit.Size = New System.Drawing.Size(839, 22)
        Me.StatusTransmit.TabIndex = 10
        Me.StatusTransmit.Text = "StatusStrip2"
        '
        'TransmitStatusLabel
        '
        Me.TransmitStatusLabel.AutoSize = False
        Me.TransmitStatusLabel.BackColor = System.Drawing.Color.White
        Me.TransmitStatusLabel.Name = "TransmitStatusLabel"
        Me.TransmitStatusLabel.Size = New System.Drawing.Size(824, 17)
        Me.TransmitStatusLabel.Spring = True
        Me.TransmitStatusLabel.Text = "Transmit :: "
        Me.TransmitStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CamsetActivePanel
        '
        Me.CamsetActivePanel.Location = New System.Drawing.Point(225, 30)
        Me.CamsetActivePanel.Name = "CamsetActivePanel"
        Me.CamsetActivePanel.Size = New System.Drawing.Size(610, 525)
        Me.CamsetActivePanel.TabIndex = 3
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.BoschLogo)
        Me.GroupBox4.Controls.Add(Me.ShowVideoButton)
        Me.GroupBox4.Controls.Add(Me.DisconnectIPDeviceButton)
        Me.GroupBox4.Controls.Add(Me.CurrentIPAddressText)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.MicModelList)
        Me.GroupBox4.Controls.Add(Me.Label67)
        Me.GroupBox4.Controls.Add(Me.CommPortList)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.CamsetBaudRateList)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.ProtocolList)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 335)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(215, 215)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Cam-set Settings"
        '
        'BoschLogo
        '
        Me.BoschLogo.Image = CType(resources.GetObject("BoschLogo.Image"), System.Drawing.Image)
        Me.BoschLogo.InitialImage = My.Resources.Resources.BoschLogo
        Me.BoschLogo.Location = New System.Drawing.Point(20, 160)
        Me.BoschLogo.Name = "BoschLogo"
        Me.BoschLogo.Size = New System.Drawing.Size(45, 45)
        Me.BoschLogo.TabIndex = 22
        Me.BoschLogo.TabStop = False
        '
        'ShowVideoButton
        '
        Me.ShowVideoButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ShowVideoButton.Enabled = False
        Me.ShowVideoButton.Location = New System.Drawing.Point(85, 180)
        Me.ShowVideoButton.Name = "ShowVideoButton"
        Me.ShowVideoButton.Size = New System.Drawing.Size(120, 23)
        Me.ShowVideoButton.TabIndex = 20
        Me.ShowVideoButton.Text = "Show Video"
        Me.ShowVideoButton.UseVisualStyleBackColor = False
        '
        'DisconnectIPDeviceButton
        '
        Me.DisconnectIPDeviceButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DisconnectIPDeviceButton.Enabled = False
        Me.DisconnectIPDeviceButton.Location = New System.Drawing.Point(85, 155)
        Me.DisconnectIPDeviceButton.Name = "DisconnectIPDeviceButton"
        Me.DisconnectIPDeviceButton.Size = New System.Drawing.Size(120, 23)
        Me.DisconnectIPDeviceButton.TabIndex = 6
        Me.DisconnectIPDeviceButton.Text = "Disconnect IP Device"
        Me.DisconnectIPDeviceButton.UseVisualStyleBackColor = False
        '
        'CurrentIPAddressText
        '
        Me.CurrentIPAddressText.Location = New System.Drawing.Point(105, 130)
        Me.CurrentIPAddressText.Name = "CurrentIPAddressText"
        Me.CurrentIPAddressText.ReadOnly = True
        Me.CurrentIPAddressText.Size = New System.Drawing.Size(100, 20)
        Me.CurrentIPAddressText.TabIndex = 4
        Me.CurrentIPAddressText.Text = "Not Connected"
        Me.CurrentIPAddressText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(5, 135)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(58, 13)
        Me.Label41.TabIndex = 19
        Me.Label41.Text = "IP Address"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(5, 75)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(58, 13)
        Me.Label67.TabIndex = 18
        Me.Label67.Text = "MIC Model"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Comm Port"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Cam-set Baud Rate"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Cam-set Protocol"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.SiteText)
        Me.GroupBox1.Controls.Add(Me.SiteLabel)
        Me.GroupBox1.Controls.Add(Me.ConfigureMicCommsButton)
        Me.GroupBox1.Controls.Add(Me.CurrentAddress)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 255)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(215, 75)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "MIC Settings"
        '
        'SiteText
        '
        Me.SiteText.Location = New System.Drawing.Point(41, 20)
        Me.SiteText.Name = "SiteText"
        Me.SiteText.Size = New System.Drawing.Size(40, 20)
        Me.SiteText.TabIndex = 15
        Me.SiteText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SiteLabel
        '
        Me.SiteLabel.AutoSize = True
        Me.SiteLabel.Location = New System.Drawing.Point(11, 24)
        Me.SiteLabel.Name = "SiteLabel"
        Me.SiteLabel.Size = New System.Drawing.Size(25, 13)
        Me.SiteLabel.TabIndex = 14
        Me.SiteLabel.Text = "Site"
        '
        'CurrentAddress
        '
        Me.CurrentAddress.Location = New System.Drawing.Point(165, 20)
        Me.CurrentAddress.Name = "CurrentAddress"
        Me.CurrentAddress.Size = New System.Drawing.Size(40, 20)
        Me.CurrentAddress.TabIndex = 0
        Me.CurrentAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(95, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "MIC Address"
        '
        'GroupBox46
        '
        Me.GroupBox46.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GroupBox46.Controls.Add(Me.BootMessage)
        Me.GroupBox46.Location = New System.Drawing.Point(4, 30)
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Size = New System.Drawing.Size(215, 220)
        Me.GroupBox46.TabIndex = 0
        Me.GroupBox46.TabStop = False
        Me.GroupBox46.Text = "Boot Messages"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreferencesToolStripMenuItem, Me.ToolStripSeparator2, Me.ResetMICToolStripMenuItem, Me.ResetUniversalCamSetToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'PreferencesToolStripMenuItem
        '
        Me.PreferencesToolStripMenuItem.Name = "PreferencesToolStripMenuItem"
        Me.PreferencesToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.PreferencesToolStripMenuItem.Text = "Preferences"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(190, 6)
        '
        'ResetMICToolStripMenuItem
        '
        Me.ResetMICToolStripMenuItem.Name = "ResetMICToolStripMenuItem"
        Me.ResetMICToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.ResetMICToolStripMenuItem.Text = "Reset MIC"
        '
        'ResetUniversalCamSetToolStripMenuItem
        '
        Me.ResetUniversalCamSetToolStripMenuItem.Name = "ResetUniversalCamSetToolStripMenuItem"
        Me.ResetUniversalCamSetToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.ResetUniversalCamSetToolStripMenuItem.Text = "Reset Universal Cam-Set"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(190, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'StandardControlsToolStripMenuItem
        '
        Me.StandardControlsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PTZControlsToolStripMenuItem, Me.ProgramMICToolStripMenuItem, Me.PresetsAndToursToolStripMenuItem})
        Me.StandardControlsToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.StandardControlsToolStripMenuItem.Name = "StandardControlsToolStripMenuItem"
        Me.StandardControlsToolStripMenuItem.Size = New System.Drawing.Size(106, 20)
        Me.StandardControlsToolStripMenuItem.Text = "Standard Controls"
        '
        'PTZControlsToolStripMenuItem
        '
        Me.PTZControlsToolStripMenuItem.Name = "PTZControlsToolStripMenuItem"
        Me.PTZControlsToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.PTZControlsToolStripMenuItem.Text = "PTZ Controls + Auxiliaries"
        '
        'ProgramMICToolStripMenuItem
        '
        Me.ProgramMICToolStripMenuItem.Name = "ProgramMICToolStripMenuItem"
        Me.ProgramMICToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ProgramMICToolStripMenuItem.Text = "MIC Protocol Programming"
        '
        'PresetsAndToursToolStripMenuItem
        '
        Me.PresetsAndToursToolStripMenuItem.Name = "PresetsAndToursToolStripMenuItem"
        Me.PresetsAndToursToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.PresetsAndToursToolStripMenuItem.Text = "Presets and Tours"
        '
        'SetupsToolStripMenuItem
        '
        Me.SetupsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QuickStartToolStripMenuItem, Me.ToolStripSeparator3, Me.GeneralControlToolStripMenuItem, Me.CameraModuleToolStripMenuItem, Me.IRLowlightSettingsToolStripMenuItem, Me.AlarmToolStripMenuItem, Me.PrivacyToolStripMenuItem, Me.CaptionsToolStripMenuItem, Me.ThermalToolStripMenuItem, Me.SonySetToolStripMenuItem, Me.ToolStripSeparator4, Me.DefaultLoaderToolStripMenuItem, Me.SerialNumberToolStripMenuItem, Me.BrushedMotorParametersToolStripMenuItem, Me.ReMapPelcoAuxiliaryToolStripMenuItem})
        Me.SetupsToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.SetupsToolStripMenuItem.Name = "SetupsToolStripMenuItem"
        Me.SetupsToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.SetupsToolStripMenuItem.Text = "Settings"
        '
        'QuickStartToolStripMenuItem
        '
        Me.QuickStartToolStripMenuItem.Name = "QuickStartToolStripMenuItem"
        Me.QuickStartToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.QuickStartToolStripMenuItem.Text = "Quick Start"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(199, 6)
        '
        'GeneralControlToolStripMenuItem
        '
        Me.GeneralControlToolStripMenuItem.Name = "GeneralControlToolStripMenuItem"
        Me.GeneralControlToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.GeneralControlToolStripMenuItem.Text = "General Control"
        '
        'CameraModuleToolStripMenuItem
        '
        Me.CameraModuleToolStripMenuItem.Name = "CameraModuleToolStripMenuItem"
        Me.CameraModuleToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.CameraModuleToolStripMenuItem.Text = "Camera Module"
        '
        'IRLowlightSettingsToolStripMenuItem
        '
        Me.IRLowlightSettingsToolStripMenuItem.Name = "IRLowlightSettingsToolStripMenuItem"
        Me.IRLowlightSettingsToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.IRLowlightSettingsToolStripMenuItem.Text = "IR / Lowlight"
        '
        'AlarmToolStripMenuItem
        '
        Me.AlarmToolStripMenuItem.Name = "AlarmToolStripMenuItem"
        Me.AlarmToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.AlarmToolStripMenuItem.Text = "Alarm"
        '
        'PrivacyToolStripMenuItem
        '
        Me.PrivacyToolStripMenuItem.Name = "PrivacyToolStripMenuItem"
        Me.PrivacyToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.PrivacyToolStripMenuItem.Text = "Privacy"
        '
        'CaptionsToolStripMenuItem
        '
        Me.CaptionsToolStripMenuItem.Name = "CaptionsToolStripMenuItem"
        Me.CaptionsToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.CaptionsToolStripMenuItem.Text = "Captions"
        '
        'ThermalToolStripMenuItem
        '
        Me.ThermalToolStripMenuItem.Name = "ThermalToolStripMenuItem"
        Me.ThermalToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ThermalToolStripMenuItem.Text = "Thermal"
        '
        'SonySetToolStripMenuItem
        '
        Me.SonySetToolStripMenuItem.Name = "SonySetToolStripMenuItem"
        Me.SonySetToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SonySetToolStripMenuItem.Text = "Sony Set"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(199, 6)
        '
        'DefaultLoaderToolStripMenuItem
        '
        Me.DefaultLoaderToolStripMenuItem.Name = "DefaultLoaderToolStripMenuItem"
        Me.DefaultLoaderToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.DefaultLoaderToolStripMenuItem.Text = "Default Loader"
        '
        'SerialNumberToolStripMenuItem
        '
        Me.SerialNumberToolStripMenuItem.Name = "SerialNumberToolStripMenuItem"
        Me.SerialNumberToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SerialNumberToolStripMenuItem.Text = "Serial Number"
        '
        'BrushedMotorParametersToolStripMenuItem
        '
        Me.BrushedMotorParametersToolStripMenuItem.Name = "BrushedMotorParametersToolStripMenuItem"
        Me.BrushedMotorParametersToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.BrushedMotorParametersToolStripMenuItem.Text = "Brushed Motor Parameters"
        '
        'ReMapPelcoAuxiliaryToolStripMenuItem
        '
        Me.ReMapPelcoAuxiliaryToolStripMenuItem.Name = "ReMapPelcoAuxiliaryToolStripMenuItem"
        Me.ReMapPelcoAuxiliaryToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ReMapPelcoAuxiliaryToolStripMenuItem.Text = "ReMap Pelco Auxiliary"
        '
        'DiagnosticsToolStripMenuItem
        '
        Me.DiagnosticsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowBootMessageToolStripMenuItem, Me.RunSelfDiagnosisToolStripMenuItem, Me.ToolStripSeparator5, Me.CommunicationsTestingToolStripMenuItem, Me.DataMonitorToolStripMenuItem, Me.ToolStripSeparator6, Me.MotorTestToolStripMenuItem, Me.RotationalAnalyserToolStripMenuItem, Me.MICStatisticsToolStripMenuItem})
        Me.DiagnosticsToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.DiagnosticsToolStripMenuItem.Name = "DiagnosticsToolStripMenuItem"
        Me.DiagnosticsToolStripMenuItem.Size = New System.Drawing.Size(73, 20)
        Me.DiagnosticsToolStripMenuItem.Text = "Diagnostics"
        '
        'ShowBootMessageToolStripMenuItem
        '
        Me.ShowBootMessageToolStripMenuItem.Name = "ShowBootMessageToolStripMenuItem"
        Me.ShowBootMessageToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ShowBootMessageToolStripMenuItem.Text = "Show Boot Message"
        '
        'RunSelfDiagnosisToolStripMenuItem
        '
        Me.RunSelfDiagnosisToolStripMenuItem.Name = "RunSelfDiagnosisToolStripMenuItem"
        Me.RunSelfDiagnosisToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.RunSelfDiagnosisToolStripMenuItem.Text = "Run Self Diagnosis"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(186, 6)
        '
        'CommunicationsTestingToolStripMenuItem
        '
        Me.CommunicationsTestingToolStripMenuItem.Name = "CommunicationsTestingToolStripMenuItem"
        Me.CommunicationsTestingToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CommunicationsTestingToolStripMenuItem.Text = "Communications Testing"
        '
        'DataMonitorToolStripMenuItem
        '
        Me.DataMonitorToolStripMenuItem.Name = "DataMonitorToolStripMenuItem"
        Me.DataMonitorToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.DataMonitorToolStripMenuItem.Text = "Data Monitor"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(186, 6)
        '
        'MotorTestToolStripMenuItem
        '
        Me.MotorTestToolStripMenuItem.Name = "MotorTestToolStripMenuItem"
        Me.MotorTestToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.MotorTestToolStripMenuItem.Text = "Motor Test"
        '
        'RotationalAnalyserToolStripMenuItem
        '
        Me.RotationalAnalyserToolStripMenuItem.Name = "RotationalAnalyserToolStripMenuItem"
        Me.RotationalAnalyserToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.RotationalAnalyserToolStripMenuItem.Text = "Rotational Analyser"
        '
        'MICStatisticsToolStripMenuItem
        '
        Me.MICStatisticsToolStripMenuItem.Name = "MICStatisticsToolStripMenuItem"
        Me.MICStatisticsToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.MICStatisticsToolStripMenuItem.Text = "MIC Statistics"
        '
        'AdvancedSetupsToolStripMenuItem
        '
        Me.AdvancedSetupsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Privacy3CalibrationToolStripMenuItem, Me.Privacy4CalibrationToolStripMenuItem, Me.ToolStripSeparator7, Me.SendCustomCommandToolStripMenuItem, Me.BootSetupMenuExplorerToolStripMenuItem, Me.EEPROMCopierToolStripMenuItem})
        Me.AdvancedSetupsToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.AdvancedSetupsToolStripMenuItem.Name = "AdvancedSetupsToolStripMenuItem"
        Me.AdvancedSetupsToolStripMenuItem.Size = New System.Drawing.Size(103, 20)
        Me.AdvancedSetupsToolStripMenuItem.Text = "Advanced Setups"
        '
        'Privacy3CalibrationToolStripMenuItem
        '
        Me.Privacy3CalibrationToolStripMenuItem.Name = "Privacy3CalibrationToolStripMenuItem"
        Me.Privacy3CalibrationToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.Privacy3CalibrationToolStripMenuItem.Text = "Privacy 3 Calibration : MIC400"
        '
        'Privacy4CalibrationToolStripMenuItem
        '
        Me.Privacy4CalibrationToolStripMenuItem.Name = "Privacy4CalibrationToolStripMenuItem"
        Me.Privacy4CalibrationToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.Privacy4CalibrationToolStripMenuItem.Text = "Privacy 4 Calibration : MIC500"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(216, 6)
        '
        'SendCustomCommandToolStripMenuItem
        '
        Me.SendCustomCommandToolStripMenuItem.Name = "SendCustomCommandToolStripMenuItem"
        Me.SendCustomCommandToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.SendCustomCommandToolStripMenuItem.Text = "Send Custom Command"
        '
        'BootSetupMenuExplorerToolStripMenuItem
        '
        Me.BootSetupMenuExplorerToolStripMenuItem.Name = "BootSetupMenuExplorerToolStripMenuItem"
        Me.BootSetupMenuExplorerToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.BootSetupMenuExplorerToolStripMenuItem.Text = "Boot Setup Menu Explorer"
        '
        'EEPROMCopierToolStripMenuItem
        '
        Me.EEPROMCopierToolStripMenuItem.Name = "EEPROMCopierToolStripMenuItem"
        Me.EEPROMCopierToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.EEPROMCopierToolStripMenuItem.Text = "EEPROM Copier"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UniversalCamsetHelpToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutContactToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem})
        Me.HelpToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'UniversalCamsetHelpToolStripMenuItem
        '
        Me.UniversalCamsetHelpToolStripMenuItem.Name = "UniversalCamsetHelpToolStripMenuItem"
        Me.UniversalCamsetHelpToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.UniversalCamsetHelpToolStripMenuItem.Text = "Universal Cam-set Help"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(182, 6)
        '
        'AboutContactToolStripMenuItem
        '
        Me.AboutContactToolStripMenuItem.Name = "AboutContactToolStripMenuItem"
        Me.AboutContactToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.AboutContactToolStripMenuItem.Text = "About and Contact"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for Updates"
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.StandardControlsToolStripMenuItem, Me.SetupsToolStripMenuItem, Me.DiagnosticsToolStripMenuItem, Me.AdvancedSetupsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(839, 24)
        Me.MenuStrip.TabIndex = 13
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'Camset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(839, 601)
        Me.Controls.Add(Me.CamsetActivePanel)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.GroupBox46)
        Me.Controls.Add(Me.StatusTransmit)
        Me.Controls.Add(Me.StatusReceive)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximumSize = New System.Drawing.Size(845, 633)
        Me.MinimumSize = New System.Drawing.Size(845, 633)
        Me.Name = "Camset"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bosch :: Universal Camera Setup Software :: Cam-set "
        Me.StatusReceive.ResumeLayout(false)
        Me.StatusReceive.PerformLayout
        Me.StatusTransmit.ResumeLayout(false)
        Me.StatusTransmit.PerformLayout
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        CType(Me.BoschLogo,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.GroupBox46.ResumeLayout(false)
        Me.GroupBox46.PerformLayout
        Me.MenuStrip.ResumeLayout(false)
        Me.MenuStrip.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
#End Region

End Class
