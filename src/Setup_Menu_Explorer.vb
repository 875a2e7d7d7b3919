''' <summary>
''' Works as a terminal window for a setup menu: received bytes and typed keys are appended to one
''' rich text box, received text in steel blue and typed text in Peru. Each keystroke is also sent
''' through Communications.Transmit. The log can be saved as RTF with its colours, or cleared.
''' </summary>
Public Class Setup_Menu_Explorer

    Public Sub ReceiveData(ByVal Data As Byte)
        ' Keeps codes 32 to 127 and line feed (10); carriage return (13) and other control bytes
        ' are dropped and never shown.
        If ((Data >= 32) And (Data <= 127)) Or (Data = 10) Then
            SetupMenuRichText.AppendText(Chr(Data))
            ' Selects only the character just appended to colour it, then collapses the selection
            ' to the end so later text is not coloured too.
            SetupMenuRichText.Select(Len(SetupMenuRichText.Text) - 1, 1)
            SetupMenuRichText.SelectionColor = System.Drawing.Color.SteelBlue
            SetupMenuRichText.Select(Len(SetupMenuRichText.Text), 0)
            SetupMenuRichText.SelectionStart = SetupMenuRichText.Text.Length
        End If
    End Sub

    Private Sub Setup_Menu_Explorer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        Communications.Transmit(e.KeyChar)
        SetupMenuRichText.AppendText(e.KeyChar)
        SetupMenuRichText.Select(Len(SetupMenuRichText.Text) - 1, 1)
        SetupMenuRichText.SelectionColor = System.Drawing.Color.Peru
        SetupMenuRichText.Select(Len(SetupMenuRichText.Text), 0)
        SetupMenuRichText.SelectionStart = SetupMenuRichText.Text.Length
        ' Marks the key handled so it is not inserted a second time.
        e.Handled = True

    End Sub

    Private Sub SaveSetupMenuButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSetupMenuButton.Click
        Camset.SaveDialog.Filter = "Word Document|*.doc"
        Camset.SaveDialog.DefaultExt = "doc"
        Camset.SaveDialog.Title = "Save Setup Menu Comms"

        If Camset.SaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' SaveFile writes RTF (named here, as Mono takes plain text for any name not ending .rtf),
            ' keeping the colours; .doc only names the file.
            SetupMenuRichText.SaveFile(Camset.SaveDialog.FileName, RichTextBoxStreamType.RichText)
        End If
    End Sub


    Private Sub ClearSetupMenuButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearSetupMenuButton.Click
        SetupMenuRichText.Text = ""
    End Sub

    Private Sub ExitSetupMenuButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitSetupMenuButton.Click
        Close()
    End Sub

End Class
