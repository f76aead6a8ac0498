Imports TCEV.Dialogs
Imports TCEV.Enums
Imports TCEV.TcevEventArgs
Imports TCEV.UserControls

''' <summary>
''' Tests of the TCEV library (002_TCEV): one per job of the window, through the library's own classes, then the
''' rules and failure paths they rest on. All share one collection: they use the library's user settings and forms.
''' </summary>
<Collection("TCEV")>
Public Class TcevTests
    Implements IDisposable

    ' 30 annual maxima drawn from a TCEV (L1 25, T1 10, L2 2.5, T2 20); the level-0 fit converges on them.
    Private Shared ReadOnly Campione30 As Double() = {46.8, 53.1, 56.9, 78.4, 53.0, 73.2, 22.2, 40.5, 78.7, 48.0, 69.0, 27.8, 40.6, 33.0, 43.4,
        44.7, 19.9, 32.0, 34.2, 71.9, 54.7, 29.8, 57.1, 28.9, 46.5, 28.4, 15.7, 64.6, 31.7, 31.9}
    ' 40 maxima from the same law on which the level-0 iteration wanders and never converges.
    Private Shared ReadOnly Campione40 As Double() = {94.6, 80.2, 63, 59.7, 58.7, 49.6, 48.1, 47.5, 47, 45.1, 45, 44.8, 43.6, 43.1, 42.1, 39.4,
        39.2, 39.1, 38.1, 37.3, 37.1, 35.7, 35.3, 35.1, 34.5, 32.2, 31.6, 30.6, 29.4, 29.2, 28.3, 28, 26.6, 25.6, 25.5, 25, 24.8, 24.7, 23.8, 23.1}
    ''' <summary>
    ''' Dot as the decimal separator and no group separator, so expected texts such as "39.783" and
    ''' "0.0000" formats come out the same whatever the machine's culture.
    ''' </summary>
    Private Shared ReadOnly Punto As New NumberFormatInfo With {.NumberDecimalSeparator = ".", .NumberGroupSeparator = ""}

    Public Sub New()
        ' Every test starts from the default user settings (precision 0.0001, 10000 iterations,
        ' three decimals for KT, as asserted below), since the settings dialog and the Set methods
        ' change them.
        Impostazioni.Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Resets again on the way out, so the values one test saves never reach the next test of
        ' the collection.
        Impostazioni.Reset()
    End Sub

    ''' <summary>
    ''' The library's single settings instance: changes made through its dialogs or methods show
    ''' here directly.
    ''' </summary>
    Private Shared ReadOnly Property Impostazioni As Global.TCEV.My.MySettings
        Get
            Return Global.TCEV.My.MySettings.Default
        End Get
    End Property

    Private Shared Function NuovoModello(dati As Double()) As TCEV.Tcev
        Dim t As New TCEV.Tcev()
        ' Passing Nothing leaves the sample empty, which the missing-series and direct-entry tests
        ' rely on.
        If dati IsNot Nothing Then t.Campione.LeggiArray(dati)
        Return t
    End Function

    ''' <summary>Runs a (possibly background) estimate and returns its final SoluzioneNumerica; counts Progress events.</summary>
    Private Shared Function Stima(t As TCEV.Tcev, avvio As Action, Optional ByRef avanzamenti As Integer = 0) As SoluzioneNumericaEventArgs
        ' Without a context the workers report on the thread pool, so the test thread can wait for them.
        Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        ' Set by whichever terminal event comes first (completed, Gumbel completed or failed), so
        ' one wait covers success and failure alike.
        Dim fine As New Threading.ManualResetEventSlim(False)
        Dim ultimo As SoluzioneNumericaEventArgs = Nothing
        Dim conta As Integer = 0
        AddHandler t.SoluzioneNumerica, Sub(s, e)
                                            ' Keeps only the last non-InProgress result of an
                                            ' estimate function (TipoFunzione at or above
                                            ' StimaGumbel), skipping progress reports and the
                                            ' results of plain calculations.
                                            If e.StatoRicerca <> StatoSoluzione.InProgress AndAlso e.TipoFunzione >= TipoFunzione.StimaGumbel Then ultimo = e
                                        End Sub
        ' Interlocked because the Progress handlers can run on pool threads while the test thread
        ' waits.
        AddHandler t.Progress, Sub(s, e) Threading.Interlocked.Increment(conta)
        AddHandler t.StimaCompletata, Sub(s, e) fine.Set()
        AddHandler t.StimaGumbelCompletata, Sub(s, e) fine.Set()
        AddHandler t.StimaFallita, Sub(s, e) fine.Set()
        avvio()
        ' Fails after 60 s if no terminal event was raised; the count and the result are read only
        ' after the wait.
        Assert.True(fine.Wait(60000), "la stima non si è conclusa")
        avanzamenti = conta
        Return ultimo
    End Function

    ''' <summary>Log-likelihood of the TCEV (L2 = 0 gives Gumbel with alfa = 1/T1, epsilon = T1 ln L1).</summary>
    Private Shared Function LogVerosimiglianza(x As Double(), l1 As Double, t1 As Double, l2 As Double, t2 As Double) As Double
        ' Sums, over the sample, -L1 e^(-x/T1) - L2 e^(-x/T2) plus the log of the density; with L2
        ' = 0 the T2 passed has no effect.
        Return x.Sum(Function(v) -l1 * Math.Exp(-v / t1) - l2 * Math.Exp(-v / t2) + Math.Log(l1 / t1 * Math.Exp(-v / t1) + l2 / t2 * Math.Exp(-v / t2)))
    End Function

    ''' <summary>Asserts that f is at a local maximum in p: a 2% step on each parameter lowers it.</summary>
    Private Shared Sub MassimoLocale(f As Func(Of Double(), Double), ParamArray p As Double())
        ' Each parameter is scaled by 0.98 and by 1.02 in turn, the others unchanged; each of the
        ' 2n values must be strictly lower than at p.
        Dim massimo = f(p)
        For i = 0 To p.Length - 1
            For Each passo In {0.98, 1.02}
                Dim q = CType(p.Clone(), Double())
                q(i) *= passo
                Assert.True(f(q) < massimo, $"parametro {i} x{passo}: non è un massimo")
            Next
        Next
    End Sub

    Private Shared Function FormTcev() As Form
        ' Last open window whose first control is a TcevUser; Last throws if the interface was not
        ' created.
        Return Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Controls.Count > 0 AndAlso TypeOf f.Controls(0) Is TcevUser)
    End Function

    ' ---- Jobs ----

    <Fact>
    Public Sub Serie_StatisticheAggiuntaOrdinamentoAzzeramento()
        Dim s As New TCEV.Serie()
        Dim caricata = 0
        ' Counts SerieCaricata: one LeggiArray must raise it exactly once.
        AddHandler s.SerieCaricata, Sub(o, e) caricata += 1
        s.LeggiArray(Campione30)
        Assert.Equal(1, caricata)
        Assert.Equal(30, s.NumeroDati)
        ' The 30 values sum to 1356.6, so the mean is 1356.6 / 30 = 45.22; CV = 17.7583 / 45.22 =
        ' 0.3927.
        Assert.Equal(45.22, s.Media, 9)
        Assert.Equal(17.7583472359, s.Sqm, 9)
        Assert.Equal(0.3927100229, s.CoeffVariazione, 9)
        Assert.Equal(0.3830089066, s.CoeffAsimmetria, 9)
        Assert.Equal({15.7, 78.7}, {s.Min, s.Max})
        ' Adding 100 gives 31 values and a new maximum.
        s.AddDato(100)
        Assert.Equal({31.0, 100.0}, {s.NumeroDati, s.Max})
        s.Ordina(TipoOrdinamento.Decrescente)
        Assert.Equal({100.0, 15.7}, {s.Dati.First(), s.Dati.Last()})
        s.Ordina(TipoOrdinamento.Crescente)
        Assert.Equal(15.7, s.ArrayDati(0))
        ' After a reset the series has no data and the mean is NaN rather than zero.
        s.ResetDati()
        Assert.False(s.DatiPresenti)
        Assert.True(Double.IsNaN(s.Media))
    End Sub

    <Fact>
    Public Sub Gumbel_MomentiEMassimaVerosimiglianza()
        Dim t = NuovoModello(Campione30)
        Dim r = Stima(t, Sub() t.StimaGumbel(TipoStima.Momenti))
        Assert.Equal(StatoSoluzione.Success, r.StatoRicerca)
        ' Moments give alfa = 1.28255 / 17.7583 = 0.07222 and epsilon = 45.22 - 0.5772 / alfa =
        ' 37.229.
        Assert.Equal(0.0722223742, t.Alfa, 9)
        Assert.Equal(37.2287437438, t.Epsilon, 9)
        Assert.Equal(TipoModello.Gumbel_momenti, t.TipoStimaEseguita)

        r = Stima(t, Sub() t.StimaGumbel(TipoStima.MassimaVerosimiglianza))
        Assert.True(r.SoluzioneRaggiunta)
        Assert.Equal(TipoModello.Gumbel_MV, t.TipoStimaEseguita)
        ' Gumbel written as a TCEV with L1 = e^(alfa epsilon), T1 = 1 / alfa and L2 = 0, so the
        ' same likelihood checks the maximum-likelihood fit.
        MassimoLocale(Function(p) LogVerosimiglianza(Campione30, Math.Exp(p(0) * p(1)), 1 / p(0), 0, 1), t.Alfa, t.Epsilon)
    End Sub

    <Fact>
    Public Sub Tcev_StimaAiQuattroLivelli()
        Dim t = NuovoModello(Campione30)
        Dim avanzamenti As Integer
        ' Avanzamenti is passed ByRef, so Stima writes into it the number of Progress events the
        ' level-0 run raised.
        Dim r = Stima(t, Sub() t.StimaTcevLiv0(), avanzamenti)
        Assert.Equal(StatoSoluzione.Success, r.StatoRicerca)
        Assert.True(avanzamenti > 0)
        Assert.Equal(TipoModello.TCEV_livello_0, t.TipoStimaEseguita)
        MassimoLocale(Function(p) LogVerosimiglianza(Campione30, p(0), p(1), p(2), p(3)), t.L1, t.T1, t.L2, t.T2)
        ' Ls is derived from the fitted values: Ls = L2 / L1^(1/Ts).
        Assert.Equal(t.L2 / Math.Pow(t.L1, 1 / t.Ts), t.Ls, 9)

        ' Level 1: L1 and T1 from the sample, L2 = Ls L1^(1/Ts) and T2 = Ts T1 by the regional laws.
        r = Stima(t, Sub() t.StimaTcevLiv1(0.5, 2))
        Assert.Equal(StatoSoluzione.Success, r.StatoRicerca)
        MassimoLocale(Function(p) LogVerosimiglianza(Campione30, p(0), p(1), 0.5 * Math.Sqrt(p(0)), 2 * p(1)), t.L1, t.T1)
        ' With Ts = 2, L1^(1/Ts) is the square root of L1, so L2 = 0.5 sqrt(L1).
        Assert.Equal(0.5 * Math.Sqrt(t.L1), t.L2, 0.000000001)
        Assert.Equal(2 * t.T1, t.T2)

        ' Level 2: only T1 from the sample.
        r = Stima(t, Sub() t.StimaTcevLiv2(0.5, 2, 25))
        Assert.Equal(TipoFunzione.StimaTcevLiv2, r.TipoFunzione)
        Assert.Equal(25.0, t.L1)
        ' Fixed L1 25 gives L2 = 0.5 * 25^(1/2) = 2.5.
        Assert.Equal(2.5, t.L2, 0.000000001)
        MassimoLocale(Function(p) LogVerosimiglianza(Campione30, 25, p(0), 2.5, 2 * p(0)), t.T1)

        ' Level 3: T1 = mean / eta, no sample needed.
        r = Stima(t, Sub() t.StimaTcevLiv3(0.5, 2, 25, 40))
        Assert.Equal(TipoModello.TCEV_livello_3, t.TipoStimaEseguita)
        ' A mean of 40 gives T1 = 40 / 4.5734845, about 8.746, and T2 twice that.
        Assert.Equal(40 / 4.5734845, t.T1, 0.001)
        Assert.Equal(2 * t.T1, t.T2, 9)
    End Sub

    <Fact>
    Public Sub ImmissioneDiretta_QuattroModi()
        Dim t = NuovoModello(Nothing)
        ' Alfa 0.1, epsilon 45.5: the 100-year quantile is 45.5 - 10 ln(-ln 0.99) = 45.5 + 46.0015
        ' = 91.5015.
        t.SetParametriGumbel(0.1, 45.5)
        Assert.Equal(TipoModello.Gumbel_diretta, t.TipoStimaEseguita)
        Assert.Equal(91.5014923, t.FrattileGumbel(100), 6)

        t.SetParametriStar(0.5, 2, 25, 10)
        ' Ls 0.5, Ts 2, L1 25, T1 10 give L2 = 0.5 * 25^(1/2) = 2.5 and T2 = 2 * 10 = 20.
        Assert.Equal({25.0, 10.0, 2.5, 20.0}, {t.L1, t.T1, t.L2, t.T2})
        ' Entering TCEV parameters does not count as having Gumbel ones.
        Assert.False(t.ParametriStimatiGumbel)

        t.SetParametri(25, 10, 2.5, 20)
        Assert.Equal({0.5, 2.0}, {t.Ls, t.Ts})
        Assert.Equal(TipoModello.TCEV_diretta, t.TipoStimaEseguita)

        t.SetParametriCurvaCrescita(0.5, 2, 25)
        Assert.Equal(TipoModello.TCEV_diretta_CurvaCrescita, t.TipoStimaEseguita)
        Assert.Equal(4.5734845, t.Eta, 0.0002)
        Assert.False(t.ParametriStimati)
        ' Only the growth curve is defined after this call: the full parameters are not marked as
        ' estimated and no distribution is current.
        Assert.True(t.ParametriCurvaCrescitaStimati)
        Assert.Equal(TipoDistribuzione.Nessuna, t.DistribuzioneCorrente)
    End Sub

    <Fact>
    Public Sub Calcoli_CdfTempoDiRitornoFrattileECurvaDiCrescita()
        Dim t = NuovoModello(Nothing)
        t.SetParametriGumbel(0.1, 45.5)
        ' At x = 55.5 the reduced variable is 0.1 * (55.5 - 45.5) = 1, so the CDF is exp(-e^-1).
        Assert.Equal(Math.Exp(-Math.Exp(-1)), t.CDFGumbel(55.5), 12)
        Assert.Equal(100, t.TempoDiRitornoGumbel(t.FrattileGumbel(100)), 6)

        t.SetParametriStar(0.5, 2, 25, 10)
        ' At 50: L1 e^(-50/10) = 25 e^-5 and L2 e^(-50/20) = 2.5 e^-2.5.
        Assert.Equal(Math.Exp(-25 * Math.Exp(-5) - 2.5 * Math.Exp(-2.5)), t.CDF(50), 12)
        Dim x100 = t.Frattile(100)
        Assert.Equal(111.088, x100, 0.1)
        Assert.Equal(0.99, t.CDF(x100), 0.0001)
        ' The return period is 1 / (1 - F): at the 100-year quantile F = 0.99, so T = 100.
        Assert.Equal(1 / (1 - t.CDF(x100)), t.TempoDiRitorno(x100), 9)

        ' Growth curve: eta is the mean in units of T1, KT the quantile in units of the mean.
        t.CalcoloEta()
        Assert.Equal(4.5734845, t.Eta, 0.0002)
        Dim kt = t.FattoreCrescita(100)
        ' Eta times T1 is the mean, about 45.73, so KT for 100 years is about 111.088 / 45.73 =
        ' 2.43.
        Assert.Equal(x100 / (t.Eta * t.T1), kt, 0.005)
        Assert.Equal(100, t.TempoDiRitornoKT(kt), 1.5)
        Assert.Equal(0.99, t.CDF_CurvaCrescita(kt), 0.0001)
    End Sub

    <Fact>
    Public Sub TabellaRisultati_PeriodiDiRitorno()
        Dim t = NuovoModello(Nothing)
        t.SetParametriStar(0.5, 2, 25, 10)
        Using d As New TabellaRisultati(t)
            d.Show()
            ' Nine return periods are listed; row 5 is the 100-year one, and the value and KT
            ' columns are formatted with two and three decimals.
            Assert.Equal(9, d.ListView1.Items.Count)
            Assert.Equal({"#", "Tempo di ritorno", "Valore", "Fattore di crescita"}, d.ListView1.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text))
            Dim riga = d.ListView1.Items(5)
            Assert.Equal("100", riga.SubItems(1).Text)
            Assert.Equal(t.Frattile(100).ToString("0.00"), riga.SubItems(2).Text)
            Assert.Equal(t.FattoreCrescita(100).ToString("0.000"), riga.SubItems(3).Text)
        End Using
        t.SetParametriGumbel(0.1, 45.5)
        Using d As New TabellaRisultati(t)
            d.Show()
            ' With Gumbel parameters there is no growth-factor column, so three columns remain;
            ' row 8 holds the 1000-year value.
            Assert.Equal(3, d.ListView1.Columns.Count)
            Assert.Equal(t.FrattileGumbel(1000).ToString("0.00"), d.ListView1.Items(8).SubItems(2).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ImpostazioniEDecimali_SalvateERipristinate()
        Using d As New Settings()
            d.Show()
            ' Track bar value 4 stands for precision 1E-04; setting it to 6 saves 1E-06.
            Assert.Equal(4, d.ApprossimazioneTrackBar.Value)
            Assert.Equal(10000, d.IterazioniTrackBar.Value)
            d.ApprossimazioneTrackBar.Value = 6
            ' Changing the numeric box moves the track bar with it before OK saves both.
            d.IterazioniNumericUpDown.Value = 20000
            Assert.Equal(20000, d.IterazioniTrackBar.Value)
            d.OK_Button.PerformClick()
        End Using
        Assert.Equal({0.000001, 20000.0}, {Impostazioni.approx, Impostazioni.nbMaxIter})
        Using d As New Settings()
            d.Show()
            Assert.Equal("1E-06", d.ApprossimazioneTextBox.Text)
            ' Default restores 1E-04 and 10000 in the saved settings, not only in the dialog.
            d.DefaultButton.PerformClick()
            Assert.Equal(4, d.ApprossimazioneTrackBar.Value)
        End Using
        Assert.Equal({0.0001, 10000.0}, {Impostazioni.approx, Impostazioni.nbMaxIter})

        ' The box previews the value with the chosen number of decimals: 39.783 at three, 39.8 at
        ' one.
        Using d As New Decimali(TipoCifreDecimali.Media, 39.783, Punto)
            d.Show()
            Assert.Equal("39.783", d.TextBox1.Text)
            d.NumericUpDown1.Value = 1
            Assert.Equal("39.8", d.TextBox1.Text)
            d.OK_Button.PerformClick()
        End Using
        Assert.Equal(1, Impostazioni.nbDecMedia)
        Using d As New Decimali(TipoCifreDecimali.FattoreCrescita, 2.5, Punto)
            d.Show()
            d.NumericUpDown1.Value = 5
            ' Cancel keeps KT at its default of three decimals.
            d.Cancel_Button.PerformClick()
        End Using
        Assert.Equal(3, Impostazioni.nbDecKT)
    End Sub

    <Fact>
    Public Sub Formula_DisegnaIlModelloInUso()
        Dim disegno = Function(modello As TCEV.Tcev, traccia As Action(Of Graphics, Size, TCEV.Tcev)) As Bitmap
                          Dim b As New Bitmap(480, 90)
                          Using g = Graphics.FromImage(b)
                              g.Clear(Color.White)
                              traccia(g, b.Size, modello)
                          End Using
                          Return b
                      End Function
        ' Counts strongly blue pixels (blue above 200, red below 100) as a measure of how much was
        ' drawn.
        Dim blu = Function(b As Bitmap) Enumerable.Range(0, b.Width * b.Height).Count(Function(i) b.GetPixel(i Mod b.Width, i \ b.Width).B > 200 AndAlso b.GetPixel(i Mod b.Width, i \ b.Width).R < 100)
        ' Pixel-by-pixel equality, used to show that setting parameters changes the drawing.
        Dim uguali = Function(a As Bitmap, b As Bitmap) Enumerable.Range(0, a.Width * a.Height).All(Function(i) a.GetPixel(i Mod a.Width, i \ a.Width) = b.GetPixel(i Mod a.Width, i \ a.Width))
        Dim t = NuovoModello(Nothing)
        Dim tcevVuoto = disegno(t, AddressOf TCEV.Formula.DrawTcev)
        Dim gumbelVuoto = disegno(t, AddressOf TCEV.Formula.DrawGumbel)
        ' With no parameters both formulas still draw something.
        Assert.True(blu(tcevVuoto) > 100 AndAlso blu(gumbelVuoto) > 100)
        t.SetParametriStar(0.5, 2, 25, 10)
        Assert.False(uguali(tcevVuoto, disegno(t, AddressOf TCEV.Formula.DrawTcev)))
        Assert.True(blu(disegno(t, AddressOf TCEV.Formula.DrawCurvaCrescita)) > 100)
        t.SetParametriGumbel(0.1, 45.5)
        Assert.False(uguali(gumbelVuoto, disegno(t, AddressOf TCEV.Formula.DrawGumbel)))
        ' A panel narrower than the smallest font still draws.
        Using b As New Bitmap(20, 90), g = Graphics.FromImage(b)
            TCEV.Formula.DrawTcev(g, b.Size, t)
        End Using
    End Sub

    <Fact>
    Public Sub Finestra_SerieModificaEStimaDallaInterfaccia()
        ' Opens the window; FormTcev finds it among the open forms, and Finally closes it even
        ' when an assertion fails.
        TCEV.Main.CreaInterfaccia()
        Dim f = FormTcev()
        Try
            Dim u = DirectCast(f.Controls(0), TcevUser)
            Assert.Equal("TCEV - Analisi dei valori estremi", f.Text)
            u.StatTcev.Campione.LeggiArray(Campione30)
            ' Loading the sample through the model updates the window's status bar and series
            ' page.
            Assert.Equal("Serie osservazioni caricata: 30 dati", u.ToolStripStatusLabel3.Text)
            Dim serie = u.SerieUser1
            Assert.Equal({"30", "45.220", "17.758", "15.70"}, {serie.DimTextBox.Text, serie.MediaTextBox.Text, serie.SqmTextBox.Text, serie.MinTextBox.Text})
            Assert.Equal("46.80", serie.CurrTextBox.Text)
            ' Edit the current (first) value: the statistics follow.
            serie.EditButton.PerformClick()
            serie.CurrTextBox.Text = "146.8"
            serie.ConfirmButton.PerformClick()
            Assert.Equal(146.8, u.StatTcev.Campione.Dati(0))
            ' Raising the first value by 100 raises the mean by 100 / 30 = 3.333, from 45.22 to
            ' 48.553.
            Assert.Equal("48.553", serie.MediaTextBox.Text)
            ' A repeated measurement: the second value is also 146.8, then edited again; the selected one changes.
            serie.BindingSourceDati.Position = 1
            serie.EditButton.PerformClick()
            serie.CurrTextBox.Text = "146.8"
            serie.ConfirmButton.PerformClick()
            serie.EditButton.PerformClick()
            serie.CurrTextBox.Text = "53.1"
            serie.ConfirmButton.PerformClick()
            Assert.Equal({146.8, 53.1}, {u.StatTcev.Campione.Dati(0), u.StatTcev.Campione.Dati(1)})
            Assert.Equal("48.553", serie.MediaTextBox.Text)
            ' Gumbel by moments from the toolbar; the parameters and the progress page show it.
            u.MomentiRadioButton.Checked = True
            ' The assertions just after the click expect the moments estimate already shown in the
            ' text boxes and status bar.
            u.StartToolStripButton.PerformClick()
            Assert.Equal(u.StatTcev.Alfa.ToString("0.0000", Punto), u.AlfaTextBox.Text)
            Assert.Equal("Solution found", u.Avanzamento1.MessaggioLabel.Text)
            Assert.Equal("Ultima stima valida: Gumbel metodo dei momenti", u.ToolStripStatusLabel1.Text)
            ' An add cancelled on an empty series leaves the value box empty; the data-decimals dialog still opens.
            u.TabControl1.SelectedTab = u.TabPage1
            Dim anteprima As String = Nothing
            ' Every 50 ms the timer closes each modal window, first reading the preview of the
            ' decimals dialog.
            Using tm As New Timer With {.Interval = 50, .Enabled = True}
                ' The question on resetting the estimate is closed; the dialog's preview is read, then it is cancelled.
                AddHandler tm.Tick, Sub()
                                        For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(m) m.Modal).ToList()
                                            If TypeOf d Is Decimali Then anteprima = DirectCast(d, Decimali).TextBox1.Text
                                            d.Close()
                                        Next
                                    End Sub
                ' Loading an empty array leaves the series with no values for the cancelled add.
                u.StatTcev.Campione.LeggiArray(New Double() {})
                serie.BindingNavigatorAddNewItem.PerformClick()
                serie.CancelButton.PerformClick()
                Assert.Equal("", serie.CurrTextBox.Text)
                serie.DecDatoButton.PerformClick()
            End Using
            ' The empty series gives the preview "0.00".
            Assert.Equal("0.00", anteprima)
        Finally
            f.Close()
        End Try
    End Sub

    ' ---- Rules and failure paths ----

    <Fact>
    Public Sub Regole_NaNFinoAllaStima()
        Dim t = NuovoModello(Campione30)
        Dim eventi As New List(Of SoluzioneNumericaEventArgs)
        AddHandler t.SoluzioneNumerica, Sub(s, e) eventi.Add(e)
        Assert.False(t.ParametriStimati OrElse t.ParametriStimatiGumbel OrElse t.ParametriCurvaCrescitaStimati)
        ' All nine calculations return NaN while nothing is estimated.
        For Each v In {t.CDF(50), t.TempoDiRitorno(50), t.CDFGumbel(50), t.TempoDiRitornoGumbel(50), t.FrattileGumbel(100),
                       t.CDF_CurvaCrescita(1), t.FattoreCrescita(100), t.TempoDiRitornoKT(1), t.Frattile(100)}
            Assert.True(Double.IsNaN(v))
        Next
        ' Single: the nine calls together raise exactly one SoluzioneNumerica event.
        Dim e1 = eventi.Single()
        Assert.Equal({StatoSoluzione.UndefinedParameters.ToString(), "Parametri TCEV non stimati"}, {e1.StatoRicerca.ToString(), e1.Messaggio})
        ' Reset after an estimate brings every parameter back to NaN.
        Stima(t, Sub() t.StimaGumbel(TipoStima.Momenti))
        t.Reset()
        Assert.True(Double.IsNaN(t.Alfa) AndAlso t.TipoStimaEseguita = TipoModello.Nessuna)
    End Sub

    <Fact>
    Public Sub Regole_LimitiDegliArgomenti()
        Dim t = NuovoModello(Nothing)
        Dim ultimo As SoluzioneNumericaEventArgs = Nothing
        AddHandler t.SoluzioneNumerica, Sub(s, e) ultimo = e
        t.SetParametriStar(0.5, 2, 25, 10)
        ' Return periods 1, 0.5 and 1000000 are each refused, both for the quantile and for the
        ' growth factor.
        For Each periodo In {1.0, 0.5, 1000000.0}
            Assert.True(Double.IsNaN(t.Frattile(periodo)))
            Assert.Equal(StatoSoluzione.ArgumentOutRange, ultimo.StatoRicerca)
            Assert.Equal("Tempo di ritorno non valido", ultimo.Messaggio)
            Assert.True(Double.IsNaN(t.FattoreCrescita(periodo)))
            ' FattoreCrescita reports its failure under FrattileCurvaCrescita.
            Assert.Equal(TipoFunzione.FrattileCurvaCrescita, ultimo.TipoFunzione)
        Next
        t.SetParametriGumbel(0.1, 45.5)
        ' For Gumbel a period of 1 is refused while 1.01 gives a value.
        Assert.True(Double.IsNaN(t.FrattileGumbel(1)))
        Assert.False(Double.IsNaN(t.FrattileGumbel(1.01)))
        ' eta above etaMax (ln L1 = 138) is refused.
        t.CalcoloEta(0.5, 2, 1.0E+60)
        Assert.True(Double.IsNaN(t.Eta))
        Assert.Equal({StatoSoluzione.Error.ToString(), "Errore durante l'iterazione"}, {ultimo.StatoRicerca.ToString(), ultimo.Messaggio})
        ' Precision and iteration limits outside their ranges are ignored.
        t.SetApprossimazione(0.1) : t.SetApprossimazione(1.0E-11) : t.SetMaxIterazioni(999) : t.SetMaxIterazioni(100001)
        Assert.Equal({0.0001, 10000.0}, {Impostazioni.approx, Impostazioni.nbMaxIter})
        t.SetApprossimazione(0.000001) : t.SetMaxIterazioni(1000)
        Assert.Equal({0.000001, 1000.0}, {Impostazioni.approx, Impostazioni.nbMaxIter})
    End Sub

    <Fact>
    Public Sub Fallimenti_SerieMancanteEParametriNonValidi()
        Dim t = NuovoModello(Nothing)
        ' Each estimate that reads the sample fails on an empty series; level 3 is left out as it
        ' needs none.
        For Each avvio As Action In {Sub() t.StimaTcevLiv0(), Sub() t.StimaTcevLiv1(0.5, 2), Sub() t.StimaTcevLiv2(0.5, 2, 25), Sub() t.StimaGumbel(TipoStima.Momenti)}
            Dim r = Stima(t, avvio)
            Assert.Equal({StatoSoluzione.MissingDataSeries.ToString(), "Serie di osservazioni mancante"}, {r.StatoRicerca.ToString(), r.Messaggio})
        Next
        t = NuovoModello(Campione30)
        ' A NaN regional parameter stops each level before it iterates.
        For Each avvio As Action In {Sub() t.StimaTcevLiv1(Double.NaN, 2), Sub() t.StimaTcevLiv2(0.5, 2, Double.NaN), Sub() t.StimaTcevLiv3(0.5, Double.NaN, 25, 40)}
            Dim r = Stima(t, avvio)
            Assert.Equal({StatoSoluzione.UndefinedParameters.ToString(), "Parametri non validi"}, {r.StatoRicerca.ToString(), r.Messaggio})
            Assert.Equal("Risultato stima corrente: parametro/i di input non definito/i", r.DescrizioneStatoRicerca)
        Next
    End Sub

    <Fact>
    Public Sub Fallimenti_MassimoIterazioniEAnnullamento()
        Dim t = NuovoModello(Campione40)
        Dim fallita As StimaFallitaEventArgs = Nothing
        AddHandler t.StimaFallita, Sub(s, e) fallita = e
        ' Campione40 does not converge at level 0, so the limit of 1000 is reached.
        t.SetMaxIterazioni(1000)
        Dim r = Stima(t, Sub() t.StimaTcevLiv0())
        Assert.Equal({StatoSoluzione.MaxIterReached.ToString(), "Max iterations reached"}, {r.StatoRicerca.ToString(), r.Messaggio})
        ' The result reports 1001 iterations with a limit of 1000.
        Assert.Equal(1001, r.Iterazioni)
        Assert.Equal(StatoSoluzione.MaxIterReached, fallita.Motivo)
        Assert.False(t.ParametriStimati)
        ' A failed estimate leaves no model in use.
        Assert.Equal(TipoModello.Nessuna, t.TipoStimaEseguita)

        t.SetMaxIterazioni(100000)
        ' Cancel is requested right after the start; the result must come before the 100000 limit
        ' and leave T1 NaN.
        r = Stima(t, Sub()
                         t.StimaTcevLiv0()
                         t.CancelStimaTcevLiv0()
                     End Sub)
        Assert.Equal({StatoSoluzione.Cancelled.ToString(), "Iteration cancel"}, {r.StatoRicerca.ToString(), r.Messaggio})
        Assert.True(r.Iterazioni < 100000)
        Assert.True(Double.IsNaN(t.T1))
    End Sub
End Class
