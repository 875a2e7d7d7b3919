<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataMonitor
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
        Me.DataMonitorGroup = New System.Windows.Forms.GroupBox
        Me.LogCommsCheck = New System.Windows.Forms.CheckBox
        Me.DisplayASCIICheck = New System.Windows.Forms.CheckBox
        Me.TimeStampCheck = New System.Windows.Forms.CheckBox
        Me.CommsTimeCheck = New System.Windows.Forms.CheckBox
        Me.LineBreakBeforeLabel = New System.Windows.Forms.Label
        Me.LineBreakBeforeCharacterText = New System.Windows.Forms.TextBox
        Me.LineBreakAfterLabel = New System.Windows.Forms.Label
        Me.LineBreakAfterCharacterText = New System.Windows.Forms.TextBox
        Me.ClearCommsButton = New System.Windows.Forms.Button
        Me.SaveCommsButton = New System.Windows.Forms.Button
        Me.CommsText = New System.Windows.Forms.RichTextBox
        Me.DataMonitorGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataMonitorGroup
        '
        Me.DataMonitorGroup.Controls.Add(Me.LogCommsCheck)
        Me.DataMonitorGroup.Controls.Add(Me.DisplayASCIICheck)
        Me.DataMonitorGroup.Controls.Add(Me.TimeStampCheck)
        Me.DataMonitorGroup.Controls.Add(Me.CommsTimeCheck)
        Me.DataMonitorGroup.Controls.Add(Me.LineBreakBeforeLabel)
        Me.DataMonitorGroup.Controls.Add(Me.LineBreakBeforeCharacterText)
        Me.DataMonitorGroup.Controls.Add(Me.LineBreakAfterLabel)
        Me.DataMonitorGroup.Controls.Add(Me.LineBreakAfterCharacterText)
        Me.DataMonitorGroup.Controls.Add(Me.ClearCommsButton)
        Me.DataMonitorGroup.Controls.Add(Me.SaveCommsButton)
        Me.DataMonitorGroup.Controls.Add(Me.CommsText)
        Me.DataMonitorGroup.Location = New System.Drawing.Point(10, 0)
        Me.DataMonitorGroup.Name = "DataMonitorGroup"
        Me.DataMonitorGroup.Size = New System.Drawing.Size(590, 515)
        Me.DataMonitorGroup.TabIndex = 0
        Me.DataMonitorGroup.TabStop = False
        Me.DataMonitorGroup.Text = "Data Monitor"
        '
        'LogCommsCheck
        '
        Me.LogCommsCheck.AutoSize = True
        Me.LogCommsCheck.Location = New System.Drawing.Point(15, 20)
        Me.LogCommsCheck.Name = "LogCommsCheck"
        Me.LogCommsCheck.Size = New System.Drawing.Size(80, 17)
        Me.LogCommsCheck.TabIndex = 0
        Me.LogCommsCheck.Text = "Log Comms"
        Me.LogCommsCheck.UseVisualStyleBackColor = True
        '
        'DisplayASCIICheck
        '
        Me.DisplayASCIICheck.AutoSize = True
        Me.DisplayASCIICheck.Location = New System.Drawing.Point(115, 20)
        Me.DisplayASCIICheck.Name = "DisplayASCIICheck"
        Me.DisplayASCIICheck.Size = New System.Drawing.Size(89, 17)
        Me.DisplayASCIICheck.TabIndex = 1
        Me.DisplayASCIICheck.Text = "Display ASCII"
        Me.DisplayASCIICheck.UseVisualStyleBackColor = True
        '
        'TimeStampCheck
        '
        Me.TimeStampCheck.AutoSize = True
        Me.TimeStampCheck.Location = New System.Drawing.Point(225, 20)
        Me.TimeStampCheck.Name = "TimeStampCheck"
        Me.TimeStampCheck.Size = New System.Drawing.Size(80, 17)
        Me.TimeStampCheck.TabIndex = 2
        Me.TimeStampCheck.Text = "Time Stamp"
        Me.TimeStampCheck.UseVisualStyleBackColor = True
        '
        'CommsTimeCheck
        '
        Me.CommsTimeCheck.AutoSize = True
        Me.CommsTimeCheck.Location = New System.Drawing.Point(335, 20)
        Me.CommsTimeCheck.Name = "CommsTimeCheck"
        Me.CommsTimeCheck.Size = New System.Drawing.Size(200, 17)
        Me.CommsTimeCheck.TabIndex = 3
        Me.CommsTimeCheck.Text = "New Line After 50 ms Without Data"
        Me.CommsTimeCheck.UseVisualStyleBackColor = True
        '
        'LineBreakBeforeLabel
        '
        Me.LineBreakBeforeLabel.AutoSize = True
        Me.LineBreakBeforeLabel.Location = New System.Drawing.Point(15, 50)
        Me.LineBreakBeforeLabel.Name = "LineBreakBeforeLabel"
        Me.LineBreakBeforeLabel.Size = New System.Drawing.Size(128, 13)
        Me.LineBreakBeforeLabel.TabIndex = 4
        Me.LineBreakBeforeLabel.Text = "Line Break Before (Hex)"
        '
        'LineBreakBeforeCharacterText
        '
        Me.LineBreakBeforeCharacterText.Location = New System.Drawing.Point(150, 47)
        Me.LineBreakBeforeCharacterText.MaxLength = 2
        Me.LineBreakBeforeCharacterText.Name = "LineBreakBeforeCharacterText"
        Me.LineBreakBeforeCharacterText.Size = New System.Drawing.Size(30, 20)
        Me.LineBreakBeforeCharacterText.TabIndex = 5
        '
        'LineBreakAfterLabel
        '
        Me.LineBreakAfterLabel.AutoSize = True
        Me.LineBreakAfterLabel.Location = New System.Drawing.Point(195, 50)
        Me.LineBreakAfterLabel.Name = "LineBreakAfterLabel"
        Me.LineBreakAfterLabel.Size = New System.Drawing.Size(119, 13)
        Me.LineBreakAfterLabel.TabIndex = 6
        Me.LineBreakAfterLabel.Text = "Line Break After (Hex)"
        '
        'LineBreakAfterCharacterText
        '
        Me.LineBreakAfterCharacterText.Location = New System.Drawing.Point(320, 47)
        Me.LineBreakAfterCharacterText.MaxLength = 2
        Me.LineBreakAfterCharacterText.Name = "LineBreakAfterCharacterText"
        Me.LineBreakAfterCharacterText.Size = New System.Drawing.Size(30, 20)
        Me.LineBreakAfterCharacterText.TabIndex = 7
        '
        'ClearCommsButton
        '
        Me.ClearCommsButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClearCommsButton.Location = New System.Drawing.Point(410, 45)
        Me.ClearCommsButton.Name = "ClearCommsButton"
        Me.ClearCommsButton.Size = New System.Drawing.Size(75, 23)
        Me.ClearCommsButton.TabIndex = 8
        Me.ClearCommsButton.Text = "Clear"
        Me.ClearCommsButton.UseVisualStyleBackColor = False
        '
        'SaveCommsButton
        '
        Me.SaveCommsButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SaveCommsButton.Location = New System.Drawing.Point(495, 45)
        Me.SaveCommsButton.Name = "SaveCommsButton"
        Me.SaveCommsButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveCommsButton.TabIndex = 9
        Me.SaveCommsButton.Text = "Save"
        Me.SaveCommsButton.UseVisualStyleBackColor = False
        '
        'CommsText
        '
        Me.CommsText.BackColor = System.Drawing.Color.White
        Me.CommsText.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommsText.Location = New System.Drawing.Point(15, 80)
        Me.CommsText.Name = "CommsText"
        Me.CommsText.ReadOnly = True
        Me.CommsText.Size = New System.Drawing.Size(560, 420)
        Me.CommsText.TabIndex = 10
        Me.CommsText.Text = ""
        '
        'DataMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.DataMonitorGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "DataMonitor"
        Me.Text = "DataMonitor"
        Me.DataMonitorGroup.ResumeLayout(False)
        Me.DataMonitorGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataMonitorGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LogCommsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents DisplayASCIICheck As System.Windows.Forms.CheckBox
    Friend WithEvents TimeStampCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CommsTimeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents LineBreakBeforeLabel As System.Windows.Forms.Label
    Friend WithEvents LineBreakBeforeCharacterText As System.Windows.Forms.TextBox
    Friend WithEvents LineBreakAfterLabel As System.Windows.Forms.Label
    Friend WithEvents LineBreakAfterCharacterText As System.Windows.Forms.TextBox
    Friend WithEvents ClearCommsButton As System.Windows.Forms.Button
    Friend WithEvents SaveCommsButton As System.Windows.Forms.Button
    Friend WithEvents CommsText As System.Windows.Forms.RichTextBox
End Class
