<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TemperatureTimers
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
        Me.GroupBox42 = New System.Windows.Forms.GroupBox
        Me.GroupBox44 = New System.Windows.Forms.GroupBox
        Me.MaxHumidityLabel = New System.Windows.Forms.Label
        Me.MinHumidityLabel = New System.Windows.Forms.Label
        Me.CurrentHumidityLabel = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.GroupBox43 = New System.Windows.Forms.GroupBox
        Me.MaxTempLabel = New System.Windows.Forms.Label
        Me.MinTempLabel = New System.Windows.Forms.Label
        Me.CurrentTempLabel = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.GetTemperatureButton = New System.Windows.Forms.Button
        Me.GroupBox45 = New System.Windows.Forms.GroupBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.IRS = New System.Windows.Forms.TextBox
        Me.IRM = New System.Windows.Forms.TextBox
        Me.IRH = New System.Windows.Forms.TextBox
        Me.IRD = New System.Windows.Forms.TextBox
        Me.IRW = New System.Windows.Forms.TextBox
        Me.WipingS = New System.Windows.Forms.TextBox
        Me.StationaryS = New System.Windows.Forms.TextBox
        Me.WipingM = New System.Windows.Forms.TextBox
        Me.WipingH = New System.Windows.Forms.TextBox
        Me.StationaryM = New System.Windows.Forms.TextBox
        Me.StationaryH = New System.Windows.Forms.TextBox
        Me.WipingD = New System.Windows.Forms.TextBox
        Me.WipingW = New System.Windows.Forms.TextBox
        Me.StationaryD = New System.Windows.Forms.TextBox
        Me.StationaryW = New System.Windows.Forms.TextBox
        Me.TiltingS = New System.Windows.Forms.TextBox
        Me.PanningS = New System.Windows.Forms.TextBox
        Me.TiltingM = New System.Windows.Forms.TextBox
        Me.TiltingH = New System.Windows.Forms.TextBox
        Me.PanningM = New System.Windows.Forms.TextBox
        Me.PanningH = New System.Windows.Forms.TextBox
        Me.TiltingD = New System.Windows.Forms.TextBox
        Me.TiltingW = New System.Windows.Forms.TextBox
        Me.PanningD = New System.Windows.Forms.TextBox
        Me.PanningW = New System.Windows.Forms.TextBox
        Me.OnTourS = New System.Windows.Forms.TextBox
        Me.SinceBuiltS = New System.Windows.Forms.TextBox
        Me.OnTourM = New System.Windows.Forms.TextBox
        Me.OnTourH = New System.Windows.Forms.TextBox
        Me.SinceBuiltM = New System.Windows.Forms.TextBox
        Me.SinceBuiltH = New System.Windows.Forms.TextBox
        Me.OnTourD = New System.Windows.Forms.TextBox
        Me.OnTourW = New System.Windows.Forms.TextBox
        Me.SinceBuiltD = New System.Windows.Forms.TextBox
        Me.SinceBuiltW = New System.Windows.Forms.TextBox
        Me.GetTimersButton = New System.Windows.Forms.Button
        Me.ClearStatsButton = New System.Windows.Forms.Button
        Me.GroupBox42.SuspendLayout()
        Me.GroupBox44.SuspendLayout()
        Me.GroupBox43.SuspendLayout()
        Me.GroupBox45.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox42
        '
        Me.GroupBox42.Controls.Add(Me.GroupBox44)
        Me.GroupBox42.Controls.Add(Me.GroupBox43)
        Me.GroupBox42.Controls.Add(Me.GetTemperatureButton)
        Me.GroupBox42.Location = New System.Drawing.Point(10, 0)
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Size = New System.Drawing.Size(245, 135)
        Me.GroupBox42.TabIndex = 3
        Me.GroupBox42.TabStop = False
        Me.GroupBox42.Text = "Temperature and Humidity"
        '
        'GroupBox44
        '
        Me.GroupBox44.Controls.Add(Me.MaxHumidityLabel)
        Me.GroupBox44.Controls.Add(Me.MinHumidityLabel)
        Me.GroupBox44.Controls.Add(Me.CurrentHumidityLabel)
        Me.GroupBox44.Controls.Add(Me.Label26)
        Me.GroupBox44.Controls.Add(Me.Label27)
        Me.GroupBox44.Controls.Add(Me.Label28)
        Me.GroupBox44.Location = New System.Drawing.Point(125, 55)
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.Size = New System.Drawing.Size(110, 70)
        Me.GroupBox44.TabIndex = 2
        Me.GroupBox44.TabStop = False
        Me.GroupBox44.Text = "Humidity (%)"
        '
        'MaxHumidityLabel
        '
        Me.MaxHumidityLabel.AutoSize = True
        Me.MaxHumidityLabel.Location = New System.Drawing.Point(75, 35)
        Me.MaxHumidityLabel.Name = "MaxHumidityLabel"
        Me.MaxHumidityLabel.Size = New System.Drawing.Size(13, 13)
        Me.MaxHumidityLabel.TabIndex = 5
        Me.MaxHumidityLabel.Text = "0"
        '
        'MinHumidityLabel
        '
        Me.MinHumidityLabel.AutoSize = True
        Me.MinHumidityLabel.Location = New System.Drawing.Point(75, 50)
        Me.MinHumidityLabel.Name = "MinHumidityLabel"
        Me.MinHumidityLabel.Size = New System.Drawing.Size(13, 13)
        Me.MinHumidityLabel.TabIndex = 4
        Me.MinHumidityLabel.Text = "0"
        '
        'CurrentHumidityLabel
        '
        Me.CurrentHumidityLabel.AutoSize = True
        Me.CurrentHumidityLabel.Location = New System.Drawing.Point(75, 20)
        Me.CurrentHumidityLabel.Name = "CurrentHumidityLabel"
        Me.CurrentHumidityLabel.Size = New System.Drawing.Size(13, 13)
        Me.CurrentHumidityLabel.TabIndex = 3
        Me.CurrentHumidityLabel.Text = "0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(10, 35)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(51, 13)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Maximum"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(10, 50)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(48, 13)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "Minimum"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(41, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Current"
        '
        'GroupBox43
        '
        Me.GroupBox43.Controls.Add(Me.MaxTempLabel)
        Me.GroupBox43.Controls.Add(Me.MinTempLabel)
        Me.GroupBox43.Controls.Add(Me.CurrentTempLabel)
        Me.GroupBox43.Controls.Add(Me.Label19)
        Me.GroupBox43.Controls.Add(Me.Label18)
        Me.GroupBox43.Controls.Add(Me.Label17)
        Me.GroupBox43.Location = New System.Drawing.Point(10, 55)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(110, 70)
        Me.GroupBox43.TabIndex = 1
        Me.GroupBox43.TabStop = False
        Me.GroupBox43.Text = "Temperature (ºC)"
        '
        'MaxTempLabel
        '
        Me.MaxTempLabel.AutoSize = True
        Me.MaxTempLabel.Location = New System.Drawing.Point(75, 35)
        Me.MaxTempLabel.Name = "MaxTempLabel"
        Me.MaxTempLabel.Size = New System.Drawing.Size(13, 13)
        Me.MaxTempLabel.TabIndex = 5
        Me.MaxTempLabel.Text = "0"
        '
        'MinTempLabel
        '
        Me.MinTempLabel.AutoSize = True
        Me.MinTempLabel.Location = New System.Drawing.Point(75, 50)
        Me.MinTempLabel.Name = "MinTempLabel"
        Me.MinTempLabel.Size = New System.Drawing.Size(13, 13)
        Me.MinTempLabel.TabIndex = 4
        Me.MinTempLabel.Text = "0"
        '
        'CurrentTempLabel
        '
        Me.CurrentTempLabel.AutoSize = True
        Me.CurrentTempLabel.BackColor = System.Drawing.Color.Transparent
        Me.CurrentTempLabel.Location = New System.Drawing.Point(75, 20)
        Me.CurrentTempLabel.Name = "CurrentTempLabel"
        Me.CurrentTempLabel.Size = New System.Drawing.Size(13, 13)
        Me.CurrentTempLabel.TabIndex = 3
        Me.CurrentTempLabel.Text = "0"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 35)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(51, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Maximum"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 50)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Minimum"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Current"
        '
        'GetTemperatureButton
        '
        Me.GetTemperatureButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GetTemperatureButton.Location = New System.Drawing.Point(60, 25)
        Me.GetTemperatureButton.Name = "GetTemperatureButton"
        Me.GetTemperatureButton.Size = New System.Drawing.Size(125, 23)
        Me.GetTemperatureButton.TabIndex = 0
        Me.GetTemperatureButton.Text = "Get Readings"
        Me.GetTemperatureButton.UseVisualStyleBackColor = False
        '
        'GroupBox45
        '
        Me.GroupBox45.Controls.Add(Me.Label40)
        Me.GroupBox45.Controls.Add(Me.Label39)
        Me.GroupBox45.Controls.Add(Me.Label38)
        Me.GroupBox45.Controls.Add(Me.Label37)
        Me.GroupBox45.Controls.Add(Me.Label36)
        Me.GroupBox45.Controls.Add(Me.Label35)
        Me.GroupBox45.Controls.Add(Me.Label34)
        Me.GroupBox45.Controls.Add(Me.Label33)
        Me.GroupBox45.Controls.Add(Me.Label32)
        Me.GroupBox45.Controls.Add(Me.Label31)
        Me.GroupBox45.Controls.Add(Me.Label30)
        Me.GroupBox45.Controls.Add(Me.Label29)
        Me.GroupBox45.Controls.Add(Me.IRS)
        Me.GroupBox45.Controls.Add(Me.IRM)
        Me.GroupBox45.Controls.Add(Me.IRH)
        Me.GroupBox45.Controls.Add(Me.IRD)
        Me.GroupBox45.Controls.Add(Me.IRW)
        Me.GroupBox45.Controls.Add(Me.WipingS)
        Me.GroupBox45.Controls.Add(Me.StationaryS)
        Me.GroupBox45.Controls.Add(Me.WipingM)
        Me.GroupBox45.Controls.Add(Me.WipingH)
        Me.GroupBox45.Controls.Add(Me.StationaryM)
        Me.GroupBox45.Controls.Add(Me.StationaryH)
        Me.GroupBox45.Controls.Add(Me.WipingD)
        Me.GroupBox45.Controls.Add(Me.WipingW)
        Me.GroupBox45.Controls.Add(Me.StationaryD)
        Me.GroupBox45.Controls.Add(Me.StationaryW)
        Me.GroupBox45.Controls.Add(Me.TiltingS)
        Me.GroupBox45.Controls.Add(Me.PanningS)
        Me.GroupBox45.Controls.Add(Me.TiltingM)
        Me.GroupBox45.Controls.Add(Me.TiltingH)
        Me.GroupBox45.Controls.Add(Me.PanningM)
        Me.GroupBox45.Controls.Add(Me.PanningH)
        Me.GroupBox45.Controls.Add(Me.TiltingD)
        Me.GroupBox45.Controls.Add(Me.TiltingW)
        Me.GroupBox45.Controls.Add(Me.PanningD)
        Me.GroupBox45.Controls.Add(Me.PanningW)
        Me.GroupBox45.Controls.Add(Me.OnTourS)
        Me.GroupBox45.Controls.Add(Me.SinceBuiltS)
        Me.GroupBox45.Controls.Add(Me.OnTourM)
        Me.GroupBox45.Controls.Add(Me.OnTourH)
        Me.GroupBox45.Controls.Add(Me.SinceBuiltM)
        Me.GroupBox45.Controls.Add(Me.SinceBuiltH)
        Me.GroupBox45.Controls.Add(Me.OnTourD)
        Me.GroupBox45.Controls.Add(Me.OnTourW)
        Me.GroupBox45.Controls.Add(Me.SinceBuiltD)
        Me.GroupBox45.Controls.Add(Me.SinceBuiltW)
        Me.GroupBox45.Controls.Add(Me.GetTimersButton)
        Me.GroupBox45.Location = New System.Drawing.Point(270, 0)
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.Size = New System.Drawing.Size(225, 220)
        Me.GroupBox45.TabIndex = 4
        Me.GroupBox45.TabStop = False
        Me.GroupBox45.Text = "Usage Timers"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(195, 50)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(14, 13)
        Me.Label40.TabIndex = 48
        Me.Label40.Text = "S"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(170, 50)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(16, 13)
        Me.Label39.TabIndex = 47
        Me.Label39.Text = "M"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(145, 50)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(15, 13)
        Me.Label38.TabIndex = 46
        Me.Label38.Text = "H"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(120, 50)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(15, 13)
        Me.Label37.TabIndex = 45
        Me.Label37.Text = "D"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(95, 50)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(18, 13)
        Me.Label36.TabIndex = 44
        Me.Label36.Text = "W"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(10, 195)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(18, 13)
        Me.Label35.TabIndex = 43
        Me.Label35.Text = "IR"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(10, 175)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(40, 13)
        Me.Label34.TabIndex = 42
        Me.Label34.Text = "Wiping"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(10, 155)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(54, 13)
        Me.Label33.TabIndex = 41
        Me.Label33.Text = "Stationary"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(10, 135)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(35, 13)
        Me.Label32.TabIndex = 40
        Me.Label32.Text = "Tilting"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(10, 115)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(46, 13)
        Me.Label31.TabIndex = 39
        Me.Label31.Text = "Panning"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(10, 95)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(46, 13)
        Me.Label30.TabIndex = 38
        Me.Label30.Text = "On Tour"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(10, 75)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(57, 13)
        Me.Label29.TabIndex = 37
        Me.Label29.Text = "Since Built"
        '
        'IRS
        '
        Me.IRS.BackColor = System.Drawing.Color.White
        Me.IRS.ForeColor = System.Drawing.Color.Black
        Me.IRS.Location = New System.Drawing.Point(190, 191)
        Me.IRS.Name = "IRS"
        Me.IRS.ReadOnly = True
        Me.IRS.Size = New System.Drawing.Size(25, 20)
        Me.IRS.TabIndex = 35
        Me.IRS.Text = "00"
        Me.IRS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'IRM
        '
        Me.IRM.BackColor = System.Drawing.Color.White
        Me.IRM.ForeColor = System.Drawing.Color.Black
        Me.IRM.Location = New System.Drawing.Point(165, 191)
        Me.IRM.Name = "IRM"
        Me.IRM.ReadOnly = True
        Me.IRM.Size = New System.Drawing.Size(25, 20)
        Me.IRM.TabIndex = 34
        Me.IRM.Text = "00"
        Me.IRM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'IRH
        '
        Me.IRH.BackColor = System.Drawing.Color.White
        Me.IRH.ForeColor = System.Drawing.Color.Black
        Me.IRH.Location = New System.Drawing.Point(140, 191)
        Me.IRH.Name = "IRH"
        Me.IRH.ReadOnly = True
        Me.IRH.Size = New System.Drawing.Size(25, 20)
        Me.IRH.TabIndex = 33
        Me.IRH.Text = "00"
        Me.IRH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'IRD
        '
        Me.IRD.BackColor = System.Drawing.Color.White
        Me.IRD.ForeColor = System.Drawing.Color.Black
        Me.IRD.Location = New System.Drawing.Point(115, 191)
        Me.IRD.Name = "IRD"
        Me.IRD.ReadOnly = True
        Me.IRD.Size = New System.Drawing.Size(25, 20)
        Me.IRD.TabIndex = 32
        Me.IRD.Text = "00"
        Me.IRD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'IRW
        '
        Me.IRW.BackColor = System.Drawing.Color.White
        Me.IRW.ForeColor = System.Drawing.Color.Black
        Me.IRW.Location = New System.Drawing.Point(90, 191)
        Me.IRW.Name = "IRW"
        Me.IRW.ReadOnly = True
        Me.IRW.Size = New System.Drawing.Size(25, 20)
        Me.IRW.TabIndex = 31
        Me.IRW.Text = "00"
        Me.IRW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WipingS
        '
        Me.WipingS.BackColor = System.Drawing.Color.White
        Me.WipingS.ForeColor = System.Drawing.Color.Black
        Me.WipingS.Location = New System.Drawing.Point(190, 171)
        Me.WipingS.Name = "WipingS"
        Me.WipingS.ReadOnly = True
        Me.WipingS.Size = New System.Drawing.Size(25, 20)
        Me.WipingS.TabIndex = 30
        Me.WipingS.Text = "00"
        Me.WipingS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'StationaryS
        '
        Me.StationaryS.BackColor = System.Drawing.Color.White
        Me.StationaryS.ForeColor = System.Drawing.Color.Black
        Me.StationaryS.Location = New System.Drawing.Point(190, 151)
        Me.StationaryS.Name = "StationaryS"
        Me.StationaryS.ReadOnly = True
        Me.StationaryS.Size = New System.Drawing.Size(25, 20)
        Me.StationaryS.TabIndex = 25
        Me.StationaryS.Text = "00"
        Me.StationaryS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WipingM
        '
        Me.WipingM.BackColor = System.Drawing.Color.White
        Me.WipingM.ForeColor = System.Drawing.Color.Black
        Me.WipingM.Location = New System.Drawing.Point(165, 171)
        Me.WipingM.Name = "WipingM"
        Me.WipingM.ReadOnly = True
        Me.WipingM.Size = New System.Drawing.Size(25, 20)
        Me.WipingM.TabIndex = 29
        Me.WipingM.Text = "00"
        Me.WipingM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WipingH
        '
        Me.WipingH.BackColor = System.Drawing.Color.White
        Me.WipingH.ForeColor = System.Drawing.Color.Black
        Me.WipingH.Location = New System.Drawing.Point(140, 171)
        Me.WipingH.Name = "WipingH"
        Me.WipingH.ReadOnly = True
        Me.WipingH.Size = New System.Drawing.Size(25, 20)
        Me.WipingH.TabIndex = 28
        Me.WipingH.Text = "00"
        Me.WipingH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'StationaryM
        '
        Me.StationaryM.BackColor = System.Drawing.Color.White
        Me.StationaryM.ForeColor = System.Drawing.Color.Black
        Me.StationaryM.Location = New System.Drawing.Point(165, 151)
        Me.StationaryM.Name = "StationaryM"
        Me.StationaryM.ReadOnly = True
        Me.StationaryM.Size = New System.Drawing.Size(25, 20)
        Me.StationaryM.TabIndex = 24
        Me.StationaryM.Text = "00"
        Me.StationaryM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'StationaryH
        '
        Me.StationaryH.BackColor = System.Drawing.Color.White
        Me.StationaryH.ForeColor = System.Drawing.Color.Black
        Me.StationaryH.Location = New System.Drawing.Point(140, 151)
        Me.StationaryH.Name = "StationaryH"
        Me.StationaryH.ReadOnly = True
        Me.StationaryH.Size = New System.Drawing.Size(25, 20)
        Me.StationaryH.TabIndex = 23
        Me.StationaryH.Text = "00"
        Me.StationaryH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WipingD
        '
        Me.WipingD.BackColor = System.Drawing.Color.White
        Me.WipingD.ForeColor = System.Drawing.Color.Black
        Me.WipingD.Location = New System.Drawing.Point(115, 171)
        Me.WipingD.Name = "WipingD"
        Me.WipingD.ReadOnly = True
        Me.WipingD.Size = New System.Drawing.Size(25, 20)
        Me.WipingD.TabIndex = 27
        Me.WipingD.Text = "00"
        Me.WipingD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WipingW
        '
        Me.WipingW.BackColor = System.Drawing.Color.White
        Me.WipingW.ForeColor = System.Drawing.Color.Black
        Me.WipingW.Location = New System.Drawing.Point(90, 171)
        Me.WipingW.Name = "WipingW"
        Me.WipingW.ReadOnly = True
        Me.WipingW.Size = New System.Drawing.Size(25, 20)
        Me.WipingW.TabIndex = 26
        Me.WipingW.Text = "00"
        Me.WipingW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'StationaryD
        '
        Me.StationaryD.BackColor = System.Drawing.Color.White
        Me.StationaryD.ForeColor = System.Drawing.Color.Black
        Me.StationaryD.Location = New System.Drawing.Point(115, 151)
        Me.StationaryD.Name = "StationaryD"
        Me.StationaryD.ReadOnly = True
        Me.StationaryD.Size = New System.Drawing.Size(25, 20)
        Me.StationaryD.TabIndex = 22
        Me.StationaryD.Text = "00"
        Me.StationaryD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'StationaryW
        '
        Me.StationaryW.BackColor = System.Drawing.Color.White
        Me.StationaryW.ForeColor = System.Drawing.Color.Black
        Me.StationaryW.Location = New System.Drawing.Point(90, 151)
        Me.StationaryW.Name = "StationaryW"
        Me.StationaryW.ReadOnly = True
        Me.StationaryW.Size = New System.Drawing.Size(25, 20)
        Me.StationaryW.TabIndex = 21
        Me.StationaryW.Text = "00"
        Me.StationaryW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TiltingS
        '
        Me.TiltingS.BackColor = System.Drawing.Color.White
        Me.TiltingS.ForeColor = System.Drawing.Color.Black
        Me.TiltingS.Location = New System.Drawing.Point(190, 131)
        Me.TiltingS.Name = "TiltingS"
        Me.TiltingS.ReadOnly = True
        Me.TiltingS.Size = New System.Drawing.Size(25, 20)
        Me.TiltingS.TabIndex = 20
        Me.TiltingS.Text = "00"
        Me.TiltingS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PanningS
        '
        Me.PanningS.BackColor = System.Drawing.Color.White
        Me.PanningS.ForeColor = System.Drawing.Color.Black
        Me.PanningS.Location = New System.Drawing.Point(190, 111)
        Me.PanningS.Name = "PanningS"
        Me.PanningS.ReadOnly = True
        Me.PanningS.Size = New System.Drawing.Size(25, 20)
        Me.PanningS.TabIndex = 15
        Me.PanningS.Text = "00"
        Me.PanningS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TiltingM
        '
        Me.TiltingM.BackColor = System.Drawing.Color.White
        Me.TiltingM.ForeColor = System.Drawing.Color.Black
        Me.TiltingM.Location = New System.Drawing.Point(165, 131)
        Me.TiltingM.Name = "TiltingM"
        Me.TiltingM.ReadOnly = True
        Me.TiltingM.Size = New System.Drawing.Size(25, 20)
        Me.TiltingM.TabIndex = 19
        Me.TiltingM.Text = "00"
        Me.TiltingM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TiltingH
        '
        Me.TiltingH.BackColor = System.Drawing.Color.White
        Me.TiltingH.ForeColor = System.Drawing.Color.Black
        Me.TiltingH.Location = New System.Drawing.Point(140, 131)
        Me.TiltingH.Name = "TiltingH"
        Me.TiltingH.ReadOnly = True
        Me.TiltingH.Size = New System.Drawing.Size(25, 20)
        Me.TiltingH.TabIndex = 18
        Me.TiltingH.Text = "00"
        Me.TiltingH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PanningM
        '
        Me.PanningM.BackColor = System.Drawing.Color.White
        Me.PanningM.ForeColor = System.Drawing.Color.Black
        Me.PanningM.Location = New System.Drawing.Point(165, 111)
        Me.PanningM.Name = "PanningM"
        Me.PanningM.ReadOnly = True
        Me.PanningM.Size = New System.Drawing.Size(25, 20)
        Me.PanningM.TabIndex = 14
        Me.PanningM.Text = "00"
        Me.PanningM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PanningH
        '
        Me.PanningH.BackColor = System.Drawing.Color.White
        Me.PanningH.ForeColor = System.Drawing.Color.Black
        Me.PanningH.Location = New System.Drawing.Point(140, 111)
        Me.PanningH.Name = "PanningH"
        Me.PanningH.ReadOnly = True
        Me.PanningH.Size = New System.Drawing.Size(25, 20)
        Me.PanningH.TabIndex = 13
        Me.PanningH.Text = "00"
        Me.PanningH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TiltingD
        '
        Me.TiltingD.BackColor = System.Drawing.Color.White
        Me.TiltingD.ForeColor = System.Drawing.Color.Black
        Me.TiltingD.Location = New System.Drawing.Point(115, 131)
        Me.TiltingD.Name = "TiltingD"
        Me.TiltingD.ReadOnly = True
        Me.TiltingD.Size = New System.Drawing.Size(25, 20)
        Me.TiltingD.TabIndex = 17
        Me.TiltingD.Text = "00"
        Me.TiltingD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TiltingW
        '
        Me.TiltingW.BackColor = System.Drawing.Color.White
        Me.TiltingW.ForeColor = System.Drawing.Color.Black
        Me.TiltingW.Location = New System.Drawing.Point(90, 131)
        Me.TiltingW.Name = "TiltingW"
        Me.TiltingW.ReadOnly = True
        Me.TiltingW.Size = New System.Drawing.Size(25, 20)
        Me.TiltingW.TabIndex = 16
        Me.TiltingW.Text = "00"
        Me.TiltingW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PanningD
        '
        Me.PanningD.BackColor = System.Drawing.Color.White
        Me.PanningD.ForeColor = System.Drawing.Color.Black
        Me.PanningD.Location = New System.Drawing.Point(115, 111)
        Me.PanningD.Name = "PanningD"
        Me.PanningD.ReadOnly = True
        Me.PanningD.Size = New System.Drawing.Size(25, 20)
        Me.PanningD.TabIndex = 12
        Me.PanningD.Text = "00"
        Me.PanningD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PanningW
        '
        Me.PanningW.BackColor = System.Drawing.Color.White
        Me.PanningW.ForeColor = System.Drawing.Color.Black
        Me.PanningW.Location = New System.Drawing.Point(90, 111)
        Me.PanningW.Name = "PanningW"
        Me.PanningW.ReadOnly = True
        Me.PanningW.Size = New System.Drawing.Size(25, 20)
        Me.PanningW.TabIndex = 11
        Me.PanningW.Text = "00"
        Me.PanningW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OnTourS
        '
        Me.OnTourS.BackColor = System.Drawing.Color.White
        Me.OnTourS.ForeColor = System.Drawing.Color.Black
        Me.OnTourS.Location = New System.Drawing.Point(190, 91)
        Me.OnTourS.Name = "OnTourS"
        Me.OnTourS.ReadOnly = True
        Me.OnTourS.Size = New System.Drawing.Size(25, 20)
        Me.OnTourS.TabIndex = 10
        Me.OnTourS.Text = "00"
        Me.OnTourS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SinceBuiltS
        '
        Me.SinceBuiltS.BackColor = System.Drawing.Color.White
        Me.SinceBuiltS.ForeColor = System.Drawing.Color.Black
        Me.SinceBuiltS.Location = New System.Drawing.Point(190, 71)
        Me.SinceBuiltS.Name = "SinceBuiltS"
        Me.SinceBuiltS.ReadOnly = True
        Me.SinceBuiltS.Size = New System.Drawing.Size(25, 20)
        Me.SinceBuiltS.TabIndex = 5
        Me.SinceBuiltS.Text = "00"
        Me.SinceBuiltS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OnTourM
        '
        Me.OnTourM.AcceptsReturn = True
        Me.OnTourM.BackColor = System.Drawing.Color.White
        Me.OnTourM.ForeColor = System.Drawing.Color.Black
        Me.OnTourM.Location = New System.Drawing.Point(165, 91)
        Me.OnTourM.Name = "OnTourM"
        Me.OnTourM.ReadOnly = True
        Me.OnTourM.Size = New System.Drawing.Size(25, 20)
        Me.OnTourM.TabIndex = 9
        Me.OnTourM.Text = "00"
        Me.OnTourM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OnTourH
        '
        Me.OnTourH.BackColor = System.Drawing.Color.White
        Me.OnTourH.ForeColor = System.Drawing.Color.Black
        Me.OnTourH.Location = New System.Drawing.Point(140, 91)
        Me.OnTourH.Name = "OnTourH"
        Me.OnTourH.ReadOnly = True
        Me.OnTourH.Size = New System.Drawing.Size(25, 20)
        Me.OnTourH.TabIndex = 8
        Me.OnTourH.Text = "00"
        Me.OnTourH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SinceBuiltM
        '
        Me.SinceBuiltM.BackColor = System.Drawing.Color.White
        Me.SinceBuiltM.ForeColor = System.Drawing.Color.Black
        Me.SinceBuiltM.Location = New System.Drawing.Point(165, 71)
        Me.SinceBuiltM.Name = "SinceBuiltM"
        Me.SinceBuiltM.ReadOnly = True
        Me.SinceBuiltM.Size = New System.Drawing.Size(25, 20)
        Me.SinceBuiltM.TabIndex = 4
        Me.SinceBuiltM.Text = "00"
        Me.SinceBuiltM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SinceBuiltH
        '
        Me.SinceBuiltH.BackColor = System.Drawing.Color.White
        Me.SinceBuiltH.ForeColor = System.Drawing.Color.Black
        Me.SinceBuiltH.Location = New System.Drawing.Point(140, 71)
        Me.SinceBuiltH.Name = "SinceBuiltH"
        Me.SinceBuiltH.ReadOnly = True
        Me.SinceBuiltH.Size = New System.Drawing.Size(25, 20)
        Me.SinceBuiltH.TabIndex = 3
        Me.SinceBuiltH.Text = "00"
        Me.SinceBuiltH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OnTourD
        '
        Me.OnTourD.BackColor = System.Drawing.Color.White
        Me.OnTourD.ForeColor = System.Drawing.Color.Black
        Me.OnTourD.Location = New System.Drawing.Point(115, 91)
        Me.OnTourD.Name = "OnTourD"
        Me.OnTourD.ReadOnly = True
        Me.OnTourD.Size = New System.Drawing.Size(25, 20)
        Me.OnTourD.TabIndex = 7
        Me.OnTourD.Text = "00"
        Me.OnTourD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OnTourW
        '
        Me.OnTourW.BackColor = System.Drawing.Color.White
        Me.OnTourW.ForeColor = System.Drawing.Color.Black
        Me.OnTourW.Location = New System.Drawing.Point(90, 91)
        Me.OnTourW.Name = "OnTourW"
        Me.OnTourW.ReadOnly = True
        Me.OnTourW.Size = New System.Drawing.Size(25, 20)
        Me.OnTourW.TabIndex = 6
        Me.OnTourW.Text = "00"
        Me.OnTourW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SinceBuiltD
        '
        Me.SinceBuiltD.BackColor = System.Drawing.Color.White
        Me.SinceBuiltD.ForeColor = System.Drawing.Color.Black
        Me.SinceBuiltD.Location = New System.Drawing.Point(115, 71)
        Me.SinceBuiltD.Name = "SinceBuiltD"
        Me.SinceBuiltD.ReadOnly = True
        Me.SinceBuiltD.Size = New System.Drawing.Size(25, 20)
        Me.SinceBuiltD.TabIndex = 2
        Me.SinceBuiltD.Text = "00"
        Me.SinceBuiltD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SinceBuiltW
        '
        Me.SinceBuiltW.BackColor = System.Drawing.SystemColors.Window
        Me.SinceBuiltW.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SinceBuiltW.Location = New System.Drawing.Point(90, 71)
        Me.SinceBuiltW.Name = "SinceBuiltW"
        Me.SinceBuiltW.ReadOnly = True
        Me.SinceBuiltW.Size = New System.Drawing.Size(25, 20)
        Me.SinceBuiltW.TabIndex = 1
        Me.SinceBuiltW.Text = "00"
        Me.SinceBuiltW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GetTimersButton
        '
        Me.GetTimersButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GetTimersButton.Location = New System.Drawing.Point(60, 20)
        Me.GetTimersButton.Name = "GetTimersButton"
        Me.GetTimersButton.Size = New System.Drawing.Size(125, 23)
        Me.GetTimersButton.TabIndex = 0
        Me.GetTimersButton.Text = "Get Readings"
        Me.GetTimersButton.UseVisualStyleBackColor = False
        '
        'ClearStatsButton
        '
        Me.ClearStatsButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClearStatsButton.Location = New System.Drawing.Point(50, 150)
        Me.ClearStatsButton.Name = "ClearStatsButton"
        Me.ClearStatsButton.Size = New System.Drawing.Size(170, 23)
        Me.ClearStatsButton.TabIndex = 2
        Me.ClearStatsButton.Text = "Clear Statistics"
        Me.ClearStatsButton.UseVisualStyleBackColor = False
        '
        'TemperatureTimers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(500, 500)
        Me.Controls.Add(Me.GroupBox42)
        Me.Controls.Add(Me.GroupBox45)
        Me.Controls.Add(Me.ClearStatsButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "TemperatureTimers"
        Me.Text = "TemperatureTimers"
        Me.GroupBox42.ResumeLayout(False)
        Me.GroupBox44.ResumeLayout(False)
        Me.GroupBox44.PerformLayout()
        Me.GroupBox43.ResumeLayout(False)
        Me.GroupBox43.PerformLayout()
        Me.GroupBox45.ResumeLayout(False)
        Me.GroupBox45.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox42 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox44 As System.Windows.Forms.GroupBox
    Friend WithEvents MaxHumidityLabel As System.Windows.Forms.Label
    Friend WithEvents MinHumidityLabel As System.Windows.Forms.Label
    Friend WithEvents CurrentHumidityLabel As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents GroupBox43 As System.Windows.Forms.GroupBox
    Friend WithEvents MaxTempLabel As System.Windows.Forms.Label
    Friend WithEvents MinTempLabel As System.Windows.Forms.Label
    Friend WithEvents CurrentTempLabel As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GetTemperatureButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox45 As System.Windows.Forms.GroupBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents IRS As System.Windows.Forms.TextBox
    Friend WithEvents IRM As System.Windows.Forms.TextBox
    Friend WithEvents IRH As System.Windows.Forms.TextBox
    Friend WithEvents IRD As System.Windows.Forms.TextBox
    Friend WithEvents IRW As System.Windows.Forms.TextBox
    Friend WithEvents WipingS As System.Windows.Forms.TextBox
    Friend WithEvents StationaryS As System.Windows.Forms.TextBox
    Friend WithEvents WipingM As System.Windows.Forms.TextBox
    Friend WithEvents WipingH As System.Windows.Forms.TextBox
    Friend WithEvents StationaryM As System.Windows.Forms.TextBox
    Friend WithEvents StationaryH As System.Windows.Forms.TextBox
    Friend WithEvents WipingD As System.Windows.Forms.TextBox
    Friend WithEvents WipingW As System.Windows.Forms.TextBox
    Friend WithEvents StationaryD As System.Windows.Forms.TextBox
    Friend WithEvents StationaryW As System.Windows.Forms.TextBox
    Friend WithEvents TiltingS As System.Windows.Forms.TextBox
    Friend WithEvents PanningS As System.Windows.Forms.TextBox
    Friend WithEvents TiltingM As System.Windows.Forms.TextBox
    Friend WithEvents TiltingH As System.Windows.Forms.TextBox
    Friend WithEvents PanningM As System.Windows.Forms.TextBox
    Friend WithEvents PanningH As System.Windows.Forms.TextBox
    Friend WithEvents TiltingD As System.Windows.Forms.TextBox
    Friend WithEvents TiltingW As System.Windows.Forms.TextBox
    Friend WithEvents PanningD As System.Windows.Forms.TextBox
    Friend WithEvents PanningW As System.Windows.Forms.TextBox
    Friend WithEvents OnTourS As System.Windows.Forms.TextBox
    Friend WithEvents SinceBuiltS As System.Windows.Forms.TextBox
    Friend WithEvents OnTourM As System.Windows.Forms.TextBox
    Friend WithEvents OnTourH As System.Windows.Forms.TextBox
    Friend WithEvents SinceBuiltM As System.Windows.Forms.TextBox
    Friend WithEvents SinceBuiltH As System.Windows.Forms.TextBox
    Friend WithEvents OnTourD As System.Windows.Forms.TextBox
    Friend WithEvents OnTourW As System.Windows.Forms.TextBox
    Friend WithEvents SinceBuiltD As System.Windows.Forms.TextBox
    Friend WithEvents SinceBuiltW As System.Windows.Forms.TextBox
    Friend WithEvents GetTimersButton As System.Windows.Forms.Button
    Friend WithEvents ClearStatsButton As System.Windows.Forms.Button
End Class
