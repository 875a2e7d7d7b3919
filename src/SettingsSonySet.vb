' Handles a form that manages a table of ten presets, each with ten command slots, read from and
' written to the device through Camset.Protocol. Each of the ten command lists reports its own
' number and selected row to DisplaySonySetValues. Buttons clear the table, send it, read it back,
' or call one preset by number. Save walks every preset and slot, turns each raw command into
' display strings and writes an XML DataSet; Load reverses that path, rebuilding each command and
' sending it slot by slot. Key events are forwarded to Camset unless a text-entry control has
' focus.
Imports System.IO

Public Class SettingsSonySet

    ''' <summary>
    ''' Clearing is left entirely to ClearSonySetTable; this handler adds no confirmation step.
    ''' </summary>
    Private Sub ClearSonySetTableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearSonySetTableButton.Click
        Call ClearSonySetTable()
    End Sub

    ''' <summary>
    ''' Each list handler passes its fixed 1-based list number with the 0-based selected row, so row
    ''' 0 of list 3 calls DisplaySonySetValues(3, 0); a cleared selection passes -1 unchanged.
    ''' </summary>
    Private Sub SonySetCommand1List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SonySetCommand1List.SelectedIndexChanged
        Call DisplaySonySetValues(1, SonySetCommand1List.SelectedIndex)
    End Sub

    Private Sub SonySetCommand2List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SonySetCommand2List.SelectedIndexChanged
        Call DisplaySonySetValues(2, SonySetCommand2List.SelectedIndex)
    End Sub

    Private Sub SonySetCommand3List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SonySetCommand3List.SelectedIndexChanged
        Call DisplaySonySetValues(3, SonySetCommand3List.SelectedIndex)
    End Sub

    Private Sub SonySetCommand4List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SonySetCommand4List.SelectedIndexChanged
        Call DisplaySonySetValues(4, SonySetCommand4List.SelectedIndex)
    End Sub

    Private Sub SonySetCommand5List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SonySetCommand5List.SelectedIndexChanged
        Call DisplaySonySetValues(5, SonySetCommand5List.SelectedIndex)
    End Sub

    Private Sub SonySetCommand6List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SonySetCommand6List.SelectedIndexChanged
        Call DisplaySonySetValues(6, SonySetCommand6List.SelectedIndex)
    End Sub

    Private Sub SonySetCommand7List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SonySetCommand7List.SelectedIndexChanged
        Call DisplaySonySetValues(7, SonySetCommand7List.SelectedIndex)
    End Sub

    Private Sub SonySetCommand8List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SonySetCommand8List.SelectedIndexChanged
        Call DisplaySonySetValues(8, SonySetCommand8List.SelectedIndex)
    End Sub

    Private Sub SonySetCommand9List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SonySetCommand9List.SelectedIndexChanged
        Call DisplaySonySetValues(9, SonySetCommand9List.SelectedIndex)
    End Sub

    Private Sub SonySetCommand10List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SonySetCommand10List.SelectedIndexChanged
        Call DisplaySonySetValues(10, SonySetCommand10List.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Sending and reading the whole table are left to SendSonySetToMic and ReadSonySetFromMic;
    ''' these two buttons only start them.
    ''' </summary>
    Private Sub SetSonySetToMicButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetSonySetToMicButton.Click
        Call SendSonySetToMic()
    End Sub

    Private Sub GetSonySetFromMicButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetSonySetFromMicButton.Click
        Call ReadSonySetFromMic()
    End Sub

    ''' <summary>
    ''' Builds one DataTable per preset, each with ten rows of CommandString, OptionString and
    ''' OptionValue, then writes them to the chosen file. The restore lines come after the Try
    ''' block, so the button is re-enabled and relabelled whether the save succeeds, fails or is
    ''' cancelled.
    ''' </summary>
    Private Sub SaveSonySetFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSonySetFileButton.Click
        Dim mySetStrings As SonySetStrings
        Dim mySonySetDataSet As DataSet
        Dim mySonySetCommand As String
        Dim myRow As DataRow
        Dim i As Integer
        Dim l As Integer
        mySonySetDataSet = New DataSet()
        SaveSonySetFileButton.Text = "Please Wait..."
        SaveSonySetFileButton.Enabled = False
        Camset.SaveDialog.Filter = "XML File|*.xml"
        Camset.SaveDialog.DefaultExt = "xml"
        Camset.SaveDialog.Title = "Save a SonySet File"
        Camset.SaveDialog.FileName = ""
        ' The dialog opens in a SonySet folder under the executable's directory.
        Camset.SaveDialog.InitialDirectory = Application.StartupPath() & "\SonySet\"
        Try
            If Camset.SaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                mySonySetDataSet.Tables.Clear()
                For l = 0 To 9
                    ' Format(l + 1, "") turns loop index 0..9 into table names Preset1..Preset10,
                    ' and the same name is rebuilt for every lookup below.
                    Call mySonySetDataSet.Tables.Add("Preset" & Format(l + 1, ""))
                    Call mySonySetDataSet.Tables.Item("Preset" & Format(l + 1, "")).Columns.Add("CommandString")
                    Call mySonySetDataSet.Tables.Item("Preset" & Format(l + 1, "")).Columns.Add("OptionString")
                    Call mySonySetDataSet.Tables.Item("Preset" & Format(l + 1, "")).Columns.Add("OptionValue")
                    For i = 0 To 9
                        ' Preset l and slot i are passed to the protocol 0-based while the table
                        ' name is 1-based; slot i always becomes row i of its table.
                        mySonySetCommand = Camset.Protocol.ReadSonySetCommand(l, i)
                        mySetStrings = SonySetCommandToStrings(mySonySetCommand)
                        myRow = mySonySetDataSet.Tables.Item("Preset" & Format(l + 1, "")).NewRow
                        With myRow
                            .Item("CommandString") = mySetStrings.CommandString
                            .Item("OptionString") = mySetStrings.OptionString
                            .Item("OptionValue") = mySetStrings.OptionValue
                        End With
                        mySonySetDataSet.Tables.Item("Preset" & Format(l + 1, "")).Rows.Add(myRow)
                    Next
                Next
                ' WriteSchema stores the column layout with the data, so the load handler's
                ' ReadXml can rebuild the tables without a separate schema.
                Call mySonySetDataSet.WriteXml(Camset.SaveDialog.FileName, XmlWriteMode.WriteSchema)
            End If
        Catch ex As Exception
            ' Because WriteXml is the last step, a failure while reading slots means no file is
            ' written; the message is shown and control falls through to restore the button.
            MsgBox(ex.Message, vbOKOnly, "Info")
        End Try
        SaveSonySetFileButton.Text = "Save Table from MIC to File"
        SaveSonySetFileButton.Enabled = True
        Exit Sub
    End Sub

    ''' <summary>
    ''' Reads a file in the layout written by the save handler and sends all 100 slots to the device
    ''' in the same 0-based preset and slot order.
    ''' </summary>
    Private Sub LoadSonySetFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadSonySetFileButton.Click
        Dim mySetStrings As SonySetStrings
        Dim mySonySetDataSet As DataSet
        Dim mySonySetCommand As String
        Dim i As Integer
        Dim l As Integer
        mySonySetDataSet = New DataSet()
        LoadSonySetFileButton.Text = "Please Wait..."
        LoadSonySetFileButton.Enabled = False
        Camset.OpenDialog.Filter = "XML File|*.xml"
        Camset.OpenDialog.DefaultExt = "xml"
        Camset.OpenDialog.Title = "Open a Default File"
        Camset.OpenDialog.FileName = ""
        Camset.OpenDialog.InitialDirectory = Application.StartupPath() & "\SonySet\"
        If Camset.OpenDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            mySonySetDataSet.Tables.Clear()
            ' From here until On Error GoTo 0, any error jumps to errorrutine, so a missing table,
            ' fewer than ten rows or a non-numeric OptionValue all produce the same message. Slots
            ' already sent before the failure stay sent.
            On Error GoTo errorrutine
            Call mySonySetDataSet.ReadXml(Camset.OpenDialog.FileName)
            For l = 0 To 9
                For i = 0 To 9
                    ' Tables are found by name, so their order in the file does not matter, but
                    ' rows are taken by position, so row i must hold slot i.
                    mySetStrings.CommandString = mySonySetDataSet.Tables("Preset" & Format(l + 1)).Rows.Item(i).Item("CommandString").ToString
                    mySetStrings.OptionString = mySonySetDataSet.Tables("Preset" & Format(l + 1)).Rows.Item(i).Item("OptionString").ToString
                    mySetStrings.OptionValue = mySonySetDataSet.Tables("Preset" & Format(l + 1)).Rows.Item(i).Item("OptionValue").ToString
                    ' OptionValue is stored as text and converted with CInt; an empty or
                    ' non-numeric value raises an error and ends the load.
                    mySonySetCommand = StringToSonySetCommand(mySetStrings.CommandString, mySetStrings.OptionString, CInt(mySetStrings.OptionValue))
                    Camset.Protocol.SendSonySetCommand(l, i, mySonySetCommand)
                Next
            Next
            On Error GoTo 0
        Else
            ' Cancelling the dialog restores the button and sends nothing.
            LoadSonySetFileButton.Text = "Load Table from File to MIC"
            LoadSonySetFileButton.Enabled = True
            Exit Sub
        End If
        LoadSonySetFileButton.Text = "Load Table from File to MIC"
        LoadSonySetFileButton.Enabled = True
        Exit Sub
errorrutine:
        MsgBox("Invalid Default File", vbOKOnly, "Info")
        LoadSonySetFileButton.Text = "Load Table from File to MIC"
        LoadSonySetFileButton.Enabled = True
    End Sub

    Private Sub CallSonySetPresetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CallSonySetPresetButton.Click
        ' Val takes the leading number from the selected item's text, so an item reading 3 calls
        ' preset 3.
        Call Camset.Protocol.CallSonySetPreset(CInt(Val(SonySetPresetNumberList.SelectedItem)))
    End Sub

    ''' <summary>
    ''' Keys are forwarded, along with the Shift state, only when focus is not in a text box, rich
    ''' text box, combo box or the form itself. This keeps typing and list navigation from also
    ''' acting as Camset key commands.
    ''' </summary>
    Private Sub SettingsSonySet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox _
        Or TypeOf Me.ActiveControl Is System.Windows.Forms.RichTextBox _
        Or TypeOf Me.ActiveControl Is System.Windows.Forms.Form _
        Or TypeOf Me.ActiveControl Is System.Windows.Forms.ComboBox Then Exit Sub
        Call Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    ''' <summary>
    ''' Uses the same focus filter as KeyDown, so releases are forwarded under the same conditions
    ''' as presses.
    ''' </summary>
    Private Sub SettingsSonySet_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox _
        Or TypeOf Me.ActiveControl Is System.Windows.Forms.RichTextBox _
        Or TypeOf Me.ActiveControl Is System.Windows.Forms.Form _
        Or TypeOf Me.ActiveControl Is System.Windows.Forms.ComboBox Then Exit Sub
        Call Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub

End Class
