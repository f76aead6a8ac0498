' Computes flood hydrographs at the current closing section for every return period and shows them
' as a chart, a table and a printable report. Load_Dati fills the text boxes from the shared
' Bacino model and Legge_Pioggia, Save_Dati writes them back, and Calcolo then runs ONDA_PIENA
' once per return period into Mat and calls Graphic. ONDA_PIENA sums a gamma-shaped unit response,
' built with Gamma and with parameters K and n that Nash or Mc_Sparran can estimate, under a
' constant rainfall lasting Tc. The Skip flag keeps Save_Dati from writing while the form is still
' loading.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports Geostru.Report
Imports System.Windows.Forms

Friend Class Form_OndaPiena
	''' <summary>
	''' True only while the form loads; Save_Dati returns at once while it is set, so events raised
	''' by setting combo indexes during load cannot overwrite the model with half-filled text boxes.
	''' </summary>
	Private Skip As Boolean
	''' <summary>
	''' One hydrograph per return period, indexed from 1 like Legge_Pioggia and DatiGen.tr; element
	''' 0 stays unused, so UBound(Mat) = 0 means no curve has been computed.
	''' </summary>
	Dim Mat() As OndaPiena
	''' <summary>
	''' Work buffers that ONDA_PIENA resizes and fills for one return period at a time; Calcolo
	''' copies them into Mat before the next call reuses them.
	''' </summary>
	Dim t() As Single
	Dim Q() As Single
	''' <summary>
	''' Section index copied from SezCorrente by Load_Dati and Calcolo; Save_Dati reads it for area,
	''' Tc and Cd, so it relies on one of those having run first.
	''' </summary>
	Dim Jsez As Short
	Const P As String = "0.00"

	Private Sub Command1_Click()

	End Sub

    ''' <summary>
    ''' Rebuilds the chart from scratch on each call, with one line series per entry of Mat (x =
    ''' time, y = discharge). It returns with an empty chart area when Mat has no curves or the
    ''' first curve has no points.
    ''' </summary>
    Public Sub Graphic()
        Dim k As Integer
        Dim b As Integer
        Dim io As Short
        Dim Nseries As Short
        Dim a As Short
        Dim Serie As DataVisualization.Charting.Series
        Dim fnt As Font = New Font("", 10, FontStyle.Bold) 'Tipo di carattere usato ai titoli
        Dim MSChartlegend As DataVisualization.Charting.Legend
        Dim MSChartareas As DataVisualization.Charting.ChartArea

        MSChart1.Series.Clear()
        MSChart1.ChartAreas.Clear()
        MSChart1.Legends.Clear()
        MSChartareas = New DataVisualization.Charting.ChartArea
        MSChart1.ChartAreas.Add(MSChartareas)

        MSChart1.ChartAreas.Item(0).AxisX.LabelStyle.Format = "0.0" 'I formattatori sono come in Visual Basic,
        ' per le date abbiamo messo "dd-MMM-yyyy" o "M/d/yy h:mm" eg
        MSChart1.Titles.Clear()

        'ASSE Y
        MSChartareas.AxisY.Title = Lr(50354, "") & " [m?/s]" 'Carica il Titolo da ASSE Y
        MSChartareas.AxisY.TitleFont = fnt 'Tipo di carattere degli assi
        'ASSE X
        MSChartareas.AxisX.Title = Lr(50504, "") 'Carica il Titolo da ASSE X
        MSChartareas.AxisX.TitleFont = fnt
        'Legenda
        MSChartlegend = New DataVisualization.Charting.Legend("")
        MSChart1.Legends.Add(MSChartlegend)

        'Ciclo di controllo numero serie NRec = numero serie,

        a = UBound(Mat)

        If a = 0 Then Exit Sub

        If UBound(Mat(1).Q) = 0 Then Exit Sub

        'Ciclo creazione Serie'
        'UBOUND(Mat.Q, 1) numero di coppie di dati X,Y per curva
        For b = 1 To UBound(Mat) 'Ciclo per curva
            Serie = New DataVisualization.Charting.Series
            'Punti della SERIE

            Serie.Name = b.ToString
            Serie.ChartType = DataVisualization.Charting.SeriesChartType.Line
            io = (2 * (b) - 1)
            Nseries = io + 1
            For k = 1 To UBound(Mat(b).t)
                Serie.Points.AddXY(Mat(b).t(k), Mat(b).Q(k))
            Next k

            MSChart1.Series.Add(Serie)
        Next

        MSChart1.Titles.Add(Lr(50505, ""))
        MSChart1.Titles.Item(0).Font = fnt

        ' Series were added in order b = 1, 2, …, so Series(b - 1) is curve b and gets the return
        ' period of Legge_Pioggia(b).
        For b = 1 To UBound(Mat) 'Ciclo per curva
            MSChart1.Series(b - 1).LegendText = "Tr=" & Legge_Pioggia(b).TempoRitorno
        Next
    End Sub
	
	Private Sub CmbSezione_Click()
		
	End Sub
	
	Private Sub CmbTR_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles CmbTR.SelectedIndexChanged
		AggiornaValoriTabella()
	End Sub
	
	''' <summary>
	''' Refreshes everything for the return period picked in CmbTR: it shows that period's rainfall
	''' law, saves the inputs, recomputes all curves and lists the selected curve in FG2. k is
	''' SelectedIndex + 1 because the return-period arrays start at 1. Under On Error Resume Next, a
	''' failure reading Mat(k) leaves J at 0, which gives 20 blank rows.
	''' </summary>
	Private Sub AggiornaValoriTabella()
		On Error Resume Next
		Dim J As Short
		Dim k As Integer
		k = CmbTR.SelectedIndex + 1
		Framelegge.Text = Lr(5230, "") & " " & Legge_Pioggia(k).TempoRitorno & " [anni]"
		If k < 0 Then Exit Sub
		If k <> -1 Then
			TxtLeggeA.Text = Legge_Pioggia(k).a
			TxtLeggeN.Text = Legge_Pioggia(k).n
		End If
		Save_Dati()
		Calcolo()
		' With no points the grid keeps 20 empty rows; otherwise row 0 is the header and rows 1..J
		' hold the points, so J = 121 gives 122 rows.
		J = UBound(Mat(k).Q)
		If J = 0 Then
			FG2.Rows.Count = 20
		Else
			FG2.Rows.Count = J + 1
		End If
		' Column 2 is blanked first so that a shorter curve leaves no stale discharges from a
		' previous one.
		Dim K2 As Integer
		For K2 = 1 To FG2.Rows.Count - 1
			FG2(K2, 2) = ""
		Next K2
        For J2 As Short = 1 To J
            FG2(J2, 1) = Format(Mat(k).t(J2), "0.00")
            FG2(J2, 2) = Format(Mat(k).Q(J2), "0.00")
        Next J2
	End Sub
	
	''' <summary>
	''' Estimates K and n from the section's geometry with the chosen method and shows them with two
	''' decimals; the area comes from TxtSEZA in km². Any index other than 0 or 1 leaves both at 0.
	''' The values are only displayed here; Save_Dati stores them later.
	''' </summary>
	Private Sub CmpParametri_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles CmpParametri.SelectedIndexChanged
		Dim AA As Single
		Dim Ib As Single
		Dim Pm As Single
		Dim LL As Single
		Dim K As Single
		Dim N As Single

        Pm = ValR(TxtSEZA.Text)
		Select Case CmpParametri.SelectedIndex
			Case 0 'nash
				Ib = Bacino(1).SezioniChiusura(SezCorrente).PendenzaBacino
                ' Nash takes the length in kilometres, so the stored length is divided by 1000.
                AA = Bacino(1).SezioniChiusura(SezCorrente).LunghezzaAstaPrincipale / 1000
                Nash(Pm, Ib, AA, K, N)
			Case 1 'Sparran e Cenedella
				LL = Bacino(1).SezioniChiusura(SezCorrente).Pendenza_MediaFiume
				Mc_Sparran(Pm, LL, K, N)
		End Select
		TXTN.Text = CStr(Format(N, "0.00"))
		TXTK.Text = CStr(Format(K, "0.00"))
	End Sub
	

	''' <summary>
	''' Order matters here. Mat is reset so later code can take its UBound, and Skip is raised
	''' before any index change. Step and Tmax then get their defaults and Load_Dati fills the
	''' boxes. Only after that does selecting the first return period trigger the first computation
	''' through AggiornaValoriTabella.
	''' </summary>
	Private Sub FRM_ONDAPIENA_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
		Dim jj As Short
		Dim a As Short
		SSTab1.Dock = DockStyle.Fill
		ReDim Mat(0)
		SSTab1.SelectedIndex = 0
		Skip = True
		TranslateForm(Me)
		Translate_ContextMenu(mnufile)
		Translate_ContextMenu(mnumodifica)
		Finestra_Onda_Piena = True

        With Me.FG2
            SetFGridProperties(FG2, True)
            ' The designer leaves the grid with no columns; time and discharge go in 1 and 2.
            FG2.Cols.Count = 3

            Me.FG2(0, 1) = Lr(50504, "")
            Me.FG2(0, 2) = "Q [m³/s]"
            SetFGridColWidth(FG2, False, 2, False, True, 0)
        End With

        With Me.CmbTR
            .Items.Clear()
            For a = 1 To UBound(Bacino(1).DatiGen.tr)
                .Items.Add(CStr(Bacino(1).DatiGen.tr(a).Valore))
            Next
        End With
        Me.Text = Me.Text & " " & vbTab & Bacino(1).SezioniChiusura(SezCorrente).Nome
        With Bacino(1).SezioniChiusura(SezCorrente).Idrogramma
            ' The default step is a tenth of Tc, falling back to 1 when Tc is 0; with Tc = 30 the
            ' step becomes 3.
            If .PassoCalcolo = 0 Then .PassoCalcolo = Bacino(1).SezioniChiusura(SezCorrente).Tc / 10
            If .PassoCalcolo = 0 Then .PassoCalcolo = 1
            If .TempoMax = 0 Then .TempoMax = 60
        End With
        LblSezione.Text = Bacino(1).SezioniChiusura(SezCorrente).Nome
        Load_Dati()
        ' Selecting index 0 raises CmbTR_SelectedIndexChanged; Save_Dati is still skipped at that
        ' point, so the first curves come from the stored values.
        If CmbTR.Items.Count > 0 Then
            CmbTR.SelectedIndex = 0
        End If
        Skip = False
		
	End Sub
	
	''' <summary>
	''' Copies the section's stored data into the text boxes, with the area converted from m² to km²
	''' (2 500 000 m² shows as 2.5). Any error shows a message and execution continues with the next
	''' statement.
	''' </summary>
	Sub Load_Dati()
		
		On Error GoTo L0
		Dim J As Integer
		Dim PP As Integer
		
		Jsez = SezCorrente 'Sezione corrente
		' Before CmbTR has a selection, SelectedIndex is -1, so PP is 0 and the check below still
		' passes.
		PP = CmbTR.SelectedIndex + 1 'Periodo di ritorno scelto
		With Bacino(1).SezioniChiusura(Jsez)
			TxtPasso.Text = Format(.Idrogramma.PassoCalcolo, "0.00")
			TxtTmax.Text = Format(.Idrogramma.TempoMax, "0.00")
			TxtSEZA.Text = Format(Bacino(1).SezioniChiusura(Jsez).AreaBacino / 1000000, "0.00")
			TxtSEZTC.Text = Format(Bacino(1).SezioniChiusura(Jsez).Tc, "0.00")
			' A coefficient of 0 or below is replaced by 1, both here and in Save_Dati.
			If Bacino(1).Coeficientedeflusso.Cd <= 0 Then Bacino(1).Coeficientedeflusso.Cd = 1
			TxtSEZCD.Text = Format(Bacino(1).Coeficientedeflusso.Cd, "0.00")
			If PP >= 0 Then
				TxtLeggeA.Text = Legge_Pioggia(PP).a
				TxtLeggeN.Text = Legge_Pioggia(PP).n
			End If
			' Changing the index here raises CmpParametri_SelectedIndexChanged, which puts freshly
			' estimated values in TXTK and TXTN; the stored K and n then replace them, once stored.
			CmpParametri.SelectedIndex = .Idrogramma.MetodoCalcoloParametri
			If .Idrogramma.K <> 0 Or .Idrogramma.n <> 0 Then
				TXTN.Text = Format(.Idrogramma.n, "0.00")
				TXTK.Text = Format(.Idrogramma.K, "0.00")
			End If
		End With
		Exit Sub
L0:
		MsgBox(Lr(50416, ""), MsgBoxStyle.Information, Nothing)
		Resume Next
	End Sub
	
	''' <summary>
	''' Writes the text boxes back into the Bacino model and Legge_Pioggia, and copies the current
	''' Mat into the section's stored hydrographs. Most checks only post warnings to TxtInfo. The
	''' exception is a step larger than Tmax, which is set to 0 so that Calcolo stops with its
	''' message.
	''' </summary>
	Sub Save_Dati()
		Dim J As Object
		Dim PP As Object
        If Skip Then Exit Sub
		PP = CmbTR.SelectedIndex + 1 'Periodo di ritorno selezionato
		
		With Bacino(1).SezioniChiusura(SezCorrente)
			' A missing method selection (-1) is stored as 0.
			If CmpParametri.SelectedIndex <= 0 Then CmpParametri.SelectedIndex = 0
			.Idrogramma.MetodoCalcoloParametri = Val(CStr(CmpParametri.SelectedIndex))
			.Idrogramma.PassoCalcolo = ValR(TxtPasso.Text)
			.Idrogramma.TempoMax = ValR(TxtTmax.Text)
			If .Idrogramma.PassoCalcolo > .Idrogramma.TempoMax Then
				.Idrogramma.PassoCalcolo = 0
				TxtInfo.Text = Lr(50506, "")
			End If
			.Idrogramma.n = ValR(TXTN.Text)
			.Idrogramma.K = ValR(TXTK.Text)
			If .Idrogramma.n > 10 Or .Idrogramma.K > 10 Then
				TxtInfo.Text = Lr(50507, "")
			End If
			' The area is entered in km² and stored in m².
			Bacino(1).SezioniChiusura(Jsez).AreaBacino = ValR(TxtSEZA.Text) * 1000000#
			Bacino(1).SezioniChiusura(Jsez).Tc = ValR(TxtSEZTC.Text)
			Bacino(1).Coeficientedeflusso.Cd = ValR(TxtSEZCD.Text)
			If Bacino(1).Coeficientedeflusso.Cd <= 0 Then Bacino(1).Coeficientedeflusso.Cd = 1
			If .Idrogramma.PassoCalcolo > Bacino(1).SezioniChiusura(Jsez).Tc Then
				TxtInfo.Text = Lr(50508, "")
			End If
			Legge_Pioggia(PP).a = ValR(TxtLeggeA.Text)
			Legge_Pioggia(PP).n = ValR(TxtLeggeN.Text)
			
			' The stored copy is resized to the current Mat, so when Mat only has element 0 it
			' ends up with no curves.
			J = UBound(Mat)
			ReDim Bacino(1).SezioniChiusura(SezCorrente).Idrogramma.OndaPiena_Renamed(J)
			Dim L As Object
			For L = 1 To J
				.Idrogramma.OndaPiena_Renamed(L) = Mat(L)
			Next L
            Legge_Pioggia(PP).a = ValR(TxtLeggeA.Text)
			Legge_Pioggia(PP).n = ValR(TxtLeggeN.Text)
		End With
		
	End Sub
	
	''' <summary>
	''' Recomputes a hydrograph for each return period in DatiGen.tr and then redraws the chart.
	''' Every curve uses the stored K, n, step, Tmax, Tc, area and Cd, each with its own rainfall
	''' law from Legge_Pioggia. A zero step shows a message and leaves Mat untouched; any runtime
	''' error is reported and execution resumes.
	''' </summary>
	Sub Calcolo()
		
		On Error GoTo L0
		Dim J As Object
		
		Jsez = SezCorrente
		With Bacino(1).SezioniChiusura(Jsez).Idrogramma
			Dim K As Single
			Dim n As Single
			Dim Tmax As Short
			Dim DT As Single
			Dim A2 As Single
			Dim Tc As Single
			Dim Legge_pA As Single
			Dim Legge_pN As Single
			Dim Cd As Single
			
			K = .K
			n = .n
			' Tmax is a Short, so a fractional stored TempoMax is rounded to a whole number here.
			Tmax = .TempoMax
			DT = .PassoCalcolo
			With Bacino(1).SezioniChiusura(Jsez)
				Tc = .Tc
				A2 = .AreaBacino / 1000000
				Cd = Bacino(1).Coeficientedeflusso.Cd
			End With
			
			If DT = 0 Then
				MsgBox(Lr(50417, ""), MsgBoxStyle.Information, Nothing)
				Exit Sub
			End If

            J = UBound(Bacino(1).DatiGen.tr)
            ReDim Mat(J)
            TxtInfo.Text = ""

            Dim Valcode As String
            Dim KK As Single, Nn As Single
            Dim i As Integer
            For i = 1 To J
                ' Valcode is cleared on each pass because ONDA_PIENA appends to it and fails
                ' whenever it is not empty; without the reset, one bad return period would fail
                ' all later ones.
                Valcode = ""
                KK = Legge_Pioggia(i).a
                Nn = Legge_Pioggia(i).n
                ' On failure, t and Q have been resized but still carry values from the previous
                ' curve, so they are zeroed and a flat curve is stored for this return period.
                If ONDA_PIENA(K, n, Tc, DT, Tmax, KK, Nn, A2, Cd, t, Q, Valcode) = False Then
                    For m As Integer = 1 To UBound(t)
                        t(m) = 0
                        Q(m) = 0
                    Next
                End If
                CopyArrayNET(Q, Mat(i).Q)
                CopyArrayNET(t, Mat(i).t)
                ' Each failing return period adds one line with its Tr value and the messages
                ' collected by ONDA_PIENA.
                If Len(Valcode) > 0 Then
                    TxtInfo.Text = TxtInfo.Text & vbCrLf & "Tr=" & CStr(Bacino(1).DatiGen.tr(i).Valore) & "-" & Valcode
                End If
            Next
            Graphic()
        End With
		Exit Sub
L0:
		MsgBox(Err.Description, MsgBoxStyle.Information, Nothing)
		Resume Next
	End Sub
	
	''' <summary>
	''' Converts the length from km to miles, the area from km² to square miles and the slope to
	''' percent. It then takes tp = 27.6·A^0.3·Ib^-0.3 and tl = 0.41·L^-0.1, with K = tl·tp and n =
	''' tp/K. So n equals 1/tl: L = 1.609 km gives 1 mile, tl = 0.41 and n ≈ 2.44. A zero length
	''' returns with K and n unchanged. A zero slope gives K = 0, leaves n unchanged and shows a
	''' message.
	''' </summary>
	Sub Nash(ByVal a As Single, ByVal Ib As Single, ByVal L As Single, ByRef K As Single, ByRef n As Single)
		'***************************************************************
		'Verificata con rif [20]
		'Procedimento per il calcolo dei parametri dell?onda di piena e simula
		'* regime compini-aris,  LEPOD 118,p.74
		'***************************************************************
		Dim tl As Single
		Dim tp As Single
		If L = 0 Then Exit Sub
		
		L = L / 1.609 'conversione Km -> Miglia
		a = a * 0.3862672714582092 'conversione Km2->Miglia2
		Ib = Ib * 100 'Converte pendenza in %
		tp = 0
		If (Ib) Then
			tp = 27.6 * (a ^ 0.3) * (Ib ^ -0.3)
		Else
			TxtInfo.Text = Lr(50509, "") & Chr(13) & Chr(10) & Lr(50510, "")
		End If
		tl = 0.41 * (L ^ -0.1)
		K = tl * tp
		If K Then
			n = tp / K
		End If
		
	End Sub
	
	''' <summary>
	''' Converts the area to square miles and multiplies the slope by 10, using 1 when that gives 0.
	''' MC and n1 are power laws of both, with n = 4.1·n1/MC and K = n1/(n - 1). For 1 mi² (about
	''' 2.59 km²) and S = 1 this gives MC = 3.34, n1 = 5.52, n ≈ 6.78 and K ≈ 0.96. Each result is
	''' assigned only when its divisor is non-zero; otherwise the caller's value is kept.
	''' </summary>
	Sub Mc_Sparran(ByVal Area As Single, ByVal Pendenza As Single, ByRef K As Single, ByRef n As Single)
		'*********************************************************************************
		'*******Implementazione di Mc Sparran -Cenedella secondo Autorita' di bacino tevere
		'********Verificata con rif [22] ***************************************************
		'*********************************************************************************
		
		Dim S As Single
		Dim Y As Single
		Dim MC As Single
		Dim n1 As Single
		
		Y = Area * 0.3862672714582092 'Conversione Kmq-> Miglia
		S = (Pendenza * 10) 'pendenza totale in percentuale
		If S = 0 Then S = 1 'corretto secondo Cenedella
		
		MC = 3.34 * (Y ^ 0.297) * (S ^ -0.354) 'tempo di base di corrivazione
		n1 = 5.52 * (Y ^ 0.208) * (S ^ -0.447) 'media geometrica*
		If MC Then n = 4.1 * n1 / MC '"n" in scala temporale oraria
		If (n - 1) Then K = n1 / (n - 1) '"K" in scala temporale oraria
		
	End Sub

    ''' <summary>
    ''' Builds the hydrograph from 0 to Tmax in steps of DT, or Tc/10 when DT is 0. Each ordinate is
    ''' (t/K)^(n-1)·e^(-t/K) / (K·Γ(n)). W1 sums the ordinates, and once t passes Tc, W2 sums them
    ''' again from the start, so W1 - W2 is the response to rainfall lasting Tc. Discharge
    ''' multiplies that sum by Cd·a·Tc^(Np-1), the step, the area and 1000/3600, the factor from
    ''' mm/h over km² to m³/s. Invalid inputs append messages to Code and return False after the
    ''' arrays are resized.
    ''' </summary>
    Public Function ONDA_PIENA(ByRef K As Single, ByRef n As Single, ByRef Tc As Single, ByRef DT As Single, ByRef Tmax As Short, ByRef LeggeP_A As Single, ByRef LeggeP_N As Single, ByRef Area As Single, ByRef Cd As Single, ByRef t As Single(), ByRef Q As Single(), ByRef Code As String) As Boolean
        On Error Resume Next
        'Procedimento per il calcolo dei parametri dell?onda di piena e simula
        'regime vairabile vedi lepod 114 p.240
        'se l ingresso e un triangolo e il funzionamento e lineare: possiamo scomporre la risposta
        'dell?ingresso triangolare in somma di ingressi rettangolari e per il teorema di duhmel le risp
        'sono gli integrali di duhomel

        Dim Delta As Single
        Dim I As Integer
        Dim Nt As Object
        Dim NN As Object
        Dim Tr As Integer
        Dim A1 As Single
        Dim Kp As Object
        Dim jj As Object
        Dim M As Object
        Dim TRA As Object
        Dim A2 As Object
        Dim A3 As Object
        Dim A4 As Object
        Dim Cdf As Object
        Dim Np As Object
        Dim Tc1 As Single
        Dim Ordinate() As Single
        Dim Passo As Object

        A4 = Area
        Cdf = Cd
        Kp = K
        jj = n
        TRA = System.Math.Exp(System.Math.Log(Gamma(jj)))

        If DT = 0.0# Then
            A2 = Tc / 10
        Else
            A2 = DT
        End If

        ' The upper bound is CShort(Tmax/step) + 1: Tmax = 60 with step 0.5 gives 121, which
        ' covers indices 1..121 for the times 0, 0.5 … 60.
        ReDim Preserve t(CShort(Tmax / A2) + 1)
        ReDim Preserve Ordinate(CShort(Tmax / A2) + 1)
        ReDim Preserve Q(CShort(Tmax / A2) + 1)

        If A2 = 0 Then
            ONDA_PIENA = False
            Exit Function
        End If

        M = LeggeP_A 'coefficiente della legge
        Np = LeggeP_N
        Tc1 = Tc

        ' Each check appends its own line to Code, so all problems are reported together; a
        ' rainfall exponent above 20 also counts as invalid.
        If Np = 0 Or M = 0 Or Np > 20 Then Code = Lr(50511, "") & vbCrLf

        If Tc = 0! Then Code = Code & Lr(50617, "") & vbCrLf

        If Cdf = 0 Then Code = Code & Lr(50618, "") & vbCrLf

        If A4 = 0 Then Code = Code & Lr(50619, "") & vbCrLf

        If Kp = 0 Or jj = 0 Then Code = Code & Lr(50512, "") & vbCrLf

        If Len(Code) > 0 Then
            ONDA_PIENA = False
            Exit Function
        End If
        'stampa del risultato e riprendo il contollo
        Dim Fact As Object = Cdf * M * Tc1 ^ (Np - 1)
        Dim W1 As Object = 0
        Dim W2 As Object = 0
        Dim W3 As Object = 0
        Dim WS As Object = 0
        ' NN counts points from 1, so t(1) = 0. Ordinate(0) is never set and stays 0, and it is
        ' the first value W2 adds. With Tc = 1 and step 0.5, W2 adds 0 at t = 1.5 and Ordinate(1)
        ' at t = 2. The 0.001 margin keeps t = Tc itself from counting despite rounding.
        For Nt = 0 To Tmax Step A2
            NN = NN + 1
            A1 = CSng(Nt)

            A3 = (1 / (Kp * TRA)) * ((A1 / Kp) ^ (jj - 1)) * System.Math.Exp(-A1 / Kp)
            Ordinate(NN) = A3
            W1 = W1 + A3
            If (A1 - Tc1) > 0.001 Then
                WS = WS + 1
                W2 = W2 + Ordinate(WS - 1)
            End If
            Passo = A2
            W3 = W1 - W2
            t(NN) = A1
            Q(NN) = Fact * W3 * Passo * A4 * 1000 / 3600
        Next

        ONDA_PIENA = True
    End Function


    ''===========================
    Public Function Gamma(ByRef x As Object) As Object
		'max relative error=1.e^-16
		Dim y As Object
		Dim z As Object
		Dim U As Object
		Dim W As Object
		Dim V As Object
		Dim QP(26) As Object
		Dim z0 As Object
		Dim z1 As Object
		Dim FZ As Object
		Dim K As Object
		
		Select Case x
			Case Int(CDbl(x)) 'intero
				If x > 0 Then
					'x>0 e intero
					y = 1#
					z = x - 1
					For FZ = 2 To z
						y = y * FZ
					Next FZ
				Else
					'x intero <0
					y = 1.0E+300
				End If
			Case Else 'reale
				'x non e'intero
				If System.Math.Abs(x) > 1# Then
					'x=intPart(x)+x0 (parte frazionaria x0)
					'faccio la seconda componente in funzione delle non interi
					z = System.Math.Abs(x)
					U = Int(CDbl(z))
					W = 1#
					For FZ = 1 To U
						W = W * (z - FZ)
					Next FZ
					z = z - U
					'----------------------------------
				Else
					'x<1 non serve il trucco precedente
					z = x
				End If
				
				'-------------------
				QP(1) = 1.0#
				QP(2) = 0.577215664901533
				QP(3) = -0.655878071520254
				QP(4) = -0.0420026350340952
				QP(5) = 0.166538611382292
				QP(6) = -0.0421977345555443
				QP(7) = -0.009621971527877
				QP(8) = 0.007218943246663
				QP(9) = -0.0011651675918591
				QP(10) = -0.0002152416741149
				QP(11) = 0.0001280502823882
				QP(12) = -2.01348547807E-05
				QP(13) = -1.2504934821E-06
				QP(14) = 1.133027232E-06
				QP(15) = -2.056338417E-07
				QP(16) = 6.116095E-09
				QP(17) = 5.0020075E-09
				QP(18) = -1.1812746E-09
				QP(19) = 1.043427E-10
				QP(20) = 7.7823E-12
				QP(21) = -3.6968E-12
				QP(22) = 5.1E-13
				QP(23) = -2.06E-14
				QP(24) = -5.4E-15
				QP(25) = 1.4E-15
				QP(26) = 1.0E-16
				
				V = QP(26)
				For FZ = 25 To 1 Step -1
					V = V * z + QP(FZ)
				Next FZ
				y = 1.0# / (V * z)
				If System.Math.Abs(x) > 1 Then
					y = y * W
					If x < 0 Then
						y = -3.14159265358979 / (x * y * System.Math.Sin(3.14159265358979 * x))
					End If
				End If
		End Select
		Gamma = y
	End Function
	
	
	''' <summary>
	''' Clears the open-window flag that the Load handler set.
	''' </summary>
	Private Sub FRM_ONDAPIENA_FormClosed(eventSender As Object, eventArgs As Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		Finestra_Onda_Piena = False
	End Sub
	
	
	''' <summary>
	''' Clears the clipboard, then copies the report's current selection.
	''' </summary>
	Sub mnucopy_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles mnucopy.Click
		My.Computer.Clipboard.Clear()
		Tx.Copy()
	End Sub
	
	Sub Mnuesci_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Mnuesci.Click
        MDIForm1.ClosableTabControl1.CloseForm(Me)
	End Sub
	

    Sub mnuformato_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles mnuformato.Click
    End Sub

    ''' <summary>
    ''' Renders the chart onto a white bitmap of its own size and puts the image on the clipboard.
    ''' </summary>
    Sub mnugrafico_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles mnugrafico.Click
        Dim bmpGrafico As New Bitmap(MSChart1.Width, MSChart1.Height)
        Dim gGrafico As Graphics = Graphics.FromImage(bmpGrafico)
        gGrafico.Clear(Color.White)
        MSChart1.Printing.PrintPaint(gGrafico, New Rectangle(Point.Empty, MSChart1.Size))
        Clipboard.SetImage(bmpGrafico)
    End Sub
	
	Private Sub MSChart1_MouseUpEvent(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles MSChart1.MouseUp
        If eventArgs.Button = MouseButtons.Right Then
            mnufile.Show(MousePosition)
        End If
	End Sub
	
	Private Sub SSCommand1_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles SSCommand1.Click
        AggiornaValoriTabella()
	End Sub
	
	''' <summary>
	''' Saves before closing so the edited values reach the model.
	''' </summary>
	Private Sub SSCommand2_ClickEvent(eventSender As System.Object, eventArgs As System.EventArgs) Handles SSCommand2.Click
		Save_Dati()
        MDIForm1.ClosableTabControl1.CloseForm(Me)
	End Sub
	
	''' <summary>
	''' Rewrites the report in Tx after calling Save_Dati. The report has a heading with the chosen
	''' method, K, n and step, followed by a table with time in the first column and the discharge
	''' of up to nine return periods. Manage_TabTx sets the tab stops from ARS before each block.
	''' </summary>
	Private Sub Stampa()
		Dim Z As String
		Dim i As Object
		Dim a As Short
		Dim k As Object
		Dim kk As Object
		Dim B1 As String
		Dim W As Short
		
		Dim t As Short
		
		'variabile globale definita in StartTX
		cStampa = New ClassPrintReport(Tx)
		'Seleziona tutto
		Tx.SelectAll()
		Tx.Text = ""
		
		W = SezCorrente
		
		Z = "000.00"
		
		Dim prn(11) As Object
        Save_Dati()
        Dim ARS(3, 2) As Single
        'MARGINI
        ARS(1, 1) = 1 : ARS(1, 2) = 1
        ARS(2, 1) = 12 : ARS(2, 2) = 2 'da sinistra scendo di 2 righe
        ARS(3, 1) = 12.1 : ARS(3, 2) = 1

        Call Manage_TabTx(Tx, ARS)

        With Bacino(1).SezioniChiusura(W)
            prn(1) = Lr(50159, "") & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & GetItemString(CmpParametri, CmpParametri.SelectedIndex)
            StampaF(Tx, prn(1), True, 0, 1)
            prn(1) = vbTab & vbTab & Lr(50514, "") & " K= " & Format(.Idrogramma.K, "")
            prn(2) = vbTab & vbTab & Lr(50514, "") & " n= " & Format(.Idrogramma.n, "")
            prn(3) = vbTab & vbTab & Lr(50515, "") & vbTab & Format(.Idrogramma.PassoCalcolo, "") & vbTab & Lr(50344, "")
            ' W held the section index, but the With target was fixed on entry, so reusing W as
            ' the counter does not change it; prn(4) and prn(5) are never set, so the last two
            ' passes print empty lines.
            For W = 1 To 5
                StampaF(Tx, prn(W) & Chr(13), False, 0, 1)
            Next W
        End With
        ReDim ARS(10, 2)
        ARS(1, 1) = 1 : ARS(1, 2) = 2
        ARS(2, 1) = 2.5 : ARS(2, 2) = 2 'da sinistra scendo di 2 righe
        ARS(3, 1) = 4.5 : ARS(3, 2) = 2 'da sinistra scendo di 2 righe
        ARS(4, 1) = 6.5 : ARS(4, 2) = 2
        ARS(5, 1) = 8.5 : ARS(5, 2) = 2
        ARS(6, 1) = 10.5 : ARS(6, 2) = 2
        ARS(7, 1) = 12.5 : ARS(7, 2) = 2
        ARS(8, 1) = 14.5 : ARS(8, 2) = 2
        ARS(9, 1) = 16.5 : ARS(9, 2) = 2
        ARS(10, 1) = 18.5 : ARS(10, 2) = 2 'da sinistra scendo di 2 righe

        Call Manage_TabTx(Tx, ARS)
        prn(1) = Lr(50344, "") & vbTab
        kk = UBound(Bacino(1).DatiGen.tr)
        ' At most nine return periods are printed, matching the nine tab stops after the time
        ' column.
        If kk > 9 Then kk = 9
        For a = 1 To kk
            i = Bacino(1).DatiGen.tr(a).Valore
            prn(1) = prn(1) & Chr(9) & " Tr=" & Format(i, "") & vbTab
        Next
        StampaF(Tx, prn(1) & Chr(13), False, 0, 1)
        StampaF(Tx, New String("-"c, 184) & Chr(13), False, 0, 1)
        B1 = ""
        With Bacino(1).SezioniChiusura(SezCorrente).Idrogramma
            ' All curves share one step and Tmax, so the times of curve 1 serve for every column.
            ' With no curve computed the table has no rows.
            If UBound(.OndaPiena_Renamed) >= 1 Then
                For t = 1 To UBound(.OndaPiena_Renamed(1).t)
                    B1 = B1 & Chr(9) & Format(.OndaPiena_Renamed(1).t(t), Z)
                    For k = 1 To kk
                        B1 = B1 & Chr(9) & Format(.OndaPiena_Renamed(k).Q(t), Z)
                    Next k
                    B1 = B1 & Chr(13)
                Next
            End If
        End With
        StampaF(Tx, B1, False, 0, 1)
        StampaF(Tx, New String("-"c, 184) & Chr(13), False, 0, 1)

    End Sub
	
	''' <summary>
	''' Tab 1 holds the report: Tx is laid over PicTX, and the report is rebuilt from freshly saved
	''' data each time the tab is opened.
	''' </summary>
	Private Sub SSTab1_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles SSTab1.SelectedIndexChanged
		Static OldT As Short = SSTab1.SelectedIndex
		
		If SSTab1.SelectedIndex = 1 Then
			With Tx
				.Left = PicTX.Left
				.Top = PicTX.Top
				.Height = PicTX.Height
				.Width = PicTX.Width
				PicTX.Visible = True
			End With
			Save_Dati()
			Stampa()
		Else
			PicTX.Visible = False
		End If
		
		OldT = SSTab1.SelectedIndex
	End Sub
	
	Private Sub Tx_MouseUpEvent(eventSender As Object, eventArgs As Windows.Forms.MouseEventArgs) Handles Tx.MouseUp
		If eventArgs.Button = MouseButtons.Right Then
			mnumodifica.Show(MousePosition)
		End If
	End Sub
	
	''' <summary>
	''' Stores the edited coefficient for the selected return period as soon as the box loses focus,
	''' so it takes effect even before the next save.
	''' </summary>
	Private Sub TxtLeggeA_Leave(eventSender As Object, eventArgs As System.EventArgs) Handles TxtLeggeA.Leave
		Dim K As Object = CmbTR.SelectedIndex + 1 'Periodo di ritorno scelto
		Legge_Pioggia(K).a = ValR(TxtLeggeA.Text)
	End Sub
	
	Private Sub TxtLeggeN_Leave(eventSender As Object, eventArgs As System.EventArgs) Handles TxtLeggeN.Leave
		Dim K As Object = CmbTR.SelectedIndex + 1 'Periodo di ritorno scelto
		Legge_Pioggia(K).n = ValR(TxtLeggeN.Text)
	End Sub
End Class
