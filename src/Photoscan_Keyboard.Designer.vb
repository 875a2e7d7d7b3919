<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Photoscan_Keyboard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Photoscan_Keyboard))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.HelpButton = New System.Windows.Forms.PictureBox
        Me.CloseButton = New System.Windows.Forms.Button
        Me.IrisCloseButton = New System.Windows.Forms.Button
        Me.IRButton = New System.Windows.Forms.Button
        Me.WiperButton = New System.Windows.Forms.Button
        Me.WasherButton = New System.Windows.Forms.Button
        Me.IrisOpenButton = New System.Windows.Forms.Button
        Me.FocusNearButton = New System.Windows.Forms.Button
        Me.ZoomOutButton = New System.Windows.Forms.Button
        Me.UpButton = New System.Windows.Forms.Button
        Me.LeftButton = New System.Windows.Forms.Button
        Me.RightButton = New System.Windows.Forms.Button
        Me.DownButton = New System.Windows.Forms.Button
        Me.StopButton = New System.Windows.Forms.Button
        Me.DZButton = New System.Windows.Forms.Button
        Me.ZoomInButton = New System.Windows.Forms.Button
        Me.FocusFarButton = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        CType(Me.HelpButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.HelpButton)
        Me.Panel1.Controls.Add(Me.CloseButton)
        Me.Panel1.Controls.Add(Me.IrisCloseButton)
        Me.Panel1.Controls.Add(Me.IRButton)
        Me.Panel1.Controls.Add(Me.WiperButton)
        Me.Panel1.Controls.Add(Me.WasherButton)
        Me.Panel1.Controls.Add(Me.IrisOpenButton)
        Me.Panel1.Controls.Add(Me.FocusNearButton)
        Me.Panel1.Controls.Add(Me.ZoomOutButton)
        Me.Panel1.Controls.Add(Me.UpButton)
        Me.Panel1.Controls.Add(Me.LeftButton)
        Me.Panel1.Controls.Add(Me.RightButton)
        Me.Panel1.Controls.Add(Me.DownButton)
        Me.Panel1.Controls.Add(Me.StopButton)
        Me.Panel1.Controls.Add(Me.DZButton)
        Me.Panel1.Controls.Add(Me.ZoomInButton)
        Me.Panel1.Controls.Add(Me.FocusFarButton)
        Me.Panel1.Location = New System.Drawing.Point(3, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(449, 271)
        Me.Panel1.TabIndex = 21
        '
        'HelpButton
        '
        Me.HelpButton.Image = CType(resources.GetObject("HelpButton.Image"), System.Drawing.Image)
        Me.HelpButton.InitialImage = CType(resources.GetObject("HelpButton.InitialImage"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(409, 12)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(28, 20)
        Me.HelpButton.TabIndex = 29
        Me.HelpButton.TabStop = False
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(3, 3)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(69, 29)
        Me.CloseButton.TabIndex = 28
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'IrisCloseButton
        '
        Me.IrisCloseButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.IrisCloseButton.Location = New System.Drawing.Point(230, 88)
        Me.IrisCloseButton.Name = "IrisCloseButton"
        Me.IrisCloseButton.Size = New System.Drawing.Size(80, 22)
        Me.IrisCloseButton.TabIndex = 14
        Me.IrisCloseButton.Text = "N2"
        Me.IrisCloseButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.IrisCloseButton.UseVisualStyleBackColor = True
        '
        'IRButton
        '
        Me.IRButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.IRButton.Location = New System.Drawing.Point(209, 13)
        Me.IRButton.Name = "IRButton"
        Me.IRButton.Size = New System.Drawing.Size(80, 22)
        Me.IRButton.TabIndex = 27
        Me.IRButton.Text = "IR"
        Me.IRButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.IRButton.UseVisualStyleBackColor = True
        '
        'WiperButton
        '
        Me.WiperButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.WiperButton.Location = New System.Drawing.Point(335, 13)
        Me.WiperButton.Name = "WiperButton"
        Me.WiperButton.Size = New System.Drawing.Size(80, 22)
        Me.WiperButton.TabIndex = 25
        Me.WiperButton.Text = "N1"
        Me.WiperButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.WiperButton.UseVisualStyleBackColor = True
        '
        'WasherButton
        '
        Me.WasherButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.WasherButton.Location = New System.Drawing.Point(42, 13)
        Me.WasherButton.Name = "WasherButton"
        Me.WasherButton.Size = New System.Drawing.Size(80, 22)
        Me.WasherButton.TabIndex = 24
        Me.WasherButton.Text = "N14"
        Me.WasherButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.WasherButton.UseVisualStyleBackColor = True
        '
        'IrisOpenButton
        '
        Me.IrisOpenButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.IrisOpenButton.Location = New System.Drawing.Point(230, 144)
        Me.IrisOpenButton.Name = "IrisOpenButton"
        Me.IrisOpenButton.Size = New System.Drawing.Size(80, 22)
        Me.IrisOpenButton.TabIndex = 23
        Me.IrisOpenButton.Text = "N3"
        Me.IrisOpenButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.IrisOpenButton.UseVisualStyleBackColor = True
        '
        'FocusNearButton
        '
        Me.FocusNearButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.FocusNearButton.Location = New System.Drawing.Point(42, 241)
        Me.FocusNearButton.Name = "FocusNearButton"
        Me.FocusNearButton.Size = New System.Drawing.Size(80, 22)
        Me.FocusNearButton.TabIndex = 22
        Me.FocusNearButton.Text = "N12"
        Me.FocusNearButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.FocusNearButton.UseVisualStyleBackColor = True
        '
        'ZoomOutButton
        '
        Me.ZoomOutButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ZoomOutButton.Location = New System.Drawing.Point(42, 116)
        Me.ZoomOutButton.Name = "ZoomOutButton"
        Me.ZoomOutButton.Size = New System.Drawing.Size(80, 22)
        Me.ZoomOutButton.TabIndex = 20
        Me.ZoomOutButton.Text = "N13"
        Me.ZoomOutButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ZoomOutButton.UseVisualStyleBackColor = True
        '
        'UpButton
        '
        Me.UpButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.UpButton.Location = New System.Drawing.Point(335, 95)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(80, 22)
        Me.UpButton.TabIndex = 0
        Me.UpButton.Text = "4"
        Me.UpButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'LeftButton
        '
        Me.LeftButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LeftButton.Location = New System.Drawing.Point(308, 120)
        Me.LeftButton.Name = "LeftButton"
        Me.LeftButton.Size = New System.Drawing.Size(80, 22)
        Me.LeftButton.TabIndex = 2
        Me.LeftButton.Text = "6"
        Me.LeftButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LeftButton.UseVisualStyleBackColor = True
        '
        'RightButton
        '
        Me.RightButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.RightButton.Location = New System.Drawing.Point(362, 120)
        Me.RightButton.Name = "RightButton"
        Me.RightButton.Size = New System.Drawing.Size(80, 22)
        Me.RightButton.TabIndex = 6
        Me.RightButton.Text = "7"
        Me.RightButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RightButton.UseVisualStyleBackColor = True
        '
        'DownButton
        '
        Me.DownButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.DownButton.Location = New System.Drawing.Point(335, 144)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(80, 22)
        Me.DownButton.TabIndex = 4
        Me.DownButton.Text = "2"
        Me.DownButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'StopButton
        '
        Me.StopButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.StopButton.Location = New System.Drawing.Point(191, 120)
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(80, 22)
        Me.StopButton.TabIndex = 26
        Me.StopButton.Text = "Stop"
        Me.StopButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.StopButton.UseVisualStyleBackColor = True
        '
        'DZButton
        '
        Me.DZButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.DZButton.Location = New System.Drawing.Point(42, 95)
        Me.DZButton.Name = "DZButton"
        Me.DZButton.Size = New System.Drawing.Size(80, 22)
        Me.DZButton.TabIndex = 18
        Me.DZButton.Text = "N17"
        Me.DZButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.DZButton.UseVisualStyleBackColor = True
        '
        'ZoomInButton
        '
        Me.ZoomInButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ZoomInButton.Location = New System.Drawing.Point(181, 116)
        Me.ZoomInButton.Name = "ZoomInButton"
        Me.ZoomInButton.Size = New System.Drawing.Size(90, 30)
        Me.ZoomInButton.TabIndex = 19
        Me.ZoomInButton.Text = "9"
        Me.ZoomInButton.UseVisualStyleBackColor = True
        '
        'FocusFarButton
        '
        Me.FocusFarButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.FocusFarButton.Location = New System.Drawing.Point(335, 241)
        Me.FocusFarButton.Name = "FocusFarButton"
        Me.FocusFarButton.Size = New System.Drawing.Size(80, 22)
        Me.FocusFarButton.TabIndex = 21
        Me.FocusFarButton.Text = "N11"
        Me.FocusFarButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.FocusFarButton.UseVisualStyleBackColor = True
        '
        'Photoscan_Keyboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(455, 275)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Photoscan_Keyboard"
        Me.Text = "Photoscan_Keyboard"
        Me.Panel1.ResumeLayout(False)
        CType(Me.HelpButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents HelpButton As System.Windows.Forms.PictureBox
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Public WithEvents IrisCloseButton As System.Windows.Forms.Button
    Public WithEvents IRButton As System.Windows.Forms.Button
    Public WithEvents WiperButton As System.Windows.Forms.Button
    Public WithEvents WasherButton As System.Windows.Forms.Button
    Public WithEvents IrisOpenButton As System.Windows.Forms.Button
    Public WithEvents FocusNearButton As System.Windows.Forms.Button
    Public WithEvents ZoomOutButton As System.Windows.Forms.Button
    Public WithEvents UpButton As System.Windows.Forms.Button
    Public WithEvents LeftButton As System.Windows.Forms.Button
    Public WithEvents RightButton As System.Windows.Forms.Button
    Public WithEvents DownButton As System.Windows.Forms.Button
    Public WithEvents StopButton As System.Windows.Forms.Button
    Public WithEvents DZButton As System.Windows.Forms.Button
    Public WithEvents ZoomInButton As System.Windows.Forms.Button
    Public WithEvents FocusFarButton As System.Windows.Forms.Button
End Class
