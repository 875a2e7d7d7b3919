<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Setup_Menu_Explorer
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
        Me.SetupMenuRichText = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox4 = New System.Windows.Forms.RichTextBox()
        Me.ClearSetupMenuButton = New System.Windows.Forms.Button()
        Me.SaveSetupMenuButton = New System.Windows.Forms.Button()
        Me.ExitSetupMenuButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'SetupMenuRichText
        '
        Me.SetupMenuRichText.BackColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.SetupMenuRichText.HideSelection = False
        Me.SetupMenuRichText.Location = New System.Drawing.Point(5, 5)
        Me.SetupMenuRichText.Name = "SetupMenuRichText"
        Me.SetupMenuRichText.Size = New System.Drawing.Size(340, 360)
        Me.SetupMenuRichText.TabIndex = 0
        Me.SetupMenuRichText.Text = ""
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Location = New System.Drawing.Point(10, 405)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(330, 35)
        Me.RichTextBox2.TabIndex = 1
        Me.RichTextBox2.Text = "Reboot the MIC with the setup link in place.  Then navigate through the given men" & _
            "u using your keyboard."
        '
        'RichTextBox3
        '
        Me.RichTextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.RichTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox3.Location = New System.Drawing.Point(10, 460)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.Size = New System.Drawing.Size(325, 55)
        Me.RichTextBox3.TabIndex = 2
        Me.RichTextBox3.Text = "If you are changing any values, ensure you first load the current MIC settings f" & _
            "rom EEPROM into RAM, modify what you need to change and then write the RAM back " & _
            "to EEPROM back to save the new values."
        '
        'RichTextBox4
        '
        Me.RichTextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.RichTextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox4.ForeColor = System.Drawing.Color.Black
        Me.RichTextBox4.Location = New System.Drawing.Point(10, 445)
        Me.RichTextBox4.Name = "RichTextBox4"
        Me.RichTextBox4.Size = New System.Drawing.Size(55, 15)
        Me.RichTextBox4.TabIndex = 3
        Me.RichTextBox4.Text = "Note:"
        '
        'ClearSetupMenuButton
        '
        Me.ClearSetupMenuButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClearSetupMenuButton.Location = New System.Drawing.Point(10, 370)
        Me.ClearSetupMenuButton.Name = "ClearSetupMenuButton"
        Me.ClearSetupMenuButton.Size = New System.Drawing.Size(90, 23)
        Me.ClearSetupMenuButton.TabIndex = 5
        Me.ClearSetupMenuButton.Text = "Clear Window"
        Me.ClearSetupMenuButton.UseVisualStyleBackColor = False
        '
        'SaveSetupMenuButton
        '
        Me.SaveSetupMenuButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SaveSetupMenuButton.Location = New System.Drawing.Point(110, 370)
        Me.SaveSetupMenuButton.Name = "SaveSetupMenuButton"
        Me.SaveSetupMenuButton.Size = New System.Drawing.Size(90, 23)
        Me.SaveSetupMenuButton.TabIndex = 6
        Me.SaveSetupMenuButton.Text = "Save Comms"
        Me.SaveSetupMenuButton.UseVisualStyleBackColor = False
        '
        'ExitSetupMenuButton
        '
        Me.ExitSetupMenuButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ExitSetupMenuButton.Location = New System.Drawing.Point(270, 370)
        Me.ExitSetupMenuButton.Name = "ExitSetupMenuButton"
        Me.ExitSetupMenuButton.Size = New System.Drawing.Size(75, 23)
        Me.ExitSetupMenuButton.TabIndex = 7
        Me.ExitSetupMenuButton.Text = "Exit"
        Me.ExitSetupMenuButton.UseVisualStyleBackColor = False
        '
        'Setup_Menu_Explorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(350, 527)
        Me.Controls.Add(Me.ExitSetupMenuButton)
        Me.Controls.Add(Me.SaveSetupMenuButton)
        Me.Controls.Add(Me.ClearSetupMenuButton)
        Me.Controls.Add(Me.SetupMenuRichText)
        Me.Controls.Add(Me.RichTextBox4)
        Me.Controls.Add(Me.RichTextBox2)
        Me.Controls.Add(Me.RichTextBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "Setup_Menu_Explorer"
        Me.Text = "Setup Menu Explorer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SetupMenuRichText As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox3 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox4 As System.Windows.Forms.RichTextBox
    Friend WithEvents ClearSetupMenuButton As System.Windows.Forms.Button
    Friend WithEvents SaveSetupMenuButton As System.Windows.Forms.Button
    Friend WithEvents ExitSetupMenuButton As System.Windows.Forms.Button
End Class
