' STAND-IN: video SDK (Bosch.VideoSDK) that connects to the encoder and renders its video in an
' ActiveX control. Connecting answers through the connector's ConnectResult event, after the call
' returns (on the caller's synchronization context): an encoder listed in CAMSET_ENCODERS gives a
' proxy with one video input, any other address a failure. The video control is a plain control
' that paints black with the encoder's address (no video), raises MouseAction from its own mouse
' events and saves what it shows as a JPEG.
Namespace Bosch.VideoSDK

    ' The video of one encoder input; the stand-in knows only the encoder's address
    Public Class DataStream
        Friend Address As String
    End Class

End Namespace

Namespace Bosch.VideoSDK.Device

    Public Enum ConnectResultEnum
        creConnected = 0
        creConnectionFailed = 1
    End Enum

    Public Class DeviceConnector
        Public Event ConnectResult(ByVal Result As ConnectResultEnum, ByVal URL As String, ByVal Proxy As DeviceProxy)

        ' URL is "service:password@a.b.c.d" or a bare address
        Public Sub ConnectAsync(ByVal URL As String)
            Dim Context As Threading.SynchronizationContext = Vcs.RcpPlus.RcpClient.Caller()
            Dim Host As String = Mid(URL, InStr(URL, "@") + 1)
            Dim Result As ConnectResultEnum = ConnectResultEnum.creConnectionFailed
            Dim Proxy As DeviceProxy = Nothing

            If Vcs.RcpPlus.NetworkScanner.Addresses().Contains(Host) Then
                Proxy = New DeviceProxy
                Proxy.VideoInputs.Add(New VideoInput With {.Stream = New DataStream With {.Address = Host}})
                Result = ConnectResultEnum.creConnected
            End If
            Context.Post(Sub(State As Object) RaiseEvent ConnectResult(Result, URL, Proxy), Nothing)
        End Sub
    End Class

    Public Class VideoInput
        Public Stream As DataStream
    End Class

    Public Class DeviceProxy
        ' Numbered from 1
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

    ' lParam holds the pointer's X in its low word and Y in its high word; wParam holds the wheel
    ' delta in its high word
    Public Class _ICameoEvents_MouseActionEvent
        Public evt As CameoLib.MouseEventEnum
        Public wParam As Integer
        Public lParam As Integer
    End Class

    Public Class AxCameo
        Inherits Windows.Forms.Control
        Implements ComponentModel.ISupportInitialize

        Private Stream As DataStream

        Public Event MouseAction(ByVal sender As Object, ByVal e As _ICameoEvents_MouseActionEvent)

        ' The ActiveX control's saved state; not used, and Nothing when the form's resources have none
        Public Property OcxState As Windows.Forms.AxHost.State

        ' The renderer's overlays; there are none here
        Public Property EnableOverlay As Boolean

        Public Sub New()
            BackColor = Drawing.Color.Black
            ForeColor = Drawing.Color.White
        End Sub

        Public Sub SetVideoStream(ByVal Stream As DataStream)
            Me.Stream = Stream
            Invalidate()
        End Sub

        Public Sub CaptureSingleFrame(ByVal FileName As String)
            Using Frame As New Drawing.Bitmap(Width, Height)
                DrawToBitmap(Frame, New Drawing.Rectangle(0, 0, Width, Height))
                Frame.Save(FileName, Drawing.Imaging.ImageFormat.Jpeg)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            If Stream IsNot Nothing Then
                Using Brush As New Drawing.SolidBrush(ForeColor)
                    e.Graphics.DrawString(Stream.Address, Font, Brush, 4, 4)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As Windows.Forms.MouseEventArgs)
            MyBase.OnMouseMove(e)
            Raise(CameoLib.MouseEventEnum.EvtMouseMove, 0, e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As Windows.Forms.MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Raise(CameoLib.MouseEventEnum.EvtMouseLeftDown, 0, e)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As Windows.Forms.MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Raise(CameoLib.MouseEventEnum.EvtMouseLeftUp, 0, e)
            End If
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As Windows.Forms.MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Raise(CameoLib.MouseEventEnum.EvtMouseWheelChanged, e.Delta << 16, e)
        End Sub

        Private Sub Raise(ByVal Evt As CameoLib.MouseEventEnum, ByVal WParam As Integer, ByVal e As Windows.Forms.MouseEventArgs)
            RaiseEvent MouseAction(Me, New _ICameoEvents_MouseActionEvent With {.evt = Evt, .wParam = WParam, .lParam = (e.Y << 16) Or (e.X And &HFFFF)})
        End Sub

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
