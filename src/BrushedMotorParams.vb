''' <summary>
''' Sets one brushed motor parameter at a time. Parameter numbers: 1 stall, 2 minimum manual
''' speed, 3 minimum preset speed, 4 maximum speed (the numbers DefaultLoader sends).
''' </summary>
Public Class BrushedMotorParams

    Private Sub BrushedParamsSetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrushedParamsSetButton.Click
        Dim Parameter As Integer

        If BrushedParamsStallRadio.Checked Then Parameter = 1
        If BrushedParamsMinManualRadio.Checked Then Parameter = 2
        If BrushedParamsMinPresetRadio.Checked Then Parameter = 3
        If BrushedParamsMaxSpeedRadio.Checked Then Parameter = 4

        ' The protocols send the value as one byte.
        If IsNumeric(BrushedParamsValueText.Text) Then
            Camset.Protocol.BrushedMotorParameter(Parameter, Val(BrushedParamsValueText.Text))
        Else
            MsgBox("Value not valid", , "Info")
        End If
    End Sub

    ''' <summary>
    ''' Sends the factory values of all four parameters, the same ones DefaultLoader sends.
    ''' </summary>
    Private Sub BrushedParamsDefaultButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrushedParamsDefaultButton.Click
        Camset.Protocol.BrushedMotorParameter(1, 0)
        Camset.Protocol.BrushedMotorParameter(2, 20)
        Camset.Protocol.BrushedMotorParameter(3, 5)
        Camset.Protocol.BrushedMotorParameter(4, 0)
    End Sub

    ''' <summary>
    ''' KeyPreview is set on the form, so this sees keys before the focused control.
    ''' </summary>
    Private Sub BrushedMotorParams_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys typed while a TextBox, RichTextBox, ComboBox or the form itself is active are not
        ' decoded.
        If TypeOf (Me.ActiveControl) Is TextBox Or TypeOf (Me.ActiveControl) Is RichTextBox Or TypeOf (Me.ActiveControl) Is Form Or TypeOf (Me.ActiveControl) Is ComboBox Then
            Exit Sub
        End If

        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    Private Sub BrushedMotorParams_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Same focus filter as KeyDown, so every key-down passed on gets its matching key-up.
        If TypeOf (Me.ActiveControl) Is TextBox Or TypeOf (Me.ActiveControl) Is RichTextBox Or TypeOf (Me.ActiveControl) Is Form Or TypeOf (Me.ActiveControl) Is ComboBox Then
            Exit Sub
        End If

        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub
End Class
