Imports System.IO
Imports System.Windows.Forms
Imports Universal_Camset

''' <summary>
''' Program MIC page (MIC Utilities > Program MIC): firmware from a MOT file through the camera's
''' boot loader, and the security code. The exchange is in notes/programmer-exchange.md.
''' </summary>
Public Class ProgrammerTests
    Inherits DialogTestSteps

    ' A header, two data records and an end record, each with its right checksum
    Private Shared ReadOnly Firmware() As String = {"S00E000043414D5345542054455354D4", "S1130000000102030405060708090A0B0C0D0E0F74", _
                                                    "S1130010101112131415161718191A1B1C1D1E1F64", "S9030000FC"}

    ''' <summary>
    ''' PageControl finds a control of type T by name on the MICProgrammer form; the names are that
    ''' form's own control names.
    ''' </summary>
    Private Shared Function Page(Of T As Windows.Forms.Control)(ByVal Name As String) As T
        Return PageControl(Of T)(Forms.MICProgrammer, Name)
    End Function

    ' The MOT file Name in the test's folder, with these records
    Private Function MotFile(ByVal Name As String, ByVal ParamArray Records() As String) As String
        ' Assigning to the function name sets its return value, so the path is returned once the
        ' records are written.
        MotFile = Path.Combine(Folder, Name)
        File.WriteAllLines(MotFile, Records)
    End Function

    ''' <summary>
    ''' Opens the page in single MOT file mode with Filename chosen through its Browse button.
    ''' </summary>
    Private Shared Sub ChooseMotFile(ByVal Filename As String)
        ' The model is chosen before the page opens, then the MOT mode is chosen before Browse.
        ' ChooseFile comes before the Browse click, which it answers.
        UseCamera("300/400/440", "FV")
        Forms.Camset.SwitchActiveForm(Pages.ProgramMIC)
        Page(Of RadioButton)("m_ctlUseMOTFile").Checked = True
        ChooseFile(Filename)
        Page(Of Button)("m_ctlOpenFileButton").PerformClick()
    End Sub

    ''' <summary>
    ''' Presses Upload and answers its warning with OK.
    ''' </summary>
    Private Shared Sub Upload()
        ' The answer is set up before the click, because the warning is modal.
        AnswerNextMessageBox("OK")
        Page(Of Button)("m_ctlUploadFile").PerformClick()
    End Sub

    ''' <summary>
    ''' Uploads Filename with the fixed code, which ends with RUN: it takes the camera out of the
    ''' boot loader that a failed upload left it in.
    ''' </summary>
    Private Shared Sub UploadWithFixedCode(ByVal Filename As String)
        ChooseMotFile(Filename)
        Page(Of RadioButton)("m_ctlUseFixed").Checked = True
        Upload()
        Assert.Contains("Upload complete", Page(Of RichTextBox)("m_ctlStatusText").Text)
    End Sub

    <Fact>
    Public Sub AMotFileGoesToTheBootLoaderWithTheFixedCodeAndTheLinkComesBack()
        ' The file is written before OnProgram, so it exists before the page browses to it.
        Dim Filename As String = MotFile("firmware.mot", Firmware)

        OnProgram(Sub()
                      ChooseMotFile(Filename)
                      Page(Of RadioButton)("m_ctlUseFixed").Checked = True
                      ClearCameraLog()

                      Upload()

                      Assert.Contains("Upload complete", Page(Of RichTextBox)("m_ctlStatusText").Text)
                      ' With the fixed code, CODE is followed by twelve zeros. Then come the baud
                      ' switch, each record exactly once, and RUN.
                      Assert.True(CameraLogged("6WFF"))
                      Assert.True(CameraLogged("<- CODE000000000000"))
                      Assert.True(CameraLogged("<- BAUD57600"))
                      For Each Record As String In Firmware
                          Assert.Equal(1, CameraLoggedCount("<- " & Record))
                      Next
                      Assert.True(CameraLogged("<- RUN"))
                      ' The progress bar is hidden again once the upload ends.
                      Assert.False(Page(Of ProgressBar)("m_ctlProgressBar").Visible)
                      ' Back at the main window's baud rate and the FV protocol's odd parity
                      Assert.Equal(CInt(Forms.Camset.CamsetBaudRateList.SelectedItem), Forms.Camset.SerialPort.BaudRate)
                      ' After the upload the port is back at the main window's baud rate, parity
                      ' and receive handler, so normal camera traffic can resume.
                      Assert.Equal(IO.Ports.Parity.Odd, Forms.Camset.SerialPort.Parity)
                      Assert.Equal(Camset.ProtocolClassReceive, Forms.Camset.IncomingDataFor)
                  End Sub)
    End Sub

    <Fact>
    Public Sub AWrongUniqueSecurityCodeIsRefusedAndNothingIsSent()
        Dim Filename As String = MotFile("firmware.mot", Firmware)

        OnProgram(Sub()
                      ChooseMotFile(Filename)
                      ' In security mode the twelve typed characters are sent after CODE in place
                      ' of the zeros.
                      Page(Of RadioButton)("m_ctlUseSecurity").Checked = True
                      Page(Of TextBox)("m_ctlSecurityText").Text = "123456ABCDEF"
                      ClearCameraLog()

                      Try
                          Upload()

                          Assert.Contains("Security code rejected by MIC", Page(Of RichTextBox)("m_ctlStatusText").Text)
                          Assert.True(CameraLogged("<- CODE123456ABCDEF"))
                          ' The camera answers ER, so no S record and no RUN follow.
                          Assert.True(CameraLogged("-> ER"))
                          Assert.Equal(0, CameraLoggedCount("<- S"))
                          Assert.Equal(0, CameraLoggedCount("<- RUN"))
                      Finally
                          ' Finally runs even when an assertion fails, so later tests start with
                          ' the camera out of the boot loader.
                          UploadWithFixedCode(Filename)
                      End Try
                  End Sub)
    End Sub

    <Fact>
    Public Sub SetCodeInMicStaysHiddenWithoutAdvancedAccess()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.ProgramMIC)
                      Page(Of RadioButton)("m_ctlUseSecurity").Checked = True

                      Assert.True(Page(Of TextBox)("m_ctlSecurityText").Visible)
                      ' Without advanced access only the code box is shown; the button that sets a
                      ' code stays hidden.
                      Assert.False(Page(Of Button)("m_ctlSetSecurityCode").Visible)
                  End Sub)
    End Sub

    <Fact>
    Public Sub ARecordTheCameraRefusesIsSentThreeTimesThenTheUploadStops()
        ' The good file is needed only for the recovery upload in Finally.
        Dim Good As String = MotFile("firmware.mot", Firmware)
        ' The second record's checksum is one too high
        Dim Corrupt As String = MotFile("corrupt.mot", Firmware(0), Firmware(1).Replace("74", "75"), Firmware(2), Firmware(3))

        OnProgram(Sub()
                      ChooseMotFile(Corrupt)
                      Page(Of RadioButton)("m_ctlUseFixed").Checked = True
                      ClearCameraLog()

                      Try
                          Upload()

                          Assert.Contains("Upload failed at record 2", Page(Of RichTextBox)("m_ctlStatusText").Text)
                          ' "74" occurs only as the second record's checksum, so the replacement
                          ' changes that byte alone. The refused record goes out three times, and
                          ' neither the third record nor RUN follows.
                          Assert.Equal(3, CameraLoggedCount("<- " & Firmware(1).Replace("74", "75")))
                          Assert.Equal(0, CameraLoggedCount("<- " & Firmware(2)))
                          Assert.Equal(0, CameraLoggedCount("<- RUN"))
                          ' Even after a failed upload, incoming data is handed back to the
                          ' protocol class.
                          Assert.Equal(Camset.ProtocolClassReceive, Forms.Camset.IncomingDataFor)
                      Finally
                          UploadWithFixedCode(Good)
                      End Try
                  End Sub)
    End Sub

    <Fact>
    Public Sub AMicFileSendsTheMotFileListedForTheChosenModelAndProtocol()
        ' other.mot is listed for the 500 and firmware.mot for the 300/400/440, so the chosen
        ' model decides which file is sent.
        Dim MicFile As String = Path.Combine(Folder, "camera.mic")
        Dim NoMotFiles As String = Path.Combine(Folder, "empty.mic")

        MotFile("other.mot", "S00E00004F54484552204D4F44454CDE", Firmware(1), Firmware(3))
        MotFile("firmware.mot", Firmware)
        File.WriteAllText(MicFile, "<MICFile>" & _
            "<MICFileAttributes><MICFileType>1</MICFileType><MICFileDescription>Test</MICFileDescription><MICFileRelease>1</MICFileRelease></MICFileAttributes>" & _
            MotRow("other.mot", "500", "FV") & MotRow("firmware.mot", "300/400/440", "FV") & "</MICFile>")
        ' This MIC file has attributes but no MOTFiles rows.
        File.WriteAllText(NoMotFiles, "<MICFile><MICFileAttributes><MICFileType>1</MICFileType></MICFileAttributes></MICFile>")
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.ProgramMIC)
                      Page(Of RadioButton)("m_ctlUseMICFile").Checked = True
                      ChooseFile(MicFile)
                      Page(Of Button)("m_ctlOpenFileButton").PerformClick()
                      ' A MIC file without MOT files is refused, and the one before stays chosen
                      ChooseFile(NoMotFiles)
                      AnswerNextMessageBox("OK")
                      Page(Of Button)("m_ctlOpenFileButton").PerformClick()
                      ' After the refusal the earlier MIC file stays chosen, and the upload below
                      ' uses it.
                      Assert.Equal("Invalid MIC file", ShownMessage)
                      Page(Of RadioButton)("m_ctlUseFixed").Checked = True
                      ClearCameraLog()

                      Upload()

                      Assert.Contains("Upload complete", Page(Of RichTextBox)("m_ctlStatusText").Text)
                      ' Only firmware.mot's header goes out. other.mot's header, matched by its
                      ' first characters, never does.
                      Assert.Equal(1, CameraLoggedCount("<- " & Firmware(0)))
                      Assert.Equal(0, CameraLoggedCount("<- S00E00004F54484552"))
                  End Sub)
    End Sub

    ' One MOTFiles row of a MIC file
    Private Shared Function MotRow(ByVal Filename As String, ByVal Model As String, ByVal Protocol As String) As String
        ' The Model and Protocol elements are the fields that select a row; the other fields are
        ' fixed filler.
        Return "<MOTFiles><Filename>" & Filename & "</Filename><Model>" & Model & "</Model><Motors>Brushless</Motors><Protocol>" & Protocol & _
            "</Protocol><CompatibleCamset>1</CompatibleCamset><ReleaseDate>2024</ReleaseDate><ReleaseNotes>Test</ReleaseNotes></MOTFiles>"
    End Function

End Class
