''' <summary>
''' Lets the user show or hide each trace of the motor-test graph held by MotorTestMain, and
''' forwards keystrokes on this form to Camset. Every checkbox handler picks its curve by a fixed
''' position in the graph pane's curve list, so which checkbox controls which trace depends on the
''' order in which the curves were added to that list. After any visibility change, the pane's axes
''' are recalculated and the control is redrawn, so the plot shows the new set of visible traces at
''' once. Key-down and key-up events reach Camset only when the active control is not a text box,
''' rich text box, combo box or form.
''' </summary>
Public Class MotorTestSettings

    ''' <summary>
    ''' Curve 0 belongs to this checkbox, and the handlers below repeat the same pattern for indexes
    ''' 1 through 10, one per checkbox. If the curve list holds fewer entries than the index asked
    ''' for, the Item lookup throws.
    ''' </summary>
    Private Sub PotTestTracesCheckPanPosition_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MotorTestTracesCheckPanPosition.CheckedChanged
        Dim MotorTestGraphLine As ZedGraph.LineItem = MotorTestMain.MotorTestGraphPane.GraphPane.CurveList.Item(0)
        Dim Pointz As ZedGraph.IPointListEdit = MotorTestGraphLine.Points
        ' Visibility simply follows the checkbox state, so repeated toggling always gives the same
        ' result, and the curve's points are never changed.
        If MotorTestTracesCheckPanPosition.Checked Then
            MotorTestGraphLine.IsVisible() = True
        Else
            MotorTestGraphLine.IsVisible() = False
        End If
        ' AxisChange recomputes the axis ranges from the pane's current curves, so the scale is
        ' refreshed after the set of shown curves changes.
        MotorTestMain.MotorTestGraphPane.AxisChange()
        ' Invalidate only queues a repaint, so the graph is redrawn on the next paint message
        ' rather than inside this handler.
        MotorTestMain.MotorTestGraphPane.Invalidate()
    End Sub

    ''' <summary>
    ''' Index 1 is the second curve in the list. It has the same show, rescale and redraw sequence
    ''' as the handler above.
    ''' </summary>
    Private Sub PotTestTracesCheckPanPWM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MotorTestTracesCheckPanPWM.CheckedChanged
        Dim MotorTestGraphLine As ZedGraph.LineItem = MotorTestMain.MotorTestGraphPane.GraphPane.CurveList.Item(1)
        Dim Pointz As ZedGraph.IPointListEdit = MotorTestGraphLine.Points
        If MotorTestTracesCheckPanPWM.Checked Then
            MotorTestGraphLine.IsVisible() = True
        Else
            MotorTestGraphLine.IsVisible() = False
        End If
        MotorTestMain.MotorTestGraphPane.AxisChange()
        MotorTestMain.MotorTestGraphPane.Invalidate()
    End Sub
    Private Sub PotTestTracesCheckMinPanPWM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MotorTestTracesCheckMinPanPWM.CheckedChanged
        Dim MotorTestGraphLine As ZedGraph.LineItem = MotorTestMain.MotorTestGraphPane.GraphPane.CurveList.Item(2)
        Dim Pointz As ZedGraph.IPointListEdit = MotorTestGraphLine.Points
        If MotorTestTracesCheckMinPanPWM.Checked Then
            MotorTestGraphLine.IsVisible() = True
        Else
            MotorTestGraphLine.IsVisible() = False
        End If
        MotorTestMain.MotorTestGraphPane.AxisChange()
        MotorTestMain.MotorTestGraphPane.Invalidate()
    End Sub
    Private Sub PotTestTracesCheckMaxPanPWM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MotorTestTracesCheckMaxPanPWM.CheckedChanged
        Dim MotorTestGraphLine As ZedGraph.LineItem = MotorTestMain.MotorTestGraphPane.GraphPane.CurveList.Item(3)
        Dim Pointz As ZedGraph.IPointListEdit = MotorTestGraphLine.Points
        If MotorTestTracesCheckMaxPanPWM.Checked Then
            MotorTestGraphLine.IsVisible() = True
        Else
            MotorTestGraphLine.IsVisible() = False
        End If
        MotorTestMain.MotorTestGraphPane.AxisChange()
        MotorTestMain.MotorTestGraphPane.Invalidate()
    End Sub
    Private Sub PotTestTracesCheckAveragePanPWM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MotorTestTracesCheckAveragePanPWM.CheckedChanged
        Dim MotorTestGraphLine As ZedGraph.LineItem = MotorTestMain.MotorTestGraphPane.GraphPane.CurveList.Item(4)
        Dim Pointz As ZedGraph.IPointListEdit = MotorTestGraphLine.Points
        If MotorTestTracesCheckAveragePanPWM.Checked Then
            MotorTestGraphLine.IsVisible() = True
        Else
            MotorTestGraphLine.IsVisible() = False
        End If
        MotorTestMain.MotorTestGraphPane.AxisChange()
        MotorTestMain.MotorTestGraphPane.Invalidate()
    End Sub
    ''' <summary>
    ''' Indexes 5 to 9 repeat, for the tilt checkboxes, the order used for the pan checkboxes at 0
    ''' to 4. If curves are inserted or reordered in the list, both groups of indexes must be
    ''' updated to match.
    ''' </summary>
    Private Sub PotTestTracesCheckTiltPosition_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MotorTestTracesCheckTiltPosition.CheckedChanged
        Dim MotorTestGraphLine As ZedGraph.LineItem = MotorTestMain.MotorTestGraphPane.GraphPane.CurveList.Item(5)
        Dim Pointz As ZedGraph.IPointListEdit = MotorTestGraphLine.Points
        If MotorTestTracesCheckTiltPosition.Checked Then
            MotorTestGraphLine.IsVisible() = True
        Else
            MotorTestGraphLine.IsVisible() = False
        End If
        MotorTestMain.MotorTestGraphPane.AxisChange()
        MotorTestMain.MotorTestGraphPane.Invalidate()
    End Sub
    Private Sub PotTestTracesCheckTiltPWM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MotorTestTracesCheckTiltPWM.CheckedChanged
        Dim MotorTestGraphLine As ZedGraph.LineItem = MotorTestMain.MotorTestGraphPane.GraphPane.CurveList.Item(6)
        Dim Pointz As ZedGraph.IPointListEdit = MotorTestGraphLine.Points
        If MotorTestTracesCheckTiltPWM.Checked Then
            MotorTestGraphLine.IsVisible() = True
        Else
            MotorTestGraphLine.IsVisible() = False
        End If
        MotorTestMain.MotorTestGraphPane.AxisChange()
        MotorTestMain.MotorTestGraphPane.Invalidate()
    End Sub
    Private Sub PotTestTracesCheckMinTiltPWM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MotorTestTracesCheckMinTiltPWM.CheckedChanged
        Dim MotorTestGraphLine As ZedGraph.LineItem = MotorTestMain.MotorTestGraphPane.GraphPane.CurveList.Item(7)
        Dim Pointz As ZedGraph.IPointListEdit = MotorTestGraphLine.Points
        If MotorTestTracesCheckMinTiltPWM.Checked Then
            MotorTestGraphLine.IsVisible() = True
        Else
            MotorTestGraphLine.IsVisible() = False
        End If
        MotorTestMain.MotorTestGraphPane.AxisChange()
        MotorTestMain.MotorTestGraphPane.Invalidate()
    End Sub
    Private Sub PotTestTracesCheckMaxTiltPWM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MotorTestTracesCheckMaxTiltPWM.CheckedChanged
        Dim MotorTestGraphLine As ZedGraph.LineItem = MotorTestMain.MotorTestGraphPane.GraphPane.CurveList.Item(8)
        Dim Pointz As ZedGraph.IPointListEdit = MotorTestGraphLine.Points
        If MotorTestTracesCheckMaxTiltPWM.Checked Then
            MotorTestGraphLine.IsVisible() = True
        Else
            MotorTestGraphLine.IsVisible() = False
        End If
        MotorTestMain.MotorTestGraphPane.AxisChange()
        MotorTestMain.MotorTestGraphPane.Invalidate()
    End Sub
    Private Sub PotTestTracesCheckAverageTiltPWM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MotorTestTracesCheckAverageTiltPWM.CheckedChanged
        Dim MotorTestGraphLine As ZedGraph.LineItem = MotorTestMain.MotorTestGraphPane.GraphPane.CurveList.Item(9)
        Dim Pointz As ZedGraph.IPointListEdit = MotorTestGraphLine.Points
        If MotorTestTracesCheckAverageTiltPWM.Checked Then
            MotorTestGraphLine.IsVisible() = True
        Else
            MotorTestGraphLine.IsVisible() = False
        End If
        MotorTestMain.MotorTestGraphPane.AxisChange()
        MotorTestMain.MotorTestGraphPane.Invalidate()
    End Sub
    ''' <summary>
    ''' Index 10 is the last curve this form controls. A curve added after it in the list has no
    ''' checkbox here and keeps whatever visibility it was given elsewhere.
    ''' </summary>
    Private Sub PotTestTracesCheckPSULevel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MotorTestTracesCheckPSULevel.CheckedChanged
        Dim MotorTestGraphLine As ZedGraph.LineItem = MotorTestMain.MotorTestGraphPane.GraphPane.CurveList.Item(10)
        Dim Pointz As ZedGraph.IPointListEdit = MotorTestGraphLine.Points
        If MotorTestTracesCheckPSULevel.Checked Then
            MotorTestGraphLine.IsVisible() = True
        Else
            MotorTestGraphLine.IsVisible() = False
        End If
        MotorTestMain.MotorTestGraphPane.AxisChange()
        MotorTestMain.MotorTestGraphPane.Invalidate()
    End Sub

    ''' <summary>
    ''' Keys pressed while this form has focus are passed on as the key code plus the Shift state
    ''' only. The Ctrl and Alt states are not forwarded.
    ''' </summary>
    Private Sub PotTestSettings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Returning early when one of these control types is active keeps ordinary typing and list
        ' navigation from also being acted on by Camset. VB's Or does not short-circuit, so all
        ' four type tests always run.
        If TypeOf ActiveControl Is TextBox Or TypeOf ActiveControl Is RichTextBox Or TypeOf ActiveControl Is Form Or TypeOf ActiveControl Is ComboBox Then Exit Sub
        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)

    End Sub

    Private Sub PotTestSettings_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Key releases use the same filter as key presses, so a forwarded key-down gets a matching
        ' forwarded key-up. This holds only if focus does not move onto or off a filtered control
        ' between the two events.
        If TypeOf ActiveControl Is TextBox Or TypeOf ActiveControl Is RichTextBox Or TypeOf ActiveControl Is Form Or TypeOf ActiveControl Is ComboBox Then Exit Sub
        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub
End Class
