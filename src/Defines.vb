' Holds the program's shared integer codes: a numbering of its forms, a numbering of the quick
' start wizard's screens, and, for each wizard question, the codes of its possible answers. The
' public QuickStartSettings structure keeps the chosen answers, one Byte per question, so every
' answer code here has to fit in 0 to 255. Answer codes start at 0, so 0 is a real choice. An
' unanswered question is therefore marked with QuickStartSettingEmpty (255) rather than zero.
Option Explicit On

Module Defines

    ' These constants define what order the forms will be opened
    Public Const FormAboutContact As Integer = 1
    ''' <summary>
    ''' Form numbers run from 1 to 31 with no gaps or repeats, in the alphabetical order of their
    ''' names, so each form has its own slot in the opening order.
    ''' </summary>
    Public Const FormAuxQuickStart As Integer = 2
    Public Const FormBrushedMotorParams As Integer = 3
    Public Const FormCamsetSettings As Integer = 4
    Public Const FormCommsTesting As Integer = 5
    Public Const FormDataMonitor As Integer = 6
    Public Const FormDefaultLoader As Integer = 7
    Public Const FormDirectCommand As Integer = 8
    Public Const FormEEPROMLoader As Integer = 9
    Public Const FormMICProgrammer As Integer = 10
    Public Const FormPotTestMain As Integer = 11
    Public Const FormPotTestPTZ As Integer = 12
    Public Const FormPotTestSettings As Integer = 13
    Public Const FormPresetsTours As Integer = 14
    Public Const FormPrivacy3Calibration As Integer = 15
    Public Const FormPrivacy4Calibration As Integer = 16
    Public Const FormPrivacyDirectCommands As Integer = 17
    Public Const FormPTZControls As Integer = 18
    Public Const FormReMapPelcoAux As Integer = 19
    Public Const FormRotationAnalyser As Integer = 20
    Public Const FormSettingsAlarm As Integer = 21
    Public Const FormSettingsCamera As Integer = 22
    Public Const FormSettingsCaptions As Integer = 23
    Public Const FormSettingsControl As Integer = 24
    Public Const FormSettingsIRLowlight As Integer = 25
    Public Const FormSettingsPrivacy As Integer = 26
    Public Const FormSettingsSerialNumber As Integer = 27
    Public Const FormSettingsSonySet As Integer = 28
    Public Const FormSettingsThermal As Integer = 29
    Public Const FormSetupMenuExplorer As Integer = 30
    Public Const FormTemperatureTimers As Integer = 31

    ' Quick start constants (what screen text we display)
    Public Const QuickStartIntroduction As Integer = 1
    ''' <summary>
    ''' Screen numbers run from 1 to 15. QuickStartPanFailed (3) is a separate screen between the
    ''' pan step and the model question, and QuickStartFinish (15) is the last screen.
    ''' </summary>
    Public Const QuickStartPan As Integer = 2
    Public Const QuickStartPanFailed As Integer = 3
    Public Const QuickStartModel As Integer = 4
    Public Const QuickStartOrientation As Integer = 5
    Public Const QuickStartIRMode As Integer = 6
    Public Const QuickStartLowlightMode As Integer = 7
    Public Const QuickStartFlipMode As Integer = 8
    Public Const QuickStartWasher As Integer = 9
    Public Const QuickStartHome As Integer = 10
    Public Const QuickStartDigitalZoom As Integer = 11
    Public Const QuickStartThermalColour As Integer = 12
    Public Const QuickStartAlarms As Integer = 13
    Public Const QuickStartMultiAlarm As Integer = 14
    Public Const QuickStartFinish As Integer = 15

    ' Structure for recording the quick start settings
    Public Structure QuickStartSettingsStructure
        ''' <summary>
        ''' Each field holds one answer code or QuickStartSettingEmpty. The introduction, pan, pan
        ''' failed and finish screens have no field. ThermalColour is stored last even though its
        ''' screen (12) comes before Alarms (13), so a field's position does not follow screen
        ''' order.
        ''' </summary>
        Public Model As Byte
        Public Orientation As Byte
        Public IRMode As Byte
        Public LowlightMode As Byte
        Public FlipMode As Byte
        Public Washer As Byte
        Public Home As Byte
        Public DigitalZoom As Byte
        Public Alarms As Byte
        Public MultiAlarm As Byte
        Public ThermalColour As Byte
    End Structure

    ' Strcuture for the quick start definitions
    Public QuickStartSettings As QuickStartSettingsStructure

    ' An empty quick start setting
    Public Const QuickStartSettingEmpty As Integer = &HFF

    ' Quick start model constants
    Public Const ModelMIC500 As Integer = 0
    ''' <summary>
    ''' The brushless and brushed MIC400 variants use the same order (AL, ST, IR, PA), so each
    ''' brushed code is its brushless code plus 8. For example, AL brushless 1 becomes brushed 9,
    ''' and PA brushless 4 becomes brushed 12.
    ''' </summary>
    Public Const ModelMIC400ALBrushless As Integer = 1
    Public Const ModelMIC400STBrushless As Integer = 2
    Public Const ModelMIC400IRBrushless As Integer = 3
    Public Const ModelMIC400PABrushless As Integer = 4
    Public Const ModelMIC412TI As Integer = 5
    Public Const ModelMIC412TF As Integer = 6
    Public Const ModelMIC440 As Integer = 7
    Public Const ModelMIC300 As Integer = 8
    Public Const ModelMIC400ALBrushed As Integer = 9
    Public Const ModelMIC400STBrushed As Integer = 10
    Public Const ModelMIC400IRBrushed As Integer = 11
    Public Const ModelMIC400PABrushed As Integer = 12

    ' Quick start orientation constants
    Public Const OrientationUpright As Integer = 0
    Public Const OrientationCanted As Integer = 1
    Public Const OrientationInverted As Integer = 2

    ' Quick start IR mode constants
    Public Const IRModeManual As Integer = 0
    Public Const IRModeAutomatic As Integer = 1
    Public Const IRModePhotocell As Integer = 2

    ' Quick start Lowlight mode constants
    Public Const LowlightModeAutomatic As Integer = 0
    Public Const LowlightModeFrameIntegration As Integer = 1

    ' Quick start Flip mode constants
    Public Const FlipModeOff As Integer = 0
    Public Const FlipModeAutoFlip As Integer = 1
    Public Const FlipModeEFlip As Integer = 2

    ' Quick start Washer constants
    Public Const WasherFitted As Integer = 0
    ''' <summary>
    ''' Washer, digital zoom, alarms and multi alarm all use 0 for the fitted or on state and 1 for
    ''' off. This is the reverse of a True/False reading, so a 0 stored in QuickStartSettings means
    ''' the feature is enabled.
    ''' </summary>
    Public Const WasherNotFitted As Integer = 1

    ' Quick start Home mode constants
    Public Const HomeModeOff As Integer = 0
    Public Const HomeModePreset As Integer = 1
    Public Const HomeModeTour As Integer = 2
    Public Const HomeModePattern As Integer = 3

    ' Quick start digital zoom constants
    Public Const DigitalZoomOn As Integer = 0
    Public Const DigitalZoomOff As Integer = 1

    ' Quick start default alarms constants
    Public Const AlarmsOn As Integer = 0
    Public Const AlarmsOff As Integer = 1

    ' Quick start multi alarm constants
    Public Const MultiAlarmsOn As Integer = 0
    Public Const MultiAlarmsOff As Integer = 1

    ' Quick start default thermal colour constants
    Public Const ThermalColourWhiteHot As Integer = 0
    ''' <summary>
    ''' The eleven thermal colour codes run from 0 to 10 without gaps, well below the 255 empty
    ''' marker.
    ''' </summary>
    Public Const ThermalColourBlackHot As Integer = 1
    Public Const ThermalColourFusion As Integer = 2
    Public Const ThermalColourRainbow As Integer = 3
    Public Const ThermalColourGlowbow As Integer = 4
    Public Const ThermalColourIronBow1 As Integer = 5
    Public Const ThermalColourIronBow2 As Integer = 6
    Public Const ThermalColourSepia As Integer = 7
    Public Const ThermalColourColour1 As Integer = 8
    Public Const ThermalColourColour2 As Integer = 9
    Public Const ThermalColourIceFire As Integer = 10

    ' Quick finish constants
    Public Const FinishSave As Integer = 0
    ''' <summary>
    ''' These are the two answers to the last wizard screen, save or leave without saving. No
    ''' QuickStartSettings field holds them.
    ''' </summary>
    Public Const FinishWithoutSave As Integer = 1

End Module
