Imports System.Data
Imports System.Math
Imports ZedGraph
Imports System.Windows.Forms

Partial Public Class Camset

    '-------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------
    'UNIVERSAL CAM SETUP SOFTWARE.
    '-------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------
    'UserAccess Levels
    Public Const UserLevel As Integer = 3
    ''' <summary>
    ''' Levels rise from 1 to 3, each adding to the one below; UserLevel is fixed at 3, the same as
    ''' UserDeveloper.
    ''' </summary>
    Public Const UserStandard As Integer = 1      'Standard functionality
    Public Const UserProduction As Integer = 2    'Standard Plus Functionality
    Public Const UserDeveloper As Integer = 3     'even more advanced functions

    Public Const DefaultCaption As Integer = 255  'Default time Display

    ''' <summary>
    ''' Graphic draws into this bitmap only; replacing PotTestBMP without creating a new Graphic
    ''' would leave drawing going to the old image.
    ''' </summary>
    Public PotTestBMP As New Bitmap(700, 285)
    Public Graphic As Graphics = Graphics.FromImage(PotTestBMP)

    Private data As String

    Public PotTestMICTester As Boolean

    Public PotTestOutput As New System.Data.DataSet
    Public SettingsOutput As New System.Data.DataSet
    Public SettingsInput As New System.Data.DataSet
    Public PrivacyMaskData As New System.Data.DataSet     '3 or 4 Byte data List for PM X/Y/W/H should a settings string ever be required
    Public PrivacyCalibration As New System.Data.DataSet  'Required for Privacy Calibration Process - only need values for combobox

    Public EnableListChanges As Boolean = False 'Shared Variable used to disable event changes in list and text boxes during EEPROM Read/Write

    Private StoreKeys As Boolean = False
    Private KeyAllowed As Boolean = True

    Public MinPanPWM As Integer
    Public MaxPanPWM As Integer
    Public MinTiltPWM As Integer
    Public MaxTiltPWM As Integer

    Public PWMCount As Double
    Public PanPWMTotal As Double
    Public TiltPWMTotal As Double
    Public AveragePanPWM As Integer
    Public AverageTiltPWM As Integer
    Public PotTestReading As Integer

    Private UniversalCamsetBooted As Boolean = False

    Public AdvancedAccess As Boolean
    Public Privacy4SettingByte1 As Byte
    Public Privacy4SettingByte2 As Byte

    'Receive Statemachine that resides within Protocol Class Definitions
    Public Const ProtocolClassReceive As Integer = 0
    ''' <summary>
    ''' Receive state values must stay distinct, with ProtocolClassReceive as 0.
    ''' </summary>
    Public Const ProgrammerReceive As Integer = 1
    Public Const BootSetupReceive As Integer = 2
    Public Const SetupMenuReceive As Integer = 3

    Private BootSetupMode As Boolean

    Public CurrentForm As Integer = FormAuxQuickStart

    'Used for Preference Selection for Menu Arrangement

    Public RepeatCommand As Boolean
    Public QuickStartMode As Boolean

    Public DefaultWait As Integer = 250

    ''' <summary>
    ''' InitializeComponent builds the designer controls, so every WithEvents control is Nothing
    ''' until it has run. Field initializers such as PotTestBMP and the DataSets run before it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
