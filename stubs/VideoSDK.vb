Namespace Bosch.VideoSDK
    Public Class DataStream
    End Class
End Namespace
Namespace Bosch.VideoSDK.Device
    Public Enum ConnectResultEnum
        creConnected = 0
    End Enum
    Public Class DeviceConnector
    End Class
    Public Class VideoInput
        Public Stream As DataStream
    End Class
    Public Class DeviceProxy
        Public VideoInputs As New Microsoft.VisualBasic.Collection
        Public Sub Disconnect()
        End Sub
    End Class
End Namespace
Namespace Bosch.VideoSDK.CameoLib
    Public Enum MouseEventEnum
        EvtMouseMove
        EvtMouseLeftDown
        EvtMouseLeftUp
        EvtMouseWheelChanged
    End Enum
End Namespace
Namespace Bosch.VideoSDK.AxCameoLib
    Public Class _ICameoEvents_MouseActionEvent
        Public evt As CameoLib.MouseEventEnum
        Public wParam As Integer
        Public lParam As Integer
    End Class
    Public Class AxCameo
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize
        Public Property OcxState As System.Windows.Forms.AxHost.State
        Public Property EnableOverlay As Boolean
        Public Sub SetVideoStream(ByVal Stream As DataStream)
        End Sub
        Public Sub CaptureSingleFrame(ByVal FileName As String)
        End Sub
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
