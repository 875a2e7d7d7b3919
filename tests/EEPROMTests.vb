Imports System.IO
Imports Universal_Camset

''' <summary>
''' EEPROM copier page (Miscellaneous > EEPROM Copier): the camera's memory image to a file and
''' back. Only the 500 enables its buttons.
''' </summary>
Public Class EEPROMTests
    Inherits DialogTestSteps

    ' Wash-wipe on or off through the general control page
    Private Shared Sub WashWipe(ByVal IsOn As Boolean)
        ' Every call ends back on the copier page, so the Download and Upload buttons are clicked
        ' with that page showing.
        Forms.Camset.SwitchActiveForm(Pages.GeneralControl)
        If IsOn Then Forms.SettingsControl.WashwipeOnRadio.PerformClick() Else Forms.SettingsControl.WashwipeOffRadio.PerformClick()
        Forms.Camset.SwitchActiveForm(Pages.EEPROMCopier)
    End Sub

    <Fact>
    Public Sub TheCamerasImageGoesToAFileAndBack()
        Dim Backup As String = Path.Combine(Folder, "backup.epm")

        OnProgram(Sub()
                      UseCamera("500", "FV")
                      WashWipe(False)
                      ' The same Backup path is chosen for both the download and the upload, so
                      ' the upload reads back the image just saved while wash-wipe was off.
                      ChooseFile(Backup)
                      Forms.EEPROMCopier.DownloadEEPROMButton.PerformClick()
                      ' Turning wash-wipe on after the download makes the camera differ from the
                      ' saved image, so only a working upload can turn it off again.
                      WashWipe(True)
                      ' Clearing the log here means the check for "6^03" below sees only frames
                      ' sent by the upload, not by the download.
                      ClearCameraLog()
                      ChooseFile(Backup)
                      ' The answer is arranged before the click because the box is modal, and
                      ' PerformClick does not return until it is closed.
                      AnswerNextMessageBox("OK")

                      Forms.EEPROMCopier.UploadEEPROMButton.PerformClick()

                      Assert.Equal("Please Reboot the MIC for the Upload to take effect", ShownMessage)
                      Assert.True(CameraLogged("6^03"))
                      Forms.Camset.SwitchActiveForm(Pages.DefaultLoader)
                      ' The radio is forced on before reading the settings, so the off state
                      ' asserted next can only come from the camera's reply.
                      Forms.SettingsControl.WashwipeOnRadio.Checked = True
                      Forms.DefaultLoader.GetMicSettings.PerformClick()
                      Assert.True(Forms.SettingsControl.WashwipeOffRadio.Checked)
                  End Sub)
        ' The file is read after OnProgram returns, when the download click has long finished
        ' writing it.
        Dim Lines() As String = File.ReadAllLines(Backup)
        Assert.Equal("STANDIN1.0", Lines(0))
        For Index As Integer = 1 To Lines.Length - 1
            ' After the header, each line holds one address in four hex digits, counting up from
            ' 0000 with no gaps, a comma and one two-digit hex byte. For example, Lines(17) must
            ' read "0010,xx", since Hex(16) is "10", padded to "0010".
            Assert.Matches("^" & Hex(Index - 1).PadLeft(4, "0"c) & ",[0-9A-F]{2}$", Lines(Index))
        Next
    End Sub

    <Fact>
    Public Sub ABlockTheCameraRefusesIsSentSixTimesThenTheUploadStops()
        Dim Bad As String = Path.Combine(Folder, "bad.epm")

        ' "ZZ" is not a hex byte, yet it reaches the camera as it stands: the frame counted below
        ' carries it.
        File.WriteAllLines(Bad, {"VALIDFILE", "0000,ZZ"})
        OnProgram(Sub()
                      UseCamera("500", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.EEPROMCopier)
                      ClearCameraLog()
                      ChooseFile(Bad)
                      AnswerNextMessageBox("OK")

                      Forms.EEPROMCopier.UploadEEPROMButton.PerformClick()

                      Assert.Equal("Mic reporting errors", ShownMessage)
                      Assert.Equal(6, CameraLoggedCount("6^02000001ZZ"))
                      ' With no "6^03" frame, the upload stopped after the refused block instead
                      ' of going on to finish.
                      Assert.Equal(0, CameraLoggedCount("6^03"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub AFileFromAnotherSoftwareVersionOrWithAnAddressGapIsNotUploaded()
        Dim Old As String = Path.Combine(Folder, "old.epm")
        Dim Gap As String = Path.Combine(Folder, "gap.epm")

        File.WriteAllLines(Old, {"OLDVERSION", "0000,03"})
        File.WriteAllLines(Gap, {"VALIDFILE", "0000,03", "0002,04"})
        OnProgram(Sub()
                      UseCamera("500", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.EEPROMCopier)
                      ClearCameraLog()
                      ChooseFile(Old)
                      AnswerNextMessageBox("OK")

                      Forms.EEPROMCopier.UploadEEPROMButton.PerformClick()

                      Assert.Equal("MIC Software versions are not compatible.  Upload cancelled.", ShownMessage)
                      Assert.True(CameraLogged("-> YSTANDIN1.0"))
                      Assert.Equal(0, CameraLoggedCount("6^02"))

                      ' Gap uses the same "VALIDFILE" header as the file that was sent in the test
                      ' above, so here only the missing address 0001 between 0000 and 0002 is at
                      ' fault.
                      ChooseFile(Gap)
                      ' A second box would mean that the upload went on
                      AnswerNextMessageBox("OK")
                      AnswerNextMessageBox("OK")
                      Forms.EEPROMCopier.UploadEEPROMButton.PerformClick()
                      Assert.Equal("File Contains Errors", ShownMessage)
                      Assert.Equal(0, CameraLoggedCount("6^02"))
                      ' Neither a block nor the closing "6^03" frame went out, so the check on the
                      ' file came before anything was sent.
                      Assert.Equal(0, CameraLoggedCount("6^03"))
                  End Sub)
    End Sub

End Class
