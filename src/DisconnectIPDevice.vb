''' <summary>
''' A dialog for choosing between a previous setup and a manual serial configuration; which one is
''' active decides which frame of controls is enabled. Picking a port function in the manual frame
''' first resets the other manual combos to 9600/None/8/1, RS485 / 422, Full Duplex, then applies
''' that function's overrides. Apply copies the manual combo choices into IP.CurrentIPSettings as
''' numeric codes, but only when the manual radio is checked. Both buttons close the form, with OK
''' or Cancel as the result.
''' </summary>
Public Class DisconnectIPDevice

    Private Sub PreviousSetupRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousSetupRadio.CheckedChanged
        ' Exactly one of the two frames is enabled at a time, so only the chosen mode's controls
        ' can be edited.
        If PreviousSetupRadio.Checked Then
            ' Disable comms form
            ManualSetupFrame.Enabled = False
            PreviousSetupFrame.Enabled = True
        Else
            ManualSetupFrame.Enabled = True
            PreviousSetupFrame.Enabled = False
        End If
    End Sub

    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ' With the previous-setup option chosen, nothing in IP.CurrentIPSettings is written, yet
        ' the dialog still returns OK.
        If ManualSetupRadio.Checked Then
            'First update the variables:

            IP.CurrentIPSettings.BaudRate = ManualBaudCombo.SelectedItem

            ' Each Select Case below assigns only on an exact text match, so a selection matching
            ' no case leaves that setting at its earlier value.
            Select Case ManualParityCombo.SelectedItem
                Case "None"
                    IP.CurrentIPSettings.Parity = 0
                Case "Even"
                    IP.CurrentIPSettings.Parity = 1
                Case "Odd"
                    IP.CurrentIPSettings.Parity = 2
            End Select

            ' Val reads the leading number from the item text before the narrowing to a byte; for
            ' example, "8" gives 8.0, which becomes 8.
            IP.CurrentIPSettings.DataBits = CByte(Val(ManualDataBitsCombo.SelectedItem))
            IP.CurrentIPSettings.StopBits = CByte(Val(ManualStopBitsCombo.SelectedItem))

            ' The codes are not contiguous: this mapping never produces 16 to 18, Pelco D gives
            ' 19, HSPT gives 20 and Transparent gives 255.
            Select Case ManualPortFunctionCombo.SelectedItem
                Case "Terminal"
                    IP.CurrentIPSettings.SerialPortAppMode = 0
                Case "Sony EVI-D30/31"
                    IP.CurrentIPSettings.SerialPortAppMode = 1
                Case "Canon VCC1"
                    IP.CurrentIPSettings.SerialPortAppMode = 2
                Case "Pelco P"
                    IP.CurrentIPSettings.SerialPortAppMode = 3
                Case "Bosch Dome"
                    IP.CurrentIPSettings.SerialPortAppMode = 4
                Case "VT VTP4x"
                    IP.CurrentIPSettings.SerialPortAppMode = 5
                Case "Panasonic CS850"
                    IP.CurrentIPSettings.SerialPortAppMode = 6
                Case "Sensormatic"
                    IP.CurrentIPSettings.SerialPortAppMode = 7
                Case "CBC SMD 12P"
                    IP.CurrentIPSettings.SerialPortAppMode = 8
                Case "CBC SMD 12PII"
                    IP.CurrentIPSettings.SerialPortAppMode = 9
                Case "CBC SMD 20P"
                    IP.CurrentIPSettings.SerialPortAppMode = 10
                Case "Ultrak KD6"
                    IP.CurrentIPSettings.SerialPortAppMode = 11
                Case "Sony D-100"
                    IP.CurrentIPSettings.SerialPortAppMode = 12
                Case "MIC 300 IP"
                    IP.CurrentIPSettings.SerialPortAppMode = 13
                Case "Bosch TC8x00"
                    IP.CurrentIPSettings.SerialPortAppMode = 14
                Case "Canon VC-C4R"
                    IP.CurrentIPSettings.SerialPortAppMode = 15
                Case "Pelco D"
                    IP.CurrentIPSettings.SerialPortAppMode = 19
                Case "HSPT"
                    IP.CurrentIPSettings.SerialPortAppMode = 20
                Case "Transparent"
                    IP.CurrentIPSettings.SerialPortAppMode = 255
            End Select

            Select Case ManualSerialFunctionCombo.SelectedItem
                Case "RS232"
                    IP.CurrentIPSettings.SerialPortMode = 1
                Case "RS485 / 422"
                    IP.CurrentIPSettings.SerialPortMode = 2
            End Select

            Select Case ManualCommsModeCombo.SelectedItem
                Case "Full Duplex"
                    IP.CurrentIPSettings.HalfDuplexMode = 0
                Case "Half Duplex"
                    IP.CurrentIPSettings.HalfDuplexMode = 1
                Case "Half Duplex (Buffered)"
                    IP.CurrentIPSettings.HalfDuplexMode = 2
            End Select

        End If

        ' Setting DialogResult tells the caller which button ended the dialog; Cancel leaves the
        ' settings untouched.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Defaults are written before the overrides so no override from a previously chosen function
    ''' carries over. For example, choosing Ultrak KD6 after Terminal resets the baud from 19200 to
    ''' 9600 and the interface from RS232 to RS485 / 422, then sets parity to Even.
    ''' </summary>
    Private Sub ManualPortFunctionCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualPortFunctionCombo.SelectedIndexChanged
        ' set the default things - i.e. 9600/8/n/1 and RS485, full duplex
        ' then set the specific changes for each entry
        ManualBaudCombo.SelectedItem = "9600"
        ManualParityCombo.SelectedItem = "None"
        ManualDataBitsCombo.SelectedItem = "8"
        ManualStopBitsCombo.SelectedItem = "1"
        ManualSerialFunctionCombo.SelectedItem = "RS485 / 422"
        ManualCommsModeCombo.SelectedItem = "Full Duplex"

        ' Functions with no case here, such as Pelco P or Sensormatic, keep the defaults
        ' unchanged.
        Select Case ManualPortFunctionCombo.SelectedItem
            Case "Terminal"
                ManualBaudCombo.SelectedItem = "19200"
                ManualSerialFunctionCombo.SelectedItem = "RS232"

            Case "Sony EVI-D30/31"
                ManualSerialFunctionCombo.SelectedItem = "RS232"

            Case "Canon VCC1"
                ManualSerialFunctionCombo.SelectedItem = "RS232"

            Case "Bosch Dome"
                ManualSerialFunctionCombo.SelectedItem = "RS232"

            Case "CBC SMD 12P"
                ' The CBC entries change only the comms mode; baud, parity and the RS485 / 422
                ' default stay as set above.
                ManualCommsModeCombo.SelectedItem = "Half Duplex (Buffered)"

            Case "CBC SMD 12PII"
                ManualCommsModeCombo.SelectedItem = "Half Duplex (Buffered)"

            Case "CBC SMD 20P"
                ManualCommsModeCombo.SelectedItem = "Half Duplex (Buffered)"

            Case "Ultrak KD6"
                ManualParityCombo.SelectedItem = "Even"

            Case "Sony D-100"
                ManualSerialFunctionCombo.SelectedItem = "RS232"

            Case "Bosch TC8x00"
                ' Bosch TC8x00 is the only function here that lowers the baud below the 9600
                ' default.
                ManualBaudCombo.SelectedItem = "1200"
                ManualSerialFunctionCombo.SelectedItem = "RS232"

            Case "Canon VC-C4R"
                ManualSerialFunctionCombo.SelectedItem = "RS232"

            Case "Transparent"
                ManualSerialFunctionCombo.SelectedItem = "RS232"

        End Select

    End Sub

    Private Sub CancelDisconnectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelDisconnectButton.Click
        ' No settings are written on this path, whichever radio is checked.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
