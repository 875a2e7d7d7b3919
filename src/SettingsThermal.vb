''' <summary>
''' A settings form that turns each thermal control into one camera command: every radio button and
''' the FFC button call a matching Camset.Protocol method on Click, and the form keeps no state of
''' its own. The contrast and brightness buttons first check that the text box holds a non-negative
''' number within its limit, then send it as a whole number or show a message instead. Key presses
''' and releases on the form go to Camset as a key code and Shift flag, except while a text box,
''' rich text box, combo box or form is the active control.
''' </summary>
Public Class SettingsThermal


    ''' <summary>
    ''' These handlers use Click, not CheckedChanged, so setting Checked in code to show a mode
    ''' sends no command, while clicking an option that is already selected sends it again.
    ''' </summary>
    Private Sub ThermalOpenShutterRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalOpenShutterRadio.Click
        Camset.Protocol.ThermalOpenShutter()
    End Sub

    Private Sub ThermalCloseShutterRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalCloseShutterRadio.Click
        Camset.Protocol.ThermalCloseShutter()
    End Sub

    Private Sub ThermalImageFlipOnRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalImageFlipOnRadio.Click
        Camset.Protocol.ThermalImageFlipOn()
    End Sub

    Private Sub ThermalImageFlipOffRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalImageFlipOffRadio.Click
        Camset.Protocol.ThermalImageFlipOff()
    End Sub

    ''' <summary>
    ''' Each gain and AGC choice sends its command at once, with no check of the mode currently set.
    ''' </summary>
    Private Sub ThermalGainModeAutoRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalGainModeAutoRadio.Click

        Camset.Protocol.ThermalAutoGain()
    End Sub

    Private Sub ThermalAGCHistogramRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalAGCHistogramRadio.Click

        Camset.Protocol.ThermalAGCModeHistogram()
    End Sub

    Private Sub ThermalGainModeLowRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalGainModeLowRadio.Click

        Camset.Protocol.ThermalLowGain()
    End Sub

    Private Sub ThermalGainModeHighRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalGainModeHighRadio.Click

        Camset.Protocol.ThermalHighGain()
    End Sub

    Private Sub ThermalAGCOnceBrightRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalAGCOnceBrightRadio.Click

        Camset.Protocol.ThermalAGCModeOnceBright()
    End Sub

    Private Sub ThermalAGCAutoBrightRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalAGCAutoBrightRadio.Click

        Camset.Protocol.ThermalAGCModeAutoBright()
    End Sub

    Private Sub ThermalAGCManualRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalAGCManualRadio.Click

        Camset.Protocol.ThermalAGCModeManual()
    End Sub

    Private Sub ThermalAGCLinearRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalAGCLinearRadio.Click

        Camset.Protocol.ThermalAGCModeLinear()
    End Sub

    Private Sub ThermalAGCLogarithmicRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalAGCLogarithmicRadio.Click

        Camset.Protocol.ThermalAGCModeLogarithmic()
    End Sub

    ''' <summary>
    ''' Each palette option sends its own command; the form does not remember which palette was last
    ''' chosen.
    ''' </summary>
    Private Sub ThermalColourWhiteHotRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalColourWhiteHotRadio.Click

        Camset.Protocol.ThermalColourWhiteHot()
    End Sub

    Private Sub ThermalColourBlackHotRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalColourBlackHotRadio.Click

        Camset.Protocol.ThermalColourBlackHot()
    End Sub

    Private Sub ThermalColourFusionRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalColourFusionRadio.Click

        Camset.Protocol.ThermalColourFusion()
    End Sub

    Private Sub ThermalColourRainbowRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalColourRainbowRadio.Click

        Camset.Protocol.ThermalColourRainbow()
    End Sub

    Private Sub ThermalColourGlowBowRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalColourGlowBowRadio.Click

        Camset.Protocol.ThermalColourGlowBow()
    End Sub

    Private Sub ThermalColourIronBow1Radio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalColourIronBow1Radio.Click

        Camset.Protocol.ThermalColourIronBow1()
    End Sub

    Private Sub ThermalColourIronBow2Radio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalColourIronBow2Radio.Click

        Camset.Protocol.ThermalColourIronBow2()
    End Sub

    Private Sub ThermalColourSepiaRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalColourSepiaRadio.Click

        Camset.Protocol.ThermalColourSepia()
    End Sub

    Private Sub ThermalColourColour1Radio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalColourColour1Radio.Click

        Camset.Protocol.ThermalColourColour1()
    End Sub

    Private Sub ThermalColourColour2Radio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalColourColour2Radio.Click

        Camset.Protocol.ThermalColourColour2()
    End Sub

    Private Sub ThermalColourIceFireRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalColourIceFireRadio.Click

        Camset.Protocol.ThermalColourIceFire()
    End Sub

    Private Sub ThermalContrastButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalContrastButton.Click

        ' AndAlso means Val runs only after IsNumeric has accepted the text, so an empty box or
        ' text such as "abc" gets "not valid" instead of being read by Val as 0. A negative such
        ' as "-5" also takes the "not valid" branch.
        If IsNumeric(ThermalContrastText.Text) AndAlso Val(ThermalContrastText.Text) >= 0 Then

            ' IsNumeric has already accepted the whole text, so Val reads the full number. Negative
            ' values are refused above; the upper limit from the "0 to 255" label, the most one byte
            ' holds, is tested here.
            If (Val(ThermalContrastText.Text)) <= 255 Then

                ' CInt rounds a fraction to the nearest whole number, with halves going to the
                ' even one: "12.5" sends 12 and "13.5" sends 14. "255.4" passes the limit test and
                ' sends 255, while "255.6" is refused as too large.
                Camset.Protocol.ThermalSetContrast(CInt(Val(ThermalContrastText.Text)))
            Else
                MsgBox("Contrast value too large", MsgBoxStyle.OkOnly, "Info")
            End If
        Else
            MsgBox("Contrast value not valid", MsgBoxStyle.OkOnly, "Info")
        End If

    End Sub

    Private Sub ThermalBrightnessButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalBrightnessButton.Click

        ' These are the same checks as for contrast: empty text, non-numeric text or a negative
        ' number all show "not valid".
        If IsNumeric(ThermalBrightnessText.Text) AndAlso Val(ThermalBrightnessText.Text) >= 0 Then

            ' 16383 is the largest value that 14 bits hold. "16383.2" passes and CInt sends 16383,
            ' while "16384" gets the "too large" message.
            If (Val(ThermalBrightnessText.Text)) <= 16383 Then

                Camset.Protocol.ThermalSetBrightness(CInt(Val(ThermalBrightnessText.Text)))
            Else
                MsgBox("Brightness value too large", MsgBoxStyle.OkOnly, "Info")
            End If
        Else
            MsgBox("Brightness value not valid", MsgBoxStyle.OkOnly, "Info")
        End If

    End Sub

    Private Sub ThermalPerformManualFFCButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThermalPerformManualFFCButton.Click

        ' The command is sent straight away; nothing on this form waits for it to finish or
        ' reports the result.
        Camset.Protocol.ThermalPerformFFC()
    End Sub

#Region "Keydown Handling"
    Private Sub SettingsThermal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' While a text-entry control has focus, keys are kept from Camset, so typing a contrast or
        ' brightness value is not also taken as a camera key.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then

            'Do Nothing
        Else

            ' The key code is passed as its integer value together with the Shift state; Ctrl and
            ' Alt are not passed on.
            Camset.DecodeKeyDownEvent(CInt(e.KeyCode), e.Shift)
        End If

    End Sub
#End Region

#Region "Keyup Handling"
    Private Sub SettingsThermal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        ' This test matches the one in KeyDown, so a key pressed and released without a focus
        ' change gives Camset both events or neither. Changing only one of the two tests could
        ' leave a press without its release.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then

            'Do Nothing
        Else

            Camset.DecodeKeyUpEvent(CInt(e.KeyCode), e.Shift)
        End If

    End Sub
#End Region

End Class
