<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class EEPROMCopier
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
        Me.GroupBox53 = New System.Windows.Forms.GroupBox
        Me.UploadEEPROMButton = New System.Windows.Forms.Button
        Me.DownloadEEPROMButton = New System.Windows.Forms.Button
        Me.EEPROMCopierProgress = New System.Windows.Forms.ProgressBar
        Me.GroupBox53.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox53
        '
        Me.GroupBox53.Controls.Add(Me.UploadEEPROMButton)
        Me.GroupBox53.Controls.Add(Me.DownloadEEPROMButton)
        Me.GroupBox53.Controls.Add(Me.EEPROMCopierProgress)
        Me.GroupBox53.Location = New System.Drawing.Point(10, 0)
        Me.GroupBox53.Name = "GroupBox53"
        Me.GroupBox53.Size = New System.Drawing.Size(225, 105)
        Me.GroupBox53.TabIndex = 4
        Me.GroupBox53.TabStop = False
        Me.GroupBox53.Text = "EEPROM Copier"
        '
        'UploadEEPROMButton
        '
        Me.UploadEEPROMButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UploadEEPROMButton.Location = New System.Drawing.Point(35, 50)
        Me.UploadEEPROMButton.Name = "UploadEEPROMButton"
        Me.UploadEEPROMButton.Size = New System.Drawing.Size(150, 23)
        Me.UploadEEPROMButton.TabIndex = 1
        Me.UploadEEPROMButton.Text = "Upload EEPROM From File"
        Me.UploadEEPROMButton.UseVisualStyleBackColor = False
        '
        'DownloadEEPROMButton
        '
        Me.DownloadEEPROMButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DownloadEEPROMButton.Location = New System.Drawing.Point(35, 25)
        Me.DownloadEEPROMButton.Name = "DownloadEEPROMButton"
        Me.DownloadEEPROMButton.Size = New System.Drawing.Size(150, 23)
        Me.DownloadEEPROMButton.TabIndex = 0
        Me.DownloadEEPROMButton.Text = "Download EEPROM To File"
        Me.DownloadEEPROMButton.UseVisualStyleBackColor = False
        '
        'EEPROMCopierProgress
        '
        Me.EEPROMCopierProgress.Location = New System.Drawing.Point(10, 80)
        Me.EEPROMCopierProgress.Name = "EEPROMCopierProgress"
        Me.EEPROMCopierProgress.Size = New System.Drawing.Size(205, 15)
        Me.EEPROMCopierProgress.TabIndex = 0
        '
        'EEPROMCopier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.GroupBox53)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "EEPROMCopier"
        Me.Text = "EEPROMCopier"
        Me.GroupBox53.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox53 As System.Windows.Forms.GroupBox
    Friend WithEvents UploadEEPROMButton As System.Windows.Forms.Button
    Friend WithEvents DownloadEEPROMButton As System.Windows.Forms.Button
    Friend WithEvents EEPROMCopierProgress As System.Windows.Forms.ProgressBar
End Class
