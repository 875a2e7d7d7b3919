<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsIRLowlight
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
        Me.PhotocellIROnRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox32 = New System.Windows.Forms.GroupBox
        Me.IRIlluminationOffRadio = New System.Windows.Forms.RadioButton
        Me.IRIlluminationOnRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.AutoIROffRadio = New System.Windows.Forms.RadioButton
        Me.AutoIROnRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.PhotocellIROffRadio = New System.Windows.Forms.RadioButton
        Me.MinShutterList = New System.Windows.Forms.ComboBox
        Me.AutoLowlightOffRadio = New System.Windows.Forms.RadioButton
        Me.MaxGainList = New System.Windows.Forms.ComboBox
        Me.GroupBox49 = New System.Windows.Forms.GroupBox
        Me.GroupBox47 = New System.Windows.Forms.GroupBox
        Me.AutoLowlightOnRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox48 = New System.Windows.Forms.GroupBox
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox49.SuspendLayout()
        Me.GroupBox47.SuspendLayout()
        Me.GroupBox48.SuspendLayout()
        Me.SuspendLayout()
        '
        'PhotocellIROnRadio
        '
        Me.PhotocellIROnRadio.AutoSize = True
        Me.PhotocellIROnRadio.Location = New System.Drawing.Point(10, 15)
        Me.PhotocellIROnRadio.Name = "PhotocellIROnRadio"
        Me.PhotocellIROnRadio.Size = New System.Drawing.Size(39, 17)
        Me.PhotocellIROnRadio.TabIndex = 0
        Me.PhotocellIROnRadio.TabStop = True
        Me.PhotocellIROnRadio.Text = "On"
        Me.PhotocellIROnRadio.UseVisualStyleBackColor = True
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.IRIlluminationOffRadio)
        Me.GroupBox32.Controls.Add(Me.IRIlluminationOnRadio)
        Me.GroupBox32.Location = New System.Drawing.Point(10, 65)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(105, 40)
        Me.GroupBox32.TabIndex = 17
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "IR Illumination"
        '
        'IRIlluminationOffRadio
        '
        Me.IRIlluminationOffRadio.AutoSize = True
        Me.IRIlluminationOffRadio.Location = New System.Drawing.Point(60, 15)
        Me.IRIlluminationOffRadio.Name = "IRIlluminationOffRadio"
        Me.IRIlluminationOffRadio.Size = New System.Drawing.Size(39, 17)
        Me.IRIlluminationOffRadio.TabIndex = 1
        Me.IRIlluminationOffRadio.TabStop = True
        Me.IRIlluminationOffRadio.Text = "Off"
        Me.IRIlluminationOffRadio.UseVisualStyleBackColor = True
        '
        'IRIlluminationOnRadio
        '
        Me.IRIlluminationOnRadio.AutoSize = True
        Me.IRIlluminationOnRadio.Location = New System.Drawing.Point(10, 15)
        Me.IRIlluminationOnRadio.Name = "IRIlluminationOnRadio"
        Me.IRIlluminationOnRadio.Size = New System.Drawing.Size(39, 17)
        Me.IRIlluminationOnRadio.TabIndex = 0
        Me.IRIlluminationOnRadio.TabStop = True
        Me.IRIlluminationOnRadio.Text = "On"
        Me.IRIlluminationOnRadio.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox16)
        Me.GroupBox1.Controls.Add(Me.GroupBox32)
        Me.GroupBox1.Controls.Add(Me.GroupBox14)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(255, 115)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "IR"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.AutoIROffRadio)
        Me.GroupBox16.Controls.Add(Me.AutoIROnRadio)
        Me.GroupBox16.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(105, 40)
        Me.GroupBox16.TabIndex = 15
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Auto IR"
        '
        'AutoIROffRadio
        '
        Me.AutoIROffRadio.AutoSize = True
        Me.AutoIROffRadio.Location = New System.Drawing.Point(60, 15)
        Me.AutoIROffRadio.Name = "AutoIROffRadio"
        Me.AutoIROffRadio.Size = New System.Drawing.Size(39, 17)
        Me.AutoIROffRadio.TabIndex = 1
        Me.AutoIROffRadio.TabStop = True
        Me.AutoIROffRadio.Text = "Off"
        Me.AutoIROffRadio.UseVisualStyleBackColor = True
        '
        'AutoIROnRadio
        '
        Me.AutoIROnRadio.AutoSize = True
        Me.AutoIROnRadio.Location = New System.Drawing.Point(10, 15)
        Me.AutoIROnRadio.Name = "AutoIROnRadio"
        Me.AutoIROnRadio.Size = New System.Drawing.Size(39, 17)
        Me.AutoIROnRadio.TabIndex = 0
        Me.AutoIROnRadio.TabStop = True
        Me.AutoIROnRadio.Text = "On"
        Me.AutoIROnRadio.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.PhotocellIROffRadio)
        Me.GroupBox14.Controls.Add(Me.PhotocellIROnRadio)
        Me.GroupBox14.Location = New System.Drawing.Point(140, 15)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(105, 40)
        Me.GroupBox14.TabIndex = 13
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Photocell IR"
        '
        'PhotocellIROffRadio
        '
        Me.PhotocellIROffRadio.AutoSize = True
        Me.PhotocellIROffRadio.Location = New System.Drawing.Point(60, 15)
        Me.PhotocellIROffRadio.Name = "PhotocellIROffRadio"
        Me.PhotocellIROffRadio.Size = New System.Drawing.Size(39, 17)
        Me.PhotocellIROffRadio.TabIndex = 1
        Me.PhotocellIROffRadio.TabStop = True
        Me.PhotocellIROffRadio.Text = "Off"
        Me.PhotocellIROffRadio.UseVisualStyleBackColor = True
        '
        'MinShutterList
        '
        Me.MinShutterList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MinShutterList.FormattingEnabled = True
        Me.MinShutterList.Items.AddRange(New Object() {"3 FPS", "6 FPS", "12 FPS", "25 FPS"})
        Me.MinShutterList.Location = New System.Drawing.Point(20, 20)
        Me.MinShutterList.Name = "MinShutterList"
        Me.MinShutterList.Size = New System.Drawing.Size(70, 21)
        Me.MinShutterList.TabIndex = 0
        '
        'AutoLowlightOffRadio
        '
        Me.AutoLowlightOffRadio.AutoSize = True
        Me.AutoLowlightOffRadio.Location = New System.Drawing.Point(70, 20)
        Me.AutoLowlightOffRadio.Name = "AutoLowlightOffRadio"
        Me.AutoLowlightOffRadio.Size = New System.Drawing.Size(39, 17)
        Me.AutoLowlightOffRadio.TabIndex = 1
        Me.AutoLowlightOffRadio.TabStop = True
        Me.AutoLowlightOffRadio.Text = "Off"
        Me.AutoLowlightOffRadio.UseVisualStyleBackColor = True
        '
        'MaxGainList
        '
        Me.MaxGainList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MaxGainList.FormattingEnabled = True
        Me.MaxGainList.Items.AddRange(New Object() {"+2 dB", "+4 dB", "+6 dB", "+8 dB", "+10 dB", "+12 dB", "+14 dB", "+16 dB", "+18 dB", "+20 dB", "+22 dB", "+24 dB", "+26 dB", "+28 dB"})
        Me.MaxGainList.Location = New System.Drawing.Point(20, 20)
        Me.MaxGainList.Name = "MaxGainList"
        Me.MaxGainList.Size = New System.Drawing.Size(75, 21)
        Me.MaxGainList.TabIndex = 0
        '
        'GroupBox49
        '
        Me.GroupBox49.Controls.Add(Me.MaxGainList)
        Me.GroupBox49.Location = New System.Drawing.Point(10, 45)
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.Size = New System.Drawing.Size(115, 50)
        Me.GroupBox49.TabIndex = 0
        Me.GroupBox49.TabStop = False
        Me.GroupBox49.Text = "Max Gain"
        '
        'GroupBox47
        '
        Me.GroupBox47.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox47.Controls.Add(Me.AutoLowlightOffRadio)
        Me.GroupBox47.Controls.Add(Me.GroupBox49)
        Me.GroupBox47.Controls.Add(Me.AutoLowlightOnRadio)
        Me.GroupBox47.Controls.Add(Me.GroupBox48)
        Me.GroupBox47.Location = New System.Drawing.Point(280, 0)
        Me.GroupBox47.Name = "GroupBox47"
        Me.GroupBox47.Size = New System.Drawing.Size(255, 105)
        Me.GroupBox47.TabIndex = 19
        Me.GroupBox47.TabStop = False
        Me.GroupBox47.Text = "Auto Lowlight"
        '
        'AutoLowlightOnRadio
        '
        Me.AutoLowlightOnRadio.AutoSize = True
        Me.AutoLowlightOnRadio.Location = New System.Drawing.Point(20, 20)
        Me.AutoLowlightOnRadio.Name = "AutoLowlightOnRadio"
        Me.AutoLowlightOnRadio.Size = New System.Drawing.Size(39, 17)
        Me.AutoLowlightOnRadio.TabIndex = 0
        Me.AutoLowlightOnRadio.TabStop = True
        Me.AutoLowlightOnRadio.Text = "On"
        Me.AutoLowlightOnRadio.UseVisualStyleBackColor = True
        '
        'GroupBox48
        '
        Me.GroupBox48.Controls.Add(Me.MinShutterList)
        Me.GroupBox48.Location = New System.Drawing.Point(135, 45)
        Me.GroupBox48.Name = "GroupBox48"
        Me.GroupBox48.Size = New System.Drawing.Size(110, 50)
        Me.GroupBox48.TabIndex = 1
        Me.GroupBox48.TabStop = False
        Me.GroupBox48.Text = "Min Shutter Speed"
        '
        'SettingsIRLowlight
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox47)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "SettingsIRLowlight"
        Me.Text = "SettingsIRLowlight"
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox49.ResumeLayout(False)
        Me.GroupBox47.ResumeLayout(False)
        Me.GroupBox47.PerformLayout()
        Me.GroupBox48.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PhotocellIROnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Friend WithEvents IRIlluminationOffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents IRIlluminationOnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents AutoIROffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AutoIROnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents PhotocellIROffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MinShutterList As System.Windows.Forms.ComboBox
    Friend WithEvents AutoLowlightOffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MaxGainList As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox49 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox47 As System.Windows.Forms.GroupBox
    Friend WithEvents AutoLowlightOnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox48 As System.Windows.Forms.GroupBox
End Class
