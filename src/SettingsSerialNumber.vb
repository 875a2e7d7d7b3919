''' <summary>
''' Writes or requests the device serial number through Camset.Protocol, and forwards this form's
''' key presses to Camset's key decoders except while a typing control has focus.
''' </summary>
Public Class SettingsSerialNumber


    Private Sub ApplySerialNoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplySerialNoButton.Click
        ' The entry must be numeric and non-empty before it is sent, so text such as "12a" only
        ' shows the message.
        If IsNumeric(SerialNoText.Text) And Len(SerialNoText.Text) > 0 Then
            Camset.Protocol.SetSerialNumber(SerialNoText.Text)
        Else
            MsgBox("Invalid Serial Number", 0, "Info")
        End If
    End Sub

    Private Sub ReadSerialNoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadSerialNoButton.Click
        If Not (CamsetSettings.TwoWire.Checked) Then
            Camset.Protocol.GetSerialNumber()
        Else
            MsgBox("Only works with 2 way communications", 0, "Info")
        End If
    End Sub

    Private Sub SettingsSerialNumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Keys typed into text or combo fields stay with that field rather than reaching Camset's
        ' decoder.
        If TypeOf (ActiveControl) Is TextBox Or TypeOf (ActiveControl) Is RichTextBox Or TypeOf (ActiveControl) Is Form Or TypeOf (ActiveControl) Is ComboBox Then Exit Sub
        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub
    Private Sub SettingsSerialNumber_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' This uses the same filter as KeyDown, so the decoder receives matching down and up
        ' events.
        If TypeOf (ActiveControl) Is TextBox Or TypeOf (ActiveControl) Is RichTextBox Or TypeOf (ActiveControl) Is Form Or TypeOf (ActiveControl) Is ComboBox Then Exit Sub
        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub

End Class
