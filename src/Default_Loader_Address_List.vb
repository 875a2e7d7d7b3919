''' <summary>
''' Closes this address list form when its OK button is clicked, without saving anything.
''' </summary>
Public Class Default_Loader_Address_List

    Private Sub AddressListOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddressListOKButton.Click
        Me.Close()
    End Sub
End Class
