''' <summary>
''' Guided privacy 4 calibration, opened by Privacy4Calibration after it has read
''' "System Files\Privacy Calibration.xml" into Camset.PrivacyCalibration. Each row of the Stage
''' table is one stage: Title, Instructions, Register (four hex digits, empty for a stage with
''' nothing to set) and Values (the comma-separated four-digit hex values offered in the combo).
''' Set writes the chosen value to the stage's register with Privacy4ExtendedCommand.
''' </summary>
Public Class Privacy4CalibrationForm

    ' Row of the Stage table shown now, from 0
    Public CurrentStage As Integer

    ''' <summary>
    ''' Shows the stage CurrentStage names.
    ''' </summary>
    Public Sub SetupForm()
        Dim Stages As DataTable = Camset.PrivacyCalibration.Tables("Stage")
        Dim Stage As DataRow = Stages.Rows(CurrentStage)

        StageLabel.Text = "Stage " & Format(CurrentStage + 1) & " of " & Format(Stages.Rows.Count) & " : " & Stage.Item("Title").ToString
        InstructionsLabel.Text = Stage.Item("Instructions").ToString

        ValueCombo.Items.Clear()
        If Stage.Item("Values").ToString <> "" Then
            ValueCombo.Items.AddRange(Split(Stage.Item("Values").ToString, ","))
            ValueCombo.SelectedIndex = 0
        End If
        ValueGroupBox.Enabled = (ValueCombo.Items.Count > 0)

        PreviousStageButton.Enabled = (CurrentStage > 0)
        If CurrentStage = Stages.Rows.Count - 1 Then NextStageButton.Text = "Finish" Else NextStageButton.Text = "Next"
    End Sub

    Private Sub SetValueButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetValueButton.Click
        Dim Register As String = Camset.PrivacyCalibration.Tables("Stage").Rows(CurrentStage).Item("Register").ToString
        Dim Value As String = ValueCombo.Text

        ' Register and value are each two bytes, high byte first: 0B42 and 0030 send 0B 42 00 30.
        Camset.Protocol.Privacy4ExtendedCommand(Val("&H" & Mid(Register, 1, 2)), Val("&H" & Mid(Register, 3, 2)), _
                                                Val("&H" & Mid(Value, 1, 2)), Val("&H" & Mid(Value, 3, 2)))
    End Sub

    Private Sub PreviousStageButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousStageButton.Click
        CurrentStage = CurrentStage - 1
        SetupForm()
    End Sub

    Private Sub NextStageButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextStageButton.Click
        If CurrentStage < Camset.PrivacyCalibration.Tables("Stage").Rows.Count - 1 Then
            CurrentStage = CurrentStage + 1
            SetupForm()
        Else
            Close()
        End If
    End Sub

    ''' <summary>
    ''' The camera moves while a direction or zoom button is held, at the speed bar's speed, and
    ''' stops when it is let go.
    ''' </summary>
    Private Sub MoveButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UpButton.MouseDown, DownButton.MouseDown, LeftButton.MouseDown, RightButton.MouseDown, ZoomInButton.MouseDown, ZoomOutButton.MouseDown
        If sender Is UpButton Then Camset.Protocol.Up(PrivacySpeedTrackBar.Value)
        If sender Is DownButton Then Camset.Protocol.Down(PrivacySpeedTrackBar.Value)
        If sender Is LeftButton Then Camset.Protocol.Left(PrivacySpeedTrackBar.Value)
        If sender Is RightButton Then Camset.Protocol.Right(PrivacySpeedTrackBar.Value)
        If sender Is ZoomInButton Then Camset.Protocol.ZoomIn()
        If sender Is ZoomOutButton Then Camset.Protocol.ZoomOut()
    End Sub

    Private Sub MoveButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UpButton.MouseUp, DownButton.MouseUp, LeftButton.MouseUp, RightButton.MouseUp, ZoomInButton.MouseUp, ZoomOutButton.MouseUp
        Camset.Protocol.StopMic()
    End Sub

    ''' <summary>
    ''' Scroll is raised only when the user moves the slider, so UpdateSpeedTrackBars can set it
    ''' without coming back here.
    ''' </summary>
    Private Sub PrivacySpeedTrackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacySpeedTrackBar.Scroll
        Camset.UpdateSpeedTrackBars(PrivacySpeedTrackBar.Value)
    End Sub

End Class
