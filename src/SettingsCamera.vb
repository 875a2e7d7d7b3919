''' <summary>
''' Event handlers that pass camera settings to Camset.Protocol and keystrokes to Camset, with no
''' state of their own. The lens recalibration handler checks both text fields before it sends
''' anything. Each other button and radio sends one command. Key events reach Camset's decoders only
''' when focus is outside text-entry controls.
''' </summary>
Public Class SettingsCamera
    Private Sub ApplyLensRecalButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyLensRecalButton.Click
        ' Inactivity is checked first, so when both fields are bad only its message shows. The
        ' bounds of -0.5 and below 255.5 accept exactly the values CByte can round into a byte.
        ' For example, "255.4" becomes 255, "-0.5" becomes 0, and "255.5" is refused.
        If (Len(LensRecalInactivityText.Text) <> 0) AndAlso IsNumeric(LensRecalInactivityText.Text) _
        AndAlso Val(LensRecalInactivityText.Text) >= -0.5 AndAlso Val(LensRecalInactivityText.Text) < 255.5 Then
            If (Len(LensRecalPeriodText.Text) <> 0) AndAlso IsNumeric(LensRecalPeriodText.Text) _
            AndAlso Val(LensRecalPeriodText.Text) >= -0.5 AndAlso Val(LensRecalPeriodText.Text) < 255.5 Then
                ' CByte rounds fractions (Val "2.6" gives 3). Values that round outside 0 to 255,
                ' such as "300" or "-1", pass IsNumeric and are refused by the range tests above.
                Camset.Protocol.SetLensRecal(CByte(Val(LensRecalInactivityText.Text)), CByte(Val(LensRecalPeriodText.Text)))
            Else
                ' Nothing is sent to the camera when either field fails.
                MsgBox("Recal Period not set or invalid", , "Info")
            End If
        Else
            MsgBox("Inactivity not set, or invalid", , "Info")
        End If
    End Sub

    Private Sub RecalibrateNowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecalibrateNowButton.Click
        Camset.Protocol.RecalibrateNow()
    End Sub

    ''' <summary>
    ''' Click is raised by the user clicking, not when code sets Checked, so updating these radios
    ''' from code sends no command.
    ''' </summary>
    Private Sub CameraPowerOnRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CameraPowerOnRadio.Click
        Camset.Protocol.CameraPowerOn()
    End Sub

    Private Sub CameraPowerOffRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CameraPowerOffRadio.Click
        Camset.Protocol.CameraPowerOff()
    End Sub

    Private Sub DigitalZoomOnRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DigitalZoomOnRadio.Click
        Camset.Protocol.DigitalZoomOn()
    End Sub

    Private Sub DigitalZoomOffRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DigitalZoomOffRadio.Click
        Camset.Protocol.DigitalZoomOff()
    End Sub

    Private Sub SettingsCamera_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys typed into text boxes or combo boxes are not treated as camera controls.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox _
        Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then Exit Sub
        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    Private Sub SettingsCamera_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Uses the same filter as KeyDown, so a filtered press also has its release filtered while
        ' focus stays put.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox _
        Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then Exit Sub
        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub
End Class
