' Saves the values shown on the settings pages (AuxQuickStart, SettingsControl, SettingsAlarm,
' SettingsIRLowlight, SettingsCamera, SettingsPrivacy and SettingsThermal) to an XML file of
' Command/Value rows, loads them back from such a file, and sends them to a connected MIC through
' Camset.Protocol. Saving rebuilds Camset.SettingsOutput and adds a row for each checked option or
' enabled field through WriteSettingToXML. Loading fills Camset.SettingsInput and looks up each
' key with GetBooleanSettingValue or GetActualSettingValue, so the key and value strings in the
' save and load lists must match exactly. SetSettingsToMIC reads the controls themselves, not the
' file, and sends a command only where the control allows it. The form also asks the MIC for its
' status, opens the multiple-MIC dialog, runs a factory reset after the user confirms, and passes
' keystrokes to Camset.
Option Explicit On

Imports System.Windows.Forms

Public Class DefaultLoader
#Region "Default Settings Save and Load"
  ''' <summary>
  ''' GetMicStatus runs with Camset.EnableListChanges set to False, and the flag is set back to True
  ''' afterward. No Try/Finally surrounds the call, so an exception from GetMicStatus leaves the
  ''' flag False.
  ''' </summary>
  Private Sub GetMicSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GetMicSettings.Click
    Camset.EnableListChanges = False
    Camset.Protocol.GetMicStatus()
    Camset.EnableListChanges = True
  End Sub

  ''' <summary>
  ''' Adds one row to the MicSettings table of Camset.SettingsOutput. The table and its Command and
  ''' Value columns must already exist, and SaveDefaultSettings creates them before its first call.
  ''' Rows are never replaced, so two calls with one command store two rows. GetActualSettingValue
  ''' then reads only the first of them, while GetBooleanSettingValue accepts either.
  ''' </summary>
  Public Sub WriteSettingToXML(ByVal Command As String, ByVal Value As String)
    Dim NewDefault As DataRow
    NewDefault = Camset.SettingsOutput.Tables("MicSettings").NewRow
    NewDefault("Command") = Command
    NewDefault("Value") = Value
    Camset.SettingsOutput.Tables("MicSettings").Rows.Add(NewDefault)
  End Sub

  ''' <summary>
  ''' Returns True only when some row in the MicSettings table of Camset.SettingsInput has this
  ''' exact Command and this exact Value. A row with the right Command but a different Value does
  ''' not stop the scan. A missing key or an empty table gives False, which is how the load handler
  ''' unchecks every button of a group the file does not mention. Example: if the file holds the row
  ''' (Pan Reverse, Off), asking for ("Pan Reverse", "On") gives False and asking for ("Pan
  ''' Reverse", "Off") gives True.
  ''' </summary>
  Public Function GetBooleanSettingValue(ByVal Command As String, ByVal Value As String) As Boolean
    Dim Row As Integer
    Dim Setting As Boolean = False
    For Row = 0 To Camset.SettingsInput.Tables("MicSettings").Rows.Count - 1
      If Camset.SettingsInput.Tables("MicSettings").Rows(Row).Item("Command").ToString = Command Then
        If Camset.SettingsInput.Tables("MicSettings").Rows(Row).Item("Value").ToString = Value Then
          Setting = True
          Exit For
        End If
      End If
    Next
    Return Setting
  End Function

  ''' <summary>
  ''' Returns the Value of the first row whose Command matches, or "" when no row does, so callers
  ''' cannot tell a missing key from a key saved with empty text. It needs the MicSettings table to
  ''' exist in Camset.SettingsInput. If ReadXml produced no such table, Tables("MicSettings")
  ''' returns Nothing and the access to Rows raises an error.
  ''' </summary>
  Public Function GetActualSettingValue(ByVal Command As String) As String
    Dim Row As Integer
    Dim Setting As String = ""
    For Row = 0 To Camset.SettingsInput.Tables("MicSettings").Rows.Count - 1
      If Camset.SettingsInput.Tables("MicSettings").Rows(Row).Item("Command").ToString = Command Then
        Setting = Camset.SettingsInput.Tables("MicSettings").Rows(Row).Item("Value").ToString
        Exit For
      End If
    Next
    Return Setting
  End Function

  Private Sub SaveDefaultsButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveDefaultsButton.Click
    SaveDefaultSettings()
  End Sub

  ''' <summary>
  ''' Asks for a target file, rebuilds Camset.SettingsOutput from scratch, and writes rows read from
  ''' the controls. A radio group writes a row for each checked button, a text box writes only while
  ''' it is enabled, and each list writes only when an item is selected. The PTZ Scale checkbox
  ''' always writes exactly one row, On or Off. The key and value strings written here must match
  ''' the strings the load handler looks for.
  ''' </summary>
  Public Sub SaveDefaultSettings()
    Camset.SaveDialog.Filter = "XML File|*.xml"
    Camset.SaveDialog.DefaultExt = "xml"
    Camset.SaveDialog.Title = "Save a Default File"
    Camset.SaveDialog.FileName = ""
    ' The dialog opens in a "MIC Defaults" folder under the folder of the executable, and the path
    ' is built with a backslash separator.
    Camset.SaveDialog.InitialDirectory = Application.StartupPath & "\MIC Defaults\"
    ' Any result other than OK, such as Cancel, returns before SettingsOutput is touched, so the
    ' output tables from the last save stay as they were.
    If Camset.SaveDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then
      Exit Sub
    End If
    ' Clearing and re-creating the table drops every row from the last save. Without this, each
    ' save would add to the old rows and the file would hold duplicate keys.
    Camset.SettingsOutput.Tables.Clear()
    Camset.SettingsOutput.Tables.Add("MicSettings")
    Camset.SettingsOutput.Tables("MicSettings").Columns.Add("Command")
    Camset.SettingsOutput.Tables("MicSettings").Columns.Add("Value")
    ' An unchecked radio button writes nothing. If neither Auto Iris nor Manual Iris is checked,
    ' the file has no iris row, and loading it unchecks both.
    If AuxQuickStart.AutoIrisRadio.Checked = True Then WriteSettingToXML("Auto Iris", "On")
    If AuxQuickStart.ManualIrisRadio.Checked = True Then WriteSettingToXML("Manual Iris", "On")
    If AuxQuickStart.AutoFocusRadio.Checked = True Then WriteSettingToXML("Auto Focus", "On")
    If AuxQuickStart.ManualFocusRadio.Checked = True Then WriteSettingToXML("Manual Focus", "On")
    ' The checkbox writes both of its states, so PTZ Scale is the one key present in every saved
    ' file.
    If AuxQuickStart.PTZScaleCheck.Checked = True Then WriteSettingToXML("PTZ Scale", "On")
    If AuxQuickStart.PTZScaleCheck.Checked = False Then WriteSettingToXML("PTZ Scale", "Off")
    If SettingsControl.PanReverseOnRadio.Checked = True Then WriteSettingToXML("Pan Reverse", "On")
    If SettingsControl.PanReverseOffRadio.Checked = True Then WriteSettingToXML("Pan Reverse", "Off")
    If SettingsControl.TiltReverseOnRadio.Checked = True Then WriteSettingToXML("Tilt Reverse", "On")
    If SettingsControl.TiltReverseOffRadio.Checked = True Then WriteSettingToXML("Tilt Reverse", "Off")
    If SettingsControl.ImageFlipOnRadio.Checked = True Then WriteSettingToXML("Image Flip", "On")
    If SettingsControl.ImageFlipOffRadio.Checked = True Then WriteSettingToXML("Image Flip", "Off")
    If SettingsControl.WashwipeOnRadio.Checked = True Then WriteSettingToXML("Wash Wipe", "On")
    If SettingsControl.WashwipeOffRadio.Checked = True Then WriteSettingToXML("Wash Wipe", "Off")
    If SettingsAlarm.AutoAlarmOnRadio.Checked = True Then WriteSettingToXML("Auto Alarm", "On")
    If SettingsAlarm.AutoAlarmOffRadio.Checked = True Then WriteSettingToXML("Auto Alarm", "Off")
    If SettingsAlarm.MultiAlarmOnRadio.Checked = True Then WriteSettingToXML("Multi Alarm", "On")
    If SettingsAlarm.MultiAlarmOffRadio.Checked = True Then WriteSettingToXML("Multi Alarm", "Off")
    If SettingsIRLowlight.PhotocellIROnRadio.Checked = True Then WriteSettingToXML("Photocell IR", "On")
    If SettingsIRLowlight.PhotocellIROffRadio.Checked = True Then WriteSettingToXML("Photocell IR", "Off")
    If SettingsCamera.CameraPowerOnRadio.Checked = True Then WriteSettingToXML("Camera Power", "On")
    If SettingsCamera.CameraPowerOffRadio.Checked = True Then WriteSettingToXML("Camera Power", "Off")
    If SettingsCamera.DigitalZoomOnRadio.Checked = True Then WriteSettingToXML("Digital Zoom", "On")
    If SettingsCamera.DigitalZoomOffRadio.Checked = True Then WriteSettingToXML("Digital Zoom", "Off")
    If SettingsControl.AutoFlipOnRadio.Checked = True Then WriteSettingToXML("Auto Flip", "On")
    If SettingsControl.AutoFlipOffRadio.Checked = True Then WriteSettingToXML("Auto Flip", "Off")
    If SettingsIRLowlight.AutoIROnRadio.Checked = True Then WriteSettingToXML("Auto IR", "On")
    If SettingsIRLowlight.AutoIROffRadio.Checked = True Then WriteSettingToXML("Auto IR", "Off")
    If SettingsIRLowlight.AutoLowlightOnRadio.Checked = True Then WriteSettingToXML("Auto Lowlight", "On")
    If SettingsIRLowlight.AutoLowlightOffRadio.Checked = True Then WriteSettingToXML("Auto Lowlight", "Off")
    If SettingsIRLowlight.IRIlluminationOnRadio.Checked = True Then WriteSettingToXML("IR Illumination", "On")
    If SettingsIRLowlight.IRIlluminationOffRadio.Checked = True Then WriteSettingToXML("IR Illumination", "Off")
    If SettingsControl.EFlipOnRadio.Checked = True Then WriteSettingToXML("E Flip", "On")
    If SettingsControl.EFlipOffRadio.Checked = True Then WriteSettingToXML("E Flip", "Off")
    ' Auto Home stores which of its four buttons is checked as a single value: Preset, Tour,
    ' Pattern or Off.
    If SettingsControl.HomeToPresetRadio.Checked = True Then WriteSettingToXML("Auto Home", "Preset")
    If SettingsControl.HomeToTourRadio.Checked = True Then WriteSettingToXML("Auto Home", "Tour")
    If SettingsControl.HomeToPatternRadio.Checked = True Then WriteSettingToXML("Auto Home", "Pattern")
    If SettingsControl.AutoHomeOffRadio.Checked = True Then WriteSettingToXML("Auto Home", "Off")
    ' The minutes and seconds are stored as raw text and only while their boxes are enabled, with
    ' no check that they are numbers. The load handler enables a box again only when Val of the
    ' stored text is not 0.
    If SettingsControl.HomeMinutesText.Enabled = True Then WriteSettingToXML("Auto Home Mins", SettingsControl.HomeMinutesText.Text)
    If SettingsControl.HomeSecondsText.Enabled = True Then WriteSettingToXML("Auto Home Secs", SettingsControl.HomeSecondsText.Text)
    ' The list's SelectedIndex is stored, not the item text, written as a plain number. For
    ' example, index 3 is saved as "3" and loaded back into SelectedIndex through Val and CInt, so
    ' changing the order of the list's items changes what an old file selects.
    If SettingsIRLowlight.MaxGainList.SelectedItem <> "" Then WriteSettingToXML("Max Gain", Format(SettingsIRLowlight.MaxGainList.SelectedIndex, ""))
    If SettingsIRLowlight.MinShutterList.SelectedItem <> "" Then WriteSettingToXML("Min Shutter", Format(SettingsIRLowlight.MinShutterList.SelectedIndex, ""))
    ' Each relay group stores the label text of the checked option, and the load handler compares
    ' against these labels. The byte sent to the MIC is built separately in SetSettingsToMIC.
    If SettingsAlarm.Relay1Alarms1to4Radio.Checked = True Then WriteSettingToXML("Relay 1 Activation", "1 to 4")
    If SettingsAlarm.Relay1Alarms1to8Radio.Checked = True Then WriteSettingToXML("Relay 1 Activation", "1 to 8")
    If SettingsAlarm.Relay2Alarms5to8Radio.Checked = True Then WriteSettingToXML("Relay 2 Activation", "5 to 8")
    If SettingsAlarm.Relay2Alarms1to8Radio.Checked = True Then WriteSettingToXML("Relay 2 Activation", "1 to 8")
    If SettingsAlarm.Relay1NormOpenRadio.Checked = True Then WriteSettingToXML("Relay 1 State", "Normally Open")
    If SettingsAlarm.Relay1NormClosedRadio.Checked = True Then WriteSettingToXML("Relay 1 State", "Normally Closed")
    If SettingsAlarm.Relay2NormOpenRadio.Checked = True Then WriteSettingToXML("Relay 2 State", "Normally Open")
    If SettingsAlarm.Relay2NormClosedRadio.Checked = True Then WriteSettingToXML("Relay 2 State", "Normally Closed")
    ' ReArm Time is saved as the option's number in text form: "1", "5", "10" or "60".
    If SettingsAlarm.ReArm1Radio.Checked = True Then WriteSettingToXML("ReArm Time", "1")
    If SettingsAlarm.ReArm5Radio.Checked = True Then WriteSettingToXML("ReArm Time", "5")
    If SettingsAlarm.ReArm10Radio.Checked = True Then WriteSettingToXML("ReArm Time", "10")
    If SettingsAlarm.ReArm60Radio.Checked = True Then WriteSettingToXML("ReArm Time", "60")
    ' The lens recalibration values are stored as raw text and only while their boxes are enabled.
    If SettingsCamera.LensRecalInactivityText.Enabled = True Then WriteSettingToXML("Lens Recal Inactivity", SettingsCamera.LensRecalInactivityText.Text)
    If SettingsCamera.LensRecalPeriodText.Enabled = True Then WriteSettingToXML("Lens Recal Period", SettingsCamera.LensRecalPeriodText.Text)
    If SettingsPrivacy.PrivacyUprightRadioButton.Checked = True Then WriteSettingToXML("Privacy Orientation", "Upright")
    If SettingsPrivacy.PrivacyCantedRadioButton.Checked = True Then WriteSettingToXML("Privacy Orientation", "Canted")
    If SettingsPrivacy.PrivacyInvertedRadioButton.Checked = True Then WriteSettingToXML("Privacy Orientation", "Inverted")
    If SettingsPrivacy.PrivacyInvertedIRRadioButton.Checked = True Then WriteSettingToXML("Privacy Orientation", "Inverted IR")

    ' The thermal values are saved whatever model is selected, but SetSettingsToMIC sends them
    ' only for model "412".
    If SettingsThermal.ThermalBrightnessText.Enabled = True Then WriteSettingToXML("Brightness", SettingsThermal.ThermalBrightnessText.Text)
    If SettingsThermal.ThermalContrastText.Enabled = True Then WriteSettingToXML("Contrast", SettingsThermal.ThermalContrastText.Text)
    ' Each AGC radio maps to one value under the AGC key. The load handler pairs every radio with
    ' the same string used here, so loading a file checks the radio that was checked when the file
    ' was saved.
    If SettingsThermal.ThermalAGCLogarithmicRadio.Checked = True Then WriteSettingToXML("AGC", "Logarithmic")
    If SettingsThermal.ThermalAGCLinearRadio.Checked = True Then WriteSettingToXML("AGC", "Linear")
    If SettingsThermal.ThermalAGCManualRadio.Checked = True Then WriteSettingToXML("AGC", "Manual")
    If SettingsThermal.ThermalAGCAutoBrightRadio.Checked = True Then WriteSettingToXML("AGC", "OnceBright")
    If SettingsThermal.ThermalAGCOnceBrightRadio.Checked = True Then WriteSettingToXML("AGC", "AutoBright")
    If SettingsThermal.ThermalAGCHistogramRadio.Checked = True Then WriteSettingToXML("AGC", "Histogram")
    ' The Colour group has eleven options under one key. The Rainbow radio writes "RainBow", and
    ' the loader compares against that same spelling.
    If SettingsThermal.ThermalColourIceFireRadio.Checked = True Then WriteSettingToXML("Colour", "IceFire")
    If SettingsThermal.ThermalColourColour2Radio.Checked = True Then WriteSettingToXML("Colour", "Colour2")
    If SettingsThermal.ThermalColourColour1Radio.Checked = True Then WriteSettingToXML("Colour", "Colour1")
    If SettingsThermal.ThermalColourSepiaRadio.Checked = True Then WriteSettingToXML("Colour", "Sepia")
    If SettingsThermal.ThermalColourIronBow2Radio.Checked = True Then WriteSettingToXML("Colour", "IronBow2")
    If SettingsThermal.ThermalColourIronBow1Radio.Checked = True Then WriteSettingToXML("Colour", "IronBow1")
    If SettingsThermal.ThermalColourGlowBowRadio.Checked = True Then WriteSettingToXML("Colour", "GlowBow")
    If SettingsThermal.ThermalColourRainbowRadio.Checked = True Then WriteSettingToXML("Colour", "RainBow")
    If SettingsThermal.ThermalColourFusionRadio.Checked = True Then WriteSettingToXML("Colour", "Fusion")
    If SettingsThermal.ThermalColourBlackHotRadio.Checked = True Then WriteSettingToXML("Colour", "Black Hot")
    If SettingsThermal.ThermalColourWhiteHotRadio.Checked = True Then WriteSettingToXML("Colour", "White Hot")
    If SettingsThermal.ThermalCloseShutterRadio.Checked = True Then WriteSettingToXML("Shutter", "Closed")
    If SettingsThermal.ThermalOpenShutterRadio.Checked = True Then WriteSettingToXML("Shutter", "Open")
    If SettingsThermal.ThermalGainModeHighRadio.Checked = True Then WriteSettingToXML("Gain Mode", "High")
    If SettingsThermal.ThermalGainModeLowRadio.Checked = True Then WriteSettingToXML("Gain Mode", "Low")
    If SettingsThermal.ThermalGainModeAutoRadio.Checked = True Then WriteSettingToXML("Gain Mode", "Auto")
    If SettingsThermal.ThermalImageFlipOffRadio.Checked = True Then WriteSettingToXML("Thermal Flip", "Off")
    If SettingsThermal.ThermalImageFlipOnRadio.Checked = True Then WriteSettingToXML("Thermal Flip", "On")
    ' DataSet.WriteXml writes the MicSettings table to the chosen path, creating the file or
    ' replacing it.
    Camset.SettingsOutput.WriteXml(Camset.SaveDialog.FileName)
  End Sub

  ''' <summary>
  ''' Opens a file, reads it into Camset.SettingsInput, and sets each control the save routine
  ''' writes from its matching key. Radio buttons are set to True or False explicitly, so a key
  ''' missing from the file leaves its whole group unchecked instead of keeping the current choice.
  ''' </summary>
  Private Sub LoadDefaultsFromFileButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LoadDefaultsFromFileButton.Click
    Camset.OpenDialog.Filter = "XML File|*.xml"
    Camset.OpenDialog.DefaultExt = "xml"
    Camset.OpenDialog.Title = "Open a Default File"
    Camset.OpenDialog.FileName = ""
    Camset.OpenDialog.InitialDirectory = Application.StartupPath & "\MIC Defaults\"
    ' As with saving, any result other than OK leaves SettingsInput and all controls unchanged.
    If Camset.OpenDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then
      Exit Sub
    End If
    ' Removing the old tables first stops rows from an earlier load from mixing with the new
    ' file's rows, which the lookup functions would otherwise also match.
    Camset.SettingsInput.Tables.Clear()
    ' From here to On Error GoTo 0, any run-time error jumps to No_File, not only an unreadable
    ' file. That includes a file with no MicSettings table and a stored list index outside the
    ' list's range. Controls already set before the error keep their new values.
    On Error GoTo No_File
    ' ReadXml infers the tables from the file, so a file written by SaveDefaultSettings gives a
    ' MicSettings table with Command and Value columns.
    Camset.SettingsInput.ReadXml(Camset.OpenDialog.FileName)
    AuxQuickStart.AutoIrisRadio.Checked = GetBooleanSettingValue("Auto Iris", "On")
    AuxQuickStart.ManualIrisRadio.Checked = GetBooleanSettingValue("Manual Iris", "On")
    AuxQuickStart.AutoFocusRadio.Checked = GetBooleanSettingValue("Auto Focus", "On")
    AuxQuickStart.ManualFocusRadio.Checked = GetBooleanSettingValue("Manual Focus", "On")
    ' A file with no PTZ Scale row leaves the box unchecked, the same result as a saved Off.
    AuxQuickStart.PTZScaleCheck.Checked = GetBooleanSettingValue("PTZ Scale", "On")
    SettingsControl.PanReverseOnRadio.Checked = GetBooleanSettingValue("Pan Reverse", "On")
    SettingsControl.PanReverseOffRadio.Checked = GetBooleanSettingValue("Pan Reverse", "Off")
    SettingsControl.TiltReverseOnRadio.Checked = GetBooleanSettingValue("Tilt Reverse", "On")
    SettingsControl.TiltReverseOffRadio.Checked = GetBooleanSettingValue("Tilt Reverse", "Off")
    SettingsControl.ImageFlipOnRadio.Checked = GetBooleanSettingValue("Image Flip", "On")
    SettingsControl.ImageFlipOffRadio.Checked = GetBooleanSettingValue("Image Flip", "Off")
    SettingsControl.WashwipeOnRadio.Checked = GetBooleanSettingValue("Wash Wipe", "On")
    SettingsControl.WashwipeOffRadio.Checked = GetBooleanSettingValue("Wash Wipe", "Off")
    SettingsAlarm.AutoAlarmOnRadio.Checked = GetBooleanSettingValue("Auto Alarm", "On")
    SettingsAlarm.AutoAlarmOffRadio.Checked = GetBooleanSettingValue("Auto Alarm", "Off")
    SettingsAlarm.MultiAlarmOnRadio.Checked = GetBooleanSettingValue("Multi Alarm", "On")
    SettingsAlarm.MultiAlarmOffRadio.Checked = GetBooleanSettingValue("Multi Alarm", "Off")
    SettingsIRLowlight.PhotocellIROnRadio.Checked = GetBooleanSettingValue("Photocell IR", "On")
    SettingsIRLowlight.PhotocellIROffRadio.Checked = GetBooleanSettingValue("Photocell IR", "Off")
    SettingsCamera.CameraPowerOnRadio.Checked = GetBooleanSettingValue("Camera Power", "On")
    SettingsCamera.CameraPowerOffRadio.Checked = GetBooleanSettingValue("Camera Power", "Off")
    SettingsCamera.DigitalZoomOnRadio.Checked = GetBooleanSettingValue("Digital Zoom", "On")
    SettingsCamera.DigitalZoomOffRadio.Checked = GetBooleanSettingValue("Digital Zoom", "Off")
    SettingsControl.AutoFlipOnRadio.Checked = GetBooleanSettingValue("Auto Flip", "On")
    SettingsControl.AutoFlipOffRadio.Checked = GetBooleanSettingValue("Auto Flip", "Off")
    SettingsIRLowlight.AutoIROnRadio.Checked = GetBooleanSettingValue("Auto IR", "On")
    SettingsIRLowlight.AutoIROffRadio.Checked = GetBooleanSettingValue("Auto IR", "Off")
    SettingsIRLowlight.AutoLowlightOnRadio.Checked = GetBooleanSettingValue("Auto Lowlight", "On")
    SettingsIRLowlight.AutoLowlightOffRadio.Checked = GetBooleanSettingValue("Auto Lowlight", "Off")
    SettingsIRLowlight.IRIlluminationOnRadio.Checked = GetBooleanSettingValue("IR Illumination", "On")
    SettingsIRLowlight.IRIlluminationOffRadio.Checked = GetBooleanSettingValue("IR Illumination", "Off")
    SettingsControl.EFlipOnRadio.Checked = GetBooleanSettingValue("E Flip", "On")
    SettingsControl.EFlipOffRadio.Checked = GetBooleanSettingValue("E Flip", "Off")
    ' Each Auto Home button is checked only if its own value is stored, so a file with no Auto
    ' Home row unchecks all four.
    SettingsControl.HomeToPresetRadio.Checked = GetBooleanSettingValue("Auto Home", "Preset")
    SettingsControl.HomeToTourRadio.Checked = GetBooleanSettingValue("Auto Home", "Tour")
    SettingsControl.HomeToPatternRadio.Checked = GetBooleanSettingValue("Auto Home", "Pattern")
    SettingsControl.AutoHomeOffRadio.Checked = GetBooleanSettingValue("Auto Home", "Off")
    ' The box text is restored where the file holds a value; a box the file leaves out keeps its
    ' text. A saved value of 0, or no entry at all, reloads with the box disabled, so
    ' SaveDefaultSettings will not write it next time.
    If GetActualSettingValue("Auto Home Mins") <> "" Then SettingsControl.HomeMinutesText.Text = GetActualSettingValue("Auto Home Mins")
    If GetActualSettingValue("Auto Home Secs") <> "" Then SettingsControl.HomeSecondsText.Text = GetActualSettingValue("Auto Home Secs")
    SettingsControl.HomeMinutesText.Enabled = (Val(GetActualSettingValue("Auto Home Mins")) <> 0)
    SettingsControl.HomeSecondsText.Enabled = (Val(GetActualSettingValue("Auto Home Secs")) <> 0)
    ' A missing Max Gain or Min Shutter entry gives Val("") = 0, which selects the first item. A
    ' stored number at or beyond the item count raises an error and ends the load at No_File.
    SettingsIRLowlight.MaxGainList.SelectedIndex = CInt(Val(GetActualSettingValue("Max Gain")))
    SettingsIRLowlight.MinShutterList.SelectedIndex = CInt(Val(GetActualSettingValue("Min Shutter")))
    ' The alarm radios are restored by comparing the stored label text. A stored value that
    ' matches no option unchecks the whole group.
    SettingsAlarm.Relay1Alarms1to4Radio.Checked = GetBooleanSettingValue("Relay 1 Activation", "1 to 4")
    SettingsAlarm.Relay1Alarms1to8Radio.Checked = GetBooleanSettingValue("Relay 1 Activation", "1 to 8")
    SettingsAlarm.Relay2Alarms5to8Radio.Checked = GetBooleanSettingValue("Relay 2 Activation", "5 to 8")
    SettingsAlarm.Relay2Alarms1to8Radio.Checked = GetBooleanSettingValue("Relay 2 Activation", "1 to 8")
    SettingsAlarm.Relay1NormOpenRadio.Checked = GetBooleanSettingValue("Relay 1 State", "Normally Open")
    SettingsAlarm.Relay1NormClosedRadio.Checked = GetBooleanSettingValue("Relay 1 State", "Normally Closed")
    SettingsAlarm.Relay2NormOpenRadio.Checked = GetBooleanSettingValue("Relay 2 State", "Normally Open")
    SettingsAlarm.Relay2NormClosedRadio.Checked = GetBooleanSettingValue("Relay 2 State", "Normally Closed")
    ' The ReArm values are compared as exact text, so "10" checks only ReArm10Radio and never
    ' ReArm1Radio.
    SettingsAlarm.ReArm1Radio.Checked = GetBooleanSettingValue("ReArm Time", "1")
    SettingsAlarm.ReArm5Radio.Checked = GetBooleanSettingValue("ReArm Time", "5")
    SettingsAlarm.ReArm10Radio.Checked = GetBooleanSettingValue("ReArm Time", "10")
    SettingsAlarm.ReArm60Radio.Checked = GetBooleanSettingValue("ReArm Time", "60")
    ' Unlike the Auto Home boxes, the lens recalibration and thermal boxes are assigned even when
    ' the key is missing, so a file without them leaves the box empty. Their Enabled state is not
    ' changed here.
    SettingsCamera.LensRecalInactivityText.Text = GetActualSettingValue("Lens Recal Inactivity")
    SettingsCamera.LensRecalPeriodText.Text = GetActualSettingValue("Lens Recal Period")
    SettingsPrivacy.PrivacyUprightRadioButton.Checked = GetBooleanSettingValue("Privacy Orientation", "Upright")
    SettingsPrivacy.PrivacyCantedRadioButton.Checked = GetBooleanSettingValue("Privacy Orientation", "Canted")
    SettingsPrivacy.PrivacyInvertedRadioButton.Checked = GetBooleanSettingValue("Privacy Orientation", "Inverted")
    SettingsPrivacy.PrivacyInvertedIRRadioButton.Checked = GetBooleanSettingValue("Privacy Orientation", "Inverted IR")
    SettingsThermal.ThermalBrightnessText.Text = GetActualSettingValue("Brightness")
    SettingsThermal.ThermalContrastText.Text = GetActualSettingValue("Contrast")
    SettingsThermal.ThermalAGCLogarithmicRadio.Checked = GetBooleanSettingValue("AGC", "Logarithmic")
    SettingsThermal.ThermalAGCLinearRadio.Checked = GetBooleanSettingValue("AGC", "Linear")
    SettingsThermal.ThermalAGCManualRadio.Checked = GetBooleanSettingValue("AGC", "Manual")
    SettingsThermal.ThermalAGCAutoBrightRadio.Checked = GetBooleanSettingValue("AGC", "OnceBright")
    SettingsThermal.ThermalAGCOnceBrightRadio.Checked = GetBooleanSettingValue("AGC", "AutoBright")
    SettingsThermal.ThermalAGCHistogramRadio.Checked = GetBooleanSettingValue("AGC", "Histogram")
    SettingsThermal.ThermalColourIceFireRadio.Checked = GetBooleanSettingValue("Colour", "IceFire")
    SettingsThermal.ThermalColourColour2Radio.Checked = GetBooleanSettingValue("Colour", "Colour2")
    SettingsThermal.ThermalColourColour1Radio.Checked = GetBooleanSettingValue("Colour", "Colour1")
    SettingsThermal.ThermalColourSepiaRadio.Checked = GetBooleanSettingValue("Colour", "Sepia")
    SettingsThermal.ThermalColourIronBow2Radio.Checked = GetBooleanSettingValue("Colour", "IronBow2")
    SettingsThermal.ThermalColourIronBow1Radio.Checked = GetBooleanSettingValue("Colour", "IronBow1")
    SettingsThermal.ThermalColourGlowBowRadio.Checked = GetBooleanSettingValue("Colour", "GlowBow")
    SettingsThermal.ThermalColourRainbowRadio.Checked = GetBooleanSettingValue("Colour", "RainBow")
    SettingsThermal.ThermalColourFusionRadio.Checked = GetBooleanSettingValue("Colour", "Fusion")
    SettingsThermal.ThermalColourBlackHotRadio.Checked = GetBooleanSettingValue("Colour", "Black Hot")
    SettingsThermal.ThermalColourWhiteHotRadio.Checked = GetBooleanSettingValue("Colour", "White Hot")
    SettingsThermal.ThermalCloseShutterRadio.Checked = GetBooleanSettingValue("Shutter", "Closed")
    SettingsThermal.ThermalOpenShutterRadio.Checked = GetBooleanSettingValue("Shutter", "Open")
    SettingsThermal.ThermalGainModeHighRadio.Checked = GetBooleanSettingValue("Gain Mode", "High")
    SettingsThermal.ThermalGainModeLowRadio.Checked = GetBooleanSettingValue("Gain Mode", "Low")
    SettingsThermal.ThermalGainModeAutoRadio.Checked = GetBooleanSettingValue("Gain Mode", "Auto")
    SettingsThermal.ThermalImageFlipOffRadio.Checked = GetBooleanSettingValue("Thermal Flip", "Off")
    SettingsThermal.ThermalImageFlipOnRadio.Checked = GetBooleanSettingValue("Thermal Flip", "On")
    ' Turns the error handler off again, so any later error is no longer reported as an invalid
    ' file.
    On Error GoTo 0

    ' Returns before the No_File label when loading succeeds, so the message appears only after an
    ' error jumps there.
    Exit Sub
No_File:
    ' The message is the only report of the error. Settings already applied to the controls are
    ' not undone.
    MsgBox("Invalid Default File", MsgBoxStyle.OkOnly, "Info")
  End Sub

  ''' <summary>
  ''' The button is disabled and relabelled while the settings are sent, so it cannot be pressed
  ''' again during the send. If SetSettingsToMIC throws, the lines that restore the button do not
  ''' run and it stays disabled.
  ''' </summary>
  Private Sub SetCurrentSettingsToMicButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetCurrentSettingsToMicButton.Click
    SetCurrentSettingsToMicButton.Enabled = False
    SetCurrentSettingsToMicButton.Text = "Please Wait..."
    SetSettingsToMIC()
    SetCurrentSettingsToMicButton.Enabled = True
    ' The caption set here replaces whatever the button showed before the click.
    SetCurrentSettingsToMicButton.Text = "Set Settings To Single MIC"
  End Sub

  ''' <summary>
  ''' Sends the current state of the settings pages to the MIC as a series of Camset.Protocol calls,
  ''' made one after another on the calling thread in the order written. Most commands go out only
  ''' when their control is both enabled and checked, so disabling a control keeps its setting from
  ''' being sent. Some commands depend only on a button being enabled, and some on the selected
  ''' model and protocol.
  ''' </summary>
  Public Sub SetSettingsToMIC()
    If AuxQuickStart.AutoIrisRadio.Enabled = True Then If AuxQuickStart.AutoIrisRadio.Checked = True Then Camset.Protocol.AutoIris()
    If AuxQuickStart.ManualIrisRadio.Enabled = True Then If AuxQuickStart.ManualIrisRadio.Checked = True Then Camset.Protocol.ManualIris()
    If AuxQuickStart.AutoFocusRadio.Enabled = True Then If AuxQuickStart.AutoFocusRadio.Checked = True Then Camset.Protocol.AutoFocus()
    If AuxQuickStart.ManualFocusRadio.Enabled = True Then If AuxQuickStart.ManualFocusRadio.Checked = True Then Camset.Protocol.ManualFocus()
    ' PTZScale is called without any test of PTZScaleCheck or of an Enabled state here, so it is
    ' sent every time.
    Camset.Protocol.PTZScale()
    If SettingsControl.PanReverseOnRadio.Enabled = True Then If SettingsControl.PanReverseOnRadio.Checked = True Then Camset.Protocol.PanReverseOn()
    If SettingsControl.PanReverseOffRadio.Enabled = True Then If SettingsControl.PanReverseOffRadio.Checked = True Then Camset.Protocol.PanReverseOff()
    If SettingsControl.TiltReverseOnRadio.Enabled = True Then If SettingsControl.TiltReverseOnRadio.Checked = True Then Camset.Protocol.TiltReverseOn()
    If SettingsControl.TiltReverseOffRadio.Enabled = True Then If SettingsControl.TiltReverseOffRadio.Checked = True Then Camset.Protocol.TiltReverseOff()
    If SettingsControl.ImageFlipOnRadio.Enabled = True Then If SettingsControl.ImageFlipOnRadio.Checked = True Then Camset.Protocol.ImageFlipOn()
    If SettingsControl.ImageFlipOffRadio.Enabled = True Then If SettingsControl.ImageFlipOffRadio.Checked = True Then Camset.Protocol.ImageFlipOff()
    If SettingsControl.WashwipeOnRadio.Enabled = True Then If SettingsControl.WashwipeOnRadio.Checked = True Then Camset.Protocol.WashWipeOn()
    If SettingsControl.WashwipeOffRadio.Enabled = True Then If SettingsControl.WashwipeOffRadio.Checked = True Then Camset.Protocol.WashWipeOff()
    If SettingsAlarm.AutoAlarmOnRadio.Enabled = True Then If SettingsAlarm.AutoAlarmOnRadio.Checked = True Then Camset.Protocol.AutoAlarmOn()
    If SettingsAlarm.AutoAlarmOffRadio.Enabled = True Then If SettingsAlarm.AutoAlarmOffRadio.Checked = True Then Camset.Protocol.AutoAlarmOff()
    If SettingsAlarm.MultiAlarmOnRadio.Enabled = True Then If SettingsAlarm.MultiAlarmOnRadio.Checked = True Then Camset.Protocol.MultiAlarmOn()
    If SettingsAlarm.MultiAlarmOffRadio.Enabled = True Then If SettingsAlarm.MultiAlarmOffRadio.Checked = True Then Camset.Protocol.MultiAlarmOff()
    If SettingsIRLowlight.PhotocellIROnRadio.Enabled = True Then If SettingsIRLowlight.PhotocellIROnRadio.Checked = True Then Camset.Protocol.PhotocellIROn()
    If SettingsIRLowlight.PhotocellIROffRadio.Enabled = True Then If SettingsIRLowlight.PhotocellIROffRadio.Checked = True Then Camset.Protocol.PhotocellIROff()
    If SettingsCamera.CameraPowerOnRadio.Enabled = True Then If SettingsCamera.CameraPowerOnRadio.Checked = True Then Camset.Protocol.CameraPowerOn()
    If SettingsCamera.CameraPowerOffRadio.Enabled = True Then If SettingsCamera.CameraPowerOffRadio.Checked = True Then Camset.Protocol.CameraPowerOff()
    If SettingsCamera.DigitalZoomOnRadio.Enabled = True Then If SettingsCamera.DigitalZoomOnRadio.Checked = True Then Camset.Protocol.DigitalZoomOn()
    If SettingsCamera.DigitalZoomOffRadio.Enabled = True Then If SettingsCamera.DigitalZoomOffRadio.Checked = True Then Camset.Protocol.DigitalZoomOff()
    If SettingsControl.AutoFlipOnRadio.Enabled = True Then If SettingsControl.AutoFlipOnRadio.Checked = True Then Camset.Protocol.AutoFlipOn()
    If SettingsControl.AutoFlipOffRadio.Enabled = True Then If SettingsControl.AutoFlipOffRadio.Checked = True Then Camset.Protocol.AutoFlipOff()
    If SettingsIRLowlight.AutoIROnRadio.Enabled = True Then If SettingsIRLowlight.AutoIROnRadio.Checked = True Then Camset.Protocol.AutoIROn()
    If SettingsIRLowlight.AutoIROffRadio.Enabled = True Then If SettingsIRLowlight.AutoIROffRadio.Checked = True Then Camset.Protocol.AutoIROff()
    If SettingsIRLowlight.AutoLowlightOnRadio.Enabled = True Then If SettingsIRLowlight.AutoLowlightOnRadio.Checked = True Then Camset.Protocol.AutoLowlightOn()
    If SettingsIRLowlight.AutoLowlightOffRadio.Enabled = True Then If SettingsIRLowlight.AutoLowlightOffRadio.Checked = True Then Camset.Protocol.AutoLowlightOff()
    If SettingsIRLowlight.IRIlluminationOnRadio.Enabled = True Then If SettingsIRLowlight.IRIlluminationOnRadio.Checked = True Then Camset.Protocol.IRIlluminationOn()
    If SettingsIRLowlight.IRIlluminationOffRadio.Enabled = True Then If SettingsIRLowlight.IRIlluminationOffRadio.Checked = True Then Camset.Protocol.IRIlluminationOff()
    If SettingsControl.EFlipOnRadio.Enabled = True Then If SettingsControl.EFlipOnRadio.Checked = True Then Camset.Protocol.EFlipOn()
    If SettingsControl.EFlipOffRadio.Enabled = True Then If SettingsControl.EFlipOffRadio.Checked = True Then Camset.Protocol.EFlipOff()
    ' The list index is increased by 2 before sending, so index 0 sends 2 and index 3 sends 5. The
    ' Text check skips the call when the list shows nothing.
    If SettingsIRLowlight.MinShutterList.Enabled = True Then If SettingsIRLowlight.MinShutterList.Text <> "" Then Camset.Protocol.SetupIntShutter(CByte(SettingsIRLowlight.MinShutterList.SelectedIndex + 2))
    If SettingsIRLowlight.MaxGainList.Enabled = True Then If SettingsIRLowlight.MaxGainList.Text <> "" Then Camset.Protocol.SetupIntGain(CByte(SettingsIRLowlight.MaxGainList.SelectedIndex + 2))
    Dim Aux As Integer
    ' The alarm relay settings are packed into one byte. Relay 1 normally open adds 1, relay 2
    ' normally open adds 2, relay 1 on alarms 1 to 4 adds 4, and relay 2 on alarms 5 to 8 adds 8.
    ' A re-arm time of 1, 5, 10 or 60 adds 0, 16, 32 or 48. Example: relay 1 normally open, relay
    ' 2 normally closed, relay 1 on 1 to 4, relay 2 on 1 to 8 and re-arm 10 give 1 + 4 + 32 = 37.
    Dim Relay As Byte = 0
    If SettingsAlarm.Relay1NormOpenRadio.Checked = True Then Relay = CByte(Relay + 1)
    If SettingsAlarm.Relay2NormOpenRadio.Checked = True Then Relay = CByte(Relay + 2)
    If SettingsAlarm.Relay1Alarms1to4Radio.Checked = True Then Relay = CByte(Relay + 4)
    If SettingsAlarm.Relay2Alarms5to8Radio.Checked = True Then Relay = CByte(Relay + 8)
    ' Adding 0 leaves the byte unchanged, so re-arm 1 is the case where both re-arm bits are
    ' clear.
    If SettingsAlarm.ReArm1Radio.Checked = True Then Relay = CByte(Relay + 0)
    If SettingsAlarm.ReArm5Radio.Checked = True Then Relay = CByte(Relay + 16)
    If SettingsAlarm.ReArm10Radio.Checked = True Then Relay = CByte(Relay + 32)
    If SettingsAlarm.ReArm60Radio.Checked = True Then Relay = CByte(Relay + 48)
    ' The byte is built only from the radios' Checked state, not their Enabled state. Whether it
    ' is sent depends only on SetAlarmRelaysButton being enabled.
    If SettingsAlarm.SetAlarmRelaysButton.Enabled = True Then Camset.Protocol.SetAlarmRelays(Relay)
    ' Like "[0-9]" matches exactly one digit character, so each box must hold a single digit from
    ' 0 to 9. Text such as "12", or an empty box, sends nothing. Both values must pass, and the
    ' Apply button must be enabled, before SetLensRecal is called.
    If Len(SettingsCamera.LensRecalInactivityText.Text) <> 0 And SettingsCamera.LensRecalInactivityText.Text Like "[0-9]" Then If Len(SettingsCamera.LensRecalPeriodText.Text) <> 0 And SettingsCamera.LensRecalPeriodText.Text Like "[0-9]" Then If SettingsCamera.ApplyLensRecalButton.Enabled = True Then Camset.Protocol.SetLensRecal(CByte(Val(SettingsCamera.LensRecalInactivityText.Text)), CByte(Val(SettingsCamera.LensRecalPeriodText.Text)))
    If SettingsControl.HomeToPresetRadio.Enabled = True Then If SettingsControl.HomeToPresetRadio.Checked = True Then Camset.Protocol.SetAutoHomePreset()
    If SettingsControl.HomeToTourRadio.Enabled = True Then If SettingsControl.HomeToTourRadio.Checked = True Then Camset.Protocol.SetAutoHomeTour()
    If SettingsControl.HomeToPatternRadio.Enabled = True Then If SettingsControl.HomeToPatternRadio.Checked = True Then Camset.Protocol.SetAutoHomePattern()
    If SettingsControl.AutoHomeOffRadio.Enabled = True Then If SettingsControl.AutoHomeOffRadio.Checked = True Then Camset.Protocol.AutoHomeOff()
    ' The minutes and seconds are combined into one count of seconds; for example, 2 minutes and
    ' 30 seconds send 150. Both boxes must be non-empty and numeric and SetHomeTimeButton must be
    ' enabled. The boxes' own Enabled state is not checked.
    If IsNumeric(SettingsControl.HomeMinutesText.Text) And Len(SettingsControl.HomeMinutesText.Text) > 0 Then If IsNumeric(SettingsControl.HomeSecondsText.Text) And Len(SettingsControl.HomeSecondsText.Text) > 0 Then If SettingsControl.SetHomeTimeButton.Enabled = True Then Camset.Protocol.SetAutoHomeTime(CInt(Val(SettingsControl.HomeMinutesText.Text) * 60 + Val(SettingsControl.HomeSecondsText.Text)))
    ' When the remap button is enabled, each aux number from 1 through 8 is mapped to itself, with
    ' one call per number.
    For Aux = 1 To 8
      If ReMapPelcoAux.ReMapAuxSetButton.Enabled = True Then Camset.Protocol.ReMapAux(Aux, Aux)
    Next
    If SettingsPrivacy.PrivacyUprightRadioButton.Enabled = True Then If SettingsPrivacy.PrivacyUprightRadioButton.Checked = True Then Camset.Protocol.PrivacyConfigurationUpright()
    If SettingsPrivacy.PrivacyCantedRadioButton.Enabled = True Then If SettingsPrivacy.PrivacyCantedRadioButton.Checked = True Then Camset.Protocol.PrivacyConfigurationCanted()
    If SettingsPrivacy.PrivacyInvertedRadioButton.Enabled = True Then If SettingsPrivacy.PrivacyInvertedRadioButton.Checked = True Then Camset.Protocol.PrivacyConfigurationInverted()
    If SettingsPrivacy.PrivacyInvertedIRRadioButton.Enabled = True Then If SettingsPrivacy.PrivacyInvertedIRRadioButton.Checked = True Then Camset.Protocol.PrivacyConfigurationInvertedIR()
    ' For the "300/400/440" model, with the brushed-parameters button enabled, four fixed
    ' parameter and value pairs are sent in order, for parameters 1 through 4.
    If BrushedMotorParams.BrushedParamsSetButton.Enabled = True Then
      If Camset.MicModelList.SelectedItem = "300/400/440" Then
        Camset.Protocol.BrushedMotorParameter(1, 0)
        Camset.Protocol.BrushedMotorParameter(2, 20)
        Camset.Protocol.BrushedMotorParameter(3, 5)
        Camset.Protocol.BrushedMotorParameter(4, 0)
      End If
    End If
    ' LearnPreset(100) is sent only for this model and only under the Pelco D, Pelco P or Bosch
    ' protocol, whatever the state of the controls on this form.
    If Camset.MicModelList.SelectedItem = "300/400/440" Then
      If Camset.ProtocolList.SelectedItem = "Pelco D" Or Camset.ProtocolList.SelectedItem = "Pelco P" Or Camset.ProtocolList.SelectedItem = "Bosch" Then Camset.Protocol.LearnPreset(100)
    End If
    ' A second remap pass, over 0 through 7, maps each number to itself when the remap button is
    ' enabled.
    If ReMapPelcoAux.ReMapAuxSetButton.Enabled = True Then
      For Aux = 0 To 7
        Camset.Protocol.ReMapAux(Aux, Aux)
      Next
    End If

    ' For model "412", the thermal commands are sent between two IR() calls. IRCheck is ticked
    ' before the first call and cleared before the second, and each call is followed by
    ' Camset.Delay(1000). The thermal commands must stay inside this bracket so they are sent
    ' between the two IR() calls.
    If Camset.MicModelList.SelectedItem = "412" Then
      AuxQuickStart.IRCheck.Checked = True
      Camset.Protocol.IR()
      Camset.Delay(1000)
      ' Val reads only the leading number, so "12abc" sends 12 and text with no leading digits
      ' sends 0. A negative value, or a contrast above 255, is not sent, as on the thermal page.
      If SettingsThermal.ThermalBrightnessButton.Enabled = True Then If SettingsThermal.ThermalBrightnessText.Text <> "" And Val(SettingsThermal.ThermalBrightnessText.Text) >= 0 Then Camset.Protocol.ThermalSetBrightness(CInt(Val(SettingsThermal.ThermalBrightnessText.Text)))
      If SettingsThermal.ThermalContrastButton.Enabled = True Then If SettingsThermal.ThermalContrastText.Text <> "" And Val(SettingsThermal.ThermalContrastText.Text) >= 0 And Val(SettingsThermal.ThermalContrastText.Text) <= 255 Then Camset.Protocol.ThermalSetContrast(CInt(Val(SettingsThermal.ThermalContrastText.Text)))
      If SettingsThermal.ThermalAGCLogarithmicRadio.Enabled = True Then If SettingsThermal.ThermalAGCLogarithmicRadio.Checked = True Then Camset.Protocol.ThermalAGCModeLogarithmic()
      If SettingsThermal.ThermalAGCLinearRadio.Enabled = True Then If SettingsThermal.ThermalAGCLinearRadio.Checked = True Then Camset.Protocol.ThermalAGCModeLinear()
      If SettingsThermal.ThermalAGCManualRadio.Enabled = True Then If SettingsThermal.ThermalAGCManualRadio.Checked = True Then Camset.Protocol.ThermalAGCModeManual()
      If SettingsThermal.ThermalAGCAutoBrightRadio.Enabled = True Then If SettingsThermal.ThermalAGCAutoBrightRadio.Checked = True Then Camset.Protocol.ThermalAGCModeAutoBright()
      If SettingsThermal.ThermalAGCOnceBrightRadio.Enabled = True Then If SettingsThermal.ThermalAGCOnceBrightRadio.Checked = True Then Camset.Protocol.ThermalAGCModeOnceBright()
      If SettingsThermal.ThermalAGCHistogramRadio.Enabled = True Then If SettingsThermal.ThermalAGCHistogramRadio.Checked = True Then Camset.Protocol.ThermalAGCModeHistogram()
      If SettingsThermal.ThermalColourIceFireRadio.Enabled = True Then If SettingsThermal.ThermalColourIceFireRadio.Checked = True Then Camset.Protocol.ThermalColourIceFire()
      If SettingsThermal.ThermalColourColour2Radio.Enabled = True Then If SettingsThermal.ThermalColourColour2Radio.Checked = True Then Camset.Protocol.ThermalColourColour2()
      If SettingsThermal.ThermalColourColour1Radio.Enabled = True Then If SettingsThermal.ThermalColourColour1Radio.Checked = True Then Camset.Protocol.ThermalColourColour1()
      If SettingsThermal.ThermalColourSepiaRadio.Enabled = True Then If SettingsThermal.ThermalColourSepiaRadio.Checked = True Then Camset.Protocol.ThermalColourSepia()
      If SettingsThermal.ThermalColourIronBow2Radio.Enabled = True Then If SettingsThermal.ThermalColourIronBow2Radio.Checked = True Then Camset.Protocol.ThermalColourIronBow2()
      If SettingsThermal.ThermalColourIronBow1Radio.Enabled = True Then If SettingsThermal.ThermalColourIronBow1Radio.Checked = True Then Camset.Protocol.ThermalColourIronBow1()
      If SettingsThermal.ThermalColourGlowBowRadio.Enabled = True Then If SettingsThermal.ThermalColourGlowBowRadio.Checked = True Then Camset.Protocol.ThermalColourGlowBow()
      If SettingsThermal.ThermalColourRainbowRadio.Enabled = True Then If SettingsThermal.ThermalColourRainbowRadio.Checked = True Then Camset.Protocol.ThermalColourRainbow()
      If SettingsThermal.ThermalColourFusionRadio.Enabled = True Then If SettingsThermal.ThermalColourFusionRadio.Checked = True Then Camset.Protocol.ThermalColourFusion()
      If SettingsThermal.ThermalColourBlackHotRadio.Enabled = True Then If SettingsThermal.ThermalColourBlackHotRadio.Checked = True Then Camset.Protocol.ThermalColourBlackHot()
      If SettingsThermal.ThermalColourWhiteHotRadio.Enabled = True Then If SettingsThermal.ThermalColourWhiteHotRadio.Checked = True Then Camset.Protocol.ThermalColourWhiteHot()
      If SettingsThermal.ThermalCloseShutterRadio.Enabled = True Then If SettingsThermal.ThermalCloseShutterRadio.Checked = True Then Camset.Protocol.ThermalCloseShutter()
      If SettingsThermal.ThermalOpenShutterRadio.Enabled = True Then If SettingsThermal.ThermalOpenShutterRadio.Checked = True Then Camset.Protocol.ThermalOpenShutter()
      If SettingsThermal.ThermalGainModeHighRadio.Enabled = True Then If SettingsThermal.ThermalGainModeHighRadio.Checked = True Then Camset.Protocol.ThermalHighGain()
      If SettingsThermal.ThermalGainModeLowRadio.Enabled = True Then If SettingsThermal.ThermalGainModeLowRadio.Checked = True Then Camset.Protocol.ThermalLowGain()
      If SettingsThermal.ThermalGainModeAutoRadio.Enabled = True Then If SettingsThermal.ThermalGainModeAutoRadio.Checked = True Then Camset.Protocol.ThermalAutoGain()
      If SettingsThermal.ThermalImageFlipOffRadio.Enabled = True Then If SettingsThermal.ThermalImageFlipOffRadio.Checked = True Then Camset.Protocol.ThermalImageFlipOff()
      If SettingsThermal.ThermalImageFlipOnRadio.Enabled = True Then If SettingsThermal.ThermalImageFlipOnRadio.Checked = True Then Camset.Protocol.ThermalImageFlipOn()
      ' Clearing IRCheck before the closing IR() call leaves the box unticked when the send
      ' finishes.
      AuxQuickStart.IRCheck.Checked = False
      Camset.Protocol.IR()
      Camset.Delay(1000)
    End If

    ' These five commands depend only on their buttons being enabled. There is no checked state to
    ' test, so an enabled button always sends its command.
    If SettingsControl.SSTopLeftButton.Enabled = True Then Camset.Protocol.SSTopLeft()
    If SettingsControl.SSBottomRightButton.Enabled = True Then Camset.Protocol.SSBottomRight()
    If SettingsControl.NDZTopLeftButton.Enabled = True Then Camset.Protocol.NDZTopLeft()
    If SettingsControl.NDZBottomRightButton.Enabled = True Then Camset.Protocol.NDZBottomRight()
    If SettingsControl.FindEndStopsButton.Enabled = True Then Camset.Protocol.FindEndStops()
  End Sub

  ''' <summary>
  ''' Disables this form, shows the multiple-MIC dialog, and waits for it to finish before enabling
  ''' the form again. Unix takes a different path from other platforms.
  ''' </summary>
  Private Sub SetCurrentSettingsToMultipleMICsButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetCurrentSettingsToMultipleMICsButton.Click
    Me.Enabled = False ' Disable this form while launching the multiple mic load dialog.
    If Environment.OSVersion.Platform = PlatformID.Unix Then
      ' Mono's modal loop disables every page shown so far, and only settings whose controls are
      ' enabled are sent, so on Linux the dialog runs modeless over the disabled main window.
      Dim Dialog As Form = Default_Multiple_MICs
      ' The main window is disabled while the dialog is open, as a modal dialog would do.
      Camset.Enabled = False
      ' Showing the dialog with Camset as its owner keeps it above the main window.
      Dialog.Show(Camset)
      ' This loop takes the place of the modal wait. It pumps messages so the dialog stays
      ' responsive, sleeps 10 ms between passes, and ends only when the dialog is disposed.
      ' Closing a form opened with Show disposes it, but hiding it does not, so a dialog that only
      ' hides itself would keep this loop running.
      Do Until Dialog.IsDisposed
        Application.DoEvents()
        System.Threading.Thread.Sleep(10)
      Loop
      ' This runs only after the dialog is gone, so the main window stays disabled for the
      ' dialog's whole lifetime.
      Camset.Enabled = True
    Else
      ' ShowDialog blocks until the dialog closes, so the next line runs only after that.
      Default_Multiple_MICs.ShowDialog()
    End If
    Me.Enabled = True ' Enable it once the multiple mic form is killed
  End Sub

  Private Sub LoadFactoryDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadFactoryDefaults.Click
    Dim Response As MsgBoxResult
    Response = MsgBox("This will reset all information int he MIC, including Presets, Tours, Captions and SonySet information.  " & _
                      "Are you sure you want to continue?", MsgBoxStyle.OkCancel, "Info")
    ' Only OK goes on to LoadFactoryDefaults. Cancel, which is also what closing the box returns,
    ' exits without sending anything.
    If Response = MsgBoxResult.Cancel Then Exit Sub
    Camset.Protocol.LoadFactoryDefaults()
  End Sub
#End Region

  Private Sub DefaultLoader_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
    ' if a textbox has been selected, reject the keydown command
    If (TypeOf Me.ActiveControl Is TextBox) Or (TypeOf Me.ActiveControl Is RichTextBox) Or (TypeOf Me.ActiveControl Is Form) Or (TypeOf Me.ActiveControl Is ComboBox) Then
      Exit Sub
    End If

    ' When ActiveControl is Nothing, none of the TypeOf tests hold, so the key is forwarded. Only
    ' the key code and the Shift state are passed on; the Control and Alt states are not.
    Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
  End Sub

  ''' <summary>
  ''' Key-up uses the same filter as key-down, so a key pressed and released with the focus in one
  ''' place is forwarded both times or neither. If the focus moves between the press and the
  ''' release, only one of the two may be forwarded.
  ''' </summary>
  Private Sub DefaultLoader_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
    ' if a textbox has been selected, reject the keyup command
    If (TypeOf Me.ActiveControl Is TextBox) Or (TypeOf Me.ActiveControl Is RichTextBox) Or (TypeOf Me.ActiveControl Is Form) Or (TypeOf Me.ActiveControl Is ComboBox) Then
      Exit Sub
    End If

    ' Takes the same arguments as the key-down call: the key code and the Shift state only.
    Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)

  End Sub
End Class
