''' <summary>
''' Windows form that sends caption and sector settings through Camset.Protocol: single or default
''' captions, captions for presets 1 to 64 in bulk, sector numbers with start and end values, a
''' fixed four-sector layout, and the two caption toggles. Numeric text boxes are checked before
''' sending, and invalid input raises a message box instead. Key presses on the form are forwarded
''' to Camset's key decoders unless focus is in a text-entry control.
''' </summary>
Public Class SettingsCaptions

    Private Sub SetDefaultCapButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetDefaultCapButton.Click
        ' Uses 255 as the caption number, the top of the range the preset button accepts, and
        ' sends the caption text unchanged.
        Camset.Protocol.SetCaptions(255, CaptionText.Text)
    End Sub

    Private Sub SetPresetCapButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetPresetCapButton.Click
        ' Empty, non-numeric and out-of-range text (outside 1 to 255) is reported instead of sent.
        Dim PresetNo As Double = Math.Round(Val(PresetCaptionNoText.Text))
        ' Fractions are rounded before the range test. For example, "12.6" becomes 13 and is sent
        ' as preset 13. Math.Round rounds halves to even, so "0.5" becomes 0 and is rejected.
        If IsNumeric(PresetCaptionNoText.Text) And PresetNo >= 1 And PresetNo <= 255 Then
            Camset.Protocol.SetCaptions(CByte(PresetNo), CaptionText.Text)
        Else
            MsgBox("Invalid Preset Number", MsgBoxStyle.OkOnly, "Info")
        End If
    End Sub

    Private Sub SetAllPresetCapButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetAllPresetCapButton.Click

        Dim MsgBoxResponse As MsgBoxResult
        Dim a As Byte

        ' Asked once before the loop, so the same answer applies to all 64 presets.
        MsgBoxResponse = MsgBox("Add preset number to the end of each caption?", MsgBoxStyle.YesNo, "Caption Question")

        ' The button is disabled while the loop runs, because DoEvents inside the loop lets clicks
        ' be processed. Its label is restored afterwards.
        SetAllPresetCapButton.Text = "Please Wait..."
        SetAllPresetCapButton.Enabled = False

        For a = 1 To 64
            If MsgBoxResponse = MsgBoxResult.Yes Then
                ' With caption "Gate", preset 7 receives "Gate 7".
                Camset.Protocol.SetCaptions(CByte(Val(a)), CaptionText.Text & " " & Format(a))
            Else
                Camset.Protocol.SetCaptions(CByte(Val(a)), CaptionText.Text)
            End If
            ' Keeps the form repainting and responsive between the 64 sends.
            System.Windows.Forms.Application.DoEvents()
        Next

        SetAllPresetCapButton.Enabled = True
        SetAllPresetCapButton.Text = "Set All Preset Captions 1 to 64"

    End Sub

    Private Sub ClearAllPresetCapButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllPresetCapButton.Click

        Dim a As Byte

        ClearAllPresetCapButton.Text = "Please Wait..."
        ClearAllPresetCapButton.Enabled = False

        For a = 1 To 64
            ' Each of presets 1 to 64 is overwritten with a run of spaces.
            Camset.Protocol.SetCaptions(CByte(Val(a)), "" & _
              "                    ")
            System.Windows.Forms.Application.DoEvents()
        Next

        ClearAllPresetCapButton.Enabled = True
        ClearAllPresetCapButton.Text = "Blank All Preset Captions 1 to 64"

    End Sub

    Private Sub ToggleCaptionsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleCaptionsButton.Click
        Camset.Protocol.ToggleCaptions()
    End Sub

    Private Sub SetSectorInfoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetSectorInfoButton.Click
        ' The fields are checked in order: number, then start, then end. Only the first invalid
        ' field is reported. CByte rounds halves to even, the same as Math.Round, so a value that
        ' passes the range test converts without overflow.
        If IsNumeric(SectorNoText.Text) And Len(SectorNoText.Text) > 0 And Math.Round(Val(SectorNoText.Text)) >= 0 And Math.Round(Val(SectorNoText.Text)) <= 255 Then
            If IsNumeric(SectorStartText.Text) And Len(SectorStartText.Text) > 0 And Math.Round(Val(SectorStartText.Text)) >= 0 And Math.Round(Val(SectorStartText.Text)) <= 255 Then
                If IsNumeric(SectorEndText.Text) And Len(SectorEndText.Text) > 0 And Math.Round(Val(SectorEndText.Text)) >= 0 And Math.Round(Val(SectorEndText.Text)) <= 255 Then
                    Camset.Protocol.SetSectorInformation(CByte(Val(SectorNoText.Text)), CByte(Val(SectorStartText.Text)), CByte(Val(SectorEndText.Text)))
                Else
                    MsgBox("Invalid End Value", MsgBoxStyle.OkOnly, "Info")
                End If
            Else
                MsgBox("Invalid Start Value", MsgBoxStyle.OkOnly, "Info")
            End If
        Else
            MsgBox("Invalid Sector Number", MsgBoxStyle.OkOnly, "Info")
        End If
    End Sub

    Private Sub ToggleCaptionModeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleCaptionModeButton.Click
        Camset.Protocol.ToggleCaptionMode()
    End Sub

    Private Sub SectorCaptionsBasicSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SectorCaptionsBasicSetup.Click
        ' Captions 1 to 4 are set to compass letters N, E, S and W, which are then tied to the
        ' sectors below.
        Camset.Protocol.SetCaptions(1, "N")
        Camset.Protocol.SetCaptions(2, "E")
        Camset.Protocol.SetCaptions(3, "S")
        Camset.Protocol.SetCaptions(4, "W")
        Camset.Protocol.SetSectorInformation(1, 56, 63)
        Camset.Protocol.SetSectorInformation(1, 0, 7)
        ' Sectors 2 to 4 take consecutive 16-value ranges: 8–23, 24–39 and 40–55.
        Camset.Protocol.SetSectorInformation(2, 8, 23)
        Camset.Protocol.SetSectorInformation(3, 24, 39)
        Camset.Protocol.SetSectorInformation(4, 40, 55)
    End Sub

    Private Sub SettingsCaptions_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys typed into text boxes and combo boxes stay with that control. All other keys go to
        ' Camset together with the Shift state.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then
            Return
        End If
        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    Private Sub SettingsCaptions_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Mirrors the KeyDown filter, so every forwarded key press has a matching release.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then
            Return
        End If
        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub
End Class
