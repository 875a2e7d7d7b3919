''' <summary>
''' Form that requests temperature/humidity and timer readings and clears statistics through
''' Camset.Protocol, gating each request on settings held by the CamsetSettings form. Key presses on
''' the form are forwarded to Camset's key decoders unless focus is in an editable control.
''' </summary>
Public Class TemperatureTimers

    Private Sub GetTemperatureButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetTemperatureButton.Click

        ' The request runs only when the TwoWire box is unchecked. The button shows a waiting
        ' label and stays disabled until GetTempHumidity returns, and is then restored.
        If CamsetSettings.TwoWire.Checked = False Then
            GetTemperatureButton.Text = "Please Wait..."
            GetTemperatureButton.Enabled = False
            Camset.Protocol.GetTempHumidity()
            GetTemperatureButton.Text = "Get Readings"
            GetTemperatureButton.Enabled = True
        Else : MsgBox("Only works with 2 way communications", , "Info")
        End If

    End Sub

    Private Sub GetTimersButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetTimersButton.Click

        ' Uses the same gating and button handling as the temperature request.
        If CamsetSettings.TwoWire.Checked = False Then
            GetTimersButton.Text = "Please Wait..."
            GetTimersButton.Enabled = False
            Camset.Protocol.GetTimers()
            GetTimersButton.Text = "Get Readings"
            GetTimersButton.Enabled = True
        Else : MsgBox("Only works with 2 way communications", , "Info")
        End If
    End Sub

    Private Sub ClearStatsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearStatsButton.Click

        ' UCase makes the password comparison case-insensitive. If Camset.AdvancedAccess is
        ' already set, clearing is allowed without a matching password.
        If UCase(CamsetSettings.AdvancedControlsPasswordText.Text) = "FVADVANCED" Or UCase(CamsetSettings.AdvancedControlsPasswordText.Text) = "MICADVANCED" Or Camset.AdvancedAccess = True Then
            Camset.Protocol.ClearStatistics()
        Else
            MsgBox("Incorrect Password", , "Info")
        End If

    End Sub

    Private Sub TemperatureTimers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Nothing is forwarded while a text box, rich text box, combo box or form has focus, so
        ' typed characters are not also decoded as Camset key commands.
        If TypeOf (Me.ActiveControl) Is TextBox Or TypeOf (Me.ActiveControl) Is RichTextBox Or TypeOf (Me.ActiveControl) Is Form Or TypeOf (Me.ActiveControl) Is ComboBox Then
            Exit Sub
        End If

        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    Private Sub TemperatureTimers_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Uses the same focus filter as KeyDown, so presses and releases are forwarded under the
        ' same conditions.
        If TypeOf (Me.ActiveControl) Is TextBox Or TypeOf (Me.ActiveControl) Is RichTextBox Or TypeOf (Me.ActiveControl) Is Form Or TypeOf (Me.ActiveControl) Is ComboBox Then
            Exit Sub
        End If

        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub
End Class
