''' <summary>
''' Builds a lookup table of named camera set commands and uses it to translate between the ten
''' instruction rows on the SettingsSonySet form and compact hex command strings exchanged through
''' Camset.Protocol. BuildSonySetLists must run first: it creates the shared SonySetTable and fills
''' every command list box in table order, so a list index equals a table row index.
''' DisplaySonySetValues fills a row's option box from the chosen command. ReadSonySetFromMic
''' decodes stored commands into the rows with SonySetCommandToStrings, and SendSonySetToMic
''' validates all ten rows before encoding each one with StringToSonySetCommand. The numbered
''' helpers at the end route a row number from 1 to 10 to that row's controls.
''' </summary>
Module SonySet

    ''' <summary>
    ''' Shared by every method here; it holds the single table SonySet with one row per command, and
    ''' its row order fixes the item order of the command list boxes. Columns are added by name
    ''' only, so each holds strings, and the numeric limits are converted back when they are read
    ''' into Integer variables.
    ''' </summary>
    Dim SonySetTable As New DataSet
    ''' <summary>
    ''' Appends one command row. OptionList and OptionValue are parallel ';' separated lists: the
    ''' n-th name in OptionList maps to the n-th two-character code in OptionValue. Both are empty
    ''' for commands that take a numeric value bounded by LowerLimit and UpperLimit.
    ''' </summary>
    Public Sub WriteCommandToTable(ByVal CommandString As String, ByVal CommandValue As String, ByVal OptionList As String, ByVal OptionValue As String, ByVal LowerLimit As Integer, ByVal UpperLimit As Integer)

        ' NewRow needs the table and its six columns to exist already, as BuildSonySetLists sets
        ' them up before its calls.
        Dim CommandRow As DataRow = SonySetTable.Tables("SonySet").NewRow()
        With CommandRow
            .Item("CommandString") = CommandString
            .Item("CommandCode") = CommandValue
            .Item("OptionList") = OptionList
            .Item("OptionValue") = OptionValue
            .Item("LowerLimit") = LowerLimit
            .Item("UpperLimit") = UpperLimit
            SonySetTable.Tables("SonySet").Rows.Add(CommandRow)
        End With

    End Sub


    ''' <summary>
    ''' Rebuilds the command table from scratch and loads its command names into all ten command
    ''' list boxes, leaving each row on End.
    ''' </summary>
    Public Sub BuildSonySetLists()
        ' Command codes are extracted from Sony Operation Slide. Deviations from there are in the command table

        ' Clear table
        SonySetTable.Tables.Clear()
        ' Clearing first lets a repeated call add the table again without a duplicate-name error
        ' from Tables.Add.
        SonySetTable.Tables.Add("SonySet")

        SonySetTable.Tables("SonySet").Columns.Add("CommandString")
        SonySetTable.Tables("SonySet").Columns.Add("CommandCode")
        SonySetTable.Tables("SonySet").Columns.Add("OptionList")
        SonySetTable.Tables("SonySet").Columns.Add("OptionValue")
        SonySetTable.Tables("SonySet").Columns.Add("LowerLimit")
        SonySetTable.Tables("SonySet").Columns.Add("UpperLimit")


        ' Row order matters: it becomes the item order of every command list box, and
        ' DisplaySonySetValues uses the selected list index as a row index. Limits written with &H
        ' are stored in decimal, so &H7000 becomes 28672.
        WriteCommandToTable("Camera Power", "00", "On;Off", "02;03", 0, 0)
        WriteCommandToTable("Zoom Set", "47", "", "", 0, &H7000)
        WriteCommandToTable("Digital Zoom", "06", "On;Off", "02;03", 0, 0)
        WriteCommandToTable("Focus Set", "48", "", "", &H1000, &HC000)
        WriteCommandToTable("Focus Mode", "38", "Auto;Manual", "02;03", 0, 0)
        WriteCommandToTable("Focus Control", "18", "One Push Trigger;Force Infinity", "01;02", 0, 0)
        WriteCommandToTable("AF Sensitivity", "58", "High;Low", "02;03", 0, 0)
        WriteCommandToTable("Focus Near Limit", "28", "", "", &H1000, &HC000)
        ' Codes need not be consecutive; each name takes the code at the same position, so Outdoor
        ' maps to 02 and Manual to 05.
        WriteCommandToTable("White Balance Mode", "35", "Auto;Indoor;Outdoor;One Push;Auto Tracing;Manual", "00;01;02;03;04;05", 0, 0)
        WriteCommandToTable("White Balance Control", "10", "One Push Trigger", "05", 0, 0)
        WriteCommandToTable("Red Gain Control", "03", "Reset;Plus 1;Minus 1", "00;02;03", 0, 0)
        WriteCommandToTable("Red Gain Set", "43", "", "", 0, 255)
        WriteCommandToTable("Blue Gain Control", "04", "Reset;Plus 1;Minus 1", "00;02;03", 0, 0)
        WriteCommandToTable("Blue Gain Set", "44", "", "", 0, 255)
        ' Bright is the fifth name, so it takes the fifth code, 0D.
        WriteCommandToTable("Exposure Mode", "39", "Auto;Manual;Shutter Priority;Iris Priority;Bright", "00;03;0A;0B;0D", 0, 0)
        WriteCommandToTable("Slow Shutter Mode", "5A", "Auto;Manual", "02;03", 0, 0)
        WriteCommandToTable("Shutter Control", "0A", "Reset;Plus 1;Minus 1", "00;02;03", 0, 0)
        WriteCommandToTable("Shutter Set", "4A", "", "", 0, 21)
        WriteCommandToTable("Iris Control", "0B", "Reset;Plus 1;Minus 1", "00;02;03", 0, 0)
        WriteCommandToTable("Iris Set", "4B", "", "", 0, 17)
        WriteCommandToTable("Gain Control", "0C", "Reset;Plus 1;Minus 1", "00;02;03", 0, 0)
        WriteCommandToTable("Gain Set", "4C", "", "", 0, 15)
        WriteCommandToTable("Bright Control", "0D", "Reset;Plus 1;Minus 1", "00;02;03", 0, 0)
        WriteCommandToTable("Bright Set", "4D", "", "", 0, 31)
        WriteCommandToTable("Exposure Comp Mode", "3E", "On;Off", "02;03", 0, 0)
        WriteCommandToTable("Exposure Comp Control", "0E", "Reset;Plus 1;Minus 1", "00;02;03", 0, 0)
        WriteCommandToTable("Exposure Comp Set", "4E", "", "", 0, 14)
        WriteCommandToTable("Aperature Control", "02", "Reset;Plus 1;Minus 1", "00;02;03", 0, 0)
        WriteCommandToTable("Aperature Set", "42", "", "", 0, 15)
        WriteCommandToTable("Backlight", "33", "On;Off", "02;03", 0, 0)
        WriteCommandToTable("Low Lux", "01", "On;Off", "02;03", 0, 0)
        WriteCommandToTable("Image Flip Horiz", "61", "On;Off", "02;03", 0, 0)
        WriteCommandToTable("Freeze Frame", "62", "On;Off", "02;03", 0, 0)
        WriteCommandToTable("Effect", "63", "Off;Negative;Black & White", "00;02;04", 0, 0)
        WriteCommandToTable("On Screen Data", "15", "On;Off", "02;03", 0, 0)
        WriteCommandToTable("Auto IR", "51", "On;Off", "02;03", 0, 0)
        WriteCommandToTable("Camera Initialise", "19", "Lens Recal;Bad Pixel Correction", "01;02", 0, 0)
        WriteCommandToTable("Image Flip", "66", "On;Off", "02;03", 0, 0)
        ' End and Invalid act as sentinels. End is the default for every row and encodes as FF
        ' plus FF padded with F. Invalid is what decoding returns for an unknown command code,
        ' with N/A as its single option.
        WriteCommandToTable("End", "FF", "N/A", "FF", 0, 0)
        WriteCommandToTable("Invalid", "FE", "N/A", "FF", 0, 0)

        ' Each of the ten rows gets its own copy of every command name, then starts on End.
        For SonySetNumber As Integer = 1 To 10
            For SonySetItem As Integer = 0 To SonySetTable.Tables("SonySet").Rows.Count - 1
                AddItemToCommandListBox(SonySetNumber, SonySetTable.Tables("SonySet").Rows(SonySetItem).Item("CommandString"))
            Next SonySetItem
            SelectItemInCommandListBox(SonySetNumber, "End")
        Next SonySetNumber

        ' The preset list's selected index is the preset number passed to Camset.Protocol on read
        ' and send.
        SettingsSonySet.SonySetPresetNumberList.SelectedItem = "1"

    End Sub

    ''' <summary>
    ''' Refills row CommandNumber's option box for the command at table row CommandSelected, which
    ''' equals the command list index because the lists were filled in table order. Option commands
    ''' get one entry per name and an empty value box. Numeric commands get a single range entry,
    ''' and the value box is set to the lower limit. Either way the first entry is then selected.
    ''' </summary>
    Public Sub DisplaySonySetValues(ByVal CommandNumber As Integer, ByVal CommandSelected As Integer)
        'Need to set options in option listbox. Or display value text.

        Dim Found As Boolean = False
        Dim ItemNumber, LowerLimit, UpperLimit As Integer
        Dim ItemCode As Char
        Dim ItemString As String = Nothing

        'Clear list itsel
        ClearOptionListBox(CommandNumber)

        'Check if command has options
        If Len(SonySetTable.Tables("SonySet").Rows(CommandSelected).Item("OptionList")) > 0 Then
            'Option list - display options
            For ItemNumber = 1 To Len(SonySetTable.Tables("SonySet").Rows(CommandSelected).Item("OptionList"))
                ' Splits OptionList on ';' one character at a time, adding each finished name to
                ' the box when a separator is reached.
                ItemCode = Mid(SonySetTable.Tables("SonySet").Rows(CommandSelected).Item("OptionList"), ItemNumber, 1)
                If ItemCode <> ";" Then
                    ItemString = ItemString + ItemCode
                Else
                    AddItemToOptionListBox(CommandNumber, ItemString)
                    ItemString = Nothing
                End If
            Next ItemNumber
            ' The last name has no trailing ';', so it is added after the loop; Auto;Manual adds
            ' Auto inside the loop and Manual here.
            AddItemToOptionListBox(CommandNumber, ItemString)
            ClearValueText(CommandNumber)
        Else
            'numeric value needed - get lower and upper limits and display as options
            LowerLimit = SonySetTable.Tables("SonySet").Rows(CommandSelected).Item("LowerLimit")
            UpperLimit = SonySetTable.Tables("SonySet").Rows(CommandSelected).Item("UpperLimit")
            ' The range shows as one entry, e.g. Focus Set gives 4096 to 49152.
            AddItemToOptionListBox(CommandNumber, Format(LowerLimit, "") & " to " & Format(UpperLimit, ""))
            'set computeed value to lower limit
            SetValueText(CommandNumber, Format(LowerLimit, ""))

        End If

        SelectIndexInOptionListBox(CommandNumber, 0)

    End Sub

    ''' <summary>
    ''' Loads the ten instructions of the selected preset through Camset.Protocol and shows them in
    ''' the rows. Slots are passed zero-based, so row 1 reads slot 0. An empty reply leaves that row
    ''' as it was.
    ''' </summary>
    Public Sub ReadSonySetFromMic()

        Dim SonySetCommand As String
        Dim SonySetString As SonySetStrings

        For SonySetNumber As Integer = 1 To 10

            'Get the command for the instruction number
            SonySetCommand = Camset.Protocol.ReadSonySetCommand(SettingsSonySet.SonySetPresetNumberList.SelectedIndex, SonySetNumber - 1)
            If Len(SonySetCommand) > 0 Then
                'Convert to strings
                SonySetString = SonySetCommandToStrings(SonySetCommand)
                'display on screen
                SelectItemInCommandListBox(SonySetNumber, SonySetString.CommandString)
                ' Option commands come back with an option name to select. Numeric commands come
                ' back without one, so the range entry at index 0 is selected and the decoded
                ' number goes in the value box. Matching by name needs the row's option box to
                ' already hold that command's options.
                If Len(SonySetString.OptionString) > 0 Then
                    'if not numerical option, display option and clear value
                    SelectItemInOptionListBox(SonySetNumber, SonySetString.OptionString)
                    ClearValueText(SonySetNumber)
                Else
                    'if numerical option, display number and clear option
                    SelectIndexInOptionListBox(SonySetNumber, 0)
                    SetValueText(SonySetNumber, SonySetString.OptionValue)
                End If
            End If

        Next SonySetNumber

    End Sub

    ''' <summary>
    ''' Checks all ten rows before sending any of them, so one invalid row stops the whole send with
    ''' a message naming the first bad row. Each row is then encoded and sent to its zero-based slot
    ''' in the selected preset.
    ''' </summary>
    Public Sub SendSonySetToMic()

        Dim CommandCode As String
        Dim CommandString As String
        Dim OptionString As String
        Dim OptionValue As Integer

        For SonySetCommandNumber As Integer = 1 To 10
            If Not CheckCommandValidity(SonySetCommandNumber) Then
                MsgBox("Command " & Format(SonySetCommandNumber, "") & " not valid", MsgBoxStyle.OkOnly, "Info")
                Exit Sub
            End If
        Next SonySetCommandNumber

        For SonySetCommandNumber As Integer = 1 To 10
            CommandString = GetItemInCommandListBox(SonySetCommandNumber)
            OptionString = GetItemInOptionListBox(SonySetCommandNumber)
            ' For option rows the value box is empty and Val gives 0. StringToSonySetCommand
            ' ignores that number because it encodes the option instead.
            OptionValue = Val(GetValueText(SonySetCommandNumber))
            'Convert to command
            CommandCode = StringToSonySetCommand(CommandString, OptionString, OptionValue)
            'Send command
            Camset.Protocol.SendSonySetCommand(SettingsSonySet.SonySetPresetNumberList.SelectedIndex, SonySetCommandNumber - 1, CommandCode)
        Next SonySetCommandNumber

    End Sub

    ''' <summary>
    ''' Decodes a hex command string into the command name and either an option name or a numeric
    ''' value for the rows. The first two characters select the table row by CommandCode. Unknown
    ''' codes, and option codes missing from OptionValue, end as Invalid with option N/A.
    ''' </summary>
    Public Function SonySetCommandToStrings(ByVal Command As String) As SonySetStrings

        Dim SetOption As Integer
        Dim ItemCode As Char
        Dim SonySetOptionCode, SelectionOption As String
        Dim SelectionNumber, CommandNumber, OptionCharacter As Integer
        Dim ItemString As String = Nothing


        ' Get command code (first two chars)
        SonySetOptionCode = Mid(Command, 1, 2)

        SonySetCommandToStrings.OptionString = Nothing
        SonySetCommandToStrings.CommandString = Nothing
        SonySetCommandToStrings.OptionValue = 0

        SelectionNumber = 0
        For CommandNumber = 0 To SonySetTable.Tables("SonySet").Rows.Count - 1
            If SonySetTable.Tables("SonySet").Rows(CommandNumber).Item("CommandCode") = SonySetOptionCode Then
                SonySetCommandToStrings.CommandString = SonySetTable.Tables("SonySet").Rows(CommandNumber).Item("CommandString")
                'Check if commmand option is numeric
                If Len(SonySetTable.Tables("SonySet").Rows(CommandNumber).Item("OptionList")) > 0 Then
                    'non-numeric option
                    SelectionOption = Mid(Command, 3, 2)
                    ' The two characters after the code are looked up in OptionValue. Each code
                    ' takes three characters with its ';', so positions 1, 4 and 7 divided by 3
                    ' give option indexes 0, 1 and 2. E.g. 3803 for Focus Mode finds 03 at
                    ' position 4, which gives index 1, Manual.
                    SelectionNumber = InStr(SonySetTable.Tables("SonySet").Rows(CommandNumber).Item("OptionValue"), SelectionOption)
                    If SelectionNumber > 0 Then
                        SelectionNumber = SelectionNumber \ 3
                        ' Walks OptionList and counts finished names in SetOption until the count
                        ' reaches the wanted index.
                        For OptionCharacter = 1 To Len(SonySetTable.Tables("SonySet").Rows(CommandNumber).Item("OptionList"))
                            ItemCode = Mid(SonySetTable.Tables("SonySet").Rows(CommandNumber).Item("OptionList"), OptionCharacter, 1)
                            If ItemCode <> ";" Then
                                ItemString = ItemString + ItemCode
                            Else
                                If SetOption = SelectionNumber Then
                                    SonySetCommandToStrings.OptionString = ItemString
                                    Exit Function
                                End If
                                SetOption = SetOption + 1
                                ItemString = Nothing
                            End If
                        Next OptionCharacter
                        ' The last name has no trailing ';', so it is checked here after the loop.
                        If SetOption = SelectionNumber Then
                            SonySetCommandToStrings.OptionString = ItemString
                            Exit Function
                        End If
                    End If
                Else
                    'Numeric value needed
                    SonySetCommandToStrings.OptionString = Nothing
                    ' Numeric commands carry eight characters after the code, with one hex digit
                    ' in every second position, as ValueToSonySetHex writes them.
                    SonySetCommandToStrings.OptionValue = Format(SonySetHexToInt(Mid(Command, 3, 8)), "")
                    Exit Function

                End If
            End If
        Next CommandNumber

        'commmand not found in table
        SonySetCommandToStrings.OptionString = "N/A"
        SonySetCommandToStrings.CommandString = "Invalid"
        SonySetCommandToStrings.OptionValue = 0

    End Function

    ''' <summary>
    ''' Returns False when the row's command takes a number and the value box is empty, not numeric,
    ''' or outside the table limits. Option commands always pass, and so does a name not found in
    ''' the table. E.g. Shutter Set with 22 fails because its upper limit is 21.
    ''' </summary>
    Public Function CheckCommandValidity(ByVal CommandNumber As Object) As Boolean

        CheckCommandValidity = True
        For CommandRow As Integer = 0 To SonySetTable.Tables("SonySet").Rows.Count - 1
            If SonySetTable.Tables("SonySet").Rows(CommandRow).Item("CommandString") = GetItemInCommandListBox(CommandNumber) Then
                If Len(SonySetTable.Tables("SonySet").Rows(CommandRow).Item("OptionList")) = 0 Then
                    If IsNumeric(GetValueText(CommandNumber)) And Len(GetValueText(CommandNumber)) > 0 Then
                        Dim LowerLimit As Integer = SonySetTable.Tables("SonySet").Rows(CommandRow).Item("LowerLimit")
                        Dim UpperLimit As Integer = SonySetTable.Tables("SonySet").Rows(CommandRow).Item("UpperLimit")
                        If Val(GetValueText(CommandNumber)) < LowerLimit Or Val(GetValueText(CommandNumber)) > UpperLimit Then CheckCommandValidity = False
                    Else
                        CheckCommandValidity = False
                    End If
                End If
            End If
        Next CommandRow

    End Function


    ''' <summary>
    ''' Encodes a row as the two-character command code followed by either the matching option's
    ''' two-character code or the eight-character value, then pads with F to twelve characters. E.g.
    ''' Focus Mode with Manual gives 3803FFFFFFFF, and Zoom Set with 4096 gives 4701000000FF. An
    ''' option name not in the list adds nothing after the code. A command name not in the table
    ''' leaves only the padding, twelve F characters.
    ''' </summary>
    Public Function StringToSonySetCommand(ByVal CommandString As String, ByVal OptionString As String, ByVal OptionValue As Integer) As String
        Dim ItemCode As Char
        Dim ItemString As String = Nothing
        Dim SonySetItem As Integer
        Dim SearchNumber As Integer

        StringToSonySetCommand = Nothing
        Dim SearchCount As Integer = 0
        For SonySetItem = 0 To SonySetTable.Tables("SonySet").Rows.Count - 1
            If SonySetTable.Tables("SonySet").Rows(SonySetItem).Item("CommandString") = CommandString Then
                StringToSonySetCommand = SonySetTable.Tables("SonySet").Rows(SonySetItem).Item("CommandCode")
                If Len(SonySetTable.Tables("SonySet").Rows(SonySetItem).Item("OptionList")) > 0 Then
                    For SearchNumber = 1 To Len(SonySetTable.Tables("SonySet").Rows(SonySetItem).Item("OptionList"))
                        ItemCode = Mid(SonySetTable.Tables("SonySet").Rows(SonySetItem).Item("OptionList"), SearchNumber, 1)
                        If ItemCode <> ";" Then
                            ItemString = ItemString + ItemCode
                        Else
                            If ItemString = OptionString Then
                                ' SearchCount is the option's position, so its code starts at
                                ' SearchCount*3+1 in OptionValue; Bright at position 4 reads
                                ' characters 13 and 14, 0D.
                                StringToSonySetCommand = StringToSonySetCommand & Mid(SonySetTable.Tables("SonySet").Rows(SonySetItem).Item("OptionValue"), (SearchCount * 3) + 1, 2)
                            End If
                            SearchCount = SearchCount + 1
                            ItemString = Nothing
                        End If
                    Next SearchNumber
                    'Last option in list no ";"
                    If ItemString = OptionString Then
                        ' The last name has no trailing ';' and is compared here using the count
                        ' left by the loop.
                        StringToSonySetCommand = StringToSonySetCommand & Mid(SonySetTable.Tables("SonySet").Rows(SonySetItem).Item("OptionValue"), (SearchCount * 3) + 1, 2)
                    End If
                Else
                    ' Numeric commands append the value as eight characters instead of an option
                    ' code.
                    StringToSonySetCommand = StringToSonySetCommand + ValueToSonySetHex(OptionValue)
                End If
            End If
        Next SonySetItem

        'pad to 6 bytes with Fs
        Do While Len(StringToSonySetCommand) < 12
            StringToSonySetCommand = StringToSonySetCommand + "F"
        Loop

    End Function

    ''' <summary>
    ''' Spreads a value's four hex digits over four two-character pairs, each starting with 0. E.g.
    ''' 4096 is 1000 in hex and becomes 01000000. Shorter values are zero-padded first, so 255,
    ''' which is FF, becomes 00000F0F. The table limits keep values within four hex digits.
    ''' </summary>
    Public Function ValueToSonySetHex(ByVal Value As Integer) As String

        Dim HexString As String = Nothing
        Dim IntValue As Integer
        Dim HexValue As String

        'convert to hex
        HexValue = Hex(Value)
        'pad to 4 bytes
        Do While Len(HexValue) < 4
            HexValue = "0" & HexValue
        Loop
        ' pad bytes to sonyset format and add to hex string
        For IntValue = 1 To 4
            HexString = HexString & "0" & Mid(HexValue, IntValue, 1)
        Next IntValue

        Return HexString

    End Function

    ''' <summary>
    ''' Reverses ValueToSonySetHex by reading characters 2, 4, 6 and 8; 01000000 gives hex 1000,
    ''' which is 4096.
    ''' </summary>
    Public Function SonySetHexToInt(ByVal Value As String) As Integer


        Dim HexString As String = Nothing
        Dim HexValue As Integer

        For HexCharacter As Integer = 1 To 4
            HexString = HexString + Mid(Value, HexCharacter * 2, 1)
        Next HexCharacter

        HexValue = Val("&H" & HexString)
        ' Val reads a four-digit &H literal as a signed 16-bit value, so C000 comes back as
        ' -16384; adding 65536 restores 49152.
        If HexValue < 0 Then HexValue = HexValue + 65536
        Return HexValue

    End Function

    ''' <summary>
    ''' Resets the ten form rows to End with their first option and an empty value box. The command
    ''' table itself is left unchanged.
    ''' </summary>
    Public Sub ClearSonySetTable()

        'Clear set instrucrions
        For SetNumber As Integer = 1 To 10
            SelectItemInCommandListBox(SetNumber, "End")
            SelectIndexInOptionListBox(SetNumber, 0)
            ClearValueText(SetNumber)
        Next SetNumber

    End Sub

    ''' <summary>
    ''' This helper and those below map a row number from 1 to 10 onto that row's numbered control;
    ''' any other number does nothing.
    ''' </summary>
    Public Sub ClearOptionListBox(ByVal CommandNumber As Integer)

        Select Case CommandNumber
            Case 1 : SettingsSonySet.SonySetOption1List.Items.Clear()
            Case 2 : SettingsSonySet.SonySetOption2List.Items.Clear()
            Case 3 : SettingsSonySet.SonySetOption3List.Items.Clear()
            Case 4 : SettingsSonySet.SonySetOption4List.Items.Clear()
            Case 5 : SettingsSonySet.SonySetOption5List.Items.Clear()
            Case 6 : SettingsSonySet.SonySetOption6List.Items.Clear()
            Case 7 : SettingsSonySet.SonySetOption7List.Items.Clear()
            Case 8 : SettingsSonySet.SonySetOption8List.Items.Clear()
            Case 9 : SettingsSonySet.SonySetOption9List.Items.Clear()
            Case 10 : SettingsSonySet.SonySetOption10List.Items.Clear()
        End Select

    End Sub

    Public Sub SelectItemInCommandListBox(ByVal CommandNumber As Integer, ByVal Item As String)

        Select Case CommandNumber
            Case 1 : SettingsSonySet.SonySetCommand1List.SelectedItem = Item
            Case 2 : SettingsSonySet.SonySetCommand2List.SelectedItem = Item
            Case 3 : SettingsSonySet.SonySetCommand3List.SelectedItem = Item
            Case 4 : SettingsSonySet.SonySetCommand4List.SelectedItem = Item
            Case 5 : SettingsSonySet.SonySetCommand5List.SelectedItem = Item
            Case 6 : SettingsSonySet.SonySetCommand6List.SelectedItem = Item
            Case 7 : SettingsSonySet.SonySetCommand7List.SelectedItem = Item
            Case 8 : SettingsSonySet.SonySetCommand8List.SelectedItem = Item
            Case 9 : SettingsSonySet.SonySetCommand9List.SelectedItem = Item
            Case 10 : SettingsSonySet.SonySetCommand10List.SelectedItem = Item
        End Select

    End Sub

    Public Sub SelectItemInOptionListBox(ByVal CommandNumber As Integer, ByVal Item As String)

        Select Case CommandNumber
            Case 1 : SettingsSonySet.SonySetOption1List.SelectedItem = Item
            Case 2 : SettingsSonySet.SonySetOption2List.SelectedItem = Item
            Case 3 : SettingsSonySet.SonySetOption3List.SelectedItem = Item
            Case 4 : SettingsSonySet.SonySetOption4List.SelectedItem = Item
            Case 5 : SettingsSonySet.SonySetOption5List.SelectedItem = Item
            Case 6 : SettingsSonySet.SonySetOption6List.SelectedItem = Item
            Case 7 : SettingsSonySet.SonySetOption7List.SelectedItem = Item
            Case 8 : SettingsSonySet.SonySetOption8List.SelectedItem = Item
            Case 9 : SettingsSonySet.SonySetOption9List.SelectedItem = Item
            Case 10 : SettingsSonySet.SonySetOption10List.SelectedItem = Item
        End Select

    End Sub

    ''' <summary>
    ''' Selection by index works because the command lists follow table order, so index n is table
    ''' row n.
    ''' </summary>
    Public Sub SelectIndexInCommandListBox(ByVal CommandNumber As Integer, ByVal Item As Integer)

        Select Case CommandNumber
            Case 1 : SettingsSonySet.SonySetCommand1List.SelectedIndex = Item
            Case 2 : SettingsSonySet.SonySetCommand2List.SelectedIndex = Item
            Case 3 : SettingsSonySet.SonySetCommand3List.SelectedIndex = Item
            Case 4 : SettingsSonySet.SonySetCommand4List.SelectedIndex = Item
            Case 5 : SettingsSonySet.SonySetCommand5List.SelectedIndex = Item
            Case 6 : SettingsSonySet.SonySetCommand6List.SelectedIndex = Item
            Case 7 : SettingsSonySet.SonySetCommand7List.SelectedIndex = Item
            Case 8 : SettingsSonySet.SonySetCommand8List.SelectedIndex = Item
            Case 9 : SettingsSonySet.SonySetCommand9List.SelectedIndex = Item
            Case 10 : SettingsSonySet.SonySetCommand10List.SelectedIndex = Item
        End Select

    End Sub

    ''' <summary>
    ''' Returns Nothing for a row number outside 1 to 10 or when no command is selected.
    ''' </summary>
    Public Function GetItemInCommandListBox(ByVal CommandNumber As Integer) As String

        GetItemInCommandListBox = Nothing
        Select Case CommandNumber
            Case 1 : GetItemInCommandListBox = SettingsSonySet.SonySetCommand1List.SelectedItem
            Case 2 : GetItemInCommandListBox = SettingsSonySet.SonySetCommand2List.SelectedItem
            Case 3 : GetItemInCommandListBox = SettingsSonySet.SonySetCommand3List.SelectedItem
            Case 4 : GetItemInCommandListBox = SettingsSonySet.SonySetCommand4List.SelectedItem
            Case 5 : GetItemInCommandListBox = SettingsSonySet.SonySetCommand5List.SelectedItem
            Case 6 : GetItemInCommandListBox = SettingsSonySet.SonySetCommand6List.SelectedItem
            Case 7 : GetItemInCommandListBox = SettingsSonySet.SonySetCommand7List.SelectedItem
            Case 8 : GetItemInCommandListBox = SettingsSonySet.SonySetCommand8List.SelectedItem
            Case 9 : GetItemInCommandListBox = SettingsSonySet.SonySetCommand9List.SelectedItem
            Case 10 : GetItemInCommandListBox = SettingsSonySet.SonySetCommand10List.SelectedItem
        End Select

    End Function

    Public Function GetItemInOptionListBox(ByVal CommandNumber As Integer) As String

        GetItemInOptionListBox = Nothing
        Select Case CommandNumber
            Case 1 : GetItemInOptionListBox = SettingsSonySet.SonySetOption1List.SelectedItem
            Case 2 : GetItemInOptionListBox = SettingsSonySet.SonySetOption2List.SelectedItem
            Case 3 : GetItemInOptionListBox = SettingsSonySet.SonySetOption3List.SelectedItem
            Case 4 : GetItemInOptionListBox = SettingsSonySet.SonySetOption4List.SelectedItem
            Case 5 : GetItemInOptionListBox = SettingsSonySet.SonySetOption5List.SelectedItem
            Case 6 : GetItemInOptionListBox = SettingsSonySet.SonySetOption6List.SelectedItem
            Case 7 : GetItemInOptionListBox = SettingsSonySet.SonySetOption7List.SelectedItem
            Case 8 : GetItemInOptionListBox = SettingsSonySet.SonySetOption8List.SelectedItem
            Case 9 : GetItemInOptionListBox = SettingsSonySet.SonySetOption9List.SelectedItem
            Case 10 : GetItemInOptionListBox = SettingsSonySet.SonySetOption10List.SelectedItem
        End Select

    End Function

    ''' <summary>
    ''' Returns the raw text of the row's value box. Callers check it with IsNumeric and convert it
    ''' with Val.
    ''' </summary>
    Public Function GetValueText(ByVal CommandNumber As Integer) As String

        GetValueText = Nothing
        Select Case CommandNumber
            Case 1 : GetValueText = SettingsSonySet.SonySetValue1Text.Text
            Case 2 : GetValueText = SettingsSonySet.SonySetValue2Text.Text
            Case 3 : GetValueText = SettingsSonySet.SonySetValue3Text.Text
            Case 4 : GetValueText = SettingsSonySet.SonySetValue4Text.Text
            Case 5 : GetValueText = SettingsSonySet.SonySetValue5Text.Text
            Case 6 : GetValueText = SettingsSonySet.SonySetValue6Text.Text
            Case 7 : GetValueText = SettingsSonySet.SonySetValue7Text.Text
            Case 8 : GetValueText = SettingsSonySet.SonySetValue8Text.Text
            Case 9 : GetValueText = SettingsSonySet.SonySetValue9Text.Text
            Case 10 : GetValueText = SettingsSonySet.SonySetValue10Text.Text
        End Select

    End Function

    ''' <summary>
    ''' Index 0 is the first option name, or the single range entry for numeric commands.
    ''' </summary>
    Public Sub SelectIndexInOptionListBox(ByVal CommandNumber As Integer, ByVal Item As Integer)

        Select Case CommandNumber
            Case 1 : SettingsSonySet.SonySetOption1List.SelectedIndex = Item
            Case 2 : SettingsSonySet.SonySetOption2List.SelectedIndex = Item
            Case 3 : SettingsSonySet.SonySetOption3List.SelectedIndex = Item
            Case 4 : SettingsSonySet.SonySetOption4List.SelectedIndex = Item
            Case 5 : SettingsSonySet.SonySetOption5List.SelectedIndex = Item
            Case 6 : SettingsSonySet.SonySetOption6List.SelectedIndex = Item
            Case 7 : SettingsSonySet.SonySetOption7List.SelectedIndex = Item
            Case 8 : SettingsSonySet.SonySetOption8List.SelectedIndex = Item
            Case 9 : SettingsSonySet.SonySetOption9List.SelectedIndex = Item
            Case 10 : SettingsSonySet.SonySetOption10List.SelectedIndex = Item
        End Select

    End Sub

    Public Sub AddItemToCommandListBox(ByVal CommandNumber As Integer, ByVal Item As String)

        Select Case CommandNumber
            Case 1 : SettingsSonySet.SonySetCommand1List.Items.Add(Item)
            Case 2 : SettingsSonySet.SonySetCommand2List.Items.Add(Item)
            Case 3 : SettingsSonySet.SonySetCommand3List.Items.Add(Item)
            Case 4 : SettingsSonySet.SonySetCommand4List.Items.Add(Item)
            Case 5 : SettingsSonySet.SonySetCommand5List.Items.Add(Item)
            Case 6 : SettingsSonySet.SonySetCommand6List.Items.Add(Item)
            Case 7 : SettingsSonySet.SonySetCommand7List.Items.Add(Item)
            Case 8 : SettingsSonySet.SonySetCommand8List.Items.Add(Item)
            Case 9 : SettingsSonySet.SonySetCommand9List.Items.Add(Item)
            Case 10 : SettingsSonySet.SonySetCommand10List.Items.Add(Item)
        End Select

    End Sub

    Public Sub AddItemToOptionListBox(ByVal CommandNumber As Integer, ByVal Item As String)

        Select Case CommandNumber
            Case 1 : SettingsSonySet.SonySetOption1List.Items.Add(Item)
            Case 2 : SettingsSonySet.SonySetOption2List.Items.Add(Item)
            Case 3 : SettingsSonySet.SonySetOption3List.Items.Add(Item)
            Case 4 : SettingsSonySet.SonySetOption4List.Items.Add(Item)
            Case 5 : SettingsSonySet.SonySetOption5List.Items.Add(Item)
            Case 6 : SettingsSonySet.SonySetOption6List.Items.Add(Item)
            Case 7 : SettingsSonySet.SonySetOption7List.Items.Add(Item)
            Case 8 : SettingsSonySet.SonySetOption8List.Items.Add(Item)
            Case 9 : SettingsSonySet.SonySetOption9List.Items.Add(Item)
            Case 10 : SettingsSonySet.SonySetOption10List.Items.Add(Item)
        End Select

    End Sub

    Public Sub ClearValueText(ByVal CommandNumber As Integer)

        Select Case CommandNumber
            Case 1 : SettingsSonySet.SonySetValue1Text.Text = Nothing
            Case 2 : SettingsSonySet.SonySetValue2Text.Text = Nothing
            Case 3 : SettingsSonySet.SonySetValue3Text.Text = Nothing
            Case 4 : SettingsSonySet.SonySetValue4Text.Text = Nothing
            Case 5 : SettingsSonySet.SonySetValue5Text.Text = Nothing
            Case 6 : SettingsSonySet.SonySetValue6Text.Text = Nothing
            Case 7 : SettingsSonySet.SonySetValue7Text.Text = Nothing
            Case 8 : SettingsSonySet.SonySetValue8Text.Text = Nothing
            Case 9 : SettingsSonySet.SonySetValue9Text.Text = Nothing
            Case 10 : SettingsSonySet.SonySetValue10Text.Text = Nothing
        End Select

    End Sub

    Public Sub SetValueText(ByVal CommandNumber As Integer, ByVal Value As String)

        Select Case CommandNumber
            Case 1 : SettingsSonySet.SonySetValue1Text.Text = Value
            Case 2 : SettingsSonySet.SonySetValue2Text.Text = Value
            Case 3 : SettingsSonySet.SonySetValue3Text.Text = Value
            Case 4 : SettingsSonySet.SonySetValue4Text.Text = Value
            Case 5 : SettingsSonySet.SonySetValue5Text.Text = Value
            Case 6 : SettingsSonySet.SonySetValue6Text.Text = Value
            Case 7 : SettingsSonySet.SonySetValue7Text.Text = Value
            Case 8 : SettingsSonySet.SonySetValue8Text.Text = Value
            Case 9 : SettingsSonySet.SonySetValue9Text.Text = Value
            Case 10 : SettingsSonySet.SonySetValue10Text.Text = Value
        End Select

    End Sub

End Module
