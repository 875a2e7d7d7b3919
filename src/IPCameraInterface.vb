' Declares the contracts through which the program talks to a camera or its mount, plus the value
' types those contracts pass around. CommunicationsInterface covers raw traffic: strings sent out,
' strings handed in by a receive handler, and a reset. Control gathers every camera operation the
' program can request, including pan, tilt, zoom and lens moves, toggles, presets, privacy masks,
' captions, thermal settings and several vendor-specific groups. The structures at the end carry a
' mount position, a privacy zone, an IP encoder's connection settings and a set of three strings.
' Interface members carry no access modifier and are Public in Visual Basic.
Imports System.IO.Ports

''' <summary>
''' Transport contract, kept apart from Control so that command building and byte delivery can be
''' implemented separately.
''' </summary>
Public Interface CommunicationsInterface
    Sub Transmit(ByVal Data As String)
    Sub Receive(ByVal Data As String) 'Handler function for accepting data from the remote device
    Sub ClearComms()
End Interface

''' <summary>
''' Video drives pan and tilt through Camset.Protocol, calling one vertical and one horizontal
''' method per move with speeds from 0 to 100. It sends StopMic once the left button is released.
''' </summary>
Public Interface Control
    'Pan, tilt and zoom control
    Sub Up(ByVal Speed As Integer)
    Sub Down(ByVal Speed As Integer)
    Sub Left(ByVal Speed As Integer)
    Sub Right(ByVal Speed As Integer)
    ''' <summary>
    ''' Ends any motion started by the direction or zoom calls above; Video relies on this to halt
    ''' the mount after a drag or wheel step.
    ''' </summary>
    Sub StopMic()

    Sub ZoomIn()
    Sub ZoomOut()
    Sub FocusNear()
    Sub FocusFar()
    Sub IrisOpen()
    Sub IrisClose()

    'Other lens control functions
    Sub AutoIris()
    Sub ManualIris()
    Sub AutoFocus()
    Sub ManualFocus()
    Sub Wiper()
    Sub PTZScale()
    Sub Washer()
    Sub IR()
    Sub DigitalZoom()

    'Toggle Functions
    Sub AutoPan()
    Sub PanReverseOn()
    Sub PanReverseOff()
    Sub TiltReverseOn()
    Sub TiltReverseOff()
    Sub ImageFlipOn()
    Sub ImageFlipOff()
    Sub WashWipeOn()
    Sub WashWipeOff()
    Sub AutoAlarmOn()
    Sub AutoAlarmOff()
    Sub MultiAlarmOn()
    Sub MultiAlarmOff()
    Sub DigitalZoomOn()
    Sub DigitalZoomOff()
    Sub AutoLowlightOn()
    Sub AutoLowlightOff()
    Sub AutoFlipOn()
    Sub AutoFlipOff()
    Sub PhotocellIROn()
    Sub PhotocellIROff()
    Sub CameraPowerOn()
    Sub CameraPowerOff()
    Sub AutoIROn()
    Sub AutoIROff()

    'Preset learning and moving
    Sub LearnPreset(ByVal Preset As Integer)
    Sub GotoPreset(ByVal Preset As Integer)
    Function MaxPreset() As Integer

    'Interrupt data handling
    Sub ReceiveData(ByVal Receive As Byte)

    'Extended comand functions
    Sub PotTest()
    Sub SetPotTestControl(ByVal Control As Integer)
    Sub GetTempHumidity()
    Sub GetTimers()
    Sub ClearStatistics()
    Sub SetSerialNumber(ByVal Serial As String)
    Sub GetSerialNumber()
    Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte)
    ''' <summary>
    ''' Shutter speed and gain are Byte parameters, so callers can only pass values from 0 to 255.
    ''' </summary>
    Sub SetupIntShutter(ByVal ShutterSpeed As Byte)
    Sub SetupIntGain(ByVal Gain As Byte)
    Sub LearnWashPos()
    Sub LearnAlarmPos()
    Sub FindEndStops()
    Sub ShowBootMessage()
    Sub SetAlarmRelays(ByVal RelayData As Byte)
    Sub RecalibrateNow()
    ''' <summary>
    ''' Both timing values are Bytes, limiting each to 0 to 255 in whatever unit the implementation
    ''' applies.
    ''' </summary>
    Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte)
    'Private Masking functions
    Sub SSTopLeft()
    Sub SSBottomRight()
    Sub NDZTopLeft()
    Sub NDZBottomRight()
    Sub PrivacyMasksOn()
    Sub PrivacyMasksOff()
    Sub PrivacyCrosshairOn()
    Sub PrivacyCrosshairOff()
    Sub PrivacyMaskWholeScreen()
    Sub PrivacyClearWholeScreen()
    Sub PrivacySetCrosshair()
    Sub PrivacySetMaskType()
    Sub PrivacySetMaskPixel()
    Sub PrivacyClearMaskPixel()
    Sub PrivacyShowMaskStyle()
    Sub PrivacyHideMaskStyle()
    Sub PrivacySave()
    Sub PrivacyLoadfactoryDefaults()
    ''' <summary>
    ''' Raw two-byte form of the privacy operations; the named privacy methods above take no
    ''' arguments.
    ''' </summary>
    Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte)
    'Caption handling functions
    Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String)
    Sub ToggleCaptions()
    Sub ToggleCaptionMode()
    ''' <summary>
    ''' Sector number, start and end are each a single Byte, so every value lies between 0 and 255.
    ''' </summary>
    Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte)
    Sub OnScreenDataOn()
    Sub OnScreenDataOff()
    Sub DisplayMenu() 'Display Bosch Matrix TFT menu (only valid for serial communications protocol)

    Sub SelfDiagnosis()
    'Obbezo Specific commands
    Sub TestMicComms(ByVal Reps As Integer)
    Sub TestCamComms(ByVal Reps As Integer)
    Sub TestAlarmComms(ByVal Reps As Integer)
    Sub CancelCommsTest()
    Sub DetectMics()
    'Camera matrix specific commands
    Sub EnableMatrixAlarm(ByVal Alarm As Integer)
    Sub DisableMatrixAlarm()
    Sub WatchMatrixChannel(ByVal Channel As Integer)
    'Programmable Pan Specific commands
    Sub StartPresetTour(ByVal TourNumber As Integer)
    Sub StartPatternTour(ByVal TourNumber As Integer)
    Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer)
    Sub StartRecordPattern(ByVal TourNumber As Integer)
    Sub StopRecordPattern(ByVal TourNumber As Integer)
    Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer)
    ''' <summary>
    ''' Unlike the other setup calls this returns a Boolean, letting the implementation report
    ''' whether the new address took effect.
    ''' </summary>
    Function ChangeAddress(ByVal NewAddress As Integer) As Boolean

    'General system functions
    Sub ResetMic()
    Sub LoadFactoryDefaults()
    Sub SetMicComms(BaudRate As String, Protocol As String)
    Sub DownloadEEPROM(ByVal Filename As String)
    Sub UploadEEPROM(ByVal Filename As String)

    'Form setup
    Sub SetupForm()

    'Thermal camera special commands
    Sub ThermalOpenShutter()
    Sub ThermalCloseShutter()
    Sub ThermalAutoGain()
    Sub ThermalLowGain()
    Sub ThermalHighGain()
    Sub ThermalImageFlipOn()
    Sub ThermalImageFlipOff()
    Sub ThermalFFCModeAuto()
    Sub ThermalFFCModeManual()
    Sub ThermalAGCModeHistogram()
    Sub ThermalAGCModeLinear()
    Sub ThermalAGCModeOnceBright()
    Sub ThermalAGCModeAutoBright()
    Sub ThermalAGCModeManual()
    Sub ThermalAGCModeLogarithmic()
    Sub ThermalColourWhiteHot()
    Sub ThermalColourBlackHot()
    Sub ThermalColourFusion()
    Sub ThermalColourIronBow1()
    Sub ThermalColourIronBow2()
    Sub ThermalColourColour1()
    Sub ThermalColourColour2()
    Sub ThermalColourIceFire()
    Sub ThermalColourSepia()
    Sub ThermalColourGlowBow()
    Sub ThermalColourRainbow()
    Sub ThermalSetContrast(ByVal Contrast As Integer) '0 - 100
    Sub ThermalSetBrightness(ByVal Brightness As Integer) '0 - 100
    Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) '1 - 255 minutes (255 disables the fcc timer)
    Sub ThermalPerformFFC()
    'Direct command functions
    Sub SendDirectCommand(Command As String)

    'Ephox specific commands
    Sub GetMicStatus()

    'Sony specific commands
    Sub SetAutoHomePreset()
    Sub SetAutoHomeTour()
    Sub SetAutoHomePattern()
    Sub AutoHomeOff()
    Sub SetAutoHomeTime(ByVal Seconds As Integer)
    Sub ReMapAux(ByVal AuxNumber As Integer, AuxFunction As Integer)
    Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String)
    ''' <summary>
    ''' Read counterpart of SendSonySetCommand, keyed by the same preset and command numbers and
    ''' returning the data as a String.
    ''' </summary>
    Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String
    Sub CallSonySetPreset(ByVal PresetNumber As Integer)

    'Panasonic specific commands
    Sub PanasonicMenuOnOff()
    Sub PanasonicMenuEnter()
    Sub PanasonicMenuPosUp()
    Sub PanasonicMenuPosDown()
    Sub PanasonicMenuValUp()
    Sub PanasonicMenuValDown()



    'Ernitec Specific Commands
    Function GetPosition() As MICPosition
    ''' <summary>
    ''' GetPosition and GoToPosition share MICPosition, so a position read back can be stored and
    ''' later passed in unchanged.
    ''' </summary>
    Sub GoToPosition(ByVal NewPosition As MICPosition)
    Sub LearnHomePosition()
    Sub IRIlluminationOn()
    Sub IRIlluminationOff()

    'Sony Privacy 4 Commands
    Function Privacy4GetZoneCount() As Integer
    ''' <summary>
    ''' Download and upload exchange one PrivacyZoneRecord per call; the record itself holds no zone
    ''' number field.
    ''' </summary>
    Function Privacy4DownloadZoneData(ByVal ZoneNumber As Integer) As PrivacyZoneRecord
    Sub Privacy4UploadZoneData(ByVal NewMask As PrivacyZoneRecord)
    Sub Privacy4GeneralCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte)
    Sub Privacy4ExtendedCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte, ByVal Byte4 As Byte)
    Sub Privacy4EraseAllMasks()
    Sub PrivacyConfigurationUpright()
    Sub PrivacyConfigurationCanted()
    Sub PrivacyConfigurationInverted()
    Sub PrivacyConfigurationInvertedIR()
    Sub EFlipOn()
    Sub EFlipOff()

    'Bosch Auxiliary outputs
    Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean)

    'Brushed motor parameters
    Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer)

    'Change Site Command
    Sub ChangeSite(ByVal NewSite As Integer)

End Interface

''' <summary>
''' Value type with four Integer fields, all public because Dim inside a Structure means Public;
''' assigning it copies all four values.
''' </summary>
Public Structure MICPosition
    Dim PanPos As Integer
    Dim TiltPos As Integer
    Dim ZoomPos As Integer
    Dim TiltOffset As Integer
End Structure

''' <summary>
''' Eight unsigned 16-bit fields, each limited to 0 to 65535.
''' </summary>
Public Structure PrivacyZoneRecord
    Dim PanPos As UShort
    Dim TiltPos As UShort
    Dim ZoomPos As UShort
    Dim CursorX As UShort
    Dim CursorY As UShort
    Dim Mode As UShort
    Dim Mask As UShort
    Dim XX As UShort
End Structure

''' <summary>
''' Several settings appear twice, once as a Byte and once as a String. Nothing in the structure
''' keeps each pair in step, so code that fills it must set both halves.
''' </summary>
Public Structure IPDeviceParameters
    Dim Connected As Boolean
    Dim DeviceName As String
    Dim IPString As String
    Dim CamName As String

    Dim SerialPortAppMode As Byte
    Dim SerialPortAppModeString As String
    Dim SerialPortMode As Byte
    Dim SerialPortModeString As String
    Dim HalfDuplexMode As Byte
    Dim HalfDuplexModeString As String

    ''' <summary>
    ''' Baud rate exists only as a String, while data bits and stop bits exist only as Bytes.
    ''' </summary>
    Dim BaudRate As String
    Dim Parity As Byte
    Dim ParityString As String
    Dim DataBits As Byte
    Dim StopBits As Byte
End Structure

''' <summary>
''' Friend limits this structure to the assembly that declares it.
''' </summary>
Friend Structure SonySetStrings
    Dim CommandString As String
    Dim OptionString As String
    Dim OptionValue As String
End Structure
