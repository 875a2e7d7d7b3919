''' <summary>
''' Communications testing page. The protocol runs the test or the address scan and writes the
''' results into CommsTestResultsText and CommsTestResults2Text itself. Its loops pump messages
''' while they wait for replies, so Cancel can be clicked during a run.
''' </summary>
Public Class CommsTesting

    Private Sub CommsTestButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommsTestButton.Click
        ' The button stays disabled for the run so a second test cannot start inside the first.
        CommsTestButton.Enabled = False
        If MicCommsTestRadio.Checked Then
            Camset.Protocol.TestMicComms(Val(CommsTestRepsText.Text))
        ElseIf CamCommsTestRadio.Checked Then
            Camset.Protocol.TestCamComms(Val(CommsTestRepsText.Text))
        ElseIf AlarmCommsTestRadio.Checked Then
            Camset.Protocol.TestAlarmComms(Val(CommsTestRepsText.Text))
        End If
        CommsTestButton.Enabled = True
    End Sub

    Private Sub CancelCommsTestButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCommsTestButton.Click
        Camset.Protocol.CancelCommsTest()
    End Sub

    Private Sub DetectAllMicsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetectAllMicsButton.Click
        ' The protocol appends one line per MIC that answers, so the list starts empty.
        DetectAllMicsButton.Enabled = False
        CommsTestResults2Text.Text = Nothing
        Camset.Protocol.DetectMics()
        DetectAllMicsButton.Enabled = True
    End Sub

    Private Sub CommsTesting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys typed into a TextBox, RichTextBox, ComboBox or the form itself are not decoded.
        If TypeOf (Me.ActiveControl) Is TextBox Or TypeOf (Me.ActiveControl) Is RichTextBox Or TypeOf (Me.ActiveControl) Is Form Or TypeOf (Me.ActiveControl) Is ComboBox Then
            Exit Sub
        End If

        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    Private Sub CommsTesting_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If TypeOf (Me.ActiveControl) Is TextBox Or TypeOf (Me.ActiveControl) Is RichTextBox Or TypeOf (Me.ActiveControl) Is Form Or TypeOf (Me.ActiveControl) Is ComboBox Then
            Exit Sub
        End If

        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub
End Class
