<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BrushedMotorParams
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
        Me.BrushedParamsGroup = New System.Windows.Forms.GroupBox()
        Me.BrushedParamsStallRadio = New System.Windows.Forms.RadioButton()
        Me.BrushedParamsMinManualRadio = New System.Windows.Forms.RadioButton()
        Me.BrushedParamsMinPresetRadio = New System.Windows.Forms.RadioButton()
        Me.BrushedParamsMaxSpeedRadio = New System.Windows.Forms.RadioButton()
        Me.BrushedParamsValueLabel = New System.Windows.Forms.Label()
        Me.BrushedParamsValueText = New System.Windows.Forms.TextBox()
        Me.BrushedParamsSetButton = New System.Windows.Forms.Button()
        Me.BrushedParamsDefaultButton = New System.Windows.Forms.Button()
        Me.BrushedParamsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'BrushedParamsGroup
        '
        Me.BrushedParamsGroup.Controls.Add(Me.BrushedParamsStallRadio)
        Me.BrushedParamsGroup.Controls.Add(Me.BrushedParamsMinManualRadio)
        Me.BrushedParamsGroup.Controls.Add(Me.BrushedParamsMinPresetRadio)
        Me.BrushedParamsGroup.Controls.Add(Me.BrushedParamsMaxSpeedRadio)
        Me.BrushedParamsGroup.Controls.Add(Me.BrushedParamsValueLabel)
        Me.BrushedParamsGroup.Controls.Add(Me.BrushedParamsValueText)
        Me.BrushedParamsGroup.Controls.Add(Me.BrushedParamsSetButton)
        Me.BrushedParamsGroup.Controls.Add(Me.BrushedParamsDefaultButton)
        Me.BrushedParamsGroup.Location = New System.Drawing.Point(10, 0)
        Me.BrushedParamsGroup.Name = "BrushedParamsGroup"
        Me.BrushedParamsGroup.Size = New System.Drawing.Size(225, 190)
        Me.BrushedParamsGroup.TabIndex = 0
        Me.BrushedParamsGroup.TabStop = False
        Me.BrushedParamsGroup.Text = "Brushed Motor Parameters"
        '
        'BrushedParamsStallRadio
        '
        Me.BrushedParamsStallRadio.Checked = True
        Me.BrushedParamsStallRadio.Location = New System.Drawing.Point(10, 20)
        Me.BrushedParamsStallRadio.Name = "BrushedParamsStallRadio"
        Me.BrushedParamsStallRadio.Size = New System.Drawing.Size(205, 20)
        Me.BrushedParamsStallRadio.TabIndex = 0
        Me.BrushedParamsStallRadio.TabStop = True
        Me.BrushedParamsStallRadio.Text = "Stall"
        '
        'BrushedParamsMinManualRadio
        '
        Me.BrushedParamsMinManualRadio.Location = New System.Drawing.Point(10, 45)
        Me.BrushedParamsMinManualRadio.Name = "BrushedParamsMinManualRadio"
        Me.BrushedParamsMinManualRadio.Size = New System.Drawing.Size(205, 20)
        Me.BrushedParamsMinManualRadio.TabIndex = 1
        Me.BrushedParamsMinManualRadio.Text = "Minimum Manual Speed"
        '
        'BrushedParamsMinPresetRadio
        '
        Me.BrushedParamsMinPresetRadio.Location = New System.Drawing.Point(10, 70)
        Me.BrushedParamsMinPresetRadio.Name = "BrushedParamsMinPresetRadio"
        Me.BrushedParamsMinPresetRadio.Size = New System.Drawing.Size(205, 20)
        Me.BrushedParamsMinPresetRadio.TabIndex = 2
        Me.BrushedParamsMinPresetRadio.Text = "Minimum Preset Speed"
        '
        'BrushedParamsMaxSpeedRadio
        '
        Me.BrushedParamsMaxSpeedRadio.Location = New System.Drawing.Point(10, 95)
        Me.BrushedParamsMaxSpeedRadio.Name = "BrushedParamsMaxSpeedRadio"
        Me.BrushedParamsMaxSpeedRadio.Size = New System.Drawing.Size(205, 20)
        Me.BrushedParamsMaxSpeedRadio.TabIndex = 3
        Me.BrushedParamsMaxSpeedRadio.Text = "Maximum Speed"
        '
        'BrushedParamsValueLabel
        '
        Me.BrushedParamsValueLabel.AutoSize = True
        Me.BrushedParamsValueLabel.Location = New System.Drawing.Point(10, 128)
        Me.BrushedParamsValueLabel.Name = "BrushedParamsValueLabel"
        Me.BrushedParamsValueLabel.Size = New System.Drawing.Size(34, 13)
        Me.BrushedParamsValueLabel.TabIndex = 4
        Me.BrushedParamsValueLabel.Text = "Value"
        '
        'BrushedParamsValueText
        '
        Me.BrushedParamsValueText.Location = New System.Drawing.Point(60, 125)
        Me.BrushedParamsValueText.Name = "BrushedParamsValueText"
        Me.BrushedParamsValueText.Size = New System.Drawing.Size(50, 20)
        Me.BrushedParamsValueText.TabIndex = 5
        Me.BrushedParamsValueText.Text = "0"
        Me.BrushedParamsValueText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BrushedParamsSetButton
        '
        Me.BrushedParamsSetButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BrushedParamsSetButton.Location = New System.Drawing.Point(10, 155)
        Me.BrushedParamsSetButton.Name = "BrushedParamsSetButton"
        Me.BrushedParamsSetButton.Size = New System.Drawing.Size(100, 23)
        Me.BrushedParamsSetButton.TabIndex = 6
        Me.BrushedParamsSetButton.Text = "Set"
        Me.BrushedParamsSetButton.UseVisualStyleBackColor = False
        '
        'BrushedParamsDefaultButton
        '
        Me.BrushedParamsDefaultButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BrushedParamsDefaultButton.Location = New System.Drawing.Point(115, 155)
        Me.BrushedParamsDefaultButton.Name = "BrushedParamsDefaultButton"
        Me.BrushedParamsDefaultButton.Size = New System.Drawing.Size(100, 23)
        Me.BrushedParamsDefaultButton.TabIndex = 7
        Me.BrushedParamsDefaultButton.Text = "Default"
        Me.BrushedParamsDefaultButton.UseVisualStyleBackColor = False
        '
        'BrushedMotorParams
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.BrushedParamsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "BrushedMotorParams"
        Me.Text = "BrushedMotorParams"
        Me.BrushedParamsGroup.ResumeLayout(False)
        Me.BrushedParamsGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BrushedParamsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents BrushedParamsStallRadio As System.Windows.Forms.RadioButton
    Friend WithEvents BrushedParamsMinManualRadio As System.Windows.Forms.RadioButton
    Friend WithEvents BrushedParamsMinPresetRadio As System.Windows.Forms.RadioButton
    Friend WithEvents BrushedParamsMaxSpeedRadio As System.Windows.Forms.RadioButton
    Friend WithEvents BrushedParamsValueLabel As System.Windows.Forms.Label
    Friend WithEvents BrushedParamsValueText As System.Windows.Forms.TextBox
    Friend WithEvents BrushedParamsSetButton As System.Windows.Forms.Button
    Friend WithEvents BrushedParamsDefaultButton As System.Windows.Forms.Button
End Class
