<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReMapPelcoAux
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
        Me.GroupBox74 = New System.Windows.Forms.GroupBox
        Me.ReMapAuxDefaultButton = New System.Windows.Forms.Button
        Me.ReMapAuxSetButton = New System.Windows.Forms.Button
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.ReMapAuxFunctionList = New System.Windows.Forms.ComboBox
        Me.ReMapAuxNumberList = New System.Windows.Forms.ComboBox
        Me.GroupBox74.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox74
        '
        Me.GroupBox74.Controls.Add(Me.ReMapAuxDefaultButton)
        Me.GroupBox74.Controls.Add(Me.ReMapAuxSetButton)
        Me.GroupBox74.Controls.Add(Me.Label48)
        Me.GroupBox74.Controls.Add(Me.Label47)
        Me.GroupBox74.Controls.Add(Me.ReMapAuxFunctionList)
        Me.GroupBox74.Controls.Add(Me.ReMapAuxNumberList)
        Me.GroupBox74.Location = New System.Drawing.Point(10, 0)
        Me.GroupBox74.Name = "GroupBox74"
        Me.GroupBox74.Size = New System.Drawing.Size(220, 110)
        Me.GroupBox74.TabIndex = 7
        Me.GroupBox74.TabStop = False
        Me.GroupBox74.Text = "ReMap Pelco Auxilary"
        '
        'ReMapAuxDefaultButton
        '
        Me.ReMapAuxDefaultButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ReMapAuxDefaultButton.Location = New System.Drawing.Point(125, 75)
        Me.ReMapAuxDefaultButton.Name = "ReMapAuxDefaultButton"
        Me.ReMapAuxDefaultButton.Size = New System.Drawing.Size(80, 23)
        Me.ReMapAuxDefaultButton.TabIndex = 3
        Me.ReMapAuxDefaultButton.Text = "Default"
        Me.ReMapAuxDefaultButton.UseVisualStyleBackColor = False
        '
        'ReMapAuxSetButton
        '
        Me.ReMapAuxSetButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ReMapAuxSetButton.Location = New System.Drawing.Point(20, 75)
        Me.ReMapAuxSetButton.Name = "ReMapAuxSetButton"
        Me.ReMapAuxSetButton.Size = New System.Drawing.Size(85, 23)
        Me.ReMapAuxSetButton.TabIndex = 2
        Me.ReMapAuxSetButton.Text = "Set"
        Me.ReMapAuxSetButton.UseVisualStyleBackColor = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(20, 49)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(69, 13)
        Me.Label48.TabIndex = 3
        Me.Label48.Text = "Aux Function"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(20, 24)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(65, 13)
        Me.Label47.TabIndex = 2
        Me.Label47.Text = "Aux Number"
        '
        'ReMapAuxFunctionList
        '
        Me.ReMapAuxFunctionList.FormattingEnabled = True
        Me.ReMapAuxFunctionList.Items.AddRange(New Object() {"Auto Focus", "Digital Zoom", "Auto Exposure", "IR / Thermal", "Wiper", "Washer", "OSD", "Backlight"})
        Me.ReMapAuxFunctionList.Location = New System.Drawing.Point(105, 45)
        Me.ReMapAuxFunctionList.Name = "ReMapAuxFunctionList"
        Me.ReMapAuxFunctionList.Size = New System.Drawing.Size(100, 21)
        Me.ReMapAuxFunctionList.TabIndex = 1
        '
        'ReMapAuxNumberList
        '
        Me.ReMapAuxNumberList.FormattingEnabled = True
        Me.ReMapAuxNumberList.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        Me.ReMapAuxNumberList.Location = New System.Drawing.Point(105, 20)
        Me.ReMapAuxNumberList.Name = "ReMapAuxNumberList"
        Me.ReMapAuxNumberList.Size = New System.Drawing.Size(100, 21)
        Me.ReMapAuxNumberList.TabIndex = 0
        '
        'ReMapPelcoAux
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.GroupBox74)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "ReMapPelcoAux"
        Me.Text = "ReMapPelcoAux"
        Me.GroupBox74.ResumeLayout(False)
        Me.GroupBox74.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox74 As System.Windows.Forms.GroupBox
    Friend WithEvents ReMapAuxDefaultButton As System.Windows.Forms.Button
    Friend WithEvents ReMapAuxSetButton As System.Windows.Forms.Button
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents ReMapAuxFunctionList As System.Windows.Forms.ComboBox
    Friend WithEvents ReMapAuxNumberList As System.Windows.Forms.ComboBox
End Class
