''' <summary>
''' Dialog opened by Camset's "Configure MIC Communications" button. Each button sends one change
''' to the MIC at the current link settings. The protocols' SetupForm enable the parts they
''' support, and their ChangeAddress and ChangeSite write a corrected value back into the boxes.
''' </summary>
Public Class MicSettings

    Private Sub ChangeAddressButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeAddressButton.Click
        If IsNumeric(NewAddress.Text) Then
            ' Most protocols leave CurrentAddress alone, so later commands would still go to the
            ' old address. NewAddress is read after the call because the protocol may change it.
            If Camset.Protocol.ChangeAddress(Val(NewAddress.Text)) Then Camset.CurrentAddress.Text = NewAddress.Text
        Else
            MsgBox("Address not valid", , "Info")
        End If
    End Sub

    ''' <summary>
    ''' The baud items are the texts the protocols' SetMicComms match on; "Toggle 9600/4800" is for
    ''' the protocols that can only toggle. The protocol list is used by the 500 protocols only.
    ''' </summary>
    Private Sub SetCommsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCommsButton.Click
        If MicBaudRateList.SelectedIndex = -1 Then
            MsgBox("Select a baud rate", , "Info")
        ElseIf MicProtocolList.Enabled And MicProtocolList.SelectedIndex = -1 Then
            MsgBox("Select a protocol", , "Info")
        Else
            Camset.Protocol.SetMicComms(MicBaudRateList.SelectedItem, MicProtocolList.SelectedItem)
        End If
    End Sub

    Private Sub ChangeSiteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeSiteButton.Click
        If IsNumeric(SiteText.Text) Then
            Camset.Protocol.ChangeSite(Val(SiteText.Text))
            ' As with the address, later commands go to the site in Camset's box.
            Camset.SiteText.Text = SiteText.Text
        Else
            MsgBox("Site not valid", , "Info")
        End If
    End Sub

    ''' <summary>
    ''' Photoscan is offered only while Camset's own protocol list offers it (the protocol
    ''' password), so this dialog cannot switch a MIC to it without that password.
    ''' </summary>
    Private Sub MicSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then
            If Camset.ProtocolList.Items.Contains("Photoscan") Then
                If Not MicProtocolList.Items.Contains("Photoscan") Then MicProtocolList.Items.Add("Photoscan")
            Else
                MicProtocolList.Items.Remove("Photoscan")
            End If
        End If
    End Sub
End Class
