''' <summary>
''' Shows a form whose button becomes usable only after the timer's first tick; clicking it sets
''' ProtDone and closes the form.
''' </summary>
Friend Class FProt
    Inherits System.Windows.Forms.Form
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' ProtDone is set before Close, so it already holds True once the form has closed.
        ProtDone = True
        Me.Close()
    End Sub

    Private Sub FProt_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Label2.Text = "Terrain" & " v." & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Revision & ".x64"
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Command1.Enabled = True
        ' Stopping the timer makes this handler run only once.
        Timer1.Enabled = False
    End Sub

End Class
