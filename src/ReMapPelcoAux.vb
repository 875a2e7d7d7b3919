' Lets the user remap Pelco auxiliary numbers to functions through Camset's Protocol object, and
' passes its keystrokes to Camset's decoder unless a text-entry control has focus.
Option Explicit On
Option Strict On
Imports System.Windows.Forms

Public Class ReMapPelcoAux

    Private Sub ReMapAuxSetButton_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles ReMapAuxSetButton.Click
        ' Both list positions go through unchanged; with nothing selected, SelectedIndex is -1.
        My.Forms.Camset.Protocol.ReMapAux(ReMapAuxNumberList.SelectedIndex, ReMapAuxFunctionList.SelectedIndex)
    End Sub
    Private Sub ReMapAuxDefaultButton_Click(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) Handles ReMapAuxDefaultButton.Click
        Dim i As Integer
        ' Sets the identity mapping for indices 0 through 7, so aux i maps to function i.
        For i = 0 To 7
            My.Forms.Camset.Protocol.ReMapAux(i, i)
        Next
    End Sub

    Private Sub ReMapPelcoAux_KeyDown(ByVal sender As System.Object, _
                             ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Or doesn't short-circuit, so all four type tests run; any match leaves the key with that
        ' control.
        If TypeOf ActiveControl Is TextBox _
            Or TypeOf ActiveControl Is RichTextBox _
            Or TypeOf ActiveControl Is Form _
            Or TypeOf ActiveControl Is ComboBox Then Exit Sub
        My.Forms.Camset.DecodeKeyDownEvent(CInt(e.KeyCode), e.Shift)
    End Sub
    Private Sub ReMapPelcoAux_KeyUp(ByVal sender As System.Object, _
                          ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If TypeOf ActiveControl Is TextBox _
        Or TypeOf ActiveControl Is RichTextBox _
        Or TypeOf ActiveControl Is Form _
        Or TypeOf ActiveControl Is ComboBox Then Exit Sub
        My.Forms.Camset.DecodeKeyUpEvent(CInt(e.KeyCode), e.Shift)
    End Sub
End Class
