''' <summary>
''' A Windows Forms dialog that sends default settings to a list of MIC addresses, either over the
''' current comms link or over each of several IP devices in turn. GetIPDeviceList fills the grid,
''' where column 0 marks a row as selected, column 1 holds the device IP and column 3 holds that
''' device's address range. The Apply handler calls UploadDefaultsToAddressRange once for the
''' current link or once per selected device, then shows the collected report. The CancelUpload
''' field is shared: the Stop button sets it, and both upload loops poll it between addresses or
''' devices.
''' </summary>
Public Class Default_Multiple_MICs
    ''' <summary>
    ''' Reset to False at the start of each Apply. It can only become True while an upload runs
    ''' because the loops call Application.DoEvents, which lets the Stop button's click handler run.
    ''' </summary>
    Private CancelUpload As Boolean

    ''' <summary>
    ''' Disables this form while the device search runs and re-enables it afterwards, whether or not
    ''' any devices were found.
    ''' </summary>
    Public Sub GetIPDeviceList()

        ' When this call returns, list contains the found IP devices.
        Me.Enabled = False
        ' Show is non-modal and returns at once, so this flag is True only around the Show call,
        ' not for the whole search.
        Camset.SearchingIPDevicesOnDisplay = True
        Searching_IP_Devices.Owner = Me
        Searching_IP_Devices.StartPosition = Windows.Forms.FormStartPosition.Manual
        ' Centres the search window over this form. For example, a 600-wide form at X=100 and a
        ' 200-wide window give 400-100=300. The Double results of the divisions are converted to
        ' Integer by Point.
        Searching_IP_Devices.Location = New Point((Me.Width / 2 + Me.Location.X) - (Searching_IP_Devices.Width / 2), (Me.Height / 2 + Me.Location.Y) - (Searching_IP_Devices.Height / 2))
        Searching_IP_Devices.Show()
        Camset.SearchingIPDevicesOnDisplay = False
        ' Clears the grid before searching, so rows from an earlier search are not kept.
        IPDeviceGridView.Rows.Clear()

        If IP.FindIPDevices(True) Then
        Else
            MsgBox("No Devices Found", , "Information")
        End If

        ' Closed on both the found and not-found paths.
        Searching_IP_Devices.Close()
        Me.Enabled = True
        Return
    End Sub

    Private Sub MultipleIPSelectAllCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultipleIPSelectAllCheckBox.CheckedChanged
        Dim rowindex As Integer

        If MultipleIPSelectAllCheckBox.Checked Then
            ' The grid has no rows before a search, so the loop then does nothing.
            For rowindex = 0 To (IPDeviceGridView.RowCount - 1)
                IPDeviceGridView.Rows(rowindex).Cells(0).Value = True
            Next
        Else
            For rowindex = 0 To (IPDeviceGridView.RowCount - 1)
                IPDeviceGridView.Rows(rowindex).Cells(0).Value = False

            Next
        End If
    End Sub

    Private Sub MultipleIPDefaultAddressRangeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultipleIPDefaultAddressRangeButton.Click
        Dim RowIndex As Integer

        For RowIndex = 0 To (IPDeviceGridView.RowCount - 1)
            ' Overwrites every row's range in column 3 with the one typed default, including rows
            ' that are not selected.
            IPDeviceGridView.Rows(RowIndex).Cells(3).Value = MultipleIPDefaultAddressRangeTextBox.Text
        Next

    End Sub

    ''' <summary>
    ''' Returns a report, not a status code. The report is the comma-separated list of addresses
    ''' sent, "Invalid address range", or "No addresses supplied". For example, "5,7-9" sends to 5,
    ''' 7, 8 and 9 and returns "5, 7, 8, 9".
    ''' </summary>
    Public Function UploadDefaultsToAddressRange(ByVal AddressRange As String) As String
        Dim UploadCount As Integer
        Dim RangeItem As String
        Dim InvalidChar As Char
        Dim InvalidCount As Integer = 0
        Dim SentAddresses As String = Nothing
        Dim Index As Integer
        Dim Address As Integer
        Dim RangeMin As Integer
        Dim RangeMax As Integer
        Dim StartAddress As String

        ' this function accepts a string input of addresses separated by commas, each item can be a range of addresses defined by a min and max value seperated by a "-"

        StartAddress = Camset.CurrentAddress.Text
        ' The appended comma ends the last item, so the While loop can always cut items at the
        ' next comma.
        AddressRange = AddressRange & ","
        For Index = 1 To Len(AddressRange)
            InvalidChar = CChar(Mid(AddressRange, Index, 1))
            ' Digits, commas, hyphens and spaces are the only characters accepted. Any other
            ' character, even one, rejects the whole string before anything is sent.
            If (((InvalidChar >= "0") And (InvalidChar <= "9")) Or (InvalidChar = ",") Or (InvalidChar = "-") Or (InvalidChar = " ")) Then
            Else
                InvalidCount = InvalidCount + 1
            End If
        Next

        ' An empty input has length 1 after the comma is added, so nothing is sent. SentAddresses
        ' then stays Nothing and becomes "No addresses supplied" below.
        If InvalidCount > 0 Then
            SentAddresses = "Invalid address range"
        ElseIf Len(AddressRange) > 1 Then

            While InStr(AddressRange, ",") > 0
                ' Each pass removes the leading item from AddressRange, so RangeItem is always a
                ' prefix of it. The hyphen positions below are therefore the same in both strings.
                RangeItem = Mid(AddressRange, 1, InStr(AddressRange, ",") - 1)
                If (InStr(RangeItem, "-") > 0) Then
                    RangeMin = Val(Mid(RangeItem, 1, InStr(AddressRange, "-") - 1))
                    ' Val reads up to the first comma. With "7-9," the hyphen is at 2, RangeMin is
                    ' Val("7")=7 and RangeMax is Val("9,")=9.
                    RangeMax = Val(Mid(AddressRange, InStr(AddressRange, "-") + 1, Len(AddressRange)))
                    For Address = RangeMin To RangeMax
                        ' Addresses above 254 are skipped silently and do not count. A range with
                        ' min greater than max sends nothing.
                        If (((IsNumeric(Address)) AndAlso (Val(Address) <= 254))) Then
                            ' The address is set before SetSettingsToMIC is called, and the
                            ' caller's address is put back after the loop.
                            Camset.CurrentAddress.Text = Val(Address)
                            If Not AddressRangeRadioButton.Checked Then
                                UploadDefaultsStatusLabel.Text = "Sending defaults to MIC address " & Format(Address, "") & " on device " & IP.CurrentIPSettings.IPString
                            Else
                                UploadDefaultsStatusLabel.Text = "Sending defaults to MIC address " + Format(Address, "") + " using " + Camset.CommPortList.SelectedItem
                            End If
                            ' Repaints the status label and lets a pending Stop click set
                            ' CancelUpload.
                            Application.DoEvents()

                            ' From the eleventh address on, every tenth entry starts a new line
                            ' indented by two tabs. When UploadCount is 10, 20 and so on, the
                            ' address is written after a line break.
                            If ((UploadCount Mod 10) = 0) And (UploadCount <> 0) Then
                                SentAddresses = SentAddresses & vbCrLf & vbTab & vbTab & Format(Address, "") & ", "
                            Else
                                SentAddresses = SentAddresses & Format(Address, "") & ", "
                            End If
                            UploadCount = UploadCount + 1
                            DefaultLoader.SetSettingsToMIC()
                            ' Cancel is checked only after SetSettingsToMIC returns, so the
                            ' address in progress always finishes.
                            If CancelUpload = True Then
                                GoTo AddressListDone
                            End If
                        End If
                    Next
                ElseIf ((IsNumeric(RangeItem)) AndAlso (Val(RangeItem) <= 254)) Then
                    Camset.CurrentAddress.Text = Val(RangeItem)

                    If ((UploadCount Mod 10) = 0) And (UploadCount <> 0) Then
                        SentAddresses = SentAddresses & vbCrLf & vbTab & vbTab & Format(Val(RangeItem), "") & ", "
                    Else
                        SentAddresses = SentAddresses & Format(Val(RangeItem), "") & ", "
                    End If
                    UploadCount = UploadCount + 1
                    If Not AddressRangeRadioButton.Checked Then
                        UploadDefaultsStatusLabel.Text = "Sending defaults to MIC address " & Format(Val(RangeItem), "") & " on device " & IP.CurrentIPSettings.IPString
                    Else
                        UploadDefaultsStatusLabel.Text = "Sending defaults to MIC address " + Format(Val(RangeItem), "") + " using " + Camset.CommPortList.SelectedItem
                    End If
                    Application.DoEvents()

                    DefaultLoader.SetSettingsToMIC()
                    If CancelUpload = True Then
                        GoTo AddressListDone
                    End If
                End If

                ' Drops the item just handled, including its comma. The loop ends when the
                ' appended final comma has been used up.
                AddressRange = Mid(AddressRange, InStr(AddressRange, ",") + 1, Len(AddressRange))

            End While
' Cancel jumps here, so any unsent items are left out of the report.
AddressListDone:
            ' Removes the trailing ", " left by the last address.
            If Len(SentAddresses) >= 2 Then
                SentAddresses = Mid(SentAddresses, 1, Len(SentAddresses) - 2)
            End If
        End If

        Camset.CurrentAddress.Text = StartAddress

        If Len(SentAddresses) = 0 Then
            SentAddresses = "No addresses supplied"
        End If

        Return SentAddresses
    End Function

    Private Sub UploadDefaultsApplyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UploadDefaultsApplyButton.Click
        Dim OldIPAddress As String = Nothing
        Dim OldLinkName As String = Nothing
        Dim UploadResult As String = Nothing
        Dim SelectedItems As Integer
        Dim loopcount As Integer
        Dim OldLinkIsIP As Boolean
        Dim UploadReport As String = Nothing
        Dim SuccessfullyClosedOldIP As Boolean = True

        CancelUpload = False
        UploadMultipleStopButton.Enabled = True
        UploadDefaultsApplyButton.Enabled = False
        UploadDefaultsApplyButton.Text = "Wait..."
        UploadDefaultsStatusLabel.Text = "Upload process started"

        ' Current-link mode uploads once over whatever link is already open and prefixes the
        ' report with that link's name.
        If AddressRangeRadioButton.Checked = True Then
            UploadReport = UploadDefaultsToAddressRange(AddressRangeTextBox.Text)
            UploadReport = Camset.CommPortList.SelectedItem + vbTab + vbTab + UploadReport
            Default_Loader_Address_List.AddressListRichTextBox.Text = UploadReport
            Default_Loader_Address_List.ShowDialog()
        Else
            ' Counts the ticked rows only to decide whether there is anything to do.
            SelectedItems = Nothing
            For loopcount = 0 To (IPDeviceGridView.RowCount - 1)
                If IPDeviceGridView.Rows(loopcount).Cells(0).Value = True Then
                    SelectedItems = SelectedItems + 1
                End If
            Next

            If (SelectedItems = 0) Then
                MsgBox("No IP devices have been selected from the list", , "Error")
            Else

                ' Records the link that is open now so it can be restored after every device has
                ' been visited.
                If Camset.CommPortList.SelectedItem = "IP" Then
                    OldIPAddress = Camset.CurrentIPAddressText.Text
                    OldLinkIsIP = True
                    SuccessfullyClosedOldIP = IP.CloseIPConnection()

                Else
                    OldLinkName = Camset.CommPortList.SelectedItem
                    OldLinkIsIP = False
                End If

                ' If the old IP link cannot be closed, no device is visited, but the empty report
                ' is still shown and the form closes.
                If SuccessfullyClosedOldIP = True Then
                    Camset.CommsConnection = 0
                    Camset.StopComms = True
                    Camset.CommPortList.SelectedItem = "Close"
                    MultipleIPRefreshListButton.Enabled = False

                    For loopcount = 0 To (IPDeviceGridView.RowCount - 1)
                        ' Cancel is checked before each device, so the device whose upload was
                        ' stopped is still closed and reported before the loop exits.
                        If (CancelUpload) Then
                            GoTo RestoreOldLink
                        End If
                        If IPDeviceGridView.Rows(loopcount).Cells(0).Value = True Then
                            ' A device that fails to open is recorded in the report and skipped.
                            ' The loop continues with the next row.
                            If Not (IP.CreateIPCommsLink(IPDeviceGridView.Rows(loopcount).Cells(1).Value.ToString())) Then
                                UploadReport = UploadReport + IPDeviceGridView.Rows(loopcount).Cells(1).Value.ToString() & " : " & vbTab & "Device did not open" & vbCrLf & vbCrLf
                            Else
                                Camset.CommsConnection = 3
                                Camset.StopComms = False
                                ' The list selection is changed with EnableListChanges set to
                                ' False and then set back, the same way the restore step does it.
                                Camset.EnableListChanges = False
                                Camset.CommPortList.SelectedItem = "IP"
                                Camset.EnableListChanges = True
                                ' Each device gets its own range from column 3. A cell left empty
                                ' would have no value to convert.
                                UploadResult = UploadDefaultsToAddressRange(IPDeviceGridView.Rows(loopcount).Cells(3).Value.ToString())
                                UploadReport = UploadReport & IP.CurrentIPSettings.IPString & " : " & vbTab & UploadResult & vbCrLf & vbCrLf
                                ' Each device is closed before the next is opened, so only one IP
                                ' link is open at a time.
                                If Not IP.CloseIPConnection() Then
                                    UploadReport = UploadReport + IPDeviceGridView.Rows(loopcount).Cells(1).Value.ToString() & " : " & vbTab & "Device did not close" & vbCrLf & vbCrLf
                                End If
                            End If
                        End If
                    Next
' Reached after the last row or on cancel. The old link is restored in both cases.
RestoreOldLink:
                    MultipleIPRefreshListButton.Enabled = True
                    If OldLinkIsIP = True Then
                        ' A failed reopen is reported, but the IP state values are set anyway.
                        If Not (IP.CreateIPCommsLink(OldIPAddress)) Then
                            MsgBox("Could not re-open " & OldIPAddress & " for normal operation", , "Error")
                        End If
                        Camset.EnableListChanges = False
                        Camset.CommPortList.SelectedItem = "IP"
                        Camset.EnableListChanges = True
                        Camset.CommsConnection = 3
                        Camset.StopComms = False
                    Else
                        ' A non-IP link is restored only by reselecting its name in the list.
                        Camset.CommPortList.SelectedItem = OldLinkName
                    End If
                End If

                UploadDefaultsStatusLabel.Text = "Upload complete"
                Default_Loader_Address_List.AddressListRichTextBox.Text = UploadReport
                Me.Enabled = False
                Default_Loader_Address_List.ShowDialog()
                Me.Enabled = True
                UploadDefaultsApplyButton.Enabled = True
                UploadDefaultsApplyButton.Text = "Apply"
                UploadMultipleStopButton.Enabled = False
                ' The form closes after the report is dismissed. Exit Sub skips the button reset
                ' below, which only runs in the other paths.
                Me.Close()
                Exit Sub
            End If
        End If

        ' Reached after a current-link upload or when no row was ticked.
        UploadMultipleStopButton.Enabled = False
        UploadDefaultsApplyButton.Enabled = True
        UploadDefaultsApplyButton.Text = "Apply"

    End Sub

    Private Sub MultipleIPRefreshListButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultipleIPRefreshListButton.Click
        GetIPDeviceList()
    End Sub

    Private Sub AddressRangeRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddressRangeRadioButton.CheckedChanged

        ' Switches between the two modes. The range text box is used in current-link mode, and the
        ' grid and its controls are used in device mode.
        If AddressRangeRadioButton.Checked Then
            'Current comms = true
            AddressRangeTextBox.Enabled = True
            MultipleIPDefaultAddressRangeButton.Enabled = False
            MultipleIPRefreshListButton.Enabled = False
            MultipleIPSelectAllCheckBox.Enabled = False
            MultipleIPDefaultAddressRangeTextBox.Enabled = False
            IPDeviceGridView.Enabled = False
        Else
            AddressRangeTextBox.Enabled = False
            MultipleIPDefaultAddressRangeButton.Enabled = True
            MultipleIPRefreshListButton.Enabled = True
            MultipleIPSelectAllCheckBox.Enabled = True
            MultipleIPDefaultAddressRangeTextBox.Enabled = True
            IPDeviceGridView.Enabled = True
        End If

    End Sub

    Private Sub UploadDefaultsCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadDefaultsCancelButton.Click
        Me.Close()
    End Sub

    Private Sub UploadMultipleStopButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UploadMultipleStopButton.Click
        ' Only sets the flag. The running loop stops at its next check.
        CancelUpload = True
    End Sub

End Class
