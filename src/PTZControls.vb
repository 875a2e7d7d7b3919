''' <summary>
''' Turns presses on this form's direction and zoom buttons into calls on Camset.Protocol, with the
''' direction commands carrying the current SpeedTrackBar value. Each button's MouseDown starts a
''' command, and its MouseUp sends StopMic only while AuxQuickStart.LatchPTZCheck is unchecked;
''' StopButton sends StopMic on every click. Changes to the speed trackbar go to
''' Camset.UpdateSpeedTrackBars, and keyboard events are passed to Camset's decoders unless a
''' text-entry control has focus.
''' </summary>
Public Class PTZControls

    Private Sub UpButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UpButton.MouseDown
        ' The speed is read once, when the button is pressed, so moving the trackbar while the
        ' button is held does not change this command.
        Camset.Protocol.Up(SpeedTrackBar.Value)
    End Sub

    Private Sub UpButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UpButton.MouseUp
        ' The latch checkbox is read at release time, not at press time. Ticking it while a button
        ' is held therefore skips the stop for that release, and the command stays in effect until
        ' StopButton is clicked or a later unlatched release sends StopMic.
        If Not AuxQuickStart.LatchPTZCheck.Checked Then
            Camset.Protocol.StopMic()
        End If
    End Sub

    Private Sub DownButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DownButton.MouseDown
        Camset.Protocol.Down(SpeedTrackBar.Value)
    End Sub

    Private Sub DownButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DownButton.MouseUp
        If Not AuxQuickStart.LatchPTZCheck.Checked Then
            Camset.Protocol.StopMic()
        End If
    End Sub

    Private Sub LeftButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LeftButton.MouseDown
        Camset.Protocol.Left(SpeedTrackBar.Value)
    End Sub

    Private Sub LeftButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LeftButton.MouseUp
        If Not AuxQuickStart.LatchPTZCheck.Checked Then
            Camset.Protocol.StopMic()
        End If
    End Sub

    Private Sub RightButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RightButton.MouseDown
        Camset.Protocol.Right(SpeedTrackBar.Value)
    End Sub

    Private Sub RightButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RightButton.MouseUp
        If Not AuxQuickStart.LatchPTZCheck.Checked Then
            Camset.Protocol.StopMic()
        End If
    End Sub

    ''' <summary>
    ''' MouseClick fires only when the press and release both land on the button. It sends StopMic
    ''' whatever the latch state, so this is the way to end a latched command.
    ''' </summary>
    Private Sub StopButton_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StopButton.MouseClick
        Camset.Protocol.StopMic()
    End Sub


    Private Sub ZoomInButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ZoomInButton.MouseDown
        ' Zoom commands take no speed argument, so SpeedTrackBar has no effect on them here.
        Camset.Protocol.ZoomIn()
    End Sub

    Private Sub ZoomInButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ZoomInButton.MouseUp
        If Not AuxQuickStart.LatchPTZCheck.Checked Then
            Camset.Protocol.StopMic()
        End If
    End Sub

    Private Sub ZoomOutButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ZoomOutButton.MouseDown
        Camset.Protocol.ZoomOut()
    End Sub

    Private Sub ZoomOutButton_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ZoomOutButton.MouseUp
        If Not AuxQuickStart.LatchPTZCheck.Checked Then
            Camset.Protocol.StopMic()
        End If
    End Sub


    Private Sub SpeedTrackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedTrackBar.Scroll
        ' Passes the new value to Camset. The direction handlers above still read
        ' SpeedTrackBar.Value themselves at each MouseDown.
        Camset.UpdateSpeedTrackBars(SpeedTrackBar.Value)
    End Sub

    Private Sub PTZControls_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Keys are dropped while focus is in a TextBox, RichTextBox, ComboBox or Form, so typing
        ' there is not turned into commands. Or evaluates all four tests, and if ActiveControl is
        ' Nothing every TypeOf test is False, so the key is forwarded.
        If TypeOf Me.ActiveControl Is TextBox Or _
        TypeOf Me.ActiveControl Is RichTextBox Or _
        TypeOf Me.ActiveControl Is Form Or _
        TypeOf Me.ActiveControl Is ComboBox Then

            Exit Sub

        End If

        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)

    End Sub

    Private Sub PTZControls_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        If TypeOf Me.ActiveControl Is TextBox Or _
        TypeOf Me.ActiveControl Is RichTextBox Or _
        TypeOf Me.ActiveControl Is Form Or _
        TypeOf Me.ActiveControl Is ComboBox Then

            Exit Sub

        End If

        ' The same focus test guards KeyUp on its own. A key pressed elsewhere and released while
        ' a text box has focus reaches DecodeKeyDownEvent but never DecodeKeyUpEvent.
        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)

    End Sub

#Region "Stubs"

    Private Sub RightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click

    End Sub

    Private Sub ZoomInButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomInButton.Click

    End Sub

    Private Sub LeftButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftButton.Click

    End Sub


    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click

    End Sub

    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click

    End Sub


    Private Sub RightButton_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightButton.Click

    End Sub

#End Region

End Class
