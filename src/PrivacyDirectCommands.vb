''' <summary>
''' Form that turns hexadecimal text typed into its boxes into bytes and passes them to
''' Camset.Protocol as two-byte or four-byte privacy commands. Each button handler parses its own
''' boxes by prefixing "&amp;H", reading the result with Val and narrowing it with CByte, then makes
''' one protocol call. Key presses reaching the form go to Camset's key decoders unless a text-entry
''' control has focus, so typing into the boxes is left alone.
''' </summary>
Public Class PrivacyDirectCommands


    Private Sub PrivacySendCommandButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacySendCommandButton.Click
        PrivacySendCommandButton.Enabled = False
        ' Each box must hold at least two characters, so a single digit such as "A" gets a message
        ' and nothing is sent, while "0A" passes.
        If (Len(PrivacyCommandByte1Text.Text) > 1) Then
            If (Len(PrivacyCommandByte2Text.Text) > 1) Then
                Dim byte1, byte2 As Byte
                ' Val reads the text as hex and stops at the first non-hex character, so "1Fzz"
                ' gives 31, and CByte then needs a value from 0 to 255.
                byte1 = CByte(Val("&H" & PrivacyCommandByte1Text.Text))
                byte2 = CByte(Val("&H" & PrivacyCommandByte2Text.Text))

                ' Call send bytes/tweak function
                Camset.Protocol.PrivacyCommand(byte1, byte2)
            Else
                MsgBox("Byte 2 is invalid", MsgBoxStyle.OkOnly, "Info")
            End If
        Else
            MsgBox("Byte 1 is invalid", MsgBoxStyle.OkOnly, "Info")
        End If
        ' Reached after a send or either message, so the button comes back whichever check failed.
        PrivacySendCommandButton.Enabled = True


    End Sub

    Private Sub Privacy4GeneralCommandButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Privacy4GeneralCommandButton.Click
        Dim byte1, byte2 As Byte
        Try
            ' An empty box makes Val return 0, so a zero byte is sent, and only an out-of-range
            ' value such as "100" (256) makes CByte throw into the Catch.
            byte1 = CByte(Val("&H" & Privacy4GeneralCommandByte1Text.Text))
            byte2 = CByte(Val("&H" & Privacy4GeneralCommandByte2Text.Text))
        Catch
            MsgBox("Invalid Command, data should be a single byte represented in HEX", MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End Try

        Camset.Protocol.Privacy4GeneralCommand(byte1, byte2)

    End Sub

    Private Sub Privacy4ExtendedCommandButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Privacy4ExtendedCommandButton.Click
        Dim byte1, byte2, byte3, byte4 As Byte
        Try
            byte1 = CByte(Val("&H" & Privacy4ExtendedCommandByte1Text.Text))
            byte2 = CByte(Val("&H" & Privacy4ExtendedCommandByte2Text.Text))
            byte3 = CByte(Val("&H" & Privacy4ExtendedCommandByte3Text.Text))
            byte4 = CByte(Val("&H" & Privacy4ExtendedCommandByte4Text.Text))
        Catch
            MsgBox("Invalid Command, data should be single bytes per input box represented in HEX", MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End Try

        Camset.Protocol.Privacy4ExtendedCommand(byte1, byte2, byte3, byte4)

    End Sub


    Private Sub PrivacyDirectCommands_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Keys stay with the focused control when it accepts typed input, so entering hex digits
        ' isn't taken as a camera key.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then
            ' Use defaults
            Exit Sub
        Else
            Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
        End If
    End Sub

    Private Sub PrivacyDirectCommands_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Uses the same control filter as KeyDown, so releases are forwarded under the same focus
        ' conditions as presses.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then
            ' Use defaults
            Exit Sub
        Else
            Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
        End If
    End Sub
End Class
