' Shows live video from a Bosch encoder and turns mouse actions over the video control into pan,
' tilt and zoom commands sent through Camset.Protocol. ConnectVideoStream starts an asynchronous
' connect, and OnConnectResult stores the proxy and attaches the first video input's stream to the
' IPVideo control. Every mouse event from that control lands in IPVideo_MouseAction. Moves
' recompute a compass angle and a 0 to 100 magnitude from the control's centre, and wheel events
' record the wheel's direction. The handler then calls ControlMIC, which reads that shared state
' to start, steer or stop the mount. Closing the form disconnects the proxy only when a connect
' succeeded.
Imports Bosch.VideoSDK
Imports Bosch.VideoSDK.Device
Imports Bosch.VideoSDK.Live


Public Class Video
    Public DeviceConnector As New Device.DeviceConnector    'the object that is used to connect to the device
    Public DeviceProxy As Device.DeviceProxy = Nothing      'Device proxy that is returned by the connector
    Private VideoStream As DataStream                       'The stream that is returned to the device proxy
    Private CursorPosition As Point                         'Stores the current position of the cursor relative to the video form
    Private VectorAngle As Integer                          'Stores the angle in degrees, of the MIC vector
    ''' <summary>
    ''' Distance of the cursor from the control's centre as a percentage, where half the control
    ''' height is 100; capped at 100.
    ''' </summary>
    Private VectorMagnitude As Integer
    Private EnableControl As Boolean = True                 'True when mouse control of the mic is enabled
    Private MICMoving = False                               'True while a movement command has been sent to the mic
    ''' <summary>
    ''' Holds the wheel delta for the current mouse event only, because IPVideo_MouseAction clears
    ''' it on every event.
    ''' </summary>
    Private WheelDirection As Long                          'Direction of wheel movement 

    ''' <summary>
    ''' Set only by a successful connect result and read by FormClosing to decide whether to
    ''' disconnect.
    ''' </summary>
    Private Connected As Boolean                            'is true after connection to DTC Bosch has been established

    ''' <summary>
    ''' Results 0 and 7 are both taken as success. Connected is set on success, so with no video
    ''' input the window stays open and closing it still disconnects.
    ''' </summary>
    Sub OnConnectResult(ByVal Result As Device.ConnectResultEnum, ByVal URL As String, ByVal ConnectionProxy As DeviceProxy)
        DeviceProxy = ConnectionProxy
        If Result = 0 Or Result = 7 Then
            Connected = True

            ' With no video inputs nothing is attached, but the connection still counts as made;
            ' only the input at index 1 is displayed.
            If DeviceProxy.VideoInputs.Count > 0 Then

                VideoStream = DeviceProxy.VideoInputs.Item(1).Stream

                IPVideo.EnableOverlay = True
                IPVideo.SetVideoStream(VideoStream)
                Connected = True
            End If

        Else
            ' After a failed connect, Connected is still False, so the FormClosing triggered by
            ' Close skips the disconnect.
            MsgBox("Failed to connect")
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Connects to the encoder at Address; the result comes back later through OnConnectResult,
    ''' joined once however often the window is asked to connect.
    ''' </summary>
    Public Sub ConnectVideoStream(ByVal Address As String)
        ' Removing a handler that was never added does nothing, so the first call also works.
        RemoveHandler DeviceConnector.ConnectResult, AddressOf OnConnectResult
        AddHandler DeviceConnector.ConnectResult, AddressOf OnConnectResult
        DeviceConnector.ConnectAsync(Address)
    End Sub

    Private Sub Video_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' DeviceProxy is set on every connect result, but it is disconnected only after a
        ' successful connect.
        If (Connected) Then
            DeviceProxy.Disconnect()
            DeviceProxy = Nothing
        End If

    End Sub


    ''' <summary>
    ''' Formats lParam as hex, left-pads it with zeros and keeps the last eight digits (the low 32
    ''' bits), then returns the last four as an unsigned value. For example, lParam &amp;H00C80064
    ''' yields 100. The result is never negative, so a coordinate left of or above the control comes
    ''' back as a large number.
    ''' </summary>
    Protected Function GetLowWord(ByVal lParam As Long) As Long
        Dim strHex, strLowWord As String
        strHex = "00000000" + Hex(lParam)
        strLowWord = strHex.Substring(strHex.Length - 8, 8)
        Return CLng("&H" + strLowWord.Substring(strLowWord.Length - 4, 4))
    End Function
    ''' <summary>
    ''' Takes the first four of the same low eight hex digits; for &amp;H00C80064 the result is
    ''' &amp;H00C8, which is 200.
    ''' </summary>
    Protected Function GetHighWord(ByVal lParam As Long) As Long
        Dim strHex, strHighWord As String
        strHex = "00000000" + Hex(lParam)
        strHighWord = strHex.Substring(strHex.Length - 8, 8)
        Return CLng("&H" + strHighWord.Substring(0, 4))
    End Function

    Private Sub MouseMoved(ByVal NewPosition As Point)
        ' Uses the pointer's screen X against the form's left edge; within 100 pixels the cursor
        ' becomes a hand.
        If ((MousePosition.X - Left) < 100) Then Cursor = Cursors.Hand
    End Sub

    Private Sub Video_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' TopMost follows the settings checkbox only at load time; later changes to the checkbox
        ' do not reach an open window.
        If (CamsetSettings.VideoAlwaysOnTopCheckBox.Checked) Then
            TopMost = True
        Else
            TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' Chooses one action per call. With the left button held it sends pan and tilt; otherwise,
    ''' after a wheel event, it sends a zoom step; otherwise, if something is still moving, it sends
    ''' StopMic. This ordering means that releasing the button, or the next plain mouse event after
    ''' a wheel step, stops the mount.
    ''' </summary>
    Private Sub ControlMIC()
        If (EnableControl = True) Then
            If (MouseButtons = Windows.Forms.MouseButtons.Left) Then
                EnableControl = False
                Dim YControl As Integer = CInt(VectorMagnitude * Math.Sin(VectorAngle))
                Dim XControl As Integer = CInt(VectorMagnitude * Math.Cos(VectorAngle))
                ' VectorAngle runs clockwise from straight up, and Select Case takes the first
                ' matching range, so 90, 180 and 270 belong to the earlier quadrant. For angle 45
                ' and magnitude 100, 90 minus 45 gives 45 degrees, so X and Y are both 71, sending
                ' Up(71) and Right(71). For angle 90 the result is Up(0) and Right(100).
                Select Case VectorAngle
                    Case 0 To 90
                        XControl = CInt(VectorMagnitude * Math.Cos((90 - VectorAngle) * ((2 * Math.PI) / 360)))
                        YControl = CInt(VectorMagnitude * Math.Sin((90 - VectorAngle) * ((2 * Math.PI) / 360)))
                        Camset.Protocol.Up(YControl)
                        Camset.Protocol.Right(XControl)
                    Case 90 To 180
                        XControl = CInt(VectorMagnitude * Math.Cos((VectorAngle - 90) * ((2 * Math.PI) / 360)))
                        YControl = CInt(VectorMagnitude * Math.Sin((VectorAngle - 90) * ((2 * Math.PI) / 360)))
                        Camset.Protocol.Down(YControl)
                        Camset.Protocol.Right(XControl)
                    Case 180 To 270
                        XControl = CInt(VectorMagnitude * Math.Cos((270 - VectorAngle) * ((2 * Math.PI) / 360)))
                        YControl = CInt(VectorMagnitude * Math.Sin((270 - VectorAngle) * ((2 * Math.PI) / 360)))
                        Camset.Protocol.Down(YControl)
                        Camset.Protocol.Left(XControl)
                    Case 270 To 360
                        XControl = CInt(VectorMagnitude * Math.Cos((VectorAngle - 270) * ((2 * Math.PI) / 360)))
                        YControl = CInt(VectorMagnitude * Math.Sin((VectorAngle - 270) * ((2 * Math.PI) / 360)))
                        Camset.Protocol.Up(YControl)
                        Camset.Protocol.Left(XControl)
                End Select
                MICMoving = True
                EnableControl = True
            ElseIf (WheelDirection <> 0) Then
                ' The wheel delta is a signed 16-bit value read as unsigned, so a downward notch
                ' of -120 arrives as 65416, which is above 32767, and zooms out; +120 zooms in.
                If (WheelDirection > 32767) Then
                    Camset.Protocol.ZoomOut()
                Else
                    Camset.Protocol.ZoomIn()
                End If
                Camset.Delay(200)
                ' Zoom keeps running until a later event reaches ControlMIC with the button up and
                ' no wheel change, which sends StopMic.
                MICMoving = True
            ElseIf (MICMoving = True) Then
                Camset.Protocol.StopMic()
                MICMoving = False
            End If
        End If
    End Sub
    Private Sub CaptureFrameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaptureFrameButton.Click
        Camset.SaveDialog.Filter = "JPEG |*.jpg"
        Camset.SaveDialog.DefaultExt = "jpg"
        Camset.SaveDialog.Title = "Save a video frame"
        ' Clearing FileName stops the shared dialog from offering the previous caption's name;
        ' cancelling the dialog saves nothing.
        Camset.SaveDialog.FileName = ""

        Camset.SaveDialog.InitialDirectory = Application.StartupPath + "\Image Captures\"


        If Camset.SaveDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            IPVideo.CaptureSingleFrame(Camset.SaveDialog.FileName)
        End If

    End Sub

    Private Sub IPVideo_MouseAction(ByVal sender As Object, ByVal e As AxCameoLib._ICameoEvents_MouseActionEvent) Handles IPVideo.MouseAction
        ' Clearing WheelDirection first limits zooming to the wheel event itself; any other event
        ' that reaches ControlMIC falls through to the stop branch.
        WheelDirection = 0
        Select Case e.evt
            Case Bosch.VideoSDK.CameoLib.MouseEventEnum.EvtMouseLeftDown
                ControlMIC()
            Case Bosch.VideoSDK.CameoLib.MouseEventEnum.EvtMouseLeftUp
                ControlMIC()
            Case Bosch.VideoSDK.CameoLib.MouseEventEnum.EvtMouseWheelChanged
                WheelDirection = GetHighWord(e.wParam)
                ControlMIC()

            Case Bosch.VideoSDK.CameoLib.MouseEventEnum.EvtMouseMove
                CursorPosition.X = GetLowWord(e.lParam)
                CursorPosition.Y = GetHighWord(e.lParam)
                ' GetLowWord and GetHighWord return unsigned values, so a position just left of or
                ' above the control reads near 65535. Values above 60000 are treated as negative
                ' and clamped to 0, and other overshoots are clamped to the control's size; for
                ' example, x = -5 arrives as 65531 and becomes 0.
                If CursorPosition.X > IPVideo.Width Then
                    If CursorPosition.X > 60000 Then
                        CursorPosition.X = 0
                    Else
                        CursorPosition.X = IPVideo.Width
                    End If
                End If
                If CursorPosition.Y > IPVideo.Height Then
                    If CursorPosition.Y > 60000 Then
                        CursorPosition.Y = 0
                    Else
                        CursorPosition.Y = IPVideo.Height
                    End If
                End If
                ' The exact centre is special-cased to avoid 0/0. When only X is centred, the
                ' Double division gives plus or minus Infinity, and Atan returns 90 or -90
                ' degrees, which become 360 (north) or 180 (south) after the offset below.
                If CursorPosition.X = IPVideo.Width / 2 AndAlso CursorPosition.Y = IPVideo.Height / 2 Then
                    VectorAngle = 0
                Else
                    ' Atan yields -90 to 90 degrees. Adding 90 on the right half and 270 on the
                    ' left half maps this to 0 to 360, clockwise from north. For example, a cursor
                    ' level with the centre on the right gives 0 + 90 = 90 (east), and one up and
                    ' to the right at equal offsets gives -45 + 90 = 45. At the exact centre the
                    ' angle ends at 270, but the magnitude is 0.
                    VectorAngle = CInt(Math.Atan(((IPVideo.Height / 2) - CursorPosition.Y) / ((IPVideo.Width / 2) - CursorPosition.X)) * 180 / Math.PI)
                End If
                If CursorPosition.X > IPVideo.Width / 2 Then
                    VectorAngle += 90
                Else
                    VectorAngle += 270
                End If
                VectorMagnitude = CInt(Math.Sqrt(Math.Pow((IPVideo.Height / 2) - CursorPosition.Y, 2) + (Math.Pow((IPVideo.Width / 2) - CursorPosition.X, 2))))
                ' Scales the distance so that half the control height equals 100. With a height of
                ' 480, a distance of 120 gives 120 × 2 / 480 × 100 = 50. Corners can exceed 100
                ' and are capped.
                VectorMagnitude = CInt((VectorMagnitude * 2) / IPVideo.Height * 100)
                If VectorMagnitude > 100 Then VectorMagnitude = 100
                'Inform the user where they are pointed
                Select Case VectorAngle
                    Case 338 To 360
                        Me.Cursor = Cursors.PanNorth
                    Case 0 To 23
                        Me.Cursor = Cursors.PanNorth
                    Case 23 To 68
                        Me.Cursor = Cursors.PanNE
                    Case 68 To 113
                        Me.Cursor = Cursors.PanEast
                    Case 113 To 158
                        Me.Cursor = Cursors.PanSE
                    Case 158 To 203
                        Me.Cursor = Cursors.PanSouth
                    Case 203 To 248
                        Me.Cursor = Cursors.PanSW
                    Case 248 To 293
                        Me.Cursor = Cursors.PanWest
                    Case 293 To 338
                        Me.Cursor = Cursors.PanNW
                End Select
                ' Calling ControlMIC on every move lets a drag with the left button held resend
                ' pan and tilt speeds as the cursor moves.
                ControlMIC()

        End Select
    End Sub

End Class
