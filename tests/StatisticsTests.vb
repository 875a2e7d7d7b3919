Imports Universal_Camset

''' <summary>
''' MIC statistics page (Diagnostics > MIC Statistics): readings and timers from the camera.
''' </summary>
Public Class StatisticsTests

    <Fact>
    Public Sub TemperatureAndHumidityComeFromTheCameraOverTheSerialPort()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.Temperature)
                      Forms.TemperatureTimers.GetTemperatureButton.PerformClick()
                      Assert.InRange(Val(Forms.TemperatureTimers.CurrentTempLabel.Text), 19.0, 40.0)
                      Assert.InRange(Val(Forms.TemperatureTimers.CurrentHumidityLabel.Text), 1.0, 100.0)
                  End Sub)
    End Sub

End Class
