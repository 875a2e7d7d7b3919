<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrivacyDirectCommands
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
        Me.GroupBox86 = New System.Windows.Forms.GroupBox()
        Me.PrivacySendCommandButton = New System.Windows.Forms.Button()
        Me.PrivacyCommandByte2Text = New System.Windows.Forms.TextBox()
        Me.Privacy4GeneralCommandByte2Text = New System.Windows.Forms.TextBox()
        Me.PrivacyCommandByte1Text = New System.Windows.Forms.TextBox()
        Me.Privacy4ExtendedCommandButton = New System.Windows.Forms.Button()
        Me.Privacy4GeneralCommandButton = New System.Windows.Forms.Button()
        Me.Privacy4ExtendedCommandByte4Text = New System.Windows.Forms.TextBox()
        Me.Privacy4ExtendedCommandByte3Text = New System.Windows.Forms.TextBox()
        Me.Privacy4ExtendedCommandByte2Text = New System.Windows.Forms.TextBox()
        Me.Privacy4ExtendedCommandByte1Text = New System.Windows.Forms.TextBox()
        Me.Privacy4GeneralCommandByte1Text = New System.Windows.Forms.TextBox()
        Me.GroupBox86.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox86
        '
        Me.GroupBox86.Controls.Add(Me.PrivacySendCommandButton)
        Me.GroupBox86.Controls.Add(Me.PrivacyCommandByte2Text)
        Me.GroupBox86.Controls.Add(Me.Privacy4GeneralCommandByte2Text)
        Me.GroupBox86.Controls.Add(Me.PrivacyCommandByte1Text)
        Me.GroupBox86.Controls.Add(Me.Privacy4ExtendedCommandButton)
        Me.GroupBox86.Controls.Add(Me.Privacy4GeneralCommandButton)
        Me.GroupBox86.Controls.Add(Me.Privacy4ExtendedCommandByte4Text)
        Me.GroupBox86.Controls.Add(Me.Privacy4ExtendedCommandByte3Text)
        Me.GroupBox86.Controls.Add(Me.Privacy4ExtendedCommandByte2Text)
        Me.GroupBox86.Controls.Add(Me.Privacy4ExtendedCommandByte1Text)
        Me.GroupBox86.Controls.Add(Me.Privacy4GeneralCommandByte1Text)
        Me.GroupBox86.Location = New System.Drawing.Point(5, 0)
        Me.GroupBox86.Name = "GroupBox86"
        Me.GroupBox86.Size = New System.Drawing.Size(235, 105)
        Me.GroupBox86.TabIndex = 5
        Me.GroupBox86.TabStop = False
        Me.GroupBox86.Text = "Direct Commands"
        '
        'PrivacySendCommandButton
        '
        Me.PrivacySendCommandButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrivacySendCommandButton.Location = New System.Drawing.Point(150, 50)
        Me.PrivacySendCommandButton.Name = "PrivacySendCommandButton"
        Me.PrivacySendCommandButton.Size = New System.Drawing.Size(70, 23)
        Me.PrivacySendCommandButton.TabIndex = 5
        Me.PrivacySendCommandButton.Text = "Tweak"
        Me.PrivacySendCommandButton.UseVisualStyleBackColor = False
        '
        'PrivacyCommandByte2Text
        '
        Me.PrivacyCommandByte2Text.Location = New System.Drawing.Point(40, 51)
        Me.PrivacyCommandByte2Text.MaxLength = 2
        Me.PrivacyCommandByte2Text.Name = "PrivacyCommandByte2Text"
        Me.PrivacyCommandByte2Text.Size = New System.Drawing.Size(22, 20)
        Me.PrivacyCommandByte2Text.TabIndex = 4
        Me.PrivacyCommandByte2Text.Text = "00"
        Me.PrivacyCommandByte2Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Privacy4GeneralCommandByte2Text
        '
        Me.Privacy4GeneralCommandByte2Text.Location = New System.Drawing.Point(40, 26)
        Me.Privacy4GeneralCommandByte2Text.MaxLength = 2
        Me.Privacy4GeneralCommandByte2Text.Name = "Privacy4GeneralCommandByte2Text"
        Me.Privacy4GeneralCommandByte2Text.Size = New System.Drawing.Size(22, 20)
        Me.Privacy4GeneralCommandByte2Text.TabIndex = 1
        Me.Privacy4GeneralCommandByte2Text.Text = "00"
        Me.Privacy4GeneralCommandByte2Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PrivacyCommandByte1Text
        '
        Me.PrivacyCommandByte1Text.Location = New System.Drawing.Point(15, 51)
        Me.PrivacyCommandByte1Text.MaxLength = 2
        Me.PrivacyCommandByte1Text.Name = "PrivacyCommandByte1Text"
        Me.PrivacyCommandByte1Text.Size = New System.Drawing.Size(22, 20)
        Me.PrivacyCommandByte1Text.TabIndex = 3
        Me.PrivacyCommandByte1Text.Text = "00"
        Me.PrivacyCommandByte1Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Privacy4ExtendedCommandButton
        '
        Me.Privacy4ExtendedCommandButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Privacy4ExtendedCommandButton.Location = New System.Drawing.Point(150, 75)
        Me.Privacy4ExtendedCommandButton.Name = "Privacy4ExtendedCommandButton"
        Me.Privacy4ExtendedCommandButton.Size = New System.Drawing.Size(70, 23)
        Me.Privacy4ExtendedCommandButton.TabIndex = 10
        Me.Privacy4ExtendedCommandButton.Text = "Extended"
        Me.Privacy4ExtendedCommandButton.UseVisualStyleBackColor = False
        '
        'Privacy4GeneralCommandButton
        '
        Me.Privacy4GeneralCommandButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Privacy4GeneralCommandButton.Location = New System.Drawing.Point(150, 25)
        Me.Privacy4GeneralCommandButton.Name = "Privacy4GeneralCommandButton"
        Me.Privacy4GeneralCommandButton.Size = New System.Drawing.Size(70, 23)
        Me.Privacy4GeneralCommandButton.TabIndex = 2
        Me.Privacy4GeneralCommandButton.Text = "General"
        Me.Privacy4GeneralCommandButton.UseVisualStyleBackColor = False
        '
        'Privacy4ExtendedCommandByte4Text
        '
        Me.Privacy4ExtendedCommandByte4Text.Location = New System.Drawing.Point(90, 76)
        Me.Privacy4ExtendedCommandByte4Text.MaxLength = 2
        Me.Privacy4ExtendedCommandByte4Text.Name = "Privacy4ExtendedCommandByte4Text"
        Me.Privacy4ExtendedCommandByte4Text.Size = New System.Drawing.Size(22, 20)
        Me.Privacy4ExtendedCommandByte4Text.TabIndex = 9
        Me.Privacy4ExtendedCommandByte4Text.Text = "00"
        Me.Privacy4ExtendedCommandByte4Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Privacy4ExtendedCommandByte3Text
        '
        Me.Privacy4ExtendedCommandByte3Text.Location = New System.Drawing.Point(65, 76)
        Me.Privacy4ExtendedCommandByte3Text.MaxLength = 2
        Me.Privacy4ExtendedCommandByte3Text.Name = "Privacy4ExtendedCommandByte3Text"
        Me.Privacy4ExtendedCommandByte3Text.Size = New System.Drawing.Size(22, 20)
        Me.Privacy4ExtendedCommandByte3Text.TabIndex = 8
        Me.Privacy4ExtendedCommandByte3Text.Text = "00"
        Me.Privacy4ExtendedCommandByte3Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Privacy4ExtendedCommandByte2Text
        '
        Me.Privacy4ExtendedCommandByte2Text.Location = New System.Drawing.Point(40, 76)
        Me.Privacy4ExtendedCommandByte2Text.MaxLength = 2
        Me.Privacy4ExtendedCommandByte2Text.Name = "Privacy4ExtendedCommandByte2Text"
        Me.Privacy4ExtendedCommandByte2Text.Size = New System.Drawing.Size(22, 20)
        Me.Privacy4ExtendedCommandByte2Text.TabIndex = 7
        Me.Privacy4ExtendedCommandByte2Text.Text = "00"
        Me.Privacy4ExtendedCommandByte2Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Privacy4ExtendedCommandByte1Text
        '
        Me.Privacy4ExtendedCommandByte1Text.Location = New System.Drawing.Point(15, 76)
        Me.Privacy4ExtendedCommandByte1Text.MaxLength = 2
        Me.Privacy4ExtendedCommandByte1Text.Name = "Privacy4ExtendedCommandByte1Text"
        Me.Privacy4ExtendedCommandByte1Text.Size = New System.Drawing.Size(22, 20)
        Me.Privacy4ExtendedCommandByte1Text.TabIndex = 6
        Me.Privacy4ExtendedCommandByte1Text.Text = "00"
        Me.Privacy4ExtendedCommandByte1Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Privacy4GeneralCommandByte1Text
        '
        Me.Privacy4GeneralCommandByte1Text.Location = New System.Drawing.Point(15, 26)
        Me.Privacy4GeneralCommandByte1Text.MaxLength = 2
        Me.Privacy4GeneralCommandByte1Text.Name = "Privacy4GeneralCommandByte1Text"
        Me.Privacy4GeneralCommandByte1Text.Size = New System.Drawing.Size(22, 20)
        Me.Privacy4GeneralCommandByte1Text.TabIndex = 0
        Me.Privacy4GeneralCommandByte1Text.Text = "00"
        Me.Privacy4GeneralCommandByte1Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PrivacyDirectCommands
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(245, 110)
        Me.Controls.Add(Me.GroupBox86)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "PrivacyDirectCommands"
        Me.Text = "PrivacyDirectCommands"
        Me.GroupBox86.ResumeLayout(False)
        Me.GroupBox86.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox86 As System.Windows.Forms.GroupBox
    Friend WithEvents PrivacySendCommandButton As System.Windows.Forms.Button
    Friend WithEvents PrivacyCommandByte2Text As System.Windows.Forms.TextBox
    Friend WithEvents Privacy4GeneralCommandByte2Text As System.Windows.Forms.TextBox
    Friend WithEvents PrivacyCommandByte1Text As System.Windows.Forms.TextBox
    Friend WithEvents Privacy4ExtendedCommandButton As System.Windows.Forms.Button
    Friend WithEvents Privacy4GeneralCommandButton As System.Windows.Forms.Button
    Friend WithEvents Privacy4ExtendedCommandByte4Text As System.Windows.Forms.TextBox
    Friend WithEvents Privacy4ExtendedCommandByte3Text As System.Windows.Forms.TextBox
    Friend WithEvents Privacy4ExtendedCommandByte2Text As System.Windows.Forms.TextBox
    Friend WithEvents Privacy4ExtendedCommandByte1Text As System.Windows.Forms.TextBox
    Friend WithEvents Privacy4GeneralCommandByte1Text As System.Windows.Forms.TextBox
End Class
