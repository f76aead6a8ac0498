' Provides the basin drawing form's handlers for the information tabs, rescaling of the basin
' geometry, automatic generation and drawing of sub-basins cut off by closure sections, and the
' statistics text boxes for one section. All of them read and write the shared Bacino(1) record,
' whose arrays are used from index 1, with section 0 serving as the whole-basin reference.
' Mnuscala_click multiplies every stored coordinate, then calls GeneraSottoBacini to rebuild each
' flagged section's outline and channel. It then recomputes the drawing extents and zooms.
' DrawSottoBacini later draws the CoordinateBacino and CoordinateAsta arrays that
' GeneraSottoBacini filled, for the section chosen by SottoBacinoVista.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports Terrain
Imports GlobalStrings = Microsoft.VisualBasic.Strings

Partial Friend Class Form_Disegno
	Inherits System.Windows.Forms.Form
	'=========================================================

#Region "Windows Form Designer generated code "
#End Region

	'--------------
	'=================================================================================================
	'=================================================================================================
    Private Sub Pinfo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Pinfo.SelectedIndexChanged

        ' Being Static, oldtab keeps its value between calls; it is set from the tab index the
        ' first time and refreshed at the end of every handled change.
        Static oldtab As Short = CShort(Pinfo.SelectedIndex)
        Dim h As Short
        Dim Valore As Object
        Dim itemTxt As Object
        Dim TextCombo As System.Windows.Forms.ComboBox

        ' With Resume Next, a failing statement is skipped and the handler continues. An empty
        ' array bound, for example, leaves that list partly filled instead of raising an error.
        On Error Resume Next
        ' A disabled tab is left as it is, and none of its lists are refilled.
        If Not Pinfo.SelectedTab.Enabled Then
            Exit Sub
        End If
        '---------------------------------------------------------------------------------------------------------------------
		Select Case CInt(Pinfo.SelectedIndex)
			' One item is added per return period from index 1 up. CShort rounds each value to a
			' whole number, so tr entries 1..3 holding 50, 100 and 200 give three items.
			Case 2
				ComboBoxTemporitornoSez.Items.Clear()
				For Valore = 1 To UBound(Bacino(1).DatiGen.tr)
					ComboBoxTemporitornoSez.Items.Add(Utility.Lr(50359) & CStr(CShort(Bacino(1).DatiGen.tr(Valore).Valore)))
				Next 
				' On an empty list this assignment fails and is skipped under Resume Next.
				ComboBoxTemporitornoSez.SelectedIndex = 0
				
				h = 1 'Sezione 1
				CaricaListViewSezioni(h)
				
				'--------------------------------------------------------------------------------------------------------------------------------
			Case 1 ' Chiusura
                ' Sections are listed from index 0, the reference section Load_Text divides by. A
                ' blank or whitespace name is replaced by the section prefix followed by a
                ' localized label.
                TextCombo = CmbChiusura
                With TextCombo
                    .Items.Clear()
                    For Valore = 0 To UBound(Bacino(1).SezioniChiusura)
                        itemTxt = Bacino(1).SezioniChiusura(Valore).Nome
                        itemTxt = If(String.IsNullOrWhiteSpace(itemTxt), Setup_Renamed.PrefissoSezioni & Utility.Lr(50363), itemTxt)
                        .Items.Add(itemTxt)
                    Next
                    ' An empty list gets SelectedIndex -1, so no item is selected.
                    .SelectedIndex = If(.Items.Count > 0, 0, -1)
                End With

                ' The tooltips show the texts returned by Metodo_Altitudine and Autore_TC.
                ToolTip1.SetToolTip(_Lbl1_11, Metodo_Altitudine())
                ToolTip1.SetToolTip(_Lbl1_1, Autore_TC())
                ' ---------------------------------------------------------------
                Me.FrmSez.Visible = Bacino(1).DatiGen.AnalisiIdrografica

            ' Selecting tab 0 changes nothing beyond the oldtab update.
            Case 0

                '--------------------------------------------------------------------------------------------------------------------
            Case 3 'Vista Inondazione
                ' CType maps 0 to Unchecked, 1 to Checked and 2 to Indeterminate.
                ChkAreaPiena.CheckState = CType(Setup_Renamed.EsondazioneFill, System.Windows.Forms.CheckState)
                ChkVistaEsondazione.CheckState = CType(Setup_Renamed.EsondazioneVisibile, System.Windows.Forms.CheckState)
                ChkSpline.CheckState = CType(Setup_Renamed.AreeEsondateSpline, System.Windows.Forms.CheckState)

                TextCombo = CmbTempoRitorno
                With TextCombo
                    .Items.Clear()
                    ' The combo is filled only when the section upper bound exceeds 1, otherwise
                    ' it stays empty. Item 0 is a fixed localized entry, and item k is return
                    ' period tr(k), so EsondazioneIndex picks among them directly.
                    If UBound(Bacino(1).SezioniChiusura) > 1 Then
                        .Items.Add(Utility.Lr(50486))
                        For Valore = 1 To UBound(Bacino(1).DatiGen.tr)
                            Dim x = CShort(Bacino(1).DatiGen.tr(Valore).Valore)
                            .Items.Add(Utility.Lr(50251) & CStr(" Tr = ") & CShort(x))
                        Next
                        .SelectedIndex = EsondazioneIndex
                    End If
                End With
                '---------------------------------------------------------------------------------------------------------------------
        End Select
        oldtab = CShort(Pinfo.SelectedIndex)
    End Sub

    ''' <summary>
    ''' The modal dialog returns only when closed, and it is disposed straight after.
    ''' </summary>
    Private Sub SSCommand1_Click()
        Form_Sintesi.ShowDialog()
        Form_Sintesi.Dispose()
    End Sub
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Text1_1.TextChanged
        Dim tpFile As String

        ' The file type is the last character of the text, except that a "*p" ending counts as
        ' "b". For example "x.h" loads the basin vertices, "x*p" loads a secondary branch, and an
        ' unknown ending loads nothing.
        If VB.Right(_Text1_1.Text, 2) = "*p" Then
            tpFile = "b"
        Else
            tpFile = VB.Right(_Text1_1.Text, 1)
        End If

        Select Case tpFile
            Case Is = "h"
                Load_VerticiBacino(Fg2, 1)
            Case Is = "g"
                Load_VerticiQuotati(Fg2, 1)
            Case Is = "a"
                Load_AstaPrincipale(Fg2, 1)
            Case Is = "b"
                ' The secondary branch index is one less than the selected index of the vertices
                ' combo on MDIForm1.
                Load_AstaSecondaria(Fg2, 1, CInt(MDIForm1.ComboVertici.SelectedIndex) - 1)
            Case Is = "c"
                Load_VerticiSottoBacino(Fg2, 1, SottoBacinoVista)
        End Select
    End Sub
    Public Sub Mnuscala_click()

        Dim Scala, NewScala As Single
        Dim S As String
        Dim jk, Indice, NumeroVertici As Short
        Dim ii As Short

        On Error Resume Next

        ' The InputBox defaults to 0. An empty, zero or negative factor leaves the method before
        ' anything is saved or rescaled.
        S = InputBox(Utility.Lr(50629), My.Application.Info.Title, 0)
        Scala = CSng(ValR(S))

        If Scala <= 0 Then Exit Sub

        ' The temporary file is written and a fresh, empty DEM node mesh is created. The mesh is
        ' registered in cMesh under its Id before any coordinate changes.
        Put_FileTemp(MDIForm1.File1)
        TIN = New Mesh
        Terr = New Terrain.Triangulator
        cMesh = New Collection

        TIN.Name = "Nodi Dem"
        cMesh.Add(TIN, TIN.Id)

        ' SALVATAGGIO INFO DEGLI OGGETTI BACINO IN MEMORIA CENTRALE

        With Bacino(1)

            ' Only x and Y are multiplied, so elevations keep their values. With Scala = 2, the
            ' point (10, 5) becomes (20, 10). Index 0 of each array is not touched.
            jk = CShort(UBound(.Mcoord))

            For ii = 1 To jk
                .Mcoord(ii).x = .Mcoord(ii).x * Scala
                .Mcoord(ii).Y = .Mcoord(ii).Y * Scala
            Next ii

            jk = CShort(UBound(.ACoord))

            For ii = 1 To jk
                .ACoord(ii).x = .ACoord(ii).x * Scala
                .ACoord(ii).Y = .ACoord(ii).Y * Scala
            Next ii

            ' Each secondary branch has its own vertex array, scaled from its own index 1.
            jk = CShort(UBound(.AsteSecondarieCoord))  '<= NumGrafAsteSecondarie

            For ii = 1 To jk
                NumeroVertici = CShort(UBound(.AsteSecondarieCoord(ii).Mcoord))

                For Indice = 1 To NumeroVertici
                    .AsteSecondarieCoord(ii).Mcoord(Indice).x = .AsteSecondarieCoord(ii).Mcoord(Indice).x * Scala
                    .AsteSecondarieCoord(ii).Mcoord(Indice).Y = .AsteSecondarieCoord(ii).Mcoord(Indice).Y * Scala
                Next Indice
            Next ii

            jk = CShort(UBound(.SezioniChiusura))  ' NumeroSezioni

            ' Both endpoints and the midpoint Pm of each section from 1 up are scaled. Section 0
            ' keeps its stored points.
            For ii = 1 To jk
                .SezioniChiusura(ii).P1.x = .SezioniChiusura(ii).P1.x * Scala
                .SezioniChiusura(ii).P1.Y = .SezioniChiusura(ii).P1.Y * Scala
                .SezioniChiusura(ii).P2.x = .SezioniChiusura(ii).P2.x * Scala
                .SezioniChiusura(ii).P2.Y = .SezioniChiusura(ii).P2.Y * Scala

                .SezioniChiusura(ii).Pm.x = .SezioniChiusura(ii).Pm.x * Scala
                .SezioniChiusura(ii).Pm.Y = .SezioniChiusura(ii).Pm.Y * Scala
            Next ii

            jk = CShort(UBound(.VQCoord)) ' TotX

            For ii = 1 To jk
                .VQCoord(ii).x = .VQCoord(ii).x * Scala
                .VQCoord(ii).Y = .VQCoord(ii).Y * Scala
            Next ii

            ' The sub-basins are regenerated after scaling, so their outlines come from the new
            ' coordinates.
            GeneraSottoBacini()

            ' The extents start from opposite ±1e30 values, so the first vertex sets both minimum
            ' and maximum. Only the basin outline Mcoord is scanned.
            MaxX = -1.0E+30
            MaxY = -1.0E+30
            MinX = 1.0E+30
            MinY = 1.0E+30

            For ii = 1 To CShort(UBound(Bacino(1).Mcoord))
                With Bacino(1).Mcoord(ii)
                    If (.x < MinX) Then MinX = .x
                    If (.x > MaxX) Then MaxX = .x
                    If (.Y < MinY) Then MinY = .Y
                    If (.Y > MaxY) Then MaxY = .Y
                End With
            Next ii

            dExt.Min.x = MinX
            dExt.Min.Y = MinY
            dExt.Max.x = MaxX
            dExt.Max.Y = MaxY

        End With

        ' The new extents are stored in dExt before ZoomTutto is called.
        Call ZoomTutto()

    End Sub
    Public Sub GeneraSottoBacini()
        P.DrawStyle = 2

        On Error Resume Next

        Dim jy, jk, NumeroVertici, Ops As Short
        Dim Coor() As Coord
        Dim xO As Double, yO As Double
        Dim x1 As Double, y1 As Double
        Dim AA, BB, Alfa1 As Double
        Dim Strng As String
        Dim x11 As Double, y11 As Double

        Dim x1P As Double, y1P As Double
        ' COORDINATE MAX E MIN
        Dim cdXMin As Double, cdXMax As Double
        Dim cdYMin As Double, cdYMax As Double
        Dim GP As Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint


        With Bacino(1)

            ' For every section flagged 1, the line P1–P2 is intersected with each edge of the
            ' closed outline. The last edge wraps around, so with 4 vertices the edges are 1-2,
            ' 2-3, 3-4 and 4-1.
            NumeroVertici = CShort(UBound(.Mcoord))

            For jy = 1 To CShort(UBound(.SezioniChiusura))

                If (.SezioniChiusura(jy).Generazioneautomaticabacino = 1) Then

                    ' Ops restarts at 0 for each section, so the ReDim Preserve below keeps Coor
                    ' exactly as long as this section's crossing count.
                    Ops = 0
                    xO = .SezioniChiusura(jy).P1.x
                    yO = .SezioniChiusura(jy).P1.Y
                    x1 = .SezioniChiusura(jy).P2.x
                    y1 = .SezioniChiusura(jy).P2.Y

                    For jk = 1 To NumeroVertici

                        If jk = NumeroVertici Then
                            x1P = Bacino(1).Mcoord(NumeroVertici).x
                            y1P = Bacino(1).Mcoord(NumeroVertici).Y
                            x11 = Bacino(1).Mcoord(1).x
                            y11 = Bacino(1).Mcoord(1).Y
                        Else
                            x1P = Bacino(1).Mcoord(jk).x
                            y1P = Bacino(1).Mcoord(jk).Y
                            x11 = Bacino(1).Mcoord(jk + 1).x
                            y11 = Bacino(1).Mcoord(jk + 1).Y
                        End If

                        Call Module_Math.Inters1(xO, yO, x1, y1, x1P, y1P, x11, y11, AA, BB, Alfa1)

                        CadFunctions.DrawStyle = 2 '================================================================

                        ' A crossing whose x or y equals exactly 0 is not recorded.
                        If AA <> 0 And BB <> 0 Then
                            If Alfa1 = 2 Or Alfa1 = 3 Then ' retta
                                Ops = CShort(Ops + 1)  ' Alfa1 = 2  Retta   ===   Alfa1 = 3 intersezione uguale a punti consecutivi
                                ReDim Preserve Coor(Ops)
                                Coor(Ops).x = AA
                                Coor(Ops).Y = BB
                                ' The crossing takes the elevation of the edge's starting vertex,
                                ' and t stores the edge index jk.
                                Coor(Ops).z = Bacino(1).Mcoord(jk).z
                                Coor(Ops).t = jk
                            End If
                        End If

                    Next jk

                    ' Fewer than two crossings means the section line does not cut the outline.
                    ' Such a section is skipped and the remaining sections are still processed.
                    If Ops < 2 Then
                        Dim s = "Errore sub() bacino sezione  : " & .SezioniChiusura(jy).Nome
                        MsgBox(s, MsgBoxStyle.Information)
                        Continue For
                    End If

                    ' Only the first two crossings are drawn, as a red line. Any further crossings
                    ' stay in Coor and are passed on to the outline generation.
                    CAD.dwLine(Coor(1).x, Coor(1).Y, Coor(2).x, Coor(2).Y, Color.Red)

                    Dim Asta() As Coord
                    Dim SottoBacino() As Coord

                    ' The channel is built from the section midpoint Pm, then the sub-basin
                    ' outline from the crossings and Pm. Both are copied into the section arrays
                    ' that DrawSottoBacini draws.
                    Generazione_Aste_Sezioni_Chiusura(.SezioniChiusura(jy).Pm, Asta)

                    CopyArrayNET(Asta, Bacino(1).SezioniChiusura(jy).CoordinateAsta)

                    Call Generazione_Bacini_Sezioni_Chiusura(Coor, .SezioniChiusura(jy).Pm, SottoBacino)

                    CopyArrayNET(SottoBacino, Bacino(1).SezioniChiusura(jy).CoordinateBacino)
                End If
            Next jy

        End With

        ' The draw style set to 2 during generation is reset to 0 here.
        CadFunctions.DrawStyle = 0
    End Sub
    Public Function DrawSottoBacini() As Geostru.xDirectCad.GeoStruCad.Objects.GCadPoligon
        Dim j As Short
        Dim NumeroVertici, ii As Short
        Dim x() As Double
        Dim Y() As Double
        Dim z() As Double
        Dim MG As Single
        Dim MyPoint As Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint
        Dim oz As Integer

        On Error Resume Next
        MG = Prop_pntfs
        ' SottoBacinoVista selects the section. Zero or a negative value draws nothing and returns
        ' Nothing.
        j = SottoBacinoVista
        If j <= 0 Then Exit Function

        ' If j is past the last section, this read fails and is skipped, ii stays 0, and nothing
        ' is drawn.
        ii = CShort(UBound(Bacino(1).SezioniChiusura(j).CoordinateBacino))   ' Numero Vertici

        If (j <= UBound(Bacino(1).SezioniChiusura) And ii > 0) Then

            With Bacino(1).SezioniChiusura(j)

                ' Slot 0 is unused and slot ii+1 repeats vertex 1 to close the ring. With ii = 5,
                ' the polygon receives 6 points, the sixth equal to the first.
                ReDim x(ii + 1)
                ReDim Y(ii + 1)
                ReDim z(ii + 1)

                For NumeroVertici = 1 To ii

                    x(NumeroVertici) = .CoordinateBacino(NumeroVertici).x
                    Y(NumeroVertici) = .CoordinateBacino(NumeroVertici).Y
                    z(NumeroVertici) = .CoordinateBacino(NumeroVertici).z

                Next

                x(ii + 1) = .CoordinateBacino(1).x  ' Ultimo punto per chiudere il poligono
                Y(ii + 1) = .CoordinateBacino(1).Y
                z(ii + 1) = .CoordinateBacino(1).z

                DrawSottoBacini = Vb6CadFunctions_Module.dwPolyGonBase1(CAD, x, Y, ii + 1, Color.Lime, Color.Lime)

                ' Both label loops run to ii+1, so the first vertex gets a second marker.
                ' Elevations are printed with two decimals; otherwise the index is printed, and
                ' the closing point shows ii+1 over vertex 1.
                If VISTAQUOTE Then ' Disegna le Quote dei vertici
                    For NumeroVertici = 1 To CShort(UBound(z))      ' TotX
                        DrawPoint(x(NumeroVertici), Y(NumeroVertici), ColorTranslator.ToOle(Drawing.Color.Magenta), 1, 5, False)
                        CAD.dwPrint(VB6Replacer.Format(z(NumeroVertici), "0.00"), x(NumeroVertici), Y(NumeroVertici), MG)
                    Next NumeroVertici
                Else
                    For NumeroVertici = 1 To CShort(UBound(x))
                        DrawPoint(x(NumeroVertici), Y(NumeroVertici), ColorTranslator.ToOle(Drawing.Color.Magenta), 1, 5, False)
                        CAD.dwPrint(NumeroVertici, x(NumeroVertici), Y(NumeroVertici), MG)
                    Next NumeroVertici
                End If

                ' The channel is drawn as segments between consecutive CoordinateAsta points at
                ' width 2, and the width is then reset to 1.
                Me.CAD.DrawWidth = 2
                For NumeroVertici = 1 To (UBound(.CoordinateAsta) - 1)
                    CAD.dwLine(.CoordinateAsta(NumeroVertici).x, .CoordinateAsta(NumeroVertici).Y, .CoordinateAsta(NumeroVertici + 1).x, .CoordinateAsta(NumeroVertici + 1).Y, ColorTranslator.FromOle(Setup_Renamed.ColoreAstePrincipali))
                Next
                Me.CAD.DrawWidth = 1
            End With
        End If
    End Function
    Public Sub Load_Text(ByRef jk As Short)
        Dim textCValue As Single
        Dim A_Argo As Single
        Dim ACumuleSez As Single
        Dim ICumu As Single

        ' The share is the section area over section 0's area, as a percentage rounded to two
        ' decimals. 2.5e6 over 10e6 gives 25. A reference area of zero or less leaves it at 0.
        A_Argo = Bacino(1).SezioniChiusura(0).AreaBacino
        ACumuleSez = Bacino(1).SezioniChiusura(jk).AreaBacino

        ' calcoli
        If A_Argo > 0 Then ICumu = Math.Round((ACumuleSez / A_Argo) * 100, 2)

        With Bacino(1).SezioniChiusura(jk)

            _Text11_0.Text = CStr(ICumu)
            ' The area is divided by 1,000,000, and the centroid, perimeter and channel length by
            ' 1000. The number formats come from localized strings.
            _Text11_1.Text = VB6Replacer.Format(.AreaBacino / 1000000, Lr(50576))
            _Text11_2.Text = VB6Replacer.Format(.BaricentroBacino.x / 1000, Lr(50577))
            _Text11_3.Text = VB6Replacer.Format(.BaricentroBacino.Y / 1000, Lr(50577))
            _Text11_4.Text = VB6Replacer.Format(.PerimetroBacino / 1000, Lr(50577))
            _Text11_5.Text = VB6Replacer.Format(.AltitudinemediaBacino, Lr(50577))
            _Text11_6.Text = VB6Replacer.Format(.QuotaSezioneChiusura, Lr(50577))
            _Text11_7.Text = VB6Replacer.Format(.LunghezzaAstaPrincipale / 1000, Lr(50577))
            _Text11_8.Text = VB6Replacer.Format(.Pendenza_MediaFiume, Lr(50577))
            _Text11_9.Text = VB6Replacer.Format(.Tc, Lr(50577))
            _Text11_10.Text = VB6Replacer.Format(.PendenzaBacino, Lr(50577))

            ' The box is checked when the flag is 1, the same value GeneraSottoBacini tests before
            ' generating a section.
            ChkSottobacini.CheckState = .Generazioneautomaticabacino
        End With

    End Sub
End Class
