' Holds the handlers for the privacy settings form: most buttons and radio buttons forward a
' single call to Camset.Protocol, the download and upload buttons move zone records between the
' camera and an XML file through the shared Camset.PrivacyMaskData dataset, and the four pan
' offset buttons send a two-byte offset repeatedly while pressed. The pan offset is kept only in
' the MSB and LSB label texts, which each MouseDown loop reads, changes and writes back on every
' pass. All four loops share Camset.RepeatCommand, which MouseDown sets and the matching MouseUp
' clears. Key events are forwarded to Camset unless a text-entry control has focus.
Partial Public Class SettingsPrivacy
#Region "Privacy Control"
    Private Sub PrivacyMasksOnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyMasksOnButton.Click
        Camset.Protocol.PrivacyMasksOn()
    End Sub
    Private Sub PrivacyMasksOffButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyMasksOffButton.Click
        Camset.Protocol.PrivacyMasksOff()
    End Sub
    Private Sub PrivacyCrosshairOnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyCrosshairOnButton.Click
        Camset.Protocol.PrivacyCrosshairOn()
    End Sub
    Private Sub PrivacyCrosshairOffButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyCrosshairOffButton.Click
        Camset.Protocol.PrivacyCrosshairOff()
    End Sub
    Private Sub PrivacyShowMaskStyleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyShowMaskStyleButton.Click
        Camset.Protocol.PrivacyShowMaskStyle()
    End Sub
    Private Sub PrivacyHideMaskStyleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyHideMaskStyleButton.Click
        Camset.Protocol.PrivacyHideMaskStyle()
    End Sub
    Private Sub PrivacyMaskWholeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyMaskWholeButton.Click
        Camset.Protocol.PrivacyMaskWholeScreen()
    End Sub
    Private Sub PrivacyClearWholeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyClearWholeButton.Click
        Camset.Protocol.PrivacyClearWholeScreen()
    End Sub
    Private Sub PrivacySetPixelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacySetPixelButton.Click
        Camset.Protocol.PrivacySetMaskPixel()
    End Sub
    Private Sub PrivacyClearPixelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyClearPixelButton.Click
        Camset.Protocol.PrivacyClearMaskPixel()
    End Sub
    Private Sub PrivacySetCrossHairButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacySetCrossHairButton.Click
        Camset.Protocol.PrivacySetCrosshair()
    End Sub
    Private Sub PrivacySetMaskTypeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacySetMaskTypeButton.Click
        Camset.Protocol.PrivacySetMaskType()
    End Sub
    Private Sub PrivacySaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacySaveButton.Click
        Camset.Protocol.PrivacySave()
    End Sub
    Private Sub Privacy4EraseAllMasksButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Privacy4EraseAllMasksButton.Click
        ' The upload handler sends this same general command, with the same arguments, before it
        ' writes any zone.
        Camset.Protocol.Privacy4GeneralCommand(&HD, 0)
    End Sub
    Private Sub PrivacyDownloadMaskDataButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyDownloadMaskDataButton.Click
        'Allow the user to save the Mask Matrix and Descriptions to a XML file
        Dim Count As Integer, RefCount As Integer
        Dim NewRow As DataRow
        Dim PrivacyZone As PrivacyZoneRecord
        ' A disabled button raises no Click, so a second download cannot start until this one
        ' reaches the end of the method.
        PrivacyDownloadMaskDataButton.Enabled = False
        ' Clear removes only rows, so the tables are also dropped further down; without that,
        ' adding "Zone Info" again on a second download would fail with a duplicate table name.
        Camset.PrivacyMaskData.Clear()

        ' Get zone count from camera
        RefCount = Camset.Protocol.Privacy4GetZoneCount()
        ' A zone count of zero or less shows a message and opens no dialog.
        If RefCount > 0 Then
            Camset.SaveDialog.Filter = "XML File|*.xml"
            Camset.SaveDialog.DefaultExt = "xml"
            Camset.SaveDialog.Title = "Save a Default File"
            Camset.SaveDialog.FileName = ""
            ' Downloads start in "MIC Defaults", while uploads start in "Privacy Mask Data", so a
            ' saved file is not in the upload dialog's first folder.
            Camset.SaveDialog.InitialDirectory = Application.StartupPath & "\MIC Defaults\"
            If Camset.SaveDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Create the tables
                Camset.PrivacyMaskData.Tables.Clear()
                ' "Zone Info" holds exactly one row with the zone count; the upload handler reads
                ' that value from row 0.
                Camset.PrivacyMaskData.Tables.Add("Zone Info")
                Camset.PrivacyMaskData.Tables("Zone Info").Columns.Add("Zone Count")
                ' Get zone data
                Camset.PrivacyMaskData.Tables.Add("Zone Records")
                Camset.PrivacyMaskData.Tables("Zone Records").Columns.Add("Zone")
                Camset.PrivacyMaskData.Tables("Zone Records").Columns.Add("Pan Pos")
                Camset.PrivacyMaskData.Tables("Zone Records").Columns.Add("Tilt Pos")
                Camset.PrivacyMaskData.Tables("Zone Records").Columns.Add("Zoom Pos")
                Camset.PrivacyMaskData.Tables("Zone Records").Columns.Add("Cursor X")
                Camset.PrivacyMaskData.Tables("Zone Records").Columns.Add("Cursor Y")
                Camset.PrivacyMaskData.Tables("Zone Records").Columns.Add("Mode")
                Camset.PrivacyMaskData.Tables("Zone Records").Columns.Add("Mask")
                Camset.PrivacyMaskData.Tables("Zone Records").Columns.Add("XX")
                NewRow = Camset.PrivacyMaskData.Tables("Zone Info").NewRow
                ' The columns are created without a type, so they hold strings; Format with an
                ' empty pattern gives the plain text of the number, e.g. 12 becomes "12".
                NewRow.Item("Zone Count") = Format((RefCount), "")
                Camset.PrivacyMaskData.Tables("Zone Info").Rows.Add(NewRow)
                ' The bar's Maximum equals the zone count and its Value is set to Count + 1 after
                ' each zone, so with 3 zones it steps 1, 2, 3 and ends full.
                PrivacyZoneCopierProgressBar.Maximum = RefCount
                PrivacyZoneCopierProgressBar.Value = 0
                For Count = 0 To RefCount - 1
                    ' Zones are requested one at a time by index, from 0 to RefCount - 1, and each
                    ' one becomes one row whose "Zone" column holds that index.
                    PrivacyZone = Camset.Protocol.Privacy4DownloadZoneData(Count)
                    NewRow = Camset.PrivacyMaskData.Tables("Zone Records").NewRow
                    NewRow.Item("Zone") = Format((Count), "")
                    NewRow.Item("Pan Pos") = Format((PrivacyZone.PanPos), "")
                    NewRow.Item("Tilt Pos") = Format((PrivacyZone.TiltPos), "")
                    NewRow.Item("Zoom Pos") = Format((PrivacyZone.ZoomPos), "")
                    NewRow.Item("Cursor X") = Format((PrivacyZone.CursorX), "")
                    NewRow.Item("Cursor Y") = Format((PrivacyZone.CursorY), "")
                    NewRow.Item("Mode") = Format((PrivacyZone.Mode), "")
                    NewRow.Item("Mask") = Format((PrivacyZone.Mask), "")
                    NewRow.Item("XX") = Format((PrivacyZone.XX), "")
                    Camset.PrivacyMaskData.Tables("Zone Records").Rows.Add(NewRow)
                    PrivacyZoneCopierProgressBar.Value = Count + 1
                Next
                ' Write out the Mask Data 
                Try
                    ' The file is written only after every zone has been read; an error while
                    ' writing is shown in a message box, and the button is then enabled again.
                    Camset.PrivacyMaskData.WriteXml(Camset.SaveDialog.FileName)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Privacy Information")
                End Try
            End If
        Else
            MsgBox("There are no Privacy Zones to download", MsgBoxStyle.OkOnly, "Privacy Information")
        End If
        PrivacyDownloadMaskDataButton.Enabled = True
    End Sub

    Private Sub PrivacyUploadMaskDataButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyUploadMaskDataButton.Click
        'Allow the user to open a XML file and parse its contents to the camera
        Dim Record As Integer
        Dim PrivacyZone As PrivacyZoneRecord
        Dim RecordCount As Integer
        ' First clear out the dataset
        Camset.PrivacyMaskData.Clear()
        PrivacyUploadMaskDataButton.Enabled = False
        Camset.OpenDialog.Filter = "XML File|*.xml"
        Camset.OpenDialog.DefaultExt = "xml"
        Camset.OpenDialog.Title = "Open a Privacy Mask File"
        Camset.OpenDialog.FileName = ""
        Camset.OpenDialog.InitialDirectory = Application.StartupPath & "\Privacy Mask Data\"
        If Camset.OpenDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' From here on, any runtime error, such as a missing table, a missing column or a row
            ' index past the end, jumps to ErrorTrap, which enables the button again and reports
            ' the file as not valid.
            On Error GoTo ErrorTrap
            Camset.PrivacyMaskData.ReadXml(Camset.OpenDialog.FileName)
            ' RecordCount is still 0 here, so this reads the first row of "Zone Info"; Val returns
            ' 0 for text that does not start with a number, and then no records are sent although
            ' the erase command below still goes out.
            RecordCount = Val(Camset.PrivacyMaskData.Tables("Zone Info").Rows(RecordCount).Item("Zone Count").ToString)
            ' The bar starts at 1 of RecordCount + 1 and gains one per record, so with 3 records
            ' it shows 1, 2, 3, 4 and ends full.
            PrivacyZoneCopierProgressBar.Maximum = RecordCount + 1
            PrivacyZoneCopierProgressBar.Value = 1
            ' The zones already on the camera are erased and the code waits before the first
            ' upload, so the file's zones replace the camera's zones rather than adding to them.
            Camset.Protocol.Privacy4GeneralCommand(&HD, 0)
            Camset.Delay(10000)
            ' Rows are taken by position in the file, and the "Zone" column is never read, so row
            ' order alone decides the order in which zones are uploaded.
            For Record = 0 To RecordCount - 1
                ' Every field of PrivacyZone is assigned on each pass, so no value from the
                ' previous record is carried into the next upload.
                PrivacyZone.PanPos = Val(Camset.PrivacyMaskData.Tables("Zone Records").Rows(Record).Item("Pan Pos").ToString())
                PrivacyZone.TiltPos = Val(Camset.PrivacyMaskData.Tables("Zone Records").Rows(Record).Item("Tilt Pos").ToString())
                PrivacyZone.ZoomPos = Val(Camset.PrivacyMaskData.Tables("Zone Records").Rows(Record).Item("Zoom Pos").ToString())
                PrivacyZone.CursorX = Val(Camset.PrivacyMaskData.Tables("Zone Records").Rows(Record).Item("Cursor X").ToString())
                PrivacyZone.CursorY = Val(Camset.PrivacyMaskData.Tables("Zone Records").Rows(Record).Item("Cursor Y").ToString())
                PrivacyZone.Mode = Val(Camset.PrivacyMaskData.Tables("Zone Records").Rows(Record).Item("Mode").ToString())
                PrivacyZone.Mask = Val(Camset.PrivacyMaskData.Tables("Zone Records").Rows(Record).Item("Mask").ToString())
                PrivacyZone.XX = Val(Camset.PrivacyMaskData.Tables("Zone Records").Rows(Record).Item("XX").ToString())
                Camset.Protocol.Privacy4UploadZoneData(PrivacyZone)
                PrivacyZoneCopierProgressBar.Value += 1
            Next
        End If
        PrivacyUploadMaskDataButton.Enabled = True
        ' Turns the error trap off, and Exit Sub keeps the normal path, including a cancelled
        ' dialog, from falling into ErrorTrap.
        On Error GoTo 0
        Exit Sub
ErrorTrap:
        PrivacyUploadMaskDataButton.Enabled = True
        MsgBox("File not valid", MsgBoxStyle.OkOnly, "Error")
    End Sub
    ''' <summary>
    ''' The Click event fires even when this radio button is already checked, so clicking it again
    ''' sends the configuration command again.
    ''' </summary>
    Private Sub PrivacyUprightRadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyUprightRadioButton.Click
        Camset.Protocol.PrivacyConfigurationUpright()
    End Sub
    Private Sub PrivacyCantedRadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyCantedRadioButton.Click
        Camset.Protocol.PrivacyConfigurationCanted()
    End Sub
    Private Sub PrivacyInvertedRadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyInvertedRadioButton.Click
        Camset.Protocol.PrivacyConfigurationInverted()
    End Sub
    Private Sub PrivacyInvertedIRRadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyInvertedIRRadioButton.Click
        Camset.Protocol.PrivacyConfigurationInvertedIR()
    End Sub

    ''' <summary>
    ''' Keys are passed on only when the active control is not a TextBox, RichTextBox, Form or
    ''' ComboBox, so keys typed into those controls are not also decoded by Camset.
    ''' </summary>
    Private Sub SettingsPrivacy_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or _
            TypeOf Me.ActiveControl Is ComboBox Then Exit Sub
        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub
    ''' <summary>
    ''' Uses the same focus test as KeyDown, so a key release is skipped in exactly the cases where
    ''' its key press was skipped.
    ''' </summary>
    Private Sub SettingsPrivacy_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or _
            TypeOf Me.ActiveControl Is ComboBox Then Exit Sub
        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub

#Region "RPP"
    ''' <summary>
    ''' Raises the high byte by one on each pass for as long as RepeatCommand stays True; within
    ''' these handlers only the matching MouseUp clears it, which ends the loop, and the offset is
    ''' then saved once.
    ''' </summary>
    Private Sub Privacy4PanOffsetLeftMSBButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4PanOffsetLeftMSBButton.MouseDown
        Dim PanOffsetMSB As Byte, PanOffsetLSB As Byte
        Dim FirstPass As Boolean = True
        Camset.RepeatCommand = True
        While Camset.RepeatCommand
            ' Both bytes are read back from the labels as hex through the "&H" prefix, so the
            ' labels must keep the hex text that Utils.CharToHex writes.
            PanOffsetMSB = Val("&H" & Privacy4PanOffsetMSBLabel.Text)
            PanOffsetLSB = CByte(Val("&H" & Privacy4PanOffsetLSBLabel.Text))
            ' The high byte wraps from FF to 00, and the low byte is sent unchanged.
            If PanOffsetMSB < 255 Then PanOffsetMSB += 1 Else PanOffsetMSB = 0
            Camset.Protocol.Privacy4ExtendedCommand(&HB, &H40, PanOffsetMSB, PanOffsetLSB)
            Privacy4PanOffsetMSBLabel.Text = Utils.CharToHex(PanOffsetMSB)
            Privacy4PanOffsetLSBLabel.Text = Utils.CharToHex(PanOffsetLSB)
            ' After the first step there is a single pause before steps repeat without any delay,
            ' so a short click gives one step and holding the button gives a fast run.
            If FirstPass Then
                FirstPass = False
                Camset.Delay(500)
            End If
        End While
        ' The offset is saved once, after release, instead of on every step.
        Camset.Protocol.PrivacySave()
    End Sub
    ''' <summary>
    ''' Each MouseUp clears the flag that all four MouseDown loops test.
    ''' </summary>
    Private Sub Privacy4PanOffsetLeftMSBButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4PanOffsetLeftMSBButton.MouseUp
        Camset.RepeatCommand = False
    End Sub
    ''' <summary>
    ''' Treats the two bytes as one 16-bit value and adds one: 01 FF becomes 02 00, and FF FF wraps
    ''' to 00 00.
    ''' </summary>
    Private Sub Privacy4PanOffsetLeftLSBButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4PanOffsetLeftLSBButton.MouseDown
        Dim PanOffsetMSB As Byte, PanOffsetLSB As Byte
        Dim FirstPass As Boolean = True
        Camset.RepeatCommand = True
        While Camset.RepeatCommand
            PanOffsetMSB = Val("&H" & Privacy4PanOffsetMSBLabel.Text)
            PanOffsetLSB = CByte(Val("&H" & Privacy4PanOffsetLSBLabel.Text))
            ' When the low byte is at FF it resets to 00 and carries one into the high byte.
            If PanOffsetLSB < 255 Then
                PanOffsetLSB += 1
            Else
                If PanOffsetMSB < 255 Then PanOffsetMSB += 1 Else PanOffsetMSB = 0
                PanOffsetLSB = 0
            End If
            Camset.Protocol.Privacy4ExtendedCommand(&HB, &H40, PanOffsetMSB, PanOffsetLSB)
            Privacy4PanOffsetMSBLabel.Text = Utils.CharToHex(PanOffsetMSB)
            Privacy4PanOffsetLSBLabel.Text = Utils.CharToHex(PanOffsetLSB)
            If FirstPass Then
                FirstPass = False
                Camset.Delay(500)
            End If
        End While
        Camset.Protocol.PrivacySave()
    End Sub
    Private Sub Privacy4PanOffsetLeftLSBButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4PanOffsetLeftLSBButton.MouseUp
        Camset.RepeatCommand = False
    End Sub
    ''' <summary>
    ''' Treats the two bytes as one 16-bit value and subtracts one: 02 00 becomes 01 FF, and 00 00
    ''' wraps to FF FF.
    ''' </summary>
    Private Sub Privacy4PanOffsetRightLSBButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4PanOffsetRightLSBButton.MouseDown
        Dim PanOffsetMSB As Byte, PanOffsetLSB As Byte
        Dim FirstPass As Boolean = True
        Camset.RepeatCommand = True
        While Camset.RepeatCommand
            PanOffsetMSB = Val("&H" & Privacy4PanOffsetMSBLabel.Text)
            PanOffsetLSB = CByte(Val("&H" & Privacy4PanOffsetLSBLabel.Text))
            ' When the low byte is 00 it becomes FF and borrows one from the high byte.
            If PanOffsetLSB > 0 Then
                PanOffsetLSB -= 1
            Else
                If PanOffsetMSB > 0 Then PanOffsetMSB -= 1 Else PanOffsetMSB = 255
                PanOffsetLSB = 255
            End If
            Camset.Protocol.Privacy4ExtendedCommand(&HB, &H40, PanOffsetMSB, PanOffsetLSB)
            Privacy4PanOffsetMSBLabel.Text = Utils.CharToHex(PanOffsetMSB)
            Privacy4PanOffsetLSBLabel.Text = Utils.CharToHex(PanOffsetLSB)
            If FirstPass Then
                FirstPass = False
                Camset.Delay(500)
            End If
        End While
        Camset.Protocol.PrivacySave()
    End Sub
    Private Sub Privacy4PanOffsetRightLSBButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4PanOffsetRightLSBButton.MouseUp
        Camset.RepeatCommand = False
    End Sub
    ''' <summary>
    ''' Lowers only the high byte by one on each pass, wrapping from 00 to FF and leaving the low
    ''' byte as it is, e.g. 00 7A becomes FF 7A.
    ''' </summary>
    Private Sub Privacy4PanOffsetRightMSBButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4PanOffsetRightMSBButton.MouseDown
        Dim PanOffsetMSB As Byte, PanOffsetLSB As Byte
        Dim FirstPass As Boolean = True
        Camset.RepeatCommand = True
        While Camset.RepeatCommand
            PanOffsetMSB = Val("&H" & Privacy4PanOffsetMSBLabel.Text)
            PanOffsetLSB = CByte(Val("&H" & Privacy4PanOffsetLSBLabel.Text))
            If PanOffsetMSB > 0 Then PanOffsetMSB -= 1 Else PanOffsetMSB = 255
            Camset.Protocol.Privacy4ExtendedCommand(&HB, &H40, PanOffsetMSB, PanOffsetLSB)
            Privacy4PanOffsetMSBLabel.Text = Utils.CharToHex(PanOffsetMSB)
            Privacy4PanOffsetLSBLabel.Text = Utils.CharToHex(PanOffsetLSB)
            If FirstPass Then
                FirstPass = False
                Camset.Delay(500)
            End If
        End While
        ' As in the other three loops, the offset is saved once after the button is released.
        Camset.Protocol.PrivacySave()
    End Sub
    Private Sub Privacy4PanOffsetRightMSBButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4PanOffsetRightMSBButton.MouseUp
        Camset.RepeatCommand = False
    End Sub
#End Region
#End Region
End Class
