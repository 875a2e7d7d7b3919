<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen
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
        Me.m_ctlVersion = New System.Windows.Forms.Label()
        Dim m_ctlTitle As System.Windows.Forms.Label
        Dim PictureBox1 As System.Windows.Forms.PictureBox
        Dim label1 As System.Windows.Forms.Label
        PictureBox1 = New System.Windows.Forms.PictureBox()
        m_ctlTitle = New System.Windows.Forms.Label()
        label1 = New System.Windows.Forms.Label()
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        PictureBox1.Image = My.Resources.Resources.SplashScreen
        PictureBox1.InitialImage = My.Resources.Resources.SplashScreen
        PictureBox1.Location = New System.Drawing.Point(0, 0)
        PictureBox1.Name = "SplashPictureBox"
        PictureBox1.Size = New System.Drawing.Size(493, 303)
        PictureBox1.TabIndex = 0
        PictureBox1.TabStop = False
        '
        'm_ctlTitle
        '
        m_ctlTitle.AutoSize = True
        m_ctlTitle.BackColor = System.Drawing.Color.White
        m_ctlTitle.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        m_ctlTitle.Location = New System.Drawing.Point(15, 115)
        m_ctlTitle.Name = "SplashCamsetTitle"
        m_ctlTitle.Size = New System.Drawing.Size(164, 26)
        m_ctlTitle.TabIndex = 1
        m_ctlTitle.Text = "Universal Cam-set"
        '
        'm_ctlVersion
        '
        Me.m_ctlVersion.AutoSize = True
        Me.m_ctlVersion.BackColor = System.Drawing.Color.White
        Me.m_ctlVersion.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.m_ctlVersion.Location = New System.Drawing.Point(20, 140)
        Me.m_ctlVersion.Name = "m_ctlVersion"
        Me.m_ctlVersion.Size = New System.Drawing.Size(89, 13)
        Me.m_ctlVersion.TabIndex = 2
        Me.m_ctlVersion.Text = "Version : 4.xx.xx.xx"
        '
        'label1
        '
        label1.AutoSize = True
        label1.BackColor = System.Drawing.Color.White
        label1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        label1.Location = New System.Drawing.Point(20, 105)
        label1.Name = "Label1"
        label1.Size = New System.Drawing.Size(164, 13)
        label1.TabIndex = 3
        label1.Text = "Universal Camera Setup Software"
        '
        'SplashScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(491, 301)
        Me.ControlBox = False
        Me.Controls.Add(label1)
        Me.Controls.Add(Me.m_ctlVersion)
        Me.Controls.Add(m_ctlTitle)
        Me.Controls.Add(PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents m_ctlVersion As System.Windows.Forms.Label
End Class
