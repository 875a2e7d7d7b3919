<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DirectCommand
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
        Me.GroupBox72 = New System.Windows.Forms.GroupBox
        Me.SendDirectCommandButton = New System.Windows.Forms.Button
        Me.DirectCommandtext = New System.Windows.Forms.TextBox
        Me.GroupBox72.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox72
        '
        Me.GroupBox72.Controls.Add(Me.SendDirectCommandButton)
        Me.GroupBox72.Controls.Add(Me.DirectCommandtext)
        Me.GroupBox72.Location = New System.Drawing.Point(10, 0)
        Me.GroupBox72.Name = "GroupBox72"
        Me.GroupBox72.Size = New System.Drawing.Size(590, 75)
        Me.GroupBox72.TabIndex = 2
        Me.GroupBox72.TabStop = False
        Me.GroupBox72.Text = "Send Direct Command (Bytes must be in HEX and comma separated, without Header or C" & _
            "S)"
        '
        'SendDirectCommandButton
        '
        Me.SendDirectCommandButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SendDirectCommandButton.Location = New System.Drawing.Point(10, 45)
        Me.SendDirectCommandButton.Name = "SendDirectCommandButton"
        Me.SendDirectCommandButton.Size = New System.Drawing.Size(75, 20)
        Me.SendDirectCommandButton.TabIndex = 1
        Me.SendDirectCommandButton.Text = "Send Now"
        Me.SendDirectCommandButton.UseVisualStyleBackColor = False
        '
        'DirectCommandtext
        '
        Me.DirectCommandtext.Location = New System.Drawing.Point(10, 20)
        Me.DirectCommandtext.Name = "DirectCommandtext"
        Me.DirectCommandtext.Size = New System.Drawing.Size(565, 20)
        Me.DirectCommandtext.TabIndex = 0
        '
        'DirectCommand
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.GroupBox72)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "DirectCommand"
        Me.Text = "DirectCommand"
        Me.GroupBox72.ResumeLayout(False)
        Me.GroupBox72.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox72 As System.Windows.Forms.GroupBox
    Friend WithEvents SendDirectCommandButton As System.Windows.Forms.Button
    Friend WithEvents DirectCommandtext As System.Windows.Forms.TextBox
End Class
