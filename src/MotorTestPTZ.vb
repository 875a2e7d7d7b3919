''' <summary>
''' Relays this form's pan/tilt, preset, speed and keyboard controls to the camera protocol held by
''' Camset. Each button handler first checks Camset.RunPotTest: when it is set, a numeric code goes
''' to Protocol.SetPotTestControl, and otherwise the matching direction or preset method is called.
''' Direction moves start on MouseDown and stop on MouseUp, unless the latch checkbox on the
''' AuxQuickStart form is checked, in which case motion continues until Stop is clicked. The latch
''' state and the speed slider that movement reads both live on other forms, PTZControls and
''' AuxQuickStart, and this form only writes into them.
''' </summary>
Public Class MotorTestPTZ

    ''' <summary>
    ''' Press-and-hold start of an upward move. Speed comes from PTZControls.SpeedTrackBar, not from
    ''' this form's slider, so it depends on that slider having been updated through
    ''' Camset.UpdateSpeedTrackBars.
    ''' </summary>
    Private Sub PotTestUpButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MotorTestUpButton.MouseDown

        If Camset.RunPotTest = True Then
            Camset.Protocol.SetPotTestControl(1)
        Else
            Camset.Protocol.Up(PTZControls.SpeedTrackBar.Value)
        End If

    End Sub

    ''' <summary>
    ''' The latch is read from AuxQuickStart, not from this form's checkbox. When it is checked,
    ''' releasing the button sends nothing and the move keeps running.
    ''' </summary>
    Private Sub PotTestUpButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MotorTestUpButton.MouseUp

        If (AuxQuickStart.LatchPTZCheck.Checked = False) Then
            If Camset.RunPotTest = True Then
                Camset.Protocol.SetPotTestControl(5)
            Else
                Camset.Protocol.StopMic()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stop ignores the latch, so it is the way this form ends a latched move. It sends the same
    ''' test code 5 as every release handler.
    ''' </summary>
    Private Sub PotTestStopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotorTestStopButton.Click

        If Camset.RunPotTest = True Then
            Camset.Protocol.SetPotTestControl(5)
        Else
            Camset.Protocol.StopMic()
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the Up handler: in test mode code 2 goes where Down would otherwise be called.
    ''' </summary>
    Private Sub PotTestDownButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MotorTestDownButton.MouseDown

        If Camset.RunPotTest = True Then
            Camset.Protocol.SetPotTestControl(2)
        Else
            Camset.Protocol.Down(PTZControls.SpeedTrackBar.Value)
        End If

    End Sub

    ''' <summary>
    ''' Same latch rule as the Up release: a stop is sent only while unlatched.
    ''' </summary>
    Private Sub PotTestDownButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MotorTestDownButton.MouseUp

        If (AuxQuickStart.LatchPTZCheck.Checked = False) Then
            If Camset.RunPotTest = True Then
                Camset.Protocol.SetPotTestControl(5)
            Else
                Camset.Protocol.StopMic()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Test code 3 goes where Left would otherwise be called.
    ''' </summary>
    Private Sub PotTestLeftButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MotorTestLeftButton.MouseDown

        If Camset.RunPotTest = True Then
            Camset.Protocol.SetPotTestControl(3)
        Else
            Camset.Protocol.Left(PTZControls.SpeedTrackBar.Value)
        End If

    End Sub

    Private Sub PotTestLeftButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MotorTestLeftButton.MouseUp

        If (AuxQuickStart.LatchPTZCheck.Checked = False) Then
            If Camset.RunPotTest = True Then
                Camset.Protocol.SetPotTestControl(5)
            Else
                Camset.Protocol.StopMic()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Test code 4 goes where Right would otherwise be called.
    ''' </summary>
    Private Sub PotTestRightButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MotorTestRightButton.MouseDown

        If Camset.RunPotTest = True Then
            Camset.Protocol.SetPotTestControl(4)
        Else
            Camset.Protocol.Right(PTZControls.SpeedTrackBar.Value)
        End If

    End Sub

    Private Sub PotTestRightButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MotorTestRightButton.MouseUp

        If (AuxQuickStart.LatchPTZCheck.Checked = False) Then
            If Camset.RunPotTest = True Then
                Camset.Protocol.SetPotTestControl(5)
            Else
                Camset.Protocol.StopMic()
            End If
        End If

    End Sub

    ''' <summary>
    ''' In test mode, storing presets 1 and 2 sends codes 6 and 7, and the go-to buttons below send
    ''' 8 and 9.
    ''' </summary>
    Private Sub PotTestPreset1Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotorTestPreset1Button.Click


        If Camset.RunPotTest = True Then
            Camset.Protocol.SetPotTestControl(6)
        Else
            Camset.Protocol.LearnPreset(1)
        End If

    End Sub

    Private Sub PotTestPreset2Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotorTestPreset2Button.Click

        If Camset.RunPotTest = True Then
            Camset.Protocol.SetPotTestControl(7)
        Else
            Camset.Protocol.LearnPreset(2)
        End If

    End Sub

    Private Sub PotTestGoPreset1Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotorTestGoPreset1Button.Click

        If Camset.RunPotTest = True Then
            Camset.Protocol.SetPotTestControl(8)
        Else
            Camset.Protocol.GotoPreset(1)
        End If

    End Sub

    Private Sub PotTestGoPreset2Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotorTestGoPreset2Button.Click

        If Camset.RunPotTest = True Then
            Camset.Protocol.SetPotTestControl(9)
        Else
            Camset.Protocol.GotoPreset(2)
        End If


    End Sub

    ''' <summary>
    ''' The new value goes through Camset, and the direction handlers above read
    ''' PTZControls.SpeedTrackBar. So this slider reaches them only if that call updates that
    ''' trackbar.
    ''' </summary>
    Private Sub PotTestSpeedTrackBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles MotorTestSpeedTrackBar.Scroll

        Camset.UpdateSpeedTrackBars(MotorTestSpeedTrackBar.Value)

    End Sub


    ''' <summary>
    ''' While focus is in a text box, rich text box, combo box or form, typing is left alone and not
    ''' decoded as camera keys. Otherwise the key code and Shift state go to Camset.
    ''' </summary>
    Private Sub PotTestPTZ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If (TypeOf ActiveControl Is System.Windows.Forms.TextBox Or TypeOf ActiveControl Is System.Windows.Forms.RichTextBox) Or TypeOf ActiveControl Is System.Windows.Forms.Form Or TypeOf ActiveControl Is System.Windows.Forms.ComboBox Then
            Return
        End If
        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    ''' <summary>
    ''' Uses the same focus filter as KeyDown. Keep both filters identical so a press and its
    ''' release are decoded under the same conditions.
    ''' </summary>
    Private Sub PotTestPTZ_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If (TypeOf ActiveControl Is System.Windows.Forms.TextBox Or TypeOf ActiveControl Is System.Windows.Forms.RichTextBox) Or TypeOf ActiveControl Is System.Windows.Forms.Form Or TypeOf ActiveControl Is System.Windows.Forms.ComboBox Then
            Return
        End If
        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub

    ''' <summary>
    ''' Copies this checkbox onto AuxQuickStart.LatchPTZCheck, which the release handlers read. Only
    ''' this direction of copying happens here.
    ''' </summary>
    Private Sub LatchPTZCheckbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LatchPTZCheckbox.Click
        AuxQuickStart.LatchPTZCheck.Checked = LatchPTZCheckbox.Checked
    End Sub

End Class
