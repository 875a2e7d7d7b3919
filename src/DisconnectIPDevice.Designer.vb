<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DisconnectIPDevice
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CurrentCommsMode = New System.Windows.Forms.Label
        Me.CurrentSerialProtocol = New System.Windows.Forms.Label
        Me.CurrentPortFunction = New System.Windows.Forms.Label
        Me.CurrentDataBits = New System.Windows.Forms.Label
        Me.CurrentStopBits = New System.Windows.Forms.Label
        Me.CurrentParity = New System.Windows.Forms.Label
        Me.CurrentBaud = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ManualSetupFrame = New System.Windows.Forms.GroupBox
        Me.ManualCommsModeCombo = New System.Windows.Forms.ComboBox
        Me.ManualSerialFunctionCombo = New System.Windows.Forms.ComboBox
        Me.ManualPortFunctionCombo = New System.Windows.Forms.ComboBox
        Me.ManualStopBitsCombo = New System.Windows.Forms.ComboBox
        Me.ManualDataBitsCombo = New System.Windows.Forms.ComboBox
        Me.ManualParityCombo = New System.Windows.Forms.ComboBox
        Me.ManualBaudCombo = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.CancelDisconnectButton = New System.Windows.Forms.Button
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.ManualSetupRadio = New System.Windows.Forms.RadioButton
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.PreviousBaud = New System.Windows.Forms.Label
        Me.PreviousParity = New System.Windows.Forms.Label
        Me.PreviousStopBits = New System.Windows.Forms.Label
        Me.PreviousDataBits = New System.Windows.Forms.Label
        Me.PreviousPortFunction = New System.Windows.Forms.Label
        Me.PreviousSerialProtocol = New System.Windows.Forms.Label
        Me.PreviousCommsMode = New System.Windows.Forms.Label
        Me.PreviousSetupFrame = New System.Windows.Forms.GroupBox
        Me.PreviousSetupRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.ManualSetupFrame.SuspendLayout()
        Me.PreviousSetupFrame.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CurrentCommsMode)
        Me.GroupBox1.Controls.Add(Me.CurrentSerialProtocol)
        Me.GroupBox1.Controls.Add(Me.CurrentPortFunction)
        Me.GroupBox1.Controls.Add(Me.CurrentDataBits)
        Me.GroupBox1.Controls.Add(Me.CurrentStopBits)
        Me.GroupBox1.Controls.Add(Me.CurrentParity)
        Me.GroupBox1.Controls.Add(Me.CurrentBaud)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(215, 165)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Current Settings"
        '
        'CurrentCommsMode
        '
        Me.CurrentCommsMode.AutoSize = True
        Me.CurrentCommsMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentCommsMode.Location = New System.Drawing.Point(100, 145)
        Me.CurrentCommsMode.Name = "CurrentCommsMode"
        Me.CurrentCommsMode.Size = New System.Drawing.Size(14, 13)
        Me.CurrentCommsMode.TabIndex = 15
        Me.CurrentCommsMode.Text = "A"
        '
        'CurrentSerialProtocol
        '
        Me.CurrentSerialProtocol.AutoSize = True
        Me.CurrentSerialProtocol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentSerialProtocol.Location = New System.Drawing.Point(100, 125)
        Me.CurrentSerialProtocol.Name = "CurrentSerialProtocol"
        Me.CurrentSerialProtocol.Size = New System.Drawing.Size(14, 13)
        Me.CurrentSerialProtocol.TabIndex = 14
        Me.CurrentSerialProtocol.Text = "A"
        '
        'CurrentPortFunction
        '
        Me.CurrentPortFunction.AutoSize = True
        Me.CurrentPortFunction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentPortFunction.Location = New System.Drawing.Point(100, 25)
        Me.CurrentPortFunction.Name = "CurrentPortFunction"
        Me.CurrentPortFunction.Size = New System.Drawing.Size(14, 13)
        Me.CurrentPortFunction.TabIndex = 13
        Me.CurrentPortFunction.Text = "A"
        '
        'CurrentDataBits
        '
        Me.CurrentDataBits.AutoSize = True
        Me.CurrentDataBits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentDataBits.Location = New System.Drawing.Point(100, 85)
        Me.CurrentDataBits.Name = "CurrentDataBits"
        Me.CurrentDataBits.Size = New System.Drawing.Size(14, 13)
        Me.CurrentDataBits.TabIndex = 12
        Me.CurrentDataBits.Text = "A"
        '
        'CurrentStopBits
        '
        Me.CurrentStopBits.AutoSize = True
        Me.CurrentStopBits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentStopBits.Location = New System.Drawing.Point(100, 105)
        Me.CurrentStopBits.Name = "CurrentStopBits"
        Me.CurrentStopBits.Size = New System.Drawing.Size(14, 13)
        Me.CurrentStopBits.TabIndex = 11
        Me.CurrentStopBits.Text = "A"
        '
        'CurrentParity
        '
        Me.CurrentParity.AutoSize = True
        Me.CurrentParity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentParity.Location = New System.Drawing.Point(100, 65)
        Me.CurrentParity.Name = "CurrentParity"
        Me.CurrentParity.Size = New System.Drawing.Size(14, 13)
        Me.CurrentParity.TabIndex = 10
        Me.CurrentParity.Text = "A"
        '
        'CurrentBaud
        '
        Me.CurrentBaud.AutoSize = True
        Me.CurrentBaud.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentBaud.Location = New System.Drawing.Point(100, 45)
        Me.CurrentBaud.Name = "CurrentBaud"
        Me.CurrentBaud.Size = New System.Drawing.Size(14, 13)
        Me.CurrentBaud.TabIndex = 9
        Me.CurrentBaud.Text = "A"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(5, 145)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Comms Mode"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 125)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Serial Protocol"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Data Bits"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Port Function"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Stop Bits"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Parity"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Baud Rate"
        '
        'ManualSetupFrame
        '
        Me.ManualSetupFrame.Controls.Add(Me.ManualCommsModeCombo)
        Me.ManualSetupFrame.Controls.Add(Me.ManualSerialFunctionCombo)
        Me.ManualSetupFrame.Controls.Add(Me.ManualPortFunctionCombo)
        Me.ManualSetupFrame.Controls.Add(Me.ManualStopBitsCombo)
        Me.ManualSetupFrame.Controls.Add(Me.ManualDataBitsCombo)
        Me.ManualSetupFrame.Controls.Add(Me.ManualParityCombo)
        Me.ManualSetupFrame.Controls.Add(Me.ManualBaudCombo)
        Me.ManualSetupFrame.Controls.Add(Me.Label36)
        Me.ManualSetupFrame.Controls.Add(Me.Label37)
        Me.ManualSetupFrame.Controls.Add(Me.Label39)
        Me.ManualSetupFrame.Controls.Add(Me.Label38)
        Me.ManualSetupFrame.Controls.Add(Me.Label40)
        Me.ManualSetupFrame.Controls.Add(Me.Label41)
        Me.ManualSetupFrame.Controls.Add(Me.Label42)
        Me.ManualSetupFrame.Location = New System.Drawing.Point(445, 20)
        Me.ManualSetupFrame.Name = "ManualSetupFrame"
        Me.ManualSetupFrame.Size = New System.Drawing.Size(255, 155)
        Me.ManualSetupFrame.TabIndex = 17
        Me.ManualSetupFrame.TabStop = False
        '
        'ManualCommsModeCombo
        '
        Me.ManualCommsModeCombo.FormattingEnabled = True
        Me.ManualCommsModeCombo.Items.AddRange(New Object() {"Full Duplex", "Half Duplex", "Half Duplex (Buffered)"})
        Me.ManualCommsModeCombo.Location = New System.Drawing.Point(110, 130)
        Me.ManualCommsModeCombo.Name = "ManualCommsModeCombo"
        Me.ManualCommsModeCombo.Size = New System.Drawing.Size(140, 21)
        Me.ManualCommsModeCombo.TabIndex = 15
        '
        'ManualSerialFunctionCombo
        '
        Me.ManualSerialFunctionCombo.FormattingEnabled = True
        Me.ManualSerialFunctionCombo.Items.AddRange(New Object() {"RS232", "RS485 / 422"})
        Me.ManualSerialFunctionCombo.Location = New System.Drawing.Point(110, 110)
        Me.ManualSerialFunctionCombo.Name = "ManualSerialFunctionCombo"
        Me.ManualSerialFunctionCombo.Size = New System.Drawing.Size(140, 21)
        Me.ManualSerialFunctionCombo.TabIndex = 14
        '
        'ManualPortFunctionCombo
        '
        Me.ManualPortFunctionCombo.FormattingEnabled = True
        Me.ManualPortFunctionCombo.Items.AddRange(New Object() {"Terminal", "Transparent", "Sony EVI-D30/31", "Canon VCC1", "Pelco P", "Pelco D", "Bosch Dome", "VT VTP4x", "Panasonic CS850", "Sensormatic", "CBC SMD 12P", "CBC SMD 12PII", "CBC SMD 20P", "Ultrak KD6", "Sony D-100", "MIC 300 IP", "Bosch TC8x00", "Canon VC-C4R", "HSPT"})
        Me.ManualPortFunctionCombo.Location = New System.Drawing.Point(110, 10)
        Me.ManualPortFunctionCombo.Name = "ManualPortFunctionCombo"
        Me.ManualPortFunctionCombo.Size = New System.Drawing.Size(140, 21)
        Me.ManualPortFunctionCombo.TabIndex = 13
        '
        'ManualStopBitsCombo
        '
        Me.ManualStopBitsCombo.FormattingEnabled = True
        Me.ManualStopBitsCombo.Items.AddRange(New Object() {"1", "2"})
        Me.ManualStopBitsCombo.Location = New System.Drawing.Point(110, 90)
        Me.ManualStopBitsCombo.Name = "ManualStopBitsCombo"
        Me.ManualStopBitsCombo.Size = New System.Drawing.Size(140, 21)
        Me.ManualStopBitsCombo.TabIndex = 12
        '
        'ManualDataBitsCombo
        '
        Me.ManualDataBitsCombo.FormattingEnabled = True
        Me.ManualDataBitsCombo.Items.AddRange(New Object() {"8"})
        Me.ManualDataBitsCombo.Location = New System.Drawing.Point(110, 70)
        Me.ManualDataBitsCombo.Name = "ManualDataBitsCombo"
        Me.ManualDataBitsCombo.Size = New System.Drawing.Size(140, 21)
        Me.ManualDataBitsCombo.TabIndex = 11
        '
        'ManualParityCombo
        '
        Me.ManualParityCombo.FormattingEnabled = True
        Me.ManualParityCombo.Items.AddRange(New Object() {"None", "Odd", "Even"})
        Me.ManualParityCombo.Location = New System.Drawing.Point(110, 50)
        Me.ManualParityCombo.Name = "ManualParityCombo"
        Me.ManualParityCombo.Size = New System.Drawing.Size(140, 21)
        Me.ManualParityCombo.TabIndex = 10
        '
        'ManualBaudCombo
        '
        Me.ManualBaudCombo.FormattingEnabled = True
        Me.ManualBaudCombo.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.ManualBaudCombo.Location = New System.Drawing.Point(110, 30)
        Me.ManualBaudCombo.Name = "ManualBaudCombo"
        Me.ManualBaudCombo.Size = New System.Drawing.Size(140, 21)
        Me.ManualBaudCombo.TabIndex = 9
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(10, 135)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(81, 13)
        Me.Label36.TabIndex = 8
        Me.Label36.Text = "Comms Mode"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(10, 115)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(90, 13)
        Me.Label37.TabIndex = 7
        Me.Label37.Text = "Serial Protocol"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(10, 75)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(59, 13)
        Me.Label39.TabIndex = 5
        Me.Label39.Text = "Data Bits"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(10, 15)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(83, 13)
        Me.Label38.TabIndex = 6
        Me.Label38.Text = "Port Function"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(10, 95)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(58, 13)
        Me.Label40.TabIndex = 4
        Me.Label40.Text = "Stop Bits"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(10, 55)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(39, 13)
        Me.Label41.TabIndex = 3
        Me.Label41.Text = "Parity"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(10, 35)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(67, 13)
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "Baud Rate"
        '
        'CancelDisconnectButton
        '
        Me.CancelDisconnectButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelDisconnectButton.Location = New System.Drawing.Point(610, 185)
        Me.CancelDisconnectButton.Name = "CancelDisconnectButton"
        Me.CancelDisconnectButton.Size = New System.Drawing.Size(90, 23)
        Me.CancelDisconnectButton.TabIndex = 18
        Me.CancelDisconnectButton.Text = "Cancel"
        Me.CancelDisconnectButton.UseVisualStyleBackColor = False
        '
        'ApplyButton
        '
        Me.ApplyButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ApplyButton.Location = New System.Drawing.Point(415, 185)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(190, 23)
        Me.ApplyButton.TabIndex = 19
        Me.ApplyButton.Text = "Apply Settings and Disconnect"
        Me.ApplyButton.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(5, 180)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(395, 30)
        Me.Label29.TabIndex = 20
        Me.Label29.Text = "Select the serial port settings for the selected IP device to be used once discon" & _
            "nected from cam-set."
        '
        'ManualSetupRadio
        '
        Me.ManualSetupRadio.AutoSize = True
        Me.ManualSetupRadio.Location = New System.Drawing.Point(455, 5)
        Me.ManualSetupRadio.Name = "ManualSetupRadio"
        Me.ManualSetupRadio.Size = New System.Drawing.Size(91, 17)
        Me.ManualSetupRadio.TabIndex = 1
        Me.ManualSetupRadio.TabStop = True
        Me.ManualSetupRadio.Text = "Manual Setup"
        Me.ManualSetupRadio.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(5, 35)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(67, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Baud Rate"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(5, 55)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(39, 13)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Parity"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(5, 95)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(58, 13)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Stop Bits"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(5, 75)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 13)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Data Bits"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(5, 15)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(83, 13)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "Port Function"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(5, 115)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(90, 13)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "Serial Protocol"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(5, 135)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(81, 13)
        Me.Label22.TabIndex = 8
        Me.Label22.Text = "Comms Mode"
        '
        'PreviousBaud
        '
        Me.PreviousBaud.AutoSize = True
        Me.PreviousBaud.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviousBaud.Location = New System.Drawing.Point(100, 35)
        Me.PreviousBaud.Name = "PreviousBaud"
        Me.PreviousBaud.Size = New System.Drawing.Size(14, 13)
        Me.PreviousBaud.TabIndex = 9
        Me.PreviousBaud.Text = "A"
        '
        'PreviousParity
        '
        Me.PreviousParity.AutoSize = True
        Me.PreviousParity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviousParity.Location = New System.Drawing.Point(100, 55)
        Me.PreviousParity.Name = "PreviousParity"
        Me.PreviousParity.Size = New System.Drawing.Size(14, 13)
        Me.PreviousParity.TabIndex = 10
        Me.PreviousParity.Text = "A"
        '
        'PreviousStopBits
        '
        Me.PreviousStopBits.AutoSize = True
        Me.PreviousStopBits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviousStopBits.Location = New System.Drawing.Point(100, 95)
        Me.PreviousStopBits.Name = "PreviousStopBits"
        Me.PreviousStopBits.Size = New System.Drawing.Size(14, 13)
        Me.PreviousStopBits.TabIndex = 11
        Me.PreviousStopBits.Text = "A"
        '
        'PreviousDataBits
        '
        Me.PreviousDataBits.AutoSize = True
        Me.PreviousDataBits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviousDataBits.Location = New System.Drawing.Point(100, 75)
        Me.PreviousDataBits.Name = "PreviousDataBits"
        Me.PreviousDataBits.Size = New System.Drawing.Size(14, 13)
        Me.PreviousDataBits.TabIndex = 12
        Me.PreviousDataBits.Text = "A"
        '
        'PreviousPortFunction
        '
        Me.PreviousPortFunction.AutoSize = True
        Me.PreviousPortFunction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviousPortFunction.Location = New System.Drawing.Point(100, 15)
        Me.PreviousPortFunction.Name = "PreviousPortFunction"
        Me.PreviousPortFunction.Size = New System.Drawing.Size(14, 13)
        Me.PreviousPortFunction.TabIndex = 13
        Me.PreviousPortFunction.Text = "A"
        '
        'PreviousSerialProtocol
        '
        Me.PreviousSerialProtocol.AutoSize = True
        Me.PreviousSerialProtocol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviousSerialProtocol.Location = New System.Drawing.Point(100, 115)
        Me.PreviousSerialProtocol.Name = "PreviousSerialProtocol"
        Me.PreviousSerialProtocol.Size = New System.Drawing.Size(14, 13)
        Me.PreviousSerialProtocol.TabIndex = 14
        Me.PreviousSerialProtocol.Text = "A"
        '
        'PreviousCommsMode
        '
        Me.PreviousCommsMode.AutoSize = True
        Me.PreviousCommsMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviousCommsMode.Location = New System.Drawing.Point(100, 135)
        Me.PreviousCommsMode.Name = "PreviousCommsMode"
        Me.PreviousCommsMode.Size = New System.Drawing.Size(14, 13)
        Me.PreviousCommsMode.TabIndex = 15
        Me.PreviousCommsMode.Text = "A"
        '
        'PreviousSetupFrame
        '
        Me.PreviousSetupFrame.Controls.Add(Me.PreviousCommsMode)
        Me.PreviousSetupFrame.Controls.Add(Me.PreviousSerialProtocol)
        Me.PreviousSetupFrame.Controls.Add(Me.PreviousPortFunction)
        Me.PreviousSetupFrame.Controls.Add(Me.PreviousDataBits)
        Me.PreviousSetupFrame.Controls.Add(Me.PreviousStopBits)
        Me.PreviousSetupFrame.Controls.Add(Me.PreviousParity)
        Me.PreviousSetupFrame.Controls.Add(Me.PreviousBaud)
        Me.PreviousSetupFrame.Controls.Add(Me.Label22)
        Me.PreviousSetupFrame.Controls.Add(Me.Label23)
        Me.PreviousSetupFrame.Controls.Add(Me.Label25)
        Me.PreviousSetupFrame.Controls.Add(Me.Label24)
        Me.PreviousSetupFrame.Controls.Add(Me.Label26)
        Me.PreviousSetupFrame.Controls.Add(Me.Label27)
        Me.PreviousSetupFrame.Controls.Add(Me.Label28)
        Me.PreviousSetupFrame.Location = New System.Drawing.Point(225, 20)
        Me.PreviousSetupFrame.Name = "PreviousSetupFrame"
        Me.PreviousSetupFrame.Size = New System.Drawing.Size(215, 155)
        Me.PreviousSetupFrame.TabIndex = 16
        Me.PreviousSetupFrame.TabStop = False
        '
        'PreviousSetupRadio
        '
        Me.PreviousSetupRadio.AutoSize = True
        Me.PreviousSetupRadio.Checked = True
        Me.PreviousSetupRadio.Location = New System.Drawing.Point(235, 5)
        Me.PreviousSetupRadio.Name = "PreviousSetupRadio"
        Me.PreviousSetupRadio.Size = New System.Drawing.Size(97, 17)
        Me.PreviousSetupRadio.TabIndex = 1
        Me.PreviousSetupRadio.TabStop = True
        Me.PreviousSetupRadio.Text = "Previous Setup"
        Me.PreviousSetupRadio.UseVisualStyleBackColor = True
        '
        'DisconnectIPDevice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(705, 212)
        Me.Controls.Add(Me.PreviousSetupFrame)
        Me.Controls.Add(Me.PreviousSetupRadio)
        Me.Controls.Add(Me.ManualSetupFrame)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.ManualSetupRadio)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.CancelDisconnectButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "DisconnectIPDevice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Disconnect IP Device"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ManualSetupFrame.ResumeLayout(False)
        Me.ManualSetupFrame.PerformLayout()
        Me.PreviousSetupFrame.ResumeLayout(False)
        Me.PreviousSetupFrame.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CurrentCommsMode As System.Windows.Forms.Label
    Friend WithEvents CurrentSerialProtocol As System.Windows.Forms.Label
    Friend WithEvents CurrentPortFunction As System.Windows.Forms.Label
    Friend WithEvents CurrentDataBits As System.Windows.Forms.Label
    Friend WithEvents CurrentStopBits As System.Windows.Forms.Label
    Friend WithEvents CurrentParity As System.Windows.Forms.Label
    Friend WithEvents CurrentBaud As System.Windows.Forms.Label
    Friend WithEvents ManualSetupFrame As System.Windows.Forms.GroupBox
    Friend WithEvents ManualCommsModeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ManualSerialFunctionCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ManualPortFunctionCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ManualStopBitsCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ManualDataBitsCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ManualParityCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ManualBaudCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents CancelDisconnectButton As System.Windows.Forms.Button
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents ManualSetupRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents PreviousBaud As System.Windows.Forms.Label
    Friend WithEvents PreviousParity As System.Windows.Forms.Label
    Friend WithEvents PreviousStopBits As System.Windows.Forms.Label
    Friend WithEvents PreviousDataBits As System.Windows.Forms.Label
    Friend WithEvents PreviousPortFunction As System.Windows.Forms.Label
    Friend WithEvents PreviousSerialProtocol As System.Windows.Forms.Label
    Friend WithEvents PreviousCommsMode As System.Windows.Forms.Label
    Friend WithEvents PreviousSetupFrame As System.Windows.Forms.GroupBox
    Friend WithEvents PreviousSetupRadio As System.Windows.Forms.RadioButton

End Class
