Imports Universal_Camset

Public Class StartTests

    <Fact>
    Public Sub StartShowsThePtzPageWithTheProtocolListFilled()
        OnProgram(Sub()
                      Assert.True(Forms.Camset.Visible)
                      ' Only the AuxQuickStart form may have been shown at start, and its PTZPanel
                      ' must host the PTZ controls. FV must already be in the protocol list.
                      Assert.Equal({CType(Forms.AuxQuickStart, Form)}, ShownAtStart)
                      Assert.Same(Forms.AuxQuickStart.PTZPanel, PtzControlsHostAtStart)
                      Assert.Contains("FV", Forms.Camset.ProtocolList.Items.Cast(Of String)())
                  End Sub)
    End Sub

End Class
