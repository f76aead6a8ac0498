' A small fixed-size modal form that asks for two numbers, prefilled with 1920 and 1080, and
' exposes them through the public W and H fields. Pressing the button parses both boxes with
' Module_Pub.ValR and sets DialogResult to OK only when both values are above zero. The form
' closes in either case, so a caller such as EsportaCanvasImage must check the result of
' ShowDialog before it reads W and H.
Partial Module Utility
    Private Class DoubleDialog : Inherits Form
        Dim tlp As New TableLayoutPanel
        Dim labW As New Label
        Dim labH As New Label
        Dim wInput As New TextBox
        Dim hInput As New TextBox
        Dim WithEvents ok As New Button
        ''' <summary>
        ''' Set only in okClick and zero until then; callers read them after ShowDialog has returned
        ''' OK.
        ''' </summary>
        Public W, H As Single

        Sub New()
            Me.StartPosition = FormStartPosition.CenterParent
            Me.Font = New Font(aq.gk(8235), 8)
            Me.ShowIcon = False
            Me.MinimizeBox = False
            Me.MaximizeBox = False
            Me.Text = "Risoluzione immagine"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.Padding = New Padding(5)
            Me.Height = 130
            Me.Width = 150

            tlp.ColumnCount = 2
            tlp.RowCount = 3
            Me.Controls.Add(tlp)
            tlp.Dock = DockStyle.Fill
            labW.Text = "Larghezza"
            labW.AutoSize = True
            labW.TextAlign = ContentAlignment.MiddleRight
            wInput.Text = 1920
            tlp.Controls.Add(labW, 0, 0)
            tlp.Controls.Add(wInput, 1, 0)
            wInput.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

            labH.Text = "Altezza"
            labH.AutoSize = True
            labH.TextAlign = ContentAlignment.MiddleRight
            hInput.Text = 1080
            tlp.Controls.Add(labH, 0, 1)
            tlp.Controls.Add(hInput, 1, 1)
            hInput.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

            ok.Text = aq.gk(53652)
            ok.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            tlp.Controls.Add(ok, 1, 2)

            tlp.ColumnStyles.Clear()
            ' The label column sizes itself to the longer label, so the text boxes, anchored left
            ' and right, stretch across the remaining width.
            tlp.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
            tlp.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
            tlp.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))

        End Sub

        Sub okClick(sender As Object, eventArgs As EventArgs) Handles ok.Click

            ' Both values are stored before they are checked, so W and H keep what was typed even
            ' when the dialog is not accepted.
            W = Module_Pub.ValR(wInput.Text)
            H = Module_Pub.ValR(hInput.Text)
            ' A zero or negative value in either box leaves DialogResult unset, so the Close below
            ' reports a non-OK result and the caller discards the size.
            If W > 0 AndAlso H > 0 Then Me.DialogResult = DialogResult.OK
            Me.Close()
        End Sub

    End Class

End Module
