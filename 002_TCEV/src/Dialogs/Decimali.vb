' A dialog for choosing how many decimal digits one kind of result is shown with, previewing a
' sample value at that precision. The constructor reads the stored count for the given kind from
' the application settings. Load puts that count in the spinner and fills the preview. Each
' spinner change updates the count and redraws the preview. OK writes the count back to the same
' setting and saves it, while Cancel leaves the settings unchanged.
Imports System.ComponentModel
Imports System.Globalization
Imports TCEV.Enums

Namespace Dialogs
Public Class Decimali

    ''' <summary>
    ''' Decimal-digit count currently chosen; it starts from the stored setting and tracks the
    ''' spinner.
    ''' </summary>
    Private _formato As Integer
    Private _valore As Double
    Private _provider As NumberFormatInfo
    ''' <summary>
    ''' Selects which of the settings is read in the constructor and written on OK.
    ''' </summary>
    Private _tipo As TipoCifreDecimali


    Public Sub New(tipo As TipoCifreDecimali, valore As Double, provider As NumberFormatInfo)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _tipo = tipo
        _valore = valore
        _provider = provider
        ' Each kind maps to its own setting. A kind with no case here leaves the count at 0.
        Select Case _tipo
            Case TipoCifreDecimali.Minimo
                _formato = My.Settings.nbDecMin
            Case TipoCifreDecimali.Massimo
                _formato = My.Settings.nbDecMax
            Case TipoCifreDecimali.DatoSerie
                _formato = My.Settings.nbDecDato
            Case TipoCifreDecimali.Media
                _formato = My.Settings.nbDecMedia
            Case TipoCifreDecimali.DevStd
                _formato = My.Settings.nbDecDevStd
            Case TipoCifreDecimali.CoeffVariazione
                _formato = My.Settings.nbDecCoeffVariazione
            Case TipoCifreDecimali.Asimmetria
                _formato = My.Settings.nbDecAsimmetria
            Case TipoCifreDecimali.ParametriGumbel
                _formato = My.Settings.nbDecParGumbel
            Case TipoCifreDecimali.ParametriTcev
                _formato = My.Settings.nbDecParTcev
            Case TipoCifreDecimali.TempoRitorno
                _formato = My.Settings.nbDecT
            Case TipoCifreDecimali.VariabileCasuale
                _formato = My.Settings.nbDecX
            Case TipoCifreDecimali.FattoreCrescita
                _formato = My.Settings.nbDecKT
        End Select

    End Sub

    Private Sub Decimali_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Main.SetHelp(HelpProvider1)

        ' The stored count must lie between the spinner's Minimum and Maximum, because assigning
        ' Value outside that range throws.
        NumericUpDown1.Value = _formato
        ' The caller's provider is used, so the preview shows the same separators as the value it
        ' stands for.
        TextBox1.Text = _valore.ToString(Tcev.StringaFormato(_formato), _provider)

    End Sub

    ' Close the form if the user clicks OK.
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' This mapping must match the constructor's case for case, or one kind's count would be
        ' saved under another kind's setting.
        Select Case _tipo
            Case TipoCifreDecimali.Minimo
                My.Settings.nbDecMin = _formato
            Case TipoCifreDecimali.Massimo
                My.Settings.nbDecMax = _formato
            Case TipoCifreDecimali.DatoSerie
                My.Settings.nbDecDato = _formato
            Case TipoCifreDecimali.Media
                My.Settings.nbDecMedia = _formato
            Case TipoCifreDecimali.DevStd
                My.Settings.nbDecDevStd = _formato
            Case TipoCifreDecimali.CoeffVariazione
                My.Settings.nbDecCoeffVariazione = _formato
            Case TipoCifreDecimali.Asimmetria
                My.Settings.nbDecAsimmetria = _formato
            Case TipoCifreDecimali.ParametriGumbel
                My.Settings.nbDecParGumbel = _formato
            Case TipoCifreDecimali.ParametriTcev
                My.Settings.nbDecParTcev = _formato
            Case TipoCifreDecimali.TempoRitorno
                My.Settings.nbDecT = _formato
            Case TipoCifreDecimali.VariabileCasuale
                My.Settings.nbDecX = _formato
            Case TipoCifreDecimali.FattoreCrescita
                My.Settings.nbDecKT = _formato
        End Select
        ' Without Save the change would last only for the current session.
        My.Settings.Save()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ' Close the form if the user clicks Cancel.
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' Updating the field here is what OK persists, so the saved value is always the one last
        ' previewed.
        _formato = Convert.ToInt32(NumericUpDown1.Value)
        TextBox1.Text = _valore.ToString(Tcev.StringaFormato(_formato), _provider)
    End Sub
End Class
End Namespace
