''' <summary>
''' Form that passes key presses and releases to Camset's decoders unless focus is in a text-entry
''' control, and shows the running assembly's version when loaded.
''' </summary>
Public Class AboutContact

    Private Sub AboutContact_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys typed into a text box, rich text box or combo box stay with that control instead of
        ' being decoded.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then Return
        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub
    Private Sub AboutContact_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Uses the same filter as KeyDown, so a release is decoded only where its press would be.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then Return
        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub

    Private Sub AboutContact_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Version.ToString gives all four parts, such as 1.2.0.0.
        m_ctlVersionValue.Text = Reflection.Assembly.GetExecutingAssembly().GetName().Version().ToString()

    End Sub
End Class
