' Computes the physical parameters of drainage basins and their time of concentration. Calcolo
' drives the work: it runs Calcoli_Idrografici on the whole basin and then on each closing section
' in a range, writing area, centroid, perimeter, altitudes, main-channel length and slope, and
' maximum width into the section record. It then passes those values to TempoCorrivazione.
' Calcoli_Idrografici relies on Gauss for area and centroid, on Larghezza_Bacino for width and,
' when the altitude method is 2, on the shared TIN triangulation. The shared interrompianalisi
' flag lets Calcolo stop between sections.
Option Explicit On

Module Module_Calculation
  ' ---------------------------------------------------------------------------------------------------------
  ' AREA (A):      in m²
  ' X,Y DEL BARICENTRO (Xg,Yg)
  ' PERIMETRO (P): in m
  ' QUOTE MASSIME E MINIME (QmaxB, QminB)
  ' Mcoord   coordinate esterne del bacino imbrifero a partire dalla sez.chiusura
  ' Mfiume   coordinate dell'asta principale
  ' VQCoord  vettore delle Q (elaborazione)
  ' ---------------------------------------------------------------------------------------------------------

  ' Calcolo Area -------------------------------------------------------------------------------------------

  Public Const Pfr As String = "0.00"
  ''' <summary>
  ''' Calcolo sets this to False on entry and checks it after each section. When it is True, Calcolo
  ''' shows a message, restores the cursor and exits without marking the analysis done.
  ''' </summary>
  Public interrompianalisi As Boolean
  '###################################



  Public Sub Gauss(ByRef VV() As Coord, ByRef Area As Single, ByRef Xg As Double, ByRef Yg As Double)
    ' Uses the shoelace formula. Each edge I→I+1 adds the signed area A of the triangle it forms
    ' with the origin, and A times the summed edge coordinates over 3 to the moments. VV is
    ' 1-based and must be closed, with the last element equal to the first. For the square
    ' (0,0),(1,0),(1,1),(0,1),(0,0), the edge areas are 0, 0.5, 0.5 and 0, so Area is 1 and Collx
    ' is 0.5, giving Xg = 0.5.
    Dim A As Single
    Dim Collx, Colly As Single
    Dim I As Short
    Area = 0
    Collx = 0 : Colly = 0

    For I = 1 To UBound(VV) - 1
      A = (-VV(I + 1).x * VV(I).Y + VV(I).x * VV(I + 1).Y) / 2
      Area = Area + A
      Collx = CSng(Collx + A * (VV(I).x + VV(I + 1).x) / 3)
      Colly = CSng(Colly + A * (VV(I).Y + VV(I + 1).Y) / 3)
    Next I
    'attenzione se CCW allora il numeratore risulta negativo se CW il risultato è positivo
    If Area <> 0 Then
      Xg = Collx / Area
      Yg = Colly / Area
    End If
    Area = Math.Abs(Area)
  End Sub


  ''' <summary>
  ''' Returns everything through ByRef. It expects 1-based arrays: Mcoord holds boundary vertices
  ''' with z, VQCoord holds elevation points, and ACoord holds the channel ending at the closing
  ''' section. When Mcoord has upper bound 0, nothing is assigned.
  ''' </summary>
  Public Sub Calcoli_Idrografici(ByRef Mcoord() As Coord, ByRef VQCoord() As Coord, ByRef ACoord() As Coord, ByRef AreaBacino As Single, _
    ByRef Xg As Double, ByRef Yg As Double, ByRef PermimetroBacino As Single, ByRef A_Med As Object, _
    ByRef LunghezzaAsta As Single, ByRef PendenzaMediaFiume As Single, ByRef QuotaSezioneChiusura As Single, ByRef PendenzaMediaBacino As Single, _
    ByRef A_Max As Single, ByRef A_Min As Single, _
    ByRef LargMaxB As Single, ByRef Jcolore As Short)
    '-----------------------------------------------
    '         CALCOLO DEI PARAMETRI FISICI
    '-----------------------------------------------
    '-----------------------
    '       I BACINI
    '-----------------------
    Dim Npunti As Object = UBound(Mcoord)
    Dim P As Integer


    If Npunti <> 0 Then
      Dim XYs(Npunti + 1) As Coord
      Dim Area As Single
      For P = 1 To Npunti
        XYs(P) = Mcoord(P)
      Next P
      ' After the loop P equals Npunti+1, so this repeats the first vertex and closes the ring.
      ' The perimeter loop, Gauss, INSIDEP and Larghezza_Bacino all walk this closing edge.
      XYs(P) = Mcoord(1)
      Dim PBacino, Dista As Object : PBacino = 0
      For P = 1 To Npunti
        'perimetro del bacino
        Dista = Module_Math.Dist(XYs(P).x, XYs(P).Y, XYs(P + 1).x, XYs(P + 1).Y)
        PBacino = PBacino + Dista
      Next P
      '.............................................
      '           CALCOLO LA mess1AREA
      '.............................................
      Gauss(XYs, Area, Xg, Yg)
      AreaBacino = Area
      PermimetroBacino = CSng(PBacino)
      Xg = Xg
      Yg = Yg
      '...............................................
      '   CALCOLO LA QUOTA MEDIA DEL BACINO
      '...............................................
      Dim Npuntifiume As Short = UBound(VQCoord)
      Dim Cont As Short = 0
      Dim SommaQ, N As Object
      SommaQ = 0
      ' Maximum and minimum come only from the boundary vertices. The minimum is later replaced by
      ' the closing-section elevation.
      A_Min = CSng(1.0E+30) : A_Max = CSng(-1.0E+30)
      'AREA-MEDIA
      For P = 1 To UBound(Mcoord)
        Cont = CShort(Cont + 1)
        SommaQ = SommaQ + Mcoord(P).z
        If Mcoord(P).z < A_Min Then A_Min = CSng(Mcoord(P).z)
        If Mcoord(P).z > A_Max Then A_Max = CSng(Mcoord(P).z)
      Next P
      Dim REM11 As Short
      For P = 1 To Npuntifiume
        REM11 = CShort(Npunti + 1)
        If Module_Math.INSIDEP(XYs, REM11, VQCoord(P).x, VQCoord(P).Y) = 4 Then
          Cont = CShort(Cont + 1)
          SommaQ = SommaQ + VQCoord(P).z
        End If
      Next P
      ' With no points counted, A_Med keeps its incoming value.
      If Cont > 0 Then
        A_Med = SommaQ / Cont
      End If
      '-----------------------------------------------------------------------------------------------------------------------------------------------
      If Bacino(1).DatiGen.Metodo_AltitudineMedia = 2 Then
        ' Triangulate1 must run first so that TIN holds this basin's triangles before they are
        ' read.
        Triangulate1(Mcoord, VQCoord, ACoord, Jcolore)
        With TIN
          Dim NT As Object = .tr.TriangleCount
          If .tr.TriangleCount > 0 Then
            Dim AreaT(NT), MedZ(NT), slope As Double
            Dim SumArea, SumArea_Z As Object
            Dim Sum_AV_slope As Double
            For f As Integer = 1 To .tr.TriangleCount
              Dim centroidX, centroidY, vrad, Area2, Z
              .tr.TriangleInfo(f, AreaT(f), centroidX, centroidY, vrad, Area2, Z, MedZ(f))
              slope = .tr.GetTriangleSlope(f)
              SumArea = SumArea + AreaT(f)
              SumArea_Z = SumArea_Z + (MedZ(f) * AreaT(f))
              Sum_AV_slope = Sum_AV_slope + (slope * AreaT(f))
            Next f
            If SumArea > 0 Then
              A_Med = (SumArea_Z / SumArea)
              PendenzaMediaBacino = (Sum_AV_slope / SumArea)
            End If
          End If
        End With
      End If
      '--------------------------------------------------------------------------------------------------------------------------------------------
      '...............................................
      '   CALCOLO LA LUNGHEZZA E PENDENZA DELL'ASTA PRINCIPALE
      '...............................................
      Dim Nmax As Object = UBound(ACoord)
      Dim LA As Object = 0
      Dim PendenzaMax As Object = 0
      For P = 1 To Nmax - 1
        Dista = Module_Math.Dist(ACoord(P).x, ACoord(P).Y, ACoord(P + 1).x, ACoord(P + 1).Y)
        LA = LA + Dista
        Dim Pendenza As Object
        If LA > 0 Then
          If Dista > 0 Then
            Pendenza = (ACoord(P).z - ACoord(P + 1).z) / Dista
          End If
        Else
          Pendenza = 0
        End If
        PendenzaMax = PendenzaMax + Pendenza
      Next P
      If PendenzaMax > 0 And Nmax > 2 Then
        PendenzaMediaFiume = CSng((PendenzaMax / (Nmax - 1)) * 100)
      End If
      LunghezzaAsta = CSng(LA)
      ' The closing section is taken to be the last channel point, so the channel must be ordered
      ' from upstream to outlet.
      QuotaSezioneChiusura = CSng(ACoord(Nmax).z)
      '...............................................
      'Correzzioni
      '...............................................
      If LunghezzaAsta > 0 Then
        ' The overall drop divided by length, as a percentage. For example, z 500 to 300 over 4000
        ' m gives 5.
        PendenzaMediaFiume = CSng((ACoord(1).z - ACoord(Nmax).z) / (LunghezzaAsta) * 100)
      End If
      '...............................................
      'altezza massima del bacino -minima
      '...............................................
      A_Min = QuotaSezioneChiusura
      ' Receives the closed ring, so the width scan includes the closing edge.
      LargMaxB = CSng(Larghezza_Bacino(XYs))
      '...............................................
      Dim KG As Object = 0.886 * (LunghezzaAsta / Math.Sqrt(AreaBacino))
      Dim PendMedB = N / AreaBacino

    End If 'Npunti=0
  End Sub

  '===========================================================================
  ' Procedura  LARGHEZZA BACINO
  ' Dato un poligono XY calcola la larghezza massima del bacino
  '=========================================================================
  'METODOLOGIA: Viene intercettata la spezzata con una serie di segmenti orizzontali
  '             Ho 0<Yo<Ym  con Yo punto iniziale
  '             In numero intero di intervalli di ampiezza (Ym-Yo)/10 (opz numer intervalli )
  '             Per ogni livello Yo trovo i punti di intersezione coi bordi della spezzata chiusa

  Public Function Larghezza_Bacino(ByRef Mcoord() As Coord) As Double
    ' Builds the bounding box, then sweeps horizontal lines from Min_Y upward in steps of one
    ' tenth of the height. On each line it intersects every polygon edge through Inters1 and
    ' measures the horizontal gap between the first accepted intersection and the last one. It
    ' returns the largest gap found. Mcoord must be closed for the last edge to be tested.
    Dim Max_X, Max_Y, Min_X, Min_Y As Double
    Dim D_Y, X0, M, Yi, Yo, Max_AA, Min_AA, E, X1, Y1, X2, Y2, Xp1, Yp1, Tipo As Object
    Dim I, F, y3 As Short
    Dim K As Integer
    Dim Xs1, Xs2, Ys1, Ys2 As Double

    Max_X = -CDbl(1.0E+30) : Max_Y = -CDbl(1.0E+30)
    Min_X = CDbl(1.0E+30) : Min_Y = CDbl(1.0E+30)
    'troviamo i punti di estensione massima rispetto ai semiassi cartesiani
    'ovvero ho un rettangolo R che contiene il bacino (tutto)
    y3 = CShort(UBound(Mcoord)) 'num lati dalla sez chiusura ad inizio
    For K = 1 To y3
      If Mcoord(K).x < Min_X Then Min_X = Mcoord(K).x
      If Mcoord(K).x > Max_X Then Max_X = Mcoord(K).x
      If Mcoord(K).Y < Min_Y Then Min_Y = Mcoord(K).Y
      If Mcoord(K).Y > Max_Y Then Max_Y = Mcoord(K).Y
    Next K
    D_Y = (Max_Y - Min_Y) / 10
    ' ciclo di discretizzazioni y lungo y passo 10 volte la differenza
    X0 = Min_X
    M = Max_X
    ' A box narrower than 0.01, a flat box, or an empty array returns 0 before the sweep starts.
    If (M - X0 < 0.01) Or (D_Y <= 0) Or (y3 = 0) Then Larghezza_Bacino = 0 : Exit Function
    Min_AA = CDbl(1.0E+30)
    Max_AA = -CDbl(1.0E+30)
    For Yi = Min_Y To Max_Y Step D_Y
      'ciclo che mi parte dal basso
      Yo = Yi
      'ora intercetto la spezzata chiusa coll'orizzontale a quota Yo
      F = 0
      For I = 1 To y3 - 1
        X1 = Mcoord(I).x
        Y1 = Mcoord(I).Y
        X2 = Mcoord(I + 1).x
        Y2 = Mcoord(I + 1).Y
        Module_Math.Inters1(X0, Yo, M, Yo, X1, Y1, X2, Y2, Xp1, Yp1, Tipo)
        ' Only intersections with both coordinates nonzero and Tipo 2 or 3 count. After the first,
        ' each further one overwrites Xs2, so the span runs from the first to the last crossing.
        If (Xp1 <> 0) And (Yp1 <> 0) And ((Tipo = 2) Or (Tipo = 3)) Then
          If F = 0 Then
            F = 1
            Xs1 = CDbl(Xp1)
            Ys1 = CDbl(Yp1)
          ElseIf F = 1 Then
            Xs2 = CDbl(Xp1)
            Ys2 = CDbl(Yp1)
          End If
        End If
      Next I
      E = Math.Abs(Xs2 - Xs1)
      If E < Min_AA Then Min_AA = E
      If E > Max_AA Then Max_AA = E
    Next Yi 'ciclo che mi dà l'amplezza maxima nell'intervallo


    Larghezza_Bacino = CDbl(Max_AA)
  End Function

  '===================
  '       Tempo di
  '       Corrivazione
  '===================

  Public Sub Calcolo(Optional ByRef j1 As Short = 0, Optional ByRef j2 As Short = 0, Optional ByRef Jcolore As Short = 0)
    ' Calcolo Tempo di correvazione Dt.

    '####################

    Dim iii As Short

    Dim s As String

    ' Reset so that a stop request from an earlier run does not end this one.
    interrompianalisi = False
    ' When DatiBloccati is True, the routine does nothing at all.
    If Not DatiBloccati Then

      System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
      ' Any error jumps to imposta_avvio, which reports it and marks the hydrographic analysis as
      ' not done.
      On Error GoTo imposta_avvio
      ' Section 0 uses the whole-basin boundary and channel. The other sections use their own
      ' CoordinateBacino and CoordinateAsta but share the basin's VQCoord points.
      With Bacino(1).SezioniChiusura(0)
        Calcoli_Idrografici(Bacino(1).Mcoord, Bacino(1).VQCoord, Bacino(1).ACoord, .AreaBacino, .BaricentroBacino.x, .BaricentroBacino.Y, _
        .PerimetroBacino, .AltitudinemediaBacino, .LunghezzaAstaPrincipale, .Pendenza_MediaFiume, _
        .QuotaSezioneChiusura, .PendenzaBacino, .AltitudineMaxBacino, _
        .AltitudineMinBacino, .LarghezzaBacinoMax, Jcolore)
        .Tc = TempoCorrivazione(.AreaBacino, .AltitudinemediaBacino, .LunghezzaAstaPrincipale, .QuotaSezioneChiusura)
      End With
      '........................
      If j1 = 0 And j2 = 0 Then j1 = 1 : j2 = CShort(UBound(Bacino(1).SezioniChiusura))

      Application.DoEvents()
      MDIForm1.TXTINFO.Text = aq.gk(9456) & Lr(50286, "")
      s = Lr(4210, aq.gk(11811)) & aq.gk(11828)
      ' With both j1 and j2 at 0 the range becomes every section from 1 to the last. Because j1
      ' and j2 are ByRef, the caller sees the widened range.
      For iii = j1 To j2
        With Bacino(1).SezioniChiusura(iii)

          Calcoli_Idrografici(.CoordinateBacino, Bacino(1).VQCoord, .CoordinateAsta, .AreaBacino, .BaricentroBacino.x, .BaricentroBacino.Y, _
          .PerimetroBacino, .AltitudinemediaBacino, .LunghezzaAstaPrincipale, .Pendenza_MediaFiume, _
          .QuotaSezioneChiusura, .PendenzaBacino, .AltitudineMaxBacino, _
          .AltitudineMinBacino, .LarghezzaBacinoMax, Jcolore)
          .Tc = TempoCorrivazione(.AreaBacino, .AltitudinemediaBacino, .LunghezzaAstaPrincipale, .QuotaSezioneChiusura)
        End With
        ' Lets the UI process pending events between sections, which is when interrompianalisi can
        ' change.
        Application.DoEvents()
        MDIForm1.TXTINFO.Text = s & CStr(iii)
        If interrompianalisi Then
          MsgBox(aq.gk(11846), MsgBoxStyle.Information, Nothing)
          System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
          Exit Sub
        End If
      Next iii

      MDIForm1.TXTINFO.Text = aq.gk(11878)
      ' Triangulates the whole basin again, so TIN is left on Bacino(1) data rather than on the
      ' last section that method 2 triangulated.
      Triangulate1(Bacino(1).Mcoord, Bacino(1).VQCoord, Bacino(1).ACoord, Jcolore)

      MDIForm1.TXTINFO.Text = ""
      Bacino(1).DatiGen.AnalisiIdrografica = True
      System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
      Exit Sub
imposta_avvio:


      MsgBox(Lr(50438, ""), MsgBoxStyle.Information, Nothing)
      Bacino(1).DatiGen.AnalisiIdrografica = False
      System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End If
  End Sub

  ''' <summary>
  ''' Converts area from m² to km² and length from m to km, then dispatches on Metodo_TC. An
  ''' out-of-range method is reset to 1 and stored back. Errors are swallowed, leaving 0. For
  ''' Giandotti, 25 km², 10 km and a 400 m relief give (20+15)/(0.8·20) ≈ 2.19.
  ''' </summary>
  Public Function TempoCorrivazione(ByVal Area As Single, ByVal QmediaB As Single, ByVal LungAsta As Single, ByVal QuotaSez As Single) As Single
    'Nomenclatura: Giandotti (G)   Viparelli (V)  Zanframundo (Z) Kirpich (FAA) Pezzoli Sez.TR (P) 
    ' Colombo (N)
    ' Tc_G Tempo di corrivazione in ore secondo Giandotti
    ' Tc_V Tempo di corrivazione in ore secondo Viparelli
    ' Tc_Z Tempo di corrivazione in ore secondo Zanframundo
    ' Tc_F Tempo di corrivazione in ore secondo Kirpich
    '####################################################

    '-----------------------
    On Error Resume Next
    Dim indice As Short
    Area = CSng(Area / 1000000)
    LungAsta = CSng(LungAsta / 1000)
    indice = Bacino(1).DatiGen.Metodo_TC
    If (indice <= 0) Or (indice > 5) Then
      indice = 1
      Bacino(1).DatiGen.Metodo_TC = 1
    End If
    Select Case indice
      Case 1
        TempoCorrivazione = Tc_Giandotti(Area, QmediaB, LungAsta, QuotaSez)
      Case 2
        Dim Hdisl As Single
        Dim Xmax As Short = CShort(UBound(Bacino(1).ACoord))
        ' The relief is the drop from the first channel point to the last.
        Hdisl = CSng(Bacino(1).ACoord(1).z - Bacino(1).ACoord(Xmax).z)
        TempoCorrivazione = Tc_Zanframundo(LungAsta, Hdisl)
      Case 3
        TempoCorrivazione = Tc_Viparelli(LungAsta)
      Case 4
        Dim Xmax As Short = CShort(UBound(Bacino(1).ACoord))
        Dim hmax As Single = CSng(Bacino(1).ACoord(1).z - Bacino(1).ACoord(Xmax).z)
        TempoCorrivazione = CSng(Tc_Kirpich(LungAsta, hmax))
      Case 5 'pe6
        Dim Xmax As Short
        Dim hmax As Single
        Xmax = CShort(UBound(Bacino(1).ACoord))
        hmax = CSng(Bacino(1).ACoord(1).z - Bacino(1).ACoord(Xmax).z)
        ' LungAsta is in km at this point, so it is multiplied back to metres to give a
        ' dimensionless slope. For example, 200 m over 10 km gives 0.02, and Tc_Pezzoli returns
        ' 0.055·10/√0.02 ≈ 3.89.
        Dim Pa = hmax / (LungAsta * 1000)


        TempoCorrivazione = Tc_Pezzoli(LungAsta, Pa)
    End Select

  End Function


  Public Function Tc_Pezzoli(LP, Pa)
    Tc_Pezzoli = 0.055 * LP / Math.Sqrt(Pa)
  End Function

  Public Function Tc_Kirpich(LP, Hmax)
    ' Returns an empty result, which converts to 0, when the drop is not positive. LP = 10 and
    ' Hmax = 200 give about 0.066·5.89·4.51 ≈ 1.75.
    If Hmax > 0 Then
      Tc_Kirpich = 0.066 * (LP ^ 0.77) * ((1000 * LP / Hmax) ^ 0.385)
    End If
  End Function

  Public Function Tc_Giandotti(Area As Single, QmediaB As Single, LungAsta As Single, QuotaSez As Single) As Single
    ' Returns 0 unless the mean altitude lies above the closing section and the channel has
    ' length.
    If QmediaB > QuotaSez And LungAsta > 0 Then
      Tc_Giandotti = CSng((4 * Math.Sqrt(Area) + 1.5 * LungAsta) / (0.8 * (Math.Sqrt(QmediaB - QuotaSez))))
    End If
  End Function

  Public Function Tc_Viparelli(ByRef L As Single) As Single
    ' w evaluates to 3.6, so a 10 km channel gives about 2.78.
    Dim w As Single = CSng(0.9 / 0.25)

    Tc_Viparelli = CSng(L / w)
  End Function

  Public Function Tc_Zanframundo(ByRef L As Single, ByRef D As Single) As Single
    ' Returns 0 for a non-positive drop. L = 8 and D = 125 give 6·4/5 = 4.8.
    If D > 0 Then
      Tc_Zanframundo = CSng(6 * (L ^ (2 / 3)) / (D ^ (1 / 3)))
    End If
  End Function


  ''' <summary>
  ''' Any method other than 1 or 2 leaves the result empty.
  ''' </summary>
  Public Function Metodo_Altitudine() As String
    Select Case Bacino(1).DatiGen.Metodo_AltitudineMedia
      Case 1
        Metodo_Altitudine = aq.gk(11895) & Lr(50097, "") & aq.gk(11898)
      Case 2
        Metodo_Altitudine = aq.gk(11895) & Lr(50098, "") & aq.gk(11898)
    End Select
  End Function

  '################
  Public Function Autore_TC() As String
    '################
    Select Case Bacino(1).DatiGen.Metodo_TC
      ' The case values match the indices TempoCorrivazione dispatches on. Any other value falls
      ' to the Case Else text.
      Case 1
        Autore_TC = aq.gk(11903)
      Case 2
        Autore_TC = aq.gk(11490)
      Case 3
        Autore_TC = aq.gk(11518)
      Case 4
        Autore_TC = aq.gk(11275)
      Case 5
        Autore_TC = aq.gk(11286)
      Case Else
        Autore_TC = aq.gk(11307) & Lr(50557, "") & aq.gk(11310)
    End Select
  End Function



End Module
