<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsSerialNumber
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
        Me.GroupBox54 = New System.Windows.Forms.GroupBox()
        Me.ReadSerialNoButton = New System.Windows.Forms.Button()
        Me.ApplySerialNoButton = New System.Windows.Forms.Button()
        Me.SerialNoText = New System.Windows.Forms.TextBox()
        Me.GroupBox54.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox54
        '
        Me.GroupBox54.Controls.Add(Me.ReadSerialNoButton)
        Me.GroupBox54.Controls.Add(Me.ApplySerialNoButton)
        Me.GroupBox54.Controls.Add(Me.SerialNoText)
        Me.GroupBox54.Location = New System.Drawing.Point(10, 0)
        Me.GroupBox54.Name = "GroupBox54"
        Me.GroupBox54.Size = New System.Drawing.Size(225, 80)
        Me.GroupBox54.TabIndex = 3
        Me.GroupBox54.TabStop = False
        Me.GroupBox54.Text = "MIC Serial Number"
        '
        'ReadSerialNoButton
        '
        Me.ReadSerialNoButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ReadSerialNoButton.Location = New System.Drawing.Point(165, 50)
        Me.ReadSerialNoButton.Name = "ReadSerialNoButton"
        Me.ReadSerialNoButton.Size = New System.Drawing.Size(50, 23)
        Me.ReadSerialNoButton.TabIndex = 2
        Me.ReadSerialNoButton.Text = "Read"
        Me.ReadSerialNoButton.UseVisualStyleBackColor = False
        '
        'ApplySerialNoButton
        '
        Me.ApplySerialNoButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ApplySerialNoButton.Location = New System.Drawing.Point(110, 50)
        Me.ApplySerialNoButton.Name = "ApplySerialNoButton"
        Me.ApplySerialNoButton.Size = New System.Drawing.Size(50, 23)
        Me.ApplySerialNoButton.TabIndex = 1
        Me.ApplySerialNoButton.Text = "Set"
        Me.ApplySerialNoButton.UseVisualStyleBackColor = False
        '
        'SerialNoText
        '
        Me.SerialNoText.Location = New System.Drawing.Point(10, 25)
        Me.SerialNoText.MaxLength = 18
        Me.SerialNoText.Name = "SerialNoText"
        Me.SerialNoText.Size = New System.Drawing.Size(205, 20)
        Me.SerialNoText.TabIndex = 0
        '
        'SettingsSerialNumber
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(602, 491)
        Me.Controls.Add(Me.GroupBox54)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "SettingsSerialNumber"
        Me.Text = "SettingsSerialNumber"
        Me.GroupBox54.ResumeLayout(False)
        Me.GroupBox54.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox54 As System.Windows.Forms.GroupBox
    Friend WithEvents ReadSerialNoButton As System.Windows.Forms.Button
    Friend WithEvents ApplySerialNoButton As System.Windows.Forms.Button
    Friend WithEvents SerialNoText As System.Windows.Forms.TextBox
End Class
