''' <summary>
''' Settings form for alarm behaviour that hands each user action straight to Camset.Protocol and
''' keeps no state of its own. On/off radios and the learn buttons each make one protocol call; the
''' relay button packs the chosen radio options into a single byte first. Key presses on the form go
''' to Camset's key decoders unless focus is in a text-entry control.
''' </summary>
Public Class SettingsAlarm

    Private Sub AutoAlarmOnRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoAlarmOnRadio.Click
        Camset.Protocol.AutoAlarmOn()
    End Sub
    Private Sub AutoAlarmOffRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoAlarmOffRadio.Click

        Camset.Protocol.AutoAlarmOff()
    End Sub
    Private Sub MultiAlarmOnRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiAlarmOnRadio.Click
        Camset.Protocol.MultiAlarmOn()
    End Sub

    Private Sub MultiAlarmOffRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiAlarmOffRadio.Click
        Camset.Protocol.MultiAlarmOff()
    End Sub

    ''' <summary>
    ''' Each of the twelve position buttons passes its own fixed number, 1 through 12, to
    ''' LearnMultiAlarmPos. A new position button needs its own handler with the next number.
    ''' </summary>
    Private Sub MultiAlarmPos1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiAlarmPos1.Click
        Camset.Protocol.LearnMultiAlarmPos(1)
    End Sub
    Private Sub MultiAlarmPos2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiAlarmPos2.Click
        Camset.Protocol.LearnMultiAlarmPos(2)
    End Sub
    Private Sub MultiAlarmPos3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiAlarmPos3.Click
        Camset.Protocol.LearnMultiAlarmPos(3)
    End Sub
    Private Sub MultiAlarmPos4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiAlarmPos4.Click
        Camset.Protocol.LearnMultiAlarmPos(4)
    End Sub
    Private Sub MultiAlarmPos5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiAlarmPos5.Click
        Camset.Protocol.LearnMultiAlarmPos(5)
    End Sub
    Private Sub MultiAlarmPos6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiAlarmPos6.Click
        Camset.Protocol.LearnMultiAlarmPos(6)
    End Sub
    Private Sub MultiAlarmPos7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiAlarmPos7.Click
        Camset.Protocol.LearnMultiAlarmPos(7)
    End Sub
    Private Sub MultiAlarmPos8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiAlarmPos8.Click
        Camset.Protocol.LearnMultiAlarmPos(8)
    End Sub
    Private Sub MultiAlarmPos9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiAlarmPos9.Click
        Camset.Protocol.LearnMultiAlarmPos(9)
    End Sub
    Private Sub MultiAlarmPos10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiAlarmPos10.Click
        Camset.Protocol.LearnMultiAlarmPos(10)
    End Sub
    Private Sub MultiAlarmPos11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiAlarmPos11.Click
        Camset.Protocol.LearnMultiAlarmPos(11)
    End Sub
    Private Sub MultiAlarmPos12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiAlarmPos12.Click
        Camset.Protocol.LearnMultiAlarmPos(12)
    End Sub

    ''' <summary>
    ''' This learns a single alarm position, unlike the numbered buttons above, and takes no index.
    ''' </summary>
    Private Sub LearnAlarmPosButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LearnAlarmPosButton.Click
        Camset.Protocol.LearnAlarmPos()
    End Sub
    Private Sub SetAlarmRelaysButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetAlarmRelaysButton.Click
        ' The byte is built by addition from zero. Bits 0 to 3 hold four independent flags with
        ' values 1, 2, 4 and 8. Bits 4 and 5 hold a re-arm choice.
        Dim RelayCode As Byte = 0
        If Relay1NormOpenRadio.Checked Then RelayCode = RelayCode + 1
        If Relay2NormOpenRadio.Checked Then RelayCode = RelayCode + 2
        If Relay1Alarms1to4Radio.Checked Then RelayCode = RelayCode + 4
        If Relay2Alarms5to8Radio.Checked Then RelayCode = RelayCode + 8

        ' The re-arm choices map to 0, 1, 2 and 3 in bits 4 and 5, giving 0, 16, 32 and 48.
        ' Choosing 1 adds nothing, so it is also the value used when no re-arm radio is checked.
        If ReArm1Radio.Checked Then RelayCode = RelayCode + 0
        If ReArm5Radio.Checked Then RelayCode = RelayCode + 16
        If ReArm10Radio.Checked Then RelayCode = RelayCode + 32
        If ReArm60Radio.Checked Then RelayCode = RelayCode + 48
        ' For example, Relay1NormOpen, Relay2Alarms5to8 and ReArm10 give 1 + 8 + 32 = 41. Only one
        ' byte is sent, so a new option must fit in bits 6 and 7.
        Camset.Protocol.SetAlarmRelays(RelayCode)
    End Sub

    Private Sub SettingsAlarm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The check is skipped for text boxes, rich text boxes, combo boxes and a nested form, so
        ' keys typed there do not also reach Camset's decoder.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then Exit Sub
        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    Private Sub SettingsAlarm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' This filter must stay the same as the KeyDown filter, or a control could receive one key
        ' event without its matching partner.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then Exit Sub
        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub
End Class
