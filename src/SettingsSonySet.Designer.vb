<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsSonySet
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.SonySetCommand1List = New System.Windows.Forms.ComboBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.SonySetValue6Text = New System.Windows.Forms.TextBox
        Me.SonySetValue7Text = New System.Windows.Forms.TextBox
        Me.SonySetValue5Text = New System.Windows.Forms.TextBox
        Me.SonySetValue8Text = New System.Windows.Forms.TextBox
        Me.SonySetValue4Text = New System.Windows.Forms.TextBox
        Me.SonySetValue9Text = New System.Windows.Forms.TextBox
        Me.SonySetValue3Text = New System.Windows.Forms.TextBox
        Me.SonySetValue10Text = New System.Windows.Forms.TextBox
        Me.SonySetValue2Text = New System.Windows.Forms.TextBox
        Me.SonySetValue1Text = New System.Windows.Forms.TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.SonySetOption7List = New System.Windows.Forms.ComboBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.SonySetOption1List = New System.Windows.Forms.ComboBox
        Me.SonySetOption2List = New System.Windows.Forms.ComboBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.SonySetOption3List = New System.Windows.Forms.ComboBox
        Me.SonySetCommand10List = New System.Windows.Forms.ComboBox
        Me.SonySetOption4List = New System.Windows.Forms.ComboBox
        Me.SonySetCommand9List = New System.Windows.Forms.ComboBox
        Me.SonySetOption5List = New System.Windows.Forms.ComboBox
        Me.SonySetCommand8List = New System.Windows.Forms.ComboBox
        Me.SonySetOption6List = New System.Windows.Forms.ComboBox
        Me.SonySetCommand6List = New System.Windows.Forms.ComboBox
        Me.SonySetOption8List = New System.Windows.Forms.ComboBox
        Me.SonySetCommand5List = New System.Windows.Forms.ComboBox
        Me.SonySetOption9List = New System.Windows.Forms.ComboBox
        Me.SonySetCommand4List = New System.Windows.Forms.ComboBox
        Me.SonySetOption10List = New System.Windows.Forms.ComboBox
        Me.SonySetCommand3List = New System.Windows.Forms.ComboBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.SonySetCommand2List = New System.Windows.Forms.ComboBox
        Me.ClearSonySetTableButton = New System.Windows.Forms.Button
        Me.SonySetCommand7List = New System.Windows.Forms.ComboBox
        Me.SaveSonySetFileButton = New System.Windows.Forms.Button
        Me.SonySetPresetNumberList = New System.Windows.Forms.ComboBox
        Me.LoadSonySetFileButton = New System.Windows.Forms.Button
        Me.CallSonySetPresetButton = New System.Windows.Forms.Button
        Me.SetSonySetToMicButton = New System.Windows.Forms.Button
        Me.GetSonySetFromMicButton = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(10, 270)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(19, 13)
        Me.Label57.TabIndex = 122
        Me.Label57.Text = "10"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(15, 245)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(13, 13)
        Me.Label58.TabIndex = 121
        Me.Label58.Text = "9"
        '
        'SonySetCommand1List
        '
        Me.SonySetCommand1List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetCommand1List.FormattingEnabled = True
        Me.SonySetCommand1List.Location = New System.Drawing.Point(35, 40)
        Me.SonySetCommand1List.Name = "SonySetCommand1List"
        Me.SonySetCommand1List.Size = New System.Drawing.Size(150, 21)
        Me.SonySetCommand1List.TabIndex = 79
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(15, 220)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(13, 13)
        Me.Label59.TabIndex = 120
        Me.Label59.Text = "8"
        '
        'SonySetValue6Text
        '
        Me.SonySetValue6Text.Location = New System.Drawing.Point(340, 165)
        Me.SonySetValue6Text.Name = "SonySetValue6Text"
        Me.SonySetValue6Text.Size = New System.Drawing.Size(65, 20)
        Me.SonySetValue6Text.TabIndex = 98
        '
        'SonySetValue7Text
        '
        Me.SonySetValue7Text.Location = New System.Drawing.Point(340, 190)
        Me.SonySetValue7Text.Name = "SonySetValue7Text"
        Me.SonySetValue7Text.Size = New System.Drawing.Size(65, 20)
        Me.SonySetValue7Text.TabIndex = 101
        '
        'SonySetValue5Text
        '
        Me.SonySetValue5Text.Location = New System.Drawing.Point(340, 140)
        Me.SonySetValue5Text.Name = "SonySetValue5Text"
        Me.SonySetValue5Text.Size = New System.Drawing.Size(65, 20)
        Me.SonySetValue5Text.TabIndex = 95
        '
        'SonySetValue8Text
        '
        Me.SonySetValue8Text.Location = New System.Drawing.Point(340, 215)
        Me.SonySetValue8Text.Name = "SonySetValue8Text"
        Me.SonySetValue8Text.Size = New System.Drawing.Size(65, 20)
        Me.SonySetValue8Text.TabIndex = 104
        '
        'SonySetValue4Text
        '
        Me.SonySetValue4Text.Location = New System.Drawing.Point(340, 115)
        Me.SonySetValue4Text.Name = "SonySetValue4Text"
        Me.SonySetValue4Text.Size = New System.Drawing.Size(65, 20)
        Me.SonySetValue4Text.TabIndex = 91
        '
        'SonySetValue9Text
        '
        Me.SonySetValue9Text.Location = New System.Drawing.Point(340, 240)
        Me.SonySetValue9Text.Name = "SonySetValue9Text"
        Me.SonySetValue9Text.Size = New System.Drawing.Size(65, 20)
        Me.SonySetValue9Text.TabIndex = 107
        '
        'SonySetValue3Text
        '
        Me.SonySetValue3Text.Location = New System.Drawing.Point(340, 90)
        Me.SonySetValue3Text.Name = "SonySetValue3Text"
        Me.SonySetValue3Text.Size = New System.Drawing.Size(65, 20)
        Me.SonySetValue3Text.TabIndex = 88
        '
        'SonySetValue10Text
        '
        Me.SonySetValue10Text.Location = New System.Drawing.Point(340, 265)
        Me.SonySetValue10Text.Name = "SonySetValue10Text"
        Me.SonySetValue10Text.Size = New System.Drawing.Size(65, 20)
        Me.SonySetValue10Text.TabIndex = 110
        '
        'SonySetValue2Text
        '
        Me.SonySetValue2Text.Location = New System.Drawing.Point(340, 65)
        Me.SonySetValue2Text.Name = "SonySetValue2Text"
        Me.SonySetValue2Text.Size = New System.Drawing.Size(65, 20)
        Me.SonySetValue2Text.TabIndex = 85
        '
        'SonySetValue1Text
        '
        Me.SonySetValue1Text.Location = New System.Drawing.Point(340, 40)
        Me.SonySetValue1Text.Name = "SonySetValue1Text"
        Me.SonySetValue1Text.Size = New System.Drawing.Size(65, 20)
        Me.SonySetValue1Text.TabIndex = 81
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(15, 195)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(13, 13)
        Me.Label60.TabIndex = 119
        Me.Label60.Text = "7"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(15, 170)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(13, 13)
        Me.Label55.TabIndex = 118
        Me.Label55.Text = "6"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(15, 145)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(13, 13)
        Me.Label56.TabIndex = 117
        Me.Label56.Text = "5"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(15, 120)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(13, 13)
        Me.Label53.TabIndex = 116
        Me.Label53.Text = "4"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(15, 95)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(13, 13)
        Me.Label54.TabIndex = 115
        Me.Label54.Text = "3"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(15, 70)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(13, 13)
        Me.Label52.TabIndex = 114
        Me.Label52.Text = "2"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(15, 45)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(13, 13)
        Me.Label51.TabIndex = 113
        Me.Label51.Text = "1"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(240, 20)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(38, 13)
        Me.Label63.TabIndex = 112
        Me.Label63.Text = "Option"
        '
        'SonySetOption7List
        '
        Me.SonySetOption7List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetOption7List.FormattingEnabled = True
        Me.SonySetOption7List.Location = New System.Drawing.Point(195, 190)
        Me.SonySetOption7List.Name = "SonySetOption7List"
        Me.SonySetOption7List.Size = New System.Drawing.Size(135, 21)
        Me.SonySetOption7List.TabIndex = 100
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(355, 20)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(34, 13)
        Me.Label50.TabIndex = 94
        Me.Label50.Text = "Value"
        '
        'SonySetOption1List
        '
        Me.SonySetOption1List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetOption1List.FormattingEnabled = True
        Me.SonySetOption1List.Location = New System.Drawing.Point(195, 40)
        Me.SonySetOption1List.Name = "SonySetOption1List"
        Me.SonySetOption1List.Size = New System.Drawing.Size(135, 21)
        Me.SonySetOption1List.TabIndex = 80
        '
        'SonySetOption2List
        '
        Me.SonySetOption2List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetOption2List.FormattingEnabled = True
        Me.SonySetOption2List.Location = New System.Drawing.Point(195, 65)
        Me.SonySetOption2List.Name = "SonySetOption2List"
        Me.SonySetOption2List.Size = New System.Drawing.Size(135, 21)
        Me.SonySetOption2List.TabIndex = 84
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(65, 20)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(81, 13)
        Me.Label49.TabIndex = 82
        Me.Label49.Text = "Sony Command"
        '
        'SonySetOption3List
        '
        Me.SonySetOption3List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetOption3List.FormattingEnabled = True
        Me.SonySetOption3List.Location = New System.Drawing.Point(195, 90)
        Me.SonySetOption3List.Name = "SonySetOption3List"
        Me.SonySetOption3List.Size = New System.Drawing.Size(135, 21)
        Me.SonySetOption3List.TabIndex = 87
        '
        'SonySetCommand10List
        '
        Me.SonySetCommand10List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetCommand10List.FormattingEnabled = True
        Me.SonySetCommand10List.Location = New System.Drawing.Point(35, 265)
        Me.SonySetCommand10List.Name = "SonySetCommand10List"
        Me.SonySetCommand10List.Size = New System.Drawing.Size(150, 21)
        Me.SonySetCommand10List.TabIndex = 108
        '
        'SonySetOption4List
        '
        Me.SonySetOption4List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetOption4List.FormattingEnabled = True
        Me.SonySetOption4List.Location = New System.Drawing.Point(195, 115)
        Me.SonySetOption4List.Name = "SonySetOption4List"
        Me.SonySetOption4List.Size = New System.Drawing.Size(135, 21)
        Me.SonySetOption4List.TabIndex = 90
        '
        'SonySetCommand9List
        '
        Me.SonySetCommand9List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetCommand9List.FormattingEnabled = True
        Me.SonySetCommand9List.Location = New System.Drawing.Point(35, 240)
        Me.SonySetCommand9List.Name = "SonySetCommand9List"
        Me.SonySetCommand9List.Size = New System.Drawing.Size(150, 21)
        Me.SonySetCommand9List.TabIndex = 105
        '
        'SonySetOption5List
        '
        Me.SonySetOption5List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetOption5List.FormattingEnabled = True
        Me.SonySetOption5List.Location = New System.Drawing.Point(195, 140)
        Me.SonySetOption5List.Name = "SonySetOption5List"
        Me.SonySetOption5List.Size = New System.Drawing.Size(135, 21)
        Me.SonySetOption5List.TabIndex = 93
        '
        'SonySetCommand8List
        '
        Me.SonySetCommand8List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetCommand8List.FormattingEnabled = True
        Me.SonySetCommand8List.Location = New System.Drawing.Point(35, 215)
        Me.SonySetCommand8List.Name = "SonySetCommand8List"
        Me.SonySetCommand8List.Size = New System.Drawing.Size(150, 21)
        Me.SonySetCommand8List.TabIndex = 102
        '
        'SonySetOption6List
        '
        Me.SonySetOption6List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetOption6List.FormattingEnabled = True
        Me.SonySetOption6List.Location = New System.Drawing.Point(195, 165)
        Me.SonySetOption6List.Name = "SonySetOption6List"
        Me.SonySetOption6List.Size = New System.Drawing.Size(135, 21)
        Me.SonySetOption6List.TabIndex = 97
        '
        'SonySetCommand6List
        '
        Me.SonySetCommand6List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetCommand6List.FormattingEnabled = True
        Me.SonySetCommand6List.Location = New System.Drawing.Point(35, 165)
        Me.SonySetCommand6List.Name = "SonySetCommand6List"
        Me.SonySetCommand6List.Size = New System.Drawing.Size(150, 21)
        Me.SonySetCommand6List.TabIndex = 96
        '
        'SonySetOption8List
        '
        Me.SonySetOption8List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetOption8List.FormattingEnabled = True
        Me.SonySetOption8List.Location = New System.Drawing.Point(195, 215)
        Me.SonySetOption8List.Name = "SonySetOption8List"
        Me.SonySetOption8List.Size = New System.Drawing.Size(135, 21)
        Me.SonySetOption8List.TabIndex = 103
        '
        'SonySetCommand5List
        '
        Me.SonySetCommand5List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetCommand5List.FormattingEnabled = True
        Me.SonySetCommand5List.Location = New System.Drawing.Point(35, 140)
        Me.SonySetCommand5List.Name = "SonySetCommand5List"
        Me.SonySetCommand5List.Size = New System.Drawing.Size(150, 21)
        Me.SonySetCommand5List.TabIndex = 92
        '
        'SonySetOption9List
        '
        Me.SonySetOption9List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetOption9List.FormattingEnabled = True
        Me.SonySetOption9List.Location = New System.Drawing.Point(195, 240)
        Me.SonySetOption9List.Name = "SonySetOption9List"
        Me.SonySetOption9List.Size = New System.Drawing.Size(135, 21)
        Me.SonySetOption9List.TabIndex = 106
        '
        'SonySetCommand4List
        '
        Me.SonySetCommand4List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetCommand4List.FormattingEnabled = True
        Me.SonySetCommand4List.Location = New System.Drawing.Point(35, 115)
        Me.SonySetCommand4List.Name = "SonySetCommand4List"
        Me.SonySetCommand4List.Size = New System.Drawing.Size(150, 21)
        Me.SonySetCommand4List.TabIndex = 89
        '
        'SonySetOption10List
        '
        Me.SonySetOption10List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetOption10List.FormattingEnabled = True
        Me.SonySetOption10List.Location = New System.Drawing.Point(195, 265)
        Me.SonySetOption10List.Name = "SonySetOption10List"
        Me.SonySetOption10List.Size = New System.Drawing.Size(135, 21)
        Me.SonySetOption10List.TabIndex = 109
        '
        'SonySetCommand3List
        '
        Me.SonySetCommand3List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetCommand3List.FormattingEnabled = True
        Me.SonySetCommand3List.Location = New System.Drawing.Point(35, 90)
        Me.SonySetCommand3List.Name = "SonySetCommand3List"
        Me.SonySetCommand3List.Size = New System.Drawing.Size(150, 21)
        Me.SonySetCommand3List.TabIndex = 86
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(20, 25)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(120, 13)
        Me.Label62.TabIndex = 111
        Me.Label62.Text = "SonySet Preset Number"
        '
        'SonySetCommand2List
        '
        Me.SonySetCommand2List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetCommand2List.FormattingEnabled = True
        Me.SonySetCommand2List.Location = New System.Drawing.Point(35, 65)
        Me.SonySetCommand2List.Name = "SonySetCommand2List"
        Me.SonySetCommand2List.Size = New System.Drawing.Size(150, 21)
        Me.SonySetCommand2List.TabIndex = 83
        '
        'ClearSonySetTableButton
        '
        Me.ClearSonySetTableButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClearSonySetTableButton.Location = New System.Drawing.Point(225, 80)
        Me.ClearSonySetTableButton.Name = "ClearSonySetTableButton"
        Me.ClearSonySetTableButton.Size = New System.Drawing.Size(170, 23)
        Me.ClearSonySetTableButton.TabIndex = 78
        Me.ClearSonySetTableButton.Text = "Clear Table"
        Me.ClearSonySetTableButton.UseVisualStyleBackColor = False
        '
        'SonySetCommand7List
        '
        Me.SonySetCommand7List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetCommand7List.FormattingEnabled = True
        Me.SonySetCommand7List.Location = New System.Drawing.Point(35, 190)
        Me.SonySetCommand7List.Name = "SonySetCommand7List"
        Me.SonySetCommand7List.Size = New System.Drawing.Size(150, 21)
        Me.SonySetCommand7List.TabIndex = 99
        '
        'SaveSonySetFileButton
        '
        Me.SaveSonySetFileButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SaveSonySetFileButton.Location = New System.Drawing.Point(225, 110)
        Me.SaveSonySetFileButton.Name = "SaveSonySetFileButton"
        Me.SaveSonySetFileButton.Size = New System.Drawing.Size(170, 23)
        Me.SaveSonySetFileButton.TabIndex = 77
        Me.SaveSonySetFileButton.Text = "Save Table from MIC to File"
        Me.SaveSonySetFileButton.UseVisualStyleBackColor = False
        '
        'SonySetPresetNumberList
        '
        Me.SonySetPresetNumberList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SonySetPresetNumberList.FormattingEnabled = True
        Me.SonySetPresetNumberList.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.SonySetPresetNumberList.Location = New System.Drawing.Point(145, 21)
        Me.SonySetPresetNumberList.Name = "SonySetPresetNumberList"
        Me.SonySetPresetNumberList.Size = New System.Drawing.Size(45, 21)
        Me.SonySetPresetNumberList.TabIndex = 72
        '
        'LoadSonySetFileButton
        '
        Me.LoadSonySetFileButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LoadSonySetFileButton.Location = New System.Drawing.Point(20, 110)
        Me.LoadSonySetFileButton.Name = "LoadSonySetFileButton"
        Me.LoadSonySetFileButton.Size = New System.Drawing.Size(170, 23)
        Me.LoadSonySetFileButton.TabIndex = 76
        Me.LoadSonySetFileButton.Text = "Load Table from File to MIC"
        Me.LoadSonySetFileButton.UseVisualStyleBackColor = False
        '
        'CallSonySetPresetButton
        '
        Me.CallSonySetPresetButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CallSonySetPresetButton.Location = New System.Drawing.Point(20, 80)
        Me.CallSonySetPresetButton.Name = "CallSonySetPresetButton"
        Me.CallSonySetPresetButton.Size = New System.Drawing.Size(170, 23)
        Me.CallSonySetPresetButton.TabIndex = 75
        Me.CallSonySetPresetButton.Text = "Execute this Preset"
        Me.CallSonySetPresetButton.UseVisualStyleBackColor = False
        '
        'SetSonySetToMicButton
        '
        Me.SetSonySetToMicButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SetSonySetToMicButton.Location = New System.Drawing.Point(225, 50)
        Me.SetSonySetToMicButton.Name = "SetSonySetToMicButton"
        Me.SetSonySetToMicButton.Size = New System.Drawing.Size(170, 23)
        Me.SetSonySetToMicButton.TabIndex = 74
        Me.SetSonySetToMicButton.Text = "Set Preset to MIC"
        Me.SetSonySetToMicButton.UseVisualStyleBackColor = False
        '
        'GetSonySetFromMicButton
        '
        Me.GetSonySetFromMicButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GetSonySetFromMicButton.Location = New System.Drawing.Point(20, 50)
        Me.GetSonySetFromMicButton.Name = "GetSonySetFromMicButton"
        Me.GetSonySetFromMicButton.Size = New System.Drawing.Size(170, 23)
        Me.GetSonySetFromMicButton.TabIndex = 73
        Me.GetSonySetFromMicButton.Text = "Get Preset from MIC"
        Me.GetSonySetFromMicButton.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label49)
        Me.GroupBox1.Controls.Add(Me.Label57)
        Me.GroupBox1.Controls.Add(Me.SonySetCommand7List)
        Me.GroupBox1.Controls.Add(Me.Label58)
        Me.GroupBox1.Controls.Add(Me.SonySetCommand2List)
        Me.GroupBox1.Controls.Add(Me.SonySetCommand1List)
        Me.GroupBox1.Controls.Add(Me.SonySetCommand3List)
        Me.GroupBox1.Controls.Add(Me.Label59)
        Me.GroupBox1.Controls.Add(Me.SonySetOption10List)
        Me.GroupBox1.Controls.Add(Me.SonySetValue6Text)
        Me.GroupBox1.Controls.Add(Me.SonySetCommand4List)
        Me.GroupBox1.Controls.Add(Me.SonySetValue7Text)
        Me.GroupBox1.Controls.Add(Me.SonySetOption9List)
        Me.GroupBox1.Controls.Add(Me.SonySetValue5Text)
        Me.GroupBox1.Controls.Add(Me.SonySetCommand5List)
        Me.GroupBox1.Controls.Add(Me.SonySetValue8Text)
        Me.GroupBox1.Controls.Add(Me.SonySetOption8List)
        Me.GroupBox1.Controls.Add(Me.SonySetValue4Text)
        Me.GroupBox1.Controls.Add(Me.SonySetCommand6List)
        Me.GroupBox1.Controls.Add(Me.SonySetValue9Text)
        Me.GroupBox1.Controls.Add(Me.SonySetOption6List)
        Me.GroupBox1.Controls.Add(Me.SonySetValue3Text)
        Me.GroupBox1.Controls.Add(Me.SonySetCommand8List)
        Me.GroupBox1.Controls.Add(Me.SonySetValue10Text)
        Me.GroupBox1.Controls.Add(Me.SonySetOption5List)
        Me.GroupBox1.Controls.Add(Me.SonySetValue2Text)
        Me.GroupBox1.Controls.Add(Me.SonySetCommand9List)
        Me.GroupBox1.Controls.Add(Me.SonySetValue1Text)
        Me.GroupBox1.Controls.Add(Me.SonySetOption4List)
        Me.GroupBox1.Controls.Add(Me.Label60)
        Me.GroupBox1.Controls.Add(Me.SonySetCommand10List)
        Me.GroupBox1.Controls.Add(Me.Label55)
        Me.GroupBox1.Controls.Add(Me.SonySetOption3List)
        Me.GroupBox1.Controls.Add(Me.Label56)
        Me.GroupBox1.Controls.Add(Me.SonySetOption2List)
        Me.GroupBox1.Controls.Add(Me.Label53)
        Me.GroupBox1.Controls.Add(Me.SonySetOption1List)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Controls.Add(Me.Label50)
        Me.GroupBox1.Controls.Add(Me.Label52)
        Me.GroupBox1.Controls.Add(Me.SonySetOption7List)
        Me.GroupBox1.Controls.Add(Me.Label51)
        Me.GroupBox1.Controls.Add(Me.Label63)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 155)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 300)
        Me.GroupBox1.TabIndex = 123
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Command Table"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label62)
        Me.GroupBox2.Controls.Add(Me.GetSonySetFromMicButton)
        Me.GroupBox2.Controls.Add(Me.SetSonySetToMicButton)
        Me.GroupBox2.Controls.Add(Me.ClearSonySetTableButton)
        Me.GroupBox2.Controls.Add(Me.CallSonySetPresetButton)
        Me.GroupBox2.Controls.Add(Me.SaveSonySetFileButton)
        Me.GroupBox2.Controls.Add(Me.LoadSonySetFileButton)
        Me.GroupBox2.Controls.Add(Me.SonySetPresetNumberList)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 145)
        Me.GroupBox2.TabIndex = 124
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sony Set Controls"
        '
        'SettingsSonySet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(500, 500)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "SettingsSonySet"
        Me.Text = "SettingsSonySet"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents SonySetCommand1List As System.Windows.Forms.ComboBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents SonySetValue6Text As System.Windows.Forms.TextBox
    Friend WithEvents SonySetValue7Text As System.Windows.Forms.TextBox
    Friend WithEvents SonySetValue5Text As System.Windows.Forms.TextBox
    Friend WithEvents SonySetValue8Text As System.Windows.Forms.TextBox
    Friend WithEvents SonySetValue4Text As System.Windows.Forms.TextBox
    Friend WithEvents SonySetValue9Text As System.Windows.Forms.TextBox
    Friend WithEvents SonySetValue3Text As System.Windows.Forms.TextBox
    Friend WithEvents SonySetValue10Text As System.Windows.Forms.TextBox
    Friend WithEvents SonySetValue2Text As System.Windows.Forms.TextBox
    Friend WithEvents SonySetValue1Text As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents SonySetOption7List As System.Windows.Forms.ComboBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents SonySetOption1List As System.Windows.Forms.ComboBox
    Friend WithEvents SonySetOption2List As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents SonySetOption3List As System.Windows.Forms.ComboBox
    Friend WithEvents SonySetCommand10List As System.Windows.Forms.ComboBox
    Friend WithEvents SonySetOption4List As System.Windows.Forms.ComboBox
    Friend WithEvents SonySetCommand9List As System.Windows.Forms.ComboBox
    Friend WithEvents SonySetOption5List As System.Windows.Forms.ComboBox
    Friend WithEvents SonySetCommand8List As System.Windows.Forms.ComboBox
    Friend WithEvents SonySetOption6List As System.Windows.Forms.ComboBox
    Friend WithEvents SonySetCommand6List As System.Windows.Forms.ComboBox
    Friend WithEvents SonySetOption8List As System.Windows.Forms.ComboBox
    Friend WithEvents SonySetCommand5List As System.Windows.Forms.ComboBox
    Friend WithEvents SonySetOption9List As System.Windows.Forms.ComboBox
    Friend WithEvents SonySetCommand4List As System.Windows.Forms.ComboBox
    Friend WithEvents SonySetOption10List As System.Windows.Forms.ComboBox
    Friend WithEvents SonySetCommand3List As System.Windows.Forms.ComboBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents SonySetCommand2List As System.Windows.Forms.ComboBox
    Friend WithEvents ClearSonySetTableButton As System.Windows.Forms.Button
    Friend WithEvents SonySetCommand7List As System.Windows.Forms.ComboBox
    Friend WithEvents SaveSonySetFileButton As System.Windows.Forms.Button
    Friend WithEvents SonySetPresetNumberList As System.Windows.Forms.ComboBox
    Friend WithEvents LoadSonySetFileButton As System.Windows.Forms.Button
    Friend WithEvents CallSonySetPresetButton As System.Windows.Forms.Button
    Friend WithEvents SetSonySetToMicButton As System.Windows.Forms.Button
    Friend WithEvents GetSonySetFromMicButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
