''' <summary>
''' Preferences page. The wiring radios, RTS and video-on-top boxes are saved by
''' Camset.UpdateUCSetupFile, which reads them; the passwords are saved here when
''' SavePasswordCheckBox is ticked. Camset_Load puts all of them back.
''' </summary>
Public Class CamsetSettings

    Private Sub Wiring_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FourWire.CheckedChanged, HalfDuplex.CheckedChanged, TwoWire.CheckedChanged
        ' Both the radio that clears and the one that is set raise this; saving once is enough.
        If sender.Checked Then Camset.UpdateUCSetupFile()
    End Sub

    Private Sub RTSCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTSCheck.CheckedChanged
        Camset.SerialPort.RtsEnable = RTSCheck.Checked
        Camset.UpdateUCSetupFile()
    End Sub

    Private Sub VideoAlwaysOnTopCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VideoAlwaysOnTopCheckBox.CheckedChanged
        ' The video window reads the box when it opens.
        Camset.UpdateUCSetupFile()
    End Sub

    Private Sub AdvancedControlsPasswordText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdvancedControlsPasswordText.TextChanged
        ' Each box stores only its own password, so the values Camset_Load puts back one after the
        ' other are not overwritten by a box that is still empty.
        If SavePasswordCheckBox.Checked Then
            My.Settings.AdvancedAccessPassword = AdvancedControlsPasswordText.Text
            My.Settings.Save()
        End If
        Camset.SetAdvancedAccess()
    End Sub

    Private Sub ProtocolAccessPasswordText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProtocolAccessPasswordText.TextChanged
        If SavePasswordCheckBox.Checked Then
            My.Settings.ProtocolAccessPassword = ProtocolAccessPasswordText.Text
            My.Settings.Save()
        End If
        Camset.SetAdvancedAccess()
    End Sub

    Private Sub SavePasswordCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePasswordCheckBox.Click
        ' Click comes only from the user, not from Camset_Load ticking the box before it fills the
        ' password boxes. Unticking removes the stored passwords.
        My.Settings.SavePassword = SavePasswordCheckBox.Checked
        If SavePasswordCheckBox.Checked Then
            My.Settings.AdvancedAccessPassword = AdvancedControlsPasswordText.Text
            My.Settings.ProtocolAccessPassword = ProtocolAccessPasswordText.Text
        Else
            My.Settings.AdvancedAccessPassword = ""
            My.Settings.ProtocolAccessPassword = ""
        End If
        My.Settings.Save()
    End Sub

    Private Sub CamsetSettings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys typed into a TextBox, RichTextBox, ComboBox or the form itself are not decoded.
        If TypeOf (Me.ActiveControl) Is TextBox Or TypeOf (Me.ActiveControl) Is RichTextBox Or TypeOf (Me.ActiveControl) Is Form Or TypeOf (Me.ActiveControl) Is ComboBox Then
            Exit Sub
        End If

        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    Private Sub CamsetSettings_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If TypeOf (Me.ActiveControl) Is TextBox Or TypeOf (Me.ActiveControl) Is RichTextBox Or TypeOf (Me.ActiveControl) Is Form Or TypeOf (Me.ActiveControl) Is ComboBox Then
            Exit Sub
        End If

        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub
End Class
