''' <summary>
''' Lets a user pick a privacy calibration setting and send or step its two-byte value on the camera
''' through Camset.Protocol.Privacy4ExtendedCommand. The setting combo stores the chosen setting's
''' two address bytes in Camset.Privacy4SettingByte1 and Privacy4SettingByte2, and every send in
''' this class reads them from there, so whatever those fields last held is what gets addressed. The
''' two hex text boxes hold the value as a high byte and a low byte. The send button sends them as
''' typed, while the four step buttons re-read them, step the value, send it and write it back,
''' repeating while the mouse button is held. A separate button loads the calibration XML into
''' Camset.PrivacyCalibration and runs Privacy4CalibrationForm as a modal dialog, and key events are
''' forwarded to Camset's key decoders unless an input control has focus.
''' </summary>
Public Class Privacy4Calibration

    ''' <summary>
    ''' Sends the typed value, without stepping, to the setting last chosen in the combo. For
    ''' example, with "0B2E : Bend" chosen and the boxes holding "12" and "34", the call receives
    ''' &amp;H0B, &amp;H2E, &amp;H12 and &amp;H34 in that order.
    ''' </summary>
    Private Sub Privacy4ParameterCalibrationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Privacy4ParameterCalibrationButton.Click
        Dim Privacy4ByteValue1, Privacy4ByteValue2 As Byte
        ' Val reads the text as hex. Text above FF, such as "100", does not fit a Byte, and the
        ' error trap then shows a message and sends nothing.
        On Error GoTo ErrorHandler
        Privacy4ByteValue1 = Val("&H" + Privacy4ParameterCalibrationValueByte1Text.Text)
        Privacy4ByteValue2 = Val("&H" + Privacy4ParameterCalibrationValueByte2Text.Text)
        ' The trap is switched off before the send, so an error raised by the protocol call is not
        ' caught here and does not show the bad-input message.
        On Error GoTo 0

        Camset.Protocol.Privacy4ExtendedCommand(Camset.Privacy4SettingByte1, Camset.Privacy4SettingByte2, Privacy4ByteValue1, Privacy4ByteValue2)
        ' Keeps a successful send from falling through into the error message below.
        Exit Sub
ErrorHandler:
        MsgBox("Invalid Command, data should be single bytes per input box represented in HEX", MsgBoxStyle.OkOnly, "Error")
    End Sub

    Private Sub Privacy4ParameterCallibrationSettingCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Privacy4ParameterCallibrationSettingCombo.SelectedIndexChanged
        ' Maps the chosen item's text to the setting address. The four hex digits before the colon
        ' are split into Privacy4SettingByte1, which is &H0B in every case, and
        ' Privacy4SettingByte2, which runs through the even offsets &H00 to &H78. For example,
        ' "0B1C : Mask" stores &H0B and &H1C. Matching is on the whole item text and there is no
        ' Case Else, so an item whose text differs from every case leaves both bytes as they were.
        Select Case Privacy4ParameterCallibrationSettingCombo.SelectedItem
            Case Is = "0B00 : PRO"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H00")
            Case Is = "0B02 : PRI"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H02")
            Case Is = "0B04 : TRO"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H04")
            Case Is = "0B06 : TRI"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H06")
            Case Is = "0B08 : DZS"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H08")
            Case Is = "0B0A : TOR"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H0A")
            Case Is = "0B0C : PO"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H0C")
            Case Is = "0B0E : POR"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H0E")
            Case Is = "0B10 : TV1"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H10")
            Case Is = "0B12 : TH1"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H12")
            Case Is = "0B14 : TV2"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H14")
            Case Is = "0B16 : TH2"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H16")
            Case Is = "0B18 : TV3"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H18")
            Case Is = "0B1A : TO2"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H1A")
            Case Is = "0B1C : Mask"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H1C")
            Case Is = "0B1E : ZC"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H1E")
            Case Is = "0B20 : ZO"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H20")
            Case Is = "0B22 : ZI"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H22")
            Case Is = "0B24 : DZO"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H24")
            Case Is = "0B26 : DZI"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H26")
            Case Is = "0B28 : FLG"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H28")
            Case Is = "0B2A : PZT"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H2A")
            Case Is = "0B2C : TZT"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H2C")
            Case Is = "0B2E : Bend"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H2E")
            Case Is = "0B30 : YPS"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H30")
            Case Is = "0B32 : XPS"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H32")
            Case Is = "0B34 : YPE"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H34")
            Case Is = "0B36 : XPE"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H36")
            Case Is = "0B38 : YNS"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H38")
            Case Is = "0B3A : XNS"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H3A")
            Case Is = "0B3C : YNE"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H3C")
            Case Is = "0B3E : XNE"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H3E")
            Case Is = "0B40 : PPO"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H40")
            Case Is = "0B42 : PS"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H42")
            Case Is = "0B44 : PC"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H44")
            Case Is = "0B46 : TPO"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H46")
            Case Is = "0B48 : PO3"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H48")
            Case Is = "0B4A : TC"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H4A")
            Case Is = "0B4C : CPS"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H4C")
            Case Is = "0B4E : CPE"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H4E")
            Case Is = "0B50 : DZPS"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H50")
            Case Is = "0B52 : DZTS"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H52")
            Case Is = "0B54 : TO3"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H54")
            Case Is = "0B56 : Resv"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H56")
            Case Is = "0B58 : ZSP1"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H58")
            Case Is = "0B5A : ZSP2"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H5A")
            Case Is = "0B5C : ZSP3"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H5C")
            Case Is = "0B5E : ZSP4"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H5E")
            Case Is = "0B60 : ZSP5"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H60")
            Case Is = "0B62 : ZSP6"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H62")
            Case Is = "0B64 : ZSP7"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H64")
            Case Is = "0B66 : ZSP8"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H66")
            Case Is = "0B68 : ZSP9"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H68")
            Case Is = "0B6A : ZSP10"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H6A")
            Case Is = "0B6C : ZSP11"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H6C")
            Case Is = "0B6E : ZSP12"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H6E")
            Case Is = "0B70 : ZSP13"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H70")
            Case Is = "0B72 : ZSP14"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H72")
            Case Is = "0B74 : ZSP15"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H74")
            Case Is = "0B76 : ZSP16"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H76")
            Case Is = "0B78 : ZSP17"
                Camset.Privacy4SettingByte1 = Val("&H0B")
                Camset.Privacy4SettingByte2 = Val("&H78")
        End Select
    End Sub

    ''' <summary>
    ''' Loads the calibration tables, then hands control to the staged calibration dialog until it
    ''' closes.
    ''' </summary>
    Private Sub Privacy4CalibrationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Privacy4CalibrationButton.Click
        ' The tables are cleared before the read so nothing from an earlier load is left alongside
        ' the file's contents. If the read then fails, the tables stay empty and the dialog is not
        ' opened.
        Camset.PrivacyCalibration.Tables.Clear()
        On Error GoTo ErrorHandler
        ' The path is built from the program's start-up folder, so the file must sit in a System
        ' Files subfolder beside the executable. Any error raised by this read leads to the
        ' message below, which names that path.
        Camset.PrivacyCalibration.ReadXml(Application.StartupPath + "\System Files\Privacy Calibration.xml")

        ' The trap is switched off so errors from the dialog's setup or run are not reported as a
        ' missing file.
        On Error GoTo 0
        ' This form stays disabled for as long as ShowDialog blocks and is re-enabled once the
        ' dialog closes.
        Me.Enabled = False
        ' The stage is reset to 0 before SetupForm, so SetupForm and the dialog do not see the
        ' stage an earlier run left behind.
        Privacy4CalibrationForm.CurrentStage = 0
        Privacy4CalibrationForm.SetupForm()
        Privacy4CalibrationForm.ShowDialog()
        Me.Enabled = True
        Exit Sub

ErrorHandler:
        MsgBox("Privacy Calibration File cannot be found at the following location:" + vbNewLine + Application.StartupPath + "\System Files\Privacy Calibration.xml", MsgBoxStyle.OkOnly, "Info")
    End Sub

    ''' <summary>
    ''' Steps the high byte down by one on each pass while the button is held, leaving the low byte
    ''' as typed. The text boxes carry the running value: each pass re-reads them, sends, then
    ''' writes the result back. The loop runs until Camset.RepeatCommand is set False, which the
    ''' MouseUp handler below does.
    ''' </summary>
    Private Sub Privacy4ParameterCalibrationDownLargeButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4ParameterCalibrationDownLargeButton.MouseDown
        Camset.RepeatCommand = True
        Dim Privacy4ByteValue1, Privacy4ByteValue2 As Byte

        Dim FirstTurn As Boolean = True
        While Camset.RepeatCommand = True

            ' Any error during a pass jumps to the handler and ends the loop with no message. That
            ' includes a text that does not fit a Byte, a failed send or a failed write-back.
            On Error GoTo ErrorHandler

            Privacy4ByteValue1 = Val("&H" + Privacy4ParameterCalibrationValueByte1Text.Text)
            Privacy4ByteValue2 = Val("&H" + Privacy4ParameterCalibrationValueByte2Text.Text)

            ' The guard keeps 0 - 1 from being narrowed into a Byte, which would overflow and end
            ' the loop through the handler. Instead 00 wraps to FF, so a high byte of 00 with a
            ' low byte of 34 becomes FF 34.
            If Privacy4ByteValue1 > 0 Then
                Privacy4ByteValue1 = Privacy4ByteValue1 - 1
            Else
                Privacy4ByteValue1 = &HFF
            End If

            Camset.Protocol.Privacy4ExtendedCommand(Camset.Privacy4SettingByte1, Camset.Privacy4SettingByte2, Privacy4ByteValue1, Privacy4ByteValue2)
            ' Writing the stepped bytes back through Utils.CharToHex is what lets the next pass
            ' continue from the new value rather than from the original text.
            Privacy4ParameterCalibrationValueByte1Text.Text = Utils.CharToHex(Privacy4ByteValue1)
            Privacy4ParameterCalibrationValueByte2Text.Text = Utils.CharToHex(Privacy4ByteValue2)

            ' Only the first send is followed by the 500 delay, so there is a pause between the
            ' first and second steps. Later passes follow one another with no added pause.
            If FirstTurn = True Then
                FirstTurn = False
                Camset.Delay(500)
            End If
        End While
        Exit Sub
' Reached only on error. The sub ends without a message and nothing further is sent.
ErrorHandler:
    End Sub

    ''' <summary>
    ''' Clears the flag that keeps the matching MouseDown loop running. All four step buttons share
    ''' this one flag.
    ''' </summary>
    Private Sub Privacy4ParameterCalibrationDownLargeButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4ParameterCalibrationDownLargeButton.MouseUp
        Camset.RepeatCommand = False
    End Sub

    ''' <summary>
    ''' Treats the two boxes as one 16-bit value, high byte first, and steps it down by one on each
    ''' pass while the button is held. When the low byte is already 00, it borrows from the high
    ''' byte.
    ''' </summary>
    Private Sub Privacy4ParameterCalibrationDownSmallButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4ParameterCalibrationDownSmallButton.MouseDown
        Camset.RepeatCommand = True
        Dim Privacy4ByteValue1, Privacy4ByteValue2 As Byte

        Dim FirstTurn As Boolean = True
        While Camset.RepeatCommand = True
            On Error GoTo ErrorHandler

            Privacy4ByteValue1 = Val("&H" + Privacy4ParameterCalibrationValueByte1Text.Text)
            Privacy4ByteValue2 = Val("&H" + Privacy4ParameterCalibrationValueByte2Text.Text)

            ' Example: 01 00 becomes 00 FF, and 00 00 wraps to FF FF. The > 0 checks keep each
            ' subtraction from going below zero and overflowing the Byte.
            If Privacy4ByteValue2 > 0 Then
                Privacy4ByteValue2 = Privacy4ByteValue2 - 1
            Else
                If Privacy4ByteValue1 > 0 Then
                    Privacy4ByteValue1 = Privacy4ByteValue1 - 1
                Else
                    Privacy4ByteValue1 = &HFF
                End If
                Privacy4ByteValue2 = &HFF
            End If

            Camset.Protocol.Privacy4ExtendedCommand(Camset.Privacy4SettingByte1, Camset.Privacy4SettingByte2, Privacy4ByteValue1, Privacy4ByteValue2)
            Privacy4ParameterCalibrationValueByte1Text.Text = Utils.CharToHex(Privacy4ByteValue1)
            Privacy4ParameterCalibrationValueByte2Text.Text = Utils.CharToHex(Privacy4ByteValue2)

            ' Same single 500 pause after the first send as in the large step-down handler.
            If FirstTurn = True Then
                FirstTurn = False
                Camset.Delay(500)
            End If
        End While
        Exit Sub
ErrorHandler:
    End Sub

    Private Sub Privacy4ParameterCalibrationDownSmallButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4ParameterCalibrationDownSmallButton.MouseUp
        ' Ends the small step-down loop by clearing the shared repeat flag.
        Camset.RepeatCommand = False
    End Sub

    ''' <summary>
    ''' Steps the 16-bit value up by one on each pass while the button is held. When the low byte is
    ''' already FF, it carries into the high byte.
    ''' </summary>
    Private Sub Privacy4ParameterCalibrationUpSmallButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4ParameterCalibrationUpSmallButton.MouseDown
        Camset.RepeatCommand = True
        Dim Privacy4ByteValue1, Privacy4ByteValue2 As Byte

        Dim FirstTurn As Boolean = True
        While Camset.RepeatCommand = True
            On Error GoTo ErrorHandler

            Privacy4ByteValue1 = Val("&H" + Privacy4ParameterCalibrationValueByte1Text.Text)
            Privacy4ByteValue2 = Val("&H" + Privacy4ParameterCalibrationValueByte2Text.Text)

            ' Example: 00 FF becomes 01 00, and FF FF wraps to 00 00. The < 255 checks keep each
            ' addition inside the Byte range, so no overflow reaches the error handler.
            If Privacy4ByteValue2 < 255 Then
                Privacy4ByteValue2 = Privacy4ByteValue2 + 1
            Else
                If Privacy4ByteValue1 < 255 Then
                    Privacy4ByteValue1 = Privacy4ByteValue1 + 1
                Else
                    Privacy4ByteValue1 = 0
                End If
                Privacy4ByteValue2 = 0
            End If

            Camset.Protocol.Privacy4ExtendedCommand(Camset.Privacy4SettingByte1, Camset.Privacy4SettingByte2, Privacy4ByteValue1, Privacy4ByteValue2)
            Privacy4ParameterCalibrationValueByte1Text.Text = Utils.CharToHex(Privacy4ByteValue1)
            Privacy4ParameterCalibrationValueByte2Text.Text = Utils.CharToHex(Privacy4ByteValue2)

            If FirstTurn = True Then
                FirstTurn = False
                Camset.Delay(500)
            End If
        End While
        Exit Sub
ErrorHandler:
    End Sub

    Private Sub Privacy4ParameterCalibrationUpSmallButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4ParameterCalibrationUpSmallButton.MouseUp
        ' Ends the small step-up loop by clearing the shared repeat flag.
        Camset.RepeatCommand = False
    End Sub

    ''' <summary>
    ''' Steps the high byte up by one on each pass, which moves the 16-bit value by 256, and leaves
    ''' the low byte unchanged. For example, 12 34 becomes 13 34, and FF 34 wraps to 00 34.
    ''' </summary>
    Private Sub Privacy4ParameterCalibrationUpLargeButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4ParameterCalibrationUpLargeButton.MouseDown
        Camset.RepeatCommand = True
        Dim Privacy4ByteValue1, Privacy4ByteValue2 As Byte

        Dim FirstTurn As Boolean = True
        While Camset.RepeatCommand = True
            On Error GoTo ErrorHandler

            Privacy4ByteValue1 = Val("&H" + Privacy4ParameterCalibrationValueByte1Text.Text)
            Privacy4ByteValue2 = Val("&H" + Privacy4ParameterCalibrationValueByte2Text.Text)

            ' The guard stops 255 + 1 from overflowing the Byte; FF wraps to 00 instead.
            If Privacy4ByteValue1 < 255 Then
                Privacy4ByteValue1 = Privacy4ByteValue1 + 1
            Else
                Privacy4ByteValue1 = 0
            End If


            Camset.Protocol.Privacy4ExtendedCommand(Camset.Privacy4SettingByte1, Camset.Privacy4SettingByte2, Privacy4ByteValue1, Privacy4ByteValue2)
            Privacy4ParameterCalibrationValueByte1Text.Text = Utils.CharToHex(Privacy4ByteValue1)
            Privacy4ParameterCalibrationValueByte2Text.Text = Utils.CharToHex(Privacy4ByteValue2)
            ' Same single 500 pause after the first send as in the other step handlers.
            If FirstTurn = True Then
                FirstTurn = False
                Camset.Delay(500)
            End If
        End While
        Exit Sub
ErrorHandler:
    End Sub

    Private Sub Privacy4ParameterCalibrationUpLargeButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Privacy4ParameterCalibrationUpLargeButton.MouseUp
        ' Ends the large step-up loop by clearing the shared repeat flag.
        Camset.RepeatCommand = False
    End Sub

    ''' <summary>
    ''' Passes the key code and Shift state to Camset.DecodeKeyDownEvent, except while a text box,
    ''' rich text box, combo box or form has focus. Keys typed into the value boxes or used in the
    ''' setting combo are therefore not passed on.
    ''' </summary>
    Private Sub Privacy4Calibration_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (TypeOf (Me.ActiveControl) Is TextBox) Or (TypeOf (Me.ActiveControl) Is RichTextBox) Or (TypeOf (Me.ActiveControl) Is Form) Or (TypeOf (Me.ActiveControl) Is ComboBox) Then Exit Sub
        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    ''' <summary>
    ''' Key releases go through the same focus filter as key presses before reaching
    ''' Camset.DecodeKeyUpEvent.
    ''' </summary>
    Private Sub Privacy4Calibration_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If (TypeOf (Me.ActiveControl) Is TextBox) Or (TypeOf (Me.ActiveControl) Is RichTextBox) Or (TypeOf (Me.ActiveControl) Is Form) Or (TypeOf (Me.ActiveControl) Is ComboBox) Then Exit Sub
        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub

End Class
