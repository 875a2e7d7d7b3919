<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutContact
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
        Dim GroupBox1 As System.Windows.Forms.GroupBox
        Dim Label100 As System.Windows.Forms.Label
        Dim Label101 As System.Windows.Forms.Label
        Dim Label102 As System.Windows.Forms.Label
        Dim Label103 As System.Windows.Forms.Label
        Dim Label104 As System.Windows.Forms.Label
        Dim Label105 As System.Windows.Forms.Label
        Dim Label106 As System.Windows.Forms.Label
        Dim Label107 As System.Windows.Forms.Label
        Dim Label108 As System.Windows.Forms.Label
        Dim Label109 As System.Windows.Forms.Label
        Dim Label110 As System.Windows.Forms.Label
        Dim Label111 As System.Windows.Forms.Label
        Dim Label112 As System.Windows.Forms.Label
        Dim Label113 As System.Windows.Forms.Label
        Dim Label114 As System.Windows.Forms.Label
        Dim Label115 As System.Windows.Forms.Label
        Dim Label116 As System.Windows.Forms.Label
        Dim Label117 As System.Windows.Forms.Label
        Dim Label118 As System.Windows.Forms.Label
        Dim Label119 As System.Windows.Forms.Label
        Dim Label120 As System.Windows.Forms.Label
        Dim Label121 As System.Windows.Forms.Label
        Dim Label122 As System.Windows.Forms.Label
        Dim Label123 As System.Windows.Forms.Label
        Dim Label124 As System.Windows.Forms.Label
        Dim Label125 As System.Windows.Forms.Label
        Dim Label126 As System.Windows.Forms.Label
        Dim Label127 As System.Windows.Forms.Label
        Dim Label128 As System.Windows.Forms.Label
        Dim Label129 As System.Windows.Forms.Label
        Dim Label130 As System.Windows.Forms.Label
        Dim Label131 As System.Windows.Forms.Label
        Dim Label97 As System.Windows.Forms.Label
        Dim Label98 As System.Windows.Forms.Label
        Dim Label99 As System.Windows.Forms.Label
        Dim PictureBox1 As System.Windows.Forms.PictureBox
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutContact))
        m_ctlVersionValue = New System.Windows.Forms.Label
        Label119 = New System.Windows.Forms.Label
        Label120 = New System.Windows.Forms.Label
        Label131 = New System.Windows.Forms.Label
        Label130 = New System.Windows.Forms.Label
        PictureBox1 = New System.Windows.Forms.PictureBox
        Label121 = New System.Windows.Forms.Label
        Label122 = New System.Windows.Forms.Label
        PictureBox2 = New System.Windows.Forms.PictureBox
        Label123 = New System.Windows.Forms.Label
        Label124 = New System.Windows.Forms.Label
        Label125 = New System.Windows.Forms.Label
        Label126 = New System.Windows.Forms.Label
        Label127 = New System.Windows.Forms.Label
        Label128 = New System.Windows.Forms.Label
        Label129 = New System.Windows.Forms.Label
        Label97 = New System.Windows.Forms.Label
        Label108 = New System.Windows.Forms.Label
        Label98 = New System.Windows.Forms.Label
        Label109 = New System.Windows.Forms.Label
        Label99 = New System.Windows.Forms.Label
        Label110 = New System.Windows.Forms.Label
        Label100 = New System.Windows.Forms.Label
        Label111 = New System.Windows.Forms.Label
        Label101 = New System.Windows.Forms.Label
        Label112 = New System.Windows.Forms.Label
        Label102 = New System.Windows.Forms.Label
        Label113 = New System.Windows.Forms.Label
        Label103 = New System.Windows.Forms.Label
        Label114 = New System.Windows.Forms.Label
        Label107 = New System.Windows.Forms.Label
        Label115 = New System.Windows.Forms.Label
        Label106 = New System.Windows.Forms.Label
        Label116 = New System.Windows.Forms.Label
        Label105 = New System.Windows.Forms.Label
        Label117 = New System.Windows.Forms.Label
        Label104 = New System.Windows.Forms.Label
        Label118 = New System.Windows.Forms.Label
        GroupBox1 = New System.Windows.Forms.GroupBox
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label119
        '
        Label119.AutoSize = True
        Label119.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Label119.Location = New System.Drawing.Point(370, 470)
        Label119.Name = "Label119"
        Label119.Size = New System.Drawing.Size(122, 13)
        Label119.TabIndex = 43
        Label119.Text = "www.camvendor.example"
        '
        'm_ctlVersionValue
        '
        m_ctlVersionValue.AutoSize = True
        m_ctlVersionValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        m_ctlVersionValue.Location = New System.Drawing.Point(140, 136)
        m_ctlVersionValue.Name = "m_ctlVersionValue"
        m_ctlVersionValue.Size = New System.Drawing.Size(52, 13)
        m_ctlVersionValue.TabIndex = 19
        m_ctlVersionValue.Text = "4.xx.xx.xx"
        '
        'Label120
        '
        Label120.AutoSize = True
        Label120.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Label120.Location = New System.Drawing.Point(370, 455)
        Label120.Name = "Label120"
        Label120.Size = New System.Drawing.Size(161, 13)
        Label120.TabIndex = 42
        Label120.Text = "apr.contact@camvendor.example"
        '
        'Label131
        '
        Label131.AutoSize = True
        Label131.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label131.Location = New System.Drawing.Point(40, 134)
        Label131.Name = "Label131"
        Label131.Size = New System.Drawing.Size(49, 13)
        Label131.TabIndex = 13
        Label131.Text = "Version"
        '
        'Label130
        '
        Label130.AutoSize = True
        Label130.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label130.Location = New System.Drawing.Point(32, 110)
        Label130.Name = "Label130"
        Label130.Size = New System.Drawing.Size(145, 16)
        Label130.TabIndex = 12
        Label130.Text = "Cam-set Information"
        '
        'PictureBox1
        '
        PictureBox1.BackColor = System.Drawing.Color.Transparent
        PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        PictureBox1.Location = New System.Drawing.Point(60, 215)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New System.Drawing.Size(135, 240)
        PictureBox1.TabIndex = 1
        PictureBox1.TabStop = False
        '
        'Label121
        '
        Label121.AutoSize = True
        Label121.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Label121.Location = New System.Drawing.Point(370, 440)
        Label121.Name = "Label121"
        Label121.Size = New System.Drawing.Size(79, 13)
        Label121.TabIndex = 41
        Label121.Text = "+65 5550 0199"
        '
        'Label122
        '
        Label122.AutoSize = True
        Label122.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Label122.Location = New System.Drawing.Point(370, 425)
        Label122.Name = "Label122"
        Label122.Size = New System.Drawing.Size(79, 13)
        Label122.TabIndex = 40
        Label122.Text = "+65 5550 0100"
        '
        'PictureBox2
        '
        PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        PictureBox2.InitialImage = My.Resources.Resources.BoschLogo
        PictureBox2.Location = New System.Drawing.Point(33, 55)
        PictureBox2.Name = "PictureBox2"
        PictureBox2.Size = New System.Drawing.Size(187, 45)
        PictureBox2.TabIndex = 14
        PictureBox2.TabStop = False
        '
        'Label123
        '
        Label123.AutoSize = True
        Label123.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Label123.Location = New System.Drawing.Point(370, 382)
        Label123.Name = "Label123"
        Label123.Size = New System.Drawing.Size(157, 39)
        Label123.TabIndex = 39
        Label123.Text = "Example Vendor Pte Ltd" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 Example Street" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Singapore 000001"
        '
        'Label124
        '
        Label124.AutoSize = True
        Label124.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label124.Location = New System.Drawing.Point(295, 468)
        Label124.Name = "Label124"
        Label124.Size = New System.Drawing.Size(53, 13)
        Label124.TabIndex = 38
        Label124.Text = "Website"
        '
        'Label125
        '
        Label125.AutoSize = True
        Label125.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label125.Location = New System.Drawing.Point(295, 453)
        Label125.Name = "Label125"
        Label125.Size = New System.Drawing.Size(37, 13)
        Label125.TabIndex = 37
        Label125.Text = "Email"
        '
        'Label126
        '
        Label126.AutoSize = True
        Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label126.Location = New System.Drawing.Point(295, 438)
        Label126.Name = "Label126"
        Label126.Size = New System.Drawing.Size(27, 13)
        Label126.TabIndex = 36
        Label126.Text = "Fax"
        '
        'Label127
        '
        Label127.AutoSize = True
        Label127.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label127.Location = New System.Drawing.Point(295, 423)
        Label127.Name = "Label127"
        Label127.Size = New System.Drawing.Size(43, 13)
        Label127.TabIndex = 35
        Label127.Text = "Phone"
        '
        'Label128
        '
        Label128.AutoSize = True
        Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label128.Location = New System.Drawing.Point(295, 381)
        Label128.Name = "Label128"
        Label128.Size = New System.Drawing.Size(52, 13)
        Label128.TabIndex = 34
        Label128.Text = "Address"
        '
        'Label129
        '
        Label129.AutoSize = True
        Label129.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label129.Location = New System.Drawing.Point(286, 362)
        Label129.Name = "Label129"
        Label129.Size = New System.Drawing.Size(90, 16)
        Label129.TabIndex = 33
        Label129.Text = "Asia Pacific"
        '
        'Label97
        '
        Label97.AutoSize = True
        Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label97.Location = New System.Drawing.Point(285, 23)
        Label97.Name = "Label97"
        Label97.Size = New System.Drawing.Size(73, 16)
        Label97.TabIndex = 11
        Label97.Text = "Americas"
        '
        'Label108
        '
        Label108.AutoSize = True
        Label108.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Label108.Location = New System.Drawing.Point(375, 315)
        Label108.Name = "Label108"
        Label108.Size = New System.Drawing.Size(122, 13)
        Label108.TabIndex = 32
        Label108.Text = "www.camvendor.example"
        '
        'Label98
        '
        Label98.AutoSize = True
        Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label98.Location = New System.Drawing.Point(295, 37)
        Label98.Name = "Label98"
        Label98.Size = New System.Drawing.Size(52, 13)
        Label98.TabIndex = 12
        Label98.Text = "Address"
        '
        'Label109
        '
        Label109.AutoSize = True
        Label109.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Label109.Location = New System.Drawing.Point(375, 300)
        Label109.Name = "Label109"
        Label109.Size = New System.Drawing.Size(172, 13)
        Label109.TabIndex = 31
        Label109.Text = "emea.contact@camvendor.example"
        '
        'Label99
        '
        Label99.AutoSize = True
        Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label99.Location = New System.Drawing.Point(295, 103)
        Label99.Name = "Label99"
        Label99.Size = New System.Drawing.Size(43, 13)
        Label99.TabIndex = 13
        Label99.Text = "Phone"
        '
        'Label110
        '
        Label110.AutoSize = True
        Label110.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Label110.Location = New System.Drawing.Point(375, 285)
        Label110.Name = "Label110"
        Label110.Size = New System.Drawing.Size(88, 13)
        Label110.TabIndex = 30
        Label110.Text = "+31 40 5550 199"
        '
        'Label100
        '
        Label100.AutoSize = True
        Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label100.Location = New System.Drawing.Point(295, 118)
        Label100.Name = "Label100"
        Label100.Size = New System.Drawing.Size(27, 13)
        Label100.TabIndex = 14
        Label100.Text = "Fax"
        '
        'Label111
        '
        Label111.AutoSize = True
        Label111.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Label111.Location = New System.Drawing.Point(375, 270)
        Label111.Name = "Label111"
        Label111.Size = New System.Drawing.Size(88, 13)
        Label111.TabIndex = 29
        Label111.Text = "+31 40 5550 100"
        '
        'Label101
        '
        Label101.AutoSize = True
        Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label101.Location = New System.Drawing.Point(295, 133)
        Label101.Name = "Label101"
        Label101.Size = New System.Drawing.Size(37, 13)
        Label101.TabIndex = 15
        Label101.Text = "Email"
        '
        'Label112
        '
        Label112.AutoSize = True
        Label112.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Label112.Location = New System.Drawing.Point(375, 215)
        Label112.Name = "Label112"
        Label112.Size = New System.Drawing.Size(140, 52)
        Label112.TabIndex = 28
        Label112.Text = "Example Vendor B.V" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "P.O Box 00000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0000 AA Example City" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The Netherlands"
        '
        'Label102
        '
        Label102.AutoSize = True
        Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label102.Location = New System.Drawing.Point(295, 148)
        Label102.Name = "Label102"
        Label102.Size = New System.Drawing.Size(53, 13)
        Label102.TabIndex = 16
        Label102.Text = "Website"
        '
        'Label113
        '
        Label113.AutoSize = True
        Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label113.Location = New System.Drawing.Point(295, 313)
        Label113.Name = "Label113"
        Label113.Size = New System.Drawing.Size(53, 13)
        Label113.TabIndex = 27
        Label113.Text = "Website"
        '
        'Label103
        '
        Label103.AutoSize = True
        Label103.BackColor = System.Drawing.Color.Transparent
        Label103.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Label103.Location = New System.Drawing.Point(375, 38)
        Label103.Name = "Label103"
        Label103.Size = New System.Drawing.Size(138, 65)
        Label103.TabIndex = 17
        Label103.Text = "Example Vendor Inc" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "100 Example Road" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Example City" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pennsylvania 00000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "USA"
        '
        'Label114
        '
        Label114.AutoSize = True
        Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label114.Location = New System.Drawing.Point(295, 298)
        Label114.Name = "Label114"
        Label114.Size = New System.Drawing.Size(37, 13)
        Label114.TabIndex = 26
        Label114.Text = "Email"
        '
        'Label107
        '
        Label107.AutoSize = True
        Label107.BackColor = System.Drawing.Color.Transparent
        Label107.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Label107.Location = New System.Drawing.Point(377, 105)
        Label107.Name = "Label107"
        Label107.Size = New System.Drawing.Size(88, 13)
        Label107.TabIndex = 18
        Label107.Text = "+1 555 010 0100"
        '
        'Label115
        '
        Label115.AutoSize = True
        Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label115.Location = New System.Drawing.Point(295, 283)
        Label115.Name = "Label115"
        Label115.Size = New System.Drawing.Size(27, 13)
        Label115.TabIndex = 25
        Label115.Text = "Fax"
        '
        'Label106
        '
        Label106.AutoSize = True
        Label106.BackColor = System.Drawing.Color.Transparent
        Label106.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Label106.Location = New System.Drawing.Point(377, 120)
        Label106.Name = "Label106"
        Label106.Size = New System.Drawing.Size(88, 13)
        Label106.TabIndex = 19
        Label106.Text = "+1 555 010 0199"
        '
        'Label116
        '
        Label116.AutoSize = True
        Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label116.Location = New System.Drawing.Point(295, 268)
        Label116.Name = "Label116"
        Label116.Size = New System.Drawing.Size(43, 13)
        Label116.TabIndex = 24
        Label116.Text = "Phone"
        '
        'Label105
        '
        Label105.AutoSize = True
        Label105.BackColor = System.Drawing.Color.Transparent
        Label105.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Label105.Location = New System.Drawing.Point(377, 135)
        Label105.Name = "Label105"
        Label105.Size = New System.Drawing.Size(147, 13)
        Label105.TabIndex = 20
        Label105.Text = "sales@us.camvendor.example"
        '
        'Label117
        '
        Label117.AutoSize = True
        Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label117.Location = New System.Drawing.Point(295, 214)
        Label117.Name = "Label117"
        Label117.Size = New System.Drawing.Size(52, 13)
        Label117.TabIndex = 23
        Label117.Text = "Address"
        '
        'Label104
        '
        Label104.AutoSize = True
        Label104.BackColor = System.Drawing.Color.Transparent
        Label104.ForeColor = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(168, Byte), Integer))
        Label104.Location = New System.Drawing.Point(377, 150)
        Label104.Name = "Label104"
        Label104.Size = New System.Drawing.Size(122, 13)
        Label104.TabIndex = 21
        Label104.Text = "www.camvendor.example"
        '
        'Label118
        '
        Label118.AutoSize = True
        Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label118.Location = New System.Drawing.Point(285, 195)
        Label118.Name = "Label118"
        Label118.Size = New System.Drawing.Size(196, 16)
        Label118.TabIndex = 22
        Label118.Text = "Europe, Middle East, Africa"
        '
        'GroupBox1
        '
        GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        GroupBox1.Controls.Add(PictureBox1)
        GroupBox1.Controls.Add(Label119)
        GroupBox1.Controls.Add(Label118)
        GroupBox1.Controls.Add(Label104)
        GroupBox1.Controls.Add(m_ctlVersionValue)
        GroupBox1.Controls.Add(Label117)
        GroupBox1.Controls.Add(Label120)
        GroupBox1.Controls.Add(Label105)
        GroupBox1.Controls.Add(Label131)
        GroupBox1.Controls.Add(Label116)
        GroupBox1.Controls.Add(Label106)
        GroupBox1.Controls.Add(Label130)
        GroupBox1.Controls.Add(Label115)
        GroupBox1.Controls.Add(Label121)
        GroupBox1.Controls.Add(Label107)
        GroupBox1.Controls.Add(Label122)
        GroupBox1.Controls.Add(Label114)
        GroupBox1.Controls.Add(PictureBox2)
        GroupBox1.Controls.Add(Label103)
        GroupBox1.Controls.Add(Label123)
        GroupBox1.Controls.Add(Label113)
        GroupBox1.Controls.Add(Label124)
        GroupBox1.Controls.Add(Label102)
        GroupBox1.Controls.Add(Label125)
        GroupBox1.Controls.Add(Label112)
        GroupBox1.Controls.Add(Label126)
        GroupBox1.Controls.Add(Label101)
        GroupBox1.Controls.Add(Label127)
        GroupBox1.Controls.Add(Label111)
        GroupBox1.Controls.Add(Label128)
        GroupBox1.Controls.Add(Label100)
        GroupBox1.Controls.Add(Label129)
        GroupBox1.Controls.Add(Label110)
        GroupBox1.Controls.Add(Label97)
        GroupBox1.Controls.Add(Label99)
        GroupBox1.Controls.Add(Label108)
        GroupBox1.Controls.Add(Label109)
        GroupBox1.Controls.Add(Label98)
        GroupBox1.Location = New System.Drawing.Point(10, 0)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(595, 520)
        GroupBox1.TabIndex = 2
        GroupBox1.TabStop = False
        GroupBox1.Text = "About Universal Cam-Set and Contact Details"
        '
        'AboutContact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "AboutContact"
        Me.Text = "AboutContact"
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_ctlVersionValue As System.Windows.Forms.Label
End Class
