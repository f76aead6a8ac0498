''' <summary>
''' Holds the program-wide state shared by the drawing and hydrology code: the Bacino array, the
''' Setup options, an image cache and the current file name, whose setter also rewrites the MDIForm1
''' caption. Most routines work on Bacino(1). IntersezioneAstaSezione finds where a section line
''' P1–P2 crosses the ACoord polyline and interpolates an elevation there. InserimentoPossibile and
''' the SezioneChiusura_Ins routines then store a SezioniChiusura entry from that result, and the
''' Generazione routines cut ACoord and Mcoord at such a section. CercaVertice and
''' Insert_Vertex_Bacino support picking and adding vertices, and DrawNode marks numbered points on
''' a canvas. The routines read and write their arrays from index 1 upward and leave slot 0 unused,
''' so UBound is treated as the item count.
''' </summary>
Module Module_Grafica

    Public InversioneSottoBacini As Short
    Public Setup_Renamed As Setup
    Public IndexFile As Short

    ''' <summary>
    ''' Backing field for NomeFile; assigning it directly skips the caption refresh done by the
    ''' property setter.
    ''' </summary>
    Private _nomeFile As String

    Public Property NomeFile As String
        Get
            Return _nomeFile
        End Get
        Set(value As String)
            ' Stored before the caption is built, because the caption reads the new name back
            ' through the NomeFile getter.
            _nomeFile = value
            Dim full As Short
            ' CheckUpdateUserCor fills full through its ByRef argument; a nonzero value makes Demo
            ' True, and the LrsDoc.Lr(15585) piece is then left out of the caption.
            Call ClassRegistrazione.LicenzaGPA_WP.CheckUpdateUserCor("", full, Nothing, Nothing)
            Dim Demo As Boolean = (full <> 0)
            ' The caption is the application title, the optional 15585 text, the 15613 text, and
            ' then the file name. When the name is empty or Nothing, the Utility.Lr(50493, …) text
            ' is used instead.
            MDIForm1.Text = My.Application.Info.Title & If(Not Demo, LrsDoc.Lr(15585), "") & LrsDoc.Lr(15613) & If(Not String.IsNullOrEmpty(NomeFile), NomeFile, Utility.Lr(50493, LrsDoc.Lr(15361)))
        End Set
    End Property

    ''' <summary>
    ''' Image cache that LoadImageInPool fills with slots 1..PoolCount; PoolCount must track the
    ''' upper bound, because lookups loop only up to PoolCount.
    ''' </summary>
    Public Pool() As BPool
    Public PoolCount As Integer

    Public DatiBloccati As Boolean
    Public Box_Renamed As Box_Struct
    Public TipologiaSezione As TipologieSezioni
    Public Raster_Renamed As Raster


    ''' <summary>
    ''' Draws a cross and its index number at each point of xcoord from index 1 upward, dividing
    ''' coordinates by Scala. For example, with Scala 2 a point at (500, 300) is drawn at (250,
    ''' 150). Color is an OLE colour value converted for the canvas.
    ''' </summary>
    Public Sub DrawNode(ByRef P As Geostru.xDirectCad.GeoStruCad.DirectCAD, ByRef xcoord() As Coord, ByRef Scala As Short, ByRef Color As Integer)

        Dim X As Double
        Dim Y As Double
        Dim i As Short
        ' The cross arm half-length is the width of the LrsDoc.Lr(15400) text at the default font
        ' size, so the markers scale with the font.
        Dim l As Single = P.TextWidth(LrsDoc.Lr(15400), P.FontDefault.Size)
        P.ForeColor = System.Drawing.ColorTranslator.FromOle(Color)
        For i = 1 To UBound(xcoord)
            X = (xcoord(i).x) / Scala
            Y = (xcoord(i).Y) / Scala
            P.dwLine(X - l, Y, X + l, Y, P.ForeColor, System.Drawing.Drawing2D.DashStyle.Solid)
            P.dwLine(X, Y - l, X, Y + l, P.ForeColor, System.Drawing.Drawing2D.DashStyle.Solid)
            P.dwPrint(i, X, Y, P.FontDefault.Size, 0, P.ForeColor)
        Next i
        ' The canvas colour is reset to black, not to whatever it was before the call.
        P.ForeColor = System.Drawing.Color.Black
    End Sub


    ''' <summary>
    ''' Builds Asta from the ACoord vertices 1..Index, where Index is taken from PP.t, followed by
    ''' PP itself. Asta is cleared first, so every early exit hands back an empty array.
    ''' </summary>
    Public Sub Generazione_Aste_Sezioni_Chiusura(ByRef PP As Coord, ByRef Asta() As Coord)
        ReDim Asta(0)
        On Error Resume Next
        Dim Index As Short
        Dim i As Short
        ' PP.t carries a vertex index as text, as Pm.t does in the insertion routines; text that
        ' Val reads as 0 ends the routine with Asta still empty.
        Index = Val(PP.t) : If Index = 0 Then Exit Sub
        If UBound(Bacino(1).ACoord) = 0 Then Exit Sub
        ' Clamp to the available vertices: for example, t = "12" with 10 vertices copies only 10.
        If Index > UBound(Bacino(1).ACoord) Then Index = UBound(Bacino(1).ACoord)
        ' Slots 1..Index receive the copied vertices and slot Index+1 receives PP.
        ReDim Asta(Index + 1)
        For i = 1 To Index
            Asta(i) = Bacino(1).ACoord(i)
        Next i
        ' After the loop i equals Index+1, so PP lands in the last slot. For example, Index 3
        ' gives Asta(1..3) from ACoord and Asta(4) = PP.
        Asta(i) = PP
    End Sub
    ''' <summary>
    ''' Keeps the vertices of Bacino(1).Mcoord that lie on the same side of the line through
    ''' IntesezioneBacinoXY(1) and (2) as ACoord(1), or the opposite side when InversioneSottoBacini
    ''' is set. It then adds pcs to the result through Insert_Vertex_Bacino. Vertex order is kept as
    ''' in Mcoord.
    ''' </summary>
    Public Sub Generazione_Bacini_Sezioni_Chiusura(ByRef IntesezioneBacinoXY() As Coord, ByRef pcs As Coord, ByRef McoordS() As Coord)
        On Error Resume Next
        Dim ii_I, i As Short
        Dim pp As Coord
        Dim jjj1 As Short
        Dim Pass_A, K_A As Coord
        Dim ipass0 As Object = 0
        Pass_A = Bacino(1).ACoord(1)
        ReDim McoordS(0)
        ' The reference side comes from PointSide with the line's points in the order 2 then 1.
        ' Only results 1 and -1 select a half-plane; any other value keeps no vertex.
        ii_I = PointSide(IntesezioneBacinoXY(2), IntesezioneBacinoXY(1), Pass_A, 0)
        ' Inverted sub-basins (command 8021) take the other side of the section line.
        If InversioneSottoBacini <> 0 Then ii_I = -ii_I

        ReDim McoordS(0)
        For i = 1 To UBound(Bacino(1).Mcoord)
            pp.x = Bacino(1).Mcoord(i).x : pp.Y = Bacino(1).Mcoord(i).Y
            jjj1 = PointSide(IntesezioneBacinoXY(2), IntesezioneBacinoXY(1), pp, 0)
            ' Both branches test strictly, so a vertex for which PointSide returns 0 is dropped.
            If ii_I = 1 Then
                If jjj1 > 0 Then
                    ipass0 = UBound(McoordS) + 1
                    ReDim Preserve McoordS(ipass0)
                    McoordS(ipass0) = Bacino(1).Mcoord(i)
                End If
            ElseIf ii_I = -1 Then
                If jjj1 < 0 Then
                    ipass0 = UBound(McoordS) + 1
                    ReDim Preserve McoordS(ipass0)
                    McoordS(ipass0) = Bacino(1).Mcoord(i)
                End If
            End If
        Next i
        ' pcs is skipped if a kept vertex already lies within 3 units of it; Nothing is passed for
        ' jk, which arrives as 0.
        K_A = pcs
        Call Insert_Vertex_Bacino(McoordS, K_A.x, K_A.Y, K_A.z, Nothing)
    End Sub

    ''' <summary>
    ''' Hit test that returns in jntrov the first vertex of Mcoord lying closer than Tollcur to (x,
    ''' Y). The cursor shows a hand on a hit and a cross otherwise.
    ''' </summary>
    Public Sub CercaVertice(ByRef obj As Geostru.xDirectCad.Canvas, ByRef Mcoord() As Coord, ByRef x As Single, ByRef Y As Single, ByVal Tollcur As Single, ByRef jntrov As Short)
        Dim vignettaMove As Bitmap = Form_Disegno.ImageList2.Images(5)
        Dim i As Short
        Dim Totex As Single = 0
        On Error Resume Next
        obj.Cursor = Cursors.Cross
        For i = 1 To UBound(Mcoord)
            Totex = Math.Sqrt((x - Mcoord(i).x) * (x - Mcoord(i).x) + (Y - Mcoord(i).Y) * (Y - Mcoord(i).Y))
            ' Euclidean distance test. For example, a vertex at (10, 10) and a point at (13, 14)
            ' are 5 apart, so they match only when Tollcur > 5.
            If Totex >= 0 And Totex < Tollcur Then
                jntrov = i
                obj.Cursor = Cursors.Hand
                Exit For
            Else
                ' Each miss resets jntrov to 0. When Mcoord has nothing past slot 0, the loop
                ' never runs and jntrov keeps the caller's value.
                jntrov = 0
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Returns the cache slot for FileName, loading each file only once. Names are compared
    ''' upper-cased, so the same path in different case shares a single entry. A file that does not
    ''' exist adds nothing and returns 0.
    ''' </summary>
    Public Function LoadImageInPool(ByRef FileName As String) As Integer
        Dim i As Short
        For i = 1 To PoolCount
            If UCase$(FileName) = UCase$(Pool(i).File) Then
                LoadImageInPool = i
                Exit Function
            End If
        Next i
        If FileExists(FileName) = True Then
            PoolCount = PoolCount + 1
            ReDim Preserve Pool(PoolCount)
            ' The name is stored upper-cased, which the comparison above relies on.
            Pool(PoolCount).File = UCase$(FileName)
            ' Image.FromFile keeps the file open for as long as the image is alive.
            Pool(PoolCount).Pic = Image.FromFile(FileName)
            LoadImageInPool = PoolCount
        End If
    End Function

    Public Sub DrawImage(ByRef Finestra As Geostru.xDirectCad.GeoStruCad.DirectCAD, Optional ByRef Scala As Short = 1)
    End Sub
    ''' <summary>
    ''' Scans the ACoord segments and stops at the first one for which Inters1 gives the code 3 with
    ''' the line P1–P2. Inters1 writes the crossing point into Rx, Ry, and the segment start index
    ''' is stored as text in jk.
    ''' </summary>
    Public Sub IntersezioneAstaSezione(ByRef P1 As Coord, ByRef P2 As Coord, ByRef Rx As Double, ByRef Ry As Double, ByRef Rz As Double, ByRef Pendenza As Single, ByRef jk As String)
        Dim i As Short
        Dim Interc, DistRaggio, DistSez, z0, z1, Rapporto As Object
        Dim x0, Y0, x1, y1 As Double
        With Bacino(1)
            For i = 1 To UBound(.ACoord) - 1

                x0 = .ACoord(i).x : Y0 = .ACoord(i).Y : z0 = .ACoord(i).z
                x1 = .ACoord(i + 1).x : y1 = .ACoord(i + 1).Y : z1 = .ACoord(i + 1).z

                Call Inters1(x0, Y0, x1, y1, P1.x, P1.Y, P2.x, P2.Y, Rx, Ry, Interc)
                ' Only code 3 ends the search; x0..z1 are left holding the segment the following
                ' lines use.
                If Interc = 3 Then jk = i : Exit For
            Next i
            ' Rz is interpolated from the far vertex i+1 back toward the crossing. For example,
            ' with z0 = 110 and z1 = 100 on a segment 100 long, a crossing 60 from vertex i+1
            ' gives Rapporto 0.1 and Rz = 106.
            DistRaggio = Dist(Rx, Ry, x1, y1)
            DistSez = Dist(x0, Y0, x1, y1)

            If DistSez > 0 Then
                Rapporto = (z0 - z1) / DistSez
            End If

            Rz = z1 + DistRaggio * Rapporto

            ' Pendenza is the absolute drop over the segment length, 0.1 in the same example, and
            ' it is only written for a segment of nonzero length.
            If DistSez <> 0 Then Pendenza = (Math.Abs(z0 - z1)) / DistSez

        End With

    End Sub

    ''' <summary>
    ''' Adds (x, Y, z) to Mcoord through InsertPt unless an existing vertex already lies within 3
    ''' units of it in both x and y, in which case Mcoord is left untouched. The coordinates go
    ''' through Single arrays for the call and are copied back.
    ''' </summary>
    Public Sub Insert_Vertex_Bacino(ByRef Mcoord() As Coord, ByRef x As Single, ByRef Y As Single, ByRef z As Single, ByRef jk As Short)
        Dim i As Short
        Dim xm(), ym(), zm() As Single
        Dim n1 As Short
        n1 = UBound(Mcoord)
        ReDim xm(n1), ym(n1), zm(n1)
        Dim flg As Boolean = False
        For i = 1 To n1
            xm(i) = Mcoord(i).x
            ym(i) = Mcoord(i).Y
            zm(i) = Mcoord(i).z

            ' This is a box test, not a distance test: for example, (102, 97.5) counts as a
            ' duplicate of (100, 100).
            If Math.Abs(xm(i) - x) < 3 And Math.Abs(ym(i) - Y) < 3 Then flg = True : Exit For
        Next i

        If flg = False Then


            ' InsertPt works on the parallel xm/ym/zm arrays; n1 is read again afterward as the
            ' upper bound of the rebuilt list.
            Call InsertPt(n1, xm, ym, zm, x, Y, z, jk, False)

            ' ReDim without Preserve rebuilds Mcoord, and only x, y and z are copied back. The t
            ' text of every vertex is therefore lost, and the values pass through Single
            ' precision.
            ReDim Mcoord(n1)
            For i = 1 To n1
                Mcoord(i).x = xm(i)
                Mcoord(i).Y = ym(i)
                Mcoord(i).z = zm(i)
            Next i
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Stores a new SezioniChiusura entry for the section line Dis(1)–Dis(2) and the crossing (Rx1,
    ''' Ry1, Rz1) on channel segment Rjk. The slot is chosen from the existing section nearest to
    ''' the crossing and the side of it that the crossing lies on. Returns the slot written, or 0
    ''' when no branch applies or an error is raised.
    ''' </summary>
    Public Function SezioneChiusura_Ins_old(ByRef Dis() As Coord, ByRef Rx1 As Single, ByRef Ry1 As Single, ByRef Rz1 As Single, ByRef Pendenza As Single, ByRef Rjk As String) As Short
        Dim II As Short
        Dim Lunghh As Single
        Dim jkII As Object
        Dim i1, i3, i As Short
        Dim xx0 As Double
        Dim PP0, PP1, PP2 As Coord
        Dim j As Object
        Dim Insert As Short
        Dim Inserito, ii_I As Short
        Dim NomeSez As String
        NomeSez = Setup_Renamed.PrefissoSezioni & LrsDoc.Lr(15002)
        On Error GoTo klo
        PP0.x = Rx1 : PP0.Y = Ry1 : PP0.z = Rz1
        ' Starting value for the nearest distance; a section can only be picked if the xx0 that
        ' PointSide returns for it is below 320000, otherwise i1 stays 0.
        Lunghh = 320000
        With Bacino(1)
            For II = 1 To UBound(.SezioniChiusura)
                PP1.x = .SezioniChiusura(II).P1.x : PP1.Y = .SezioniChiusura(II).P1.Y
                PP2.x = .SezioniChiusura(II).P2.x : PP2.Y = .SezioniChiusura(II).P2.Y


                ' PointSide gives the side in ii_I and writes the distance used for the comparison
                ' into xx0.
                ii_I = PointSide(PP1, PP2, PP0, xx0)
                If xx0 < Lunghh Then
                    Lunghh = xx0
                    i1 = II
                    i3 = ii_I
                End If
            Next II
        End With
        Insert = 0
        ' Front insertion happens when the nearest section is number 1 with side 1, or when the
        ' list is empty.
        If (i1 = 1 And i3 = 1) Or UBound(Bacino(1).SezioniChiusura) = 0 Then
            'Inserisco alla prima sezione
            Insert = UBound(Bacino(1).SezioniChiusura) + 1
            ReDim Preserve Bacino(1).SezioniChiusura(Insert)
            ReDim Bacino(1).SezioniChiusura(Insert).QRazionale(0)
            ReDim Bacino(1).SezioniChiusura(Insert).Sezione.Esondazione(0)
            ReDim Bacino(1).SezioniChiusura(Insert).Sezione.Qverifica(0)
            ReDim Bacino(1).SezioniChiusura(Insert).Sezione.Coordinate(0)
            Bacino(1).SezioniChiusura(Insert).Nome = NomeSez & Insert
            ' Every entry moves up one slot, and slot 1 is then replaced by a fresh
            ' SezioneChiusura whose arrays are re-created empty.
            For i = UBound(Bacino(1).SezioniChiusura) To 2 Step -1
                Bacino(1).SezioniChiusura(i) = Bacino(1).SezioniChiusura(i - 1)
            Next i
            Bacino(1).SezioniChiusura(1) = New SezioneChiusura
            ReDim Bacino(1).SezioniChiusura(1).QRazionale(0)
            ReDim Bacino(1).SezioniChiusura(1).Sezione.Esondazione(0)
            ReDim Bacino(1).SezioniChiusura(1).Sezione.Qverifica(0)
            ReDim Bacino(1).SezioniChiusura(1).Sezione.Coordinate(0)
            Insert = 1
            Bacino(1).SezioniChiusura(Insert).P1 = Dis(1)
            Bacino(1).SezioniChiusura(Insert).P2 = Dis(2)
            Bacino(1).SezioniChiusura(Insert).Nome = NomeSez & LrsDoc.Lr(15012)
            Bacino(1).SezioniChiusura(Insert).Pm.x = Rx1
            Bacino(1).SezioniChiusura(Insert).Pm.Y = Ry1
            Bacino(1).SezioniChiusura(Insert).Pm.z = Rz1
            Bacino(1).SezioniChiusura(Insert).Pm.t = Rjk
            Bacino(1).SezioniChiusura(Insert).P1.z = Bacino(1).SezioniChiusura(Insert).Pm.z
            Bacino(1).SezioniChiusura(Insert).P2.z = Bacino(1).SezioniChiusura(Insert).Pm.z
            Bacino(1).SezioniChiusura(Insert).Sezione.PendenzaAlveo = Pendenza
        ElseIf i1 = UBound(Bacino(1).SezioniChiusura) And i3 = -1 Then
            'Inserisco Ultima SEzione
            Insert = UBound(Bacino(1).SezioniChiusura) + 1
            ' Appended at the end when the nearest section is the last one and the crossing is on
            ' side -1.
            ReDim Preserve Bacino(1).SezioniChiusura(Insert)
            ReDim Bacino(1).SezioniChiusura(Insert).QRazionale(0)
            ReDim Bacino(1).SezioniChiusura(Insert).Sezione.Esondazione(0)
            ReDim Bacino(1).SezioniChiusura(Insert).Sezione.Qverifica(0)
            ReDim Bacino(1).SezioniChiusura(Insert).Sezione.Coordinate(0)
            Bacino(1).SezioniChiusura(Insert).P1 = Dis(1)
            Bacino(1).SezioniChiusura(Insert).P2 = Dis(2)
            Bacino(1).SezioniChiusura(Insert).Nome = NomeSez & Insert
            Bacino(1).SezioniChiusura(Insert).Pm.x = Rx1
            Bacino(1).SezioniChiusura(Insert).Pm.Y = Ry1
            Bacino(1).SezioniChiusura(Insert).Pm.z = Rz1
            Bacino(1).SezioniChiusura(Insert).Pm.t = Rjk
            Bacino(1).SezioniChiusura(Insert).P1.z = Bacino(1).SezioniChiusura(Insert).Pm.z
            Bacino(1).SezioniChiusura(Insert).P2.z = Bacino(1).SezioniChiusura(Insert).Pm.z
            Bacino(1).SezioniChiusura(Insert).Sezione.PendenzaAlveo = Pendenza
        ElseIf i1 >= 1 And i1 <= UBound(Bacino(1).SezioniChiusura) Then
            'inserisco sezioni fra le altre
            Insert = UBound(Bacino(1).SezioniChiusura) + 1
            ReDim Preserve Bacino(1).SezioniChiusura(Insert)
            ReDim Bacino(1).SezioniChiusura(Insert).QRazionale(0)
            ReDim Bacino(1).SezioniChiusura(Insert).Sezione.Esondazione(0)
            ReDim Bacino(1).SezioniChiusura(Insert).Sezione.Qverifica(0)
            ' Side -1 places the new entry just after i1; otherwise it takes slot i1 and i1 moves
            ' up. For example, with i1 = 2 and side -1, entries from slot 3 shift up and slot 3 is
            ' written.
            If i3 = -1 Then
                j = 2
                Inserito = i1 + 1
            Else
                j = 1
                Inserito = i1
            End If
            For i = UBound(Bacino(1).SezioniChiusura) To (i1 + j) Step -1
                Bacino(1).SezioniChiusura(i) = Bacino(1).SezioniChiusura(i - 1)
            Next i
            ReDim Bacino(1).SezioniChiusura(Inserito).Sezione.Coordinate(0)

            Bacino(1).SezioniChiusura(Inserito).P1 = Dis(1)
            Bacino(1).SezioniChiusura(Inserito).P2 = Dis(2)
            ' The name uses the count Insert, not the slot Inserito, so names need not follow list
            ' order.
            Bacino(1).SezioniChiusura(Inserito).Nome = NomeSez & Insert
            Bacino(1).SezioniChiusura(Inserito).Pm.x = Rx1
            Bacino(1).SezioniChiusura(Inserito).Pm.Y = Ry1
            Bacino(1).SezioniChiusura(Inserito).Pm.z = Rz1
            Bacino(1).SezioniChiusura(Inserito).Pm.t = Rjk
            Bacino(1).SezioniChiusura(Inserito).P1.z = Bacino(1).SezioniChiusura(Inserito).Pm.z
            Bacino(1).SezioniChiusura(Inserito).P2.z = Bacino(1).SezioniChiusura(Inserito).Pm.z
            Bacino(1).SezioniChiusura(Inserito).Sezione.PendenzaAlveo = Pendenza
            ' From here Insert holds the slot written, which is the value the function returns.
            Insert = Inserito
        End If

        ' Any insertion clears the Verifica text of every Qverifica row in every section, not only
        ' the new one.
        If Insert > 0 Then
            For II = 1 To UBound(Bacino(1).SezioniChiusura)
                For jkII = 1 To UBound(Bacino(1).SezioniChiusura(II).Sezione.Qverifica)
                    Bacino(1).SezioniChiusura(II).Sezione.Qverifica(jkII).Verifica = ""
                Next jkII
            Next II
        End If


        SezioneChiusura_Ins_old = Insert
        Exit Function

klo:
        ' Any runtime error in the routine lands here, shows a message and returns 0.
        Call MsgBox(Utility.Lr(50439, ""), vbInformation, Nothing)
        SezioneChiusura_Ins_old = 0
    End Function

    ''' <summary>
    ''' Measures the length along ACoord from its last vertex down to each stored section's Pm, and
    ''' the same length for the point (Rx1, Ry1) on segment Rjk. It answers False when the point's
    ''' length lies strictly between the lengths of two sections that are adjacent in list order.
    ''' </summary>
    Public Function InserimentoPossibile(ByRef Rx1 As Double, ByRef Ry1 As Double, ByRef Rjk As String) As Boolean
        InserimentoPossibile = True
        ' Rjk is ByRef, so the caller also sees it rewritten as the number text that ValR gives
        ' back.
        Rjk = CStr(ValR(Rjk))


        With Bacino(1)
            Dim ii As Short
            Dim llunghezzaN As Single
            Dim jkk As Object
            Dim i As Object
            Dim rjk0 As Short
            Dim Lunghf() As Object
            ReDim Lunghf(UBound(.SezioniChiusura))
            For ii = 1 To UBound(.SezioniChiusura)
                llunghezzaN = 0.0#
                rjk0 = .SezioniChiusura(ii).Pm.t
                ' The length is the sum of segments from the last vertex back to vertex rjk0+1,
                ' plus the step to Pm. For example, with 5 vertices 100 apart, Pm.t = 2 and Pm 30
                ' from vertex 3, the total is 200 + 30 = 230.
                For i = UBound(.ACoord) To rjk0 + 2 Step -1
                    llunghezzaN = llunghezzaN + Dist(.ACoord(i).x, .ACoord(i).Y, .ACoord(i - 1).x, .ACoord(i - 1).Y)
                Next i
                Lunghf(ii) = llunghezzaN + Dist(.ACoord(rjk0 + 1).x, .ACoord(rjk0 + 1).Y, .SezioniChiusura(ii).Pm.x, .SezioniChiusura(ii).Pm.Y)
            Next ii
            llunghezzaN = 0
            For i = UBound(.ACoord) To (Rjk + 2) Step -1
                llunghezzaN = llunghezzaN + Dist(.ACoord(i).x, .ACoord(i).Y, .ACoord(i - 1).x, .ACoord(i - 1).Y)
            Next i
            jkk = llunghezzaN + Dist(.ACoord(CInt(Rjk) + 1).x, .ACoord(CInt(Rjk) + 1).Y, Rx1, Ry1)
            ''Ok Inseribile.
            For ii = 1 To UBound(Lunghf) - 1
                ' The comparisons are strict, so a length equal to a stored one passes. With fewer
                ' than two sections, every position passes.
                If jkk > Lunghf(ii) And jkk < Lunghf(ii + 1) Then
                    InserimentoPossibile = False
                    Exit For
                End If
            Next ii

        End With
    End Function

    ''' <summary>
    ''' Appends a new entry at the end of SezioniChiusura without ordering it. It fills P1 and P2
    ''' from Dis, fills Pm from the crossing and Rjk, and copies Rz1 into the z of both ends. Like
    ''' the routine above, it then clears every Verifica text. It returns the new slot, or 0 if an
    ''' error is raised.
    ''' </summary>
    Public Function SezioneChiusura_Ins2(ByRef Dis() As Coord, ByRef Rx1 As Single, ByRef Ry1 As Single, ByRef Rz1 As Single, ByRef Pendenza As Single, ByRef Rjk As String) As Short
        Dim NomeSez As String
        NomeSez = Setup_Renamed.PrefissoSezioni & LrsDoc.Lr(15101)
        On Error GoTo klo
        With Bacino(1)
            Dim Insert, ii, jj As Short
            ' New slot: one past the current upper bound; its arrays are re-created with upper
            ' bound 0 right after the resize.
            Insert = UBound(.SezioniChiusura) + 1
            ReDim Preserve Bacino(1).SezioniChiusura(Insert)
            ReDim Bacino(1).SezioniChiusura(Insert).QRazionale(0)
            ReDim Bacino(1).SezioniChiusura(Insert).Sezione.Esondazione(0)
            ReDim Bacino(1).SezioniChiusura(Insert).Sezione.Qverifica(0)
            ReDim Bacino(1).SezioniChiusura(Insert).Sezione.Coordinate(0)

            .SezioniChiusura(Insert).P1 = Dis(1)
            .SezioniChiusura(Insert).P2 = Dis(2)
            .SezioniChiusura(Insert).Nome = NomeSez & Insert
            .SezioniChiusura(Insert).Pm.x = Rx1
            .SezioniChiusura(Insert).Pm.Y = Ry1
            .SezioniChiusura(Insert).Pm.z = Rz1
            .SezioniChiusura(Insert).Pm.t = Rjk
            .SezioniChiusura(Insert).P1.z = .SezioniChiusura(Insert).Pm.z
            .SezioniChiusura(Insert).P2.z = .SezioniChiusura(Insert).Pm.z
            .SezioniChiusura(Insert).Sezione.PendenzaAlveo = Pendenza


            If Insert > 0 Then
                For ii = 1 To UBound(.SezioniChiusura)
                    For jj = 1 To UBound(.SezioniChiusura(ii).Sezione.Qverifica)
                        .SezioniChiusura(ii).Sezione.Qverifica(jj).Verifica = ""
                    Next jj
                Next
            End If

            SezioneChiusura_Ins2 = Insert
            Exit Function
        End With
klo:
        Call MsgBox(Utility.Lr(50439, ""), vbInformation, Nothing)
    End Function

    ''' <summary>
    ''' Display and drawing options held in Setup_Renamed. The fixed-size arrays exist only after
    ''' Initialize has been called.
    ''' </summary>
    Public Structure Setup
        <VBFixedArray(1)> Dim ScalaleggePioggia() As Short
        Dim ColoreInterno As Integer
        Dim ColoreVerticiQuotati As Integer
        Dim StileVerticiQuotati As Byte
        Dim ColoreBordo As Integer
        Dim Riempimento As Byte
        Dim ColoreAstePrincipali As Integer
        Dim StilelineaAstePrincipali As Short
        Dim ColoreAsteSecondarie As Integer
        Dim StilelineaAsteSecondartie As Short
        <VBFixedArray(12)> Dim RTF_I() As Short
        <VBFixedArray(12)> Dim RTF_O() As Short
        ''' <summary>
        ''' Prefix placed in front of the names that the insertion routines give to new sections.
        ''' </summary>
        Dim PrefissoSezioni As String
        Dim SpessoreContornoBacino As Short
        Dim SpessoreAste As Single
        Dim Pers4 As String
        Dim EsondazioneVisibile As Byte
        Dim EsondazioneFill As Byte
        Dim AreeEsondateSpline As Byte

        Public Sub Initialize()
            ReDim ScalaleggePioggia(1)
            ReDim RTF_I(12)
            ReDim RTF_O(12)
        End Sub
    End Structure
    ''' <summary>
    ''' Each monthly array has 13 slots (0..12) once Initialize has run.
    ''' </summary>
    Public Structure StazionePluviometrica
        Dim Nome As String
        <VBFixedArray(12)> Dim Piovosita() As Single
        <VBFixedArray(12)> Dim Temp_Media() As Single
        <VBFixedArray(12)> Dim Temp_Massima() As Single
        <VBFixedArray(12)> Dim Temp_Minima() As Single
        Public Sub Initialize()
            ReDim Piovosita(12)
            ReDim Temp_Media(12)
            ReDim Temp_Massima(12)
            ReDim Temp_Minima(12)
        End Sub
    End Structure

    Public Structure TipoAreeBacino
        Dim Cd As Single
        Dim Coperte_bosco As Single
        Dim Superficie_Rocciosa_Senza_vegetazione As Single
        Dim ColtivazioniAgricole As Single
        Dim Pascolo As Single
        Dim Permeabilita_Moltobassa As Single
        Dim Permeabilita_bassa As Single
        Dim Permeabilita_mediocre As Single
        Dim Permeabilita_buona As Single
        Dim Permeabilita_elevata As Single
        Dim Acclivita_Maggiore_35 As Single
        Dim Acclivita_10_35 As Single
        Dim Acclivita_3p5_10 As Single
        Dim Acclivita_Minore_3p5 As Single
    End Structure
    Public Structure CoefficienteDeslusso
        Dim AreaBacino As Single
        Dim TipoAreeBacino As TipoAreeBacino
        Dim StazionePluviometrica As StazionePluviometrica
        'CProta
        Dim IndiceAridita As Single 'DInMeseArido/TerrenoMensile
        Dim Afflussi_mensili_Piovosita As Single 'Afflusso_Mese_Arido/PiovositaMesile
        Dim Temperatura_Media_Annua As Single 'Terreno_Mese_Arido/TemperaturaMediaMensile
        'Coefficenti
        Dim Afflusso_mese_arido As Single
        Dim Temperatura_mese_arido As Single
        Dim CV As Single
        Dim cp As Single '---Per Calcolo io
        Dim CA As Single
        Dim Cd As Single '---Per Calcolo io

        ''' <summary>
        ''' Allocates only the nested StazionePluviometrica arrays; TipoAreeBacino has no arrays to
        ''' set up.
        ''' </summary>
        Public Sub Initialize()
            StazionePluviometrica.Initialize()
        End Sub

    End Structure
    Public Structure DatigeneraliBacino
        Dim OpzMp As OpzioniMotoPermanente

        Dim DescrizioneLavoro As String
        Dim NomeBacino As String
        Dim PorzionePermeabile As Short
        Dim Temperatura_Media_Annua As Single
        Dim Temperatura_Min_Max_Mensile As String
        Dim Permeabilita_Media_Terreni As Single
        Dim Permeabilita_Media_Superf As Single
        Dim Giorni_Piovosi As Short
        Dim Pioggia_critica_24h As Short
        Dim Pioggia_Media_Annua As Short
        Dim UbicazioneBacino As Byte '0 Colle 1 Piano
        Dim Metodo_TC As Byte '0-1-2-3
        Dim Metodo_AltitudineMedia As Byte 'metodo 0 Aree, 1 Lineare
        Dim tr() As DescrizioneValore
        Dim MetodoVerificaIdraulica As Byte
        Dim pers10 As Short
        Dim Pers2 As Short

        Dim StessaIntensitaEventoPiovoso As Short
        Dim DurataEventoPiovoso As Single

        Dim pers2s As Single
        Dim pers3s As Single

        Dim TCEV As SSTCEV
        Dim MetodoPortataPiena As Short
        Dim AnalisiIdrografica As Boolean
        Dim AnalisiIdraulica As Boolean
    End Structure

    Public Structure DatiPluviometrici_Struct
        Dim Anno As Short
        Dim P_Durata1H As Single
        Dim P_Durata3H As Single
        Dim P_Durata6H As Single
        Dim P_Durata12H As Single
        Dim P_Durata24H As Single
    End Structure

    Public Structure PortataCinematici
        'Portate di Piena
        Dim AutoreQpiena As String
        Dim AutoreTc As String
        Dim IndiceMetodoPortaVerifica As Short
        '-------------------------------------
        Dim QPiena As Single

    End Structure
    ''' <summary>
    ''' One section entry: P1 and P2 are the ends of the section line, and Pm is its crossing with
    ''' ACoord. Pm.t keeps the segment index as text, which Generazione_Aste_Sezioni_Chiusura and
    ''' InserimentoPossibile read back.
    ''' </summary>
    Public Structure SezioneChiusura
        Dim Nome As String
        Dim P1 As Coord
        Dim P2 As Coord
        Dim Pm As Coord 'p.nodo -quota sezione
        Dim Tc As Single


        'dati Sezione---------------------------------------------
        Dim Sezione As DatiSezione

        Dim Idrogramma As Idrogramma_Struct
        Dim NomeBacino As String
        Dim CoordinateBacino() As Coord
        Dim CoordinateAsta() As Coord 'Coordinate dell'asta che fluisce

        Dim PerimetroBacino As Single
        Dim Pendenza_MediaFiume As Single
        Dim AltitudineMaxBacino As Single
        Dim AltitudineMinBacino As Single
        Dim AltitudinemediaBacino As Single
        Dim AltitudinemediaFiume As Single
        Dim AreaBacino As Single
        Dim FattoreFormaBacino As Single
        Dim DensitaDrenaggioBacino As Single
        Dim MassimoOrdineBacino As Single
        Dim RapportoBiforcazione As Single
        Dim LarghezzaBacinoMax As Single
        Dim LunghezzaAstaPrincipale As Single
        Dim BaricentroBacino As Coord
        Dim QuotaSezioneChiusura As Single '--- p.nodo -quota sezione  
        Dim PendenzaBacino As Single

        'Bacino -Nome Sezione-Asta ecc

        'Portate di Piena
        Dim PortataCinematici As PortataCinematici
        Dim PortataUdometrici As PortataUdometrici_Struct 'PortateUdometrici

        ''' <summary>
        ''' Re-created with upper bound 0 whenever an entry is inserted, like the Esondazione,
        ''' Qverifica and Coordinate arrays of Sezione.
        ''' </summary>
        Dim QRazionale() As VerificaIdraulica 'PortataRazionale

        Dim CoefDeflusso As Single
        Dim AutoreHcrit As String
        Dim AutoreTc As String
        Dim Hcrit As Single
        Dim PortataVerifica As Single
        Dim Generazioneautomaticabacino As Byte
        Dim DurataEventoPiovoso As Single
        Dim Pers2 As Single
        Dim Pers3 As Single
        Dim Pers4 As Single
        Dim Pers5 As Short
        Dim Pers6 As Short
        Dim Pers7 As String
    End Structure


    Public Structure Legge_Pioggia_Struct
        Dim TempoRitorno As Short
        <VBFixedArray(5, 2)> Dim Altezze(,) As Single
        Dim a As Single
        Dim n As Single
        ''' <summary>
        ''' Altezze becomes a 6 × 3 table (0..5, 0..2) after Initialize.
        ''' </summary>
        Public Sub Initialize()
            ReDim Altezze(5, 2)
        End Sub
    End Structure


    ''' <summary>
    ''' Data for one basin. Mcoord is the vertex list that Generazione_Bacini_Sezioni_Chiusura
    ''' splits, ACoord is the polyline that sections cross, and SezioniChiusura holds the ordered
    ''' section entries; all are used from index 1.
    ''' </summary>
    Public Structure StrutturaBacino
        Dim BialancioAnnuale As BilancioAnnuale
        Dim Coeficientedeflusso As CoefficienteDeslusso
        Dim DatiGen As DatigeneraliBacino
        Dim VQCoord() As Coord
        Dim Mcoord() As Coord
        Dim ACoord() As Coord
        Dim AsteSecondarieCoord() As CoordinateAste
        Dim SezioniChiusura() As SezioneChiusura
        Dim PortataCinematici As PortataCinematici
        Public Sub Initialize()
            Coeficientedeflusso.Initialize()
        End Sub
    End Structure

    Public DatiPluviometrici() As DatiPluviometrici_Struct
    Public Legge_Pioggia() As Legge_Pioggia_Struct

    ''' <summary>
    ''' The routines in this module read and write only Bacino(1).
    ''' </summary>
    Public Bacino() As StrutturaBacino

    Public SezCorrente As Short

    ''' <summary>
    ''' Point with x, y and z; t is free text that the section code uses to carry a segment index.
    ''' </summary>
    Public Structure Coord
        Dim x As Double
        Dim Y As Double
        Dim z As Double
        Dim t As String
    End Structure
    Public Structure CoordinateAste
        Dim Mcoord() As Coord
    End Structure
    Public Structure PortataUdometrici_Struct 'PortataUdometricheS
        Dim AutoreNome As String
        Dim AutoreIndice As Short
        Dim PortataS As Single '-----Stazione
        Dim Portata As Single '------Interpolazione

    End Structure
    Public Structure VerificaIdraulica
        Dim Hcrit As Single
        Dim h As Single
        Dim QPiena As Single
        Dim QAssegnata As Single
        Dim QCalcolata As Single
        Dim Verifica As String
        Dim tr As Short
        Dim xl As Single
        Dim Xr As Single
        Dim Ym As Single
        Dim Color As Integer
        Dim j As Single
        Dim e As Single
        Dim Icrit As Single
        Dim TipoCorrente As Single
        Dim TipoAlveo As Single
        Dim Area As Single
        Dim Chezy As Single
        Dim XPT_Tcev As Single
        Dim Qi_Tcev As Single
        Dim AltezzaMotoUniforme As Single
        Dim Froude As Single
        Dim Vcrit As Single
        Dim Pers11 As Single
        Dim Pers12 As Single
        Dim Pers14() As Single

    End Structure
    Public Structure Idrogramma_Struct
        Dim tr As Short
        Dim IndexTr As Short
        Dim PassoCalcolo As Single
        Dim TempoMax As Single
        Dim MetodoCalcoloParametri As Byte
        Dim OndaPiena_Renamed() As OndaPiena
        Dim P1 As Boolean
        Dim P2 As Single
        Dim n As Single
        Dim K As Single
    End Structure

    Public Structure OndaPiena
        Dim t() As Single
        Dim Q() As Single
    End Structure

    Public Structure MotoUniforme
        Dim Vm As Single
        Dim Ycrit As Single
        Dim Vcrit As Single
        Dim Energia As Single
        Dim Icrit As Single
        Dim Q As Single

    End Structure

    Public Structure DatiSezione
        Dim Name As String
        Dim Coordinate() As Coord
        Dim CoordinateContornoWet() As Coord
        Dim Box As Box_Struct
        Dim IndiciSezioneWet As String
        Dim CartiglioView As Byte
        Dim Titolo As Short
        Dim TitoloView As Byte
        Dim DimTesti As Single
        Dim DescrizioneAlveo As String
        'Cartiglio correlato
        Dim NomeAutore As String
        Dim Ks As Single
        ''' <summary>
        ''' Rows whose Verifica text is cleared by every section insertion.
        ''' </summary>
        Dim Qverifica() As VerificaIdraulica
        Dim PendenzaAlveo As Single
        Dim AreaSezione As Single
        Dim ContornoBagnato As Single
        Dim RaggioIdraulico As Single
        Dim AltezzaAcqua As Single
        Dim Coriolis As Single
        Dim AreaEsondata As Single
        Dim Esondazione() As VerificaEsondazione
        Dim MotoUniforme As MotoUniforme
    End Structure

    Public Structure VerificaEsondazione
        Dim P1, Pm As Coord
        Dim P2 As Coord
        Dim Name As String
        Dim Qverifica As Single
        Dim tr As Short
    End Structure
    Public Structure OpzioniMotoPermanente

        Dim HIM() As Single
        Dim HIV() As Single

        Dim OpzV As Short
        Dim OpzM As Short
        Dim PassoDHV As Single
        Dim PassoDHM As Single
        Dim PassoDH As Single
        Dim Pers1 As Short

        Dim Pers2 As Single
    End Structure


    Public Structure BilancioAnnuale

        Dim ETRmm As Single

        Dim AreaBacino As Single
        Dim AfflussiAnnui As Afflussi
        Dim DeflussiAnnui As Deflussi
        Dim ETR_autore As Single
    End Structure
    Public Structure Afflussi
        Dim Precipitazioni As Double
        Dim ApportiBacini As Double
        Dim ImmissioniAntropiche As Double
        Dim Infiltrazioni_superficiali As Double
        Dim ApportiFalde As Double
        Dim TotaleAfflussi As Double
    End Structure

    Public Structure Deflussi
        Dim Evapotraspirazione As Double
        Dim Prelievi_Pozzi As Double
        Dim Deflussi_Altri_Bacini As Double
        Dim Emergenze_Presenti As Double
        Dim Ruscellamento_superficie As Double
        Dim Deflussi_verso_falde As Double
        Dim Variazione_Immagazzinamento As Double
        Dim TotaleDeflussi As Double
    End Structure

    Public Structure DescrizioneValore
        Dim Descrizione As String
        Dim Valore As Short
        Dim Colore As Integer
        Dim Pers1 As Short
        Dim Pers2 As Integer
    End Structure
    Public Structure SSTCEV
        Dim a As Single
        Dim c As Single
        Dim D As Single
        Dim A0 As Single
        Dim A1 As Single
        Dim Pers1 As Single
        Dim Pers2 As Single
        Dim Pers3 As Single
        Dim Pers4 As Single
        Dim Pers5 As Single
        Dim Pers6() As Single

        'Temporanee
        Dim Pers11 As Short
        Dim pers22 As Short
        Dim pers33 As String

    End Structure

    ''' <summary>
    ''' One image cache slot: the upper-cased file name and the loaded image.
    ''' </summary>
    Public Structure BPool
        Dim File As String
        Dim Pic As Image
    End Structure

    Public Structure Raster
        Dim File As String
        Dim Action As Integer  'Opzione
        Dim Risoluzione As Short   '25; 50; 75; 100; 125
        Dim Xri As Integer       '---pto inf.sx reale x BIB
        Dim Yri As Integer      '---pto inf.sx reale y BIB
        Dim Lro As Double
        Dim Hro As Double
        Dim Lr As Single
        Dim Hr As Single
        Dim Scala_org As Integer
        Dim Xo As Single
        Dim Yo As Single
    End Structure

    ''' <summary>
    ''' Extent given as Min and Max corner points.
    ''' </summary>
    Public Structure Box_Struct
        Dim Min As Coord
        Dim Max As Coord
    End Structure

    Public Structure TipologieSezioni
        Dim Tipo As Short
        Dim Base As Single
        Dim Altezza As Single
        Dim Inclinazione As Short
        Dim Raggio As Single
        Dim DistFocale As Single
        Dim Franco As Single
    End Structure
End Module
