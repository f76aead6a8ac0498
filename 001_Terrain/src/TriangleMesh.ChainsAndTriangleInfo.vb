' Slices the mesh triangles with a horizontal plane, chains the loose slice segments into
' polylines, and measures single triangles. IntersezioneTriangolo_Piano writes one segment per cut
' triangle into the segment list of the last RR entry and sets that entry's quota. Cercacatene
' later walks every RR entry and joins its segments, end to end, into polylines in cc, removing
' each segment from RR as it is used. The other members read or shift the shared Tr and Vert
' arrays to give area, perimeter, volume, centroid, point lookup, translation and
' triangle–triangle intersection.
Imports Dormeto.DirectCad.NET8

Partial Public Class TriangleMesh

    ''' <summary>
    ''' Set after the first call to TriangleIntersectTriangle, so that IsDemo is evaluated only once
    ''' per instance.
    ''' </summary>
    Private modProtection As Boolean
    ''' <summary>
    ''' Holds the cached IsDemo result; while it is True, TriangleIntersectTriangle returns False
    ''' without computing anything.
    ''' </summary>
    Private moduloCrC As Boolean

    ''' <summary>
    ''' Turns each RR entry's unordered segments into one or more polylines in cc, all tagged with
    ''' that entry's quota. A chain starts from the first remaining segment and then grows at either
    ''' end with any segment sharing an exact endpoint. When nothing more attaches and segments
    ''' remain, the next pass of the outer loop starts a new chain.
    ''' </summary>
    Private Sub Cercacatene()
        Dim i, j, k, i1, j1, jj, n, cont, ii As Integer

        '----Variabili per svincolamento dei punti
        Dim quota As Double
        Dim FlagEsco As Boolean
        Dim yes As Byte
        Dim perc As Integer

        ' cont runs across all levels, so cc collects the chains of every RR entry one after
        ' another rather than per level.
        cont = 0 : n = UBound(RR)
        Teller.SendEvents(1, False)
        For j = 1 To n
            Try
                '---- aggiorna StatusBar
                perc = j / n * 100 : If perc > 100 Then perc = 100
                Teller.SendEvents(perc, False)


                '--- controlla se è stato premuto il tasto ESC
                If AbortProc Then
                    AbortProc = False
                    LastErrorCode = Triangulator.cExitCodes.ecInterruptByUser
                    Exit Sub
                End If

                quota = RR(j).quota
                '----Verifica tutti i rami anche quelli spezzati
                For i = 1 To UBound(RR(j).L)
                    cont = cont + 1
                    ' The first chain rebuilds cc from scratch, dropping any chains left from a
                    ' previous run; index 0 of cc is never filled.
                    If cont = 1 Then
                        ReDim cc(1)
                    Else
                        ReDim Preserve cc(cont)
                    End If
                    cc(cont).quota = quota
                    ' Chain points use indices 1 and up; index 0 of cor stays unused, which
                    ' Aggiunge and EliminaCOR rely on.
                    ReDim Preserve cc(cont).cor(2)

                    '----SVINCOLAMENTO PUNTI
                    yes = 0
                    With cc(cont)
                        .cor(1).X = RR(j).L(1).x1
                        .cor(1).Y = RR(j).L(1).y1
                        .cor(2).X = RR(j).L(1).x2
                        .cor(2).Y = RR(j).L(1).y2
                    End With
                    ' The seed segment is removed at once so the search below never matches it
                    ' against itself; i1 is the number of segments still waiting.
                    i1 = EliminaRR(j, 1)
                    If i1 = 0 Then Exit For

                    ' Each pass looks for one segment touching either chain end. After a match the
                    ' scan restarts, because EliminaRR has shifted the later segments down one
                    ' slot.
                    Do
                        yes = 0 : j1 = i1
                        For jj = 1 To j1
                            k = UBound(cc(cont).cor)
                            '---punto iniziale conta i<0 il punto finale
                            If RR(j).L(jj).y1 = cc(cont).cor(1).Y And RR(j).L(jj).x1 = cc(cont).cor(1).X Then
                                ii = 1
                                Aggiunge(ii, cont, RR(j).L(jj).x2, RR(j).L(jj).y2)
                                '--- elimina il ramo svincolato
                                i1 = EliminaRR(j, jj)
                                yes = 1
                                '---punto finale conta  i<0 il punto iniziale
                            ElseIf RR(j).L(jj).x2 = cc(cont).cor(1).X And RR(j).L(jj).y2 = cc(cont).cor(1).Y Then
                                ii = 1
                                Aggiunge(ii, cont, RR(j).L(jj).x1, RR(j).L(jj).y1)
                                '--- elimina il ramo svincolato
                                i1 = EliminaRR(j, jj)
                                yes = 1
                                '---punto iniziale conta i>0 il punto finale
                            ElseIf RR(j).L(jj).x1 = cc(cont).cor(k).X And RR(j).L(jj).y1 = cc(cont).cor(k).Y Then
                                ii = 2
                                Aggiunge(ii, cont, RR(j).L(jj).x2, RR(j).L(jj).y2)
                                '--- elimina il ramo svincolato
                                i1 = EliminaRR(j, jj)
                                yes = 1
                                '---punto finale conta i>0 il punto iniziale
                            ElseIf RR(j).L(jj).x2 = cc(cont).cor(k).X And RR(j).L(jj).y2 = cc(cont).cor(k).Y Then
                                ii = 2
                                Aggiunge(ii, cont, RR(j).L(jj).x1, RR(j).L(jj).y1)
                                '--- elimina il ramo svincolato
                                i1 = EliminaRR(j, jj)
                                yes = 1

                            End If

                            If yes = 1 Then Exit For

                        Next jj
                    Loop Until i1 = 0 Or yes = 0
                    If i1 = 0 Then
                        Teller.SendEvents(100, False)
                        Exit For
                    Else
                        ' Segments are left over, so the count is refreshed and the next pass of
                        ' the For loop starts a new chain from them.
                        i1 = UBound(RR(j).L)
                    End If
                Next i
            Catch ex As Exception
            End Try
        Next j
        Teller.SendEvents(100, False)
    End Sub

    ''' <summary>
    ''' Adds a point to chain indiceCC: at the front when indice is 1, otherwise at the back. For a
    ''' front insert, cor = [_,P1,P2] becomes [_,Q,P1,P2] after every point shifts up one slot.
    ''' </summary>
    Private Sub Aggiunge(ByRef indice As Integer, ByRef indiceCC As Integer, ByRef X As Double, ByRef Y As Double)
        Dim K1 As Integer, i As Integer

        K1 = UBound(cc(indiceCC).cor) + 1
        ReDim Preserve cc(indiceCC).cor(K1)
        Select Case indice
            Case 1
                ' Copies run downward from the new top slot, so no point is overwritten before it
                ' has been moved.
                For i = K1 To 2 Step -1
                    cc(indiceCC).cor(i) = cc(indiceCC).cor(i - 1)
                Next i
                cc(indiceCC).cor(1).X = X
                cc(indiceCC).cor(1).Y = Y
            Case Else
                cc(indiceCC).cor(K1).X = X
                cc(indiceCC).cor(K1).Y = Y
        End Select
    End Sub

    ''' <summary>
    ''' Removes point indice from chain indiceCC and closes the gap; a chain with upper bound 1 or
    ''' less is released entirely. Errors are ignored through On Error Resume Next.
    ''' </summary>
    Private Sub EliminaCOR(ByRef indiceCC As Integer, ByRef indice As Integer)
        Dim n, i As Integer
        On Error Resume Next
        n = UBound(cc(indiceCC).cor)
        If n <= 1 Then
            cc(indiceCC).cor = Nothing
        Else
            ' Removing the last point needs no shifting; the shrinking ReDim below drops it.
            If n = indice Then
            Else
                For i = indice To n - 1
                    cc(indiceCC).cor(i) = cc(indiceCC).cor(i + 1)
                Next i
            End If
            n = n - 1
            ReDim Preserve cc(indiceCC).cor(n)
        End If

    End Sub

    ''' <summary>
    ''' Removes segment indice from RR(indiceRR).L by shifting later ones down and shrinking the
    ''' array. It returns the new upper bound, which equals the number of segments left because slot
    ''' 0 is unused. A list with only one segment is set to Nothing and 0 is returned.
    ''' </summary>
    Private Function EliminaRR(ByRef indiceRR As Integer, ByRef indice As Integer) As Integer
        Dim n, i As Integer
        Dim p() As linee
        ' Computed before the removal, so it is the count after removal: an upper bound of 5
        ' returns 4.
        n = UBound(RR(indiceRR).L) - 1
        If UBound(RR(indiceRR).L) = 1 Then
            RR(indiceRR).L = Nothing
        Else
            If UBound(RR(indiceRR).L) = indice Then
            Else
                ' The copy is taken first so that each shifted slot reads an unmodified value.
                ReDim p(UBound(RR(indiceRR).L))
                Array.Copy(RR(indiceRR).L, p, p.Length)
                For i = indice To RR(indiceRR).L.GetUpperBound(0) - 1
                    RR(indiceRR).L(i) = p(i + 1)
                Next
            End If
            ReDim Preserve RR(indiceRR).L(UBound(RR(indiceRR).L) - 1)
        End If
        EliminaRR = n
    End Function

    ''' <summary>
    ''' Cuts every triangle with the plane z = zPiano and stores each resulting segment
    ''' (x1,y1)-(x2,y2) in the segment list of the last RR entry. Each vertex is classed as below
    ''' (0), on (1) or above (2) the plane. The classes of the two lower vertices and the highest
    ''' vertex select a case code from c, and that code decides which vertices or edge crossings
    ''' form the segment.
    ''' </summary>
    Private Sub IntersezioneTriangolo_Piano(ByRef zPiano As Double)
        Dim c(2, 2, 2), sv1, sv2, sv3 As Short, temp As Short
        Dim zMax, zMin, quota As Double
        Dim indice As Integer, index As Integer
        Dim i As Integer, j As Short, k As Integer, n As Integer
        Dim x3 As Double, y3 As Double, x4 As Double, y4 As Double
        Dim deltaZ(2) As Double, iFlag(2) As Double, xT(2) As Double, yT(2) As Double

        Dim K1 As Integer

        '----costruisce la matrice delle coppie
        c(0, 0, 0) = 0
        c(0, 0, 1) = 0
        c(0, 0, 2) = 8
        c(0, 1, 0) = 0
        c(0, 1, 1) = 2
        c(0, 1, 2) = 5
        c(0, 2, 0) = 7
        c(0, 2, 1) = 6
        c(0, 2, 2) = 9
        c(1, 0, 0) = 0
        c(1, 0, 1) = 3
        c(1, 0, 2) = 4
        c(1, 1, 0) = 1
        c(1, 1, 1) = 3
        c(1, 1, 2) = 1
        c(1, 2, 0) = 4
        c(1, 2, 1) = 3
        c(1, 2, 2) = 0
        c(2, 0, 0) = 9
        c(2, 0, 1) = 6
        c(2, 0, 2) = 7
        c(2, 1, 0) = 5
        c(2, 1, 1) = 2
        c(2, 1, 2) = 0
        c(2, 2, 0) = 8
        c(2, 2, 1) = 0
        c(2, 2, 2) = 0

        ' The plane height is stored on the last RR entry, which Cercacatene later copies to every
        ' chain built from it.
        RR(UBound(RR)).quota = zPiano
        ' Segments are written from index 1 up, replacing whatever that list held before.
        K1 = 0


        For i = 1 To UBound(Tr)

            '--- copio i dati del Triangolo i-esimo collocandoli
            '--- in un vettore per affinita' di gestione
            With Tri(0)
                .X = Tr(i).A.X
                .Y = Tr(i).A.Y
                .z = Tr(i).A.z
            End With
            With Tri(1)
                .X = Tr(i).b.X
                .Y = Tr(i).b.Y
                .z = Tr(i).b.z
            End With

            With Tri(2)
                .X = Tr(i).C.X
                .Y = Tr(i).C.Y
                .z = Tr(i).C.z
            End With

            ' Sentinels well beyond any expected height, so the first vertex always replaces both.
            zMax = -1.0E+30 : zMin = 1.0E+30

            '----determino l'indice e la quota del vertice a quota piu' alta
            For j = 0 To 2
                With Tri(j)
                    ' Strict > keeps the lowest index among vertices tied for the highest z.
                    If .z > zMax Then indice = j : zMax = .z
                    If .z < zMin Then zMin = .z
                End With
            Next j

            '----verifico che zMin sia minore di zPiano
            If zMin <= zPiano Then

                '----calcolo il delta z rispetto al piano parallelo al piano xy
                '    a quota zPiano e imposta il flag a secondo del risultato
                '     che il delta z può assumere tre valori:
                '    -) nullo punto sul piano
                '    -) positivo punto sopra
                '    -) negativo punto sotto il piano

                For j = 0 To 2
                    deltaZ(j) = Tri(j).z - zPiano
                    xT(j) = Tri(j).X
                    yT(j) = Tri(j).Y
                    If deltaZ(j) > 0.0 Then
                        iFlag(j) = 2.0
                    ElseIf deltaZ(j) < 0.0 Then
                        iFlag(j) = 0.0
                    Else
                        iFlag(j) = 1.0
                    End If
                Next j

                '----attribuisce gl'indici sulle coppie (sv1,sv2,sv3) per richiamare
                '----i valori della matrice delle coppie
                temp = indice
                ' sv1 and sv2 are the two vertices other than the highest, always taken in
                ' ascending index order, as the table expects.
                If temp = 0 Then
                    sv1 = 1
                    sv2 = 2
                ElseIf temp = 1 Then
                    sv1 = 0
                    sv2 = 2
                ElseIf temp = 2 Then
                    sv1 = 0
                    sv2 = 1
                End If
                ' Example: top above, sv1 and sv2 below gives c(0,2,0)=7, so both edges leaving
                ' the top vertex are crossed.
                sv3 = c(iFlag(sv1), iFlag(temp), iFlag(sv2))
                '---- individua la coppia di vertici i cui lati intersecano il piano

                '   Si possono avere i sequenti casi:

                '   1 - Vertici giaicenti su xy : triangolo perimetrale
                '   ad gni creazione di piano triangolo da scartare 

                '   2 - Uno o due vertici giacenti su xy: un lato del triangolo
                '   sul piano: triangolo perimetrale. Se intersecato il triangolo 
                '   va scartato in qunto già trattato 

                '   3 - Piano che passa sopra solo un vertice: tutti e tre  i lati
                '   sono intersecati. 

                '   4 - Triangolo totalmente sotto o sopra il piano: bisogna 
                '    gestire il caso in cui il piano è perfettamente sul bordo  
                '    del triangolo

                Select Case sv3
                    Case 1
                        x3 = xT(sv1)
                        y3 = yT(sv1)
                        x4 = xT(temp)
                        y4 = yT(temp)
                    Case 2
                        x3 = xT(temp)
                        y3 = yT(temp)
                        x4 = xT(sv2)
                        y4 = yT(sv2)
                    Case 3
                        x3 = xT(sv2)
                        y3 = yT(sv2)
                        x4 = xT(sv1)
                        y4 = yT(sv1)
                    Case 4
                        x3 = xT(sv1)
                        y3 = yT(sv1)
                        ' Linear interpolation to the point where deltaZ is zero along edge
                        ' top–sv2. With top at x=0, deltaZ=6 and sv2 at x=10, deltaZ=-4: x = (-4·0
                        ' − 6·10)/(−4−6) = 6, i.e. 60% of the way along.
                        x4 = (deltaZ(sv2) * xT(temp) - deltaZ(temp) * xT(sv2)) / (deltaZ(sv2) - deltaZ(temp))
                        y4 = (deltaZ(sv2) * yT(temp) - deltaZ(temp) * yT(sv2)) / (deltaZ(sv2) - deltaZ(temp))
                    Case 5
                        x3 = xT(temp)
                        y3 = yT(temp)
                        x4 = (deltaZ(sv1) * xT(sv2) - deltaZ(sv2) * xT(sv1)) / (deltaZ(sv1) - deltaZ(sv2))
                        y4 = (deltaZ(sv1) * yT(sv2) - deltaZ(sv2) * yT(sv1)) / (deltaZ(sv1) - deltaZ(sv2))
                    Case 6
                        x3 = xT(sv2)
                        y3 = yT(sv2)
                        x4 = (deltaZ(temp) * xT(sv1) - deltaZ(sv1) * xT(temp)) / (deltaZ(temp) - deltaZ(sv1))
                        y4 = (deltaZ(temp) * yT(sv1) - deltaZ(sv1) * yT(temp)) / (deltaZ(temp) - deltaZ(sv1))
                    Case 7
                        x3 = (deltaZ(temp) * xT(sv1) - deltaZ(sv1) * xT(temp)) / (deltaZ(temp) - deltaZ(sv1))
                        y3 = (deltaZ(temp) * yT(sv1) - deltaZ(sv1) * yT(temp)) / (deltaZ(temp) - deltaZ(sv1))
                        x4 = (deltaZ(sv2) * xT(temp) - deltaZ(temp) * xT(sv2)) / (deltaZ(sv2) - deltaZ(temp))
                        y4 = (deltaZ(sv2) * yT(temp) - deltaZ(temp) * yT(sv2)) / (deltaZ(sv2) - deltaZ(temp))
                    Case 8
                        x3 = (deltaZ(sv2) * xT(temp) - deltaZ(temp) * xT(sv2)) / (deltaZ(sv2) - deltaZ(temp))
                        y3 = (deltaZ(sv2) * yT(temp) - deltaZ(temp) * yT(sv2)) / (deltaZ(sv2) - deltaZ(temp))
                        x4 = (deltaZ(sv1) * xT(sv2) - deltaZ(sv2) * xT(sv1)) / (deltaZ(sv1) - deltaZ(sv2))
                        y4 = (deltaZ(sv1) * yT(sv2) - deltaZ(sv2) * yT(sv1)) / (deltaZ(sv1) - deltaZ(sv2))
                    Case 9
                        x3 = (deltaZ(sv1) * xT(sv2) - deltaZ(sv2) * xT(sv1)) / (deltaZ(sv1) - deltaZ(sv2))
                        y3 = (deltaZ(sv1) * yT(sv2) - deltaZ(sv2) * yT(sv1)) / (deltaZ(sv1) - deltaZ(sv2))
                        x4 = (deltaZ(temp) * xT(sv1) - deltaZ(sv1) * xT(temp)) / (deltaZ(temp) - deltaZ(sv1))
                        y4 = (deltaZ(temp) * yT(sv1) - deltaZ(sv1) * yT(temp)) / (deltaZ(temp) - deltaZ(sv1))
                End Select

                '----SALVA SOLO I TRIANGOLI CON DUE VERTICI SOTTO IL PIANO
                If sv3 > 1 And sv3 < 10 Then
                    K1 = K1 + 1
                    ReDim Preserve RR(UBound(RR)).L(K1)
                    With RR(UBound(RR)).L(K1)
                        .x1 = x3
                        .y1 = y3
                        .x2 = x4
                        .y2 = y4
                    End With
                End If

            End If

        Next i
    End Sub

    ''' <summary>
    ''' Shifts the mesh by (X,Y,z). Vertices are moved first, and each triangle corner is then
    ''' refreshed from Vert, so corners and vertices stay equal.
    ''' </summary>
    Public Sub Translate(ByRef X As Double, ByRef Y As Double, ByRef z As Double)
        Dim i As Integer, pt As Integer
        ' Sposto tutti i vertici
        For i = 1 To PointCount
            Vert(i).X = Vert(i).X + X
            Vert(i).Y = Vert(i).Y + Y
            Vert(i).z = Vert(i).z + z
        Next

        ' Each corner's t field holds the index of its vertex in Vert and is used to fetch the
        ' moved copy.
        For i = 1 To TriangleCount

            pt = CInt(Tr(i).A.t)
            Tr(i).A = Vert(pt)
            ' Copying the whole Coord also overwrites t with Vert(pt).t, so the vertex index is
            ' written back for later lookups.
            Tr(i).A.t = pt

            pt = CInt(Tr(i).b.t)
            Tr(i).b = Vert(pt)
            Tr(i).b.t = pt

            pt = CInt(Tr(i).C.t)
            Tr(i).C = Vert(pt)
            Tr(i).C.t = pt
        Next
    End Sub

    ''' <summary>
    ''' Linear scan returning the first triangle that PointInsideTriangle accepts; a point on an
    ''' edge shared by two triangles gets the lower index. The result is 0 when no triangle matches.
    ''' </summary>
    Public Function TriangleAt(ByRef X As Double, ByRef Y As Double) As Integer
        ' Determina il triangolo all'interno del quale è compreso il punto di coordinate (X,Y)
        Dim i As Integer
        For i = 1 To TriangleCount
            If PointInsideTriangle(i, X, Y) Then
                TriangleAt = i
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Adds the triangle's plan area to Surface and its prism volume above BaseVolumeLevel to
    ''' Volume. Perimeter and the centroid outputs are left untouched. Coordinates are rounded to
    ''' one decimal first, so results are reproducible at that precision.
    ''' </summary>
    Private Sub TriangleInfo_No_Perimetro(ByRef idx As Integer, Optional ByRef Surface As Double = 0, Optional ByRef Perimeter As Double = 0,
                             Optional ByRef Volume As Double = 0, Optional ByRef BaseVolumeLevel As Double = 0, Optional ByRef xBaricenter As Double = 0,
                             Optional ByRef yBaricenter As Double = 0)
        Dim v(2) As Coord
        Dim u As Coord, w As Coord
        Dim t As Triangolo
        Dim prec As Integer
        Dim area As Double
        Dim elemVolume As Double
        Dim i As Integer
        Dim xb As Double
        Dim yb As Double
        Dim zb As Double

        ' Index 0 and indices past TriangleCount leave every output unchanged.
        If idx = 0 Or idx > TriangleCount Then
            Exit Sub
        End If
        u = Tr(idx).A
        t = Tr(idx)
        w = Tr(idx).C


        ' calcolo dell'area come sommatoria degli integrali definiti applicabili
        ' all'area del triangolo: somma delle superfici dei trapezi sugli intervalli AF, FG e  GA.
        prec = 1
        u.X = Math.Round(u.X, prec) : u.Y = Math.Round(u.Y, prec) : u.z = Math.Round(u.z, prec)
        xb = Math.Round(t.b.X, prec) : yb = Math.Round(t.b.Y, prec) : zb = Math.Round(t.b.z, prec)
        w.X = Math.Round(w.X, prec) : w.Y = Math.Round(w.Y, prec) : w.z = Math.Round(w.z, prec)
        ' Trapezoid (shoelace) sum over the three edges; its sign follows vertex order, hence
        ' Math.Abs below. Example: (0,0),(4,0),(0,3) gives 0 + 6 + 0 = 6.
        area = area + (u.Y + yb) * (u.X - xb) / 2.0
        area = area + (yb + w.Y) * (xb - w.X) / 2.0
        area = area + (w.Y + u.Y) * (w.X - u.X) / 2.0

        ' calcolo del volume
        elemVolume = Math.Round((u.z + zb + w.z) / 3, 2)
        Volume = Volume + Math.Round(Math.Abs(area) * (elemVolume - BaseVolumeLevel), 2)
        Surface = Surface + Math.Abs(area)

    End Sub


    ''' <summary>
    ''' Gives plan area, perimeter, prism volume above BaseVolumeLevel, centroid, and mean height
    ''' above base (Quote) for triangle idx. Surface and Perimeter are added to the caller's values,
    ''' while Volume, the centroid and Quote are overwritten.
    ''' </summary>
    Public Sub TriangleInfo(ByRef idx As Integer, Optional ByRef Surface As Double = 0, Optional ByRef Perimeter As Double = 0,
                            Optional ByRef Volume As Double = 0, Optional ByRef BaseVolumeLevel As Double = 0, Optional ByRef xBaricenter As Double = 0,
                            Optional ByRef yBaricenter As Double = 0, Optional ByRef Quote As Double = 0)
        Dim dN As Double, dE As Double
        Dim dNN As Double, dEE As Double
        Dim sup As Double, perim As Double, est_O As Double, nord_O As Double
        Dim est_P As Double, nord_P As Double, DIST As Double
        Dim i As Integer, i1 As Integer, i2 As Integer
        Dim P(2) As Coord
        Dim vol As Double
        Dim nuovoLivBase As Boolean


        If idx = 0 Or idx > TriangleCount Then
            Exit Sub
        End If
        P(0) = Tr(idx).A
        P(1) = Tr(idx).b
        P(2) = Tr(idx).C
        ' With any negative height, all three heights and the base are raised by 100000. The
        ' offset cancels in z − BaseVolumeLevel, and the base is lowered again before returning,
        ' so the caller sees its own value.
        If P(0).z < 0.0 Or P(1).z < 0.0 Or P(2).z < 0.0 Then
            P(0).z = P(0).z + 100000
            P(1).z = P(1).z + 100000
            P(2).z = P(2).z + 100000
            BaseVolumeLevel = BaseVolumeLevel + 100000
            nuovoLivBase = True
        End If

        ' dEE and dNN are not reset here; they start at zero because they are fresh locals on
        ' every call.
        sup = 0.0 : perim = 0.0 : vol = 0.0
        ' Perimetro, lunghezza della linea poligonale che rappresenta la spezzata AFG
        For i = 0 To 1
            i1 = i : i2 = i + 1
            Call GoSub_Calc(sup, dE, dN, dEE, dNN, est_O, nord_O, est_P, nord_P, DIST, perim, P, i1, i2)

        Next
        ' lunghezza Perimetro, lunghezza della linea poligonale che rappresenta la spezzata AFG
        i1 = 2 : i2 = 0
        Call GoSub_Calc(sup, dE, dN, dEE, dNN, est_O, nord_O, est_P, nord_P, DIST, perim, P, i1, i2)

        Quote = 0
        ' Quota media del triangolo
        For i = 0 To 2
            ' Height of each corner above the base; the average times plan area gives the prism
            ' volume.
            Quote = Quote + (P(i).z - BaseVolumeLevel)
        Next

        Quote = Quote / 3
        vol = Math.Abs(sup) * Quote

        Perimeter = Perimeter + perim
        ' A zero volume leaves the caller's Volume as it was; otherwise it is replaced, not added
        ' to.
        If vol <> 0.0 Then Volume = vol
        ' dEE and dNN hold the first moments of the area about the X and Y axes.
        If sup <> 0.0 Then xBaricenter = -dNN / sup : yBaricenter = dEE / sup
        Surface = Surface + Math.Abs(sup)
        ' Undoes the offset applied to the ByRef base above.
        If nuovoLivBase Then
            BaseVolumeLevel = BaseVolumeLevel - 100000
        End If

    End Sub

    ''' <summary>
    ''' Adds one edge v(i1)→v(i2) to the running sums: trapezoid area into sup, the two first-moment
    ''' integrals into se and sn, and the edge length into perim. es and nD are left holding this
    ''' edge's X and Y differences.
    ''' </summary>
    Private Sub GoSub_Calc(ByRef sup As Double, ByRef es As Double, ByRef nD As Double, ByRef se As Double, ByRef sn As Double, ByRef eo As Double, ByRef nO As Double, ByRef ep As Double, ByRef np As Double, ByRef dst As Double, ByRef perim As Double, ByRef v As Coord(), ByRef i1 As Integer, ByRef i2 As Integer)
        sup = sup + (v(i1).Y + v(i2).Y) * (v(i1).X - v(i2).X) / 2.0
        es = v(i1).X - v(i2).X : nD = v(i1).Y - v(i2).Y
        ' Closed form of the integral of y² over the edge, with the factor ½ folded into the 6;
        ' summed over a closed outline it gives the area moment used for the centroid.
        se = se + (es / 6.0) * (((v(i1).Y ^ 2.0) + v(i1).Y * v(i2).Y + (v(i2).Y ^ 2.0)))
        sn = sn + (nD / 6.0) * (((v(i1).X ^ 2.0) + v(i1).X * v(i2).X + (v(i2).X ^ 2.0)))
        eo = v(i1).X : nO = v(i1).Y
        ep = v(i2).X : np = v(i2).Y
        ' The endpoints are also copied into eo, nO, ep and np, which the caller receives ByRef.
        dst = dist(eo, nO, ep, np)
        perim = perim + dst
    End Sub


    ''' <summary>
    ''' Tests triangle srcTriangleIndex against the triangle given by the nine coordinates,
    ''' delegating to modGeometria.Int_Triangle_Triangle. It returns True when that call returns a
    ''' nonzero value; the xInt/yInt/zInt arguments are handed on to it.
    ''' </summary>
    Public Function TriangleIntersectTriangle(ByRef srcTriangleIndex As Integer, ByRef x1 As Double,
                                            ByRef y1 As Double, ByRef z1 As Double,
                                            ByRef x2 As Double, ByRef y2 As Double,
                                            ByRef z2 As Double, ByRef x3 As Double,
                                            ByRef y3 As Double, ByRef z3 As Double,
                                            ByRef xInt1 As Double, ByRef yInt1 As Double,
                                            ByRef zInt1 As Double, ByRef xInt2 As Double,
                                            ByRef yInt2 As Double, ByRef zInt2 As Double) As Boolean
        Dim staCode As Integer
        Dim tr1(2) As Coord
        Dim tr2(2) As Coord

        ' The check runs on the first call only; later calls reuse the cached moduloCrC.
        If Not modProtection Then
            modProtection = True
            moduloCrC = IsDemo()
        End If

        ' Leaving here returns the Boolean default, False.
        If moduloCrC Then Exit Function

        Dim vTriangleIndex As Integer = srcTriangleIndex

        ' Only the upper bound is checked; index 0 or a negative index reaches Tr unguarded.
        If vTriangleIndex > TriangleCount Then
            Exit Function
        End If

        '--- Copio i dati del Triangolo idx-esimo collocandoli in un vettore
        '--- per affinità di gestione
        tr1(0) = Tr(vTriangleIndex).A
        tr1(1) = Tr(vTriangleIndex).b
        tr1(2) = Tr(vTriangleIndex).C

        '--- Copio i dati del Triangolo in un vettore per affinità di gestione
        tr2(0).X = x1
        tr2(0).Y = y1
        tr2(0).z = z1

        tr2(1).X = x2
        tr2(1).Y = y2
        tr2(1).z = z2

        tr2(2).X = x3
        tr2(2).Y = y3
        tr2(2).z = z3


        ' staCode is filled by the call but not used afterwards; only the nonzero test decides the
        ' result.
        TriangleIntersectTriangle = modGeometria.Int_Triangle_Triangle(tr1(0).X, tr1(0).Y, tr1(0).z,
                                            tr1(1).X, tr1(1).Y, tr1(1).z,
                                            tr1(2).X, tr1(2).Y, tr1(2).z,
                                            tr2(0).X, tr2(0).Y, tr2(0).z,
                                            tr2(1).X, tr2(1).Y, tr2(1).z,
                                            tr2(2).X, tr2(2).Y, tr2(2).z,
                                            xInt1, yInt1, zInt1,
                                            xInt2, yInt2, zInt2, staCode) <> 0

    End Function

End Class
