' Lets the user pick two calculation options and a height per return period for two grids, then
' stores them in Bacino(1).DatiGen.OpzMp. Load copies the stored options into the radio buttons,
' forces a positive PassoDH, fills both grids through Load_Grid and derives the two height limits
' from the closing sections. When an option button becomes checked, its handler fills grid column
' 3 with heights that Altezza_MU computes from the check flows of a closing section. Commandg
' validates each grid height against its limit before saving; Cmdcancel closes the form without
' saving.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class FRM_OPZCALCOLO
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Vertical extent of the last closing section's box, set in Load and used by Commandg as the
	''' upper bound for every HIM entry.
	''' </summary>
	Dim Hmax_M As Single
	''' <summary>
	''' Vertical extent of the first closing section's box, the upper bound for every HIV entry.
	''' </summary>
	Dim Hmax_V As Single
	
	Private Sub Cmdcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmdcancel.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' Saves in this order: OpzV, the HIV column, OpzM, the HIM column, then PassoDH. The first
	''' height above its limit shows a message and exits with the form still open, while anything
	''' already assigned stays in OpzMp.
	''' </summary>
	Private Sub Commandg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Commandg_1.Click
		Dim i, ii As Short
		With Bacino(1).DatiGen.OpzMp
			If _OptV_0.Checked = True Then
				.OpzV = 0
			ElseIf _OptV_1.Checked = True Then 
				.OpzV = 1
			End If
			
			' Grid row i corresponds to tr(i) in both grids, since Load_Grid fills them that way,
			' so one count serves both loops.
			ii = UBound(Bacino(1).DatiGen.tr)
			For i = 1 To ii
				Bacino(1).DatiGen.OpzMp.HIV(i) = ValR(FGCV.Item(i, 3))
				' Hmax_V and Hmax_M stay 0 when no closing section exists, so any
				' positive height is rejected then.
				If Bacino(1).DatiGen.OpzMp.HIV(i) > Hmax_V Then
					MsgBox(Lr(50418, "") & aq.gk(27820) & i & aq.gk(27593) & Lr(50419, ""), MsgBoxStyle.Information, Nothing)
					Exit Sub
				End If
			Next 
			
			If _OptM_0.Checked = True Then
				.OpzM = 0
			ElseIf _OptM_1.Checked = True Then 
				.OpzM = 1
			End If
			
			For i = 1 To ii
				Bacino(1).DatiGen.OpzMp.HIM(i) = ValR(FGCM.Item(i, 3))
				If Bacino(1).DatiGen.OpzMp.HIM(i) > Hmax_M Then
					MsgBox(Lr(50418, "") & aq.gk(27820) & i & aq.gk(27593) & Lr(50420, ""), MsgBoxStyle.Information, Nothing)
					Exit Sub
				End If
			Next 
			
			' PassoDH is reached only after every height has passed its check.
			.PassoDH = ValR(TxtScansione.Text)
		End With
		Me.Close()
	End Sub
	
	Private Sub FRM_OPZCALCOLO_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		SSTab1.SelectedIndex = 1
		' The option handlers below write column 3, so both grids get their four columns first.
		FGCV.Cols.Count = 4 : FGCM.Cols.Count = 4
		Call TranslateForm(Me)
		With Bacino(1).DatiGen.OpzMp
			If .OpzV = 1 Then
				_OptV_1.Checked = True
			Else
				_OptV_0.Checked = True
			End If
			If .OpzM = 1 Then
				_OptM_1.Checked = True
			Else
				_OptM_0.Checked = True
			End If
			' A zero or negative step is replaced by 0.1, so the box always opens with a positive
			' value.
			If .PassoDH <= 0 Then
				.PassoDH = 0.1
			End If
			TxtScansione.Text = CStr(.PassoDH)
		End With
		' Setting the option buttons above fires their handlers, which write computed heights into
		' column 3. Load_Grid runs afterwards and overwrites that column with the stored HIV/HIM
		' values.
		Call Load_Grid()
		Dim imax As Object = UBound(Bacino(1).SezioniChiusura)
		Dim Info As String
		If imax < 1 Then
			Info = Lr(50516, "")
		Else
			' Height is box top minus box bottom; for example, Min.Y 10 and Max.Y 13.5 give a
			' limit of 3.5.
			Hmax_M = Bacino(1).SezioniChiusura(imax).Sezione.Box.Max.Y - Bacino(1).SezioniChiusura(imax).Sezione.Box.Min.Y
			Hmax_V = Bacino(1).SezioniChiusura(1).Sezione.Box.Max.Y - Bacino(1).SezioniChiusura(1).Sezione.Box.Min.Y
			Info = aq.gk(27621) & Lr(50517, "") & aq.gk(27424) & VB6Replacer.Format(Hmax_V, aq.gk(27426)) & aq.gk(27434) & Lr(50518, "") & aq.gk(27424) & VB6Replacer.Format(Hmax_M, aq.gk(27426))
		End If
		Lblinfo.Text = Lr(50519, "") & aq.gk(6077) & Info
	End Sub
	
	Private Sub OptM_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptM_0.CheckedChanged, _OptM_1.CheckedChanged
		If eventSender.Checked Then
			Dim index As Short = If(eventSender Is _OptM_0, 0, 1)
			' Only _OptM_1 recomputes the heights; choosing _OptM_0 leaves column 3 unchanged.
			If index <> 0 Then
				Dim idro, i As Object
				Dim imax As Short = UBound(Bacino(1).SezioniChiusura)
				' Heights come from the last closing section, the same one that gives Hmax_M.
				With Bacino(1).SezioniChiusura(imax).Sezione
					Dim iimax As Short = UBound(.Qverifica)
					Dim QxH(iimax) As Single
					For i = 1 To iimax
						QxH(i) = Altezza_MU(.Qverifica(i).QAssegnata, imax)
					Next 
					For idro = 1 To UBound(Bacino(1).DatiGen.OpzMp.HIV)
						FGCM.Item(idro, 1) = Bacino(1).DatiGen.tr(idro).Descrizione
						FGCM.Item(idro, 2) = Bacino(1).DatiGen.tr(idro).Valore
						' Row idro takes the height from Qverifica(idro), so the i-th return
						' period is paired with the i-th check flow.
						FGCM.Item(idro, 3) = QxH(idro)
					Next 
				End With
			End If
		End If
	End Sub
	
	Private Sub OptV_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptV_0.CheckedChanged, _OptV_1.CheckedChanged
		If eventSender.Checked Then
            Dim idro, i As Integer
            Dim ipk As Short = 1
            ' ipk = 1 selects the first closing section, the one behind Hmax_V. Unlike the M
            ' handler, either button becoming checked rewrites column 3.
            With Bacino(1).SezioniChiusura(ipk).Sezione
                Dim iimax As Short = UBound(.Qverifica)
                Dim QxH(iimax) As Single
                For i = 1 To iimax
                    QxH(i) = Altezza_MU(.Qverifica(i).QAssegnata, ipk)
                Next i
                For idro = 1 To UBound(Bacino(1).DatiGen.OpzMp.HIV)
                    FGCV.Item(idro, 1) = Bacino(1).DatiGen.tr(idro).Descrizione
                    FGCV.Item(idro, 2) = Bacino(1).DatiGen.tr(idro).Valore
                    FGCV.Item(idro, 3) = QxH(idro)
                Next
            End With
		End If
	End Sub
	
	Public Sub Load_Grid()
		Dim i As Short
		
        Dim imax As Short = UBound(Bacino(1).DatiGen.tr)
        ' Resizes both height arrays to match tr while keeping existing entries, so each
        ' return-period row has a stored height.
        ReDim Preserve Bacino(1).DatiGen.OpzMp.HIV(imax)
		ReDim Preserve Bacino(1).DatiGen.OpzMp.HIM(imax)
		
		With FGCV
			SetFGridProperties(FGCV, True)
			FGCV.Cols.Count = 4
            ' Row 0 holds the column headers, and data rows start at 1 to match the 1-based tr
            ' array.
            FGCV.Item(0, 1) = Lr(50080, "")
            FGCV.Item(0, 2) = aq.gk(6005) & Lr(50472, "") & aq.gk(5763)
            FGCV.Item(0, 3) = Lr(50237, "") & aq.gk(5856)
            For i = 1 To UBound(Bacino(1).DatiGen.OpzMp.HIV)
                FGCV.Item(i, 1) = Bacino(1).DatiGen.tr(i).Descrizione
                FGCV.Item(i, 2) = Bacino(1).DatiGen.tr(i).Valore
                FGCV.Item(i, 3) = Bacino(1).DatiGen.OpzMp.HIV(i)
            Next 
			Call SetFGridColWidth(FGCV, False, 3, False, True, 0)
		End With
		
		
		With FGCM
			FGCM.Cols.Count = 4
			Call SetFGridProperties(FGCM, True)
            FGCM.Item(0, 1) = Lr(50080, "")
            FGCM.Item(0, 2) = aq.gk(6005) & Lr(50472, "") & aq.gk(5763)
            FGCM.Item(0, 3) = Lr(50237, "") & aq.gk(5856)
            For i = 1 To UBound(Bacino(1).DatiGen.OpzMp.HIV)
                FGCM.Item(i, 1) = Bacino(1).DatiGen.tr(i).Descrizione
                FGCM.Item(i, 2) = Bacino(1).DatiGen.tr(i).Valore
                FGCM.Item(i, 3) = Bacino(1).DatiGen.OpzMp.HIM(i)
            Next 
			Call SetFGridColWidth(FGCM, False, 3, False, True, 0)
		End With
	End Sub
End Class
