Partial Friend Class Form_BilancioAnnuale
    Inherits System.Windows.Forms.Form
    ' --------------------------------------------
    ' GRAFICI
    ' e REPORT BILANCIO ANNUO
    ' --------------------------------------------
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox

	''' <summary>
	''' Keller coefficients depend on the location, so a new selection recomputes ETR for whichever
	''' method is checked.
	''' </summary>
	Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
        If _Option1_0.Checked = True Then
            Option1_CheckedChanged(_Option1_0, New System.EventArgs())
        ElseIf _Option1_1.Checked = True Then
            Option1_CheckedChanged(_Option1_1, New System.EventArgs())
        End If
    End Sub
	
	''' <summary>
	''' The form is minimized before the report is built in Tx.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
		Stampa_Bilancio_Annuale(Tx)
	End Sub
	
	''' <summary>
	''' Button 1 stores every figure in Bacino(1) before closing. Button 0 closes without storing
	''' anything.
	''' </summary>
	Private Sub Commandg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Commandg_0.Click, _Commandg_1.Click
		Dim Index As Short = If(eventSender Is _Commandg_0, 0S, 1S)
		
		If Index = 1 Then
			
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.AreaBacino. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.AreaBacino = ValR(_Text1_6.Text) * 1000000
			
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().DatiGen.Temperatura_Media_Annua. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Bacino(1).DatiGen.Temperatura_Media_Annua = ValR(_Text1_4.Text)
            'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().DatiGen.Pioggia_Media_Annua. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Bacino(1).DatiGen.Pioggia_Media_Annua = ValR(_Text1_0.Text)
            'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().DatiGen.UbicazioneBacino. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Bacino(1).DatiGen.UbicazioneBacino = Combo1.SelectedIndex
			
			' ETR_autore uses the same coding as the option buttons: 0 for Keller, 1 for Turc.
			If _Option1_0.Checked = True Then
				Bacino(1).BialancioAnnuale.ETR_autore = 0
			End If
			If _Option1_1.Checked = True Then
				Bacino(1).BialancioAnnuale.ETR_autore = 1
			End If
			
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.ETRmm. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.ETRmm = ValR(_Text1_1.Text)
			
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.AfflussiAnnui.Precipitazioni. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.AfflussiAnnui.Precipitazioni = ValR(_Texta_0.Text)
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.AfflussiAnnui.ApportiBacini. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.AfflussiAnnui.ApportiBacini = ValR(_Texta_1.Text)
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.AfflussiAnnui.ImmissioniAntropiche. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.AfflussiAnnui.ImmissioniAntropiche = ValR(_Texta_2.Text)
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.AfflussiAnnui.Infiltrazioni_superficiali. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.AfflussiAnnui.Infiltrazioni_superficiali = ValR(_Texta_3.Text)
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.AfflussiAnnui.ApportiFalde. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.AfflussiAnnui.ApportiFalde = ValR(_Texta_4.Text)
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.AfflussiAnnui.TotaleAfflussi. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.AfflussiAnnui.TotaleAfflussi = ValR(_Texta_5.Text)
			
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.DeflussiAnnui.Evapotraspirazione. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.DeflussiAnnui.Evapotraspirazione = ValR(_TextD_0.Text)
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.DeflussiAnnui.Prelievi_Pozzi. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.DeflussiAnnui.Prelievi_Pozzi = ValR(_TextD_1.Text)
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.DeflussiAnnui.Deflussi_Altri_Bacini. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.DeflussiAnnui.Deflussi_Altri_Bacini = ValR(_TextD_2.Text)
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.DeflussiAnnui.Emergenze_Presenti. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.DeflussiAnnui.Emergenze_Presenti = ValR(_TextD_3.Text)
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.DeflussiAnnui.Ruscellamento_superficie. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.DeflussiAnnui.Ruscellamento_superficie = ValR(_TextD_4.Text)
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.DeflussiAnnui.Deflussi_verso_falde. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.DeflussiAnnui.Deflussi_verso_falde = ValR(_TextD_5.Text)
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.DeflussiAnnui.Variazione_Immagazzinamento. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.DeflussiAnnui.Variazione_Immagazzinamento = ValR(_TextD_6.Text)
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.DeflussiAnnui.TotaleDeflussi. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Bacino(1).BialancioAnnuale.DeflussiAnnui.TotaleDeflussi = ValR(_TextD_7.Text)
			
		End If
		' Both buttons end up here, so the form closes whether or not the data was saved.
		Me.Close()
	End Sub
	
    ''' <summary>
    ''' Fills the form from Bacino(1). Each assignment to a text box raises its TextChanged handler,
    ''' which recomputes totals, shares and ETR as the values arrive.
    ''' </summary>
    Private Sub FRM_BILANCIOANNUALE_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        TranslateForm(Me)

        Dim DEMO As Object
        'UPGRADE_WARNING: Couldn't resolve default property of object VERSION. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If VERSION = DEMO Then
            Command2.Visible = True
        Else
            Command2.Visible = False
        End If

        Txtinfo.Text = Lr(50031, "") & Lg(50739)

        'inserisce i dati salvati in bacino
        'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().DatiGen. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        With Bacino(1).DatiGen
            ' Rainfall and temperature go in before the location index. Setting the combo then
            ' triggers an ETR recompute that uses these values.
            _Text1_4.Text = .Temperatura_Media_Annua
            _Text1_0.Text = .Pioggia_Media_Annua
            Combo1.SelectedIndex = .UbicazioneBacino
        End With
        Dim suap As Single
        'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        With Bacino(1).BialancioAnnuale
            ' A stored area of 0 means none has been saved yet, so the first closing section's
            ' area is shown instead. The value is converted from m² to km².
            If .AreaBacino = 0 Then
                suap = Bacino(1).SezioniChiusura(0).AreaBacino / 1000000
            Else
                suap = .AreaBacino / 1000000
            End If

            _Text1_6.Text = suap
            ' A stored author code other than 0 or 1 leaves both option buttons unchecked, and
            ' then no ETR is computed.
            If .ETR_autore = 0 Then
                _Option1_0.Checked = True
            End If
            If .ETR_autore = 1 Then
                _Option1_1.Checked = True
            End If
            _Text1_1.Text = VB6Replacer.Format(.ETRmm, "##.0")

            Skip = True

            'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.AfflussiAnnui. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            With Bacino(1).BialancioAnnuale.AfflussiAnnui
                ' Inflows are loaded before outflows. Each outflow change computes the balance
                ' from _Texta_5, which by then holds the inflow total.
                _Texta_0.Text = .Precipitazioni
                _Texta_1.Text = .ApportiBacini
                _Texta_2.Text = .ImmissioniAntropiche
                _Texta_3.Text = .Infiltrazioni_superficiali
                _Texta_4.Text = .ApportiFalde
                _TextaE_0.Text = VB6Replacer.Format(.Precipitazioni, "##,##0.0")
                _TextaE_1.Text = VB6Replacer.Format(.ApportiBacini, "##,##0.0")
                _TextaE_2.Text = VB6Replacer.Format(.ImmissioniAntropiche, "##,##0.0")
                _TextaE_3.Text = VB6Replacer.Format(.Infiltrazioni_superficiali, "##,##0.0")
                _TextaE_4.Text = VB6Replacer.Format(.ApportiFalde, "##,##0.0")
            End With

            'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale.DeflussiAnnui. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            With Bacino(1).BialancioAnnuale.DeflussiAnnui
                _TextD_0.Text = .Evapotraspirazione
                _TextD_1.Text = .Prelievi_Pozzi
                _TextD_2.Text = .Deflussi_Altri_Bacini
                _TextD_3.Text = .Emergenze_Presenti
                _TextD_4.Text = .Ruscellamento_superficie
                _TextD_5.Text = .Deflussi_verso_falde
                _TextD_6.Text = .Variazione_Immagazzinamento
                _TextDE_1.Text = VB6Replacer.Format(.Prelievi_Pozzi, "##,##0.0")
                _TextDE_2.Text = VB6Replacer.Format(.Deflussi_Altri_Bacini, "##,##0.0")
                _TextDE_3.Text = VB6Replacer.Format(.Emergenze_Presenti, "##,##0.0")
                _TextDE_4.Text = VB6Replacer.Format(.Ruscellamento_superficie, "##,##0.0")
                _TextDE_5.Text = VB6Replacer.Format(.Deflussi_verso_falde, "##,##0.0")
                _TextDE_6.Text = VB6Replacer.Format(.Variazione_Immagazzinamento, "##,##0.0")
            End With
        End With
        ' The initial balance is taken from the stored totals, not from the sums rebuilt in the
        ' boxes.
        Dim TotPre As Object
        'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().BialancioAnnuale. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object TotPre. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        TotPre = Bacino(1).BialancioAnnuale.AfflussiAnnui.TotaleAfflussi - Bacino(1).BialancioAnnuale.DeflussiAnnui.TotaleDeflussi
        TexBT.Text = VB6Replacer.Format(TotPre, "##,##0.0")
        TexBTE.Text = VB6Replacer.Format(TotPre, "##,##0.0")

        Skip = False
        TranslateForm(Me)

    End Sub
	
	Private Sub LblD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _LblD_15.Click, _LblD_13.Click, _LblD_12.Click, _LblD_9.Click, _LblD_0.Click, _LblD_1.Click, _LblD_2.Click, _LblD_3.Click, _LblD_4.Click, _LblD_5.Click, _LblD_6.Click, _LblD_7.Click
		' Passes the clicked label's caption text to StampaF.
		StampaF(Tx, CType(eventSender, System.Windows.Forms.Control).Text, False, 0, 1)
	End Sub
	
	''' <summary>
	''' Recomputes ETR and its yearly volume for the selected method. Unchecking the other button
	''' also raises CheckedChanged, so work is done only for the button that is now checked.
	''' </summary>
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Option1_0.CheckedChanged, _Option1_1.CheckedChanged
        Dim Piovosita As Single
		Dim TempMediaAnnua As Single
		Dim T As Object
		Dim Ris As Object
		If eventSender.Checked Then
			Dim FURBA As Short
			FURBA = If(eventSender Is _Option1_0, 0S, 1S)
			
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().DatiGen.Pioggia_Media_Annua. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Piovosita = ValR(_Text1_0.Text)
			'UPGRADE_WARNING: Couldn't resolve default property of object Bacino().DatiGen.Temperatura_Media_Annua. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			TempMediaAnnua = ValR(_Text1_4.Text)
			
			' 0 is Keller, which depends on the location combo. 1 is Turc, which depends on
			' rainfall and temperature.
			Select Case FURBA
				Case 0
                    T = ETR_KELLER(CShort(Combo1.SelectedIndex), Piovosita)
				Case 1
                    T = ETR_TURC(Piovosita, TempMediaAnnua)
			End Select
			
			_Text1_1.Text = VB6Replacer.Format(T, "##.0")
			
			' ETR goes from mm to m so that area in m² times depth gives m³. Example: 25 km² and
			' 500 mm give 25,000,000 * 0.5 = 12,500,000 m³.
			T = (T / 1000)
			
			Ris = ValR(_Text1_6.Text) * 1000000 * T
			
			' Writing this box raises TextD_TextChanged, which refreshes the outflow totals,
			' shares and balance.
			_TextD_0.Text = VB6Replacer.Format(Ris, "##,##0.0")
			
		End If
	End Sub
    ''' <summary>
    ''' Keller estimate of real evapotranspiration in mm/year, linear in rainfall, with coefficients
    ''' picked by the location index TT. Only indexes 0 and 1 have a formula; any other index
    ''' returns 0. Example: 1000 mm of rain gives 0.116*1000+460 = 576 mm for TT=0 and
    ''' 0.058*1000+405 = 463 mm for TT=1.
    ''' </summary>
    Public Function ETR_KELLER(ByRef TT As Short, ByRef Piovosita As Single) As Single
        ETR_KELLER = 0
        If TT = 0 Then
            ETR_KELLER = (0.116 * Piovosita) + 460
        ElseIf TT = 1 Then
            ETR_KELLER = (0.058 * Piovosita) + 405
        End If

    End Function
    Public Function ETR_TURC(ByRef Piovosita As Single, ByRef TempMediaAnnua As Single) As Single
        Dim T As Single
        Dim A As Single


        A = TempMediaAnnua

        ' Turc's evaporating capacity L from mean annual temperature. Example: 10 °C gives
        ' 300+250+50 = 600. L is 0 at exactly -10 °C and negative below it, and the ratio below
        ' divides by it.
        T = 300 + 25 * A + 0.05 * (A ^ 3)

        ' When rainfall is small against L (ratio 0.316 or less) the whole rainfall counts as
        ' evapotranspiration. Example: P=900, L=600 gives a ratio of 1.5, so ETR =
        ' 900/sqrt(0.9+2.25), about 507 mm.
        If (Piovosita / T) > 0.316 Then
            ETR_TURC = (Piovosita / (System.Math.Sqrt(0.9 + ((Piovosita ^ 2) / (T ^ 2)))))
        Else
            ETR_TURC = Piovosita
        End If


    End Function
	''' <summary>
	''' Any change to rainfall, temperature, area or the ETR box reruns the estimate. This includes
	''' _Text1_1, which the estimate itself writes. While an option is checked, a typed ETR value is
	''' replaced by the formula result.
	''' </summary>
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Text1_1.TextChanged, _Text1_6.TextChanged, _Text1_4.TextChanged, _Text1_0.TextChanged
		If _Option1_0.Checked = True Then
			Option1_CheckedChanged(_Option1_0, New System.EventArgs())
		ElseIf _Option1_1.Checked = True Then 
			Option1_CheckedChanged(_Option1_1, New System.EventArgs())
		End If
	End Sub
	
	''' <summary>
	''' Keeps the inflow column consistent: an echo of the edited value, the total, each row's share
	''' and the balance.
	''' </summary>
	Private Sub Texta_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Texta_2.TextChanged, _Texta_0.TextChanged, _Texta_1.TextChanged, _Texta_3.TextChanged, _Texta_4.TextChanged, _Texta_5.TextChanged
        Dim I As Short
        Dim S, Ris As Double
        Dim T As Object

        If eventSender Is _Texta_0 Then

            I = 0

        ElseIf eventSender Is _Texta_1 Then

            I = 1

        ElseIf eventSender Is _Texta_2 Then


            I = 2

        ElseIf eventSender Is _Texta_3 Then


            I = 3

        ElseIf eventSender Is _Texta_4 Then

            I = 4

        ElseIf eventSender Is _Texta_5 Then

            I = 5

        End If

        ' Index 5 is the total box, which this handler writes itself. Skipping it stops the write
        ' from triggering another pass.
        If I < 5 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object ValR(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Ris = ValR(CType(eventSender, TextBox).Text)

            Dim TexE() As TextBox = {_TextaE_0, _TextaE_1, _TextaE_2, _TextaE_3, _TextaE_4, _TextaE_5}
            Dim Tex() As TextBox = {_Texta_0, _Texta_1, _Texta_2, _Texta_3, _Texta_4, _Texta_5}
            Dim Lbl() As Label = {_Lbla_0, _Lbla_1, _Lbla_2, _Lbla_3, _Lbla_4, _Lbla_5}

            TexE(I).Text = VB6Replacer.Format(Ris, "##,##0.0")

            S = 0
            For x As Short = 0 To 4
                'UPGRADE_WARNING: Couldn't resolve default property of object ValR(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                S = S + ValR(TexE(x).Text)
            Next x

            _Texta_5.Text = S

            TexE(5).Text = VB6Replacer.Format(S, "##,##0.0")

            ' Shares are value/total with two decimals, and the total's own row shows 1.00. With a
            ' zero or negative total the shares keep their previous text.
            If S > 0 Then
                For x As Short = 0 To 5
                    Lbl(x).Text = VB6Replacer.Format(ValR(Tex(x).Text) / S, "##,##0.00")
                Next x
            End If

            ' Balance is total inflows minus total outflows, written to both balance boxes.
            T = ValR(_Texta_5.Text) - ValR(_TextD_7.Text)
            TexBT.Text = VB6Replacer.Format(T, "##,##0.0")
            TexBTE.Text = VB6Replacer.Format(T, "##,##0.0")

        End If
    End Sub
	
	''' <summary>
	''' Selects the whole text on entry so that typing replaces it.
	''' </summary>
	Private Sub Texta_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Texta_2.Enter, _Texta_0.Enter, _Texta_1.Enter, _Texta_3.Enter, _Texta_4.Enter, _Texta_5.Enter
		Dim Casella As System.Windows.Forms.TextBox
		With eventSender
			Casella = eventSender
			
			Casella.SelectionStart = 0
			Casella.SelectionLength = Len(Casella.Text)
			
			' Entering the precipitation box overwrites it with the rain volume, area × rainfall
			' depth. Example: 25 km² and 1000 mm give 25,000,000 m² × 1 m = 25,000,000 m³.
			If Casella Is _Texta_0 Then
				
				Dim VolP, Prec, Evap As Double
				'UPGRADE_WARNING: Couldn't resolve default property of object ValR(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				VolP = ValR(_Text1_6.Text) * 1000000
				'UPGRADE_WARNING: Couldn't resolve default property of object ValR(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				Prec = ValR(_Text1_0.Text) / 1000
				Evap = VolP * Prec
				
				Casella.Text = VB6Replacer.Format(Evap, "##,##0.0")
			End If
		End With
	End Sub
	
	''' <summary>
	''' Same bookkeeping for the outflow column. Rows 0 to 6 are summed straight from the input
	''' boxes, and row 7 is the total.
	''' </summary>
	Private Sub TextD_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _TextD_0.TextChanged, _TextD_5.TextChanged, _TextD_4.TextChanged, _TextD_2.TextChanged, _TextD_1.TextChanged, _TextD_3.TextChanged, _TextD_6.TextChanged, _TextD_7.TextChanged
        Dim I As Short
        Dim S, Ris As Double
        Dim T As Object

        If eventSender Is _TextD_0 Then

            I = 0

        ElseIf eventSender Is _TextD_1 Then

            I = 1

        ElseIf eventSender Is _TextD_2 Then


            I = 2

        ElseIf eventSender Is _TextD_3 Then

            I = 3

        ElseIf eventSender Is _TextD_4 Then

            I = 4

        ElseIf eventSender Is _TextD_5 Then

            I = 5

        ElseIf eventSender Is _TextD_6 Then

            I = 6

        ElseIf eventSender Is _TextD_7 Then

            I = 7

        End If

        Dim Textd() As System.Windows.Forms.TextBox = {_TextD_0, _TextD_1, _TextD_2, _TextD_3, _TextD_4, _TextD_5, _TextD_6, _TextD_7}
        Dim TextDE() As System.Windows.Forms.TextBox = {_TextDE_0, _TextDE_1, _TextDE_2, _TextDE_3, _TextDE_4, _TextDE_5, _TextDE_6, _TextDE_7}
        Dim LbD() As System.Windows.Forms.Label = {_LblD_0, _LblD_1, _LblD_2, _LblD_3, _LblD_4, _LblD_5, _LblD_6, _LblD_7}

        ' The total row (7) is excluded so that writing _TextD_7 below does not retrigger the sum.
        If I < 7 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object ValR(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Ris = ValR(Textd(I).Text)
            TextDE(I).Text = VB6Replacer.Format(Ris, "##,##0.0")

            S = 0
            ' Storage change (row 6) is added as an outflow.
            For x As Short = 0 To 6
                'UPGRADE_WARNING: Couldn't resolve default property of object ValR(Textd()). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                S = S + ValR(Textd(x).Text)
            Next x

            _TextD_7.Text = S

            TextDE(7).Text = VB6Replacer.Format(S, "##,##0.0")

            If S > 0 Then
                For x As Short = 0 To 7
                    'UPGRADE_WARNING: Couldn't resolve default property of object ValR(Textd()). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    'UPGRADE_WARNING: Couldn't resolve default property of object Textd(x).Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    LbD(x).Text = VB6Replacer.Format(ValR(Textd(x).Text) / S, "##,##0.00")
                Next x
            End If

            T = ValR(_Texta_5.Text) - ValR(_TextD_7.Text)
            TexBT.Text = VB6Replacer.Format(T, "##,##0.0")
            TexBTE.Text = VB6Replacer.Format(T, "##,##0.0")

        End If
    End Sub
End Class
