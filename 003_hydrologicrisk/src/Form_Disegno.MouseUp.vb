' Handles a mouse release on the drawing surface and, by the active tool in STool, finishes the
' edit it drives. It moves or selects objects, resizes text, and inserts or deletes closure
' sections, elevation points and the vertices of the basin boundary and the main and secondary
' channels. Vertex lists are used from index 1 to their upper bound. A deletion shifts the later
' items down and then shrinks the array. Most edits end with Redraw1 and Put_FileTemp, and
' Init_Tools runs after every case that does not leave early.
Option Strict Off
Option Explicit On
Imports System.Drawing.Drawing2D
Imports Geostru.Utility
Imports MsgBox_Dormeto
Imports Geostru.Utility.Vb6CadFunctions_Module
Partial Friend Class Form_Disegno
	Inherits System.Windows.Forms.Form
	Private Sub P_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles P.MouseUp
		Dim i As Short
		Dim Ix, Iy, Q As Double
		Dim C As String
		Dim sl As Single
		' Integer division maps the flag values to small codes: Left (&H100000) becomes 1, Right
		' becomes 2 and Middle becomes 4. The modifier keys are reduced the same way, so Shift,
		' Control and Alt give 1, 2 and 4.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X
		Dim Y As Single = eventArgs.Y
		' The pixel position is converted through CAD.xPixToPt and CAD.yPixToPt. Insertions store
		' these values, while the move and select tests below keep using the pixel X and Y.
		Dim tmpX As Single = CAD.xPixToPt(X)
		Dim tmpY As Single = CAD.yPixToPt(Y)
		' Cleared on every release, whatever tool is active.
		ModificaVertice = 0
		' When no mouse button is reported, nothing is done and Init_Tools is skipped.
		If Not Button = 0 Then
			Dim j As Short
			Dim quota As Single
			Dim max As Short
			Dim n As Short
			Select Case STool
				Case STATOPULSANTI.ModificaVerticeBacino
					Put_FileTemp(MDIForm1.File1)
				Case STATOPULSANTI.ModificaVerticeAstaPrincipale
					Put_FileTemp(MDIForm1.File1)
				Case STATOPULSANTI.ModificaVerticeAstaSecondaria
					Put_FileTemp(MDIForm1.File1)
				Case STATOPULSANTI.ModificaSezioneChiusura
					' A right click on a closure section that is found opens its context menu at
					' the screen cursor.
					ModificaSezione = Cercasezionechiusura(tmpX, tmpY)
					If ModificaSezione > 0 And Button = 2 Then mnusezione.Show(System.Windows.Forms.Cursor.Position)
				Case STATOPULSANTI.TMOVENODE
					If Button = 1 And sel.obj <> "" Then
						' The object moves only if the pointer has travelled more than 2 pixels on
						' either axis from tmpSx and tmpSy, so a plain click does not shift it.
						If Math.Abs(X - CadFunctions.tmpSx) > 2 Or Math.Abs(Y - CadFunctions.tmpSy) > 2 Then MoveObj(X, Y)
					End If
					AutoRedraw(P, True)
					' After a move, the tool always falls back to selection.
					STool = STATOPULSANTI.TSELECT
				Case STATOPULSANTI.TMOVE
					If Not Button <> 1 Then
						If Math.Abs(X - CadFunctions.tmpSx) > 2 Or Math.Abs(Y - CadFunctions.tmpSy) > 2 Then MoveObj(X, Y)
					End If
					AutoRedraw(P, True)
					STool = STATOPULSANTI.TSELECT
				Case STATOPULSANTI.TSELECT
					' A drag selects by rectangle only when nothing is already picked in sel.obj.
					If Button = 1 And sel.obj = "" Then SelectByRect(CadFunctions.tmpSx, CadFunctions.tmpSy, X, Y)
					If SelectedText <> 0 And Button = 1 Then
						' Selected text moves only when the release point differs from tmpSx and
						' tmpSy.
						If Not (CadFunctions.tmpSx = X) Or Not (CadFunctions.tmpSy = Y) Then
							MoveText(X, Y, True)
							AutoRedraw(P, True)
							Redraw1()
						End If
					End If
				Case STATOPULSANTI.T_RESIZETEXT
					If CAD.OnDraw Then
						ResizeText(X, Y)
						STool = STATOPULSANTI.TSELECT
						AutoRedraw(P, True)
						CAD.OnDraw = False
						Redraw1()
						' Leaves before Init_Tools, once the resize has been applied and OnDraw
						' cleared.
						Exit Sub
					End If
				Case STATOPULSANTI.TZDIN
					SetScrollBars()
				Case STATOPULSANTI.CancellaSezioneChiusura
					' With no section picked (Jpunto = 0), the handler exits without calling
					' Init_Tools.
					If Jpunto > 0 Then
						Put_FileTemp(MDIForm1.File1)
						Nve = UBound(Bacino(1).SezioniChiusura)
						' Deleting the last item only needs a shrink. For example, with Nve = 5
						' and Jpunto = 2, items 3 to 5 move to 2 to 4 and the upper bound becomes
						' 4.
						If Jpunto = Nve Then
							ReDim Preserve Bacino(1).SezioniChiusura(Jpunto - 1)
						Else
							For j = Jpunto To Nve - 1
								Bacino(1).SezioniChiusura(j) = Bacino(1).SezioniChiusura(j + 1)
							Next j
							ReDim Preserve Bacino(1).SezioniChiusura(Nve - 1)
						End If
						Redraw1()
					Else
						Exit Sub
					End If
				Case STATOPULSANTI.InserisciSezioneChiusura
					SezCorrente = Cercasezionechiusura(tmpX, tmpY)
					' A new section is attempted only when the click is not on an existing one and
					' the two points in Dis have different x values.
					If SezCorrente = 0 And Dis(1).x <> Dis(2).x Then
						IntersezioneAstaSezione(Dis(1), Dis(2), Ix, Iy, Q, sl, C)
						' An empty C returned by IntersezioneAstaSezione means no usable crossing,
						' so a message is shown and the handler exits before Init_Tools.
						If Len(C) = 0 Then
							MsgBox(Lr(50408, aq.gk(87835)), MsgBoxStyle.Information)
							Exit Sub
						End If
						If InserimentoPossibile(Ix, Iy, C) Then
							Nve = SezioneChiusura_Ins2(Dis, Ix, Iy, Q, sl, C)
							SezCorrente = Nve
							Setup_Renamed.EsondazioneVisibile = 0
							MDIForm1.TXTINFO.Text = NotaConvenzioni
							If SezCorrente > 0 Then
								Put_FileTemp(MDIForm1.File1)
								' The flow and check arrays are sized to n, the upper bound of the
								' general tr list. Index j then copies each tr value from 1 to n.
								n = UBound(Bacino(1).DatiGen.tr)
								ReDim Preserve Bacino(1).SezioniChiusura(SezCorrente).Sezione.Qverifica(n)
								ReDim Preserve Bacino(1).SezioniChiusura(SezCorrente).QRazionale(n)
								' Every new section starts with an empty own boundary, and its
								' automatic generation flag is set.
								ReDim Preserve Bacino(1).SezioniChiusura(SezCorrente).CoordinateBacino(0)
								ReDim Preserve Bacino(1).SezioniChiusura(SezCorrente).Sezione.Esondazione(n)
								Bacino(1).SezioniChiusura(SezCorrente).Generazioneautomaticabacino = 1
								For j = 1 To UBound(Bacino(1).SezioniChiusura(SezCorrente).QRazionale)
									Bacino(1).SezioniChiusura(SezCorrente).QRazionale(j).tr = Bacino(1).DatiGen.tr(j).Valore
								Next j
							End If
							Put_FileTemp(MDIForm1.File1)
						Else
							MsgBox(Lr(50645), MsgBoxStyle.Information)
						End If
					ElseIf SezCorrente > 0 And SezCorrente <= UBound(Bacino(1).SezioniChiusura) Then
						Put_FileTemp(MDIForm1.File1)
						MDIForm1.ClosableTabControl1.ShowForm(Form_SezioniChiusura)
					Else
						MsgBox(Lr(50409), MsgBoxStyle.Information)
					End If
					Redraw1()
					'MODIFICA
				Case STATOPULSANTI.AggiuntaVerticiQuotatiBacino
					Nve = UBound(Bacino(1).VQCoord) + 1
					ReDim Preserve Bacino(1).VQCoord(Nve)
					Bacino(1).VQCoord(Nve).x = tmpX
					Bacino(1).VQCoord(Nve).Y = tmpY
					' The new point takes its elevation from ZUltimoPunto. R_Triangulate flags
					' that the surface must be rebuilt.
					Bacino(1).VQCoord(Nve).z = ZUltimoPunto
					Load_Vertici_Toolbar(aq.gk(87692), Nve, tmpX, tmpY, ZUltimoPunto)
					R_Triangulate = True
					Put_FileTemp(MDIForm1.File1)
					Redraw1()
				Case STATOPULSANTI.CalcellaVerticeQuotato
					Nve = UBound(Bacino(1).VQCoord)
					' The toolbar is loaded with the count taken before the deletion and with
					' elevation 0.
					Load_Vertici_Toolbar(aq.gk(87692), Nve, tmpX, tmpY, 0)
					If Jpunto > 0 Then
						If Jpunto = Nve Then
							ReDim Preserve Bacino(1).VQCoord(Jpunto - 1)
						Else
							For j = Jpunto To Nve - 1
								Bacino(1).VQCoord(j) = Bacino(1).VQCoord(j + 1)
							Next j
							ReDim Preserve Bacino(1).VQCoord(Nve - 1)
						End If
						Put_FileTemp(MDIForm1.File1)
					End If
					R_Triangulate = True
					Redraw1()
					Text1_TextChanged(_Text1_1, New System.EventArgs())
					'FINE MODIFICA
				Case STATOPULSANTI.CalcellaVerticeBacino
					' When a sub-basin is in view, the picked vertex is removed from that
					' section's own boundary. Otherwise it is removed from the main boundary
					' Mcoord.
					If SottoBacinoVista > 0 And Jpunto > 0 Then
						i = SottoBacinoVista
						With Bacino(1).SezioniChiusura(i)
							Nve = UBound(.CoordinateBacino)
							If Jpunto = Nve Then
								ReDim Preserve .CoordinateBacino(Jpunto - 1)
							Else
								For j = Jpunto To Nve - 1
									.CoordinateBacino(j) = .CoordinateBacino(j + 1)
								Next j
								ReDim Preserve .CoordinateBacino(Nve - 1)
							End If
							Put_FileTemp(MDIForm1.File1)
						End With
					End If
					Redraw1()
					If SottoBacinoVista = 0 And Jpunto > 0 Then
						Nve = UBound(Bacino(1).Mcoord)
						If Jpunto = Nve Then
							ReDim Preserve Bacino(1).Mcoord(Jpunto - 1)
						Else
							For j = Jpunto To Nve - 1
								Bacino(1).Mcoord(j) = Bacino(1).Mcoord(j + 1)
							Next j
							ReDim Preserve Bacino(1).Mcoord(Nve - 1)
						End If
						Init_Tools()
						R_Triangulate = True
						Redraw1()
						Text1_TextChanged(_Text1_1, New System.EventArgs())
						Put_FileTemp(MDIForm1.File1)
					End If
					'MODIFICA
				Case STATOPULSANTI.Inserisciverticibacino
					Nve = UBound(Bacino(1).Mcoord) + 1
					ReDim Preserve Bacino(1).Mcoord(Nve)
					' When snapping is on and an elevation point was picked, that point is copied
					' into the boundary and removed from VQCoord. The loop is empty when Jpunto is
					' the last index, and the shrink still drops that index.
					If Jpunto > 0 And UBound(Bacino(1).VQCoord) > 0 And SNAPNODO Then
						Bacino(1).Mcoord(Nve) = Bacino(1).VQCoord(Jpunto)
						quota = CSng(Bacino(1).Mcoord(Nve).z)
						max = UBound(Bacino(1).VQCoord)
						For j = Jpunto To max - 1
							Bacino(1).VQCoord(j) = Bacino(1).VQCoord(j + 1)
						Next j
						ReDim Preserve Bacino(1).VQCoord(max - 1)
					Else
						Bacino(1).Mcoord(Nve).x = tmpX
						Bacino(1).Mcoord(Nve).Y = tmpY
						Bacino(1).Mcoord(Nve).z = ZUltimoPunto
						' Without a snap, the boundary vertex is placed at the click with the last
						' elevation used.
						quota = CSng(ZUltimoPunto)
					End If
					Load_Vertici_Toolbar(aq.gk(87696), Nve, tmpX, tmpY, quota)
					Init_Tools()
					R_Triangulate = True
					Redraw1()
					'FINE MODIFICA
					Put_FileTemp(MDIForm1.File1)
				Case STATOPULSANTI.TagliaVerticebacino
					' The user enters a value (default 0). ValR converts it, and it is passed to
					' Insert_Vertex_Bacino with the click point.
					C = InputBox(aq.gk(87456), My.Application.Info.Title, 0)
					Sl = ValR(C)
					Insert_Vertex_Bacino(Bacino(1).Mcoord, tmpX, tmpY, Sl, i)
					R_Triangulate = True
					Redraw1()
					Put_FileTemp(MDIForm1.File1)
					'MODIFICA 26/09/2015
				Case STATOPULSANTI.InsericiVerticeAstaPrincipale
					Nve = UBound(Bacino(1).ACoord) + 1
					ReDim Preserve Bacino(1).ACoord(Nve)
					MDIForm1.TXTINFO.Text = NotaConvenzioni
					quota = ZUltimoPunto
					' Snapping here only borrows the picked point's elevation. The vertex still
					' goes at the click position, and VQCoord is left unchanged.
					If Jpunto > 0 And UBound(Bacino(1).VQCoord) > 0 And SNAPNODO Then
						quota = CSng(Bacino(1).VQCoord(Jpunto).z)
					End If
					Bacino(1).ACoord(Nve).x = tmpX
					Bacino(1).ACoord(Nve).Y = tmpY
					Bacino(1).ACoord(Nve).z = quota
					Load_Vertici_Toolbar(aq.gk(87491), Nve, tmpX, tmpY, quota)
					Init_Tools()
					R_Triangulate = True
					Redraw1()
					Put_FileTemp(MDIForm1.File1)
				Case STATOPULSANTI.CalcellaVerticeAstaPrincipale
					If Jpunto > 0 Then
						Nve = UBound(Bacino(1).ACoord)
						If Jpunto = Nve Then
							ReDim Preserve Bacino(1).ACoord(Jpunto - 1)
						Else
							For j = Jpunto To Nve - 1
								Bacino(1).ACoord(j) = Bacino(1).ACoord(j + 1)
							Next j
							ReDim Preserve Bacino(1).ACoord(Nve - 1)
						End If
						' The surface is rebuilt at once, but only if a triangulation already
						' exists.
						If TIN.tr.TriangleCount > 0 Then Triangulate()
						'FINE MODIFICA
						Text1_TextChanged(_Text1_1, New System.EventArgs())
						Redraw1()
						Put_FileTemp(MDIForm1.File1)
					End If
				Case STATOPULSANTI.TagliaVerticeAstaPrincipale
					'MODIFICA
					Nve = UBound(Bacino(1).ACoord)
					'FINE MODIFICA
					ReDim xxv(Nve)
					' The channel is copied into Single work arrays for InsertPt and then rebuilt
					' without Preserve. The rebuild uses whatever Nve holds after that call, and
					' coordinates pass through Single precision.
					ReDim yyv(Nve)
					ReDim zzv(Nve)
					For j = 1 To Nve
						xxv(j) = CSng(Bacino(1).ACoord(j).x)
						yyv(j) = CSng(Bacino(1).ACoord(j).Y)
						zzv(j) = CSng(Bacino(1).ACoord(j).z)
					Next j
					InsertPt(Nve, xxv, yyv, zzv, tmpX, tmpY, 0, i, False)
					ReDim Bacino(1).ACoord(Nve)
					For j = 1 To Nve
						Bacino(1).ACoord(j).x = xxv(j)
						Bacino(1).ACoord(j).Y = yyv(j)
						Bacino(1).ACoord(j).z = zzv(j)
					Next j
					R_Triangulate = True
					Redraw1()
					Put_FileTemp(MDIForm1.File1)
					'MODIFICA 15/10/2023
				Case STATOPULSANTI.CalcellaVerticeAstaSecondaria
					If Jpunto > 0 Then
						Nve = UBound(Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord)
						If Jpunto = Nve Then
							ReDim Preserve Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(Jpunto - 1)
						Else
							For j = Jpunto To Nve - 1
								Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(j) = Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(j + 1)
							Next j
						End If
						' The shrink sits after the If, so it runs for both the last-item case and
						' the shifted case.
						ReDim Preserve Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(Nve - 1)
						Text1_TextChanged(_Text1_1, New System.EventArgs())
						Redraw1()
						Put_FileTemp(MDIForm1.File1)
					End If
				Case STATOPULSANTI.TagliaVerticeAstaSecondaria
					' An index past the known secondary channels leaves the Select, but Init_Tools
					' still runs.
					If IndiceAstaSecondaria > UBound(Bacino(1).AsteSecondarieCoord) Then Exit Select
					Nve = UBound(Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord)
					ReDim xxv(Nve)
					ReDim yyv(Nve)
					ReDim zzv(Nve)
					For j = 1 To Nve
						xxv(j) = CSng(Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(j).x)
						yyv(j) = CSng(Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(j).Y)
						zzv(j) = CSng(Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(j).z)
					Next j
					InsertPt(Nve, xxv, yyv, zzv, tmpX, tmpY, 0, i, False)
					ReDim Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(Nve)
					For j = 1 To Nve
						Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(j).x = xxv(j)
						Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(j).Y = yyv(j)
						Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(j).z = zzv(j)
					Next j
					Redraw1()
					Put_FileTemp(MDIForm1.File1)
					'FINE MODIFICA 15/10/2023
					'FINE MODIFICA 26/09/2015
				Case STATOPULSANTI.InsericiVerticeAstaSecondaria
					' The secondary channel array grows to reach the index, and the new channel
					' gets a vertex list with upper bound 0. This lets UBound work and makes the
					' first vertex land at index 1.
					If UBound(Bacino(1).AsteSecondarieCoord) < IndiceAstaSecondaria Then
						ReDim Preserve Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria)
						ReDim Preserve Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(0)
					End If
					Nve = UBound(Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord) + 1
					ReDim Preserve Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(Nve)
					quota = ZUltimoPunto
					' As for the main channel, a snap copies only the elevation of the picked
					' point.
					If Jpunto > 0 And UBound(Bacino(1).VQCoord) > 0 And SNAPNODO Then
						quota = CSng(Bacino(1).VQCoord(Jpunto).z)
					End If
					Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(Nve).x = tmpX
					Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(Nve).Y = tmpY
					Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(Nve).z = quota
					Load_Vertici_Toolbar(aq.gk(87518), Nve, tmpX, tmpY, quota)
					Redraw1()
					'FINE MODIFICA
					Put_FileTemp(MDIForm1.File1)
			End Select
			' Runs after every case that did not exit early, including cases that made no change.
			Init_Tools()
		End If
	End Sub
End Class
