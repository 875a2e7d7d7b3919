''' <summary>
''' Form that sends a typed command to the device through Camset.Protocol.SendDirectCommand and
''' passes other key presses on to Camset's key decoders. Key events are forwarded only when the
''' focused control is not a text box, rich text box, form or combo box, so typing a command never
''' triggers them.
''' </summary>
Public Class DirectCommand

    Private Sub SendDirectCommandButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendDirectCommandButton.Click
        ' Empty text sends nothing and shows an info box; otherwise the text is upper-cased first,
        ' so "abc" goes out as "ABC".
        If Len(DirectCommandtext.Text) > 0 Then Camset.Protocol.SendDirectCommand(UCase(DirectCommandtext.Text)) Else MsgBox("No command to send", , "Info")
    End Sub

    Private Sub DirectCommand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then
            Exit Sub
        Else : Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
        End If
    End Sub

    Private Sub DirectCommand_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then
            Exit Sub
        Else : Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
        End If
    End Sub
End Class
