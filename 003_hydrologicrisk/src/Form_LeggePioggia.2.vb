Partial Friend Class Form_LeggePioggia

    ' Ins and Del on the rain grid insert and delete rows (Funzioni_FG).
    Private Sub Fg2_KeyDownEvent(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs)
        Funzioni_FG(Fg2, CShort(eventArgs.KeyCode), CShort(eventArgs.Modifiers \ &H10000))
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
End Class
