''' <summary>
''' Pages that the menus open with SwitchActiveForm. Each value is the page's Form constant in
''' Defines.vb.
''' </summary>
Public Enum Pages
    AboutAndContact = FormAboutContact
    PTZ = FormAuxQuickStart
    BrushedMotorsPage = FormBrushedMotorParams
    Preferences = FormCamsetSettings
    CommsTest = FormCommsTesting
    DataMon = FormDataMonitor
    DefaultLoader = FormDefaultLoader
    CustomCommand = FormDirectCommand
    EEPROMCopier = FormEEPROMLoader
    ProgramMIC = FormMICProgrammer
    PotTest = FormPotTestMain
    PresetsAndTours = FormPresetsTours
    Privacy3Calibration = FormPrivacy3Calibration
    Privacy4Calibration = FormPrivacy4Calibration
    ReMapPelcoAux = FormReMapPelcoAux
    RotationalAnalyser = FormRotationAnalyser
    Alarm = FormSettingsAlarm
    CameraModule = FormSettingsCamera
    Captions = FormSettingsCaptions
    GeneralControl = FormSettingsControl
    IRLowlight = FormSettingsIRLowlight
    Privacy = FormSettingsPrivacy
    UnitSerialNumber = FormSettingsSerialNumber
    SonySet = FormSettingsSonySet
    Thermal = FormSettingsThermal
    Temperature = FormTemperatureTimers
End Enum

''' <summary>
''' Sub page shown in MotorTestMain's ControlsPanel (MotorTestMain.PotTestSubControl).
''' </summary>
Public Enum MotorTest
    PTZ = FormPotTestPTZ
    Settings = FormPotTestSettings
End Enum
