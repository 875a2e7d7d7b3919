''' <summary>
''' Start page: the shared PTZControls form (added to PTZPanel by Camset.SwitchActiveForm), the
''' auxiliaries, focus, iris, aux outputs and the menu. The protocols read these check boxes and
''' radios when they build their frames, so each control shows the state that is sent.
''' </summary>
Public Class AuxQuickStart

    ''' <summary>
    ''' Sets the page for one quick start screen. Only QuickStartIntroduction is ever asked for.
    ''' </summary>
    Public Sub DesignQuickStartControls(ByVal Screen As Integer)
        Select Case Screen
            Case QuickStartIntroduction
                QuickStartLabel.Text = "Move the camera with the arrow buttons or the keyboard. " & _
                    "Switch the auxiliaries, focus and iris with the controls on the right."
        End Select
    End Sub

    ' Click, not CheckedChanged, sends the command: the keyboard code flips some of these boxes
    ' itself before calling the protocol, and the protocols set radios in code, and neither may
    ' send twice. The box already shows its new state when Click runs.
    Private Sub WiperCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WiperCheck.Click
        Camset.Protocol.Wiper()
    End Sub

    Private Sub WasherCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WasherCheck.Click
        Camset.Protocol.Washer()
    End Sub

    Private Sub IRCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IRCheck.Click
        Camset.Protocol.IR()
    End Sub

    Private Sub DZCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DZCheck.Click
        Camset.Protocol.DigitalZoom()
    End Sub

    Private Sub PTZScaleCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PTZScaleCheck.Click
        Camset.Protocol.PTZScale()
    End Sub

    Private Sub AutoPanCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoPanCheck.Click
        Camset.Protocol.AutoPan()
    End Sub

    Private Sub OnScreenDataCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnScreenDataCheck.Click
        If OnScreenDataCheck.Checked Then
            Camset.Protocol.OnScreenDataOn()
        Else
            Camset.Protocol.OnScreenDataOff()
        End If
    End Sub

    ' SlowZoomCheck and LatchPTZCheck send nothing: the protocols read slow zoom with the next
    ' zoom, and the latch is read by the MouseUp and KeyUp handlers.

    Private Sub AutoFocusRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoFocusRadio.Click
        Camset.Protocol.AutoFocus()
    End Sub

    Private Sub ManualFocusRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualFocusRadio.Click
        Camset.Protocol.ManualFocus()
    End Sub

    Private Sub AutoIrisRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoIrisRadio.Click
        Camset.Protocol.AutoIris()
    End Sub

    Private Sub ManualIrisRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualIrisRadio.Click
        Camset.Protocol.ManualIris()
    End Sub

    ' Focus and iris move while the button is held, as the PTZControls buttons do: some protocols
    ' keep the lens moving until StopMic.
    Private Sub FocusNearButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FocusNearButton.MouseDown
        Camset.Protocol.FocusNear()
    End Sub

    Private Sub FocusFarButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FocusFarButton.MouseDown
        Camset.Protocol.FocusFar()
    End Sub

    Private Sub IrisOpenButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles IrisOpenButton.MouseDown
        Camset.Protocol.IrisOpen()
    End Sub

    Private Sub IrisCloseButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles IrisCloseButton.MouseDown
        Camset.Protocol.IrisClose()
    End Sub

    ''' <summary>
    ''' With the latch box checked, releasing the button leaves the lens moving until the Stop
    ''' button or Num 5.
    ''' </summary>
    Private Sub LensButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FocusNearButton.MouseUp, FocusFarButton.MouseUp, IrisOpenButton.MouseUp, IrisCloseButton.MouseUp
        If Not LatchPTZCheck.Checked Then
            Camset.Protocol.StopMic()
        End If
    End Sub

    Private Sub AuxOnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuxOnButton.Click
        If IsNumeric(AuxValueText.Text) Then
            Camset.Protocol.AuxCommand(Val(AuxValueText.Text), True)
        Else
            MsgBox("Aux number not valid", , "Info")
        End If
    End Sub

    Private Sub AuxOffButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuxOffButton.Click
        If IsNumeric(AuxValueText.Text) Then
            Camset.Protocol.AuxCommand(Val(AuxValueText.Text), False)
        Else
            MsgBox("Aux number not valid", , "Info")
        End If
    End Sub

    Private Sub MenuButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuButton.Click
        ' The same as the keyboard's Num + : show the menu and set the speed to 100%.
        Camset.Protocol.DisplayMenu()
        Camset.UpdateSpeedTrackBars(100)
    End Sub

    ''' <summary>
    ''' KeyPreview is set on the form, so this sees keys before the focused control.
    ''' </summary>
    Private Sub AuxQuickStart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys typed while a TextBox, RichTextBox, ComboBox or the form itself is active are not
        ' decoded.
        If TypeOf (Me.ActiveControl) Is TextBox Or TypeOf (Me.ActiveControl) Is RichTextBox Or TypeOf (Me.ActiveControl) Is Form Or TypeOf (Me.ActiveControl) Is ComboBox Then
            Exit Sub
        End If

        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    Private Sub AuxQuickStart_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Same focus filter as KeyDown, so every key-down passed on gets its matching key-up.
        If TypeOf (Me.ActiveControl) Is TextBox Or TypeOf (Me.ActiveControl) Is RichTextBox Or TypeOf (Me.ActiveControl) Is Form Or TypeOf (Me.ActiveControl) Is ComboBox Then
            Exit Sub
        End If

        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub
End Class
