Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Universal_Camset

''' <summary>
''' Default loader page (Setup > Default Loader): the camera's settings into the pages, the pages
''' to a file and back, the pages to one camera or to the cameras behind IP encoders, and the
''' camera's factory defaults. Get settings and factory defaults are enabled for the 500 only.
''' </summary>
Public Class DefaultLoaderTests
    Inherits DialogTestSteps

    <Fact>
    Public Sub GetSettingsShowsTheCamerasStatusOnThePages()
        OnProgram(Sub()
                      UseCamera("500", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.GeneralControl)
                      Forms.SettingsControl.WashwipeOnRadio.PerformClick()
                      Forms.SettingsControl.WashwipeOffRadio.Checked = True
                      Forms.Camset.SwitchActiveForm(Pages.PTZ)
                      Forms.AuxQuickStart.ManualIrisRadio.PerformClick()
                      Forms.AuxQuickStart.ManualFocusRadio.PerformClick()
                      Forms.AuxQuickStart.AutoIrisRadio.Checked = True
                      Forms.AuxQuickStart.AutoFocusRadio.Checked = True
                      Forms.Camset.SwitchActiveForm(Pages.DefaultLoader)
                      ClearCameraLog()

                      Forms.DefaultLoader.GetMicSettings.PerformClick()

                      Assert.True(CameraLogged("-> ]"))
                      Assert.True(Forms.SettingsControl.WashwipeOnRadio.Checked)
                      Assert.True(Forms.AuxQuickStart.ManualIrisRadio.Checked)
                      Assert.True(Forms.AuxQuickStart.ManualFocusRadio.Checked)
                      Forms.Camset.SwitchActiveForm(Pages.PTZ)
                      Forms.AuxQuickStart.AutoIrisRadio.PerformClick()
                      Forms.AuxQuickStart.AutoFocusRadio.PerformClick()
                      Forms.Camset.SwitchActiveForm(Pages.GeneralControl)
                      Forms.SettingsControl.WashwipeOffRadio.PerformClick()
                  End Sub)
    End Sub

    <Fact>
    Public Sub SettingsSavedToAFileLoadBackIntoThePages()
        Dim Defaults As String = Path.Combine(Folder, "defaults.xml")
        Dim Saved As New Data.DataSet

        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.SettingsControl.WashwipeOnRadio.Checked = True
                      Forms.Camset.SwitchActiveForm(Pages.DefaultLoader)
                      ChooseFile(Defaults)
                      Forms.DefaultLoader.SaveDefaultsButton.PerformClick()
                      Saved.ReadXml(Defaults)
                      Assert.Equal("On", Saved.Tables("MicSettings").Select("Command = 'Wash Wipe'").Single().Item("Value"))
                      Forms.SettingsControl.WashwipeOffRadio.Checked = True

                      ChooseFile(Defaults)
                      Forms.DefaultLoader.LoadDefaultsFromFileButton.PerformClick()

                      Assert.True(Forms.SettingsControl.WashwipeOnRadio.Checked)
                  End Sub)
    End Sub

    <Fact>
    Public Sub SettingsSetToOneMicChangeTheCamera()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.GeneralControl)
                      Forms.SettingsControl.WashwipeOnRadio.Checked = True
                      Forms.Camset.SwitchActiveForm(Pages.DefaultLoader)
                      ClearCameraLog()

                      Forms.DefaultLoader.SetCurrentSettingsToMicButton.PerformClick()

                      Assert.True(CameraLogged("6MDB"))
                      ' Read back through the 500's status request, which the 300/400/440 lacks
                      UseCamera("500", "FV")
                      Forms.SettingsControl.WashwipeOffRadio.Checked = True
                      Forms.DefaultLoader.GetMicSettings.PerformClick()
                      Assert.True(Forms.SettingsControl.WashwipeOnRadio.Checked)
                      Forms.Camset.SwitchActiveForm(Pages.GeneralControl)
                      Forms.SettingsControl.WashwipeOffRadio.PerformClick()
                  End Sub)
    End Sub

    <Fact>
    Public Sub SettingsSetToManyMicsGoThroughTheIPEncoderAndTheSerialPortComesBack()
        Dim Report As String = Nothing

        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.GeneralControl)
                      Forms.SettingsControl.WashwipeOnRadio.Checked = True
                      Forms.Camset.SwitchActiveForm(Pages.DefaultLoader)
                      ClearCameraLog()
                      WhenShown(Forms.Default_Multiple_MICs, Sub(Dialog)
                                                                 Dialog.MultipleIPRadioButton.Checked = True
                                                                 Dialog.MultipleIPRefreshListButton.PerformClick()
                                                                 Dialog.IPDeviceGridView.Rows(0).Cells(0).Value = True
                                                                 Dialog.IPDeviceGridView.Rows(0).Cells(3).Value = "1"
                                                                 WhenShown(Forms.Default_Loader_Address_List, Sub(List)
                                                                                                                  Report = List.AddressListRichTextBox.Text
                                                                                                                  List.AddressListOKButton.PerformClick()
                                                                                                              End Sub)
                                                                 Dialog.UploadDefaultsApplyButton.PerformClick()
                                                             End Sub)

                      Forms.DefaultLoader.SetCurrentSettingsToMultipleMICsButton.PerformClick()

                      Assert.True(CameraLogged("Connection from"))
                      Assert.True(CameraLogged("6MDB"))
                      Assert.Equal(SerialPortName, Forms.Camset.CommPortList.SelectedItem)
                      Assert.True(Forms.Camset.SerialPort.IsOpen)
                  End Sub)
        Assert.Equal("127.0.0.1 : " & vbTab & "1", Report.Trim())
    End Sub

    <Fact>
    Public Sub FactoryDefaultsResetTheCameraOnlyAfterOK()
        OnProgram(Sub()
                      UseCamera("500", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.GeneralControl)
                      Forms.SettingsControl.WashwipeOnRadio.PerformClick()
                      Forms.Camset.SwitchActiveForm(Pages.DefaultLoader)
                      ClearCameraLog()

                      AnswerNextMessageBox("Cancel")
                      Forms.DefaultLoader.LoadFactoryDefaults.PerformClick()
                      Assert.Equal(0, CameraLoggedCount("6W80"))

                      AnswerNextMessageBox("OK")
                      Forms.DefaultLoader.LoadFactoryDefaults.PerformClick()
                      Assert.True(CameraLogged("6W80"))
                      Assert.True(CameraLogged("-> text: ID is:"))
                      Forms.DefaultLoader.GetMicSettings.PerformClick()
                      Assert.True(Forms.SettingsControl.WashwipeOffRadio.Checked)
                  End Sub)
    End Sub

    <Fact>
    Public Sub AFileWithoutTheSettingsTableIsRefusedAndThePagesStayAsTheyWere()
        Dim Defaults As String = Path.Combine(Folder, "other.xml")

        File.WriteAllText(Defaults, "<NewDataSet><Other><Command>Wash Wipe</Command><Value>On</Value></Other></NewDataSet>")
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.SettingsControl.WashwipeOffRadio.Checked = True
                      Forms.AuxQuickStart.AutoIrisRadio.Checked = True
                      Forms.Camset.SwitchActiveForm(Pages.DefaultLoader)
                      ChooseFile(Defaults)
                      AnswerNextMessageBox("OK")

                      Forms.DefaultLoader.LoadDefaultsFromFileButton.PerformClick()

                      Assert.Equal("Invalid Default File", ShownMessage)
                      Assert.True(Forms.SettingsControl.WashwipeOffRadio.Checked)
                      Assert.True(Forms.AuxQuickStart.AutoIrisRadio.Checked)
                  End Sub)
    End Sub

End Class

''' <summary>
''' Steps for the modal dialogs and file dialogs that the pages of these tests show, for controls
''' that a page keeps private, and a folder of its own for each test's files.
''' </summary>
Public MustInherit Class DialogTestSteps
    Implements IDisposable

    ' What the last message box answered by AnswerNextMessageBox said
    Protected Shared ShownMessage As String
    ' The looks of WhenShown still waiting for their dialog
    Private Shared ReadOnly Waiting As New List(Of Windows.Forms.Timer)

    Protected ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    ''' <summary>
    ''' Deletes the test's folder, and stops the looks for dialogs that did not come, so that
    ''' they cannot answer another test's dialog.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
        OnProgram(Sub()
                      For Each Look As Windows.Forms.Timer In Waiting
                          Look.Dispose()
                      Next
                      Waiting.Clear()
                  End Sub)
    End Sub

    ''' <summary>
    ''' Types Filename into the next file dialog that the program shows (its open or its save
    ''' dialog) and accepts it.
    ''' </summary>
    Protected Shared Sub ChooseFile(ByVal Filename As String)
        WhenShown(Function() {DialogWindow(Forms.Camset.OpenDialog), DialogWindow(Forms.Camset.SaveDialog)}.FirstOrDefault(AddressOf IsShown), _
                  Sub(Dialog)
                      Dialog.Controls.OfType(Of ComboBox)().First(Function(Box) Box.DropDownStyle = ComboBoxStyle.DropDown).Text = Filename
                      CType(Dialog.AcceptButton, Button).PerformClick()
                  End Sub)
    End Sub

    ''' <summary>
    ''' Presses the button with this text in the next message box that the program shows, and
    ''' keeps what the box said in ShownMessage.
    ''' </summary>
    Protected Shared Sub AnswerNextMessageBox(ByVal ButtonText As String)
        ShownMessage = Nothing
        WhenShown(AddressOf ShownMessageBox, _
                  Sub(Box)
                      ShownMessage = MessageText(Box)
                      Box.Controls.OfType(Of Button)().First(Function(Choice) Choice.Text = ButtonText).PerformClick()
                  End Sub)
    End Sub

    ''' <summary>
    ''' The message box that the program shows now and that is not answered yet, or Nothing.
    ''' </summary>
    Protected Shared Function ShownMessageBox() As Form
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(Open) Open.GetType().Name = "MessageBoxForm" AndAlso IsShown(Open) And Open.DialogResult = DialogResult.None)
    End Function

    ''' <summary>
    ''' What a message box says. Mono's message box draws its text; it keeps it in this field.
    ''' </summary>
    Protected Shared Function MessageText(ByVal Box As Form) As String
        Return CStr(Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box))
    End Function

    ''' <summary>
    ''' Runs Steps in Dialog, one of the program's forms, when the program shows it (as a dialog,
    ''' or modeless over the disabled main window).
    ''' </summary>
    Protected Shared Sub WhenShown(Of T As Form)(ByVal Dialog As T, ByVal Steps As Action(Of T))
        WhenShown(Function() If(Dialog.Visible, Dialog, Nothing), Sub(Shown) Steps(Dialog))
    End Sub

    ''' <summary>
    ''' Runs Steps in the dialog that Find returns, once it returns one. Unlike InNextDialog this
    ''' waits for one kind of dialog, so that steps for a file dialog and a message box, or for a
    ''' dialog shown from another dialog, can be queued together. It looks on a timer rather than by
    ''' posting to the message queue again and again: under Mono a queue that never runs dry keeps
    ''' an answered dialog from closing. It does not look in Application.OpenForms alone: Mono
    ''' leaves a form out of it when the form is shown a second time.
    ''' </summary>
    Protected Shared Sub WhenShown(ByVal Find As Func(Of Form), ByVal Steps As Action(Of Form))
        Dim Until As Date = Now.AddSeconds(30)
        Dim Look As New Windows.Forms.Timer With {.Interval = 10}

        AddHandler Look.Tick, Sub()
                                  Dim Dialog As Form = Find()
                                  If Dialog IsNot Nothing Or Now > Until Then
                                      Waiting.Remove(Look)
                                      Look.Dispose()
                                      If Dialog IsNot Nothing Then Steps(Dialog)
                                  End If
                              End Sub
        Waiting.Add(Look)
        Look.Start()
    End Sub

    ' True while Dialog is up as a modal dialog. (Its DialogResult cannot tell whether it has been
    ' answered: Mono keeps the last one when a form is shown again.)
    Protected Shared Function IsShown(ByVal Dialog As Form) As Boolean
        Return Dialog IsNot Nothing AndAlso Dialog.Modal And Dialog.Visible
    End Function

    ' The window of a file dialog (Mono keeps it in the dialog's field "form")
    Private Shared Function DialogWindow(ByVal FileDialog As CommonDialog) As Form
        Return CType(GetType(CommonDialog).GetField("form", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(FileDialog), Form)
    End Function

    ''' <summary>
    ''' The control named Name on Page, for the controls that a page keeps private.
    ''' </summary>
    Protected Shared Function PageControl(Of T As Windows.Forms.Control)(ByVal Page As Form, ByVal Name As String) As T
        Return CType(Page.Controls.Find(Name, True).Single(), T)
    End Function


End Class
