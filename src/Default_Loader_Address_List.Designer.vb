<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Default_Loader_Address_List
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
        Me.AddressListRichTextBox = New System.Windows.Forms.RichTextBox
        Me.AddressListOKButton = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'AddressListRichTextBox
        '
        Me.AddressListRichTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.AddressListRichTextBox.Location = New System.Drawing.Point(5, 30)
        Me.AddressListRichTextBox.Name = "AddressListRichTextBox"
        Me.AddressListRichTextBox.Size = New System.Drawing.Size(395, 235)
        Me.AddressListRichTextBox.TabIndex = 0
        Me.AddressListRichTextBox.Text = ""
        '
        'AddressListOKButton
        '
        Me.AddressListOKButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AddressListOKButton.Location = New System.Drawing.Point(320, 270)
        Me.AddressListOKButton.Name = "AddressListOKButton"
        Me.AddressListOKButton.Size = New System.Drawing.Size(75, 23)
        Me.AddressListOKButton.TabIndex = 1
        Me.AddressListOKButton.Text = "OK"
        Me.AddressListOKButton.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(339, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "The defaults in Universal Cam-set were uploaded to the following MICs"
        '
        'Default_Loader_Address_List
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(401, 296)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AddressListOKButton)
        Me.Controls.Add(Me.AddressListRichTextBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Default_Loader_Address_List"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Default Loader Address List"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AddressListRichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents AddressListOKButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
