''' <summary>
''' Saves the device's EEPROM to an .epm file, or loads such a file back, using Camset's shared save
''' and open dialogs and Camset.Protocol for the transfer. Each button reads "Please Wait..." and
''' stays disabled while its handler runs, then gets its label back. Key presses outside text-entry
''' controls go to Camset's key decoders.
''' </summary>
Public Class EEPROMCopier
    Private Sub DownloadEEPROMButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadEEPROMButton.Click
        DownloadEEPROMButton.Text = "Please Wait..." : DownloadEEPROMButton.Enabled = False
        ' The dialog is shared with other code, so every property is reset here, and FileName is
        ' cleared so an earlier choice is not offered again; browsing starts in the EEPROM folder
        ' under the startup path.
        Camset.SaveDialog.Filter = "EPM File|*.epm" : Camset.SaveDialog.DefaultExt = "epm" : Camset.SaveDialog.Title = "Save an EEPROM File" : Camset.SaveDialog.FileName = "" : Camset.SaveDialog.InitialDirectory = Application.StartupPath & "\EEPROM\"
        ' In a single-line If, all three statements run only on OK; the form is disabled while the
        ' download runs, and Cancel skips the transfer.
        If Camset.SaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then Me.Enabled = False : Camset.Protocol.DownloadEEPROM(Camset.SaveDialog.FileName) : Me.Enabled = True
        DownloadEEPROMButton.Text = "Download EEPROM to File" : DownloadEEPROMButton.Enabled = True
    End Sub

    Private Sub UploadEEPROMButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadEEPROMButton.Click
        UploadEEPROMButton.Text = "Please Wait..." : UploadEEPROMButton.Enabled = False
        Camset.OpenDialog.Filter = "EPM File|*.epm" : Camset.OpenDialog.DefaultExt = "epm" : Camset.OpenDialog.Title = "Open an EEPROM File" : Camset.OpenDialog.FileName = "" : Camset.OpenDialog.InitialDirectory = Application.StartupPath & "\EEPROM\"
        ' As with download, the upload and the form lock happen only when a file was chosen.
        If Camset.OpenDialog.ShowDialog = Windows.Forms.DialogResult.OK Then Me.Enabled = False : Camset.Protocol.UploadEEPROM(Camset.OpenDialog.FileName) : Me.Enabled = True
        UploadEEPROMButton.Text = "Upload EEPROM from File" : UploadEEPROMButton.Enabled = True
    End Sub

    Private Sub EEPROMCopier_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then
            Exit Sub
        Else : Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
        End If
    End Sub

    Private Sub EEPROMCopier_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then
            Exit Sub
        Else : Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
        End If
    End Sub
End Class
