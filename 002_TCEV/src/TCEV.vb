Imports System.ComponentModel
Imports System.Windows.Forms
Imports TCEV.Enums
Imports TCEV.Utilities

''' <summary>
''' COM-visible TCEV and Gumbel model. Parameters are NaN until an estimate or a direct entry sets
''' them. The long maximum-likelihood fits run on BackgroundWorkers, and results are reported only
''' through events.
''' </summary>
<ComClass(Tcev.ClassId, Tcev.InterfaceId, Tcev.EventsId)>
Public Class Tcev

    '# Classe che implementa il modello TCEV.
    '# La distribuzione TCEV pu? essere normalizzata rispetto al parametro di scala della componente principale alfa,
    '# da qui la corrispondenza biunivoca:
    '#
    '# f(x, T1, T2, L1, L2) = f(x/alfa, alfa*T1, alfa*T2 , L1, L2) = alfa*f(alfa*x, alfa*T1, alfa*T2, L1, L2)
    '#
    '# I metodi relativi al calcolo della funzione di distribuzione cumulativa, delle dimensioni che si verificano con certo
    '# tempo di ritorno o per una certa probabilit? non possono essere normalizzati in questo modo, la ricerca numerica
    '# della soluzione sarebbe molto pi? onerosa vista la durata delle procedure.
    '#
    '# La distribuzione TCEV introduce anche una classe statistica utile per la regionalizzazione, attraverso il legame
    '# funzionale tra il parametro L2 della componente straordinaria e il parametro L1 della componente ordinaria:
    '#
    '# L2 = Ls * L1 ^ (1/ Ts)
    '#
    '# la corrispondenza biunivoca consente di affermare che il parametro L2 rappresenta la velocit? di crescita del
    '# Tempo di ritorno T2 al crescere del Tempo di ritorno T1; il parametro Ls indica invece la velocit? di crescita
    '# di tale classe di eventi al variare della velocit? di crescita degli eventi ordinari. Mentre il parametro Ls
    '# riguarda la distribuzione di frequenza degli eventi estremi stationari, il parametro Ts governa la non
    '# stazionariet? degli eventi estremi (trend).


#Region "Costanti e variabili"

    ''' <summary>
    ''' COM clients bind to these GUIDs, so changing them breaks existing registrations.
    ''' </summary>
    Public Const ClassId As String = "91d576c5-d58b-4827-9bb1-e774cb4cdf4e"
    Public Const InterfaceId As String = "7e63ec2d-e3de-4d59-94f9-00a471ef0e40"
    Public Const EventsId As String = "01bf766a-ce73-4509-adda-891be1220b32"

    'Parametro di scala dell'evento ordinario
    Private _L1 As Double
    'Tempo di ritorno medio del'evento ordinario
    Private _T1 As Double
    'Parametro di scala dell'evento straordinario
    Private _L2 As Double
    'Tempo di ritorno medio del'evento straordinario
    Private _T2 As Double
    'Parametro di scala di L2 nei confronti di L1 (se Ls=1 gli eventi ordinari e straordinari mostrano lo stesso tasso di crescita alfa)
    Private _Ls As Double
    'Parametro di scala di T2 nei confronti di T1 (per gli eventi straordinari l'aumento del Tempo di ritorno ? in proporzione Ts volte il Tempo di ritorno degli eventi ordinari)
    Private _Ts As Double
    'Parametro di scala alfa
    Private _eta As Double

    'Parametro modello di Gumbel
    Private _alfa As Double
    'Parametro di posizione della distribuzione dei valori estremi
    Private _epsilon As Double

    'Serie di osservazioni estremali
    Private WithEvents _campione As Serie

    'BckGroundWorker per le procedure lunghe che utilizzano un approccio iterativo
    Private WithEvents bwStimaGumbel As New BackgroundWorker
    Private WithEvents bwStimaTcevLiv2 As New BackgroundWorker
    Private WithEvents bwStimaTcevLiv1 As New BackgroundWorker
    Private WithEvents bwStimaTcevLiv0 As New BackgroundWorker

    'Registra il tipo di stima condotta (valida solo durante l'esecuzione)
    Private _tipoStimaEseguita As TipoModello

    'Eventi
    Public Event SoluzioneNumerica(sender As Object, e As TcevEventArgs.SoluzioneNumericaEventArgs)
    Public Event Progress(sender As Object, e As TcevEventArgs.ProgressEventArgs)

    Public Event CalcoloIniziato(sender As Object, e As EventArgs)
    Public Event StimaCompletata(sender As Object, e As TcevEventArgs.StimaCompletataEventArgs)
    Public Event StimaGumbelCompletata(semder As Object, e As TcevEventArgs.StimaGumbelCompletataEventArgs)
    Public Event StimaFallita(sender As Object, e As TcevEventArgs.StimaFallitaEventArgs)
    Public Event StimaAzzerata(sender As Object, e As EventArgs)

#End Region 'Costanti e variabili

#Region "Proprieta"

    ''' <summary>
    ''' Setting L1, Ls or Ts recomputes eta immediately. While either of the other two is still NaN,
    ''' eta stays NaN and an UndefinedParameters SoluzioneNumerica event is raised.
    ''' </summary>
    Public Property L1() As Double
        Get
            Return _L1
        End Get
        Set(value As Double)
            _L1 = value

            'Calcolo il parametro eta corrispondente
            CalcoloEta()
        End Set
    End Property

    Public ReadOnly Property T1() As Double
        Get
            Return _T1
        End Get
    End Property

    Public ReadOnly Property L2() As Double
        Get
            Return _L2
        End Get
    End Property

    Public ReadOnly Property T2() As Double
        Get
            Return _T2
        End Get
    End Property

    Public Property Ls() As Double
        Get
            Return _Ls
        End Get
        Set(value As Double)
            _Ls = value

            'Calcolo il parametro eta corrispondente
            CalcoloEta()
        End Set
    End Property

    Public Property Ts() As Double
        Get
            Return _Ts
        End Get
        Set(value As Double)
            _Ts = value

            'Calcolo il parametro eta corrispondente
            CalcoloEta()
        End Set
    End Property

    Public ReadOnly Property Eta() As Double
        Get
            Return _eta
        End Get
    End Property

    Public ReadOnly Property TipoStimaEseguita As TipoModello
        Get
            Return _tipoStimaEseguita
        End Get
    End Property

    Public ReadOnly Property DistribuzioneCorrente As TipoDistribuzione
        Get
            Select Case TipoStimaEseguita
                ' A growth-curve-only entry has no T1 or T2, so no full distribution is available.
                Case TipoModello.Nessuna, TipoModello.TCEV_diretta_CurvaCrescita
                    Return TipoDistribuzione.Nessuna
                Case TipoModello.Gumbel_diretta, TipoModello.Gumbel_momenti, TipoModello.Gumbel_MV
                    Return TipoDistribuzione.Gumbel
                Case Else
                    Return TipoDistribuzione.TCEV
            End Select
        End Get
    End Property

    Public ReadOnly Property DescrizioneStimaEseguita As String
        Get
            Dim desc As String = "Ultima stima valida: "
            Select Case _tipoStimaEseguita
                Case TipoModello.Nessuna
                    Return desc & "nessuna"
                Case TipoModello.Gumbel_momenti
                    Return desc & "Gumbel metodo dei momenti"
                Case TipoModello.Gumbel_MV
                    Return desc & "Gumbel massima verosimiglianza"
                Case TipoModello.TCEV_livello_3
                    Return desc & "TCEV terzo livello di regionalizzazione"
                Case TipoModello.TCEV_livello_2
                    Return desc & "TCEV secondo livello di regionalizzazione"
                Case TipoModello.TCEV_livello_1
                    Return desc & "TCEV primo livello di regionalizzazione"
                Case TipoModello.TCEV_livello_0
                    Return desc & "TCEV stima puntuale"
                Case TipoModello.Gumbel_diretta
                    Return desc & "Gumbel immissione diretta parametri"
                Case TipoModello.TCEV_diretta
                    Return desc & "TCEV immissione diretta parametri"
                Case TipoModello.TCEV_diretta_CurvaCrescita
                    Return desc & "TCEV immissione diretta Curva di crescita"
                Case Else
                    Return desc
            End Select
        End Get
    End Property

    ''' <summary>
    ''' NaN is the "not set" marker. Reset writes NaN to every parameter.
    ''' </summary>
    Public ReadOnly Property ParametriStimati() As Boolean
        Get
            'Ritorna True se i parametri sono stati stimati
            Return Not (Double.IsNaN(_L1) OrElse Double.IsNaN(_T1) OrElse Double.IsNaN(_L2) OrElse Double.IsNaN(_T2))
        End Get
    End Property

    Public ReadOnly Property ParametriCurvaCrescitaStimati As Boolean
        Get
            'Ritorna True se i parametri sono stati impostati
            Return Not (Double.IsNaN(_Ls) OrElse Double.IsNaN(_Ts) OrElse Double.IsNaN(_L1))
        End Get
    End Property

    Public ReadOnly Property Alfa As Double
        Get
            Return _alfa
        End Get
    End Property

    Public ReadOnly Property Epsilon As Double
        Get
            Return _epsilon
        End Get
    End Property

    Public ReadOnly Property ParametriStimatiGumbel() As Boolean
        Get
            'Ritorna True se i parametri sono stati stimati
            Return Not (Double.IsNaN(_alfa) OrElse Double.IsNaN(_epsilon))
        End Get
    End Property

    Public ReadOnly Property Campione As Serie
        Get
            Return _campione
        End Get
    End Property

    Public ReadOnly Property CalcoloInCorso As Boolean
        Get
            ' True while any of the four workers runs. The Liv0 to Liv2 starters do nothing while
            ' it is True.
            Return (bwStimaTcevLiv0.IsBusy OrElse bwStimaTcevLiv1.IsBusy OrElse bwStimaTcevLiv2.IsBusy OrElse bwStimaGumbel.IsBusy)
        End Get
    End Property

#End Region 'Proprieta

#Region "Costruttore"

    Public Sub New()
        'Invoco una reset totale dei parametri per evitare comportamenti indesiderati post inizializzazione
        Reset()
        'Creo una serie di dati vuota
        _campione = New Serie
    End Sub

#End Region 'Costruttore

#Region "Metodi Pubblici"

#Region "Funzioni Gumbel"

    'Funzione di distribuzione cumulativa Gumbel
    Public Function CDFGumbel(x As Double) As Double
        If ParametriStimatiGumbel() Then
            Return Math.Exp(-Math.Exp(-Alfa * (x - Epsilon)))
        Else
            Return Double.NaN
        End If
    End Function

    'Tempo di ritorno Gumbel
    Public Function TempoDiRitornoGumbel(x As Double) As Double
        Dim cdf As Double = CDFGumbel(x)
        If Double.IsNaN(cdf) Then
            Return Double.NaN
        Else
            ' cdf = 0.99 gives 100; cdf = 1 gives +Infinity.
            Return 1 / (1 - cdf)
        End If
    End Function

    'Frattile Gumbel
    Public Function FrattileGumbel(T As Double) As Double

        ' The formula needs T > 1: T = 1 divides by zero, and T < 1 takes the log of a negative
        ' number.
        If Not ParametriStimatiGumbel Or Not IsValidT(T) Then Return Double.NaN

        ' For T = 100: ln(100/99) = 0.01005, and its log is −4.600, so x = ε + 4.600/α.
        Return Epsilon - 1 / Alfa * Math.Log(Math.Log(T / (T - 1)))
    End Function

    'Forza una stima con il modello di Gumbel
    Public Sub SetParametriGumbel(alfa As Double, epsilon As Double)
        If Double.IsNaN(alfa) OrElse Double.IsNaN(epsilon) Then Exit Sub

        'Azzero eventuali stime
        Reset()
        'Imposto i parametri immessi dall'utente
        _alfa = alfa
        _epsilon = epsilon
        'Se l'operazione ? andata a buon fine registro la procedura come immissione diretta dei parametri
        If ParametriStimatiGumbel Then _tipoStimaEseguita = TipoModello.Gumbel_diretta
    End Sub

#End Region 'Funzioni Gumbel

#Region "Funzioni TCEV"

    'Funzione di distribuzione cumulativa TCEV
    Public Function CDF(x As Double) As Double
        If ParametriStimati Then
            ' F(x) = exp(−L1·e^(−x/T1) − L2·e^(−x/T2)). T1 and T2 must be nonzero.
            Return Math.Exp(-_L1 * Math.Exp(-x / _T1) - _L2 * Math.Exp(-x / _T2))
        Else
            Return Double.NaN
        End If
    End Function

    'Tempo di ritorno TCEV
    Public Function TempoDiRitorno(x As Double) As Double
        Dim cdfNotExceeding As Double = CDF(x)
        If Double.IsNaN(cdfNotExceeding) Then
            Return Double.NaN
        Else
            ' Same conversion as the Gumbel return period: 1/(1 − F).
            Return 1 / (1 - cdfNotExceeding)
        End If
    End Function

    'Frattile TCEV (per il calcolo del frattile ? utilizzato il Metodo della bisezione)
    Public Function Frattile(T As Double) As Double
        If Not ParametriStimati Then
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.FrattileTcev, Double.NaN, 0, False, StatoSoluzione.UndefinedParameters, Double.NaN, My.Resources.ParametriTcevNonStimati))
            Return Double.NaN
        End If

        If Not IsValidT(T) Then
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.FrattileTcev, Double.NaN, 0, False, StatoSoluzione.ArgumentOutRange, Double.NaN, My.Resources.TempoDiRitornoNonValido))
            Return Double.NaN
        End If

        'Probabilit? cumulata
        Dim pnon As Double = (T - 1) / T

        ' Bisection bracket [0, 1e6]. The root must lie inside it with CDF(0) < pnon for the sign
        ' test to narrow onto it. After n halvings the width is 1e6/2^n, about 9.3e-4 after 30.
        Dim xSx As Double = 0
        Dim xDx As Double = 1000000
        Dim xMedio As Double = (xSx + xDx) / 2

        Dim iter As Integer = 0

        Do
            iter += 1

            xMedio = (xSx + xDx) / 2
            If (CDF(xSx) - pnon) * (CDF(xMedio) - pnon) < 0 Then
                xDx = xMedio
            Else
                xSx = xMedio
            End If

            xMedio = (xSx + xDx) / 2

        Loop Until Math.Abs(CDF(xMedio) - pnon) < My.Settings.approx OrElse iter > My.Settings.nbMaxIter

        'Verifico il raggiungimento del numero massimo di iterazioni
        If iter > My.Settings.nbMaxIter Then
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.FrattileTcev, CDF(xMedio) - pnon, iter, False, StatoSoluzione.MaxIterReached, CDF(xMedio), My.Resources.RaggiunteMaxIterazioni))
            Return Double.NaN
        Else
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.FrattileTcev, CDF(xMedio) - pnon, iter, True, StatoSoluzione.Success, CDF(xMedio), My.Resources.SoluzioneRaggiunta))
            Return xMedio
        End If

    End Function

#End Region 'Funzioni TCEV

#Region "Linee segnalatrici"

    ''' <summary>
    ''' Assigns through the setters in the order Ls, Ts, L1. After a Reset, the first two
    ''' assignments each raise an UndefinedParameters event, and eta is final only after L1.
    ''' </summary>
    Public Sub CalcoloEta(ls As Double, ts As Double, l1 As Double)
        Me.Ls = ls
        Me.Ts = ts
        Me.L1 = l1
    End Sub

    'Funzione per il calcolo del parametro di scala della curva di crescita alfa, noti Ts, Ls, L1
    Public Sub CalcoloEta()
        'Verifico che siano impostati i parametri necessari al calcolo
        If Double.IsNaN(_Ls) OrElse Double.IsNaN(_Ts) OrElse Double.IsNaN(_L1) Then
            _eta = Double.NaN
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.Eta, Double.NaN, 0, False, StatoSoluzione.UndefinedParameters, Double.NaN, My.Resources.ParametriNonValidi))
            Exit Sub
        End If

        Dim etaCalc As Double = 0

        'sommo 21 termini della serie
        For x = 1 To 21
            ' Term j is (−1)^j · Ls^j / j! · Γ(j/Ts). Γ comes from Exp(LnGamma), which needs a
            ' positive argument, so Ts must be positive. The sum stops after 21 terms.
            etaCalc += Math.Pow(-1, x) * Math.Pow(_Ls, x) / CDbl(Fattoriale(x)) * Math.Exp(LnGamma(x / _Ts))
        Next

        ' eta = ln L1 + Euler's constant − series. A negative L1 makes the log NaN and is rejected
        ' below. L1 = 0 gives −Infinity, which is neither NaN nor above etaMax, so it is stored.
        etaCalc = Math.Log(_L1) + 0.5772156649015329 - etaCalc

        If Double.IsNaN(etaCalc) OrElse etaCalc > My.Settings.etaMax Then
            _eta = Double.NaN
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.Eta, Double.NaN, 0, False, StatoSoluzione.Error, Double.NaN, My.Resources.ErroreIterazione))
            Exit Sub
        End If

        _eta = etaCalc
    End Sub

    'Funzione di crescita
    Public Function CDF_CurvaCrescita(ls As Double, ts As Double, l1 As Double, x1 As Double) As Double
        Me.Ls = ls
        Me.Ts = ts
        Me.L1 = l1

        Return CDF_CurvaCrescita(x1)
    End Function

    'Funzione di crescita
    Public Function CDF_CurvaCrescita(x1 As Double) As Double
        'Verifico che siano impostati i parametri necessari al calcolo
        If Double.IsNaN(_Ls) OrElse Double.IsNaN(_Ts) OrElse Double.IsNaN(_L1) Then Return Double.NaN

        If Double.IsNaN(_eta) Then
            Return Double.NaN
        Else
            ' L2 is rebuilt from the regional law Ls·L1^(1/Ts), and x1 is scaled by eta, so only
            ' Ls, Ts, L1 and eta are needed, not T1.
            Return Math.Exp(-_L1 * Math.Exp(-_eta * x1) - Ls * Math.Pow(L1, 1 / Ts) * Math.Exp(-_eta * x1 / Ts))
        End If
    End Function

    Public Function FattoreCrescita(ls As Double, ts As Double, l1 As Double, T As Double) As Double
        Me.Ls = ls
        Me.Ts = ts
        Me.L1 = l1

        Return FattoreCrescita(T)
    End Function

    Public Function FattoreCrescita(T As Double) As Double
        'Verifico che siano impostati i parametri necessari al calcolo
        If Double.IsNaN(_Ls) OrElse Double.IsNaN(_Ts) OrElse Double.IsNaN(_L1) Then Return Double.NaN

        If Not IsValidT(T) Then
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.FrattileCurvaCrescita, Double.NaN, 0, False, StatoSoluzione.ArgumentOutRange, Double.NaN, My.Resources.TempoDiRitornoNonValido))
            Return Double.NaN
        End If

        'Probabilit? cumulata
        Dim pnon As Double = (T - 1) / T

        ' Bracket [0, 100] in the normalised growth variable, not in observed units.
        Dim xSx As Double = 0
        Dim xDx As Double = 100
        Dim xMedio As Double = (xSx + xDx) / 2

        Dim iter As Integer = 0

        Do
            iter += 1

            xMedio = (xSx + xDx) / 2

            ' A NaN growth CDF, for example an unset eta, makes every comparison false, so the
            ' bracket would only move right. It is reported as Error instead.
            If Double.IsNaN(CDF_CurvaCrescita(xSx)) Or Double.IsNaN(CDF_CurvaCrescita(xMedio)) Then
                RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.FrattileCurvaCrescita, Double.NaN, iter, False, StatoSoluzione.Error, Double.NaN, My.Resources.ErroreIterazione))
                Return Double.NaN
            End If

            If (CDF_CurvaCrescita(xSx) - pnon) * (CDF_CurvaCrescita(xMedio) - pnon) < 0 Then
                xDx = xMedio
            Else
                xSx = xMedio
            End If

            xMedio = (xSx + xDx) / 2

        Loop Until Math.Abs(CDF_CurvaCrescita(xMedio) - pnon) < My.Settings.approx OrElse iter > My.Settings.nbMaxIter

        'Verifico il raggiungimento del numero massimo di iterazioni
        If iter > My.Settings.nbMaxIter Then
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.FrattileCurvaCrescita, CDF_CurvaCrescita(xMedio) - pnon, iter, False, StatoSoluzione.MaxIterReached, CDF_CurvaCrescita(xMedio), My.Resources.RaggiunteMaxIterazioni))
            Return Double.NaN
        Else
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.FrattileCurvaCrescita, CDF_CurvaCrescita(xMedio) - pnon, iter, True, StatoSoluzione.Success, CDF_CurvaCrescita(xMedio), My.Resources.SoluzioneRaggiunta))
            Return xMedio
        End If
    End Function

    'Tempo di ritorno dalla curva di crescita
    Public Function TempoDiRitornoKT(x As Double) As Double
        Dim cdfNotExceeding As Double = CDF_CurvaCrescita(x)
        If Double.IsNaN(cdfNotExceeding) Then
            Return Double.NaN
        Else
            Return 1 / (1 - cdfNotExceeding)
        End If
    End Function

#End Region 'Linee segnalatrici

#Region "Immissione diretta parametri"

    'Forza una stima con il modello TCEV
    Public Sub SetParametriStar(ls As Double, ts As Double, l1 As Double, t1 As Double)
        If Double.IsNaN(ls) OrElse
           Double.IsNaN(ts) OrElse
           Double.IsNaN(l1) OrElse
           Double.IsNaN(t1) _
        Then
            Exit Sub
        End If

        'Azzero eventuali stime
        Reset()
        'Imposto i parametri immessi dall'utente
        _Ls = ls
        _Ts = ts
        _L1 = l1
        _T1 = t1
        ' Derived through the regional laws. Ls 0.5, Ts 2, L1 25 and T1 10 give L2 = 0.5·√25 = 2.5
        ' and T2 = 20.
        _T2 = _Ts * _T1
        _L2 = _Ls * Math.Pow(_L1, 1 / _Ts)

        'Se l'operazione ? andata a buon fine registro la procedura come immissione diretta dei parametri
        If ParametriStimati Then _tipoStimaEseguita = TipoModello.TCEV_diretta
    End Sub

    'Forza una stima con il modello TCEV
    Public Sub SetParametri(l1 As Double, t1 As Double, l2 As Double, t2 As Double)
        If Double.IsNaN(l1) OrElse Double.IsNaN(t1) OrElse Double.IsNaN(l2) OrElse Double.IsNaN(t2) Then Exit Sub

        'Azzero eventuali stime
        Reset()
        'Imposto i parametri immessi dall'utente
        _L1 = l1
        _T1 = t1
        _L2 = l2
        _T2 = t2
        ' Inverse of SetParametriStar: L1 25, T1 10, L2 2.5, T2 20 give Ts 2 and Ls 0.5. T1 = 0
        ' makes Ts infinite.
        _Ts = _T2 / _T1
        _Ls = _L2 / Math.Pow(_L1, 1 / _Ts)

        'Se l'operazione ? andata a buon fine registro la procedura come immissione diretta dei parametri
        If ParametriStimati Then _tipoStimaEseguita = TipoModello.TCEV_diretta
    End Sub

    Public Sub SetParametriCurvaCrescita(ls As Double, ts As Double, l1 As Double)
        If Double.IsNaN(ls) OrElse Double.IsNaN(ts) OrElse Double.IsNaN(l1) Then Exit Sub

        'Azzero eventuali stime
        Reset()
        'Imposto i parametri immessi dall'utente
        CalcoloEta(ls, ts, l1)

        ' Recorded even when eta came out NaN. T1 and T2 stay NaN, so ParametriStimati stays
        ' False.
        _tipoStimaEseguita = TipoModello.TCEV_diretta_CurvaCrescita
    End Sub

#End Region 'Immissione diretta parametri

#Region "Stima modello Gumbel"

    Public Sub StimaGumbel(tipo As TipoStima)
        'Verifica un calcolo gi? in esecuzione
        If tipo = TipoStima.MassimaVerosimiglianza AndAlso CalcoloInCorso Then Exit Sub

        RaiseEvent CalcoloIniziato(Me, EventArgs.Empty)

        'Verifico la presenza di dati di osservazione
        If Campione.DatiPresenti Then
            'Elimino eventuali risultati sistema precedentemente
            Reset()
            If tipo = TipoStima.Momenti Then
                ' 1.28255 and 0.45 are the Gumbel moment relations α = π/(√6·σ) and ε = μ −
                ' 0.45·σ. For mean 50 and σ 10: α = 0.128255, ε = 45.5. An Sqm of 0 makes α
                ' +Infinity.
                _alfa = 1.28255 / Campione.Sqm
                _epsilon = Campione.Media - 0.45 * Campione.Sqm
                _tipoStimaEseguita = TipoModello.Gumbel_momenti
                RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaGumbel, 0, 0, True, StatoSoluzione.Success, _alfa, My.Resources.SoluzioneRaggiunta))
                RaiseEvent StimaGumbelCompletata(Me, New TcevEventArgs.StimaGumbelCompletataEventArgs(_alfa, _epsilon))
            Else
                'Lancio l'iterazione su un thread BackgroundWorker
                bwStimaGumbel.WorkerReportsProgress = True
                bwStimaGumbel.WorkerSupportsCancellation = True
                bwStimaGumbel.RunWorkerAsync()
            End If
        Else
            'Non ? possibile eseguire la stima

            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaGumbel, Double.NaN, 0, False, StatoSoluzione.MissingDataSeries, Double.NaN, My.Resources.SerieMancante))
            RaiseEvent StimaFallita(Me, New TcevEventArgs.StimaFallitaEventArgs(StatoSoluzione.MissingDataSeries))
        End If
    End Sub

    Public Sub CancelStimaGumbel()
        If bwStimaGumbel.IsBusy AndAlso Not bwStimaGumbel.CancellationPending Then
            bwStimaGumbel.CancelAsync()
        End If
    End Sub

    Private Sub bwStimaGumbel_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwStimaGumbel.DoWork
        '# Metodo iterativo per la soluzione dei parametri da dare in pasto alle funzioni di Gumbel
        '# Stima dei parametri di Gumbel con il metodo della massima verosimiglianza (Maximum-likelihood estimate for Gumbel's method).
        '#
        '# Il metodo si basa sul fatto che la stima del parametro di forma alfa pu? essere fatta numericamente.
        '# Rigirando la formula del parametro alfa in funzione del parametro e delle sue stesse sommatorie si impone alfa = f(alfa)
        '# In sostanza si lancia un calcolo iterativo nella soglia di approssimazione scelta inserendo a passi successivi in input
        '# alla funzione diversi parametri alfa al fine di restituire un valore dello stesso parametro alfa con cui tendere alla
        '# convergenza del sistema di equazioni. I due vlori alfa vengono confrontati e quando la differenza ? inferiore rispetto
        '# ad un valore soglia approssimazione, ? raggiunta la convergenza, trovando quindi i parametri per cui il sistema di
        '# equazioni da risolvere ? soddisfatto.

        'Numero iterazioni
        Dim nbIter As Integer = 0
        'Parametri a confronto
        Dim alfaProv, alfaPrec, SomaN, SomaD As Double
        'Oggetto con cui determinare l'evoluzione dell'iterazione
        Dim stato As New StatoRicerca(My.Settings.approx)
        'Argomenti da restituire al termine del BackGroundWorker
        Dim results As TcevEventArgs.SoluzioneNumericaEventArgs

        'Imposto il parametro alfa iniziale
        alfaProv = 1.28255 / _campione.Sqm

        Do
            'Imposto il valore di ni
            nbIter += 1

            'Parto da un valore di alfa generato dalla chiusura dell'iterazione precedente
            alfaPrec = alfaProv

            'Inizializzo le sommatorie
            alfaProv = 0
            SomaN = 0
            SomaD = 0

            'Sommatoria a denominatore e a numeratore della seconda terna
            For Each val As Double In _campione.Dati
                SomaN += val * Math.Exp(-alfaPrec * val)
                SomaD += Math.Exp(-alfaPrec * val)
            Next

            'Ricostruisco il parametro
            alfaProv = 1 / (_campione.Media - SomaN / SomaD)

            ' Must run on the first iteration, before any stato(...) call. Progress first fires at
            ' iteration 5.
            If nbIter = 1 Then stato.SetStatoIniziale(Math.Abs(alfaPrec - alfaProv))

            'Endo the event with a percentual analysis, specialy for high number of iteration
            If GeneraEventoAvanzamento(nbIter) Then
                results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaGumbel, Math.Abs(alfaPrec - alfaProv), nbIter, False, StatoSoluzione.InProgress, alfaProv, My.Resources.IterazioneInEsecuzione)
                bwStimaGumbel.ReportProgress(stato(Math.Abs(alfaPrec - alfaProv)), results)
            End If

        Loop Until Math.Abs(alfaPrec - alfaProv) < My.Settings.approx OrElse nbIter > My.Settings.nbMaxIter OrElse bwStimaGumbel.CancellationPending

        'Riporto risultati calcoli
        _alfa = alfaProv
        ' ε = (1/α)·ln(n / Σ e^(−αx)), using the sum from the final pass.
        _epsilon = 1 / alfaProv * Math.Log(_campione.NumeroDati / SomaD)

        'Imposto lo stato di uscita
        If nbIter > My.Settings.nbMaxIter Then
            results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaGumbel, Math.Abs(alfaPrec - alfaProv), nbIter, False, StatoSoluzione.MaxIterReached, alfaProv, My.Resources.RaggiunteMaxIterazioni)
        ElseIf bwStimaGumbel.CancellationPending Then
            results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaGumbel, Math.Abs(alfaPrec - alfaProv), nbIter, False, StatoSoluzione.Cancelled, alfaProv, My.Resources.IterazioneAnnullata)
        Else
            results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaGumbel, Math.Abs(alfaPrec - alfaProv), nbIter, True, StatoSoluzione.Success, alfaProv, My.Resources.SoluzioneRaggiunta)
            ' The estimate type is recorded only on convergence. Cancelled or capped runs leave it
            ' at Nessuna.
            _tipoStimaEseguita = TipoModello.Gumbel_MV
        End If

        ' RunWorkerCompleted reads this as the final status and raises the completion or failure
        ' event.
        e.Result = results

    End Sub

#End Region 'Stima modello Gumbel

#Region "Stima modello TCEV"

    'Calcolo il modello TCEV a terzo livello di regionalizzazione
    Public Sub StimaTcevLiv3(ls As Double, ts As Double, l1 As Double, media As Double)

        RaiseEvent CalcoloIniziato(Me, EventArgs.Empty)

        'Verifico la validita dei parametri e dlel'input
        If Double.IsNaN(ls) OrElse Double.IsNaN(ts) OrElse Double.IsNaN(l1) OrElse Double.IsNaN(media) Then
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv3, Double.NaN, 0, False, StatoSoluzione.UndefinedParameters, Double.NaN, My.Resources.ParametriNonValidi))
            RaiseEvent StimaFallita(Me, New TcevEventArgs.StimaFallitaEventArgs(StatoSoluzione.UndefinedParameters))
            Exit Sub
        End If

        'Elimino eventuali risultati sistema precedentemente
        Reset()

        ' Writes the fields directly so the setters do not raise one eta event per assignment.
        ' CalcoloEta then runs once with all three values set.
        _Ls = ls
        _Ts = ts
        _L1 = l1

        CalcoloEta()

        If Not Double.IsNaN(Eta) Then
            ' T1 = media / eta: media 40 and eta 4 give T1 = 10 and, with Ts 2, T2 = 20.
            _T1 = media / Eta
            _T2 = _Ts * _T1
            _L2 = _Ls * Math.Pow(_L1, 1 / _Ts)
            _tipoStimaEseguita = TipoModello.TCEV_livello_3
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv3, 0, 0, True, StatoSoluzione.Success, _T1, My.Resources.SoluzioneRaggiunta))
            RaiseEvent StimaCompletata(Me, New TcevEventArgs.StimaCompletataEventArgs(TipoFunzione.StimaTcevLiv3, _Ls, _Ts, _L1, _T1, _L2, _T2))
        Else
            RaiseEvent StimaFallita(Me, New TcevEventArgs.StimaFallitaEventArgs(StatoSoluzione.Error))
        End If
    End Sub

    'Calcolo il modello TCEV a secondo livello di regionalizzazione
    Public Sub StimaTcevLiv2(ls As Double, ts As Double, l1 As Double)

        If CalcoloInCorso Then Exit Sub

        RaiseEvent CalcoloIniziato(Me, EventArgs.Empty)

        'Verifico la presenza dei parametri necessari al calcolo
        If Double.IsNaN(ls) OrElse Double.IsNaN(ts) OrElse Double.IsNaN(l1) Then
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv2, Double.NaN, 0, False, StatoSoluzione.UndefinedParameters, Double.NaN, My.Resources.ParametriNonValidi))
            RaiseEvent StimaFallita(Me, New TcevEventArgs.StimaFallitaEventArgs(StatoSoluzione.UndefinedParameters))
            Exit Sub
        End If

        'Verifico la presenza di dati di osservazione
        If _campione.DatiPresenti Then
            'Elimino eventuali risultati sistema precedentemente
            Reset()

            ' Must come after Reset, which sets these to NaN. They go straight to the fields so no
            ' eta events fire, and the worker reads them without checking them again.
            _Ls = ls
            _Ts = ts
            _L1 = l1

            bwStimaTcevLiv2.WorkerReportsProgress = True
            bwStimaTcevLiv2.WorkerSupportsCancellation = True
            bwStimaTcevLiv2.RunWorkerAsync()
        Else
            'Non ? possibile eseguire la stima
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv2, Double.NaN, 0, False, StatoSoluzione.MissingDataSeries, Double.NaN, My.Resources.SerieMancante))
            RaiseEvent StimaFallita(Me, New TcevEventArgs.StimaFallitaEventArgs(StatoSoluzione.MissingDataSeries))
        End If

    End Sub

    Public Sub CancelStimaTcevLiv2()
        If bwStimaTcevLiv2.IsBusy AndAlso Not bwStimaTcevLiv2.CancellationPending Then
            bwStimaTcevLiv2.CancelAsync()
        End If
    End Sub

    Private Sub bwStimaTcevLiv2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwStimaTcevLiv2.DoWork
        '# Metodo iterativo per la stima del parametro T1 noti a priori Ls, Ts e L1
        '# (L2 = Ls*L1^(1/Ts), T2 = Ts*T1).
        '#
        '# Ad ogni iterazione il parametro T1 viene ricalcolato come:
        '#     T1 = (A+B)/(C+D+E+F)
        '# e il valore di partenza dell'iterazione successiva ? la media con il valore dell'iterazione precedente.

        'Variabili
        Dim sommaA, sommaB, sommaC, sommaD, sommaE, sommaF, expT1, expT2, delta, t1Corr, l2Corr, t2Corr, t1Bak, errore As Double
        Dim t1Prec As Double = 0
        Dim iter As Integer = 0
        Dim stato As New StatoRicerca(My.Settings.approx)
        Dim results As TcevEventArgs.SoluzioneNumericaEventArgs

        'Parametro di scala
        Dim beta As Double = 1.28255 / _campione.Sqm
        'Valore iniziale di T1
        t1Corr = 1 / beta

        Do
            iter += 1

            'Parametri della componente straordinaria
            l2Corr = _Ls * Math.Pow(_L1, 1 / _Ts)
            t2Corr = _Ts * t1Corr

            'Inizializzo le sommatorie
            sommaA = 0
            sommaB = 0
            sommaC = 0
            sommaD = 0
            sommaE = 0
            sommaF = 0

            For Each xi In _campione.Dati
                expT1 = Math.Exp(-xi / t1Corr)
                expT2 = Math.Exp(-xi / t2Corr)
                'Denominatore
                delta = _L1 / t1Corr * expT1 + l2Corr / t2Corr * expT2
                sommaA += xi * expT1 / delta
                sommaB += l2Corr / (_Ts ^ 2 * _L1) * (xi * expT2 / delta)
                sommaC += expT1 / delta
                sommaD += l2Corr / (_Ts * _L1) * (expT2 / delta)
                sommaE += xi * expT1
                sommaF += l2Corr / (_Ts * _L1) * (xi * expT2)
            Next

            'Nuovo valore di T1
            t1Corr = (sommaA + sommaB) / (sommaC + sommaD + sommaE + sommaF)

            ' These fields are written on the worker thread on every iteration. While
            ' CalcoloInCorso is True, the public properties return intermediate values. On failure
            ' or cancellation, RunWorkerCompleted sets them back to NaN.
            _T1 = t1Corr
            _L2 = _Ls * Math.Pow(_L1, 1 / _Ts)
            _T2 = _Ts * _T1

            'Calcolo soluzione
            errore = VerificaLiv2()

            'Abilito la detezione dell'andamento dell'iterazione in relazione al numero della stessa
            If iter = 1 Then stato.SetStatoIniziale(errore)

            'Abilito l'evento al progredire dell'analisi
            If GeneraEventoAvanzamento(iter) Then
                results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv2, errore, iter, False, StatoSoluzione.InProgress, t1Corr, My.Resources.IterazioneInEsecuzione)
                bwStimaTcevLiv2.ReportProgress(stato(errore), results)
            End If

            'Media con il valore dell'iterazione precedente
            t1Bak = t1Prec
            t1Prec = t1Corr
            ' Next start value is the mean of the previous and current computed T1. On the first
            ' pass t1Prec is 0, so a computed 8 becomes a start of 4.
            t1Corr = t1Bak + (t1Corr - t1Bak) / 2

        Loop Until errore < My.Settings.approx OrElse iter > My.Settings.nbMaxIter OrElse bwStimaTcevLiv2.CancellationPending

        If iter > My.Settings.nbMaxIter Then
            results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv2, errore, iter, False, StatoSoluzione.MaxIterReached, t1Corr, My.Resources.RaggiunteMaxIterazioni)
        ElseIf bwStimaTcevLiv2.CancellationPending Then
            results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv2, errore, iter, False, StatoSoluzione.Cancelled, t1Corr, My.Resources.IterazioneAnnullata)
        Else
            results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv2, errore, iter, True, StatoSoluzione.Success, t1Corr, My.Resources.SoluzioneRaggiunta)
            _tipoStimaEseguita = TipoModello.TCEV_livello_2
        End If

        e.Result = results

    End Sub

    Private Function VerificaLiv2() As Double
        Dim sommaA, sommaB, sommaC, sommaD, sommaE, sommaF As Double
        Dim delta, expT1, expT2 As Double

        For Each xi In _campione.Dati
            expT1 = Math.Exp(-xi / _T1)
            expT2 = Math.Exp(-xi / _T2)
            'Denominatore della funzione
            delta = _L1 / _T1 * expT1 + _L2 / _T2 * expT2
            sommaA += xi * expT1 / delta
            sommaB += _L2 / (_Ts ^ 2 * _L1) * (xi * expT2 / delta)
            sommaC += expT1 / delta
            sommaD += _L2 / (_Ts * _L1) * (expT2 / delta)
            sommaE += xi * expT1
            sommaF += _L2 / (_Ts * _L1) * (xi * expT2)
        Next

        ' Residual |T1 − f(T1)| for the same update used in the worker, evaluated at the stored,
        ' undamped T1.
        Return Math.Abs(_T1 - (sommaA + sommaB) / (sommaC + sommaD + sommaE + sommaF))
    End Function

    Public Sub StimaTcevLiv1(ls As Double, ts As Double)

        If CalcoloInCorso Then Exit Sub

        RaiseEvent CalcoloIniziato(Me, EventArgs.Empty)

        'Verifico la presenza dei parametri necessari al calcolo
        If Double.IsNaN(ls) OrElse Double.IsNaN(ts) Then
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv1, Double.NaN, 0, False, StatoSoluzione.UndefinedParameters, Double.NaN, My.Resources.ParametriNonValidi))
            RaiseEvent StimaFallita(Me, New TcevEventArgs.StimaFallitaEventArgs(StatoSoluzione.UndefinedParameters))
            Exit Sub
        End If

        'Verifico la presenza di dati di osservazione
        If _campione.DatiPresenti() Then

            'Elimino eventuali risultati sistema precedentemente
            Reset()

            ' Same order as in StimaTcevLiv2: Reset first, then direct field writes. L1 is left
            ' NaN because the worker estimates it.
            _Ls = ls
            _Ts = ts

            bwStimaTcevLiv1.WorkerReportsProgress = True
            bwStimaTcevLiv1.WorkerSupportsCancellation = True
            bwStimaTcevLiv1.RunWorkerAsync()

        Else
            'Non ? possibile eseguire la stima
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv1, Double.NaN, 0, False, StatoSoluzione.MissingDataSeries, Double.NaN, My.Resources.SerieMancante))
            RaiseEvent StimaFallita(Me, New TcevEventArgs.StimaFallitaEventArgs(StatoSoluzione.MissingDataSeries))
        End If

    End Sub

    Public Sub CancelStimaTcevLiv1()
        If bwStimaTcevLiv1.IsBusy AndAlso Not bwStimaTcevLiv1.CancellationPending Then
            bwStimaTcevLiv1.CancelAsync()
        End If
    End Sub

    Private Sub bwStimaTcevLiv1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwStimaTcevLiv1.DoWork
        '# Metodo iterativo per la soluzione dei parametri L1, L2, T1 e T2 noti a priori Ls e Ts
        '#
        '# L2 e T2 sono calcolati a partire da L1 e T1 (leggi regionali):
        '#     L2 = Ls*L1^(1/Ts), T2 = Ts*T1
        '# Ad ogni iterazione si ricalcolano in sequenza:
        '# -> T1 = (A+B)/(C+D+E+F)
        '# -> L1 = L1/T1*(G+H)/(I+J)

        'Soluzione equazione per iterazione
        Dim sommaN1 As Double = 0
        Dim sommaN2 As Double = 0
        Dim sommaD1 As Double = 0
        Dim sommaD2 As Double = 0
        Dim sommaD3 As Double = 0
        Dim sommaD4 As Double = 0
        Dim sommaN3, sommaN4, sommaD5, sommaD6, delta, aBak, l2Corr, t2Corr, errore As Double
        Dim iter As Integer = 0
        Dim stato As New StatoRicerca(My.Settings.approx)
        Dim results As TcevEventArgs.SoluzioneNumericaEventArgs

        'Calcolo parametro di scala
        'Parametro di scala
        Dim beta As Double = 1.28255 / _campione.Sqm
        'Parametro di Posizione
        Dim mu As Double = _campione.Media - 0.45 * _campione.Sqm

        'Valore iniziale di T1
        Dim bmin As Double = 1 / beta
        'Valore iniziale di L1
        Dim mumin As Double = Math.Exp(beta * mu)

        Do
            'Imposto il conteggio iterazioni
            iter += 1

            ' l2Corr and t2Corr come from the previous iteration's L1 and T1 and stay fixed for
            ' both passes below. The L1 pass already uses the new bmin.
            l2Corr = _Ls * Math.Pow(mumin, 1 / _Ts)
            t2Corr = _Ts * bmin

            'parametro aBak
            aBak = l2Corr / (mumin * _Ts ^ 2)

            ' The L1 sums, unlike the T1 sums, are cleared at the top of each iteration.
            sommaN3 = 0
            sommaN4 = 0
            sommaD5 = 0
            sommaD6 = 0

            'Sommatorie per il calcolo di T1
            For Each xi In _campione.Dati
                'Denominatore
                delta = mumin / bmin * Math.Exp(-xi / bmin) + l2Corr / t2Corr * Math.Exp(-xi / t2Corr)

                sommaN1 += xi * Math.Exp(-xi / bmin) / delta
                sommaN2 += aBak * (xi * Math.Exp(-xi / t2Corr)) / delta
                sommaD1 += Math.Exp(-xi / bmin) / delta
                sommaD2 += aBak * _Ts * Math.Exp(-xi / t2Corr) / delta
                sommaD3 += xi * Math.Exp(-xi / bmin)
                sommaD4 += aBak * _Ts * xi * Math.Exp(-xi / t2Corr)
            Next

            'Imposto T1
            bmin = (sommaN1 + sommaN2) / (sommaD1 + sommaD2 + sommaD3 + sommaD4)

            ' Clearing the T1 sums here, after their use, is what makes the next iteration start
            ' them at zero. They are declared outside the loop and are not cleared at its top.
            sommaN1 = 0
            sommaN2 = 0
            sommaD1 = 0
            sommaD2 = 0
            sommaD3 = 0
            sommaD4 = 0

            'Sommatorie per il calcolo di L1
            For Each xi In _campione.Dati
                'Denominatore
                delta = mumin / bmin * Math.Exp(-xi / bmin) + l2Corr / t2Corr * Math.Exp(-xi / t2Corr)

                sommaN3 += Math.Exp(-xi / bmin) / delta
                sommaN4 += aBak * Math.Exp(-xi / t2Corr) / delta
                sommaD5 += Math.Exp(-xi / bmin)
                sommaD6 += aBak * _Ts * Math.Exp(-xi / t2Corr)
            Next

            'Imposto L1
            mumin = mumin / bmin * (sommaN3 + sommaN4) / (sommaD5 + sommaD6)

            _L1 = mumin
            _T1 = bmin

            _T2 = _Ts * _T1
            _L2 = _Ls * Math.Pow(_L1, 1 / _Ts)

            'Calcolo soluzione
            errore = VerificaLiv1()

            'Abilito la detezione dell'andamento dell'iterazione in relazione al numero della stessa
            If iter = 1 Then stato.SetStatoIniziale(errore)

            'Abilito l'evento al progredire dell'analisi
            If GeneraEventoAvanzamento(iter) Then
                results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv1, errore, iter, False, StatoSoluzione.InProgress, bmin, My.Resources.IterazioneInEsecuzione)
                bwStimaTcevLiv1.ReportProgress(stato(errore), results)
            End If

        Loop Until errore < My.Settings.approx OrElse iter > My.Settings.nbMaxIter OrElse bwStimaTcevLiv1.CancellationPending

        If iter > My.Settings.nbMaxIter Then
            results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv1, errore, iter, False, StatoSoluzione.MaxIterReached, bmin, My.Resources.RaggiunteMaxIterazioni)
        ElseIf bwStimaTcevLiv1.CancellationPending Then
            results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv1, errore, iter, False, StatoSoluzione.Cancelled, bmin, My.Resources.IterazioneAnnullata)
        Else
            results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv1, errore, iter, True, StatoSoluzione.Success, bmin, My.Resources.SoluzioneRaggiunta)
            _tipoStimaEseguita = TipoModello.TCEV_livello_1
        End If

        e.Result = results

    End Sub

    Private Function VerificaLiv1() As Double

        'Parametro aBak aggiornato alla verifica di L1 e T1
        Dim aBak As Double = _L2 / (_L1 * _Ts ^ 2)

        'Creo la serie di variabili
        Dim SomaN1 As Double = 0
        Dim SomaN2 As Double = 0
        Dim SomaD1 As Double = 0
        Dim SomaD2 As Double = 0
        Dim SomaN3 As Double = 0
        Dim SomaN4 As Double = 0
        Dim SomaD3 As Double = 0
        Dim SomaD4 As Double = 0
        Dim SomaD5 As Double = 0
        Dim SomaD6 As Double = 0
        Dim delta As Double
        Dim epsilon2 As Double

        For Each xi In _campione.Dati
            'Denominatore della sommatoria
            delta = _L1 / _T1 * Math.Exp(-xi / _T1) + _L2 / _T2 * Math.Exp(-xi / _T2)

            'Sommatorie per la verifica di L1
            SomaN1 += Math.Exp(-xi / _T1) / delta
            SomaN2 += aBak * Math.Exp(-xi / _T2) / delta
            SomaD1 += Math.Exp(-xi / _T1)
            SomaD2 += aBak * _Ts * Math.Exp(-xi / _T2)

            'Sommatorie per la verifica di T1
            SomaN3 += xi * Math.Exp(-xi / _T1) / delta
            SomaN4 += aBak * (xi * Math.Exp(-xi / _T2)) / delta
            SomaD3 += Math.Exp(-xi / _T1) / delta
            SomaD4 += aBak * _Ts * Math.Exp(-xi / _T2) / delta
            SomaD5 += xi * Math.Exp(-xi / _T1)
            SomaD6 += aBak * _Ts * xi * Math.Exp(-xi / _T2)
        Next

        'Calcolo gli scarti su L1 e T1
        Dim epsilon1 As Double = _L1 - _L1 / _T1 * (SomaN1 + SomaN2) / (SomaD1 + SomaD2)
        epsilon2 = _T1 - (SomaN3 + SomaN4) / (SomaD3 + SomaD4 + SomaD5 + SomaD6)

        'Ritorno il parametro corrente (uso modulo)
        Return Math.Max(Math.Abs(epsilon1), Math.Abs(epsilon2))
    End Function

    Public Sub StimaTcevLiv0()

        If CalcoloInCorso Then Exit Sub

        RaiseEvent CalcoloIniziato(Me, EventArgs.Empty)

        'Verifico la presenza di dati di osservazione
        If _campione.DatiPresenti Then
            'Elimino eventuali risultati sistema precedentemente
            Reset()
            'Lancio l'iterazione su un thread BackgroundWorker
            bwStimaTcevLiv0.WorkerReportsProgress = True
            bwStimaTcevLiv0.WorkerSupportsCancellation = True
            bwStimaTcevLiv0.RunWorkerAsync()
        Else
            'Non ? possibile eseguire la stima
            RaiseEvent SoluzioneNumerica(Me, New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv0, Double.NaN, 0, False, StatoSoluzione.MissingDataSeries, Double.NaN, My.Resources.SerieMancante))
            RaiseEvent StimaFallita(Me, New TcevEventArgs.StimaFallitaEventArgs(StatoSoluzione.MissingDataSeries))
        End If

    End Sub

    Public Sub CancelStimaTcevLiv0()
        If bwStimaTcevLiv0.IsBusy AndAlso Not bwStimaTcevLiv0.CancellationPending Then
            bwStimaTcevLiv0.CancelAsync()
        End If
    End Sub

    Private Sub bwStimaTcevLiv0_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwStimaTcevLiv0.DoWork
        '# Metodo iterativo per la stima puntuale dei parametri L1, L2, T1 e T2 della TCEV.
        '#
        '# Ad ogni iterazione si ricalcolano in sequenza T1, T2, L1 e L2 mantenendo fissi gli altri parametri,
        '# fino a quando le equazioni di verosimiglianza risultano soddisfatte.

        Dim somma1, somma2, somma3, delta, errore As Double
        Dim ni As Integer = 0
        Dim stato As New StatoRicerca(My.Settings.approx)
        Dim results As TcevEventArgs.SoluzioneNumericaEventArgs

        'Calcolo parametro di scala
        'Parametro di scala
        Dim beta As Double = 1.28255 / _campione.Sqm
        'Parametro di Posizione
        Dim mu As Double = _campione.Media - 0.45 * _campione.Sqm

        'Valori iniziali dei parametri
        Dim t1Corr As Double = 1 / beta
        Dim l1Corr As Double = Math.Exp(beta * mu)
        ' Starting guesses for the extraordinary component are set as multiples of the Gumbel
        ' start values.
        Dim t2Corr As Double = t1Corr * 2
        Dim l2Corr As Double = l1Corr / 20

        'Lancio l'analisi iterativa
        Do
            'Imposto il conteggio iterazioni
            ni += 1

            'Calcolo di T1
            somma1 = 0
            somma2 = 0
            somma3 = 0
            For Each xi In _campione.Dati
                delta = l1Corr / t1Corr * Math.Exp(-xi / t1Corr) + l2Corr / t2Corr * Math.Exp(-xi / t2Corr)
                somma1 += xi * Math.Exp(-xi / t1Corr) / delta
                somma2 += xi * Math.Exp(-xi / t1Corr)
                somma3 += Math.Exp(-xi / t1Corr) / delta
            Next
            ' Each update uses values already changed in this pass: T2 uses the new T1, L1 the new
            ' T1 and T2, L2 all three. Changing the order changes the iteration path.
            t1Corr = somma1 / (somma2 + somma3)

            'Calcolo di T2
            somma1 = 0
            somma2 = 0
            somma3 = 0
            For Each xi In _campione.Dati
                delta = l1Corr / t1Corr * Math.Exp(-xi / t1Corr) + l2Corr / t2Corr * Math.Exp(-xi / t2Corr)
                somma1 += xi * Math.Exp(-xi / t2Corr) / delta
                somma2 += xi * Math.Exp(-xi / t2Corr)
                somma3 += Math.Exp(-xi / t2Corr) / delta
            Next
            t2Corr = somma1 / (somma2 + somma3)

            'Calcolo di L1
            somma1 = 0
            somma2 = 0
            For Each xi In _campione.Dati
                delta = l1Corr / t1Corr * Math.Exp(-xi / t1Corr) + l2Corr / t2Corr * Math.Exp(-xi / t2Corr)
                somma1 += Math.Exp(-xi / t1Corr) / delta
                somma2 += Math.Exp(-xi / t1Corr)
            Next
            l1Corr = l1Corr / t1Corr * somma1 / somma2

            'Calcolo di L2
            somma1 = 0
            somma2 = 0
            For Each xi In _campione.Dati
                delta = l1Corr / t1Corr * Math.Exp(-xi / t1Corr) + l2Corr / t2Corr * Math.Exp(-xi / t2Corr)
                somma1 += Math.Exp(-xi / t2Corr) / delta
                somma2 += Math.Exp(-xi / t2Corr)
            Next
            l2Corr = l2Corr / t2Corr * somma1 / somma2

            _T1 = t1Corr
            _L1 = l1Corr
            _T2 = t2Corr
            _L2 = l2Corr

            'Calcolo soluzione
            errore = VerificaLiv0()

            'Abilito la detezione dell'andamento dell'iterazione in relazione al numero della stessa
            If ni = 1 Then stato.SetStatoIniziale(errore)

            'Abilito l'evento al progredire dell'analisi
            If GeneraEventoAvanzamento(ni) Then
                results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv0, errore, ni, False, StatoSoluzione.InProgress, t1Corr, My.Resources.IterazioneInEsecuzione)
                bwStimaTcevLiv0.ReportProgress(stato(errore), results)
            End If

        Loop Until errore < My.Settings.approx OrElse ni > My.Settings.nbMaxIter OrElse bwStimaTcevLiv0.CancellationPending

        If ni > My.Settings.nbMaxIter Then
            results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv0, errore, ni, False, StatoSoluzione.MaxIterReached, t1Corr, My.Resources.RaggiunteMaxIterazioni)
        ElseIf bwStimaTcevLiv0.CancellationPending Then
            results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv0, errore, ni, False, StatoSoluzione.Cancelled, t1Corr, My.Resources.IterazioneAnnullata)
        Else
            'Calcolo parametri a corredo delle stime di L1 e T1
            _Ts = _T2 / _T1
            _Ls = _L2 / Math.Pow(_L1, 1 / _Ts)
            results = New TcevEventArgs.SoluzioneNumericaEventArgs(TipoFunzione.StimaTcevLiv0, errore, ni, True, StatoSoluzione.Success, t1Corr, My.Resources.SoluzioneRaggiunta)
            _tipoStimaEseguita = TipoModello.TCEV_livello_0
        End If

        e.Result = results

    End Sub

    Private Function VerificaLiv0() As Double
        ' Verifica numerica delle equazioni di verosimiglianza del sistema

        'Creo la serie di variabili
        Dim SomaN1 As Double = 0
        Dim SomaD1 As Double = 0
        Dim SomaX1 As Double = 0
        Dim SomaN3 As Double = 0
        Dim SomaX2 As Double = 0
        Dim SomaN4 As Double = 0
        Dim SomaN2 As Double = 0
        Dim SomaD2 As Double = 0
        Dim delta As Double

        'Aggrego le funzioni
        For Each xi In _campione.Dati
            '# Denominatore
            delta = _L1 / _T1 * Math.Exp(-xi / _T1) + _L2 / _T2 * Math.Exp(-xi / _T2)

            SomaN1 += Math.Exp(-xi / _T1) / delta
            SomaD1 += Math.Exp(-xi / _T1)
            SomaX1 += xi * Math.Exp(-xi / _T1)
            SomaN3 += (1 - xi / _T1) * Math.Exp(-xi / _T1) / delta
            SomaX2 += xi * Math.Exp(-xi / _T2)
            SomaN4 += (1 - xi / _T2) * Math.Exp(-xi / _T2) / delta
            SomaN2 += Math.Exp(-xi / _T2) / delta
            SomaD2 += Math.Exp(-xi / _T2)
        Next

        'Equazione rispetto a L1
        Dim errore1 As Double = 1 / _T1 * SomaN1 - SomaD1
        'Equazione rispetto a T1
        Dim errore2 As Double = -_L1 / _T1 ^ 2 * (SomaX1 + SomaN3)
        'Equazione rispetto a T2
        Dim errore3 As Double = -_L2 / _T2 ^ 2 * (SomaX2 + SomaN4)
        'Equazione rispetto a L2
        Dim errore4 As Double = 1 / _T2 * SomaN2 - SomaD2

        ' Returns the largest absolute residual of the likelihood equations checked here. The loop
        ' stops when it drops below approx.
        Return Math.Max(Math.Max(Math.Abs(errore1), Math.Abs(errore4)), Math.Max(Math.Abs(errore2), Math.Abs(errore3)))
    End Function

#End Region 'Stime modello TCEV

#Region "Gestione eventi background"

    'Al progresso dei calcoli spediti sul multitasker si provvede a gestire l'evento d'avanzamento
    Private Sub bwStima_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bwStimaTcevLiv0.ProgressChanged, bwStimaTcevLiv1.ProgressChanged, bwStimaTcevLiv2.ProgressChanged, bwStimaGumbel.ProgressChanged
        'Lancio gli eventi
        RaiseEvent SoluzioneNumerica(Me, DirectCast(e.UserState, TcevEventArgs.SoluzioneNumericaEventArgs))
        ' Runs on the thread that started the worker. UserState is the SoluzioneNumericaEventArgs
        ' built inside DoWork.
        RaiseEvent Progress(Me, New TcevEventArgs.ProgressEventArgs(e.ProgressPercentage))
    End Sub

    'Al completamento della stima si provvede a gestire l'evento conlcusivo della stima
    Private Sub bwStima_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwStimaTcevLiv0.RunWorkerCompleted, bwStimaTcevLiv1.RunWorkerCompleted, bwStimaTcevLiv2.RunWorkerCompleted, bwStimaGumbel.RunWorkerCompleted
        Dim results As TcevEventArgs.SoluzioneNumericaEventArgs
        Dim funzione As TipoFunzione

        ' Maps the finished worker to its function type. This is the only source of the type when
        ' DoWork threw and there is no Result.
        If sender Is bwStimaTcevLiv0 Then
            funzione = TipoFunzione.StimaTcevLiv0
        ElseIf sender Is bwStimaTcevLiv1 Then
            funzione = TipoFunzione.StimaTcevLiv1
        ElseIf sender Is bwStimaTcevLiv2 Then
            funzione = TipoFunzione.StimaTcevLiv2
        ElseIf sender Is bwStimaGumbel Then
            funzione = TipoFunzione.StimaGumbel
        End If

        'Riporto le informazioni sullo stato della soluzione so trattarsi di un progress change event
        If e.Error IsNot Nothing Then
            'There was an error during the operation.
            Dim msg As String = String.Format("{0}: {1}", My.Resources.ErroreIterazione, e.Error.Message)
            results = New TcevEventArgs.SoluzioneNumericaEventArgs(funzione, Double.NaN, -1, False, StatoSoluzione.Error, Double.NaN, msg)
        Else
            ' Result is read only when Error is Nothing, because BackgroundWorker throws on Result
            ' access after DoWork raised an exception. For the same reason, the function type for
            ' the error message is taken from sender above.
            results = DirectCast(e.Result, TcevEventArgs.SoluzioneNumericaEventArgs)
        End If

        'Riporto le informazioni sullo stato della soluzione
        RaiseEvent SoluzioneNumerica(Me, results)

        'Verifico che la soluzione abbia avuto il successo atteso e in caso positivo lancio un messaggio altrimente eseguo un
        'reset delle informazioni memorizzate e lancio l'evento che notifica al chiamante l'impossibilit? ad ottenere
        'correttamente la soluzione del sistema dall'iterazione
        If results.StatoRicerca = StatoSoluzione.Success AndAlso results.SoluzioneRaggiunta Then
            'L'analisi dei risultati ha avuto successo
            If results.TipoFunzione = TipoFunzione.StimaGumbel Then
                RaiseEvent StimaGumbelCompletata(Me, New TcevEventArgs.StimaGumbelCompletataEventArgs(_alfa, _epsilon))
            Else
                RaiseEvent StimaCompletata(Me, New TcevEventArgs.StimaCompletataEventArgs(results.TipoFunzione, _Ls, _Ts, _L1, _T1, _L2, _T2))
            End If
        Else
            'Azzero i parametri calcolati in caso di risultati non validi
            If results.TipoFunzione = TipoFunzione.StimaGumbel Then
                ' On failure or cancellation, only the model being estimated is cleared. Both
                ' resets also set the estimate type to Nessuna and raise StimaAzzerata.
                ResetParametriGumbel()
            Else
                ResetParametriTcev()
            End If
            RaiseEvent StimaFallita(Me, New TcevEventArgs.StimaFallitaEventArgs(results.StatoRicerca))
        End If

    End Sub

#End Region 'Gestione eventi background

#End Region 'Metodi pubblici

#Region "Metodi privati"

    Private Function GeneraEventoAvanzamento(c As Integer) As Boolean

        ' Fires every 5 iterations up to 100, every 50 up to 1000, every 500 up to 10000, every
        ' 5000 up to 100000, and never beyond. For example, 1500 fires because 1500 Mod 500 = 0.
        If c <= 100 AndAlso c Mod 5 = 0 Then
            Return True
        ElseIf c <= 1000 AndAlso c Mod 50 = 0 Then
            Return True
        ElseIf c <= 10000 AndAlso c Mod 500 = 0 Then
            Return True
        ElseIf c <= 100000 AndAlso c Mod 5000 = 0 Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' ln Γ(x) in Lanczos form with a shift of 7. x must be positive, or the log of the series is
    ''' taken on a non-positive value.
    ''' </summary>
    Private Function LnGamma(x As Double) As Double
        Dim gamm As Double() = New Double(8) {}
        gamm(0) = 0.999999999999518
        gamm(1) = 676.520368121884
        gamm(2) = -1259.13921672229
        gamm(3) = 771.323428775767
        gamm(4) = -176.615029149839
        gamm(5) = 12.5073432400906
        gamm(6) = -0.138571033129653
        gamm(7) = 0.00000993493711393075
        gamm(8) = 0.000000165947018740846

        Dim area As Double = Math.Log(Math.Sqrt(2 * Math.PI))

        Dim psi As Double = 0.0
        Dim r As Double = x + 7
        For i = 8 To 1 Step -1
            psi += gamm(i) / r
            r -= 1
        Next
        psi += gamm(0)
        psi = Math.Log(psi) + area - (x + 6.5) + (x - 0.5) * Math.Log(x + 6.5)

        Return psi

    End Function

    ''' <summary>
    ''' Returns Decimal because 21!, about 5.1e19, is larger than the Long maximum of about 9.2e18.
    ''' Decimal still holds 27! (about 1.09e28) but not 28!, so the series in CalcoloEta cannot grow
    ''' past 27 terms. Zero and negative x return 1.
    ''' </summary>
    Private Function Fattoriale(x As Integer) As Decimal
        If x > 0 Then Return x * Fattoriale(x - 1)

        Return 1
    End Function

    Private Function IsValidT(T As Double) As Boolean
        ' Bounds come from user settings. T = 0 is rejected even if Tmin allows it.
        If T < My.Settings.Tmin Then Return False
        If T > My.Settings.Tmax Then Return False
        If T = 0 Then Return False
        Return True
    End Function

#Region "Gestione parametri"

    'Azzera e precedenti calcoli per qualsiasi modello di stima, ? preferibile utilizzare un azzeramento selettivo (consente un utilizzo lineare e parsimonioso della memoria)
    Public Sub Reset()
        ' Raises StimaAzzerata twice, once from each reset.
        ResetParametriTcev()
        ResetParametriGumbel()
    End Sub

    'Azzera i precedenti calcoli per il modello TCEV
    Private Sub ResetParametriTcev()
        _tipoStimaEseguita = TipoModello.Nessuna
        _L1 = Double.NaN
        _T1 = Double.NaN
        _L2 = Double.NaN
        _T2 = Double.NaN
        _Ts = Double.NaN
        _Ls = Double.NaN
        _eta = Double.NaN
        RaiseEvent StimaAzzerata(Me, EventArgs.Empty)
    End Sub

    'Azzera i precedenti calcoli per il modello di Gumbel
    Private Sub ResetParametriGumbel()
        _tipoStimaEseguita = TipoModello.Nessuna
        _alfa = Double.NaN
        _epsilon = Double.NaN
        RaiseEvent StimaAzzerata(Me, EventArgs.Empty)
    End Sub

#End Region 'Gestione parametri

#Region "Utilit?"

    ''' <summary>
    ''' 3 gives "0.000"; 0 gives "0.".
    ''' </summary>
    Friend Shared Function StringaFormato(numeroDecimali As Integer) As String
        Return "0." & New String("0"c, numeroDecimali)
    End Function

    Friend Shared Function DescrizioneStatoSoluzione(value As StatoSoluzione) As String
        Dim desc As String = "Risultato stima corrente: "
        Select Case value
            Case StatoSoluzione.ArgumentOutRange
                Return desc & "argomento oltre i limiti consentiti"
            Case StatoSoluzione.Cancelled
                Return desc & "calcolo annullato dall'utente"
            Case StatoSoluzione.Error
                Return desc & "errore generico nel calcolo"
            Case StatoSoluzione.InProgress
                Return desc & "calcolo in corso..."
            Case StatoSoluzione.MaxIterReached
                Return desc & "numero massimo di iterazioni raggiunto"
            Case StatoSoluzione.MissingDataSeries
                Return desc & "campione di osservazioni mancante"
            Case StatoSoluzione.Success
                Return desc & "calcolo completato con successo"
            Case StatoSoluzione.UndefinedParameters
                Return desc & "parametro/i di input non definito/i"
            Case Else
                Return desc
        End Select
    End Function

#End Region 'Utilit?

#End Region 'Metodi privati

#Region "Root Calc"

    Private Sub _campione_SerieCaricata(sender As Object, e As EventArgs) Handles _campione.SerieCaricata

        ' Asks only when some estimate is present. Answering No keeps parameters fitted to the
        ' previous series.
        If ParametriStimati() OrElse ParametriStimatiGumbel() Then
            If MessageBox.Show("Azzerare le elaborazioni in memoria?", "Conferma azzeramento calcoli", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                Reset()
            End If
        End If

    End Sub

    Public Sub SetApprossimazione(value As Double)
        ' Accepted range is 1e-10 to 0.01. Other values are ignored silently and nothing is saved.
        If value <= 0.01 AndAlso value >= 1E-10 Then
            My.Settings.approx = value
            My.Settings.Save()
        End If
    End Sub

    Public Sub SetMaxIterazioni(value As Integer)
        ' Accepted range is 1000 to 100000. The upper limit matches the last progress tier in
        ' GeneraEventoAvanzamento.
        If value <= 100000 AndAlso value >= 1000 Then
            My.Settings.nbMaxIter = value
            My.Settings.Save()
        End If
    End Sub

#End Region 'Root Calc

End Class
