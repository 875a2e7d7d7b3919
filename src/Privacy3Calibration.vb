''' <summary>
''' Calibrates a camera's privacy settings by writing byte values into numbered registers through
''' Camset.Protocol, either as a whole preset table or one register at a time. Each preset handler
''' reloads factory defaults, waits, writes a fixed table, stores it with PrivacySave and then
''' copies four of the written values into labels. Those labels hold the only record of registers
''' &amp;H11 (PrivacyPanSpeedLabel), &amp;H13 (PrivacyVerticalBendLabel), &amp;H2A
''' (PrivacyZoomAlignHorizLabel) and &amp;H2B (PrivacyZoomAlignVertLabel). Each press-and-hold
''' handler parses its label as hex, steps the value by one with wraparound, sends it and writes it
''' back. Camset.RepeatCommand is shared by every hold loop: MouseDown sets it and loops, and
''' MouseUp clears it. Keyboard events on the form are passed to Camset unless a text-entry control
''' or combo box has focus.
''' </summary>
Public Class Privacy3Calibration

    'Privacy Method Code

    ''Privacy Custom Buttons
    Private Sub PrivacyBasicCalEighteenPALButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyBasicCalEighteenPALButton.Click
        ' The caption is changed and the button disabled before any device traffic, so the preset
        ' cannot be started again while its writes are running. Both are put back at the end of
        ' the handler.
        PrivacyBasicCalEighteenPALButton.Text = "Please Wait..."
        PrivacyBasicCalEighteenPALButton.Enabled = False
        ' Factory defaults are loaded first so the table below is applied on top of them. The 500
        ' ms delay separates that reset from the first register write; without it, the writes
        ' would follow the reset command at once.
        Camset.Protocol.PrivacyLoadfactoryDefaults()
        Camset.Delay(500)
        ' Each call passes a register and then a value, from &H00 through &H2F (48 writes). Val
        ' turns each "&H" string into a number; for example, Val("&H2A") gives 42 and Val("&HFE")
        ' gives 254.
        Camset.Protocol.PrivacyCommand(Val("&H00"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H01"), Val("&H0A"))
        Camset.Protocol.PrivacyCommand(Val("&H02"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H03"), Val("&H40"))
        Camset.Protocol.PrivacyCommand(Val("&H04"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H05"), Val("&H10"))
        Camset.Protocol.PrivacyCommand(Val("&H06"), Val("&H1A"))
        Camset.Protocol.PrivacyCommand(Val("&H07"), Val("&H89"))
        Camset.Protocol.PrivacyCommand(Val("&H08"), Val("&H07"))
        Camset.Protocol.PrivacyCommand(Val("&H09"), Val("&H90"))
        Camset.Protocol.PrivacyCommand(Val("&H0A"), Val("&H03"))
        Camset.Protocol.PrivacyCommand(Val("&H0B"), Val("&HFE"))
        Camset.Protocol.PrivacyCommand(Val("&H0C"), Val("&HFF"))
        Camset.Protocol.PrivacyCommand(Val("&H0D"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H0E"), Val("&H66"))
        Camset.Protocol.PrivacyCommand(Val("&H0F"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H10"), Val("&H4A"))
        ' Register &H11 is the one the pan-speed buttons step. The &H20 written here is the "20"
        ' later put into PrivacyPanSpeedLabel.
        Camset.Protocol.PrivacyCommand(Val("&H11"), Val("&H20"))
        Camset.Protocol.PrivacyCommand(Val("&H12"), Val("&H80"))
        ' Register &H13 is stepped by the vertical-bend buttons. The &H3D written here matches the
        ' "3D" given to PrivacyVerticalBendLabel.
        Camset.Protocol.PrivacyCommand(Val("&H13"), Val("&H3D"))
        Camset.Protocol.PrivacyCommand(Val("&H14"), Val("&H78"))
        Camset.Protocol.PrivacyCommand(Val("&H15"), Val("&HA4"))
        Camset.Protocol.PrivacyCommand(Val("&H16"), Val("&HA0"))
        Camset.Protocol.PrivacyCommand(Val("&H17"), Val("&H95"))
        Camset.Protocol.PrivacyCommand(Val("&H18"), Val("&H90"))
        Camset.Protocol.PrivacyCommand(Val("&H19"), Val("&H89"))
        Camset.Protocol.PrivacyCommand(Val("&H1A"), Val("&H89"))
        Camset.Protocol.PrivacyCommand(Val("&H1B"), Val("&H7F"))
        Camset.Protocol.PrivacyCommand(Val("&H1C"), Val("&H74"))
        Camset.Protocol.PrivacyCommand(Val("&H1D"), Val("&HFF"))
        Camset.Protocol.PrivacyCommand(Val("&H1E"), Val("&H80"))
        Camset.Protocol.PrivacyCommand(Val("&H1F"), Val("&H6D"))
        Camset.Protocol.PrivacyCommand(Val("&H20"), Val("&H0D"))
        Camset.Protocol.PrivacyCommand(Val("&H21"), Val("&H17"))
        Camset.Protocol.PrivacyCommand(Val("&H22"), Val("&H4F"))
        Camset.Protocol.PrivacyCommand(Val("&H23"), Val("&H2D"))
        Camset.Protocol.PrivacyCommand(Val("&H24"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H25"), Val("&H34"))
        Camset.Protocol.PrivacyCommand(Val("&H26"), Val("&H9D"))
        Camset.Protocol.PrivacyCommand(Val("&H27"), Val("&HBC"))
        Camset.Protocol.PrivacyCommand(Val("&H28"), Val("&HAC"))
        Camset.Protocol.PrivacyCommand(Val("&H29"), Val("&H06"))
        ' Registers &H2A and &H2B are the values the zoom-alignment buttons adjust. Here they are
        ' FE and 0B, the same text that is put into the horizontal and vertical labels after the
        ' save.
        Camset.Protocol.PrivacyCommand(Val("&H2A"), Val("&HFE"))
        Camset.Protocol.PrivacyCommand(Val("&H2B"), Val("&H0B"))
        Camset.Protocol.PrivacyCommand(Val("&H2C"), Val("&H4F"))
        Camset.Protocol.PrivacyCommand(Val("&H2D"), Val("&HF6"))
        Camset.Protocol.PrivacyCommand(Val("&H2E"), Val("&HFF"))
        Camset.Protocol.PrivacyCommand(Val("&H2F"), Val("&HFF"))
        ' The save follows the last register write, so the complete table is stored. The labels
        ' are updated only afterwards, from literal strings rather than from the device.
        Camset.Protocol.PrivacySave()
        ' These four strings must stay equal to the values written to &H2A, &H2B, &H11 and &H13
        ' above. The adjust buttons start from the label text, so a table value edited without its
        ' label would make the first adjust step send a value derived from the old label.
        PrivacyZoomAlignHorizLabel.Text = "FE"
        PrivacyZoomAlignVertLabel.Text = "0B"
        PrivacyPanSpeedLabel.Text = "20"
        PrivacyVerticalBendLabel.Text = "3D"
        PrivacyBasicCalEighteenPALButton.Text = "PAL : 18x"
        PrivacyBasicCalEighteenPALButton.Enabled = True
    End Sub
    Private Sub PrivacyBasicCalThirtySixPALButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyBasicCalThirtySixPALButton.Click
        ' Same sequence as the 18x PAL preset, but with the 36x PAL table. Its label strings F0,
        ' 17, 26 and 3D mirror the writes to &H2A, &H2B, &H11 and &H13.
        PrivacyBasicCalThirtySixPALButton.Text = "Please Wait..."
        PrivacyBasicCalThirtySixPALButton.Enabled = False
        Camset.Protocol.PrivacyLoadfactoryDefaults()
        Camset.Delay(500)
        ' Compared with the 18x PAL table, this one differs at &H01, &H0A, &H0B, &H11, at &H15
        ' through &H1C, and at most registers from &H1E to &H2B. &H00, &H2C through &H2F and the
        ' low registers other than &H01 and &H0A are the same.
        Camset.Protocol.PrivacyCommand(Val("&H00"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H01"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H02"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H03"), Val("&H40"))
        Camset.Protocol.PrivacyCommand(Val("&H04"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H05"), Val("&H10"))
        Camset.Protocol.PrivacyCommand(Val("&H06"), Val("&H1A"))
        Camset.Protocol.PrivacyCommand(Val("&H07"), Val("&H89"))
        Camset.Protocol.PrivacyCommand(Val("&H08"), Val("&H07"))
        Camset.Protocol.PrivacyCommand(Val("&H09"), Val("&H90"))
        Camset.Protocol.PrivacyCommand(Val("&H0A"), Val("&H04"))
        Camset.Protocol.PrivacyCommand(Val("&H0B"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H0C"), Val("&HFF"))
        Camset.Protocol.PrivacyCommand(Val("&H0D"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H0E"), Val("&H66"))
        Camset.Protocol.PrivacyCommand(Val("&H0F"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H10"), Val("&H4A"))
        Camset.Protocol.PrivacyCommand(Val("&H11"), Val("&H26"))
        Camset.Protocol.PrivacyCommand(Val("&H12"), Val("&H80"))
        Camset.Protocol.PrivacyCommand(Val("&H13"), Val("&H3D"))
        Camset.Protocol.PrivacyCommand(Val("&H14"), Val("&H78"))
        Camset.Protocol.PrivacyCommand(Val("&H15"), Val("&HB0"))
        Camset.Protocol.PrivacyCommand(Val("&H16"), Val("&HAE"))
        Camset.Protocol.PrivacyCommand(Val("&H17"), Val("&HAE"))
        Camset.Protocol.PrivacyCommand(Val("&H18"), Val("&HA4"))
        Camset.Protocol.PrivacyCommand(Val("&H19"), Val("&H9C"))
        Camset.Protocol.PrivacyCommand(Val("&H1A"), Val("&H93"))
        Camset.Protocol.PrivacyCommand(Val("&H1B"), Val("&H88"))
        Camset.Protocol.PrivacyCommand(Val("&H1C"), Val("&H7C"))
        Camset.Protocol.PrivacyCommand(Val("&H1D"), Val("&HFF"))
        Camset.Protocol.PrivacyCommand(Val("&H1E"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H1F"), Val("&H85"))
        Camset.Protocol.PrivacyCommand(Val("&H20"), Val("&H49"))
        Camset.Protocol.PrivacyCommand(Val("&H21"), Val("&H25"))
        Camset.Protocol.PrivacyCommand(Val("&H22"), Val("&H7F"))
        Camset.Protocol.PrivacyCommand(Val("&H23"), Val("&H3D"))
        Camset.Protocol.PrivacyCommand(Val("&H24"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H25"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H26"), Val("&HFF"))
        Camset.Protocol.PrivacyCommand(Val("&H27"), Val("&HFF"))
        Camset.Protocol.PrivacyCommand(Val("&H28"), Val("&H04"))
        Camset.Protocol.PrivacyCommand(Val("&H29"), Val("&H0F"))
        ' &H2A = F0 and &H2B = 17 are the zoom-alignment values shown in the labels after the
        ' save.
        Camset.Protocol.PrivacyCommand(Val("&H2A"), Val("&HF0"))
        Camset.Protocol.PrivacyCommand(Val("&H2B"), Val("&H17"))
        Camset.Protocol.PrivacyCommand(Val("&H2C"), Val("&H4F"))
        Camset.Protocol.PrivacyCommand(Val("&H2D"), Val("&HF6"))
        Camset.Protocol.PrivacyCommand(Val("&H2E"), Val("&HFF"))
        Camset.Protocol.PrivacyCommand(Val("&H2F"), Val("&HFF"))
        Camset.Protocol.PrivacySave()
        PrivacyZoomAlignHorizLabel.Text = "F0"
        PrivacyZoomAlignVertLabel.Text = "17"
        PrivacyPanSpeedLabel.Text = "26"
        PrivacyVerticalBendLabel.Text = "3D"
        PrivacyBasicCalThirtySixPALButton.Text = "PAL : 36x"
        PrivacyBasicCalThirtySixPALButton.Enabled = True
    End Sub
    ''' <summary>
    ''' Same sequence again, with the 36x NTSC table and label strings FA, CF, 25 and 3D taken from
    ''' &amp;H2A, &amp;H2B, &amp;H11 and &amp;H13.
    ''' </summary>
    Private Sub PrivacyBasicCalThirtySixNTSCButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyBasicCalThirtySixNTSCButton.Click
        PrivacyBasicCalThirtySixNTSCButton.Text = "Please Wait..."
        PrivacyBasicCalThirtySixNTSCButton.Enabled = False
        Camset.Protocol.PrivacyLoadfactoryDefaults()
        Camset.Delay(500)
        ' Registers &H15 through &H1C match the 36x PAL table. The differences are at &H00, &H0A,
        ' &H11 and &H1E, and at several registers between &H1F and &H2D.
        Camset.Protocol.PrivacyCommand(Val("&H00"), Val("&H20"))
        Camset.Protocol.PrivacyCommand(Val("&H01"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H02"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H03"), Val("&H40"))
        Camset.Protocol.PrivacyCommand(Val("&H04"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H05"), Val("&H10"))
        Camset.Protocol.PrivacyCommand(Val("&H06"), Val("&H1A"))
        Camset.Protocol.PrivacyCommand(Val("&H07"), Val("&H89"))
        Camset.Protocol.PrivacyCommand(Val("&H08"), Val("&H07"))
        Camset.Protocol.PrivacyCommand(Val("&H09"), Val("&H90"))
        Camset.Protocol.PrivacyCommand(Val("&H0A"), Val("&H03"))
        Camset.Protocol.PrivacyCommand(Val("&H0B"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H0C"), Val("&HFF"))
        Camset.Protocol.PrivacyCommand(Val("&H0D"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H0E"), Val("&H66"))
        Camset.Protocol.PrivacyCommand(Val("&H0F"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H10"), Val("&H4A"))
        Camset.Protocol.PrivacyCommand(Val("&H11"), Val("&H25"))
        Camset.Protocol.PrivacyCommand(Val("&H12"), Val("&H80"))
        Camset.Protocol.PrivacyCommand(Val("&H13"), Val("&H3D"))
        Camset.Protocol.PrivacyCommand(Val("&H14"), Val("&H78"))
        Camset.Protocol.PrivacyCommand(Val("&H15"), Val("&HB0"))
        Camset.Protocol.PrivacyCommand(Val("&H16"), Val("&HAE"))
        Camset.Protocol.PrivacyCommand(Val("&H17"), Val("&HAE"))
        Camset.Protocol.PrivacyCommand(Val("&H18"), Val("&HA4"))
        Camset.Protocol.PrivacyCommand(Val("&H19"), Val("&H9C"))
        Camset.Protocol.PrivacyCommand(Val("&H1A"), Val("&H93"))
        Camset.Protocol.PrivacyCommand(Val("&H1B"), Val("&H88"))
        Camset.Protocol.PrivacyCommand(Val("&H1C"), Val("&H7C"))
        Camset.Protocol.PrivacyCommand(Val("&H1D"), Val("&HFF"))
        Camset.Protocol.PrivacyCommand(Val("&H1E"), Val("&H80"))
        Camset.Protocol.PrivacyCommand(Val("&H1F"), Val("&H9B"))
        Camset.Protocol.PrivacyCommand(Val("&H20"), Val("&H36"))
        Camset.Protocol.PrivacyCommand(Val("&H21"), Val("&H25"))
        Camset.Protocol.PrivacyCommand(Val("&H22"), Val("&H5F"))
        Camset.Protocol.PrivacyCommand(Val("&H23"), Val("&H3D"))
        Camset.Protocol.PrivacyCommand(Val("&H24"), Val("&H90"))
        Camset.Protocol.PrivacyCommand(Val("&H25"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H26"), Val("&H77"))
        Camset.Protocol.PrivacyCommand(Val("&H27"), Val("&HFF"))
        Camset.Protocol.PrivacyCommand(Val("&H28"), Val("&H84"))
        Camset.Protocol.PrivacyCommand(Val("&H29"), Val("&H06"))
        Camset.Protocol.PrivacyCommand(Val("&H2A"), Val("&HFA"))
        Camset.Protocol.PrivacyCommand(Val("&H2B"), Val("&HCF"))
        Camset.Protocol.PrivacyCommand(Val("&H2C"), Val("&H0F"))
        Camset.Protocol.PrivacyCommand(Val("&H2D"), Val("&HFE"))
        Camset.Protocol.PrivacyCommand(Val("&H2E"), Val("&HFF"))
        Camset.Protocol.PrivacyCommand(Val("&H2F"), Val("&HFF"))
        Camset.Protocol.PrivacySave()
        PrivacyZoomAlignHorizLabel.Text = "FA"
        PrivacyZoomAlignVertLabel.Text = "CF"
        PrivacyPanSpeedLabel.Text = "25"
        PrivacyVerticalBendLabel.Text = "3D"
        PrivacyBasicCalThirtySixNTSCButton.Text = "NTSC : 36x"
        PrivacyBasicCalThirtySixNTSCButton.Enabled = True
    End Sub
    ''' <summary>
    ''' In this handler the four labels are set before PrivacySave rather than after it. Nothing in
    ''' the handler reads them, so that order does not change what is sent to the device.
    ''' </summary>
    Private Sub PrivacyBasicCalEighteenNTSCButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyBasicCalEighteenNTSCButton.Click
        PrivacyBasicCalEighteenNTSCButton.Text = "Please Wait..."
        PrivacyBasicCalEighteenNTSCButton.Enabled = False
        Camset.Protocol.PrivacyLoadfactoryDefaults()
        Camset.Delay(500)
        ' This is the only preset table that writes &H57 to &H0E; the other three write &H66. It
        ' also gives &H00 and &H01 their own values, B0 and 13.
        Camset.Protocol.PrivacyCommand(Val("&H00"), Val("&HB0"))
        Camset.Protocol.PrivacyCommand(Val("&H01"), Val("&H13"))
        Camset.Protocol.PrivacyCommand(Val("&H02"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H03"), Val("&H40"))
        Camset.Protocol.PrivacyCommand(Val("&H04"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H05"), Val("&H10"))
        Camset.Protocol.PrivacyCommand(Val("&H06"), Val("&H1A"))
        Camset.Protocol.PrivacyCommand(Val("&H07"), Val("&H89"))
        Camset.Protocol.PrivacyCommand(Val("&H08"), Val("&H07"))
        Camset.Protocol.PrivacyCommand(Val("&H09"), Val("&H90"))
        Camset.Protocol.PrivacyCommand(Val("&H0A"), Val("&H05"))
        Camset.Protocol.PrivacyCommand(Val("&H0B"), Val("&HFE"))
        Camset.Protocol.PrivacyCommand(Val("&H0C"), Val("&HFF"))
        Camset.Protocol.PrivacyCommand(Val("&H0D"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H0E"), Val("&H57"))
        Camset.Protocol.PrivacyCommand(Val("&H0F"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H10"), Val("&H4A"))
        Camset.Protocol.PrivacyCommand(Val("&H11"), Val("&H1F"))
        Camset.Protocol.PrivacyCommand(Val("&H12"), Val("&H80"))
        Camset.Protocol.PrivacyCommand(Val("&H13"), Val("&H3D"))
        Camset.Protocol.PrivacyCommand(Val("&H14"), Val("&H78"))
        Camset.Protocol.PrivacyCommand(Val("&H15"), Val("&HB0"))
        Camset.Protocol.PrivacyCommand(Val("&H16"), Val("&HAE"))
        Camset.Protocol.PrivacyCommand(Val("&H17"), Val("&HAE"))
        Camset.Protocol.PrivacyCommand(Val("&H18"), Val("&H9B"))
        Camset.Protocol.PrivacyCommand(Val("&H19"), Val("&H94"))
        Camset.Protocol.PrivacyCommand(Val("&H1A"), Val("&H93"))
        Camset.Protocol.PrivacyCommand(Val("&H1B"), Val("&H88"))
        Camset.Protocol.PrivacyCommand(Val("&H1C"), Val("&H7C"))
        Camset.Protocol.PrivacyCommand(Val("&H1D"), Val("&HFF"))
        Camset.Protocol.PrivacyCommand(Val("&H1E"), Val("&H00"))
        Camset.Protocol.PrivacyCommand(Val("&H1F"), Val("&H85"))
        Camset.Protocol.PrivacyCommand(Val("&H20"), Val("&HA4"))
        Camset.Protocol.PrivacyCommand(Val("&H21"), Val("&H0E"))
        Camset.Protocol.PrivacyCommand(Val("&H22"), Val("&HC8"))
        Camset.Protocol.PrivacyCommand(Val("&H23"), Val("&H1C"))
        Camset.Protocol.PrivacyCommand(Val("&H24"), Val("&H70"))
        Camset.Protocol.PrivacyCommand(Val("&H25"), Val("&H66"))
        Camset.Protocol.PrivacyCommand(Val("&H26"), Val("&HD0"))
        Camset.Protocol.PrivacyCommand(Val("&H27"), Val("&H77"))
        Camset.Protocol.PrivacyCommand(Val("&H28"), Val("&HDC"))
        Camset.Protocol.PrivacyCommand(Val("&H29"), Val("&H05"))
        Camset.Protocol.PrivacyCommand(Val("&H2A"), Val("&H06"))
        Camset.Protocol.PrivacyCommand(Val("&H2B"), Val("&HD4"))
        Camset.Protocol.PrivacyCommand(Val("&H2C"), Val("&H4F"))
        Camset.Protocol.PrivacyCommand(Val("&H2D"), Val("&HF6"))
        Camset.Protocol.PrivacyCommand(Val("&H2E"), Val("&HFF"))
        Camset.Protocol.PrivacyCommand(Val("&H2F"), Val("&HFF"))
        ' The label strings 06, D4, 1F and 3D match the writes to &H2A, &H2B, &H11 and &H13 above.
        PrivacyZoomAlignHorizLabel.Text = "06"
        PrivacyZoomAlignVertLabel.Text = "D4"
        PrivacyPanSpeedLabel.Text = "1F"
        PrivacyVerticalBendLabel.Text = "3D"
        Camset.Protocol.PrivacySave()
        PrivacyBasicCalEighteenNTSCButton.Text = "NTSC : 18x"
        PrivacyBasicCalEighteenNTSCButton.Enabled = True
    End Sub
    ''' <summary>
    ''' Uses the same reset, delay and save steps as the full presets.
    ''' </summary>
    Private Sub PrivacyLegacyBasicCalibrationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyLegacyBasicCalibrationButton.Click
        PrivacyLegacyBasicCalibrationButton.Text = "Please Wait..."
        PrivacyLegacyBasicCalibrationButton.Enabled = False
        Camset.Protocol.PrivacyLoadfactoryDefaults()
        Camset.Delay(500)
        ' Unlike the other presets, only nine registers are written after the reset: &H11, &H13,
        ' then &H1C down to &H16. Every other register keeps whatever PrivacyLoadfactoryDefaults
        ' left in it.
        Camset.Protocol.PrivacyCommand(Val("&H11"), Val("&H21"))
        Camset.Protocol.PrivacyCommand(Val("&H13"), Val("&H20"))
        Camset.Protocol.PrivacyCommand(Val("&H1C"), Val("&H6F"))
        Camset.Protocol.PrivacyCommand(Val("&H1B"), Val("&H77"))
        Camset.Protocol.PrivacyCommand(Val("&H1A"), Val("&H77"))
        Camset.Protocol.PrivacyCommand(Val("&H19"), Val("&H7A"))
        Camset.Protocol.PrivacyCommand(Val("&H18"), Val("&H85"))
        Camset.Protocol.PrivacyCommand(Val("&H17"), Val("&H8D"))
        Camset.Protocol.PrivacyCommand(Val("&H16"), Val("&H80"))
        ' The zoom-alignment labels are set to FE and 0B, although this handler writes neither
        ' &H2A nor &H2B. The pan-speed and bend labels match the &H21 and &H20 written to &H11 and
        ' &H13.
        PrivacyZoomAlignHorizLabel.Text = "FE"
        PrivacyZoomAlignVertLabel.Text = "0B"
        PrivacyPanSpeedLabel.Text = "21"
        PrivacyVerticalBendLabel.Text = "20"
        Camset.Protocol.PrivacySave()
        PrivacyLegacyBasicCalibrationButton.Text = "Basic Calibration"
        PrivacyLegacyBasicCalibrationButton.Enabled = True
    End Sub
    Private Sub PrivacyLoadFactoryDefaultsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyLoadFactoryDefaultsButton.Click

        ' Only the reset is sent here: nothing is saved, no delay follows and the four labels keep
        ' their previous text. A later adjust step therefore starts from the label, not from what
        ' the device now holds.
        Camset.Protocol.PrivacyLoadfactoryDefaults()

    End Sub

    ''Privacy Buttons
    Private Sub PrivacyPanSpeedSlowerButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyPanSpeedSlowerButton.MouseDown
        ' Setting the shared flag starts a loop that runs until Camset.RepeatCommand becomes False
        ' again, which PrivacyPanSpeedSlowerButton_MouseUp does.
        Camset.RepeatCommand = True
        Dim tmp As Byte
        Dim start As Boolean
        start = True
        While Camset.RepeatCommand
            ' The label is the only stored copy of register &H11, so each pass reads it again and
            ' parses it as hex. For example, "20" gives 32.
            tmp = Val("&H" & PrivacyPanSpeedLabel.Text)
            ' The explicit check keeps the result inside the Byte range. At 0 the value wraps to
            ' 255 instead of being decremented.
            If tmp > 0 Then
                tmp -= 1
            Else
                tmp = 255
            End If
            ' The register is passed as the string "&H11", the same register that the presets
            ' address as Val("&H11").
            Camset.Protocol.PrivacyCommand("&H11", tmp)
            ' Writing the new value back to the label is what carries it to the next pass.
            ' Starting from "20", this pass sends 31, and the next pass reads that value back and
            ' sends 30.
            PrivacyPanSpeedLabel.Text = Utils.CharToHex(tmp)
            ' Only the first pass waits 500 ms. Later passes send a new value on every iteration,
            ' with no pause, until the flag is cleared.
            If start Then
                start = False
                Camset.Delay(500)
            End If
        End While

    End Sub
    Private Sub PrivacyPanSpeedSlowerButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyPanSpeedSlowerButton.MouseUp
        ' Clearing the flag ends the While loop of the matching MouseDown handler. The flag is
        ' shared, so it would also end any other hold loop that is running.
        Camset.RepeatCommand = False
    End Sub
    ''' <summary>
    ''' Mirror of the slower handler for register &amp;H11: it steps up by one and wraps 255 to 0,
    ''' so a label of "FF" sends 0.
    ''' </summary>
    Private Sub PrivacyPanSpeedFasterButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyPanSpeedFasterButton.MouseDown
        Camset.RepeatCommand = True
        Dim tmp As Byte
        Dim start As Boolean
        start = True
        While Camset.RepeatCommand
            tmp = Val("&H" & PrivacyPanSpeedLabel.Text)
            ' At 255, incrementing would leave the Byte range, so the value wraps to 0 instead.
            If tmp < 255 Then
                tmp += 1
            Else
                tmp = 0
            End If
            Camset.Protocol.PrivacyCommand("&H11", tmp)
            PrivacyPanSpeedLabel.Text = Utils.CharToHex(tmp)
            If start Then
                start = False
                Camset.Delay(500)
            End If
        End While
    End Sub
    Private Sub PrivacyPanSpeedFasterButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyPanSpeedFasterButton.MouseUp
        Camset.RepeatCommand = False
    End Sub
    ''' <summary>
    ''' Same hold pattern, applied to register &amp;H13 and PrivacyVerticalBendLabel, stepping down.
    ''' The full presets leave this label at "3D" (61), so the first step sends 60 (&amp;H3C).
    ''' </summary>
    Private Sub PrivacyVerticalBendLessButton_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyVerticalBendLessButton.MouseDown
        Camset.RepeatCommand = True
        Dim tmp As Byte
        Dim start As Boolean
        start = True
        While Camset.RepeatCommand
            ' Parsed afresh on every pass, because the label is the only copy of the current &H13
            ' value.
            tmp = Val("&H" & PrivacyVerticalBendLabel.Text)
            If tmp > 0 Then
                tmp -= 1
            Else
                tmp = 255
            End If
            Camset.Protocol.PrivacyCommand("&H13", tmp)
            PrivacyVerticalBendLabel.Text = Utils.CharToHex(tmp)
            If start Then
                start = False
                Camset.Delay(500)
            End If
        End While
    End Sub
    Private Sub PrivacyVerticalBendLessButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyVerticalBendLessButton.MouseUp
        Camset.RepeatCommand = False
    End Sub
    ''' <summary>
    ''' Steps &amp;H13 up from its label. Starting from "3D", the first value sent is 62 (&amp;H3E);
    ''' from "FF" it wraps to 0.
    ''' </summary>
    Private Sub PrivacyVerticalBendMoreButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyVerticalBendMoreButton.MouseDown
        Camset.RepeatCommand = True
        Dim tmp As Byte
        Dim start As Boolean
        start = True
        While Camset.RepeatCommand
            tmp = Val("&H" & PrivacyVerticalBendLabel.Text)
            If tmp < 255 Then
                tmp += 1
            Else
                tmp = 0
            End If
            Camset.Protocol.PrivacyCommand("&H13", tmp)
            PrivacyVerticalBendLabel.Text = Utils.CharToHex(tmp)
            If start Then
                start = False
                Camset.Delay(500)
            End If
        End While
    End Sub
    Private Sub PrivacyVerticalBendMoreButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyVerticalBendMoreButton.MouseUp
        Camset.RepeatCommand = False
    End Sub
    ''' <summary>
    ''' Up raises register &amp;H2B, the value shown in PrivacyZoomAlignVertLabel. After the 36x
    ''' NTSC preset the label holds "CF" (207), so the first step sends 208.
    ''' </summary>
    Private Sub PrivacyZoomAlignUpButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyZoomAlignUpButton.MouseDown
        Camset.RepeatCommand = True
        Dim tmp As Byte
        Dim start As Boolean
        start = True
        While Camset.RepeatCommand
            tmp = Val("&H" & PrivacyZoomAlignVertLabel.Text)
            If tmp < 255 Then
                tmp += 1
            Else
                tmp = 0
            End If
            ' The vertical zoom-alignment value goes to register &H2B, the register written as the
            ' second-to-last distinct zoom value in each preset table.
            Camset.Protocol.PrivacyCommand("&H2B", tmp)
            PrivacyZoomAlignVertLabel.Text = Utils.CharToHex(tmp)
            If start Then
                start = False
                Camset.Delay(500)
            End If
        End While
    End Sub
    Private Sub PrivacyZoomAlignUpButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyZoomAlignUpButton.MouseUp
        Camset.RepeatCommand = False
    End Sub
    ''' <summary>
    ''' Down lowers register &amp;H2B. Starting from "0B" (the 18x PAL preset), successive passes
    ''' send 10, 9, and so on down to 0, then wrap to 255.
    ''' </summary>
    Private Sub PrivacyZoomAlignDownButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyZoomAlignDownButton.MouseDown
        Camset.RepeatCommand = True
        Dim tmp As Byte
        Dim start As Boolean
        start = True
        While Camset.RepeatCommand
            tmp = Val("&H" & PrivacyZoomAlignVertLabel.Text)
            If tmp > 0 Then
                tmp -= 1
            Else
                tmp = 255
            End If
            Camset.Protocol.PrivacyCommand("&H2B", tmp)
            PrivacyZoomAlignVertLabel.Text = Utils.CharToHex(tmp)
            If start Then
                start = False
                Camset.Delay(500)
            End If
        End While
    End Sub
    Private Sub PrivacyZoomAlignDownButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyZoomAlignDownButton.MouseUp
        Camset.RepeatCommand = False
    End Sub
    ''' <summary>
    ''' Left increases register &amp;H2A. Starting from "FE" (the 18x PAL preset), the first pass
    ''' sends 255 and the next wraps to 0.
    ''' </summary>
    Private Sub PrivacyZoomAlignLeftButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyZoomAlignLeftButton.MouseDown
        Camset.RepeatCommand = True
        Dim tmp As Byte
        Dim start As Boolean
        start = True
        While Camset.RepeatCommand
            tmp = Val("&H" & PrivacyZoomAlignHorizLabel.Text)
            If tmp < 255 Then
                tmp += 1
            Else
                tmp = 0
            End If
            Camset.Protocol.PrivacyCommand("&H2A", tmp)
            PrivacyZoomAlignHorizLabel.Text = Utils.CharToHex(tmp)
            If start Then
                start = False
                Camset.Delay(500)
            End If
        End While
    End Sub
    Private Sub PrivacyZoomAlignLeftButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyZoomAlignLeftButton.MouseUp
        Camset.RepeatCommand = False
    End Sub
    ''' <summary>
    ''' Right decreases register &amp;H2A. Starting from "06" (the 18x NTSC preset), the first step
    ''' sends 5.
    ''' </summary>
    Private Sub PrivacyZoomAlignRightButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyZoomAlignRightButton.MouseDown
        Camset.RepeatCommand = True
        Dim tmp As Byte
        Dim start As Boolean
        start = True
        While Camset.RepeatCommand
            tmp = Val("&H" & PrivacyZoomAlignHorizLabel.Text)
            If tmp > 0 Then
                tmp -= 1
            Else
                tmp = 255
            End If
            Camset.Protocol.PrivacyCommand("&H2A", tmp)
            PrivacyZoomAlignHorizLabel.Text = Utils.CharToHex(tmp)
            If start Then
                start = False
                Camset.Delay(500)
            End If
        End While
    End Sub
    Private Sub PrivacyZoomAlignRightButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivacyZoomAlignRightButton.MouseUp
        ' Like every MouseUp handler here, it only clears the shared flag, which stops whichever
        ' hold loop is running.
        Camset.RepeatCommand = False
    End Sub

 
    '' Form Keyboard Commands
    Private Sub Privacy3Calibration_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys are not forwarded while a TextBox, RichTextBox or ComboBox is the active control,
        ' so typing into those controls is not also passed to Camset. The conditions are joined
        ' with Or, so every TypeOf test is evaluated.
        If TypeOf Me.ActiveControl Is TextBox _
        Or TypeOf Me.ActiveControl Is RichTextBox _
        Or TypeOf Me.ActiveControl Is Form _
        Or TypeOf Me.ActiveControl Is ComboBox Then Exit Sub

        ' Passes the key code and the Shift state to Camset, using the same focus filter as the
        ' KeyUp handler below.
        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    Private Sub Privacy3Calibration_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Same filter as KeyDown, so a key whose press was skipped is also skipped on release, as
        ' long as focus has not moved in between.
        If TypeOf Me.ActiveControl Is TextBox _
        Or TypeOf Me.ActiveControl Is RichTextBox _
        Or TypeOf Me.ActiveControl Is Form _
        Or TypeOf Me.ActiveControl Is ComboBox Then Exit Sub

        ' Releases are forwarded with the same key code and Shift pair as presses.
        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub


End Class
