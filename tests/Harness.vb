Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms
Imports Universal_Camset

''' <summary>
''' Starts the program once for the whole test run, through its own start code (My.MyApplication:
''' splash screen, then Camset) on a thread of its own, and runs each test's steps on that thread,
''' where the program's default form instances live. The camera stand-in and the serial stand-in
''' are started first, so the program finds the serial port they make when it fills its port list.
''' </summary>
Public Module Harness

    ' The serial port that the serial stand-in makes; CAMSET_TEST_SERIAL names another, so that
    ' two test runs on one machine do not share it.
    Public ReadOnly SerialPortName As String = If(Environment.GetEnvironmentVariable("CAMSET_TEST_SERIAL"), "/dev/ttyUSB9")
    Public Const CameraAddress As Integer = 1
    ' The camera's alarm inputs that are on: 1 and 3
    Public Const CameraAlarms As Integer = 5

    Public CameraPort As Integer
    ' The pages the main window held when it was first shown
    Public ShownAtStart As List(Of Form)
    ' Where the shared PTZ controls were then (pages take them in turn)
    Public PtzControlsHostAtStart As Windows.Forms.Control
    Private App As StartedApplication
    Private ReadOnly Started As New ManualResetEvent(False)
    Private ReadOnly Helpers As New List(Of Process)
    Private ReadOnly CameraLog As New List(Of String)

    ''' <summary>
    ''' The program's own application class, with the form it made its main window exposed.
    ''' </summary>
    Private Class StartedApplication
        Inherits Universal_Camset.My.MyApplication

        Public ReadOnly Property Window As Form
            Get
                Return MainForm
            End Get
        End Property

        Protected Overrides Sub OnCreateMainForm()
            MyBase.OnCreateMainForm()
            AddHandler MainForm.Shown, Sub()
                                           ShownAtStart = CType(MainForm, Camset).CamsetActivePanel.Controls.Cast(Of Form)().ToList()
                                           PtzControlsHostAtStart = Forms.PTZControls.Parent
                                           Started.Set()
                                       End Sub
        End Sub

        Protected Overrides Function OnInitialize(ByVal commandLineArgs As ObjectModel.ReadOnlyCollection(Of String)) As Boolean
            ' The two-second minimum splash time is the program's; tests need not wait for it.
            MinimumSplashScreenDisplayTime = 0
            Return MyBase.OnInitialize(commandLineArgs)
        End Function
    End Class

    Public ReadOnly Property RepoRoot As String
        Get
            Dim Folder As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
            Do Until Directory.Exists(Path.Combine(Folder, "stubs"))
                Folder = Path.GetDirectoryName(Folder.TrimEnd("/"c))
            Loop
            Return Folder
        End Get
    End Property

    ''' <summary>
    ''' Runs Steps on the program's thread and waits for them; an exception there fails the test.
    ''' </summary>
    Public Sub OnProgram(ByVal Steps As Action)
        Dim Failure As Exception = Nothing

        StartProgram()
        App.Window.Invoke(Sub()
                              Try
                                  Steps()
                              Catch ex As Exception
                                  Failure = ex
                              End Try
                          End Sub)
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    Public Function OnProgram(Of T)(ByVal Steps As Func(Of T)) As T
        Dim Result As T
        OnProgram(Sub() Result = Steps())
        Return Result
    End Function

    Private Sub StartProgram()
        SyncLock Started
            If App IsNot Nothing Then Exit Sub
            StartStandIns()
            App = New StartedApplication()
            Dim UiThread As New Thread(Sub() App.Run(New String() {}))
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.IsBackground = True
            UiThread.Start()
            If Not Started.WaitOne(60000) Then Throw New TimeoutException("The program did not start.")
        End SyncLock
    End Sub

    Private Sub StartStandIns()
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)

        ' A free port for the camera
        Listener.Start()
        CameraPort = CType(Listener.LocalEndpoint, IPEndPoint).Port
        Listener.Stop()

        Dim Camera As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(RepoRoot, "stubs/CameraStandIn/bin/Debug/net48/CameraStandIn.exe") & """ " & CameraPort & " " & CameraAddress & " " & CameraAlarms) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler Camera.OutputDataReceived, Sub(Sender As Object, e As DataReceivedEventArgs)
                                                  If e.Data IsNot Nothing Then
                                                      SyncLock CameraLog
                                                          CameraLog.Add(e.Data)
                                                      End SyncLock
                                                  End If
                                              End Sub
        Camera.BeginOutputReadLine()
        Helpers.Add(Camera)
        WaitForPort(CameraPort)
        ' A link left behind by an earlier run that was killed would be taken for this one.
        File.Delete(SerialPortName)
        Helpers.Add(Process.Start(New ProcessStartInfo(Path.Combine(RepoRoot, "stubs/serial/start-serial.sh"), SerialPortName & " " & CameraPort) With {.UseShellExecute = False}))
        Dim Waited As Integer
        Do Until File.Exists(SerialPortName) Or Waited > 100
            Thread.Sleep(100)
            Waited += 1
        Loop

        Environment.SetEnvironmentVariable("CAMSET_ENCODERS", "127.0.0.1")
        Environment.SetEnvironmentVariable("CAMSET_ENCODER_SERIAL", "127.0.0.1:" & CameraPort)
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() StopStandIns()
    End Sub

    ''' <summary>
    ''' Chooses the MIC model, the protocol and the port on the main window, as a user does (the
    ''' serial stand-in's port when Port is left out). A list is set again only when it changes.
    ''' </summary>
    Public Sub UseCamera(ByVal Model As String, ByVal Protocol As String, Optional ByVal Port As String = Nothing)
        With Forms.Camset
            If Not Model.Equals(.MicModelList.SelectedItem) Then .MicModelList.SelectedItem = Model
            If Not Protocol.Equals(.ProtocolList.SelectedItem) Then .ProtocolList.SelectedItem = Protocol
            If Port Is Nothing Then Port = SerialPortName
            If Not Port.Equals(.CommPortList.SelectedItem) Then .CommPortList.SelectedItem = Port
        End With
    End Sub

    ''' <summary>
    ''' Forgets what the camera stand-in has logged so far. It logs each frame it takes in as "&lt;- "
    ''' and the frame from its address up to its checksum, and each answer as "-&gt; ".
    ''' </summary>
    Public Sub ClearCameraLog()
        SyncLock CameraLog
            CameraLog.Clear()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Waits up to two seconds, letting the program run, for a camera log line that contains Text,
    ''' and says whether one came.
    ''' </summary>
    Public Function CameraLogged(ByVal Text As String) As Boolean
        Return CameraLoggedLike(System.Text.RegularExpressions.Regex.Escape(Text))
    End Function

    ''' <summary>
    ''' As CameraLogged, for a line that matches the regular expression Pattern.
    ''' </summary>
    Public Function CameraLoggedLike(ByVal Pattern As String) As Boolean
        Dim Until As Date = Now.AddSeconds(2)
        Do
            SyncLock CameraLog
                If CameraLog.Exists(Function(Line) System.Text.RegularExpressions.Regex.IsMatch(Line, Pattern)) Then Return True
            End SyncLock
            Application.DoEvents()
            Thread.Sleep(10)
        Loop Until Now > Until
        Return False
    End Function

    ''' <summary>
    ''' How many lines of the camera's log contain Text, once a fifth of a second has let lines on
    ''' their way arrive.
    ''' </summary>
    Public Function CameraLoggedCount(ByVal Text As String) As Integer
        Dim Until As Date = Now.AddSeconds(0.2)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop Until Now > Until
        SyncLock CameraLog
            Return CameraLog.FindAll(Function(Line) Line.Contains(Text)).Count
        End SyncLock
    End Function

    ''' <summary>
    ''' Runs Steps inside the next modal dialog or message box that the program shows. Call it on
    ''' the program's thread just before the step that shows the dialog: Steps wait in the message
    ''' queue until a modal form is up, and get that form.
    ''' </summary>
    Public Sub InNextDialog(ByVal Steps As Action(Of Form))
        ' A timer looks for the dialog, so that the program's own waits (DoEvents loops) run on
        ' meanwhile; a dialog that is already open is not taken for it.
        Dim Before As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(Open) Open.Modal And Open.Visible).ToList()
        Dim Until As Date = Now.AddSeconds(20)
        Dim Poll As New Windows.Forms.Timer With {.Interval = 20}

        AddHandler Poll.Tick, Sub()
                                  Dim Dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(Open) Open.Modal And Open.Visible And Not Before.Contains(Open))
                                  If Dialog IsNot Nothing Or Now > Until Then Poll.Dispose()
                                  If Dialog IsNot Nothing Then Steps(Dialog)
                              End Sub
        Poll.Start()
    End Sub

    ''' <summary>
    ''' Presses the button with this text in the next message box that the program shows.
    ''' </summary>
    Public Sub AnswerMessageBox(ByVal ButtonText As String)
        InNextDialog(Sub(Box) Box.Controls.OfType(Of Button)().First(Function(Choice) Choice.Text = ButtonText).PerformClick())
    End Sub

    Private Sub StopStandIns()
        ' The program stops polling its serial port first: once the serial stand-in has gone, each
        ' read of the port throws.
        If App IsNot Nothing Then App.Window.BeginInvoke(Sub() Forms.Camset.UsbReadTimer.Enabled = False).AsyncWaitHandle.WaitOne(5000)
        For Each Helper As Process In Helpers
            Try
                If Not Helper.HasExited Then Helper.Kill()
            Catch ex As Exception
            End Try
        Next
        File.Delete(SerialPortName)
    End Sub

    Private Sub WaitForPort(ByVal Port As Integer)
        For Attempt As Integer = 1 To 100
            Try
                Using Probe As New TcpClient("127.0.0.1", Port)
                    Exit Sub
                End Using
            Catch ex As SocketException
                Thread.Sleep(100)
            End Try
        Next
        Throw New TimeoutException("The camera stand-in did not start.")
    End Sub

End Module
