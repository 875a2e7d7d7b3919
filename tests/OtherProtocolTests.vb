Imports System.Windows.Forms
Imports Universal_Camset

''' <summary>
''' With another protocol the write-only jobs send that protocol's frames over the serial port.
''' The camera stand-in speaks only FV, so these tests look for the bytes it logs as "raw". The
''' expected frames are built here by each protocol's frame rule.
''' </summary>
Public Class OtherProtocolTests
    Inherits CameraControlTest

    ''' <summary>
    ''' Pelco D: FF, address, command 1, command 2, data 1, data 2, then the sum of the five bytes
    ''' after FF, modulo 256.
    ''' </summary>
    Private Function PelcoD(ByVal Command1 As Integer, ByVal Command2 As Integer, ByVal Data1 As Integer, ByVal Data2 As Integer) As String
        Return "<- raw: " & HexBytes(255, CameraAddress, Command1, Command2, Data1, Data2, (CameraAddress + Command1 + Command2 + Data1 + Data2) Mod 256)
    End Function

    ''' <summary>
    ''' Bosch: 128 + the number of bytes after this one, the address less one in two 7-bit bytes,
    ''' the data, then the sum of all bytes before, modulo 128.
    ''' </summary>
    Private Function Bosch(ByVal ParamArray Data() As Integer) As String
        Dim Frame As New List(Of Integer) From {128 + Data.Length + 3, (CameraAddress - 1) \ 128, (CameraAddress - 1) Mod 128}
        Frame.AddRange(Data)
        Frame.Add(Frame.Sum() Mod 128)
        Return "<- raw: " & HexBytes(Frame.ToArray())
    End Function

    Private Function HexBytes(ByVal ParamArray Values() As Integer) As String
        Return String.Concat(Values.Select(Function(Value) Value.ToString("X2")))
    End Function

    <Fact>
    Public Sub PelcoDPanAndWiperReachTheFarEndAsPelcoDFrames()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ, "Pelco D")
                      ' A protocol chosen anew: its first move carries no iris bit
                      UseCamera(Fv400, "FV")
                      UseCamera(Fv400, "Pelco D")
                      ClearCameraLog()
                      Press(Forms.PTZControls.LeftButton)
                      ' Command 2 bit 2 pan left; pan speed 50% of 63 = 32
                      Assert.True(CameraLogged(PelcoD(0, 4, 32, 0)))
                      Release(Forms.PTZControls.LeftButton)
                      Assert.True(CameraLogged(PelcoD(0, 0, 0, 0)))

                      ' The wiper is auxiliary 5: command 9 sets an auxiliary
                      ClickBox(Forms.AuxQuickStart.WiperCheck)
                      Assert.True(CameraLogged(PelcoD(0, 9, 0, 5)))
                  End Sub)
    End Sub

    <Fact>
    Public Sub PelcoDReMapsAnAuxiliaryThroughPresets()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.ReMapPelcoAux)
                      Assert.False(Forms.ReMapPelcoAux.ReMapAuxSetButton.Enabled)

                      Prepare(Fv400, Pages.PTZ, "Pelco D")
                      Forms.Camset.ReMapPelcoAuxiliaryToolStripMenuItem.PerformClick()
                      With Forms.ReMapPelcoAux
                          .ReMapAuxNumberList.SelectedItem = "3"
                          .ReMapAuxFunctionList.SelectedItem = "Wiper"
                          .ReMapAuxSetButton.PerformClick()
                      End With
                      ' Learn preset (command 3) 31 twice, then the aux number and the function, each from 1
                      Assert.True(CameraLogged(PelcoD(0, 3, 0, 31)))
                      Assert.True(CameraLogged(PelcoD(0, 3, 0, 3)))
                      Assert.True(CameraLogged(PelcoD(0, 3, 0, 5)))
                  End Sub)
    End Sub

    <Fact>
    Public Sub BoschPanAndAuxReachTheFarEndAsBoschFrames()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ, "Bosch")
                      Press(Forms.PTZControls.LeftButton)
                      ' Manual control 5: normal zoom speed 70, pan speed 8 (50% of 15) x 8, pan left 2
                      Assert.True(CameraLogged(Bosch(5, &H70, 8 * 8, 2)))
                      Release(Forms.PTZControls.LeftButton)
                      Assert.True(CameraLogged(Bosch(5, &H70, 0, 0)))

                      With Forms.AuxQuickStart
                          .AuxValueText.Text = "12"
                          .AuxOnButton.PerformClick()
                          ' Aux command 7, on 1, aux 12
                          Assert.True(CameraLogged(Bosch(7, 1, 12)))
                          .AuxOffButton.PerformClick()
                          Assert.True(CameraLogged(Bosch(7, 2, 12)))
                          ' Aux 10 puts a line feed in the frame; the far end still sees every byte.
                          .AuxValueText.Text = "10"
                          .AuxOnButton.PerformClick()
                          Assert.True(CameraLogged(Bosch(7, 1, 10)))

                          .AuxValueText.Text = "x"
                          Assert.Equal("Aux number not valid", MessageBoxFrom(Sub() .AuxOnButton.PerformClick()))
                          .AuxValueText.Text = "1"
                      End With
                  End Sub)
    End Sub

    ''' <summary>
    ''' Pelco P: A0, the address less one, four command bytes, AF, then the XOR of all bytes
    ''' before. An address box below 1 sends nothing.
    ''' </summary>
    <Fact>
    Public Sub PelcoPPanGoesToTheAddressInTheBoxAndNoneBelowOne()
        OnProgram(Sub()
                      For Each Model As String In New String() {Fv400, "412", Fv500}
                          Prepare(Model, Pages.PTZ, "Pelco P")
                          Forms.Camset.CurrentAddress.Text = "0"
                          Press(Forms.PTZControls.LeftButton)
                          Release(Forms.PTZControls.LeftButton)
                          Assert.Equal(0, CameraLoggedCount("<- raw: A0FF"))

                          Forms.Camset.CurrentAddress.Text = CStr(CameraAddress)
                          Press(Forms.PTZControls.LeftButton)
                          ' Command 2 bit 2 pan left
                          Assert.True(CameraLogged("<- raw: A0" & (CameraAddress - 1).ToString("X2") & "0004"), Model)
                          Release(Forms.PTZControls.LeftButton)
                      Next
                  End Sub)
    End Sub

    ''' <summary>
    ''' VCL: the address + 127, then the command. 128 is the highest address that fits in the byte:
    ''' above it nothing goes out, and a new address above it is refused.
    ''' </summary>
    <Fact>
    Public Sub VclPanGoesToTheAddressInTheBoxUpTo128()
        OnProgram(Sub()
                      For Each Model As String In New String() {Fv400, "412", Fv500}
                          Prepare(Model, Pages.PTZ, "VCL")
                          Try
                              Forms.Camset.CurrentAddress.Text = "129"
                              Press(Forms.PTZControls.LeftButton)
                              Release(Forms.PTZControls.LeftButton)

                              Forms.Camset.CurrentAddress.Text = "128"
                              Press(Forms.PTZControls.LeftButton)
                              Assert.True(CameraLogged("<- raw: FF4C"), Model)
                              Release(Forms.PTZControls.LeftButton)
                              Assert.Contains("too high", MessageBoxFrom(Sub() Forms.Camset.Protocol.ChangeAddress(200)))
                          Finally
                              Forms.Camset.CurrentAddress.Text = CStr(CameraAddress)
                          End Try
                      Next
                  End Sub)
    End Sub

    <Fact>
    Public Sub KalatelCustomCommandGoesOutAsTyped()
        OnProgram(Sub()
                      Prepare(Fv500, Pages.CustomCommand, "Kalatel")
                      ' A byte below 32 in it, so the camera stand-in takes it for another protocol's frame
                      ' and keeps no setup menu line from it for later tests.
                      Forms.DirectCommand.DirectCommandtext.Text = "15 42"
                      Forms.DirectCommand.SendDirectCommandButton.PerformClick()
                      Assert.True(CameraLogged("<- raw: 1542"))
                  End Sub)
    End Sub

End Class
