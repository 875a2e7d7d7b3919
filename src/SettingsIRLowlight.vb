''' <summary>
''' Turns each radio-button click on the IR and lowlight settings form into one or more commands on
''' Camset.Protocol, and turns shutter and gain list selections into numeric setup commands. The
''' list handlers act only while the shared Camset.EnableListChanges flag is true. Key presses and
''' releases on the form are passed to Camset unless an editing control has focus.
''' </summary>
Public Class SettingsIRLowlight

    ''' <summary>
    ''' Besides turning auto lowlight on, this checks the auto-IR-off radio and sends AutoIROff
    ''' itself, because setting Checked in code does not raise that radio's Click handler.
    ''' </summary>
    Private Sub AutoLowlightOnRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoLowlightOnRadio.Click
        Camset.Protocol.AutoLowlightOn()
        AutoIROffRadio.Checked = True
        Camset.Protocol.AutoIROff()
    End Sub

    Private Sub AutoLowlightOffRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoLowlightOffRadio.Click
        Camset.Protocol.AutoLowlightOff()
    End Sub

    Private Sub PhotocellIROnRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PhotocellIROnRadio.Click
        Camset.Protocol.PhotocellIROn()
    End Sub

    Private Sub PhotocellIROffRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PhotocellIROffRadio.Click
        Camset.Protocol.PhotocellIROff()
    End Sub

    Private Sub AutoIROffRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoIROffRadio.Click
        Camset.Protocol.AutoIROff()
    End Sub

    Private Sub AutoIROnRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoIROnRadio.Click
        Camset.Protocol.AutoIROn()
    End Sub


    Private Sub IRIlluminationOnRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IRIlluminationOnRadio.Click
        Camset.Protocol.IRIlluminationOn()
    End Sub

    Private Sub IRIlluminationOffRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IRIlluminationOffRadio.Click
        Camset.Protocol.IRIlluminationOff()
    End Sub


    ''' <summary>
    ''' While EnableListChanges is false, selection changes are ignored and no command is sent.
    ''' </summary>
    Private Sub MinShutterList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinShutterList.SelectedIndexChanged
        If Camset.EnableListChanges Then
            If MinShutterList.Text <> "" Then
                ' The command value is the list position plus 2, so the first entry (index 0)
                ' sends 2 and the third entry sends 4.
                Camset.Protocol.SetupIntShutter(MinShutterList.SelectedIndex + 2)
            Else
                ' An empty Text means no entry is chosen, so the user is told and nothing is sent.
                MsgBox("No Shutter Speed Selected", 0, "Info")
            End If
        End If
    End Sub

    Private Sub MaxGainList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxGainList.SelectedIndexChanged
        If Camset.EnableListChanges Then
            If MaxGainList.Text <> "" Then
                ' The same offset applies as for the shutter list: index 0 sends 2 and index 1
                ' sends 3.
                Camset.Protocol.SetupIntGain(MaxGainList.SelectedIndex + 2)
            Else
                MsgBox("No Gain Selected", 0, "Info")
                Exit Sub
            End If
        End If
    End Sub

    Private Sub SettingsIRLowlight_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'Abort key event if focus is a textbox or something else instead of the form or the camera controller.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then Exit Sub
        ' The key code and the Shift state go to Camset, which decodes the press.
        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    Private Sub SettingsIRLowlight_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        'Abort key event if focus is a textbox or something else instead of the form or the camera controller.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then Exit Sub
        ' Releases are checked against the same focus test as presses, so a key that was ignored
        ' on press is also ignored on release.
        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub

End Class
