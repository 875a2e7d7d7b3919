''' <summary>
''' Drives a firmware upload form. A MIC file is XML read into a DataSet. Its MOTFiles rows fill the
''' model combo, the rows for the chosen model fill the protocol combo, and the row matching both is
''' shown in the status box. A model change runs UpdateProtocolCombo and then DisplayMICFileData; a
''' protocol change only redisplays. Radio buttons switch between the MIC-file source and a plain
''' MOT-file source, and each keeps its own remembered filename. The upload button checks the file
''' and the security code, locks inputs here and on Camset, then calls Programmer.UploadMOTFile;
''' public getters and progress/status methods are exposed for other code.
''' </summary>
Public Class MICProgrammer
    ''' <summary>
    ''' Remembered MOT path for plain-MOT mode, kept apart from the MIC path so toggling the source
    ''' radio restores each one into the location box.
    ''' </summary>
    Dim m_strMotFilename As String
    Dim m_strMicFilename As String
    ''' <summary>
    ''' Holds the last MIC file that passed validation in ReadMICFile; it is replaced whole, never
    ''' merged, and the combo and display code reads its MICFileAttributes and MOTFiles tables.
    ''' </summary>
    Dim m_dsMicFileSet As New DataSet

    Private Sub DisplayMICFileData()
        Dim drRow As DataRow

        ' An unselected combo gives Nothing, which VB compares equal to "", so that case also
        ' exits before the status box is cleared.
        If m_ctlModelCombo.SelectedItem = "" Or m_ctlProtocolCombo.SelectedItem = "" Then Exit Sub
        ' With no file loaded there are no tables to read, so the status box is left as it was.
        If Not m_dsMicFileSet.IsInitialized = True Or m_dsMicFileSet.Tables.Count = 0 Then Exit Sub

        m_ctlStatusText.Clear()

        ' Display MIC File Attributes

        AddStatusText("MIC File Attributes", Color.White, 10)
        ' Only the first row of the attributes table is shown.
        AddStatusText(vbCrLf & "     Version" & vbTab & m_dsMicFileSet.Tables("MICFileAttributes").Rows(0).Item("MICFileType").ToString, Color.Black, 8)
        AddStatusText(vbCrLf & "     Description" & vbTab & m_dsMicFileSet.Tables("MICFileAttributes").Rows(0).Item("MICFileDescription").ToString, Color.Black, 8)
        AddStatusText(vbCrLf & "     Release" & vbTab & m_dsMicFileSet.Tables("MICFileAttributes").Rows(0).Item("MICFileRelease").ToString, Color.Black, 8)

        ' Every row matching both selections is printed, so duplicate model/protocol rows produce
        ' repeated blocks.
        For Each drRow In m_dsMicFileSet.Tables("MOTFiles").Rows
            If m_ctlModelCombo.SelectedItem = drRow.Item("Model").ToString() And _
            m_ctlProtocolCombo.SelectedItem = drRow.Item("Protocol").ToString() Then
                AddStatusText(vbCrLf & vbCrLf & "MOT File Attributes", Color.White, 10)
                AddStatusText(vbCrLf & "     File Name" & vbTab & drRow.Item("Filename").ToString, Color.Black, 8)
                ' The Model and Motors columns are joined with a space on one line.
                AddStatusText(vbCrLf & "     MIC Model" & vbTab & drRow.Item("Model").ToString & " " & drRow.Item("Motors").ToString, Color.Black, 8)
                AddStatusText(vbCrLf & "     Protocol" & vbTab & drRow.Item("Protocol").ToString, Color.Black, 8)
                AddStatusText(vbCrLf & "     Camset Vers." & vbTab & drRow.Item("CompatibleCamset").ToString, Color.Black, 8)
                AddStatusText(vbCrLf & "     Release Date" & vbTab & drRow.Item("ReleaseDate").ToString, Color.Black, 8)
                ' Release notes start on their own line under the heading, unlike the tab-aligned
                ' fields above.
                AddStatusText(vbCrLf & "     Release Notes" & vbCrLf & drRow.Item("ReleaseNotes").ToString, Color.Black, 8)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Rebuilds the protocol list from the MOTFiles rows for one model, without duplicates and in
    ''' first-seen order. It then selects the protocol already chosen in Camset's ProtocolList when
    ''' that protocol is offered, or else the first entry.
    ''' </summary>
    Private Sub UpdateProtocolCombo(ByVal strSelectedModel As String)
        Dim drRow As DataRow
        Dim strNextProtocol As String

        m_ctlProtocolCombo.Items.Clear()
        For Each drRow In m_dsMicFileSet.Tables("MOTFiles").Rows
            If strSelectedModel = drRow.Item("Model").ToString() Then
                strNextProtocol = drRow.Item("Protocol").ToString

                If Not m_ctlProtocolCombo.Items.Contains(strNextProtocol) Then m_ctlProtocolCombo.Items.Add(strNextProtocol)
            End If
        Next
        ' Initialise with item 0 selected

        m_ctlProtocolCombo.SelectedIndex = 0

        If Not Camset.ProtocolList.SelectedItem = Nothing Then
            If m_ctlProtocolCombo.Items.Contains(Camset.ProtocolList.SelectedItem) Then
                ' A second selection change fires the handler again, so the display ends on the
                ' Camset protocol.
                m_ctlProtocolCombo.SelectedItem = Camset.ProtocolList.SelectedItem
            End If
        End If
    End Sub

    Private Sub MICFileModelCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ctlModelCombo.SelectedIndexChanged
        ' The protocol list must be rebuilt first so that DisplayMICFileData matches against a
        ' protocol that exists for the new model.
        Call UpdateProtocolCombo(m_ctlModelCombo.SelectedItem)
        Call DisplayMICFileData()
    End Sub

    Private Sub MICFileProtocolCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ctlProtocolCombo.SelectedIndexChanged
        Call DisplayMICFileData()
    End Sub

    ''' <summary>
    ''' Validation requires a MOTFiles table with at least one row, which guarantees the model combo
    ''' gets an entry before SelectedIndex is set to 0.
    ''' </summary>
    Private Sub ReadMICFile(ByVal strFilename As String)
        Dim drRow As DataRow
        Dim strNewModel As String
        Dim dsNewSet As New DataSet

        If strFilename.Length = 0 Then Exit Sub

        ' Only ReadXml is under the error trap. A bad file shows "Invalid MIC file" and
        ' keeps the previous filename and the previous file data.
        On Error GoTo RMERR
        dsNewSet.ReadXml(strFilename)
        On Error GoTo 0
        ' These checks run after On Error GoTo 0 and jump to the same message by hand; the combos
        ' and location box are untouched on that path.
        If dsNewSet.Tables("MOTFiles") Is Nothing Then GoTo RMERR
        If dsNewSet.Tables("MOTFiles").Rows.Count = 0 Then GoTo RMERR
        ' The outgoing set's tables are emptied before the field is pointed at the new set.
        m_dsMicFileSet.Clear()
        m_dsMicFileSet = dsNewSet

        m_strMicFilename = strFilename
        m_ctlFileLocation.Text = m_strMicFilename

        m_ctlModelCombo.Items.Clear()

        For Each drRow In m_dsMicFileSet.Tables("MOTFiles").Rows
            strNewModel = drRow.Item("Model").ToString()

            ' Each distinct Model value is added once, in the order first seen in the file.
            If Not m_ctlModelCombo.Items.Contains(strNewModel) Then m_ctlModelCombo.Items.Add(strNewModel)
        Next

        ' Initialise with item 0 selected
        m_ctlModelCombo.SelectedIndex = 0

        ' Prefers the model already chosen in Camset's MicModelList when this file offers it.
        If Not Camset.MicModelList.SelectedItem = Nothing Then
            If m_ctlModelCombo.Items.Contains(Camset.MicModelList.SelectedItem) Then
                m_ctlModelCombo.SelectedItem = Camset.MicModelList.SelectedItem
            End If
        End If

        ' Rebuilds protocols for whichever model ended up selected, whether or not the handlers
        ' above already did.
        Call UpdateProtocolCombo(m_ctlModelCombo.SelectedItem)
        Exit Sub
RMERR:
        MsgBox("Invalid MIC file", MsgBoxStyle.OkOnly, "Error")
        Return
    End Sub

    ''' <summary>
    ''' The telemetry and direct radios toggle the same two boxes as the serial and security
    ''' checkboxes, so whichever handler ran last decides their enabled state.
    ''' </summary>
    Private Sub ProgrammerTelemeteryRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ctlUseTelemetery.Click
        m_ctlSerialText.Enabled = True
        m_ctlSecurityText.Enabled = True
    End Sub

    Private Sub ProgrammerDirectRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ctlUseDirect.Click
        m_ctlSerialText.Enabled = False
        m_ctlSecurityText.Enabled = False
    End Sub

    Private Sub SetSecurityCodeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ctlSetSecurityCode.Click
        Call Programmer.SetSecurityCode()
    End Sub

    Private Sub UploadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ctlUploadFile.Click
        ' Cancel aborts before any file check or serial-port activity.
        If MessageBox.Show("Ensure you have the correct version of software for your MIC camera. " & _
        "Uploading incorrect software may cause the MIC to not function as expected.", "Firmware file upload warning", _
        MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Cancel Then Exit Sub


        If Not System.IO.File.Exists(m_ctlFileLocation.Text) Then
            MessageBox.Show("MIC file could not be located", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Both the serial-derived and the manual code must be exactly 12 characters, the length
        ' the generator produces; the fixed-code option skips this check.
        If Me.m_ctlUseSerial.Checked Or Me.m_ctlUseSecurity.Checked Then
            If Not Me.m_ctlSecurityText.Text.Length = 12 Then
                MessageBox.Show("Invalid security code!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If


        ' Buffers are cleared on both sides of the upload, so leftover bytes neither feed into it
        ' nor remain after it.
        Camset.ClearSerialPortBuffers()

        'Disable user input controls while our programmer is running
        m_ctlClearStatus.Enabled = False
        ' Locks this form and two Camset group boxes so settings cannot change mid-upload; they
        ' are re-enabled only after UploadMOTFile returns.
        m_ctlFileGroupBox.Enabled = False
        m_ctlSecurityGroupBox.Enabled = False
        m_ctlSettingsGroupBox.Enabled = False
        m_ctlUploadFile.Enabled = False
        Camset.GroupBox4.Enabled = False
        Camset.GroupBox1.Enabled = False
        m_ctlStatusText.Clear()

        'Must do this because the code handles a set and get
        CamsetSettings.FourWire.Checked = True

        ' The fixed-code option passes True; the serial and manual security modes pass False.
        If Me.m_ctlUseFixed.Checked Then
            Call Programmer.UploadMOTFile(True)
        Else
            Call Programmer.UploadMOTFile(False)
        End If

        'Enable user input controls after programming has completed
        m_ctlClearStatus.Enabled = True
        m_ctlFileGroupBox.Enabled = True
        m_ctlSecurityGroupBox.Enabled = True
        m_ctlSettingsGroupBox.Enabled = True
        m_ctlUploadFile.Enabled = True
        Camset.GroupBox4.Enabled = True
        Camset.GroupBox1.Enabled = True

        Camset.ClearSerialPortBuffers()
    End Sub

    Private Sub GenerateSecurityCodebutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ctlGenerateCode.Click
        ' Derives a 12-character code from the serial text by padding, converting to ASCII digits,
        ' applying 1000 mixing rounds, then reducing to hex.
        Dim i As Integer, n As Integer, m As Integer
        Dim l As Integer
        Dim strCode, strSerial As String
        Dim x As String = Nothing
        Dim y As String = Nothing
        n = 0
        m = 0
        m_ctlStatusText.Clear()

        strSerial = m_ctlSerialText.Text
        ' Needs at least six characters that IsNumeric accepts; otherwise only a red message is
        ' shown.
        If strSerial.Length < 6 Or Not IsNumeric(strSerial) Then
            AddStatusText("Invalid Serial Number", Color.Red, 8)
            Return
        End If
        'Add 010203040506070809 to end of serial number
        For i = 1 To 9
            ' Appends 1, 2, 3 and so on until the length reaches 12. Str(i) has a leading space,
            ' which Mid(...,2,1) skips. Example: "123456" becomes "123456123456", while a serial
            ' of 12 or more characters is left unchanged.
            If Len(strSerial) < 12 Then
                strSerial = strSerial & Mid(Str(i), 2, 1)
            End If
        Next
        'Convert ascii from serial number to hex codes
        strCode = Nothing
        For i = 1 To Len(strSerial)
            ' Each character becomes its ASCII code as decimal text. Digits are 48-57, so each
            ' adds exactly two digits, and a 12-digit serial yields 24.
            strCode = strCode & Mid(Str(Asc(Mid(strSerial, i, 1))), 2, 2)
        Next
        'Perform algorithm 1000 times
        For i = 1 To 1000
            ' Walks adjacent two-digit pairs n and m and keeps the first two digits of
            ' (n+m)*(m-n). Str's leading space or minus sign is skipped by Mid(...,2,2), so the
            ' sign is lost. Example: n=49 and m=50 give 99*1 = 99, so x = "99".
            For l = 1 To Len(strCode) - 2 Step 2
                n = Val(Mid(strCode, l, 2))
                m = Val(Mid(strCode, l + 2, 2))
                x = Mid(Str((n + m) * (m - n)), 2, 2)
                ' A one-digit result, such as 0 when n equals m, is padded with the first digit of
                ' the position l.
                If Len(x) < 2 Then
                    x = x & Mid(Str(l), 2, 1)
                End If
                ' The two characters of x wrap around y, so the new string grows from both ends.
                y = Mid(x, 1, 1) & y & Mid(x, 2, 1)
            Next
            ' After the loop, l has stepped one past its last value. For 24 digits l ends at 23,
            ' so n is positions 23-24 and m is positions 22-23.
            n = Val(Mid(strCode, l, 2))
            m = Val(Mid(strCode, Len(strCode) - 2, 2))
            x = Mid(Str((n + m) * (m - n)), 2, 2)
            y = y & x
            ' The result replaces strCode, and y is reset before the next round.
            strCode = y
            y = Nothing
        Next
        'Convert code to hex chars
        For i = 1 To Len(strCode) Step 2
            ' Each two-digit decimal pair, at most 99 (hex 63), becomes two hex characters, padded
            ' with a leading zero.
            If Len(Hex(Val(Mid(strCode, i, 2)))) < 2 Then
                y = y & "0"
            End If
            y = y & Hex(Val(Mid(strCode, i, 2)))
        Next
        strCode = ""
        ' Keeps only the second, low-order hex character of each pair; for example, 99 gives "63",
        ' which contributes "3".
        For i = 1 To Len(y) Step 2
            strCode = strCode & Mid(y, i + 1, 1)
        Next
        ' Cut to the 12 characters the upload check demands.
        m_ctlSecurityText.Text = Mid(strCode, 1, 12)
    End Sub

    ''' <summary>
    ''' Loads the newest .mic file, by last write time, from the MIC Files folder under
    ''' Camset.RootDir; the extension test ignores case.
    ''' </summary>
    Public Sub LoadDefaultMICFile()

        Dim dteLatest As Date
        Dim strLatest As String
        Dim oDI As System.IO.DirectoryInfo
        Dim oFI As System.IO.FileInfo

        oDI = New System.IO.DirectoryInfo(Camset.RootDir & "\MIC Files\")

        If Not oDI.Exists Then Exit Sub

        ' Files written at or before this floor are never chosen; because the comparison is
        ' strict, a tie keeps the file listed first.
        dteLatest = Date.Parse("2000-01-01 12:00:00")
        strLatest = Nothing

        For Each oFI In oDI.GetFiles()
            If System.IO.Path.GetExtension(oFI.FullName).ToUpper = ".MIC" Then
                If oFI.LastWriteTime > dteLatest Then
                    strLatest = oFI.FullName
                    dteLatest = oFI.LastWriteTime
                End If
            End If
        Next

        ' When no file qualifies, nothing is loaded and the current data stays.
        If Not String.IsNullOrEmpty(strLatest) Then
            Call ReadMICFile(strLatest)
        End If
    End Sub

    Private Sub MICProgrammer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Key presses go to Camset's decoder only when focus is not in a text, rich-text or combo
        ' control, so typing into fields is not taken as Camset key actions.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then
            Exit Sub
        Else
            Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
        End If

    End Sub

    Private Sub MICProgrammer_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then
            Exit Sub
        Else
            Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
        End If

    End Sub

    Private Sub m_ctlMICFileRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ctlUseMICFile.CheckedChanged
        ' Switching source swaps the location box between the two remembered filenames; MIC mode
        ' redraws the file details and MOT mode clears them.
        If m_ctlUseMICFile.Checked Then
            m_ctlModelLabel.Enabled = True
            m_ctlModelCombo.Enabled = True
            m_ctlProtocolLabel.Enabled = True
            m_ctlProtocolCombo.Enabled = True

            m_ctlOpenFileButton.Text = "Browse for MIC File"
            m_ctlFileLocation.Text = m_strMicFilename
            Call DisplayMICFileData()
        Else
            m_ctlModelLabel.Enabled = False
            m_ctlModelCombo.Enabled = False
            m_ctlProtocolLabel.Enabled = False
            m_ctlProtocolCombo.Enabled = False

            m_ctlOpenFileButton.Text = "Browse for MOT File"
            m_ctlFileLocation.Text = m_strMotFilename
            m_ctlStatusText.Clear()
        End If
    End Sub

    Private Sub m_ctlOpenFileButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ctlOpenFileButton.Click
        ' Camset's dialog is shared, so the properties used here are reset on each click; the MOT
        ' branch sets no InitialDirectory and opens wherever the dialog last pointed.
        Camset.OpenDialog.FileName = ""
        Camset.OpenDialog.CheckFileExists = True
        Camset.OpenDialog.CheckPathExists = True
        Camset.OpenDialog.Multiselect = False

        If m_ctlUseMICFile.Checked Then
            Camset.OpenDialog.Filter = "MIC File|*.mic"
            Camset.OpenDialog.DefaultExt = "mic"
            Camset.OpenDialog.Title = "Open a MIC File"
            Camset.OpenDialog.InitialDirectory = Camset.RootDir & "\MIC Files\"
            If Camset.OpenDialog.ShowDialog() = DialogResult.OK Then
                ' ReadMICFile reports its own errors, and the copy offer below follows whether or
                ' not the file was valid.
                ReadMICFile(Camset.OpenDialog.FileName)

                Dim di As System.IO.DirectoryInfo
                di = New System.IO.DirectoryInfo(Camset.OpenDialog.InitialDirectory)
                If di.Exists Then
                    ' Ask if the user wants to copy the MIC-file into the MIC-Files folder, if it's not allready there.
                    If Not (System.IO.File.Exists(Camset.OpenDialog.InitialDirectory & Camset.OpenDialog.SafeFileName)) Then
                        If MessageBox.Show("Do you want to copy: """ & Camset.OpenDialog.SafeFileName & _
                            """ to the default MIC-files location?", "Question", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            System.IO.File.Copy(Camset.OpenDialog.FileName, Camset.OpenDialog.InitialDirectory & Camset.OpenDialog.SafeFileName)
                            ' Give the user a conformation.
                            MsgBox("MIC File """ & Camset.OpenDialog.SafeFileName & """ has been copied to the ""Universal Camset\MIC Files\"" directory.", _
                                   MsgBoxStyle.OkOnly, _
                                   "Information")
                        End If
                    End If
                End If

            End If
        Else
            Camset.OpenDialog.Filter = "MOT File|*.mot"
            Camset.OpenDialog.DefaultExt = "mot"
            Camset.OpenDialog.Title = "Open a MOT File"
            If Camset.OpenDialog.ShowDialog() = DialogResult.OK Then
                m_strMotFilename = Camset.OpenDialog.FileName
                m_ctlFileLocation.Text = m_strMotFilename
                ' Choosing a MOT file is followed by Camset.UpdateUCSetupFile; the MIC branch
                ' makes no such call.
                Call Camset.UpdateUCSetupFile()
            End If
        End If
    End Sub

    ''' <summary>
    ''' These getters return "" when their source mode is inactive, so a non-empty value shows which
    ''' source is in use.
    ''' </summary>
    Function GetSelectedModel() As String
        GetSelectedModel = ""
        If m_ctlUseMICFile.Checked Then GetSelectedModel = m_ctlModelCombo.SelectedItem
    End Function

    Function GetSelectedProtocol() As String
        GetSelectedProtocol = ""
        If m_ctlUseMICFile.Checked Then GetSelectedProtocol = m_ctlProtocolCombo.SelectedItem
    End Function

    Function GetMOTFilename() As String
        GetMOTFilename = ""
        If m_ctlUseMOTFile.Checked Then GetMOTFilename = m_strMotFilename
    End Function

    Function GetMICFilename() As String
        GetMICFilename = ""
        If m_ctlUseMICFile.Checked Then GetMICFilename = m_strMicFilename
    End Function

    Sub SetMOTFilename(ByVal strFilename As String)
        ' The path is stored even in MIC mode; it reaches the location box only while MOT mode is
        ' active, or on the next switch to it.
        m_strMotFilename = strFilename
        If m_ctlUseMOTFile.Checked Then m_ctlFileLocation.Text = m_strMotFilename
    End Sub

    Sub ShowSetSecurityCodeButton(ByVal bAccess As Boolean)
        m_ctlSetSecurityCode.Visible = bAccess
    End Sub


    Private Sub m_ctlUseSerial_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ctlUseSerial.CheckedChanged
        ' The serial checkbox gates both serial entry and code generation together.
        If m_ctlUseSerial.Checked Then
            m_ctlSerialText.Enabled = True
            m_ctlGenerateCode.Enabled = True
        Else
            m_ctlSerialText.Enabled = False
            m_ctlGenerateCode.Enabled = False
        End If
    End Sub

    Private Sub m_ctlUseSecurity_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ctlUseSecurity.CheckedChanged
        ' The manual security checkbox gates both the code box and the set-code button.
        If m_ctlUseSecurity.Checked Then
            m_ctlSecurityText.Enabled = True
            m_ctlSetSecurityCode.Enabled = True
        Else
            m_ctlSecurityText.Enabled = False
            m_ctlSetSecurityCode.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns "" unless the manual security option or the serial option (whose generated code is
    ''' in the same box) is checked.
    ''' </summary>
    Public Function GetSecurityCode() As String
        GetSecurityCode = ""
        If m_ctlUseSecurity.Checked Or m_ctlUseSerial.Checked Then GetSecurityCode = m_ctlSecurityText.Text
    End Function

    Public Function IsHighSpeed() As Boolean
        IsHighSpeed = m_ctlUseHighSpeed.Checked
    End Function

    Public Function IsOldHeader() As Boolean
        IsOldHeader = m_ctlUseOldHeader.Checked
    End Function

    Public Function IsTelemetery() As Boolean
        IsTelemetery = m_ctlUseTelemetery.Checked
    End Function

    Private Sub MICProgrammer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.m_ctlToolTip.SetToolTip(Me.m_ctlUseOldHeader, "Check for MIC400s pre 2007")
        Me.m_ctlToolTip.SetToolTip(Me.m_ctlUseHighSpeed, "Uncheck to improve reliability in noisy systems")
        Me.m_ctlToolTip.SetToolTip(Me.m_ctlUseFixed, "Use this option for the latest models in the MIC Series which support a fixed security code to simplify the programming process.")
        Me.m_ctlToolTip.SetToolTip(Me.m_ctlUseSerial, "Use this option for the older MIC versions that have the Security Code created from the units serial number")
        Me.m_ctlToolTip.SetToolTip(Me.m_ctlUseSecurity, "This option for very rare cases and should not be used by normal users")
        Me.m_ctlToolTip.SetToolTip(Me.m_ctlUseTelemetery, "A Full Duplex comms link is required for the telemetry programming method to work")

    End Sub

    Public Sub ResetProgressBar(ByVal nMinValue As Integer, ByVal nMaxValue As Integer)
        ' An inverted range is ignored, and the bar keeps its previous settings.
        If nMinValue > nMaxValue Then Return

        m_ctlProgressBar.Minimum = nMinValue
        m_ctlProgressBar.Maximum = nMaxValue
        m_ctlProgressBar.Value = nMinValue
        m_ctlProgressBar.Visible = True
    End Sub

    Public Sub SetProgress(ByVal nValue As Integer)
        ' Clamps to the bar's range and hides the bar once it reaches the maximum. Example: after
        ' ResetProgressBar(0,100), SetProgress(150) stores 100 and hides the bar.
        If nValue > m_ctlProgressBar.Maximum Then nValue = m_ctlProgressBar.Maximum
        If nValue < m_ctlProgressBar.Minimum Then nValue = m_ctlProgressBar.Minimum
        m_ctlProgressBar.Value = nValue

        If m_ctlProgressBar.Value = m_ctlProgressBar.Maximum Then m_ctlProgressBar.Visible = False
    End Sub

    Private Sub m_ctlClearStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ctlClearStatus.Click
        Me.m_ctlStatusText.Clear()
    End Sub

    Public Sub AddStatusText(ByVal strMessage As String, ByVal clColor As Color, ByVal nFontSize As Integer)

        ' All status output is left-aligned regular Arial, in the caller's colour and size.
        Utils.AddRichText(Me.m_ctlStatusText, strMessage, clColor, HorizontalAlignment.Left, "Arial", FontStyle.Regular, nFontSize)
    End Sub

End Class
