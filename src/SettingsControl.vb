''' <summary>
''' A settings user control that turns each click on its radio buttons and buttons into one or two
''' calls on Camset.Protocol, and keeps no state of its own. Only the auto-home time handler has
''' logic: it checks two text boxes and turns minutes and seconds into a total number of seconds
''' before calling the protocol. Key presses on the control are passed to Camset's key decoders,
''' except when focus is in a control that takes typed text, so that typing there does not also
''' trigger key commands.
''' </summary>
Public Class SettingsControl

    ''' <summary>
    ''' The radio handlers act on Click rather than CheckedChanged. A command is sent each time the
    ''' user clicks an option, even one that is already selected, and setting Checked from code
    ''' sends nothing.
    ''' </summary>
    Private Sub HomeToPresetRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomeToPresetRadio.Click
        Camset.Protocol.SetAutoHomePreset()
    End Sub

    Private Sub HomeToTourRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomeToTourRadio.Click
        Camset.Protocol.SetAutoHomeTour()
    End Sub

    Private Sub AutoHomeOffRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoHomeOffRadio.Click
        Camset.Protocol.AutoHomeOff()
    End Sub

    Private Sub SetHomeTimeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetHomeTimeButton.Click
        ' Minutes are checked before seconds, so only one message appears when both boxes are
        ' invalid. Because And does not short-circuit, IsNumeric and Len are both evaluated on
        ' each box.
        If IsNumeric(HomeMinutesText.Text) And Len(HomeMinutesText.Text) > 0 Then
            If IsNumeric(HomeSecondsText.Text) And Len(HomeSecondsText.Text) > 0 Then
                ' Val gives Doubles, so fractional input is accepted, and CInt rounds the total to
                ' whole seconds. For example, 2 and 30 give 2*60+30 = 150, while 0 and 2.5 give
                ' CInt(2.5) = 2 because of banker's rounding.
                Camset.Protocol.SetAutoHomeTime(CInt(Val(HomeMinutesText.Text) * 60 + Val(HomeSecondsText.Text)))
            Else
                MsgBox("Seconds value not valid", , "Info")
            End If
        Else
            MsgBox("Minutes value not valid", , "Info")
        End If
    End Sub

    Private Sub AutoFlipOnRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoFlipOnRadio.Click
        Camset.Protocol.AutoFlipOn()
    End Sub

    Private Sub AutoFlipOffRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoFlipOffRadio.Click
        Camset.Protocol.AutoFlipOff()
    End Sub

    Private Sub PanReverseOnRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanReverseOnRadio.Click
        Camset.Protocol.PanReverseOn()
    End Sub

    Private Sub PanReverseOffRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanReverseOffRadio.Click
        Camset.Protocol.PanReverseOff()
    End Sub

    Private Sub TiltReverseOnRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TiltReverseOnRadio.Click
        Camset.Protocol.TiltReverseOn()
    End Sub

    Private Sub TiltReverseOffRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TiltReverseOffRadio.Click
        Camset.Protocol.TiltReverseOff()
    End Sub

    Private Sub ImageFlipOnRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageFlipOnRadio.Click
        Camset.Protocol.ImageFlipOn()
    End Sub

    Private Sub ImageFlipOffRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageFlipOffRadio.Click
        Camset.Protocol.ImageFlipOff()
    End Sub

    Private Sub WashwipeOnRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WashwipeOnRadio.Click
        Camset.Protocol.WashWipeOn()
    End Sub

    Private Sub WashwipeOffRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WashwipeOffRadio.Click
        Camset.Protocol.WashWipeOff()
    End Sub

    Private Sub LearnWashPosButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LearnWashPosButton.Click
        Camset.Protocol.LearnWashPos()
    End Sub

    Private Sub FindEndStopsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindEndStopsButton.Click
        Camset.Protocol.FindEndStops()
    End Sub

    Private Sub EFlipOnRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EFlipOnRadio.Click
        Camset.Protocol.EFlipOn()
    End Sub

    Private Sub EFlipOffRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EFlipOffRadio.Click
        Camset.Protocol.EFlipOff()
    End Sub

    Private Sub HomeToPatternRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomeToPatternRadio.Click
        Camset.Protocol.SetAutoHomePattern()
    End Sub

    Private Sub LearnHomePositionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LearnHomePositionButton.Click
        Camset.Protocol.LearnHomePosition()
    End Sub

    Private Sub ClearSoftStopsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearSoftStopsButton.Click
        ' Makes the same two calls as the SSTopLeft and SSBottomRight buttons, top-left first.
        ' Both protocol calls are needed for the pair to be handled together.
        Camset.Protocol.SSTopLeft()
        Camset.Protocol.SSBottomRight()
    End Sub

    Private Sub ClearNonDwellButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearNonDwellButton.Click
        ' Makes the same pair of calls as the NDZTopLeft and NDZBottomRight buttons, in the same
        ' top-left then bottom-right order.
        Camset.Protocol.NDZTopLeft()
        Camset.Protocol.NDZBottomRight()
    End Sub

    Private Sub SSTopLeftButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSTopLeftButton.Click
        Camset.Protocol.SSTopLeft()
    End Sub

    Private Sub SSBottomRightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSBottomRightButton.Click
        Camset.Protocol.SSBottomRight()
    End Sub

    Private Sub NDZTopLeftButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NDZTopLeftButton.Click
        Camset.Protocol.NDZTopLeft()
    End Sub

    Private Sub NDZBottomRightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NDZBottomRightButton.Click
        Camset.Protocol.NDZBottomRight()
    End Sub

    Private Sub SettingsControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Focus in a TextBox, RichTextBox, Form or ComboBox leaves the key to that control, so
        ' digits typed into the home-time boxes are not also decoded as commands. Or does not
        ' short-circuit, so every TypeOf check runs. When ActiveControl is Nothing, all checks are
        ' False and the key is forwarded.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then
            Exit Sub
        Else
            ' Only the key code and the Shift state are passed, so the decoder cannot tell whether
            ' Ctrl or Alt is held.
            Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
        End If
    End Sub

    Private Sub SettingsControl_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Uses the same filter as KeyDown, so a key release reaches Camset under the same focus
        ' conditions as the press.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then
            Exit Sub
        Else
            Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
        End If
    End Sub

End Class
