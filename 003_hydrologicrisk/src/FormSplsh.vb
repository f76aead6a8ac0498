''' <summary>
''' The splash shown while the main window is built; MDIForm1 closes it at the end of its Load.
''' </summary>
Friend Class FormSplsh
    Inherits System.Windows.Forms.Form

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedSingle
        ControlBox = False
        StartPosition = FormStartPosition.CenterScreen
        ShowInTaskbar = False
        ClientSize = New Size(360, 120)
        BackColor = Color.White
        Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                                     .Font = New Font(Font.FontFamily, 14),
                                     .Text = My.Application.Info.Title & " " & My.Application.Info.Version.ToString})
    End Sub
End Class
