<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MotorTestSettings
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
        Me.GroupBox90 = New System.Windows.Forms.GroupBox
        Me.MotorTestTracesCheckAverageTiltPWM = New System.Windows.Forms.CheckBox
        Me.MotorTestTracesCheckMaxTiltPWM = New System.Windows.Forms.CheckBox
        Me.MotorTestTracesCheckMinTiltPWM = New System.Windows.Forms.CheckBox
        Me.MotorTestTracesCheckTiltPWM = New System.Windows.Forms.CheckBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.MotorTestTracesCheckTiltPosition = New System.Windows.Forms.CheckBox
        Me.MotorTestTracesCheckAveragePanPWM = New System.Windows.Forms.CheckBox
        Me.MotorTestTracesCheckMaxPanPWM = New System.Windows.Forms.CheckBox
        Me.MotorTestTracesCheckMinPanPWM = New System.Windows.Forms.CheckBox
        Me.MotorTestTracesCheckPanPWM = New System.Windows.Forms.CheckBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.MotorTestTracesCheckPanPosition = New System.Windows.Forms.CheckBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.MotorTest6EControlCardRadio = New System.Windows.Forms.RadioButton
        Me.MotorTestTracesCheckPSULevel = New System.Windows.Forms.CheckBox
        Me.MotorTest6ControlCardRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox90.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox90
        '
        Me.GroupBox90.Controls.Add(Me.MotorTestTracesCheckAverageTiltPWM)
        Me.GroupBox90.Controls.Add(Me.MotorTestTracesCheckMaxTiltPWM)
        Me.GroupBox90.Controls.Add(Me.MotorTestTracesCheckMinTiltPWM)
        Me.GroupBox90.Controls.Add(Me.MotorTestTracesCheckTiltPWM)
        Me.GroupBox90.Controls.Add(Me.Label84)
        Me.GroupBox90.Controls.Add(Me.MotorTestTracesCheckTiltPosition)
        Me.GroupBox90.Controls.Add(Me.MotorTestTracesCheckAveragePanPWM)
        Me.GroupBox90.Controls.Add(Me.MotorTestTracesCheckMaxPanPWM)
        Me.GroupBox90.Controls.Add(Me.MotorTestTracesCheckMinPanPWM)
        Me.GroupBox90.Controls.Add(Me.MotorTestTracesCheckPanPWM)
        Me.GroupBox90.Controls.Add(Me.Label83)
        Me.GroupBox90.Controls.Add(Me.MotorTestTracesCheckPanPosition)
        Me.GroupBox90.Location = New System.Drawing.Point(5, 0)
        Me.GroupBox90.Name = "GroupBox90"
        Me.GroupBox90.Size = New System.Drawing.Size(185, 130)
        Me.GroupBox90.TabIndex = 6
        Me.GroupBox90.TabStop = False
        Me.GroupBox90.Text = "Visible Traces"
        '
        'MotorTestTracesCheckAverageTiltPWM
        '
        Me.MotorTestTracesCheckAverageTiltPWM.AutoSize = True
        Me.MotorTestTracesCheckAverageTiltPWM.Location = New System.Drawing.Point(80, 105)
        Me.MotorTestTracesCheckAverageTiltPWM.Name = "MotorTestTracesCheckAverageTiltPWM"
        Me.MotorTestTracesCheckAverageTiltPWM.Size = New System.Drawing.Size(96, 17)
        Me.MotorTestTracesCheckAverageTiltPWM.TabIndex = 9
        Me.MotorTestTracesCheckAverageTiltPWM.Text = "Average PWM"
        Me.MotorTestTracesCheckAverageTiltPWM.UseVisualStyleBackColor = True
        '
        'MotorTestTracesCheckMaxTiltPWM
        '
        Me.MotorTestTracesCheckMaxTiltPWM.AutoSize = True
        Me.MotorTestTracesCheckMaxTiltPWM.Location = New System.Drawing.Point(80, 90)
        Me.MotorTestTracesCheckMaxTiltPWM.Name = "MotorTestTracesCheckMaxTiltPWM"
        Me.MotorTestTracesCheckMaxTiltPWM.Size = New System.Drawing.Size(76, 17)
        Me.MotorTestTracesCheckMaxTiltPWM.TabIndex = 8
        Me.MotorTestTracesCheckMaxTiltPWM.Text = "Max PWM"
        Me.MotorTestTracesCheckMaxTiltPWM.UseVisualStyleBackColor = True
        '
        'MotorTestTracesCheckMinTiltPWM
        '
        Me.MotorTestTracesCheckMinTiltPWM.AutoSize = True
        Me.MotorTestTracesCheckMinTiltPWM.Location = New System.Drawing.Point(80, 75)
        Me.MotorTestTracesCheckMinTiltPWM.Name = "MotorTestTracesCheckMinTiltPWM"
        Me.MotorTestTracesCheckMinTiltPWM.Size = New System.Drawing.Size(73, 17)
        Me.MotorTestTracesCheckMinTiltPWM.TabIndex = 7
        Me.MotorTestTracesCheckMinTiltPWM.Text = "Min PWM"
        Me.MotorTestTracesCheckMinTiltPWM.UseVisualStyleBackColor = True
        '
        'MotorTestTracesCheckTiltPWM
        '
        Me.MotorTestTracesCheckTiltPWM.AutoSize = True
        Me.MotorTestTracesCheckTiltPWM.Location = New System.Drawing.Point(10, 105)
        Me.MotorTestTracesCheckTiltPWM.Name = "MotorTestTracesCheckTiltPWM"
        Me.MotorTestTracesCheckTiltPWM.Size = New System.Drawing.Size(53, 17)
        Me.MotorTestTracesCheckTiltPWM.TabIndex = 6
        Me.MotorTestTracesCheckTiltPWM.Text = "PWM"
        Me.MotorTestTracesCheckTiltPWM.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(5, 70)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(35, 20)
        Me.Label84.TabIndex = 37
        Me.Label84.Text = "Tilt"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MotorTestTracesCheckTiltPosition
        '
        Me.MotorTestTracesCheckTiltPosition.AutoSize = True
        Me.MotorTestTracesCheckTiltPosition.Location = New System.Drawing.Point(10, 90)
        Me.MotorTestTracesCheckTiltPosition.Name = "MotorTestTracesCheckTiltPosition"
        Me.MotorTestTracesCheckTiltPosition.Size = New System.Drawing.Size(63, 17)
        Me.MotorTestTracesCheckTiltPosition.TabIndex = 5
        Me.MotorTestTracesCheckTiltPosition.Text = "Position"
        Me.MotorTestTracesCheckTiltPosition.UseVisualStyleBackColor = True
        '
        'MotorTestTracesCheckAveragePanPWM
        '
        Me.MotorTestTracesCheckAveragePanPWM.AutoSize = True
        Me.MotorTestTracesCheckAveragePanPWM.Location = New System.Drawing.Point(80, 50)
        Me.MotorTestTracesCheckAveragePanPWM.Name = "MotorTestTracesCheckAveragePanPWM"
        Me.MotorTestTracesCheckAveragePanPWM.Size = New System.Drawing.Size(96, 17)
        Me.MotorTestTracesCheckAveragePanPWM.TabIndex = 4
        Me.MotorTestTracesCheckAveragePanPWM.Text = "Average PWM"
        Me.MotorTestTracesCheckAveragePanPWM.UseVisualStyleBackColor = True
        '
        'MotorTestTracesCheckMaxPanPWM
        '
        Me.MotorTestTracesCheckMaxPanPWM.AutoSize = True
        Me.MotorTestTracesCheckMaxPanPWM.Location = New System.Drawing.Point(80, 35)
        Me.MotorTestTracesCheckMaxPanPWM.Name = "MotorTestTracesCheckMaxPanPWM"
        Me.MotorTestTracesCheckMaxPanPWM.Size = New System.Drawing.Size(76, 17)
        Me.MotorTestTracesCheckMaxPanPWM.TabIndex = 3
        Me.MotorTestTracesCheckMaxPanPWM.Text = "Max PWM"
        Me.MotorTestTracesCheckMaxPanPWM.UseVisualStyleBackColor = True
        '
        'MotorTestTracesCheckMinPanPWM
        '
        Me.MotorTestTracesCheckMinPanPWM.AutoSize = True
        Me.MotorTestTracesCheckMinPanPWM.Location = New System.Drawing.Point(80, 20)
        Me.MotorTestTracesCheckMinPanPWM.Name = "MotorTestTracesCheckMinPanPWM"
        Me.MotorTestTracesCheckMinPanPWM.Size = New System.Drawing.Size(73, 17)
        Me.MotorTestTracesCheckMinPanPWM.TabIndex = 2
        Me.MotorTestTracesCheckMinPanPWM.Text = "Min PWM"
        Me.MotorTestTracesCheckMinPanPWM.UseVisualStyleBackColor = True
        '
        'MotorTestTracesCheckPanPWM
        '
        Me.MotorTestTracesCheckPanPWM.AutoSize = True
        Me.MotorTestTracesCheckPanPWM.Location = New System.Drawing.Point(10, 50)
        Me.MotorTestTracesCheckPanPWM.Name = "MotorTestTracesCheckPanPWM"
        Me.MotorTestTracesCheckPanPWM.Size = New System.Drawing.Size(53, 17)
        Me.MotorTestTracesCheckPanPWM.TabIndex = 1
        Me.MotorTestTracesCheckPanPWM.Text = "PWM"
        Me.MotorTestTracesCheckPanPWM.UseVisualStyleBackColor = True
        '
        'Label83
        '
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(5, 15)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(35, 20)
        Me.Label83.TabIndex = 31
        Me.Label83.Text = "Pan"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MotorTestTracesCheckPanPosition
        '
        Me.MotorTestTracesCheckPanPosition.AutoSize = True
        Me.MotorTestTracesCheckPanPosition.Location = New System.Drawing.Point(10, 35)
        Me.MotorTestTracesCheckPanPosition.Name = "MotorTestTracesCheckPanPosition"
        Me.MotorTestTracesCheckPanPosition.Size = New System.Drawing.Size(63, 17)
        Me.MotorTestTracesCheckPanPosition.TabIndex = 0
        Me.MotorTestTracesCheckPanPosition.Text = "Position"
        Me.MotorTestTracesCheckPanPosition.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.MotorTest6EControlCardRadio)
        Me.GroupBox20.Controls.Add(Me.MotorTestTracesCheckPSULevel)
        Me.GroupBox20.Controls.Add(Me.MotorTest6ControlCardRadio)
        Me.GroupBox20.Location = New System.Drawing.Point(5, 140)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(185, 55)
        Me.GroupBox20.TabIndex = 7
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "PSU Level"
        '
        'MotorTest6EControlCardRadio
        '
        Me.MotorTest6EControlCardRadio.AutoSize = True
        Me.MotorTest6EControlCardRadio.Checked = True
        Me.MotorTest6EControlCardRadio.Location = New System.Drawing.Point(10, 35)
        Me.MotorTest6EControlCardRadio.Name = "MotorTest6EControlCardRadio"
        Me.MotorTest6EControlCardRadio.Size = New System.Drawing.Size(73, 17)
        Me.MotorTest6EControlCardRadio.TabIndex = 1
        Me.MotorTest6EControlCardRadio.TabStop = True
        Me.MotorTest6EControlCardRadio.Text = "Post 2007"
        Me.MotorTest6EControlCardRadio.UseVisualStyleBackColor = True
        '
        'MotorTestTracesCheckPSULevel
        '
        Me.MotorTestTracesCheckPSULevel.AutoSize = True
        Me.MotorTestTracesCheckPSULevel.Location = New System.Drawing.Point(105, 35)
        Me.MotorTestTracesCheckPSULevel.Name = "MotorTestTracesCheckPSULevel"
        Me.MotorTestTracesCheckPSULevel.Size = New System.Drawing.Size(75, 17)
        Me.MotorTestTracesCheckPSULevel.TabIndex = 2
        Me.MotorTestTracesCheckPSULevel.Text = "Plot Trace"
        Me.MotorTestTracesCheckPSULevel.UseVisualStyleBackColor = True
        '
        'MotorTest6ControlCardRadio
        '
        Me.MotorTest6ControlCardRadio.AutoSize = True
        Me.MotorTest6ControlCardRadio.Location = New System.Drawing.Point(10, 15)
        Me.MotorTest6ControlCardRadio.Name = "MotorTest6ControlCardRadio"
        Me.MotorTest6ControlCardRadio.Size = New System.Drawing.Size(68, 17)
        Me.MotorTest6ControlCardRadio.TabIndex = 0
        Me.MotorTest6ControlCardRadio.Text = "Pre 2007"
        Me.MotorTest6ControlCardRadio.UseVisualStyleBackColor = True
        '
        'MotorTestSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(190, 205)
        Me.Controls.Add(Me.GroupBox90)
        Me.Controls.Add(Me.GroupBox20)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "MotorTestSettings"
        Me.Text = "PotTestSettings"
        Me.GroupBox90.ResumeLayout(False)
        Me.GroupBox90.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox90 As System.Windows.Forms.GroupBox
    Friend WithEvents MotorTestTracesCheckAverageTiltPWM As System.Windows.Forms.CheckBox
    Friend WithEvents MotorTestTracesCheckMaxTiltPWM As System.Windows.Forms.CheckBox
    Friend WithEvents MotorTestTracesCheckMinTiltPWM As System.Windows.Forms.CheckBox
    Friend WithEvents MotorTestTracesCheckTiltPWM As System.Windows.Forms.CheckBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents MotorTestTracesCheckTiltPosition As System.Windows.Forms.CheckBox
    Friend WithEvents MotorTestTracesCheckAveragePanPWM As System.Windows.Forms.CheckBox
    Friend WithEvents MotorTestTracesCheckMaxPanPWM As System.Windows.Forms.CheckBox
    Friend WithEvents MotorTestTracesCheckMinPanPWM As System.Windows.Forms.CheckBox
    Friend WithEvents MotorTestTracesCheckPanPWM As System.Windows.Forms.CheckBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents MotorTestTracesCheckPanPosition As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents MotorTest6EControlCardRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MotorTestTracesCheckPSULevel As System.Windows.Forms.CheckBox
    Friend WithEvents MotorTest6ControlCardRadio As System.Windows.Forms.RadioButton
End Class
