<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommsTesting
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
        Me.CommsTestGroup = New System.Windows.Forms.GroupBox
        Me.MicCommsTestRadio = New System.Windows.Forms.RadioButton
        Me.CamCommsTestRadio = New System.Windows.Forms.RadioButton
        Me.AlarmCommsTestRadio = New System.Windows.Forms.RadioButton
        Me.CommsTestRepsLabel = New System.Windows.Forms.Label
        Me.CommsTestRepsText = New System.Windows.Forms.TextBox
        Me.CommsTestButton = New System.Windows.Forms.Button
        Me.CancelCommsTestButton = New System.Windows.Forms.Button
        Me.CommsTestResultsText = New System.Windows.Forms.TextBox
        Me.DetectMicsGroup = New System.Windows.Forms.GroupBox
        Me.DetectAllMicsButton = New System.Windows.Forms.Button
        Me.CommsTestResults2Text = New System.Windows.Forms.TextBox
        Me.CommsTestGroup.SuspendLayout()
        Me.DetectMicsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'CommsTestGroup
        '
        Me.CommsTestGroup.Controls.Add(Me.MicCommsTestRadio)
        Me.CommsTestGroup.Controls.Add(Me.CamCommsTestRadio)
        Me.CommsTestGroup.Controls.Add(Me.AlarmCommsTestRadio)
        Me.CommsTestGroup.Controls.Add(Me.CommsTestRepsLabel)
        Me.CommsTestGroup.Controls.Add(Me.CommsTestRepsText)
        Me.CommsTestGroup.Controls.Add(Me.CommsTestButton)
        Me.CommsTestGroup.Controls.Add(Me.CancelCommsTestButton)
        Me.CommsTestGroup.Controls.Add(Me.CommsTestResultsText)
        Me.CommsTestGroup.Location = New System.Drawing.Point(10, 0)
        Me.CommsTestGroup.Name = "CommsTestGroup"
        Me.CommsTestGroup.Size = New System.Drawing.Size(290, 245)
        Me.CommsTestGroup.TabIndex = 0
        Me.CommsTestGroup.TabStop = False
        Me.CommsTestGroup.Text = "Communications Test"
        '
        'MicCommsTestRadio
        '
        Me.MicCommsTestRadio.AutoSize = True
        Me.MicCommsTestRadio.Checked = True
        Me.MicCommsTestRadio.Location = New System.Drawing.Point(15, 20)
        Me.MicCommsTestRadio.Name = "MicCommsTestRadio"
        Me.MicCommsTestRadio.Size = New System.Drawing.Size(80, 17)
        Me.MicCommsTestRadio.TabIndex = 0
        Me.MicCommsTestRadio.TabStop = True
        Me.MicCommsTestRadio.Text = "MIC Comms"
        Me.MicCommsTestRadio.UseVisualStyleBackColor = True
        '
        'CamCommsTestRadio
        '
        Me.CamCommsTestRadio.AutoSize = True
        Me.CamCommsTestRadio.Location = New System.Drawing.Point(15, 43)
        Me.CamCommsTestRadio.Name = "CamCommsTestRadio"
        Me.CamCommsTestRadio.Size = New System.Drawing.Size(97, 17)
        Me.CamCommsTestRadio.TabIndex = 1
        Me.CamCommsTestRadio.Text = "Camera Comms"
        Me.CamCommsTestRadio.UseVisualStyleBackColor = True
        '
        'AlarmCommsTestRadio
        '
        Me.AlarmCommsTestRadio.AutoSize = True
        Me.AlarmCommsTestRadio.Location = New System.Drawing.Point(15, 66)
        Me.AlarmCommsTestRadio.Name = "AlarmCommsTestRadio"
        Me.AlarmCommsTestRadio.Size = New System.Drawing.Size(87, 17)
        Me.AlarmCommsTestRadio.TabIndex = 2
        Me.AlarmCommsTestRadio.Text = "Alarm Comms"
        Me.AlarmCommsTestRadio.UseVisualStyleBackColor = True
        '
        'CommsTestRepsLabel
        '
        Me.CommsTestRepsLabel.AutoSize = True
        Me.CommsTestRepsLabel.Location = New System.Drawing.Point(15, 98)
        Me.CommsTestRepsLabel.Name = "CommsTestRepsLabel"
        Me.CommsTestRepsLabel.Size = New System.Drawing.Size(65, 13)
        Me.CommsTestRepsLabel.TabIndex = 3
        Me.CommsTestRepsLabel.Text = "Repetitions"
        '
        'CommsTestRepsText
        '
        Me.CommsTestRepsText.Location = New System.Drawing.Point(90, 95)
        Me.CommsTestRepsText.Name = "CommsTestRepsText"
        Me.CommsTestRepsText.Size = New System.Drawing.Size(60, 20)
        Me.CommsTestRepsText.TabIndex = 4
        Me.CommsTestRepsText.Text = "100"
        '
        'CommsTestButton
        '
        Me.CommsTestButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CommsTestButton.Location = New System.Drawing.Point(15, 125)
        Me.CommsTestButton.Name = "CommsTestButton"
        Me.CommsTestButton.Size = New System.Drawing.Size(125, 23)
        Me.CommsTestButton.TabIndex = 5
        Me.CommsTestButton.Text = "Start Test"
        Me.CommsTestButton.UseVisualStyleBackColor = False
        '
        'CancelCommsTestButton
        '
        Me.CancelCommsTestButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelCommsTestButton.Location = New System.Drawing.Point(150, 125)
        Me.CancelCommsTestButton.Name = "CancelCommsTestButton"
        Me.CancelCommsTestButton.Size = New System.Drawing.Size(125, 23)
        Me.CancelCommsTestButton.TabIndex = 6
        Me.CancelCommsTestButton.Text = "Cancel"
        Me.CancelCommsTestButton.UseVisualStyleBackColor = False
        '
        'CommsTestResultsText
        '
        Me.CommsTestResultsText.BackColor = System.Drawing.Color.White
        Me.CommsTestResultsText.Location = New System.Drawing.Point(15, 160)
        Me.CommsTestResultsText.Multiline = True
        Me.CommsTestResultsText.Name = "CommsTestResultsText"
        Me.CommsTestResultsText.ReadOnly = True
        Me.CommsTestResultsText.Size = New System.Drawing.Size(260, 70)
        Me.CommsTestResultsText.TabIndex = 7
        '
        'DetectMicsGroup
        '
        Me.DetectMicsGroup.Controls.Add(Me.DetectAllMicsButton)
        Me.DetectMicsGroup.Controls.Add(Me.CommsTestResults2Text)
        Me.DetectMicsGroup.Location = New System.Drawing.Point(310, 0)
        Me.DetectMicsGroup.Name = "DetectMicsGroup"
        Me.DetectMicsGroup.Size = New System.Drawing.Size(290, 515)
        Me.DetectMicsGroup.TabIndex = 1
        Me.DetectMicsGroup.TabStop = False
        Me.DetectMicsGroup.Text = "Alarms and Detected MICs"
        '
        'DetectAllMicsButton
        '
        Me.DetectAllMicsButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DetectAllMicsButton.Location = New System.Drawing.Point(15, 20)
        Me.DetectAllMicsButton.Name = "DetectAllMicsButton"
        Me.DetectAllMicsButton.Size = New System.Drawing.Size(125, 23)
        Me.DetectAllMicsButton.TabIndex = 0
        Me.DetectAllMicsButton.Text = "Detect All MICs"
        Me.DetectAllMicsButton.UseVisualStyleBackColor = False
        '
        'CommsTestResults2Text
        '
        Me.CommsTestResults2Text.BackColor = System.Drawing.Color.White
        Me.CommsTestResults2Text.Location = New System.Drawing.Point(15, 55)
        Me.CommsTestResults2Text.Multiline = True
        Me.CommsTestResults2Text.Name = "CommsTestResults2Text"
        Me.CommsTestResults2Text.ReadOnly = True
        Me.CommsTestResults2Text.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CommsTestResults2Text.Size = New System.Drawing.Size(260, 445)
        Me.CommsTestResults2Text.TabIndex = 1
        '
        'CommsTesting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.CommsTestGroup)
        Me.Controls.Add(Me.DetectMicsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "CommsTesting"
        Me.Text = "CommsTesting"
        Me.CommsTestGroup.ResumeLayout(False)
        Me.CommsTestGroup.PerformLayout()
        Me.DetectMicsGroup.ResumeLayout(False)
        Me.DetectMicsGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CommsTestGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MicCommsTestRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CamCommsTestRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AlarmCommsTestRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CommsTestRepsLabel As System.Windows.Forms.Label
    Friend WithEvents CommsTestRepsText As System.Windows.Forms.TextBox
    Friend WithEvents CommsTestButton As System.Windows.Forms.Button
    Friend WithEvents CancelCommsTestButton As System.Windows.Forms.Button
    Friend WithEvents CommsTestResultsText As System.Windows.Forms.TextBox
    Friend WithEvents DetectMicsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DetectAllMicsButton As System.Windows.Forms.Button
    Friend WithEvents CommsTestResults2Text As System.Windows.Forms.TextBox
End Class
