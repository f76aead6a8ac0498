Partial Friend Class Form_LeggePioggia

    ' Ins, Del and Enter on the rain grid insert rows, delete rows or the cell, and step to the next
    ' cell (Funzioni_FG); other keys start typing into the cell.
    Private Sub Fg2_KeyDownEvent(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs)
        Select Case eventArgs.KeyCode
            Case Keys.Insert, Keys.Delete, Keys.Enter
                Funzioni_FG(Fg2, CShort(eventArgs.KeyCode), CShort(eventArgs.Modifiers \ &H10000))
        End Select
    End Sub

    ' Log X / Log Y: the scale of the chart's axes, kept in the drawing setup.
    Private Sub ChKX_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        Setup_Renamed.ScalaleggePioggia(0) = ChKX.CheckState
        If MSChart1.ChartAreas.Count > 0 Then MSChart1.ChartAreas(0).AxisX.IsLogarithmic = (ChKX.CheckState = CheckState.Checked)
    End Sub

    Private Sub ChKY_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        Setup_Renamed.ScalaleggePioggia(1) = ChKY.CheckState
        If MSChart1.ChartAreas.Count > 0 Then MSChart1.ChartAreas(0).AxisY.IsLogarithmic = (ChKY.CheckState = CheckState.Checked)
    End Sub

    ' Copy Graph on the chart's menu copies the chart picture, as Copy Sheet beside it does.
    Private Sub mnucopiag_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnucopiag.Click
        mnucopiaf_Click(eventSender, eventArgs)
    End Sub
End Class
