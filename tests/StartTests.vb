Imports Universal_Camset

Public Class StartTests

    <Fact>
    Public Sub StartShowsThePtzPageWithTheProtocolListFilled()
        OnProgram(Sub()
                      Assert.True(Forms.Camset.Visible)
                      Assert.Equal(CInt(Pages.PTZ), Forms.Camset.CurrentForm)
                      Assert.True(Forms.Camset.CamsetActivePanel.Controls.Contains(Forms.AuxQuickStart))
                      Assert.True(Forms.AuxQuickStart.PTZPanel.Controls.Contains(Forms.PTZControls))
                      Assert.Contains("FV", Forms.Camset.ProtocolList.Items.Cast(Of String)())
                  End Sub)
    End Sub

End Class
