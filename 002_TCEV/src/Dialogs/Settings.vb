' Edits two saved settings, the approximation tolerance and the maximum iteration count, each
' through a pair of controls kept in step. The approximation track bar holds the negated base-10
' exponent, while the text box only displays the resulting value. Changes are stored and saved
' only on OK, and Default restores the settings and reloads the controls.
Imports System.Globalization

Namespace Dialogs
Public Class Settings
    Private _provider As NumberFormatInfo
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _provider = New NumberFormatInfo With {.NumberGroupSeparator = ""}
        ' Together with the empty group separator set just above, this makes the shown tolerance
        ' use the invariant decimal point whatever the user's culture.
        _provider.NumberDecimalSeparator = NumberFormatInfo.InvariantInfo.NumberDecimalSeparator

    End Sub

    Private Sub Settings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Main.SetHelp(HelpProvider1)
        ReadValues()
    End Sub

    Private Sub ReadValues()
        ApprossimazioneTextBox.Text = My.Settings.approx.ToString(_provider)
        ' The track bar stores the exponent, so an approx of 0.001 gives position 3.
        ApprossimazioneTrackBar.Value = CInt(-Math.Log10(My.Settings.approx))
        IterazioniNumericUpDown.Value = My.Settings.nbMaxIter
        IterazioniTrackBar.Value = My.Settings.nbMaxIter
    End Sub

    Private Sub ApprossimazioneTrackBar_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles ApprossimazioneTrackBar.Scroll, IterazioniTrackBar.Scroll
        If sender Is ApprossimazioneTrackBar Then
            ApprossimazioneTextBox.Text = (10.0R ^ (-ApprossimazioneTrackBar.Value)).ToString(_provider)
        Else
            ' This raises the up-down's ValueChanged, which writes the same value back to the
            ' track bar.
            IterazioniNumericUpDown.Value = IterazioniTrackBar.Value
        End If
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' The tolerance is taken from the track bar rather than the text box, so it is always a
        ' power of ten.
        My.Settings.approx = 10.0R ^ (-ApprossimazioneTrackBar.Value)
        My.Settings.nbMaxIter = IterazioniTrackBar.Value
        My.Settings.Save()
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub IterazioniNumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles IterazioniNumericUpDown.ValueChanged
        ' InitializeComponent sets the up-down range before the track bar's, which is still 0..10
        ' then; the track bar takes the value once both share the 1000..100000 range.
        If IterazioniNumericUpDown.Value > IterazioniTrackBar.Maximum Then Exit Sub
        IterazioniTrackBar.Value = CInt(IterazioniNumericUpDown.Value)
    End Sub

    Private Sub DefaultButton_Click(sender As Object, e As EventArgs) Handles DefaultButton.Click
        My.Settings.Reset()
        ' Refreshes the controls from the restored settings.
        ReadValues()
    End Sub
End Class
End Namespace
