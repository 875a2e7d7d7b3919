''' <summary>
''' Dialog for choosing a networked device, which stores the choice in CurrentIPSettings.IPString
''' and closes with OK, or closes with Cancel. Two radio buttons switch between scanning, where
''' GetIPDeviceList fills the grid, and typing the four address parts into separate boxes. The
''' select button builds "service:&lt;password&gt;@&lt;address&gt;" from whichever mode is active.
''' In manual mode the parts are also saved to My.Settings. The password box is cleared after each
''' successful select.
''' </summary>
Public Class IPDeviceList

    Private Sub IPDeviceGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles IPDeviceGridView.CellDoubleClick

        ' A double click on the column headers has row -1.
        If e.RowIndex < 0 Then Exit Sub
        ' A double click stores the first cell's text as it is, without the "service:" and
        ' password prefix that the select button adds.
        CurrentIPSettings.IPString = IPDeviceGridView.Rows(e.RowIndex).Cells(0).Value.ToString

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub SelectIPDeviceButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectIPDeviceButton.Click

        ' Starts True, and any of the four checks below can clear it. Each part must be non-empty
        ' and pass IsNumeric. The size of the number is not checked, so "300" is accepted.
        Dim IPAddressGood As Boolean = True

        If ScanNetworkRadio.Checked = False Then
            If IsNumeric(IPAddress1Text.Text) = False Or Len(IPAddress1Text.Text) = 0 Then
                IPAddressGood = False
            End If
            If IsNumeric(IPAddress2Text.Text) = False Or Len(IPAddress2Text.Text) = 0 Then
                IPAddressGood = False
            End If
            If IsNumeric(IPAddress3Text.Text) = False Or Len(IPAddress3Text.Text) = 0 Then
                IPAddressGood = False
            End If
            If IsNumeric(IPAddress4Text.Text) = False Or Len(IPAddress4Text.Text) = 0 Then
                IPAddressGood = False
            End If

            If IPAddressGood = True Then
                CurrentIPSettings.IPString = "service" + ":" + ServicePassword.Text + "@" + IPAddress1Text.Text + "." + _
                       IPAddress2Text.Text + "." + IPAddress3Text.Text + "." + _
                       IPAddress4Text.Text
                ' Only the address parts are saved to My.Settings. The password is never saved,
                ' and the box is emptied right after use.
                My.Settings.IPAddressPart1 = IPAddress1Text.Text
                My.Settings.IPAddressPart2 = IPAddress2Text.Text
                My.Settings.IPAddressPart3 = IPAddress3Text.Text
                My.Settings.IPAddressPart4 = IPAddress4Text.Text
                My.Settings.Save()
                ServicePassword.Text = ""
            Else
                MsgBox("IP address in incorrect, ensure all values are numeric and there are characters in each box", , "Error")
                Exit Sub
            End If
        ElseIf IPDeviceGridView.SelectedRows.Count = 0 Then
            MsgBox("No IP device selected, scan the network and select a device", , "Error")
            Exit Sub
        Else
            ' The address is taken from the first cell of the first selected row.
            CurrentIPSettings.IPString = "service" + ":" + ServicePassword.Text + "@" + IPDeviceGridView.SelectedRows(0).Cells(0).Value.ToString
            ServicePassword.Text = ""
        End If

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub CancelIPDeviceButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelIPDeviceButton.Click

        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub IPAddress1Text_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IPAddress1Text.TextChanged

        ' Text that is not numeric is rolled back with Undo. An empty box also fails IsNumeric, so
        ' clearing a box triggers Undo as well.
        If IsNumeric(IPAddress1Text.Text) = False Then
            IPAddress1Text.Undo()
        End If

    End Sub

    Private Sub IPAddress2Text_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IPAddress2Text.TextChanged

        If IsNumeric(IPAddress2Text.Text) = False Then
            IPAddress2Text.Undo()
        End If

    End Sub

    Private Sub IPAddress3Text_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IPAddress3Text.TextChanged

        If IsNumeric(IPAddress3Text.Text) = False Then
            IPAddress3Text.Undo()
        End If

    End Sub

    Private Sub IPAddress4Text_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IPAddress4Text.TextChanged

        If IsNumeric(IPAddress4Text.Text) = False Then
            IPAddress4Text.Undo()
        End If

    End Sub

    Private Sub ScanNetworkRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScanNetworkRadio.CheckedChanged

        ' The password box is disabled only when the grid is empty. GetIPDeviceList enables it
        ' again after a scan finds devices.
        If ScanNetworkRadio.Checked = True Then
            ListIPDevicesButton.Enabled = True
            IPDeviceGridView.Enabled = True
            IPAddress1Text.Enabled = False
            IPAddress2Text.Enabled = False
            IPAddress3Text.Enabled = False
            IPAddress4Text.Enabled = False
            If IPDeviceGridView.Rows.Count = 0 Then
                ServicePassword.Enabled = False
            End If
        End If

    End Sub

    Private Sub SpecifyIPAddressRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpecifyIPAddressRadio.CheckedChanged

        ' Manual mode always enables the password box, because it needs no scan first.
        If SpecifyIPAddressRadio.Checked = True Then
            ListIPDevicesButton.Enabled = False
            IPDeviceGridView.Enabled = False
            IPAddress1Text.Enabled = True
            IPAddress2Text.Enabled = True
            IPAddress3Text.Enabled = True
            IPAddress4Text.Enabled = True
            ServicePassword.Enabled = True
        End If

    End Sub

    Private Sub ListIPDevicesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListIPDevicesButton.Click

        GetIPDeviceList()

    End Sub

    Public Sub GetIPDeviceList()

        ' The form is disabled for the whole search to block input, and it is re-enabled at the
        ' end.
        Me.Enabled = False

        ' The flag is True only while the searching window is being shown, and it is cleared
        ' before the search runs.
        Camset.SearchingIPDevicesOnDisplay = True
        Searching_IP_Devices.Owner = Me
        Searching_IP_Devices.StartPosition = FormStartPosition.Manual
        ' Centres the popup over this form. For example, a form at X 100 with width 400 and a
        ' popup of width 200 gives X = 200 + 100 - 100 = 200.
        Searching_IP_Devices.Location = New Point(CInt(Me.Width / 2 + Me.Location.X - Searching_IP_Devices.Width / 2), CInt(Me.Height / 2 + Me.Location.Y - Searching_IP_Devices.Height / 2))
        Searching_IP_Devices.Show()

        Camset.SearchingIPDevicesOnDisplay = False

        ' Rows from an earlier scan are removed before FindIPDevices runs. The password box is
        ' enabled only when FindIPDevices returns True.
        IPDeviceGridView.Rows.Clear()

        If FindIPDevices(False) = True Then
            ServicePassword.Enabled = True
        Else
            MsgBox("No Devices Found", , "Information")
        End If

        ' The popup is closed whether or not devices were found.
        Searching_IP_Devices.Close()

        Me.Enabled = True

    End Sub

End Class
