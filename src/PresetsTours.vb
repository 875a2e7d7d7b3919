''' <summary>
''' Lets the user pick preset and tour numbers, check them, and send preset, preset-tour and
''' pattern-tour commands through Camset.Protocol. Each button handler reads its numbers with Val
''' from a text box or from the cycling preset button's caption, then makes one call on
''' Camset.Protocol. Only MaxPreset from Camset.Protocol bounds the preset cycle and the learn-all
''' loop. Key presses and releases go to Camset's key decoders unless a text-entry control has
''' focus.
''' </summary>
Public Class PresetsTours

    Private Sub PresetNumberButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PresetNumberButton.Click

        ' The caption works as a counter that wraps. With MaxPreset at 5, caption "4" becomes "5"
        ' and caption "5" becomes "1", so the button cycles through 1 to MaxPreset.
        If Val(PresetNumberButton.Text) < Camset.Protocol.MaxPreset Then
            PresetNumberButton.Text = Format(Val(PresetNumberButton.Text) + 1, "")
        Else
            PresetNumberButton.Text = "1"
        End If

    End Sub

    Private Sub LearnPresetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LearnPresetButton.Click

        ' A typed number takes precedence over the button caption. Text that is not a number, such
        ' as "abc", gives 0 from Val and is passed on as it is.
        If Len(PresetNumberText.Text) = 0 Then
            Camset.Protocol.LearnPreset(Val(PresetNumberButton.Text))
        Else
            Camset.Protocol.LearnPreset(Val(PresetNumberText.Text))
            ' Clearing the box after use means the next click falls back to the button caption
            ' unless a new number is typed.
            PresetNumberText.Text = ""
        End If

    End Sub

    Private Sub GotoPresetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GotoPresetButton.Click

        ' Uses the same rule as learning a preset: the text box if it is filled in, otherwise the
        ' button caption, and the box is cleared afterwards.
        If Len(PresetNumberText.Text) = 0 Then
            Camset.Protocol.GotoPreset(Val(PresetNumberButton.Text))
        Else
            Camset.Protocol.GotoPreset(Val(PresetNumberText.Text))
            PresetNumberText.Text = ""
        End If

    End Sub

    Private Sub LearnAllPresetsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LearnAllPresetsButton.Click
        ' The button stays disabled with the wait caption while the loop runs, and both are
        ' restored only after the last preset has been sent.
        LearnAllPresetsButton.Enabled = False
        LearnAllPresetsButton.Text = "Please Wait..."
        Dim count As Byte
        ' Sends LearnPreset for every number from 1 to MaxPreset inclusive, in order, and ignores
        ' both preset inputs.
        For count = 1 To Camset.Protocol.MaxPreset
            Call Camset.Protocol.LearnPreset(count)
        Next count
        LearnAllPresetsButton.Enabled = True
        LearnAllPresetsButton.Text = "Learn All Presets"
    End Sub
    Private Sub SetTourButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetTourButton.Click

        ' The checks are nested, so only the first failure is reported. With an empty dwell box
        ' and a blank tour number, only "Invalid dwell time" is shown.
        If (IsNumeric(TourMethod1PresetText.Text) And Len(TourMethod1PresetText.Text) > 0) Then
            If (IsNumeric(TourMethod1DwellText.Text) And Len(TourMethod1DwellText.Text) > 0) Then
                If (IsNumeric(PresetTourNumberText.Text) And Len(PresetTourNumberText.Text) > 0) Then
                    ' The tour number, preset and dwell are passed to ProgramPresetTour in that
                    ' order, which differs from the order in which they are checked.
                    Camset.Protocol.ProgramPresetTour(Val(PresetTourNumberText.Text), Val(TourMethod1PresetText.Text), Val(TourMethod1DwellText.Text))
                Else
                    MsgBox("Invalid Tour Number", vbOKOnly, "Info")
                End If
            Else
                MsgBox("Invalid dwell time", vbOKOnly, "Info")
            End If
        Else
            MsgBox("Invalid max preset number", vbOKOnly, "Info")
        End If

    End Sub
    Private Sub StartTourButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartTourButton.Click

        If (IsNumeric(PresetTourNumberText.Text) And Len(PresetTourNumberText.Text) > 0) Then
            If (Val(PatternTourNumberText.Text)) <= 2 Then
                Camset.Protocol.StartPresetTour(Val(PresetTourNumberText.Text))
            Else
                MsgBox("Only 2 pattern tours available", vbOKOnly, "Info")
            End If
        Else
            MsgBox("Invalid Tour Number", vbOKOnly, "Info")
        End If

    End Sub
    Private Sub StartRecordingTourButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartRecordingTourButton.Click

        If (IsNumeric(PatternTourNumberText.Text) And Len(PatternTourNumberText.Text) > 0) Then
            ' Only pattern tours 2 and below are accepted. "3" shows the limit message, while "2"
            ' and "0" both reach StartRecordPattern.
            If (Val(PatternTourNumberText.Text)) <= 2 Then
                Camset.Protocol.StartRecordPattern(Val(PatternTourNumberText.Text))
            Else
                MsgBox("Only 2 pattern tours available", vbOKOnly, "Info")
            End If
        Else
            MsgBox("Invalid Tour Number", vbOKOnly, "Info")
        End If

    End Sub
    Private Sub StopRecordingTourButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopRecordingTourButton.Click

        If (IsNumeric(PatternTourNumberText.Text) And Len(PatternTourNumberText.Text) > 0) Then
            If (Val(PatternTourNumberText.Text)) <= 2 Then
                ' Reads the same box and applies the same limit as starting a recording, so
                ' stopping refers to whichever pattern tour number is entered when the button is
                ' clicked.
                Camset.Protocol.StopRecordPattern(Val(PatternTourNumberText.Text))
            Else
                MsgBox("Only 2 pattern tours available", vbOKOnly, "Info")
            End If
        Else
            MsgBox("Invalid Tour Number", vbOKOnly, "Info")
        End If

    End Sub
    Private Sub AddTourPointButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddTourPointButton.Click

        ' All four fields must be numeric before InsertPatternPoint runs. Unlike recording, there
        ' is no upper limit check on the pattern tour number here.
        If (IsNumeric(TourMethod2PresetText.Text) And Len(TourMethod2PresetText.Text) > 0) Then
            If (IsNumeric(TourMethod2SpeedText.Text) And Len(TourMethod2SpeedText.Text) > 0) Then
                If (IsNumeric(TourMethod2DwellText.Text) And Len(TourMethod2DwellText.Text) > 0) Then
                    If (IsNumeric(PatternTourNumberText.Text) And Len(PatternTourNumberText.Text) > 0) Then
                        Camset.Protocol.InsertPatternPoint(Val(PatternTourNumberText.Text), Val(TourMethod2PresetText.Text), Val(TourMethod2SpeedText.Text), Val(TourMethod2DwellText.Text))
                    Else
                        MsgBox("Invalid Tour Number", vbOKOnly, "Info")
                    End If
                Else
                    MsgBox("Invalid dwell time", vbOKOnly, "Info")
                End If
            Else
                MsgBox("Invalid speed", vbOKOnly, "Info")
            End If
        Else
            MsgBox("Invalid preset number", vbOKOnly, "Info")
        End If

    End Sub

    Private Sub PlayTourButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayTourButton.Click

        If (IsNumeric(PatternTourNumberText.Text) And Len(PatternTourNumberText.Text) > 0) Then
            ' Playing a pattern tour only checks that the number is numeric and does not apply the
            ' limit of 2.
            Camset.Protocol.StartPatternTour(Val(PatternTourNumberText.Text))
        Else
            MsgBox("Invalid Tour Number", vbOKOnly, "Info")
        End If

    End Sub

    Private Sub PresetsTours_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown


        ' Keys pressed while a text box, rich text box or combo box has focus are left to that
        ' control, so typing digits into a number field is not also decoded as a camera key.
        If TypeOf (Me.ActiveControl) Is TextBox Or TypeOf (Me.ActiveControl) Is RichTextBox Or TypeOf (Me.ActiveControl) Is Form Or TypeOf (Me.ActiveControl) Is ComboBox Then
            Exit Sub
        Else
            Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
        End If

    End Sub

    Private Sub PresetsTours_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        ' The same focus test as on KeyDown keeps key releases paired with the presses that Camset
        ' decoded.
        If TypeOf (Me.ActiveControl) Is TextBox Or TypeOf (Me.ActiveControl) Is RichTextBox Or TypeOf (Me.ActiveControl) Is Form Or TypeOf (Me.ActiveControl) Is ComboBox Then
            Exit Sub
        Else
            Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
        End If

    End Sub


End Class
