' Event handlers for the drawing form: context-menu commands, keyboard shortcuts and mouse-down
' handling on the canvas P, all driving the shared CAD state and the basin data in Bacino(1). Most
' handlers change module or form state (STool, selection flags, display toggles) and then call
' Redraw1 so the canvas reflects the change. Mouse-down reads the active tool in STool to decide
' whether a click selects, starts a drag, adds a drawing point or opens a menu. The handlers that
' fill Z values first make sure the TIN mesh has triangles, then interpolate each vertex of
' Bacino(1).ACoord on that mesh.
Option Strict Off
Option Explicit On

Imports C1.Win.FlexGrid
Imports Geostru
Imports Geostru.Math
Imports Geostru.xDirectCad
Imports System.Windows.Forms.DataVisualization.Charting
Imports Geostru.Terrain
Imports hydrologicrisk.Module_Constants
Imports hydrologicrisk.Module_Flex
Imports hydrologicrisk.Module_Grafica
Imports hydrologicrisk.Module_MsgBox
Partial Friend Class Form_Disegno
	Inherits System.Windows.Forms.Form
    Private Sub LblQS_Click(eventSender As Object, eventArgs As EventArgs) Handles LblQS.Click
        Dim IVert As Short
        Dim TraspConv, ZIdeale, TransResi As Double


        ' Interpolation needs a triangulated mesh, so the surface is built on demand when it has
        ' no triangles yet.
        If TIN.tr.TriangleCount = 0 Then
            Triangulate()
        End If

        ' Index 0 is skipped; vertices run from 1 to the upper bound, so an array with only slot 0
        ' leaves the loop empty. Each vertex gets the Z of the mesh surface at its X,Y.
        For IVert = 1 To UBound(Bacino(1).ACoord)
            TraspConv = Bacino(1).ACoord(IVert).X
            TransResi = Bacino(1).ACoord(IVert).Y
            ZIdeale = TIN.tr.InterpolateZ(TraspConv, TransResi, 0.0)
            Bacino(1).ACoord(IVert).z = ZIdeale
        Next

        ' The refreshed Z values are reloaded into grid Fg2.
        Load_AstaPrincipale(Fg2, 1)

    End Sub

    Private Sub LblQS_MouseMove(eventSender As Object, eventArgs As Windows.Forms.MouseEventArgs) Handles LblQS.MouseMove
        LblQS.Font = VB6Replacer.FontChangeUnderline(LblQS.Font, True)
    End Sub

    Private Sub ListViewSezioni_ItemClick(eventSender As Object, eventArgs As EventArgs) Handles ListViewSezioni.Click
        If ListViewSezioni.SelectedItems.Count = 0 Then Exit Sub

        ' The list index is 0-based but sections are stored from index 1, so the first list row
        ' maps to SezioniChiusura(1).
        SezCorrente = ListViewSezioni.SelectedIndices(0) + 1

        ' Opens the sections form only for an index that exists in the array; Put_FileTemp on
        ' MDIForm1.File1 is called before switching tabs.
        If SezCorrente > 0 And SezCorrente <= UBound(Bacino(1).SezioniChiusura) Then

            Put_FileTemp(MDIForm1.File1)
            MDIForm1.ClosableTabControl1.ShowForm(Form_SezioniChiusura)
        End If
    End Sub
	
    Sub mnuareab_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuareab.Click
        ' Inverts the current check mark: CInt(True) is -1 and Abs makes it 1, so an unchecked
        ' item sets Riempimento to 1 and a checked one sets it to 0. The right-click menu re-reads
        ' Riempimento to set the check, so each click toggles the fill.
        Setup_Renamed.Riempimento = System.Math.Abs(CInt(mnuareab.Checked = False))
        Redraw1()
    End Sub
    Sub mnucalcella_Click(eventSender As Object, eventArgs As EventArgs) Handles mnucalcella.Click
        ' Writes an empty string over the Fg2 cells between row 1, column 1 and the last row,
        ' column 4, then returns the cursor and scroll position to the top.
        Module_FlexC1.Flex_LetCellText(Fg2, 1, 1, Fg2.Rows.Count - 1, 4, "")
        Fg2.Select(1, 1)
        Fg2.TopRow = 1
    End Sub
    Private Sub mnucalcoloquote_Click()
        Dim IVert As Short
        Dim TraspConv, TransResi, ZIdeale As Double
        On Error GoTo err_mnucalcoloquote_Click


        ' Rebuilds the mesh from the basin's coordinate arrays before any Z is read from it.
        Triangulate1(Bacino(1).Mcoord, Bacino(1).VQCoord, Bacino(1).ACoord, 0)
        Redraw1()

        ' When triangulation produced no triangles the vertex Z values are left as they were.
        If TIN.tr.TriangleCount > 0 Then

            For IVert = 1 To UBound(Bacino(1).ACoord)
                TraspConv = Bacino(1).ACoord(IVert).X
                TransResi = Bacino(1).ACoord(IVert).Y
                ZIdeale = TIN.tr.InterpolateZ(TraspConv, TransResi, 0.0)
                Bacino(1).ACoord(IVert).z = ZIdeale
            Next
        End If
        Exit Sub
err_mnucalcoloquote_Click:
        ' Any failure in triangulation or interpolation ends the routine with the error text shown
        ' in a modal box.
        MsgBox(Err.Description, MsgBoxStyle.ApplicationModal, Nothing)
    End Sub
    Sub mnucopia_Click(eventSender As Object, eventArgs As EventArgs) Handles mnucopia.Click
        Dim OperazioneAttiva As Short

        ' OperazioneAttiva is never assigned, so Copy_Grid always receives 0.
        Copy_Grid(Fg2, OperazioneAttiva)

    End Sub
    Sub mnuelimina_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuelimina.Click

        Put_FileTemp(MDIForm1.File1)

        ' Shrinks the sections array to the unused slot 0 and empties its nested arrays, so every
        ' loop that starts at index 1 finds no sections.
        ReDim Bacino(1).SezioniChiusura(0)
        ReDim Bacino(1).SezioniChiusura(0).QRazionale(0)
        ReDim Bacino(1).SezioniChiusura(0).Sezione.Qverifica(0)

        Init_Tools()
        Redraw1()
        Exit Sub
    End Sub

    Sub mnuincolla_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuincolla.Click
        Dim TipoIncolla As String
        If Microsoft.VisualBasic.Right(_Text1_1.Text, 2) = "@9" Then
            TipoIncolla = "@2"
        Else
            TipoIncolla = Microsoft.VisualBasic.Right(_Text1_1.Text, 2)
        End If
        If Len(TipoIncolla) = 0 Then
            MsgBox(Utility.Lr(50406, ""), MsgBoxStyle.ApplicationModal, Nothing)
            Exit Sub
        End If
        Module_FlexC1.Flex_Copia_Incolla_Seleziona(Fg2, Module_FlexC1.OPERAZIONEFLEX.flxINCOLLA, False)

        ' The two-character suffix of _Text1_1 picks which basin array the pasted grid rows are
        ' saved into; a "@9" suffix is saved as "@2", and an unknown suffix saves nothing but
        ' still redraws.
        Select Case TipoIncolla
            Case "@1"
                Save_VerticiBacino(Fg2, 1)
            Case "@4"
                Save_VerticiQuotati(Fg2, 1)
            Case "@3"
                Save_AstaPrincipale(Fg2, 1)
            Case "@2"
                ' Fg2.Tag carries the index passed to Save_AstaSecondaria.
                Save_AstaSecondaria(Fg2, 1, CShort(Val(Fg2.Tag)))
        End Select
        Redraw1()
    End Sub
    Sub mnuinvertidirezionesezione_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuinvertidirezionesezione.Click

        If ModificaSezione <= UBound(Bacino(1).SezioniChiusura) Then
            With Bacino(1).SezioniChiusura(ModificaSezione)
                ' Exchanging the two endpoints reverses the section's direction without moving it.
                Swap(.P1.X, .P2.X)
                Swap(.P1.Y, .P2.Y)
            End With
            Redraw1()
        End If
    End Sub

    Sub mnunascondiTriangolazione_Click(eventSender As Object, eventArgs As EventArgs) Handles mnunascondiTriangolazione.Click
        ' Like the fill toggle, the new value is the opposite of the menu's current check state.
        NascondiTriangolazione = (mnunascondiTriangolazione.Checked = False)
        Redraw1()
    End Sub
    Sub mnutext_Click(eventSender As Object, eventArgs As EventArgs) Handles mnutext.Click
        With New Form_Text
            ' The dialog works on the currently selected text object; the canvas is redrawn after
            ' it closes so edits show.
            .SetObj(obj(SelectedText))
            .ShowDialog()
            .Dispose()
        End With
        Redraw1()
    End Sub
    Sub mnutriangolazione_Click(eventSender As Object, eventArgs As EventArgs) Handles mnutriangolazione.Click

        ' Replaces the mesh, triangulator and mesh collection with new instances, dropping the
        ' previous triangulation; the collection then holds only the new mesh, keyed by its Id.
        TIN = New Mesh
        Terr = New Triangulator
        cMesh = New Collection

        TIN.Name = "TIN"
        cMesh.Add(TIN, TIN.Id)

        Redraw1()

    End Sub
    Sub MostraNumerazioneVertici_Click(eventSender As Object, eventArgs As EventArgs) Handles MostraNumerazioneVertici.Click
        MostraNumVertici = Not MostraNumVertici
        MostraNumerazioneVertici.Checked = MostraNumVertici
        Redraw1()
    End Sub
    Private Sub P_KeyDown(sender As Object, e As Windows.Forms.KeyEventArgs) Handles P.KeyDown

        ' Only the first matching branch runs, so Ctrl+Alt+S is tested before Ctrl+S; otherwise
        ' Ctrl+Alt+S would also satisfy the Ctrl+S test and trigger a plain save.
        If e.KeyCode = Keys.Delete Then
            DeleteSelection()
        ElseIf e.KeyCode = Keys.A And e.Shift Then
            Trasla_Coordinate()
        ElseIf e.KeyCode = Keys.T And e.Control Then
            Form_NewTCEV.Show()
        ElseIf e.KeyCode = Keys.Escape Then
            STool = STATOPULSANTI.TSELECT
        ElseIf e.KeyCode = Keys.F1 Then
            DoActionExecute_FormDisegno(MDIForm1.RB_Help)
        ElseIf e.KeyCode = Keys.S And e.Control And e.Alt Then
            DoActionExecute_FormDisegno(MDIForm1.AMRB_SalvaConNome)
        ElseIf e.KeyCode = Keys.S And e.Control Then
            DoActionExecute_FormDisegno(MDIForm1.AMRB_Salva)
        ElseIf e.KeyCode = Keys.Z And e.Control Then
            DoActionExecute_FormDisegno(MDIForm1.RB_Annulla)
        ElseIf e.KeyCode = Keys.Y And e.Control Then
            DoActionExecute_FormDisegno(MDIForm1.RB_Ripeti)
        End If
    End Sub
    Private Sub P_KeyPress(ByRef KeyAscii As Short)
        ' Errors in the cleanup calls are ignored so every remaining reset step still runs.
        On Error Resume Next
        ' ** Cancel Button (ESC)
        If KeyAscii = 27 Then
            ' Zeroing the key tells P_KeyPressEvent to mark the key press as handled.
            KeyAscii = 0
            DeselectAll()
            ClearPts()
            CAD.OnDraw = False
            interrompianalisi = True
            STool = STATOPULSANTI.TSELECT
        End If
    End Sub
    Private Sub P_KeyPressEvent(sender As Object, e As Windows.Forms.KeyPressEventArgs) Handles P.KeyPress
        ' Converts the character to a ByRef code so P_KeyPress can cancel it by setting it to 0.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        P_KeyPress(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub
	Private Sub P_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles P.MouseDown
        Dim TmpZ As Single
        ' MouseButtons values divided by &H100000 give Left = 1, Right = 2, Middle = 4.
        Dim Button As Short = eventArgs.Button \ &H100000
        ' Modifier keys divided by &H10000 give Shift = 1, Control = 2, Alt = 4; Shift+Control
        ' gives 3, so any modifier makes this value nonzero.
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim x As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        Dim TmpX As Single = Utility.GetCadTransposedMouseX(P, eventArgs)
        Dim TmpY As Single = Utility.GetCadTransposedMouseY(P, eventArgs)
        ' TmpZ is never assigned and stays 0, so points added by clicks have Z = 0.
        R_Triangulate = False

        If eventArgs.Button = Windows.Forms.MouseButtons.Right Then
            Pinfo.Tag = 0
        End If

        ' The middle button forces the move tool before the tool switch, so a middle click never
        ' reaches the selection branch.
        If eventArgs.Button = Windows.Forms.MouseButtons.Middle Then
            STool = STATOPULSANTI.TMOVE
        End If

        ' Any mouse-down on the canvas marks the drawing as needing a save.
        Da_Salvare = True

        Select Case STool

            Case STATOPULSANTI.TSELECT
                If SelectedText > 0 Then
                    ' Clicking a corner of the already selected text starts a resize drag whose
                    ' start point is kept in tmpBx/tmpBy.
                    If CheckTextCorner(TmpX, TmpY) Then
                        AutoRedraw(P, False)
                        CAD.OnDraw = True

                        STool = STATOPULSANTI.T_RESIZETEXT

                        CadFunctions.tmpBx = x
                        CadFunctions.tmpBy = Y

                        Exit Sub
                    End If
                End If

                OldSel = SelectedText
                ' Without any modifier key the old selection is cleared; with Shift, Control or
                ' Alt held (value 1, 2 or 4) the new hit is added to it.
                If Shift = 0 Then
                    DeselectAll()
                End If

                SelectedText = FindText(TmpX, TmpY)

                If SelectedText > 0 Then

                    sel.obj = "T"
                    sel.idx = SelectedText
                    sel.coll = "obj"
                    obj(SelectedText).Seleziona = True

                    CadFunctions.tmpSx = x
                    CadFunctions.tmpSy = Y
                    CadFunctions.tmpBx = x
                    CadFunctions.tmpBy = Y

                    AutoRedraw(P, True)

                    Redraw1()
                    AutoRedraw(P, False)

                    ' A left click on text just selects it; any other button also opens the object
                    ' menu at the cursor.
                    If Button = 1 Then
                        Exit Sub
                    End If

                    mnuobj.Show(System.Windows.Forms.Control.MousePosition)
                    Exit Sub
                Else
                    ' Redraws only when the previous text selection changed, so its highlight is
                    ' removed.
                    If OldSel <> SelectedText Then
                        Redraw1()
                    End If

                    If FindObj(TmpX, TmpY, Prop_Grip) Then

                        If sel.obj = "Img" And Button = 2 And STool = STATOPULSANTI.CalibraRaster Then
                            InsertImg()
                        Else
                            AutoRedraw(P, False)
                            obj(sel.idxc).Seleziona = True

                            FillLocalData
                            DrawSelection
                            ' An index of -1 sets the move tool for the whole object; any other
                            ' index sets the node-move tool.
                            If sel.idx = -1 Then
                                STool = STATOPULSANTI.TMOVE
                            Else
                                STool = STATOPULSANTI.TMOVENODE
                            End If
                            CAD.DrawAll()
                        End If

                        ' The click position becomes both the start and current drag point for the
                        ' move that follows.
                        CadFunctions.tmpSx = x
                        CadFunctions.tmpSy = Y
                        CadFunctions.tmpBx = x
                        CadFunctions.tmpBy = Y
                        Exit Sub
                    End If
                End If

            Case STATOPULSANTI.TTEXT, STATOPULSANTI.TRECT
                ' Drawing takes two clicks: the first clears old points, opens drawing mode and
                ' stores the start; the second stores the end point and completes the text or
                ' rectangle.
                If CAD.OnDraw Then
                    AddPoint(TmpX, TmpY, TmpZ)

                    If STool = STATOPULSANTI.TTEXT Then
                        If Button = 1 Then
                            ' For text, only a left second click places it; any other button
                            ' discards the collected points.
                            EnterText(TmpX, TmpY)
                        Else
                            ClearPts()
                        End If
                    ElseIf STool = STATOPULSANTI.TRECT Then
                        StoreRect()
                    End If

                    AutoRedraw(P, True)
                    CAD.OnDraw = False
                    Redraw1()
                Else
                    ClearPts()
                    CAD.OnDraw = True
                    AddPoint(TmpX, TmpY, TmpZ)
                    AutoRedraw(P, False)
                End If

            Case STATOPULSANTI.TZWIN
                P.ZoomRWindow = Not P.ZoomRWindow

            Case STATOPULSANTI.InserisciSezioneChiusura
                SezCorrente = 0

                ' Both endpoints start at the click point, so the new closing section has zero
                ' length at this stage; SezCorrente 0 means no existing section is selected.
                Dis(1).X = TmpX
                Dis(1).Y = TmpY

                Dis(2).X = TmpX
                Dis(2).Y = TmpY

            Case STATOPULSANTI.MisuraDistanza
                Dis(1).X = TmpX
                Dis(1).Y = TmpY

                Dis(2).X = TmpX
                Dis(2).Y = TmpY
                ' Clears the previous measurement shown in the info box.
                MDIForm1.TXTINFO.Text = ""


            Case STATOPULSANTI.CancellaSezioneChiusura

            Case STATOPULSANTI.TPAN

            Case STATOPULSANTI.TZDIN

        End Select

        ' Reaching here with the right button means the selection branch found nothing to act on,
        ' so the canvas menu opens; its items are first synced with the mesh and display state.
        If Button = 2 And ModificaSezione = 0 Then

            mnutriangolazione.Enabled = (TIN.tr.TriangleCount > 0)
            mnunascondiTriangolazione.Enabled = (TIN.tr.TriangleCount > 0)
            mnunascondiTriangolazione.Checked = NascondiTriangolazione
            mnuareab.Checked = Setup_Renamed.Riempimento > 0
            mnucanvas.Show(System.Windows.Forms.Control.MousePosition)
        Else
            ' Every other click records its position as the start and current point for the drag
            ' that follows.
            CadFunctions.tmpSx = x
            CadFunctions.tmpSy = Y
            CadFunctions.tmpBx = x
            CadFunctions.tmpBy = Y

        End If

    End Sub
	''' <summary>
	''' Returns, through its ByRef arguments, the distance between the two points and the angle of
	''' the segment from the first point to the second, both computed by Cad_cMath.
	''' </summary>
	Sub Distanza(x1 As Single, y1 As Single, x2 As Single, y2 As Single, ByRef Dist As Single, ByRef Angolo As Single)
		Dim math As New Cad_cMath

        Dist = math.Dist(x1, y1, x2, y2)
        Angolo = math.GetAngle(x1, y1, x2, y2)

	End Sub
End Class
