' Drives one pan-tilt unit over a serial line by turning the shared Control interface into short
' command frames, and parses the bytes the unit sends back. Each command method builds a frame
' body in the Data field and passes it to Send, which puts an address byte from the main form's
' address box in front and hands the frame to Communications.Transmit. Most settings have no
' command letter of their own and are sent as a "G" frame for a reserved preset number, through
' LearnPreset. Incoming bytes arrive one at a time in ReceiveData, which sorts them into replies
' and boot text using MessageType, Response and PreviousByte; WaitForResponse polls Response and
' sets MessageType back to idle when it finishes. SetupForm sets the port to 9600 baud, resets the
' receive state and enables or disables controls across the forms to suit this unit.
Option Explicit On
Imports System.IO.Ports

''' <summary>
''' Declared inside a module, so the class can be named on its own anywhere in the project without
''' the module prefix.
''' </summary>
Module VCL_MIC_500_Module
''' <summary>
''' Every outgoing frame goes through Send, so every frame carries the address that
''' Camset.CurrentAddress holds at the moment of sending. The command methods share the Data field,
''' and ReceiveData and WaitForResponse share the receive fields, with no locking between them.
''' </summary>
Public Class VCL_MIC_500
	Implements Control
	''' <summary>
	''' Body of the most recent outgoing frame, without the address byte. Each command method
	''' overwrites it before calling Send. Send takes it ByVal and prefixes its own parameter, so
	''' this field still holds the bare body after sending.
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
	''' Characters gathered for the message now being received. ReceiveData appends to it and clears
	''' it at each linefeed outside a reply. WaitForResponse clears it before waiting and uses its
	''' length to decide success.
	''' </summary>
	Dim Response As String
	''' <summary>
	''' Byte seen by the previous call to ReceiveData. It is not updated on the paths that exit
	''' early: the start or continuation of a reply, and the byte that follows a linefeed. So after
	''' a linefeed and then a carriage return it still holds 10.
	''' </summary>
	Dim PreviousByte As Byte
	''' <summary>
	''' Receive state. MessageTypeNothing (0) means idle, MessageTypeBoot (1) means a line of boot
	''' text is being collected, and MessageTypeReply (2) means a reply is being collected.
	''' ReceiveData never ends a reply on its own; only WaitForResponse and SetupForm put the state
	''' back to 0.
	''' </summary>
	Dim MessageType As Byte
	''' <summary>
	''' Byte count for the current message. It is zeroed when boot text starts and set to 2 when a
	''' reply starts from a linefeed. It rises by one for every boot byte, whether printable or not.
	''' </summary>
	Dim ReceiveCount As Integer
	Dim ResponseLength As Integer
	Dim ResponseSaved As Boolean
	Dim PotTestControl As Integer
	Dim CommsDirection As Byte ' 0 to transmit, 2 to Receive  virtual timer
	''' <summary>
	''' Only CommsDirection is set here. The other fields keep their defaults, so MessageType starts
	''' idle at 0 and PreviousByte at 0.
	''' </summary>
	Public Sub New()
		CommsDirection = 2
	End Sub
	Dim StartCommsSelection As Integer
	Dim TestCancelled As Boolean
	Dim XPos As Integer
	''' <summary>
	''' Highest ordinary preset number, returned by MaxPreset. Most of the constants below are
	''' larger than this and are sent as preset numbers by the setting methods, through LearnPreset
	''' or GotoPreset.
	''' </summary>
	Const MaxPresetNo = 64
	Const MessageTypeNothing = 0
	Const MessageTypeBoot = 1
	Const MessageTypeReply = 2

	'Preset Numbers for specific functions
	Const MaxSpeed = 127
	''' <summary>
	''' Every preset number here lies between 1 and 255. This matters because each is sent as a
	''' single Chr byte after its command letter.
	''' </summary>
	Const HOME_POSITION = 1
	Const WASHWIPE_PRESET = 62
	Const AUTO_ALARM_GOTO_PRESET = 63
	''' <summary>
	''' Base for the alarm positions. LearnMultiAlarmPos sends 50 + AlarmNo - 1, so alarm 1 is
	''' preset 50 and alarm 8 is preset 57. LearnPreset and SetMicComms also pass this same value,
	''' 50, to Camset.Delay.
	''' </summary>
	Const MULTI_ALARM_PRESET = 50
	Const FIND_END_STOPS = 98
	Const SHOW_STARTUP_MESS = 99
	''' <summary>
	''' From 178 up, most settings come as on/off pairs one apart, with the lower number switching
	''' on, for example 178 and 179. DIGITAL_ZOOM is reversed: disable is 209 and enable is 210.
	''' </summary>
	Const IR_ILLUMINATION_ON_PRESET = 178
	Const IR_ILLUMINATION_OFF_PRESET = 179
	Const E_FLIP_ON_PRESET = 180
	Const E_FLIP_OFF_PRESET = 181
	Const PRIVACY_UPRIGHT_PRESET = 182
	Const PRIVACY_CANTED_PRESET = 183
	Const PRIVACY_INVERTED_PRESET = 184
	Const PRIVACY_INVERTED_IR_PRESET = 185
	Const PICTURE_FLIP_MIRROR_ON_PRESET = 188
	Const PICTURE_FLIP_MIRROR_OFF_PRESET = 189
	Const TILT_REVERSE_ON_PRESET = 190
	Const TILT_REVERSE_OFF_PRESET = 191
	Const PHOTOCELL_IR_ON_PRESET = 192
	Const PHOTOCELL_IR_OFF_PRESET = 193
	Const PAN_REVERSE_ON_PRESET = 194
	Const PAN_REVERSE_OFF_PRESET = 195
	Const AUTO_IR_ON_PRESET = 196
	Const AUTO_IR_OFF_PRESET = 197
	Const INTERMITANT_WIPE_ON_PRESET = 198
	Const INTERMITANT_WIPE_OFF_PRESET = 199
	Const SOFTLIMIT_TOP_LEFT_PRESET = 200
	Const SOFTLIMIT_BOTTOM_RIGHT_PRESET = 201
	Const NONDWELL_TOP_LEFT_PRESET = 202
	Const NONDWELL_BOTTOM_RIGHT_PRESET = 203
	Const AUTOHOME_PRESET1_PRESET = 204
	Const AUTOHOME_SEQUENCE_PRESET = 205
	''' <summary>
	''' AUTOHOME_PATTERN_PRESET is 215, which falls inside the 211 to 216 span bounded by
	''' SET_TOUR1_PRESET and SET_TOUR6_PRESET.
	''' </summary>
	Const AUTOHOME_PATTERN_PRESET = 215
	Const AUTOHOME_OFF_PRESET = 206
	Const MULTI_ALARM_ON_PRESET = 207
	Const MULTI_ALARM_OFF_PRESET = 208
	Const DIGITAL_ZOOM_DISABLE = 209
	Const DIGITAL_ZOOM_ENABLE = 210
	Const SET_TOUR1_PRESET = 211
	Const SET_TOUR6_PRESET = 216
	Const AUTOFLIP_ON_PRESET = 217
	Const AUTOFLIP_OFF_PRESET = 218
	Const WASHWIPE_ON_PRESET = 219
	Const WASHWIPE_OFF_PRESET = 220
	''' <summary>
	''' These two bounds equal PRIVACY_SET_CURSOR (221) and PRIVACY_SET_WHOLE (235). Each of the
	''' fifteen values from 221 to 235 is named by exactly one privacy constant below.
	''' </summary>
	Const PRIVACY_PRESET_START = 221
	Const PRIVACY_PRESET_END = 235
	Const PRIVACY_SET_WHOLE = 235
	Const PRIVACY_CLEAR_WHOLE = 234
	Const PRIVACY_UNCOVER_ALL = 233
	Const PRIVACY_REPLACE_ALL = 232
	Const PRIVACY_SHOW_STYLE = 231
	Const PRIVACY_HIDE_STYLE = 230
	Const PRIVACY_SET_STYLE = 229
	Const PRIVACY_SET_CENTRAL = 228
	Const PRIVACY_CLEAR_CENTRAL = 227
	Const PRIVACY_SHOW_CURSOR = 226
	Const PRIVACY_HIDE_CURSOR = 225
	Const PRIVACY_SAVE_PARAMETER = 224
	Const PRIVACY_LOAD_PARAMETER = 223
	Const PRIVACY_INIT_PARAMETER = 222
	Const PRIVACY_SET_CURSOR = 221
	Const AUTO_ALARM_ON_PRESET = 236
	Const AUTO_ALARM_OFF_PRESET = 237
	Const AUTO_LOWLIGHT_ON_PRESET = 238
	Const AUTO_LOWLIGHT_OFF_PRESET = 239
	Const CAMERA_COMMAND_PRESET1 = 240
	Const CAMERA_COMMAND_PRESET10 = 250
	Const CAMERA_RECALIBRATE_PRESET = 251
	Const RESET_PRESETS_PRESET = 255

	''' <summary>
	''' MENU_ON_PRESET and START_UP_TEST_PRESET are sent by DisplayMenu and SelfDiagnosis through
	''' GotoPreset, as "B" frames. Most other numbers here go out through LearnPreset as "G" frames.
	''' </summary>
	Const MENU_ON_PRESET = 85
	Const START_UP_TEST_PRESET = 86
	Const PATTERN_ONE_PLAY_PRESET = 87
	Const PATTERN_ONE_STOP_PRESET = 88
	Const PATTERN_ONE_RECORD_PRESET = 89
	Const PATTERN_TWO_PLAY_PRESET = 90
	Const PATTERN_TWO_STOP_PRESET = 91
	Const PATTERN_TWO_RECORD_PRESET = 92
	Const PRESET_TOUR_1_START_PRESET = 93
	Const PRESET_TOUR_2_START_PRESET = 94
	Const PRESET_TOUR_3_START_PRESET = 95
	Const PRESET_TOUR_4_START_PRESET = 96

	''' <summary>
	''' Single-bit masks. The values climb 1, 2, 4 up to 128 and then restart at 1, so each run of
	''' eight covers the bits of one byte. The last one, GET_MIC_SETTINGS_HOME_TO_PRESET, is bit 0
	''' of a third byte.
	''' </summary>
	Const GET_MIC_SETTINGS_AUTO_IRIS = 1
	Const GET_MIC_SETTINGS_AUTO_FOCUS = 2
	Const GET_MIC_SETTINGS_PTZ_SCALE = 4
	Const GET_MIC_SETTINGS_PAN_REVERSE = 8
	Const GET_MIC_SETTINGS_TILT_REVERSE = 16
	Const GET_MIC_SETTINGS_IMAGE_FLIP = 32
	Const GET_MIC_SETTINGS_WASHWIPE = 64
	Const GET_MIC_SETTINGS_AUTO_ALARM = 128
	Const GET_MIC_SETTINGS_MULTI_ALARM = 1
	Const GET_MIC_SETTINGS_PHOTOCELL = 2
	Const GET_MIC_SETTINGS_CAMERA_PWR_ON = 4
	Const GET_MIC_SETTINGS_DIGITAL_ZOOM = 8
	Const GET_MIC_SETTINGS_AUTOFLIP = 16
	Const GET_MIC_SETTINGS_AUTO_IR = 32
	Const GET_MIC_SETTINGS_AUTO_LOWLIGHT = 64
	Const GET_MIC_SETTINGS_AUTOHOME = 128
	Const GET_MIC_SETTINGS_HOME_TO_PRESET = 1
	Dim PanSpeed As Integer
	Dim TiltSpeed As Integer

	Public Function GetPosition() As MICPosition Implements Control.GetPosition
	End Function
	''' <summary>
	''' Storing the home view means learning preset 1, so it goes through LearnPreset with the same
	''' pause as any other setting. SetupForm disables LearnHomePositionButton.
	''' </summary>
	Public Sub LearnHomePosition() Implements Control.LearnHomePosition
		LearnPreset(HOME_POSITION)
	End Sub
	Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition
	End Sub
	Public Sub PotTest() Implements Control.PotTest
	End Sub

	''' <summary>
	''' Called once per received byte; every byte is first echoed as hex to Communications.Receive.
	''' A byte of 128 or more while idle starts a reply, and the reply then takes every following
	''' byte. A linefeed ends a line of boot text or discards partial idle input. The byte right
	''' after a linefeed starts boot text if it is a carriage return, or otherwise starts a reply
	''' that keeps the linefeed. Any other idle byte is only remembered in PreviousByte.
	''' </summary>
	Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
		Dim Loc As Integer = 0
		Dim CamID As String = ""
		Communications.Receive(Utils.CharToHex(Receive))
		' A byte of 128 or more, with nothing under way, opens a reply. It exits before
		' PreviousByte is updated, so this byte is not remembered there.
		If MessageType = MessageTypeNothing And Receive >= 128 Then
			MessageType = MessageTypeReply
			Response = Chr(Receive)
			Exit Sub
		ElseIf MessageType = MessageTypeReply Then
			Response = Response & Chr(Receive)
			Exit Sub
		ElseIf Receive = 10 Then 'LineFeed
			If MessageType = MessageTypeBoot Then
				' InStr is 1-based and returns 0 when the text is absent, so only boot lines
				' containing "ID is:" change the address box.
				Loc = InStr(Response, "ID is:")
				If Loc > 0 Then
					' Loc is the position of the "I", so Loc + 5 is the colon and this loop reads
					' the three characters at Loc + 6 to Loc + 8, keeping digits only. "ID is:017"
					' gives "017". "ID is: 7" gives "7": the space fails the pattern, and Mid past
					' the end returns an empty string.
					For CharNo As Integer = 1 To 3
						If Mid(Response, Loc + 5 + CharNo, 1) Like "[0-9]" Then
							CamID = CamID & Mid(Response, Loc + 5 + CharNo, 1)
						End If
					Next
					' Finding an ID clears the boot display first, so the ID line is the first one
					' shown. The address box receives whatever digits were found, possibly none,
					' and Send reads that box for every later frame.
					Camset.BootMessage.Text = ""
					Camset.CurrentAddress.Text = CamID
				End If
				' Every boot line, with or without an ID, is appended to the display followed by a
				' line break. Characters outside 32 to 127 were already dropped as they arrived.
				Camset.BootMessage.Text = Camset.BootMessage.Text & Response & vbCrLf
			End If
			' Resets for the next message. The checks below still run for this linefeed, but
			' PreviousByte still holds the byte before it. The linefeed only affects the next call
			' once it is stored at the end of this one.
			Response = ""
			ResponseSaved = False
			MessageType = MessageTypeNothing
		End If
		' While idle, the byte after a linefeed decides what kind of message follows. A carriage
		' return starts boot text, so boot lines arrive framed as linefeed, carriage return, text,
		' linefeed. Any other byte below 128 starts a reply that keeps the linefeed: bytes 10 then
		' 65 give Response = Chr(10) & "A" and ReceiveCount 2.
		If MessageType = MessageTypeNothing And PreviousByte = 10 Then 'Linefeed
			If Receive = 13 Then ' Carriage return
				MessageType = MessageTypeBoot
				ReceiveCount = 0
			Else
				MessageType = MessageTypeReply
				Response = Chr(PreviousByte) & Chr(Receive)
				ReceiveCount = 2
			End If
			' Exits without storing this byte in PreviousByte. That does not restart detection on
			' the next byte, because MessageType is no longer idle.
			Exit Sub
		ElseIf MessageType = MessageTypeBoot Then
			' Only characters 32 to 127 are kept in boot text; MaxSpeed supplies the upper bound
			' 127. ReceiveCount still counts the dropped bytes.
			If Receive >= 32 And Receive <= MaxSpeed Then
				Response = Response & Chr(Receive)
			End If
			ReceiveCount = ReceiveCount + 1
		End If
		' Reached for idle bytes, boot bytes and linefeeds. Storing the byte here is what lets the
		' next call see a preceding linefeed.
		PreviousByte = Receive
	End Sub

	''' <summary>
	''' Checks that the last character of Command is a checksum of the rest: the codes of all
	''' earlier characters are XORed together and 128 is added. For "AB" followed by Chr(131), 65
	''' Xor 66 = 3 and 3 + 128 = 131, so the result is True. A one-character Command has nothing
	''' before its last character, so it passes only if that character is Chr(128).
	''' </summary>
	Public Function CheckCS(ByVal Command As String) As Boolean
		Dim CS As Byte
		' CS starts at 0 by default. The loop stops one short of the end so the checksum character
		' is not folded into itself.
		For CommandNo As Byte = 1 To Len(Command) - 1
			CS = CS Xor Asc(Mid(Command, CommandNo, 1))
		Next
		CS = CS + 128
		If CS = Asc(Mid(Command, Len(Command), 1)) Then
			CheckCS = True
		Else
			CheckCS = False
		End If
	End Function


	''' <summary>
	''' Waits up to WaitmS milliseconds for Response to hold at least NumberOfBytes characters, and
	''' returns whether it did. It never reads the port itself: Response grows only through
	''' ReceiveData, and DoEvents keeps the form's message queue running while it waits. On success
	''' the whole Response, which may be longer than asked for, is shown in hex on
	''' Camset.ReceiveStatusLabel. Either way MessageType ends idle.
	''' </summary>
	Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean
		Dim Count As Integer
		' Clearing first means only bytes appended during this wait count. MessageType is not
		' reset here, so if a reply is already open, its later bytes keep being appended.
		Response = ""
		Dim StartTime As Double = DateAndTime.Timer
		' Timer counts seconds since midnight, so adding 86400 and taking Mod 86400 keeps the
		' elapsed time right across midnight. Starting at 86399.5 and reading 0.3 gives (0.3 -
		' 86399.5 + 86400) Mod 86400 = 0.8 seconds. WaitmS 500 allows 0.5 seconds.
		Do While Len(Response) < NumberOfBytes And ((DateAndTime.Timer - StartTime + 86400) Mod 86400) < WaitmS / 1000
			System.Windows.Forms.Application.DoEvents()
		Loop
		If Len(Response) >= NumberOfBytes Then
			Camset.ReceiveStatusLabel.Text = "Receive :: "
			For Count = 1 To Len(Response)
				Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & Utils.CharToHex(Asc(Mid(Response, Count, 1))) & ","
			Next
			WaitForResponse = True
		Else
			WaitForResponse = False
		End If
		MessageType = MessageTypeNothing
	End Function

	Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl

	End Sub

	Public Function MaxPreset() As Integer Implements Control.MaxPreset
		Return MaxPresetNo
	End Function
	''' <summary>
	''' The body is "B" followed by the preset number as one byte, so preset 5 gives "B" &amp;
	''' Chr(5). Send adds the address byte in front.
	''' </summary>
	Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
		Data = "B" & Chr(Preset)
		send(Data)
	End Sub
	''' <summary>
	''' The body is "G" followed by the preset number as one byte. Camset.Delay is called first with
	''' MULTI_ALARM_PRESET, which is 50, so every setting sent this way, and each of ChangeAddress's
	''' three frames, is preceded by that pause. Most of the setting methods in this class reach the
	''' unit only through here, using the reserved numbers.
	''' </summary>
	Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
		Camset.Delay(MULTI_ALARM_PRESET)
		Data = "G" & Chr(Preset)
		send(Data)
	End Sub
	''' <summary>
	''' Converts a percentage into a speed byte from 1 to 127 by taking 1.27 times the percent,
	''' rounding with CInt, then clamping. For example, 40 gives 50.8, which is sent as 51, and 100
	''' gives 127. Zero or any negative value gives 1 rather than 0, and anything that works out
	''' above 127 is held at MaxSpeed.
	''' </summary>
	Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer
		Dim Speed As Integer
		Speed = CInt(1.27 * SpeedPercent)
		If Speed < 1 Then
			Speed = 1
		End If
		If Speed > MaxSpeed Then
			Speed = MaxSpeed
		End If
		Return Speed
	End Function
	Public Sub Send(ByVal Data As String)
		' Every frame starts with the camera address plus 127, read from the main form's address
		' box at send time. Address 1 gives &H80 and address 10 gives &H89. An empty or
		' non-numeric box reads as 0 and gives &H7F. Address 128 gives &HFF, the highest a byte
		' holds, so an address above 128 sends nothing. The Data parameter here hides the class
		' field of the same name.
		If Val(Camset.CurrentAddress.Text) > 128 Then Exit Sub
		Data = Chr(CInt(Val(Camset.CurrentAddress.Text) - 1 + 128)) & Data
		' Transmit receives the complete frame, address byte first. Nothing here waits for a
		' reply; WaitForResponse is a separate call.
		Communications.Transmit(Data)
	End Sub
	''' <summary>
	''' Up, Down, Left and Right each send one command letter ("U", "N", "L" or "R") followed by the
	''' scaled speed byte. None of them stops movement; StopMic sends the stop frames.
	''' </summary>
	Public Sub Up(ByVal Speed As Integer) Implements Control.Up
		Data = "U" & Chr(ScaleSpeed(Speed))
		send(Data)
	End Sub
	Public Sub Down(ByVal Speed As Integer) Implements Control.Down
		Data = "N" & Chr(ScaleSpeed(Speed))
		send(Data)
	End Sub
	Public Sub Left(ByVal Speed As Integer) Implements Control.Left
		Data = "L" & Chr(ScaleSpeed(Speed))
		send(Data)
	End Sub
	Public Sub Right(ByVal Speed As Integer) Implements Control.Right
		Data = "R" & Chr(ScaleSpeed(Speed))
		send(Data)
	End Sub
	''' <summary>
	''' Sends four separate frames one after another with no pause between them, each with its own
	''' address byte.
	''' </summary>
	Public Sub StopMic() Implements Control.StopMic
		'Stop Pan Tilt Movement
		Data = "u" : send(Data)
		Data = "r" : send(Data)
		'Stop Zoom, Iris & Focus Movement
		Data = "+" : send(Data)
		Data = "-" : send(Data)
	End Sub
	''' <summary>
	''' Zoom, focus and iris commands send a single punctuation character and no speed byte, so each
	''' frame is just the address byte and that character.
	''' </summary>
	Public Sub ZoomIn() Implements Control.ZoomIn
		Data = ":" : send(Data)
	End Sub
	Public Sub ZoomOut() Implements Control.ZoomOut
		Data = ";" : send(Data)
	End Sub
	Public Sub FocusNear() Implements Control.FocusNear
		Data = "<" : send(Data)
	End Sub
	Public Sub FocusFar() Implements Control.FocusFar
		Data = "=" : send(Data)
	End Sub
	Public Sub IrisOpen() Implements Control.IrisOpen
		Data = ">" : send(Data)
	End Sub
	Public Sub IrisClose() Implements Control.IrisClose
		Data = "?" : send(Data)
	End Sub

	''' <summary>
	''' Upper- and lower-case letters pair up as the two modes: "M" and "m" for iris, "A" and "a"
	''' for focus.
	''' </summary>
	Public Sub AutoIris() Implements Control.AutoIris ' Change to Auto
		Data = "M" : send(Data)
	End Sub
	Public Sub ManualIris() Implements Control.ManualIris ' Change to Manual
		Data = "m" : send(Data)
	End Sub
	Public Sub AutoFocus() Implements Control.AutoFocus ' Change to Auto
		Data = "A" : send(Data)
	End Sub
	Public Sub ManualFocus() Implements Control.ManualFocus ' Change to Manual
		Data = "a" : send(Data)
	End Sub
	''' <summary>
	''' The frame is chosen from the current state of WiperCheck on AuxQuickStart, not from a
	''' parameter, so the box must already show the wanted state when this runs. Checked sends "\"
	''' and cleared sends "|".
	''' </summary>
	Public Sub Wiper() Implements Control.Wiper
		If AuxQuickStart.WiperCheck.Checked Then
			Data = "\"
			send(Data)
		Else
			Data = "|"
			send(Data)
		End If
	End Sub
	Public Sub PTZScale() Implements Control.PTZScale
	End Sub

	''' <summary>
	''' Same pattern as Wiper, but reading WasherCheck: "[" when checked, "{" when cleared.
	''' </summary>
	Public Sub Washer() Implements Control.Washer
		If AuxQuickStart.WasherCheck.Checked Then
			'Turn On
			Data = "["
			send(Data)
		Else
			'Turn Off
			Data = "{"
			send(Data)
		End If
	End Sub
	''' <summary>
	''' Same pattern, reading IRCheck: "]" when checked, "}" when cleared. The three "on" characters
	''' "\", "[" and "]" each pair with an "off" character "|", "{" and "}".
	''' </summary>
	Public Sub IR() Implements Control.IR
		If AuxQuickStart.IRCheck.Checked Then
			'Turn On
			Data = "]"
			send(Data)
		Else
			'Turn Off
			Data = "}"
			send(Data)
		End If
	End Sub
	Public Sub DigitalZoom() Implements Control.DigitalZoom
	End Sub
	Public Sub AutoPan() Implements Control.AutoPan
	End Sub
	''' <summary>
	''' Pan reverse on is a learn of reserved preset 194. TiltReverseOn and TiltReverseOff use 190
	''' and 191 the same way.
	''' </summary>
	Public Sub PanReverseOn() Implements Control.PanReverseOn
		LearnPreset(PAN_REVERSE_ON_PRESET)
	End Sub
	Public Sub PanReverseOff() Implements Control.PanReverseOff
	End Sub
	Public Sub TiltReverseOn() Implements Control.TiltReverseOn
		LearnPreset(TILT_REVERSE_ON_PRESET)
	End Sub

	Public Sub TiltReverseOff() Implements Control.TiltReverseOff
		LearnPreset(TILT_REVERSE_OFF_PRESET)
	End Sub

	''' <summary>
	''' Each of these on/off methods is a single LearnPreset call with its matching reserved number.
	''' So each one sends one "G" frame preceded by LearnPreset's pause.
	''' </summary>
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
	''' <summary>
	''' Alarm numbers map onto consecutive presets starting at 50: AlarmNo 1 learns 50 and AlarmNo 8
	''' learns 57. AlarmNo is a Byte, so its lowest value, 0, gives 49.
	''' </summary>
	Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
		LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
	End Sub
	Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
	End Sub
	Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain
	End Sub
	''' <summary>
	''' The wash position, alarm position, end-stop search and boot-message display are learns of
	''' 62, 63, 98 and 99 respectively.
	''' </summary>
	Public Sub LearnWashPos() Implements Control.LearnWashPos
		LearnPreset(WASHWIPE_PRESET)
	End Sub
	Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos
		LearnPreset(AUTO_ALARM_GOTO_PRESET)
	End Sub
	Public Sub FindEndStops() Implements Control.FindEndStops
		LearnPreset(FIND_END_STOPS)
	End Sub
	''' <summary>
	''' Any boot text the unit then sends is displayed by ReceiveData as its lines arrive, not by
	''' this method.
	''' </summary>
	Public Sub ShowBootMessage() Implements Control.ShowBootMessage
		LearnPreset(SHOW_STARTUP_MESS)
	End Sub
	Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
	End Sub
	Public Sub RecalibrateNow() Implements Control.RecalibrateNow
	End Sub
	Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal
	End Sub
	''' <summary>
	''' Soft stop corners are learns of 200 (top left) and 201 (bottom right). The NDZ pair uses 202
	''' and 203, though SetupForm disables its buttons.
	''' </summary>
	Public Sub SSTopLeft() Implements Control.SSTopLeft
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
	''' <summary>
	''' Masks on and off use the replace-all (232) and uncover-all (233) numbers. Each of the
	''' privacy methods below sends one number from the 221 to 235 block.
	''' </summary>
	Public Sub PrivacyMasksOn() Implements Control.PrivacyMasksOn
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
	''' <summary>
	''' Uses GotoPreset, so the frame body is "B" &amp; Chr(85) rather than a learn frame.
	''' SelfDiagnosis sends "B" &amp; Chr(86) the same way.
	''' </summary>
	Public Sub DisplayMenu() Implements Control.DisplayMenu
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
	End Sub
	Public Sub DetectMics() Implements Control.DetectMics
	End Sub
	Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm
	End Sub
	Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm
	End Sub
	Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel
	End Sub
	''' <summary>
	''' Tours share the "^" letter with patterns. Tour numbers above 4 are cut to 4, so "^" values 1
	''' to 4 are tours, and StartPatternTour uses 5 and 6. Values of 0 or below are passed through
	''' as they are.
	''' </summary>
	Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour
		If TourNumber > 4 Then
			TourNumber = 4
		End If
		Data = "^" & Chr(TourNumber)
		send(Data)
	End Sub
	''' <summary>
	''' After numbers above 2 are cut to 2, pattern 1 is sent as 5 and pattern 2 as 6, which keeps
	''' patterns clear of the 1 to 4 tour values.
	''' </summary>
	Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
		If TourNumber > 2 Then
			TourNumber = 2
		End If
		Data = "^" & Chr(TourNumber + 4)
		send(Data)
	End Sub
	Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour
	End Sub
	''' <summary>
	''' Recording starts with "P" followed by the pattern number. StopRecordPattern sends a bare "p"
	''' and does not use its TourNumber argument.
	''' </summary>
	Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
		Data = "P" & Chr(TourNumber)
		send(Data)
	End Sub
	Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
		Data = "p"
		send(Data)
	End Sub
	''' <summary>
	''' The body is "t" followed by preset, speed and dwell as three bytes. Speed goes out as given,
	''' without ScaleSpeed. Dwell is halved with integer division, so Dwell 15 sends 7 and Dwell 1
	''' sends 0. TourNumber is not part of the frame.
	''' </summary>
	Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
		Data = "t" & Chr(PresetNumber) & Chr(Speed) & Chr(Dwell \ 2)
		send(Data)
	End Sub
	''' <summary>
	''' Readdresses the unit by learning preset 126 twice, with pauses, then learning the new
	''' address as a preset number. All three frames go to the address in Camset.CurrentAddress,
	''' which this method leaves unchanged, so later frames keep that address until the box is
	''' changed. Returns False only when the user cancels the zero-address prompt, and True
	''' otherwise.
	''' </summary>
	Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
		' This local hides the Response field, so the prompt's answer never touches the receive
		' buffer.
		Dim Response As MsgBoxResult
		Dim Status As Boolean = False
		If NewAddress = 0 Then
			Response = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", _
			vbOKCancel, "Info")
			If Response = MsgBoxResult.Cancel Then
				GoTo Exit_ChangeAddress
			End If
		End If
		' Values above 128, the highest address Send can put in its address byte, become 1, both
		' here and in the settings box.
		If NewAddress > 128 Then
			NewAddress = 1
			MicSettings.NewAddress.Text = "1"
			MsgBox("Address value too high, setting to 1", vbOKOnly, "Info")
		End If
		' LearnPreset already calls Camset.Delay(50) before each frame. With the extra Delay(100),
		' the second and third frames each follow a total of 150 in Delay's units.
		LearnPreset(126)
		Camset.Delay(100)
		LearnPreset(126)
		Camset.Delay(100)
		' The new address is sent as the preset byte, so NewAddress 0 sends Chr(0). Values up to
		' 128 also fit the address byte Send would later build from them.
		LearnPreset(NewAddress)
		Status = True
' GoTo target for a cancelled zero-address prompt, which leaves Status False.
Exit_ChangeAddress:
		Return Status
	End Function
	Public Sub ResetMic() Implements Control.ResetMic
	End Sub
	Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults
	End Sub
	''' <summary>
	''' Packs the protocol code into the low five bits of one byte and the baud code into the top
	''' three, then sends that byte after Chr(192) with no command letter. "Pelco D" at "9600" gives
	''' 3 + 4 * 32 = 131. An unlisted protocol adds 0, and an unlisted rate leaves the top bits at
	''' 0. The largest result, "Photoscan" at "38400", is 10 + 192 = 202, which still fits the Byte.
	''' </summary>
	Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms
		Dim ProtocolBits As Byte = 0
		' The frame starts with the value of PHOTOCELL_IR_ON_PRESET, 192, used here only as a
		' byte.
		Data = Chr(PHOTOCELL_IR_ON_PRESET)
		Select Case Protocol
			Case "FV"
				ProtocolBits = 1
			Case "Bosch"
				ProtocolBits = 2
			Case "Pelco D"
				ProtocolBits = 3
			Case "Pelco P"
				ProtocolBits = 4
			Case "VCL"
				ProtocolBits = 5
			Case "AD"
				ProtocolBits = 6
			Case "Kalatel"
				ProtocolBits = 7
			Case "Panasonic"
				ProtocolBits = 8
			Case "Vicon"
				ProtocolBits = 9
			Case "Photoscan"
				ProtocolBits = 10
		End Select
		Select Case BaudRate
			Case "1200"
				ProtocolBits = ProtocolBits + 1 * 32
			Case "2400"
				ProtocolBits = ProtocolBits + 2 * 32
			Case "4800"
				ProtocolBits = ProtocolBits + 3 * 32
			Case "9600"
				ProtocolBits = ProtocolBits + 4 * 32
			Case "19200"
				ProtocolBits = ProtocolBits + 5 * 32
			Case "38400"
				ProtocolBits = ProtocolBits + 6 * 32
			Case Else
				ProtocolBits = ProtocolBits + 0 * 32
		End Select
		Data = Data & Chr(ProtocolBits)
		send(Data)
		' After sending, it pauses with Camset.Delay(50), then selects the same baud rate and
		' protocol in Camset's own lists, so the form shows the values just sent.
		Camset.Delay(MULTI_ALARM_PRESET)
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
	''' <summary>
	''' Turns typed hex into raw frame bytes. Each pair of characters from 0-9 and upper-case A-F,
	''' separated by a single other character such as a space, becomes one byte. "42 0A" sends
	''' Chr(&amp;H42) &amp; Chr(&amp;HA), with Send adding the address byte. A doubled separator, a
	''' trailing separator, a lone digit or lower-case letters (which count as separators) all show
	''' the format message and send nothing.
	''' </summary>
	Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
		Dim Count As Integer
		Dim Data2 As String = Nothing
		' Data starts as Nothing, and appending a Chr to Nothing gives just that character, so the
		' first pair starts the body. After a format error Data keeps whatever pairs were built,
		' but nothing is sent.
		Data = Nothing
		For Count = 1 To Len(Command)
			If IsNumeric(Mid(Command, Count, 1)) Or Mid(Command, Count, 1) Like "[A-F]" Then
				Data2 = Data2 & Mid(Command, Count, 1)
			Else
				' A separator is accepted only right after exactly two hex characters. Two
				' separators in a row meet an empty Data2 and fail here.
				If Len(Data2) <> 2 Then
					MsgBox("Incorrectly Formated Command", vbOKOnly, "Info")
					Exit Sub
				End If
				' Val with an "&H" prefix reads the pair as hex, so "0A" becomes 10 and "FF"
				' becomes 255. Every pair therefore fits in one byte.
				Data = Data & Chr(CInt(Val("&H" & Data2)))
				Data2 = Nothing
			End If
		Next
		' The last pair has no separator after it, so it is checked and added after the loop. An
		' empty command also ends here, because Data2 is still Nothing and has length 0.
		If Len(Data2) <> 2 Then
			MsgBox("Incorrectly Formated Command", vbOKOnly, "Info")
			Exit Sub
		End If
		Data = Data & Chr(CInt(Val("&H" & Data2)))
		Data2 = Nothing
		send(Data)
	End Sub

	''' <summary>
	''' Prepares the program for this unit: it sets the serial port, resets the receive state and
	''' enables or disables controls across the forms. It also refills Camset's baud-rate list with
	''' the six rates that SetMicComms encodes, and selects 9600.
	''' </summary>
	Public Sub SetupForm() Implements Control.SetupForm
		' EnableListChanges stays False until the last statement. This covers the clearing,
		' refilling and selection of Camset's baud list below.
		Camset.EnableListChanges = False
		'Setup Communications Baudrate
		Camset.SetupCommPort(9600, Parity.None, 8, 2)
		' Clears any reply left open from earlier use, so ReceiveData starts idle.
		MessageType = MessageTypeNothing
		'General Setup
		Camset.ConfigureMicCommsButton.Enabled = True 'Settings to configure the address and comms protocol and baudrate, not for all mics.
		'Control Menu
		SettingsControl.SSBottomRightButton.Enabled = True
		SettingsControl.SSTopLeftButton.Enabled = True
		SettingsControl.ClearSoftStopsButton.Enabled = True
		' Soft stops can be set and cleared here, but the NDZ controls are off even though
		' NDZTopLeft and NDZBottomRight send presets 202 and 203.
		SettingsControl.ClearNonDwellButton.Enabled = False
		SettingsControl.NDZBottomRightButton.Enabled = False
		SettingsControl.NDZTopLeftButton.Enabled = False

		'Presets and Tours Menu
		PresetsTours.StartTourButton.Enabled = True
		PresetsTours.PresetTourNumberText.Enabled = True
		' Tours can be started and patterns recorded. The controls for adding tour points and
		' setting tours stay off.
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

		'Mic settings Menu
		MicSettings.MicBaudRateList.Enabled = True

		'Camset settings (COMMs ports) menu
		CamsetSettings.TwoWire.Enabled = False
		CamsetSettings.HalfDuplex.Enabled = False
		CamsetSettings.FourWire.Enabled = False

		'Aux Quick start Menu
		AuxQuickStart.MenuButton.Enabled = True

		'Pan Tilt Controls
		PTZControls.UpButton.Enabled = True
		PTZControls.ZoomOutButton.Enabled = True
		PTZControls.ZoomInButton.Enabled = True


		'AUX items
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
		AuxQuickStart.ManualFocusRadio.Enabled = True
		AuxQuickStart.IrisControls.Enabled = True
		AuxQuickStart.IrisCloseButton.Enabled = True
		AuxQuickStart.IrisOpenButton.Enabled = True
		AuxQuickStart.ManualIrisRadio.Enabled = True
		AuxQuickStart.AutoIrisRadio.Enabled = True
		PTZControls.SpeedTrackBar.Enabled = True

		'Motor Test Stuff
		PTZControls.StopButton.Enabled = True
		PTZControls.DownButton.Enabled = True
		PTZControls.RightButton.Enabled = True
		PTZControls.LeftButton.Enabled = True


		Camset.ResetUniversalCamSetToolStripMenuItem.Enabled = True
		Camset.ShowBootMessageToolStripMenuItem.Enabled = True
		Camset.RunSelfDiagnosisToolStripMenuItem.Enabled = True
		Camset.ResetMICToolStripMenuItem.Enabled = False
		MicSettings.NewAddress.Enabled = True
		Camset.CurrentAddress.Enabled = True
		Camset.SiteText.Visible = False
		Camset.SiteLabel.Visible = False
		Camset.CamsetBaudRateList.Enabled = True
		' Six rates, the same set that SetMicComms encodes as baud codes 1 to 6.
		Camset.CamsetBaudRateList.Items.Clear()
		Camset.CamsetBaudRateList.Items.Add("1200")
		Camset.CamsetBaudRateList.Items.Add("2400")
		Camset.CamsetBaudRateList.Items.Add("4800")
		Camset.CamsetBaudRateList.Items.Add("9600")
		Camset.CamsetBaudRateList.Items.Add("19200")
		Camset.CamsetBaudRateList.Items.Add("38400")
		Camset.CamsetBaudRateList.SelectedItem = "9600"

		PresetsTours.PlayTourButton.Enabled = True
		PresetsTours.PatternTourNumberText.Enabled = True
		MicSettings.MicProtocolList.Enabled = True

		AuxQuickStart.AuxValueText.Enabled = False
		AuxQuickStart.AuxOnButton.Enabled = False
		AuxQuickStart.AuxOffButton.Enabled = False
		SettingsCamera.ApplyLensRecalButton.Enabled = False
		SettingsCamera.LensRecalPeriodText.Enabled = False
		SettingsCamera.LensRecalInactivityText.Enabled = False
		SettingsCamera.RecalibrateNowButton.Enabled = False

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
		' Alarm positions 1 to 8 are enabled and 9 to 12 disabled. Through LearnMultiAlarmPos, 1
		' to 8 reach presets 50 to 57; 9 to 12 would reach 58 to 61.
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
		' Privacy save and the mask buttons are on, while the Privacy3 and Privacy4 calibration
		' and direct-command controls are off. Of the four mounting choices, only upright and
		' canted are enabled.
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
		CommsTesting.CancelCommsTestButton.Enabled = False 'Only Cameo
		CommsTesting.CommsTestResults2Text.Enabled = False 'Only Cameo
		CommsTesting.DetectAllMicsButton.Enabled = False
		CommsTesting.CommsTestResultsText.Enabled = False
		CommsTesting.CommsTestButton.Enabled = False
		CommsTesting.AlarmCommsTestRadio.Enabled = False
		CommsTesting.CamCommsTestRadio.Enabled = False
		CommsTesting.MicCommsTestRadio.Enabled = False
		CommsTesting.CommsTestRepsText.Enabled = False
		DataMonitor.TimeStampCheck.Enabled = True
		DataMonitor.DisplayASCIICheck.Enabled = True
		DataMonitor.CommsTimeCheck.Enabled = True
		DataMonitor.ClearCommsButton.Enabled = True
		DataMonitor.SaveCommsButton.Enabled = True
		DataMonitor.LogCommsCheck.Enabled = True
		DataMonitor.LineBreakAfterCharacterText.Enabled = True
		DataMonitor.LineBreakBeforeCharacterText.Enabled = True
		' Typed hex frames go out through SendDirectCommand.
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
		' Switched back on only after every control and list above has been set.
		Camset.EnableListChanges = True
  End Sub
	Public Sub GetMicStatus() Implements Control.GetMicStatus
	End Sub
	''' <summary>
	''' The auto-home choices are separate learns: preset target 204, tour 205, pattern 215 and off
	''' 206. SetupForm disables the home-time controls.
	''' </summary>
	Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset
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
		Dim Status As String = Nothing
		Return Status
	End Function
	Public Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset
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
	''' <summary>
	''' IR illumination on and off are learns of 178 and 179.
	''' </summary>
	Public Sub IRIlluminationOn() Implements Control.IRIlluminationOn
		LearnPreset(IR_ILLUMINATION_ON_PRESET)
	End Sub
	Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff
		LearnPreset(IR_ILLUMINATION_OFF_PRESET)
	End Sub
	''' <summary>
	''' The mounting configurations are learns of 182 to 185. SetupForm enables only upright (182)
	''' and canted (183).
	''' </summary>
	Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright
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
	''' <summary>
	''' EFlip on and off are learns of 180 and 181.
	''' </summary>
	Public Sub EFlipOn() Implements Control.EFlipOn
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
