''' <summary>
''' Data monitor page. Communications.Transmit and Communications.Receive write the traffic into
''' CommsText while LogCommsCheck is ticked, laid out as the other boxes say. Those options are
''' saved as they change, and Camset_Load puts them back.
''' </summary>
Public Class DataMonitor

    ''' <summary>
    ''' Each display option is written to My.Settings and saved as soon as it changes, so
    ''' Communications.LogData, which reads these boxes on every logged byte, applies a change from
    ''' the next byte on; the buttons clear or export the captured text, and keys pressed outside
    ''' text-entry controls are passed to Camset's decoder.
    ''' </summary>
    Private Sub DisplayASCIICheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplayASCIICheck.CheckedChanged
        My.Settings.CaptureinASCII = DisplayASCIICheck.Checked
        My.Settings.Save()
    End Sub

    Private Sub TimeStampCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeStampCheck.CheckedChanged
        My.Settings.TimeStampData = TimeStampCheck.Checked
        My.Settings.Save()
    End Sub

    Private Sub CommsTimeCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommsTimeCheck.CheckedChanged
        My.Settings.NewMessage50ms = CommsTimeCheck.Checked
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' The text is saved as typed, with no check. LogData reads it as a hex byte and ignores the
    ''' box while it is empty.
    ''' </summary>
    Private Sub LineBreakBeforeCharacterText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineBreakBeforeCharacterText.TextChanged
        My.Settings.LineBreakBeforeChar = LineBreakBeforeCharacterText.Text
        My.Settings.Save()
    End Sub

    Private Sub LineBreakAfterCharacterText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineBreakAfterCharacterText.TextChanged
        My.Settings.LineBreakAfterChar = LineBreakAfterCharacterText.Text
        My.Settings.Save()
    End Sub

    Private Sub ClearCommsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearCommsButton.Click
        ' ClearComms also resets Camset's Transmit and Receive status labels, not only this page's
        ' text.
        Communications.ClearComms()
    End Sub

    Private Sub SaveCommsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCommsButton.Click
        ' SaveDialog belongs to Camset and may be used elsewhere, so its filter, title, folder and
        ' name are all set again before each use.
        Camset.SaveDialog.Filter = "Text File|*.txt"
        Camset.SaveDialog.DefaultExt = "txt"
        Camset.SaveDialog.Title = "Save Comms Data"
        Camset.SaveDialog.FileName = ""
        Camset.SaveDialog.InitialDirectory = Application.StartupPath
        If Camset.SaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' LogData starts each monitor line with a line feed, so each line of the monitor
            ' becomes one line of the file.
            IO.File.WriteAllLines(Camset.SaveDialog.FileName, CommsText.Lines)
        End If
    End Sub

    Private Sub DataMonitor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys typed into a TextBox, RichTextBox, ComboBox or the form itself are not decoded.
        If TypeOf (Me.ActiveControl) Is TextBox Or TypeOf (Me.ActiveControl) Is RichTextBox Or TypeOf (Me.ActiveControl) Is Form Or TypeOf (Me.ActiveControl) Is ComboBox Then
            Exit Sub
        End If

        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    Private Sub DataMonitor_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Uses the same control filter as KeyDown, so a key whose press was not decoded has its
        ' release ignored too.
        If TypeOf (Me.ActiveControl) Is TextBox Or TypeOf (Me.ActiveControl) Is RichTextBox Or TypeOf (Me.ActiveControl) Is Form Or TypeOf (Me.ActiveControl) Is ComboBox Then
            Exit Sub
        End If

        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub
End Class
