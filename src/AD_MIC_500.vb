''' <summary>
''' Drives one camera unit over a serial link as an implementation of the shared Control interface.
''' Each command method builds a short byte sequence in the Data field, and Send puts the unit
''' address from Camset.CurrentAddress in front, appends a check byte and hands the result to
''' Communications.Transmit. Many features are switched by sending reserved preset numbers, so
''' turning a setting on or off becomes a learn-preset frame (second byte 1) or a goto-preset frame
''' (second byte 2). Incoming bytes arrive one at a time in ReceiveData. While DataResponse is set,
''' ReceiveData collects them raw for WaitForResponse; otherwise it splits the stream at 0x0A into
''' boot text and length-prefixed replies. Many commands call WaitForResponse right after Send, and
''' SetupForm enables or disables controls across the shared forms to suit this model.
''' </summary>
Module AD_MIC_500_Module

    Public Class AD_MIC_500
        Implements Control

        ''' <summary>
        ''' Scratch frame that each command method builds and then passes to Send. It holds only the
        ''' command bytes, because Send adds the address in front and the check byte behind on its
        ''' own copy. Every method shares this one field, so after a call it holds the last frame
        ''' that was built, without the address and check byte.
        ''' </summary>
        Dim Data As String
        Dim HexSpeed As String
        Dim FocusFarBit As Boolean
        Dim ZoomOn As Boolean
        Dim ZoomOutBit As Boolean
        Dim TiltOn As Boolean
        Dim TiltDown As Boolean
        Dim PanOn As Boolean
        Dim PanRight As Boolean
        Dim CloseIris As Boolean
        Dim StopIris As Boolean
        Dim FocusOn As Boolean
        ''' <summary>
        ''' Receive buffer shared by ReceiveData, which fills it, and WaitForResponse, which empties
        ''' it before a wait and measures its length. In framed mode it holds one message at a time
        ''' and is emptied at every 0x0A byte.
        ''' </summary>
        Dim Response As String
        ''' <summary>
        ''' Last byte seen in framed mode. It is used to spot the byte that follows a 0x0A and to
        ''' read the two-character length field of a reply. It is not updated while DataResponse is
        ''' True. The two Exit Sub paths that open a new message also leave it at 0x0A.
        ''' </summary>
        Dim PreviousByte As Byte
        ''' <summary>
        ''' Kind of the framed message in progress, one of the MessageType constants. It goes back
        ''' to MessageTypeNothing at every 0x0A.
        ''' </summary>
        Dim MessageType As Byte
        ''' <summary>
        ''' For a reply it counts from the leading 0x0A, so that byte is number 1. For boot text it
        ''' counts from the byte after the 0x0D.
        ''' </summary>
        Dim ReceiveCount As Integer 'used in conjunction with response length
        ''' <summary>
        ''' Read from bytes 4 and 5 of a reply as two hex digits. Until byte 5 arrives it still
        ''' holds the value left by the previous reply.
        ''' </summary>
        Dim ResponseLength As Integer 'Keep track of the end of a response "length" controls this
        ''' <summary>
        ''' Set once a reply reaches ResponseLength bytes, and cleared again at the next 0x0A.
        ''' </summary>
        Dim ResponseSaved As Boolean
        Dim PotTestControl As Integer
        Dim CommsDirection As Byte = 2  '0 = TR, 1 = Cam, 2 = Alarm
        Dim StartCommsSelection As Integer
        ''' <summary>
        ''' Set to True by CancelCommsTest.
        ''' </summary>
        Dim TestCancelled As Boolean
        Dim XPos As Integer
        Dim PanSpeed As Integer
        Dim TiltSpeed As Integer
        ''' <summary>
        ''' WaitForResponse sets this for the length of one wait and clears it on return. While it
        ''' is True, ReceiveData appends every byte to Response unfiltered and does no 0x0A framing.
        ''' </summary>
        Dim DataResponse As Boolean 'used to indicate is a ASCII/Text response is being returned

        ''' <summary>
        ''' MaxPreset returns this as the highest preset number for this model.
        ''' </summary>
        Const MaxPresetNo = 39 ' Maximum Preset Number

        'Constant for message type
        Const MessageTypeNothing = 0
        ''' <summary>
        ''' Boot text starts with 0x0A followed by 0x0D. A reply starts with 0x0A followed by any
        ''' other byte.
        ''' </summary>
        Const MessageTypeBoot = 1
        Const MessageTypeReply = 2

        ''' <summary>
        ''' Upper bound that ScaleSpeed clamps to; the lower bound there is 1.
        ''' </summary>
        Const MaxSpeed = 100

        ''' <summary>
        ''' Preset number under which LearnHomePosition stores the current position.
        ''' </summary>
        Const HOME_POSITION = 1
        ''' <summary>
        ''' LearnWashPos, LearnAlarmPos, FindEndStops and ShowBootMessage send 62, 63, 98 and 99 as
        ''' learn-preset numbers.
        ''' </summary>
        Const WASHWIPE_PRESET As Integer = 62
        Const AUTO_ALARM_GOTO_PRESET As Integer = 63
        ''' <summary>
        ''' Base of the multi-alarm positions. LearnMultiAlarmPos learns preset 50 + AlarmNo - 1, so
        ''' alarm 1 is 50 and alarm 8 is 57. IrisOpen and IrisClose also pass this constant's value,
        ''' 50, to Camset.Delay.
        ''' </summary>
        Const MULTI_ALARM_PRESET As Integer = 50
        Const FIND_END_STOPS As Integer = 98
        Const SHOW_STARTUP_MESS As Integer = 99
        ''' <summary>
        ''' The On/Off methods further down send these values as learn-preset numbers. For example,
        ''' PanReverseOn learns 194 and PanReverseOff learns 195.
        ''' </summary>
        Const IR_ILLUMINATION_ON_PRESET As Integer = 178
        Const IR_ILLUMINATION_OFF_PRESET As Integer = 179
        Const E_FLIP_ON_PRESET As Integer = 180
        Const E_FLIP_OFF_PRESET As Integer = 181

        Const PRIVACY_UPRIGHT_PRESET As Integer = 182
        Const PRIVACY_CANTED_PRESET As Integer = 183
        Const PRIVACY_INVERTED_PRESET As Integer = 184
        Const PRIVACY_INVERTED_IR_PRESET As Integer = 185
        Const PICTURE_FLIP_MIRROR_ON_PRESET As Integer = 188
        Const PICTURE_FLIP_MIRROR_OFF_PRESET As Integer = 189
        Const TILT_REVERSE_ON_PRESET As Integer = 190
        Const TILT_REVERSE_OFF_PRESET As Integer = 191
        ''' <summary>
        ''' 192 is also the first byte of the Up, Down, Left and Right frames, where a direction
        ''' code and a speed follow it.
        ''' </summary>
        Const PHOTOCELL_IR_ON_PRESET As Integer = 192
        Const PHOTOCELL_IR_OFF_PRESET As Integer = 193
        Const PAN_REVERSE_ON_PRESET As Integer = 194
        Const PAN_REVERSE_OFF_PRESET As Integer = 195
        Const AUTO_IR_ON_PRESET As Integer = 196
        Const AUTO_IR_OFF_PRESET As Integer = 197
        Const INTERMITANT_WIPE_ON_PRESET As Integer = 198
        ''' <summary>
        ''' 199 is also the first byte of every GotoPreset and LearnPreset frame, ahead of the goto
        ''' or learn selector.
        ''' </summary>
        Const INTERMITANT_WIPE_OFF_PRESET As Integer = 199
        Const SOFTLIMIT_TOP_LEFT_PRESET As Integer = 200
        Const SOFTLIMIT_BOTTOM_RIGHT_PRESET As Integer = 201
        Const NONDWELL_TOP_LEFT_PRESET As Integer = 202
        Const NONDWELL_BOTTOM_RIGHT_PRESET As Integer = 203
        ''' <summary>
        ''' SetAutoHomePreset learns 204. The same value also starts the two-byte AutoIris,
        ''' AutoFocus and ResetMic frames, where a single byte follows instead of a learn or goto
        ''' selector.
        ''' </summary>
        Const AUTOHOME_PRESET1_PRESET As Integer = 204
        Const AUTOHOME_SEQUENCE_PRESET As Integer = 205
        Const AUTOHOME_PATTERN_PRESET As Integer = 215
        Const AUTOHOME_OFF_PRESET As Integer = 206
        Const MULTI_ALARM_ON_PRESET As Integer = 207
        Const MULTI_ALARM_OFF_PRESET As Integer = 208
        Const DIGITAL_ZOOM_DISABLE As Integer = 209
        Const DIGITAL_ZOOM_ENABLE As Integer = 210
        Const SET_TOUR1_PRESET As Integer = 211
        Const SET_TOUR6_PRESET As Integer = 216
        Const AUTOFLIP_ON_PRESET As Integer = 217
        Const AUTOFLIP_OFF_PRESET As Integer = 218
        Const WASHWIPE_ON_PRESET As Integer = 219
        Const WASHWIPE_OFF_PRESET As Integer = 220

        ''' <summary>
        ''' PRIVACY_PRESET_START and PRIVACY_PRESET_END bound the privacy command values 221 to 235
        ''' listed below. The first and last of those share their values with PRIVACY_SET_CURSOR and
        ''' PRIVACY_SET_WHOLE.
        ''' </summary>
        Const PRIVACY_PRESET_START As Integer = 221

        Const PRIVACY_PRESET_END As Integer = 235
        Const PRIVACY_SET_WHOLE As Integer = 235
        Const PRIVACY_CLEAR_WHOLE As Integer = 234
        Const PRIVACY_UNCOVER_ALL As Integer = 233
        Const PRIVACY_REPLACE_ALL As Integer = 232
        Const PRIVACY_SHOW_STYLE As Integer = 231
        Const PRIVACY_HIDE_STYLE As Integer = 230
        Const PRIVACY_SET_STYLE As Integer = 229
        Const PRIVACY_SET_CENTRAL As Integer = 228
        Const PRIVACY_CLEAR_CENTRAL As Integer = 227
        Const PRIVACY_SHOW_CURSOR As Integer = 226
        Const PRIVACY_HIDE_CURSOR As Integer = 225
        ''' <summary>
        ''' 224 is also the base byte of SendAuxCommand, which adds the wiper, washer and IR bits to
        ''' it.
        ''' </summary>
        Const PRIVACY_SAVE_PARAMETER As Integer = 224
        Const PRIVACY_LOAD_PARAMETER As Integer = 223
        Const PRIVACY_INIT_PARAMETER As Integer = 222
        Const PRIVACY_SET_CURSOR As Integer = 221

        Const AUTO_ALARM_ON_PRESET As Integer = 236
        Const AUTO_ALARM_OFF_PRESET As Integer = 237
        Const AUTO_LOWLIGHT_ON_PRESET As Integer = 238
        Const AUTO_LOWLIGHT_OFF_PRESET As Integer = 239
        ''' <summary>
        ''' 240 starts the ChangeAddress and SetMicComms frames. It is also the first Sony-set
        ''' preset, since CallSonySetPreset goes to 240 + PresetNumber - 1.
        ''' </summary>
        Const CAMERA_COMMAND_PRESET1 As Integer = 240
        Const CAMERA_COMMAND_PRESET10 As Integer = 250
        Const CAMERA_RECALIBRATE_PRESET As Integer = 251
        Const RESET_PRESETS_PRESET As Integer = 255

        ''' <summary>
        ''' DisplayMenu and SelfDiagnosis send 85 and 86 with GotoPreset rather than LearnPreset.
        ''' </summary>
        Const MENU_ON_PRESET As Integer = 85
        Const START_UP_TEST_PRESET As Integer = 86
        Const PATTERN_ONE_PLAY_PRESET As Integer = 87
        Const PATTERN_ONE_STOP_PRESET As Integer = 88
        Const PATTERN_ONE_RECORD_PRESET As Integer = 89
        Const PATTERN_TWO_PLAY_PRESET As Integer = 90
        Const PATTERN_TWO_STOP_PRESET As Integer = 91
        Const PATTERN_TWO_RECORD_PRESET As Integer = 92
        ''' <summary>
        ''' StartPresetTour maps tours 1 to 4 onto these four consecutive presets, 93 to 96.
        ''' </summary>
        Const PRESET_TOUR_1_START_PRESET As Integer = 93
        Const PRESET_TOUR_2_START_PRESET As Integer = 94
        Const PRESET_TOUR_3_START_PRESET As Integer = 95
        Const PRESET_TOUR_4_START_PRESET As Integer = 96

        ''' <summary>
        ''' Single-bit masks for one settings byte. Each is a distinct power of two from 1 to 128,
        ''' so one byte can hold all eight flags and And with a mask isolates one of them.
        ''' </summary>
        Const GET_MIC_SETTINGS_AUTO_IRIS As Integer = 1
        Const GET_MIC_SETTINGS_AUTO_FOCUS As Integer = 2
        Const GET_MIC_SETTINGS_PTZ_SCALE As Integer = 4
        Const GET_MIC_SETTINGS_PAN_REVERSE As Integer = 8
        Const GET_MIC_SETTINGS_TILT_REVERSE As Integer = 16
        Const GET_MIC_SETTINGS_IMAGE_FLIP As Integer = 32
        Const GET_MIC_SETTINGS_WASHWIPE As Integer = 64
        Const GET_MIC_SETTINGS_AUTO_ALARM As Integer = 128


        ''' <summary>
        ''' A second set of masks that reuses the values 1 to 128 for a different byte. A mask is
        ''' therefore meaningful only against the byte it belongs to.
        ''' </summary>
        Const GET_MIC_SETTINGS_MULTI_ALARM As Integer = 1
        Const GET_MIC_SETTINGS_PHOTOCELL As Integer = 2
        Const GET_MIC_SETTINGS_CAMERA_PWR_ON As Integer = 4
        Const GET_MIC_SETTINGS_DIGITAL_ZOOM As Integer = 8
        Const GET_MIC_SETTINGS_AUTOFLIP As Integer = 16
        Const GET_MIC_SETTINGS_AUTO_IR As Integer = 32
        Const GET_MIC_SETTINGS_AUTO_LOWLIGHT As Integer = 64
        Const GET_MIC_SETTINGS_AUTOHOME As Integer = 128

        ''' <summary>
        ''' A third settings byte, with only its lowest bit named.
        ''' </summary>
        Const GET_MIC_SETTINGS_HOME_TO_PRESET As Integer = 1

        Public Function GetPosition() As MICPosition Implements Control.GetPosition
        End Function

        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition
        End Sub

        ''' <summary>
        ''' Stores the current position as preset 1, using the ordinary learn frame and its one-byte
        ''' wait.
        ''' </summary>
        Public Sub LearnHomePosition() Implements Control.LearnHomePosition
            LearnPreset(HOME_POSITION)
        End Sub

        Public Sub PotTest() Implements Control.PotTest
        End Sub

        ''' <summary>
        ''' Handles one received byte. While DataResponse is set, the byte is simply appended for
        ''' WaitForResponse. Otherwise the stream is split into messages at 0x0A and the byte after
        ''' it picks the kind. Boot text is collected as printable characters and shown line by
        ''' line. A reply is collected until it reaches the length given in its own header.
        ''' </summary>
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
            Dim RxPosn As Integer = 0
            ' Marker in boot text that comes before the unit address. It is six characters long,
            ' so the address begins at RxPosn + 6.
            Const SeekAddress As String = "ID is:"
            Dim TempMICAddress As String
            TempMICAddress = ""
            ' Every byte, in either mode, is first handed to Communications.Receive as the hex
            ' text that CharToHex gives.
            Communications.Receive(CharToHex(Receive))
            If DataResponse = True Then
                ' Appended even when the byte is 0x0A or 0x0D. The framing state, PreviousByte
                ' included, is not touched in this branch.
                Response = Response & Chr(Receive)
            Else
                ' A 0x0A byte closes whatever message is in progress. A boot line is shown first,
                ' then Response is emptied, so any unfinished reply is dropped before the next
                ' message starts.
                If Receive = &HA Then
                    ' The literal 1 is MessageTypeBoot. Only boot text goes to the boot box;
                    ' replies appear on the receive label once complete.
                    If MessageType = 1 Then 'Boot up message
                        ' Only a boot line that contains the marker updates the address.
                        RxPosn = InStr(Response, SeekAddress)
                        If RxPosn > 0 Then
                            ' Looks at the three characters after the colon and keeps only the
                            ' digits. For example, "ID is: 12" gives a space, "1" and "2", so
                            ' TempMICAddress becomes "12", while "ID is:123" gives "123".
                            For index As Integer = 1 To 3
                                If Mid(Response, RxPosn + 5 + index, 1) Like "[0-9]" Then
                                    TempMICAddress = TempMICAddress + Mid(Response, RxPosn + 5 + index, 1)
                                End If
                            Next
                            ' A line that carries the address clears the boot box first, so the
                            ' box starts again from this line. The address text set next is what
                            ' Send later reads for the address byte of every frame.
                            Camset.BootMessage.Text = ""
                            Camset.CurrentAddress.Text = TempMICAddress
                        End If
                        ' Every boot line, with or without the marker, is appended to the box
                        ' followed by a new line.
                        Camset.BootMessage.Text = Camset.BootMessage.Text & Response & vbNewLine
                    End If
                    ' Resets for the next message. These run for any message kind, and also when
                    ' no message was in progress.
                    Response = ""
                    ResponseSaved = False
                    MessageType = MessageTypeNothing
                End If

                'determine whether current message is a normal message/alarm/boot message by examining the first characters
                If (MessageType = MessageTypeNothing) And (PreviousByte = &HA) Then
                    ' Reached only on the byte right after a 0x0A when no message is open. A 0x0D
                    ' marks boot text. Any other byte starts a reply, and the 0x0A plus this byte
                    ' become its first two characters, so ReceiveCount starts at 2. Both paths
                    ' leave by Exit Sub before PreviousByte is updated, so it stays 0x0A. Two 0x0A
                    ' bytes in a row therefore start a reply whose first two characters are both
                    ' 0x0A.
                    If Receive = &HD Then
                        MessageType = MessageTypeBoot
                        ReceiveCount = 0
                        Exit Sub
                    Else
                        MessageType = MessageTypeReply
                        Response = Chr(PreviousByte) & Chr(Receive)
                        ReceiveCount = 2
                        Exit Sub
                    End If
                End If

                If (MessageType = MessageTypeBoot) Then
                    ' Boot text keeps only characters 32 to 127, which drops control bytes, but
                    ' ReceiveCount still counts every byte.
                    If (Receive >= 32) And (Receive <= 127) Then
                        Response = Response & Chr(Receive)
                    End If
                    ReceiveCount = ReceiveCount + 1
                End If

                'process any message replys by looking at the received number of byte.  Also look to see if End of response has been reached
                If (MessageType = MessageTypeReply) Then
                    ' Reply bytes are kept unfiltered, unlike boot text.
                    Response = Response & Chr(Receive)
                    ReceiveCount = ReceiveCount + 1

                    ' Bytes 4 and 5 of a reply, counting the leading 0x0A as byte 1, are two ASCII
                    ' hex digits that give the total frame length. For example, 0x0A, "A", "B",
                    ' "0", "C" reads as &H0C = 12, so the frame is complete when ReceiveCount
                    ' reaches 12. PreviousByte holds byte 4 here because it was last set while
                    ' byte 4 was handled.
                    If ReceiveCount = 5 Then
                        ResponseLength = Val("&H" & Chr(PreviousByte) & Chr(Receive))
                    End If

                    ' Compared after the update above, so a length of 5 completes on the same
                    ' byte. A header length below 5 is never matched afterwards, because the count
                    ' is already 5 and only rises.
                    If ReceiveCount = ResponseLength Then
                        ResponseSaved = True
                        Camset.ReceiveStatusLabel.Text = "Receive :: "
                        For RxPosn = 1 To Len(Response)
                            ' Each character becomes CharToHex of its code followed by a comma, so
                            ' a 12-byte frame, 0x0A included, gives 12 entries and a trailing
                            ' comma.
                            Camset.ReceiveStatusLabel.Text &= CharToHex(Asc(Mid$(Response, RxPosn, 1))) & ","
                        Next
                    End If
                End If


                ' Reached only for bytes that did not open a new message, the 0x0A itself
                ' included. This is how the byte that follows sees PreviousByte = 0x0A.
                PreviousByte = Receive
            End If
        End Sub
        'End of Interrupt - complete response should now be present  ----------------------------------------------------


        Public Function CheckCS(ByVal Command As String) As Boolean
            ' Checks a received frame whose last character is its check byte, the XOR of all other
            ' characters plus 0x80, kept to one byte. Example: "A" and "B" give 0x41 Xor 0x42 = 0x03,
            ' plus 0x80 = 0x83, so "AB" followed by 0x83 passes. Within a byte, adding 0x80 flips the
            ' top bit, so an XOR of 0xC1 gives 0x41. This is a different scheme from the additive
            ' checksum Send appends to outgoing frames.
            Dim Index As Byte
            Dim CheckSum As Byte

            CheckSum = 0
            ' Stops one short of the end so the check byte itself is left out. A one-character
            ' frame runs no iterations, so it passes only if that character is 0x80. An empty
            ' string reaches Mid with a start of 0, which Mid rejects with an exception.
            For Index = 1 To Len(Command) - 1
                CheckSum = CheckSum Xor Asc(Mid(Command, Index, 1))
            Next Index
            CheckSum = CheckSum Xor &H80

            If (CheckSum = Asc(Mid(Command, Len(Command), 1))) Then
                CheckCS = True
            Else
                CheckCS = False
            End If
        End Function

        'Only returns when either a time-out has been exceeded or the required number of response bytes have been received
        Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean

            Dim Start As Double
            Dim Index As Integer
            ' Raw mode is switched on and the buffer emptied before the wait. Only bytes that
            ' arrive from now on count toward NumberOfBytes, and anything ReceiveData had framed
            ' into Response is discarded.
            DataResponse = True
            Response = ""

            ' DateAndTime.Timer gives seconds since midnight. The loop below therefore takes
            ' elapsed time modulo 86400 to survive the wrap. For example, starting at 86399.5 and
            ' reading 0.3 gives (0.3 - 86399.5 + 86400) Mod 86400 = 0.8 seconds.
            Start = DateAndTime.Timer
            ' Loops while too few bytes have arrived and the wait has not run out. WaitmS is in
            ' milliseconds and is divided by 1000 to compare with Timer seconds, so 250 becomes
            ' 0.25. DoEvents lets pending event work run during the loop. A NumberOfBytes of 0
            ' ends the loop at once and returns True.
            While ((Len(Response) < NumberOfBytes) And (((DateAndTime.Timer - Start + 86400) Mod 86400) < (WaitmS / 1000)))
                Application.DoEvents()
            End While

            ' More bytes than were asked for still count as success. The label then shows every
            ' byte received, in hex.
            If (Len(Response) >= NumberOfBytes) Then
                Camset.ReceiveStatusLabel.Text = "Receive :: "
                For Index = 1 To Len(Response)
                    Camset.ReceiveStatusLabel.Text &= CharToHex(Asc(Mid$(Response, Index, 1))) & ","
                Next Index

                WaitForResponse = True
            Else
                ' False on timeout. Every caller in this class discards the return value, so a
                ' timeout is not shown to the user.
                WaitForResponse = False
            End If
            'Note - calling function needs to clear the Receive buffer after processing
            DataResponse = False
        End Function

        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl
        End Sub

        Public Function MaxPreset() As Integer Implements Control.MaxPreset
            ' Always 39 for this model, from MaxPresetNo.
            MaxPreset = MaxPresetNo
        End Function

        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
            ' Goto frame: 199, then 2 for goto, then the preset number, with the address and check
            ' byte added by Send. At address 1 and preset 5, the bytes 1, 199, 2, 5 sum to 207, so
            ' the check byte is 256 - 207 = 49 and the frame sent is 1, 199, 2, 5, 49.
            Data = Chr(INTERMITANT_WIPE_OFF_PRESET) & Chr(2) & Chr(Preset)

            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)

        End Sub
        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
            ' Learn frame, the same as GotoPreset except that the second byte is 1. Besides
            ' storing positions, this is the path that the many On/Off setting methods below use.
            ' For example, PanReverseOn sends 199, 1, 194 before Send adds the address and check
            ' byte.
            Data = Chr(INTERMITANT_WIPE_OFF_PRESET) & Chr(1) & Chr(Preset)

            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)
        End Sub
        Public Sub SendAuxCommand()
            ' Builds one byte from the three aux check boxes: 224, plus 1 for wiper, 2 for washer
            ' and 4 for IR, giving 224 to 231. For example, wiper and IR ticked gives 224 + 1 + 4
            ' = 229. The byte always carries all three states, so Wiper, Washer and IR each send
            ' the full set, not only their own box.
            Dim AuxByte As Byte = PRIVACY_SAVE_PARAMETER
            If (AuxQuickStart.WiperCheck.Checked = True) Then
                AuxByte = AuxByte + 1
            End If
            If (AuxQuickStart.WasherCheck.Checked = True) Then
                AuxByte = AuxByte + 2
            End If
            If (AuxQuickStart.IRCheck.Checked = True) Then
                AuxByte = AuxByte + 4
            End If
            ' A single-byte frame, with no goto or learn prefix, followed by a one-byte wait.
            Data = Chr(AuxByte)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)
        End Sub
        ''' <summary>
        ''' Clamps to the range 1 to MaxSpeed with no rescaling: zero or a negative value gives 1,
        ''' 40 gives 40, and 150 gives 100. The result goes straight into a move frame as one byte.
        ''' </summary>
        Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer
            ScaleSpeed = 1 * SpeedPercent
            If ScaleSpeed < 1 Then ScaleSpeed = 1
            If ScaleSpeed > MaxSpeed Then ScaleSpeed = MaxSpeed
        End Function


        ''' <summary>
        ''' Adds the unit address in front and a check byte behind, then hands the frame to
        ''' Communications.Transmit. Within this class, this is the only place that calls Transmit.
        ''' </summary>
        Public Sub Send(ByVal Data As String)
            Dim TempByte As Integer
            ' The address is Val of the current-address box, so "12" becomes byte 12 and text that
            ' does not start with a number becomes 0. ChangeAddress does not change this box, so
            ' its frame still goes to the address shown there.
            Data = Chr(Val(Camset.CurrentAddress.Text)) & Data

            ' The check byte is the two's complement of the byte sum, so all bytes of the sent
            ' frame, check byte included, add up to a multiple of 256. For example, Up at speed 50
            ' to address 1 gives 1, 192, 132, 50, which sums to 375. Then 375 Mod 256 = 119 and
            ' 256 - 119 = 137, and 375 + 137 = 512.
            TempByte = 0
            For Count As Integer = 1 To Len(Data)
                TempByte = TempByte + Asc(Mid(Data, Count, 1))
            Next

            TempByte = 256 - (TempByte Mod 256)
            ' A sum already divisible by 256 would give 256, which does not fit a byte, so it
            ' becomes 0. A sum of 512, for example, yields a check byte of 0.
            If (TempByte = 256) Then TempByte = 0
            Data = Data & Chr(TempByte)
            Communications.Transmit(Data)
        End Sub
        Public Sub Up(ByVal Speed As Integer) Implements Control.Up
            ' Move frame: 192, then a direction code (132 up, 133 down, 129 left, 130 right), then
            ' the speed from ScaleSpeed. Up, Down, Left and Right differ only in that direction
            ' code, and each waits for one reply byte.
            Data = Chr(PHOTOCELL_IR_ON_PRESET) & Chr(132) & Chr(ScaleSpeed(Speed))
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)
        End Sub

        Public Sub Down(ByVal Speed As Integer) Implements Control.Down
            Data = Chr(PHOTOCELL_IR_ON_PRESET) & Chr(133) & Chr(ScaleSpeed(Speed))
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)
        End Sub

        Public Sub Left(ByVal Speed As Integer) Implements Control.Left
            Data = Chr(PHOTOCELL_IR_ON_PRESET) & Chr(129) & Chr(ScaleSpeed(Speed))
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)
        End Sub

        Public Sub Right(ByVal Speed As Integer) Implements Control.Right
            Data = Chr(PHOTOCELL_IR_ON_PRESET) & Chr(130) & Chr(ScaleSpeed(Speed))
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)

        End Sub
        Public Sub StopMic() Implements Control.StopMic
            ' A single byte, 147, with no wait for a reply. IrisOpen and IrisClose therefore
            ' return straight after sending it.
            Data = Chr(147)
            Send(Data)
        End Sub
        Public Sub ZoomIn() Implements Control.ZoomIn
            ' Single-byte zoom commands, 138 for in and 139 for out, each followed by a one-byte
            ' wait.
            Data = Chr(138)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)
        End Sub

        Public Sub ZoomOut() Implements Control.ZoomOut
            Data = Chr(139)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)

        End Sub

        Public Sub FocusNear() Implements Control.FocusNear
            ' Ticks the manual-focus radio before sending 135 (near) or 136 (far). SetupForm
            ' leaves that radio disabled, so the form shows manual mode only through code like
            ' this.
            AuxQuickStart.ManualFocusRadio.Checked = True
            Data = Chr(135)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)
        End Sub

        Public Sub FocusFar() Implements Control.FocusFar
            AuxQuickStart.ManualFocusRadio.Checked = True
            Data = Chr(136)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)
        End Sub

        Public Sub IrisOpen() Implements Control.IrisOpen
            ' Ticks the manual-iris radio, which SetupForm also leaves disabled, then sends 144
            ' here or 145 in IrisClose. It waits for one reply byte before the hold and the stop
            ' that follow.
            AuxQuickStart.ManualIrisRadio.Checked = True
            Data = Chr(144)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)
            Camset.Delay(MULTI_ALARM_PRESET) 'Hold the command for 50ms, then send the stop command
            StopMic()
        End Sub

        Public Sub IrisClose() Implements Control.IrisClose
            AuxQuickStart.ManualIrisRadio.Checked = True
            Data = Chr(145)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)
            Camset.Delay(MULTI_ALARM_PRESET) 'Hold the command for 50ms, then send the stop command
            StopMic()
        End Sub


        Public Sub AutoIris() Implements Control.AutoIris
            ' Two-byte frame 204, 8, sent before the radio is ticked and the wait begins.
            ' AutoFocus sends the identical frame.
            Data = Chr(AUTOHOME_PRESET1_PRESET) & Chr(8)
            Send(Data)
            AuxQuickStart.AutoFocusRadio.Checked = True
            WaitForResponse(Camset.DefaultWait, 1)
        End Sub

        Public Sub ManualIris() Implements Control.ManualIris
        End Sub
        Public Sub AutoFocus() Implements Control.AutoFocus
            Data = Chr(AUTOHOME_PRESET1_PRESET) & Chr(8)
            Send(Data)
            AuxQuickStart.AutoIrisRadio.Checked = True
            WaitForResponse(Camset.DefaultWait, 1)
        End Sub
        Public Sub ManualFocus() Implements Control.ManualFocus
        End Sub

        Public Sub Wiper() Implements Control.Wiper
            ' Wiper, Washer and IR share SendAuxCommand, which reads all three check boxes on
            ' every call.
            SendAuxCommand()
        End Sub
        Public Sub PTZScale() Implements Control.PTZScale
        End Sub
        Public Sub Washer() Implements Control.Washer
            SendAuxCommand()
        End Sub
        Public Sub IR() Implements Control.IR
            SendAuxCommand()
        End Sub
        Public Sub DigitalZoom() Implements Control.DigitalZoom
        End Sub
        Public Sub AutoPan() Implements Control.AutoPan
        End Sub
        Public Sub PanReverseOn() Implements Control.PanReverseOn
            ' Each On/Off pair sends its two reserved numbers through LearnPreset, here 194 and
            ' 195. The reverse, flip, wash-wipe, alarm, zoom, lowlight, photocell and IR methods
            ' that follow work the same way.
            LearnPreset(PAN_REVERSE_ON_PRESET)
        End Sub
        Public Sub PanReverseOff() Implements Control.PanReverseOff
            LearnPreset(PAN_REVERSE_OFF_PRESET)
        End Sub
        Public Sub TiltReverseOn() Implements Control.TiltReverseOn
            LearnPreset(TILT_REVERSE_ON_PRESET)
        End Sub
        Public Sub TiltReverseOff() Implements Control.TiltReverseOff
            LearnPreset(TILT_REVERSE_OFF_PRESET)
        End Sub
        Public Sub ImageFlipOn() Implements Control.ImageFlipOn
            LearnPreset(PICTURE_FLIP_MIRROR_ON_PRESET)
        End Sub
        Public Sub ImageFlipOff() Implements Control.ImageFlipOff
            LearnPreset(PICTURE_FLIP_MIRROR_OFF_PRESET)
        End Sub
        Public Sub WashWipeOn() Implements Control.WashWipeOn
            LearnPreset(WASHWIPE_ON_PRESET)
        End Sub
        Public Sub WashWipeOff() Implements Control.WashWipeOff
            LearnPreset(WASHWIPE_OFF_PRESET)
        End Sub
        Public Sub AutoAlarmOn() Implements Control.AutoAlarmOn
            LearnPreset(AUTO_ALARM_ON_PRESET)
        End Sub
        Public Sub AutoAlarmOff() Implements Control.AutoAlarmOff
            LearnPreset(AUTO_ALARM_OFF_PRESET)
        End Sub
        Public Sub MultiAlarmOn() Implements Control.MultiAlarmOn
            LearnPreset(MULTI_ALARM_ON_PRESET)
        End Sub
        Public Sub MultiAlarmOff() Implements Control.MultiAlarmOff
            LearnPreset(MULTI_ALARM_OFF_PRESET)
        End Sub
        Public Sub DigitalZoomOn() Implements Control.DigitalZoomOn
            ' Enable learns 210 and disable learns 209.
            LearnPreset(DIGITAL_ZOOM_ENABLE)
        End Sub
        Public Sub DigitalZoomOff() Implements Control.DigitalZoomOff
            LearnPreset(DIGITAL_ZOOM_DISABLE)
        End Sub
        Public Sub AutoLowlightOn() Implements Control.AutoLowlightOn
            LearnPreset(AUTO_LOWLIGHT_ON_PRESET)
        End Sub
        Public Sub AutoLowlightOff() Implements Control.AutoLowlightOff
            LearnPreset(AUTO_LOWLIGHT_OFF_PRESET)
        End Sub
        Public Sub AutoFlipOn() Implements Control.AutoFlipOn
            LearnPreset(AUTOFLIP_ON_PRESET)
        End Sub
        Public Sub AutoFlipOff() Implements Control.AutoFlipOff
            LearnPreset(AUTOFLIP_OFF_PRESET)
        End Sub
        Public Sub PhotocellIROn() Implements Control.PhotocellIROn
            LearnPreset(PHOTOCELL_IR_ON_PRESET)
        End Sub
        Public Sub PhotocellIROff() Implements Control.PhotocellIROff
            LearnPreset(PHOTOCELL_IR_OFF_PRESET)
        End Sub
        Public Sub CameraPowerOn() Implements Control.CameraPowerOn
        End Sub
        Public Sub CameraPowerOff() Implements Control.CameraPowerOff
        End Sub
        Public Sub AutoIROn() Implements Control.AutoIROn
            LearnPreset(AUTO_IR_ON_PRESET)
        End Sub
        Public Sub AutoIROff() Implements Control.AutoIROff
            LearnPreset(AUTO_IR_OFF_PRESET)
        End Sub
        Public Sub GetTempHumidity() Implements Control.GetTempHumidity
        End Sub
        Public Sub GetTimers() Implements Control.GetTimers
        End Sub
        Public Sub ClearStatistics() Implements Control.ClearStatistics
        End Sub
        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber
        End Sub
        Public Sub GetSerialNumber() Implements Control.GetSerialNumber
        End Sub
        Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
            ' AlarmNo 1 learns preset 50. There is no range check, so 0 gives 49.
            LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
        End Sub

        Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
        End Sub

        Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain
        End Sub

        Public Sub LearnWashPos() Implements Control.LearnWashPos
            LearnPreset(WASHWIPE_PRESET)
        End Sub
        Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos
            LearnPreset(AUTO_ALARM_GOTO_PRESET)
        End Sub
        Public Sub FindEndStops() Implements Control.FindEndStops
            LearnPreset(FIND_END_STOPS)
        End Sub
        Public Sub ShowBootMessage() Implements Control.ShowBootMessage
            ' Learns 99. Boot text that arrives as 0x0A, 0x0D and then text is collected by
            ' ReceiveData into Camset.BootMessage.
            LearnPreset(SHOW_STARTUP_MESS)
        End Sub

        Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
        End Sub
        Public Sub RecalibrateNow() Implements Control.RecalibrateNow
            LearnPreset(CAMERA_RECALIBRATE_PRESET)
        End Sub
        Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal
        End Sub

        Public Sub SSTopLeft() Implements Control.SSTopLeft
            ' The soft-stop corners are learns of 200 for top left and 201 for bottom right. The
            ' non-dwell corners below use 202 and 203.
            LearnPreset(SOFTLIMIT_TOP_LEFT_PRESET)
        End Sub
        Public Sub SSBottomRight() Implements Control.SSBottomRight
            LearnPreset(SOFTLIMIT_BOTTOM_RIGHT_PRESET)
        End Sub
        Public Sub NDZTopLeft() Implements Control.NDZTopLeft
            LearnPreset(NONDWELL_TOP_LEFT_PRESET)
        End Sub
        Public Sub NDZBottomRight() Implements Control.NDZBottomRight
            LearnPreset(NONDWELL_BOTTOM_RIGHT_PRESET)
        End Sub

        Public Sub PrivacyMasksOn() Implements Control.PrivacyMasksOn
            ' Privacy commands are learn frames with values from 221 to 235, for example masks on
            ' 232, masks off 233, crosshair show 226 and hide 225.
            LearnPreset(PRIVACY_REPLACE_ALL)
        End Sub
        Public Sub PrivacyMasksOff() Implements Control.PrivacyMasksOff
            LearnPreset(PRIVACY_UNCOVER_ALL)
        End Sub
        Public Sub PrivacyCrosshairOn() Implements Control.PrivacyCrosshairOn
            LearnPreset(PRIVACY_SHOW_CURSOR)
        End Sub
        Public Sub PrivacyCrosshairOff() Implements Control.PrivacyCrosshairOff
            LearnPreset(PRIVACY_HIDE_CURSOR)
        End Sub
        Public Sub PrivacyMaskWholeScreen() Implements Control.PrivacyMaskWholeScreen
            LearnPreset(PRIVACY_SET_WHOLE)
        End Sub

        Public Sub PrivacyClearWholeScreen() Implements Control.PrivacyClearWholeScreen
            LearnPreset(PRIVACY_CLEAR_WHOLE)
        End Sub
        Public Sub PrivacySetCrosshair() Implements Control.PrivacySetCrosshair
            LearnPreset(PRIVACY_SET_CURSOR)
        End Sub
        Public Sub PrivacySetMaskType() Implements Control.PrivacySetMaskType
            LearnPreset(PRIVACY_SET_STYLE)
        End Sub
        Public Sub PrivacySetMaskPixel() Implements Control.PrivacySetMaskPixel
            LearnPreset(PRIVACY_SET_CENTRAL)
        End Sub
        Public Sub PrivacyClearMaskPixel() Implements Control.PrivacyClearMaskPixel
            LearnPreset(PRIVACY_CLEAR_CENTRAL)
        End Sub
        Public Sub PrivacyShowMaskStyle() Implements Control.PrivacyShowMaskStyle
            LearnPreset(PRIVACY_SHOW_STYLE)
        End Sub
        Public Sub PrivacyHideMaskStyle() Implements Control.PrivacyHideMaskStyle
            LearnPreset(PRIVACY_HIDE_STYLE)
        End Sub
        Public Sub PrivacySave() Implements Control.PrivacySave
            LearnPreset(PRIVACY_SAVE_PARAMETER)
        End Sub
        Public Sub PrivacyLoadfactoryDefaults() Implements Control.PrivacyLoadfactoryDefaults
            LearnPreset(PRIVACY_INIT_PARAMETER)
        End Sub
        Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand
        End Sub

        Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions
        End Sub
        Public Sub ToggleCaptions() Implements Control.ToggleCaptions
        End Sub

        Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode
        End Sub

        Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation
        End Sub

        Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn
        End Sub
        Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff
        End Sub

        Public Sub DisplayMenu() Implements Control.DisplayMenu
            ' Menu and self-test use goto frames, with 85 and 86.
            GotoPreset(MENU_ON_PRESET)
        End Sub
        Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis
            GotoPreset(START_UP_TEST_PRESET)
        End Sub
        Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms
        End Sub
        Public Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms
        End Sub
        Public Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms
        End Sub
        Public Sub CancelCommsTest() Implements Control.CancelCommsTest
            TestCancelled = True
        End Sub
        Public Sub DetectMics() Implements Control.DetectMics
        End Sub
        Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm
        End Sub
        Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm
        End Sub
        Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel
        End Sub

        Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour
            ' Tours 1 to 4 go to presets 93 to 96. Any other number sends nothing and shows no
            ' message.
            If (TourNumber >= 1) And (TourNumber <= 4) Then
                GotoPreset(PRESET_TOUR_1_START_PRESET + TourNumber - 1)
            End If
        End Sub
        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
            ' Sends one byte, 176 + TourNumber - 1 (tour 1 gives 176, tour 3 gives 178), with no
            ' reply wait. Only the upper bound is checked, so 0 gives 175.
            If TourNumber <= 3 Then
                Data = Chr(176 + TourNumber - 1)
                Send(Data)
            Else
                MsgBox("Tour number is not valid.  Only 3 tours are available", MsgBoxStyle.OkOnly, "Info")
            End If
        End Sub
        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour
        End Sub
        Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
            If TourNumber <= 3 Then
                ' Record start is 160 + TourNumber - 1, so tours 1 to 3 give 160 to 162, and 0
                ' gives 159. Numbers above 3 show the message instead.
                Data = Chr(160 + TourNumber - 1)
                Send(Data)
            Else
                MsgBox("Tour number is not valid.  Only 3 tours are available", MsgBoxStyle.OkOnly, "Info")
            End If
        End Sub
        Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
            ' Sends 163 whatever TourNumber is.
            Data = Chr(163)
            Send(Data)
        End Sub
        Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
        End Sub
        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
            Dim Response As MsgBoxResult
            ' Returns False only when the user cancels the zero-address warning. Otherwise it
            ' sends the frame and returns True without waiting for a reply.
            ChangeAddress = False
            If NewAddress = 0 Then
                Response = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", _
                MsgBoxStyle.OkCancel, "Info")
                If Response = MsgBoxResult.Cancel Then
                    Exit Function
                End If
            End If
            ' 254 is the largest address accepted. Anything above it is replaced by 1, in both the
            ' frame and the NewAddress box, before sending.
            If NewAddress > 254 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = 1
                MsgBox("Address value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")
            End If

            'Send new address with camera command preset and number of bytes = 4
            Data = Chr(CAMERA_COMMAND_PRESET1) & Chr(4) & Chr(NewAddress)
            Send(Data)
            ChangeAddress = True
        End Function

        'response = 0xA then 0x0D
        Public Sub ResetMic() Implements Control.ResetMic
            'Send reset command as a preset, preset number 9 (Tab)
            Data = Chr(AUTOHOME_PRESET1_PRESET) & Chr(9)
            ' Sent with no wait. The reply 0x0A, 0x0D is what ReceiveData reads as the start of
            ' boot text, so any text that follows lands in the boot box.
            Send(Data)
        End Sub

        Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults
        End Sub

        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms
            Dim Combined As Byte = 0

            ' Header 240 then 5, followed by the packed byte built below.
            Data = Chr(CAMERA_COMMAND_PRESET1) & Chr(5)

            ' Packs protocol and baud into one byte: the protocol code 1 to 10 sits in the low
            ' bits and the baud rate as a multiple of 32 in the top three bits. For example,
            ' "Pelco D" (3) at "9600" (128) gives 131. Unknown protocol or baud text adds 0, so
            ' "FV" with an unknown rate sends 1.
            Select Case Protocol
                Case "FV"
                    Combined = 1
                Case "Bosch"
                    Combined = 2
                Case "Pelco D"
                    Combined = 3
                Case "Pelco P"
                    Combined = 4
                Case "VCL"
                    Combined = 5
                Case "AD"
                    Combined = 6
                Case "Kalatel"
                    Combined = 7
                Case "Panasonic"
                    Combined = 8
                Case "Vicon"
                    Combined = 9
                Case "Photoscan"
                    Combined = 10
            End Select

            ' Baud steps of 32 never collide with protocol codes, which stay below 32. The largest
            ' byte is "Photoscan" at "38400", 10 + 192 = 202.
            Select Case BaudRate
                Case "1200"
                    Combined += 32
                Case "2400"
                    Combined += 64
                Case "4800"
                    Combined += 96
                Case "9600"
                    Combined += 128
                Case "19200"
                    Combined += 160
                Case "38400"
                    Combined += 192
                Case Else
                    Combined += 0
            End Select

            Data &= Chr(Combined)
            Send(Data)
            ' No reply is read. The lists are set to the requested values after the delay whether
            ' or not the unit answered.
            Camset.Delay(500)

            'Update Camset box and lists
            Camset.CamsetBaudRateList.SelectedItem = BaudRate
            Camset.ProtocolList.SelectedItem = Protocol

        End Sub
        Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM
        End Sub
        Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM
        End Sub
        Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter
        End Sub
        Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter
        End Sub
        Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain
        End Sub
        Public Sub ThermalLowGain() Implements Control.ThermalLowGain
        End Sub
        Public Sub ThermalHighGain() Implements Control.ThermalHighGain
        End Sub
        Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn
        End Sub
        Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff
        End Sub
        Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto
        End Sub
        Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual
        End Sub
        Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram
        End Sub
        Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear
        End Sub
        Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright
        End Sub
        Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright
        End Sub
        Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual
        End Sub
        Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic
        End Sub
        Public Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot
        End Sub
        Public Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot
        End Sub
        Public Sub ThermalColourFusion() Implements Control.ThermalColourFusion
        End Sub
        Public Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1
        End Sub
        Public Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2
        End Sub
        Public Sub ThermalColourColour1() Implements Control.ThermalColourColour1
        End Sub
        Public Sub ThermalColourColour2() Implements Control.ThermalColourColour2
        End Sub
        Public Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire
        End Sub
        Public Sub ThermalColourSepia() Implements Control.ThermalColourSepia
        End Sub
        Public Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow
        End Sub
        Public Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow
        End Sub
        Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast
        End Sub
        Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness
        End Sub
        Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC
        End Sub
        Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod
        End Sub
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
            ' Parses hex pairs separated by any other character, and each run of digits and
            ' letters A to F must be exactly two long. For example, "A0 01 FF" gives the bytes
            ' 0xA0, 0x01, 0xFF, to which Send adds the address and check byte. An empty command,
            ' two separators in a row, a leading or trailing separator, or a run of three digits
            ' shows the format message and sends nothing.
            Dim Index As Integer
            Dim TempString As String = Nothing
            Data = Nothing

            For Index = 1 To Len(Command)
                ' IsNumeric on one character accepts a digit, and letters must match the pattern
                ' [A-F].
                If (IsNumeric(Mid(Command, Index, 1))) Or (Mid(Command, Index, 1) Like "[A-F]") Then
                    TempString = TempString & Mid(Command, Index, 1)
                Else
                    ' A separator ends the current run. Anything other than two characters in that
                    ' run aborts the whole command.
                    If (Len(TempString)) <> 2 Then
                        MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                        Exit Sub
                    Else
                        ' Val with the &H prefix reads the pair as hex, so "1F" becomes 31.
                        Data = Data & Chr(Val("&H" + TempString))
                        TempString = Nothing
                    End If
                End If
            Next
            ' The last pair has no separator after it, so it is checked and added here.
            If (Len(TempString)) <> 2 Then
                MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
            Else
                Data = Data & Chr(Val("&H" + TempString))
                'Note - direct format shouldn't have a checksum in the command, since one is automatically added by send
                TempString = Nothing
                Send(Data)
            End If
        End Sub

        ''' <summary>
        ''' Sets Enabled, Visible, Checked and Text on controls across the shared forms and rebuilds
        ''' the baud list for this model. No frame is built or sent here. The changes run between
        ''' turning Camset.EnableListChanges off and turning it back on at the end.
        ''' </summary>
        Public Sub SetupForm() Implements Control.SetupForm
            'setup comm port for 4800 Baud, no parity , 8 data bits and 1 stop bit.
            Camset.EnableListChanges = False
            ' The 4800 here matches the rate preselected in the baud list further down.
            Camset.SetupCommPort(4800, IO.Ports.Parity.None, 8, 1)

            Camset.ConfigureMicCommsButton.Enabled = True
            SettingsControl.SSBottomRightButton.Enabled = True
            SettingsControl.SSTopLeftButton.Enabled = True
            SettingsControl.ClearSoftStopsButton.Enabled = True

            SettingsControl.ClearNonDwellButton.Enabled = False
            SettingsControl.NDZBottomRightButton.Enabled = False
            SettingsControl.NDZTopLeftButton.Enabled = False

            ' Preset, tour start and pattern record controls are enabled, while the controls for
            ' editing individual tour points stay disabled.
            PresetsTours.StartTourButton.Enabled = True
            PresetsTours.PresetTourNumberText.Enabled = True

            PresetsTours.TourMethod2DwellText.Enabled = False
            PresetsTours.TourMethod2SpeedText.Enabled = False
            PresetsTours.TourMethod2PresetText.Enabled = False

            PresetsTours.StopRecordingTourButton.Enabled = True
            PresetsTours.AddTourPointButton.Enabled = False
            PresetsTours.StartRecordingTourButton.Enabled = True
            PresetsTours.SetTourButton.Enabled = False
            PresetsTours.TourMethod1DwellText.Enabled = False
            PresetsTours.TourMethod1PresetText.Enabled = False
            PresetsTours.LearnAllPresetsButton.Enabled = True
            PresetsTours.PresetNumberButton.Enabled = True
            PresetsTours.GotoPresetButton.Enabled = True
            PresetsTours.LearnPresetButton.Enabled = True
            PresetsTours.PresetNumberText.Enabled = True

            MicSettings.MicBaudRateList.Enabled = True

            CamsetSettings.TwoWire.Enabled = False
            CamsetSettings.HalfDuplex.Enabled = False
            CamsetSettings.FourWire.Enabled = False

            AuxQuickStart.MenuButton.Enabled = True

            PTZControls.UpButton.Enabled = True
            PTZControls.ZoomOutButton.Enabled = True
            PTZControls.ZoomInButton.Enabled = True

            AuxQuickStart.OnScreenDataCheck.Enabled = False
            AuxQuickStart.AutoPanCheck.Enabled = False

            AuxQuickStart.DZCheck.Enabled = False
            AuxQuickStart.IRCheck.Enabled = True
            AuxQuickStart.WasherCheck.Enabled = True
            AuxQuickStart.WiperCheck.Enabled = True
            AuxQuickStart.PTZScaleCheck.Enabled = False
            AuxQuickStart.SlowZoomCheck.Enabled = False
            AuxQuickStart.AutoFocusRadio.Enabled = True
            AuxQuickStart.FocusFarButton.Enabled = True
            AuxQuickStart.FocusNearButton.Enabled = True
            AuxQuickStart.ManualFocusRadio.Enabled = False
            AuxQuickStart.IrisControls.Enabled = True
            AuxQuickStart.IrisCloseButton.Enabled = True
            AuxQuickStart.IrisOpenButton.Enabled = True
            AuxQuickStart.ManualIrisRadio.Enabled = False
            AuxQuickStart.AutoIrisRadio.Enabled = True
            PTZControls.SpeedTrackBar.Enabled = True
            PTZControls.StopButton.Enabled = True
            PTZControls.DownButton.Enabled = True
            PTZControls.RightButton.Enabled = True
            PTZControls.LeftButton.Enabled = True

            Camset.ResetUniversalCamSetToolStripMenuItem.Enabled = True
            Camset.ShowBootMessageToolStripMenuItem.Enabled = True
            Camset.RunSelfDiagnosisToolStripMenuItem.Enabled = True
            Camset.ResetMICToolStripMenuItem.Enabled = True

            MicSettings.NewAddress.Enabled = True
            Camset.CurrentAddress.Enabled = True

            ' The site controls are hidden rather than disabled.
            Camset.SiteText.Visible = False
            Camset.SiteLabel.Visible = False
            Camset.CamsetBaudRateList.Enabled = True
            ' Cleared first so that calling SetupForm again does not duplicate entries. The six
            ' rates are exactly the ones SetMicComms encodes with a non-zero baud field.
            Camset.CamsetBaudRateList.Items.Clear()
            Camset.CamsetBaudRateList.Items.Add("1200")
            Camset.CamsetBaudRateList.Items.Add("2400")
            Camset.CamsetBaudRateList.Items.Add("4800")
            Camset.CamsetBaudRateList.Items.Add("9600")
            Camset.CamsetBaudRateList.Items.Add("19200")
            Camset.CamsetBaudRateList.Items.Add("38400")
            Camset.CamsetBaudRateList.SelectedItem = "4800"

            PresetsTours.PlayTourButton.Enabled = True
            PresetsTours.PatternTourNumberText.Enabled = True
            MicSettings.MicProtocolList.Enabled = True
            AuxQuickStart.AuxValueText.Enabled = False
            AuxQuickStart.AuxOnButton.Enabled = False
            AuxQuickStart.AuxOffButton.Enabled = False 'AD500

            SettingsCamera.ApplyLensRecalButton.Enabled = False
            SettingsCamera.LensRecalPeriodText.Enabled = False
            SettingsCamera.LensRecalInactivityText.Enabled = False
            SettingsCamera.RecalibrateNowButton.Enabled = False

            ' The pan, tilt and image-flip "on" radios get the caption "On" here, and their "off"
            ' partners are made visible.
            SettingsControl.PanReverseOffRadio.Enabled = True
            SettingsControl.PanReverseOnRadio.Enabled = True
            SettingsControl.PanReverseOnRadio.Text = "On"
            SettingsControl.PanReverseOffRadio.Visible = True
            SettingsControl.TiltReverseOffRadio.Enabled = True
            SettingsControl.TiltReverseOffRadio.Visible = True
            SettingsControl.TiltReverseOnRadio.Enabled = True
            SettingsControl.TiltReverseOnRadio.Text = "On"
            SettingsIRLowlight.AutoLowlightOffRadio.Enabled = True
            SettingsIRLowlight.AutoLowlightOnRadio.Enabled = True
            SettingsControl.ImageFlipOffRadio.Enabled = True
            SettingsControl.ImageFlipOnRadio.Enabled = True
            SettingsControl.ImageFlipOffRadio.Visible = True
            SettingsControl.ImageFlipOnRadio.Text = "On"
            SettingsControl.WashwipeOffRadio.Enabled = True
            SettingsControl.WashwipeOnRadio.Enabled = True
            SettingsAlarm.AutoAlarmOffRadio.Enabled = True
            SettingsAlarm.AutoAlarmOnRadio.Enabled = True
            SettingsCamera.DigitalZoomOffRadio.Enabled = True
            SettingsCamera.DigitalZoomOnRadio.Enabled = True
            SettingsAlarm.MultiAlarmOffRadio.Enabled = True
            SettingsAlarm.MultiAlarmOnRadio.Enabled = True
            SettingsControl.AutoFlipOffRadio.Enabled = True
            SettingsControl.AutoFlipOnRadio.Enabled = True

            SettingsControl.EFlipOffRadio.Enabled = True
            SettingsControl.EFlipOnRadio.Enabled = True

            SettingsIRLowlight.PhotocellIROffRadio.Enabled = True
            SettingsIRLowlight.PhotocellIROnRadio.Enabled = True
            SettingsIRLowlight.AutoIROffRadio.Enabled = True
            SettingsIRLowlight.AutoIROnRadio.Enabled = True
            SettingsCamera.CameraPowerOffRadio.Enabled = False
            SettingsCamera.CameraPowerOnRadio.Enabled = False
            SettingsIRLowlight.MaxGainList.Enabled = False
            SettingsIRLowlight.MinShutterList.Enabled = False
            DefaultLoader.LoadFactoryDefaults.Enabled = False
            SettingsControl.FindEndStopsButton.Enabled = True
            SettingsAlarm.LearnAlarmPosButton.Enabled = True
            SettingsControl.LearnWashPosButton.Enabled = True
            ' Alarm positions 1 to 8 are enabled and 9 to 12 disabled. LearnMultiAlarmPos maps 1
            ' to 8 onto presets 50 to 57.
            SettingsAlarm.MultiAlarmPos2.Enabled = True
            SettingsAlarm.MultiAlarmPos1.Enabled = True
            SettingsAlarm.MultiAlarmPos3.Enabled = True
            SettingsAlarm.MultiAlarmPos4.Enabled = True
            SettingsAlarm.MultiAlarmPos5.Enabled = True
            SettingsAlarm.MultiAlarmPos6.Enabled = True
            SettingsAlarm.MultiAlarmPos12.Enabled = False
            SettingsAlarm.MultiAlarmPos7.Enabled = True
            SettingsAlarm.MultiAlarmPos11.Enabled = False
            SettingsAlarm.MultiAlarmPos8.Enabled = True
            SettingsAlarm.MultiAlarmPos10.Enabled = False
            SettingsAlarm.MultiAlarmPos9.Enabled = False
            SettingsAlarm.SetAlarmRelaysButton.Enabled = False

            SettingsAlarm.ReArm60Radio.Enabled = False
            SettingsAlarm.ReArm10Radio.Enabled = False
            SettingsAlarm.ReArm5Radio.Enabled = False
            SettingsAlarm.ReArm1Radio.Enabled = False

            SettingsAlarm.Relay2NormClosedRadio.Enabled = False
            SettingsAlarm.Relay2NormOpenRadio.Enabled = False
            SettingsAlarm.Relay1NormClosedRadio.Enabled = False
            SettingsAlarm.Relay1NormOpenRadio.Enabled = False


            SettingsAlarm.Relay2Alarms1to8Radio.Enabled = False
            SettingsAlarm.Relay2Alarms5to8Radio.Enabled = False
            SettingsAlarm.Relay1Alarms1to8Radio.Enabled = False
            SettingsAlarm.Relay1Alarms1to4Radio.Enabled = False

            SettingsControl.AutoHomeOffRadio.Enabled = True
            SettingsControl.HomeToTourRadio.Enabled = True
            SettingsControl.HomeToPatternRadio.Enabled = True
            SettingsControl.HomeToPresetRadio.Enabled = True

            SettingsControl.SetHomeTimeButton.Enabled = False
            SettingsControl.HomeSecondsText.Enabled = False
            SettingsControl.HomeMinutesText.Enabled = False
            DefaultLoader.GetMicSettings.Enabled = False
            DefaultLoader.SetCurrentSettingsToMicButton.Enabled = True
            DefaultLoader.LoadDefaultsFromFileButton.Enabled = True
            DefaultLoader.SaveDefaultsButton.Enabled = True

            DefaultLoader.SetCurrentSettingsToMultipleMICsButton.Enabled = True

            'The following are generic, infrastructure option controls (same on all cams)
            SettingsControl.LearnHomePositionButton.Enabled = False


            SettingsIRLowlight.IRIlluminationOnRadio.Enabled = True
            SettingsIRLowlight.IRIlluminationOffRadio.Enabled = True


            MotorTestMain.MotorTestClearButton.Enabled = False
            MotorTestPTZ.MotorTestGoPreset2Button.Enabled = False
            MotorTestPTZ.MotorTestGoPreset1Button.Enabled = False
            MotorTestPTZ.LatchPTZCheckbox.Enabled = False

            MotorTestMain.PSULevelLabel.Enabled = False
            MotorTestSettings.MotorTest6EControlCardRadio.Enabled = False
            MotorTestSettings.MotorTest6ControlCardRadio.Enabled = False

            MotorTestPTZ.MotorTestPreset2Button.Enabled = False
            MotorTestPTZ.MotorTestPreset1Button.Enabled = False
            MotorTestPTZ.MotorTestUpButton.Enabled = False
            MotorTestPTZ.MotorTestSpeedTrackBar.Enabled = False
            MotorTestPTZ.MotorTestStopButton.Enabled = False
            MotorTestPTZ.MotorTestDownButton.Enabled = False
            MotorTestPTZ.MotorTestRightButton.Enabled = False
            MotorTestPTZ.MotorTestLeftButton.Enabled = False

            MotorTestMain.MotorTestStopTestButton.Enabled = False
            MotorTestMain.MotorTestStartButton.Enabled = False
            MotorTestMain.MotorTestSaveData.Enabled = False
            MotorTestMain.MotorTestResetMeasurementsButton.Enabled = False

            MotorTestSettings.MotorTestTracesCheckAverageTiltPWM.Enabled = False
            MotorTestSettings.MotorTestTracesCheckAveragePanPWM.Enabled = False
            MotorTestSettings.MotorTestTracesCheckMaxPanPWM.Enabled = False
            MotorTestSettings.MotorTestTracesCheckMaxTiltPWM.Enabled = False
            MotorTestSettings.MotorTestTracesCheckMinPanPWM.Enabled = False
            MotorTestSettings.MotorTestTracesCheckMinTiltPWM.Enabled = False
            MotorTestSettings.MotorTestTracesCheckPanPosition.Enabled = False
            MotorTestSettings.MotorTestTracesCheckPanPWM.Enabled = False
            MotorTestSettings.MotorTestTracesCheckPSULevel.Enabled = False
            MotorTestSettings.MotorTestTracesCheckTiltPosition.Enabled = False
            MotorTestSettings.MotorTestTracesCheckTiltPWM.Enabled = False

            ' The auto radio is checked before both radios are disabled, so the analyser form
            ' shows a fixed mode.
            RotationAnalyser.TestModeAutoRadio.Checked = True
            RotationAnalyser.TestModeAutoRadio.Enabled = False
            RotationAnalyser.TestModeManualRadio.Enabled = False

            RotationAnalyser.RotationAnalyserStart.Enabled = False
            RotationAnalyser.RotationAnalyserStop.Enabled = False

            SettingsCaptions.ToggleCaptionModeButton.Enabled = False
            SettingsCaptions.SetPresetCapButton.Enabled = False
            SettingsCaptions.PresetCaptionNoText.Enabled = False
            SettingsCaptions.SetAllPresetCapButton.Enabled = False
            SettingsCaptions.ClearAllPresetCapButton.Enabled = False
            SettingsCaptions.SetSectorInfoButton.Enabled = False
            SettingsCaptions.SectorEndText.Enabled = False
            SettingsCaptions.SectorStartText.Enabled = False
            SettingsCaptions.SectorNoText.Enabled = False

            SettingsCaptions.SectorCaptionsBasicSetup.Enabled = False

            SettingsCaptions.ToggleCaptionsButton.Enabled = False
            SettingsCaptions.SetDefaultCapButton.Enabled = False

            SettingsCaptions.CaptionColourBlueRadio.Enabled = False
            SettingsCaptions.CaptionColourGreenRadio.Enabled = False
            SettingsCaptions.CaptionColourCyanRadio.Enabled = False
            SettingsCaptions.CaptionColourRedRadio.Enabled = False
            SettingsCaptions.CaptionColourPurpleRadio.Enabled = False
            SettingsCaptions.CaptionColourYellowRadio.Enabled = False
            SettingsCaptions.CaptionColourWhiteRadio.Enabled = False

            SettingsCaptions.CaptionLocationBottomRightRadio.Enabled = False
            SettingsCaptions.CaptionLocationBottomMiddleRadio.Enabled = False
            SettingsCaptions.CaptionLocationBottomLeftRadio.Enabled = False
            SettingsCaptions.CaptionLocationCentreRightRadio.Enabled = False
            SettingsCaptions.CaptionLocationCentreMiddleRadio.Enabled = False
            SettingsCaptions.CaptionLocationCentreLeftRadio.Enabled = False
            SettingsCaptions.CaptionLocationTopRightRadio.Enabled = False
            SettingsCaptions.CaptionLocationTopMiddleRadio.Enabled = False
            SettingsCaptions.CaptionLocationTopLeftRadio.Enabled = False
            SettingsCaptions.CaptionText.Enabled = False

            Privacy3Calibration.PrivacyBasicCalEighteenNTSCButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalEighteenPALButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalThirtySixNTSCButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalThirtySixPALButton.Enabled = False
            Privacy3Calibration.PrivacyLegacyBasicCalibrationButton.Enabled = False

            SettingsPrivacy.PrivacySaveButton.Enabled = True
            PrivacyDirectCommands.PrivacySendCommandButton.Enabled = False

            PrivacyDirectCommands.PrivacyCommandByte2Text.Enabled = False
            PrivacyDirectCommands.PrivacyCommandByte1Text.Enabled = False

            Privacy3Calibration.PrivacyZoomAlignDownButton.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignRightButton.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignLeftButton.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignUpButton.Enabled = False


            SettingsPrivacy.PrivacyInvertedIRRadioButton.Enabled = False
            SettingsPrivacy.PrivacyInvertedRadioButton.Enabled = False
            ' Upright and canted privacy configurations are enabled here, and inverted and
            ' inverted-IR are disabled.
            SettingsPrivacy.PrivacyCantedRadioButton.Enabled = True
            SettingsPrivacy.PrivacyUprightRadioButton.Enabled = True

            Privacy3Calibration.PrivacyBasicCalEighteenNTSCButton.Enabled = False
            SettingsPrivacy.PrivacyMasksOnButton.Enabled = True
            SettingsPrivacy.PrivacySetMaskTypeButton.Enabled = True
            SettingsPrivacy.PrivacyHideMaskStyleButton.Enabled = True
            SettingsPrivacy.PrivacySetCrossHairButton.Enabled = True
            SettingsPrivacy.PrivacyMasksOffButton.Enabled = True
            SettingsPrivacy.PrivacyShowMaskStyleButton.Enabled = True
            SettingsPrivacy.PrivacyMaskWholeButton.Enabled = True
            SettingsPrivacy.PrivacyClearPixelButton.Enabled = True
            SettingsPrivacy.PrivacyClearWholeButton.Enabled = True
            SettingsPrivacy.PrivacySetPixelButton.Enabled = True
            SettingsPrivacy.PrivacyCrosshairOnButton.Enabled = True
            SettingsPrivacy.PrivacyCrosshairOffButton.Enabled = True
            Privacy3Calibration.PrivacyVerticalBendLessButton.Enabled = False
            Privacy3Calibration.PrivacyVerticalBendMoreButton.Enabled = False
            Privacy3Calibration.PrivacyPanSpeedFasterButton.Enabled = False
            Privacy3Calibration.PrivacyPanSpeedSlowerButton.Enabled = False
            Privacy3Calibration.PrivacyLoadFactoryDefaultsButton.Enabled = False

            Privacy4Calibration.Privacy4CalibrationButton.Enabled = False
            SettingsPrivacy.Privacy4EraseAllMasksButton.Enabled = False
            PrivacyDirectCommands.Privacy4ExtendedCommandButton.Enabled = False
            PrivacyDirectCommands.Privacy4ExtendedCommandByte1Text.Enabled = False
            PrivacyDirectCommands.Privacy4ExtendedCommandByte2Text.Enabled = False
            PrivacyDirectCommands.Privacy4ExtendedCommandByte3Text.Enabled = False
            PrivacyDirectCommands.Privacy4ExtendedCommandByte4Text.Enabled = False
            PrivacyDirectCommands.Privacy4GeneralCommandButton.Enabled = False
            PrivacyDirectCommands.Privacy4GeneralCommandByte1Text.Enabled = False
            PrivacyDirectCommands.Privacy4GeneralCommandByte2Text.Enabled = False
            SettingsPrivacy.Privacy4PanOffsetLeftLSBButton.Enabled = False
            SettingsPrivacy.Privacy4PanOffsetLeftMSBButton.Enabled = False
            SettingsPrivacy.Privacy4PanOffsetRightLSBButton.Enabled = False
            SettingsPrivacy.Privacy4PanOffsetRightMSBButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationDownLargeButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationDownSmallButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationUpLargeButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationUpSmallButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationValueByte1Text.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationValueByte2Text.Enabled = False
            Privacy4Calibration.Privacy4ParameterCallibrationSettingCombo.Enabled = False

            SettingsPrivacy.PrivacyDownloadMaskDataButton.Enabled = False
            SettingsPrivacy.PrivacyUploadMaskDataButton.Enabled = False
            SettingsPrivacy.PrivacyZoneCopierProgressBar.Enabled = False

            CommsTesting.CancelCommsTestButton.Enabled = False
            CommsTesting.CommsTestResults2Text.Enabled = False
            CommsTesting.DetectAllMicsButton.Enabled = False
            CommsTesting.CommsTestResultsText.Enabled = False
            CommsTesting.CommsTestButton.Enabled = False
            CommsTesting.AlarmCommsTestRadio.Enabled = False
            CommsTesting.CamCommsTestRadio.Enabled = False
            CommsTesting.MicCommsTestRadio.Enabled = False
            CommsTesting.CommsTestRepsText.Enabled = False

            ' Data monitor and direct-command controls stay enabled, and the direct command goes
            ' through SendDirectCommand.
            DataMonitor.TimeStampCheck.Enabled = True
            DataMonitor.DisplayASCIICheck.Enabled = True
            DataMonitor.CommsTimeCheck.Enabled = True
            DataMonitor.ClearCommsButton.Enabled = True
            DataMonitor.SaveCommsButton.Enabled = True
            DataMonitor.LogCommsCheck.Enabled = True
            DataMonitor.LineBreakAfterCharacterText.Enabled = True
            DataMonitor.LineBreakBeforeCharacterText.Enabled = True

            DirectCommand.SendDirectCommandButton.Enabled = True
            DirectCommand.DirectCommandtext.Enabled = True

            TemperatureTimers.ClearStatsButton.Enabled = False

            SettingsSerialNumber.ReadSerialNoButton.Enabled = False
            SettingsSerialNumber.ApplySerialNoButton.Enabled = False
            SettingsSerialNumber.SerialNoText.Enabled = False

            EEPROMCopier.UploadEEPROMButton.Enabled = False
            EEPROMCopier.DownloadEEPROMButton.Enabled = False

            TemperatureTimers.IRS.Enabled = False
            TemperatureTimers.IRM.Enabled = False
            TemperatureTimers.IRH.Enabled = False
            TemperatureTimers.IRD.Enabled = False
            TemperatureTimers.IRW.Enabled = False
            TemperatureTimers.WipingS.Enabled = False
            TemperatureTimers.StationaryS.Enabled = False
            TemperatureTimers.WipingM.Enabled = False
            TemperatureTimers.WipingH.Enabled = False
            TemperatureTimers.StationaryM.Enabled = False
            TemperatureTimers.StationaryH.Enabled = False
            TemperatureTimers.WipingD.Enabled = False
            TemperatureTimers.WipingW.Enabled = False
            TemperatureTimers.StationaryD.Enabled = False
            TemperatureTimers.StationaryW.Enabled = False
            TemperatureTimers.TiltingS.Enabled = False
            TemperatureTimers.PanningS.Enabled = False
            TemperatureTimers.TiltingM.Enabled = False
            TemperatureTimers.TiltingH.Enabled = False
            TemperatureTimers.PanningM.Enabled = False
            TemperatureTimers.PanningH.Enabled = False
            TemperatureTimers.TiltingD.Enabled = False
            TemperatureTimers.TiltingW.Enabled = False
            TemperatureTimers.PanningD.Enabled = False
            TemperatureTimers.PanningW.Enabled = False
            TemperatureTimers.OnTourS.Enabled = False
            TemperatureTimers.SinceBuiltS.Enabled = False
            TemperatureTimers.OnTourM.Enabled = False
            TemperatureTimers.OnTourH.Enabled = False
            TemperatureTimers.SinceBuiltM.Enabled = False
            TemperatureTimers.SinceBuiltH.Enabled = False
            TemperatureTimers.OnTourD.Enabled = False
            TemperatureTimers.OnTourW.Enabled = False
            TemperatureTimers.SinceBuiltD.Enabled = False
            TemperatureTimers.SinceBuiltW.Enabled = False
            TemperatureTimers.GetTimersButton.Enabled = False
            TemperatureTimers.MaxHumidityLabel.Enabled = False
            TemperatureTimers.MinHumidityLabel.Enabled = False
            TemperatureTimers.CurrentHumidityLabel.Enabled = False
            TemperatureTimers.MaxTempLabel.Enabled = False
            TemperatureTimers.MinTempLabel.Enabled = False
            TemperatureTimers.CurrentTempLabel.Enabled = False
            TemperatureTimers.GetTemperatureButton.Enabled = False

            ReMapPelcoAux.ReMapAuxDefaultButton.Enabled = False
            ReMapPelcoAux.ReMapAuxSetButton.Enabled = False
            ReMapPelcoAux.ReMapAuxFunctionList.Enabled = False
            ReMapPelcoAux.ReMapAuxNumberList.Enabled = False

            BrushedMotorParams.BrushedParamsStallRadio.Enabled = False
            BrushedMotorParams.BrushedParamsMinPresetRadio.Enabled = False
            BrushedMotorParams.BrushedParamsMinManualRadio.Enabled = False
            BrushedMotorParams.BrushedParamsMaxSpeedRadio.Enabled = False
            BrushedMotorParams.BrushedParamsDefaultButton.Enabled = False
            BrushedMotorParams.BrushedParamsSetButton.Enabled = False
            BrushedMotorParams.BrushedParamsValueText.Enabled = False

            SettingsThermal.ThermalBrightnessButton.Enabled = False
            SettingsThermal.ThermalBrightnessText.Enabled = False
            SettingsThermal.ThermalContrastButton.Enabled = False
            SettingsThermal.ThermalContrastText.Enabled = False
            SettingsThermal.ThermalAGCLogarithmicRadio.Enabled = False
            SettingsThermal.ThermalAGCLinearRadio.Enabled = False
            SettingsThermal.ThermalAGCManualRadio.Enabled = False
            SettingsThermal.ThermalAGCAutoBrightRadio.Enabled = False
            SettingsThermal.ThermalAGCOnceBrightRadio.Enabled = False
            SettingsThermal.ThermalAGCHistogramRadio.Enabled = False
            SettingsThermal.ThermalColourIceFireRadio.Enabled = False
            SettingsThermal.ThermalColourColour2Radio.Enabled = False
            SettingsThermal.ThermalColourColour1Radio.Enabled = False
            SettingsThermal.ThermalColourSepiaRadio.Enabled = False
            SettingsThermal.ThermalColourIronBow2Radio.Enabled = False
            SettingsThermal.ThermalColourIronBow1Radio.Enabled = False
            SettingsThermal.ThermalColourGlowBowRadio.Enabled = False
            SettingsThermal.ThermalColourRainbowRadio.Enabled = False
            SettingsThermal.ThermalColourFusionRadio.Enabled = False
            SettingsThermal.ThermalColourBlackHotRadio.Enabled = False
            SettingsThermal.ThermalColourWhiteHotRadio.Enabled = False
            SettingsThermal.ThermalCloseShutterRadio.Enabled = False
            SettingsThermal.ThermalOpenShutterRadio.Enabled = False
            SettingsThermal.ThermalGainModeHighRadio.Enabled = False
            SettingsThermal.ThermalGainModeLowRadio.Enabled = False
            SettingsThermal.ThermalGainModeAutoRadio.Enabled = False
            SettingsThermal.ThermalImageFlipOffRadio.Enabled = False
            SettingsThermal.ThermalImageFlipOnRadio.Enabled = False
            SettingsThermal.ThermalPerformManualFFCButton.Enabled = False

            SettingsSonySet.SonySetCommand1List.Enabled = False
            SettingsSonySet.SonySetValue6Text.Enabled = False
            SettingsSonySet.SonySetValue7Text.Enabled = False
            SettingsSonySet.SonySetValue5Text.Enabled = False
            SettingsSonySet.SonySetValue8Text.Enabled = False
            SettingsSonySet.SonySetValue4Text.Enabled = False
            SettingsSonySet.SonySetValue9Text.Enabled = False
            SettingsSonySet.SonySetValue3Text.Enabled = False
            SettingsSonySet.SonySetValue10Text.Enabled = False
            SettingsSonySet.SonySetValue2Text.Enabled = False
            SettingsSonySet.SonySetOption7List.Enabled = False
            SettingsSonySet.SonySetOption1List.Enabled = False
            SettingsSonySet.SonySetValue1Text.Enabled = False
            SettingsSonySet.SonySetOption2List.Enabled = False
            SettingsSonySet.SonySetOption3List.Enabled = False
            SettingsSonySet.SonySetCommand10List.Enabled = False
            SettingsSonySet.SonySetOption4List.Enabled = False
            SettingsSonySet.SonySetCommand9List.Enabled = False
            SettingsSonySet.SonySetOption5List.Enabled = False
            SettingsSonySet.SonySetCommand8List.Enabled = False
            SettingsSonySet.SonySetOption6List.Enabled = False
            SettingsSonySet.SonySetCommand6List.Enabled = False
            SettingsSonySet.SonySetOption8List.Enabled = False
            SettingsSonySet.SonySetCommand5List.Enabled = False
            SettingsSonySet.SonySetOption9List.Enabled = False
            SettingsSonySet.SonySetCommand4List.Enabled = False
            SettingsSonySet.SonySetOption10List.Enabled = False
            SettingsSonySet.SonySetCommand3List.Enabled = False
            SettingsSonySet.SonySetCommand2List.Enabled = False
            SettingsSonySet.ClearSonySetTableButton.Enabled = False
            SettingsSonySet.SonySetCommand7List.Enabled = False
            SettingsSonySet.SaveSonySetFileButton.Enabled = False
            SettingsSonySet.SonySetPresetNumberList.Enabled = False
            SettingsSonySet.LoadSonySetFileButton.Enabled = False
            SettingsSonySet.CallSonySetPresetButton.Enabled = False
            SettingsSonySet.SetSonySetToMicButton.Enabled = False
            SettingsSonySet.GetSonySetFromMicButton.Enabled = False

            ' Turned back on only at the very end, after the baud list has been rebuilt and its
            ' selection set.
            Camset.EnableListChanges = True

        End Sub

        Public Sub GetMicStatus() Implements Control.GetMicStatus

        End Sub

        Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset
            ' Auto-home mode is chosen by learning 204 for a preset, 205 for a tour, 215 for a
            ' pattern, or 206 for off.
            LearnPreset(AUTOHOME_PRESET1_PRESET)
        End Sub
        Public Sub SetAutoHomeTour() Implements Control.SetAutoHomeTour
            LearnPreset(AUTOHOME_SEQUENCE_PRESET)
        End Sub
        Public Sub SetAutoHomePattern() Implements Control.SetAutoHomePattern
            LearnPreset(AUTOHOME_PATTERN_PRESET)
        End Sub
        Public Sub AutoHomeOff() Implements Control.AutoHomeOff
            LearnPreset(AUTOHOME_OFF_PRESET)
        End Sub
        Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime
        End Sub
        Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux
        End Sub
        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand
        End Sub
        Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand
            ReadSonySetCommand = Nothing
        End Function
        Public Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset
            ' Sony-set preset 1 goes to preset 240 and preset 10 goes to 249, with no range check
            ' on PresetNumber.
            GotoPreset(CAMERA_COMMAND_PRESET1 + PresetNumber - 1)
        End Sub
        Public Sub PanasonicMenuOnOff() Implements Control.PanasonicMenuOnOff
        End Sub
        Public Sub PanasonicMenuEnter() Implements Control.PanasonicMenuEnter
        End Sub
        Public Sub PanasonicMenuPosUp() Implements Control.PanasonicMenuPosUp
        End Sub
        Public Sub PanasonicMenuPosDown() Implements Control.PanasonicMenuPosDown
        End Sub
        Public Sub PanasonicMenuValUp() Implements Control.PanasonicMenuValUp
        End Sub
        Public Sub PanasonicMenuValDown() Implements Control.PanasonicMenuValDown
        End Sub
        Public Function Privacy4GetZoneCount() As Integer Implements Control.Privacy4GetZoneCount
        End Function
        Public Function Privacy4DownloadZoneData(ByVal ZoneNumber As Integer) As PrivacyZoneRecord Implements Control.Privacy4DownloadZoneData
        End Function
        Public Sub Privacy4UploadZoneData(ByVal NewZone As PrivacyZoneRecord) Implements Control.Privacy4UploadZoneData
        End Sub
        Public Sub Privacy4GeneralCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.Privacy4GeneralCommand
        End Sub
        Public Sub Privacy4ExtendedCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte, ByVal Byte4 As Byte) Implements Control.Privacy4ExtendedCommand
        End Sub
        Public Sub Privacy4EraseAllMasks() Implements Control.Privacy4EraseAllMasks
        End Sub
        Public Sub IRIlluminationOn() Implements Control.IRIlluminationOn
            ' IR illumination on and off learn 178 and 179.
            LearnPreset(IR_ILLUMINATION_ON_PRESET)
        End Sub
        Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff
            LearnPreset(IR_ILLUMINATION_OFF_PRESET)
        End Sub
        Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright
            ' Privacy configuration learns 182 to 185 for upright, canted, inverted and
            ' inverted-IR.
            LearnPreset(PRIVACY_UPRIGHT_PRESET)
        End Sub
        Public Sub PrivacyConfigurationCanted() Implements Control.PrivacyConfigurationCanted
            LearnPreset(PRIVACY_CANTED_PRESET)
        End Sub
        Public Sub PrivacyConfigurationInverted() Implements Control.PrivacyConfigurationInverted
            LearnPreset(PRIVACY_INVERTED_PRESET)
        End Sub
        Public Sub PrivacyConfigurationInvertedIR() Implements Control.PrivacyConfigurationInvertedIR
            LearnPreset(PRIVACY_INVERTED_IR_PRESET)
        End Sub
        Public Sub EFlipOn() Implements Control.EFlipOn
            ' EFlipOn and EFlipOff learn 180 and 181.
            LearnPreset(E_FLIP_ON_PRESET)
        End Sub
        Public Sub EFlipOff() Implements Control.EFlipOff
            LearnPreset(E_FLIP_OFF_PRESET)
        End Sub
        Public Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand

        End Sub
        Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter
        End Sub
        Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite
        End Sub
    End Class
End Module
