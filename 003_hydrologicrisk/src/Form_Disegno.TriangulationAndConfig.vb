' Backs the drawing form with several separate jobs: rubber-band previews while a grip, polyline
' vertex or rectangle corner is dragged, contour levels over the triangulated surface, reading and
' writing the setup record, and importing basin points from a text file. A point import resets the
' basin arrays, refits the extents and redraws. The preview helpers build each CAD object through
' CAD and then remove it from the drawing, so the caller gets a list of temporary objects. All of
' these routines share form-level state such as sel, Pts, tmPt, Bacino and the extents.
Option Strict Off
Option Explicit On
Imports Geostru.xDirectCad
Imports VB = Microsoft.VisualBasic
Partial Friend Class Form_Disegno
	Inherits System.Windows.Forms.Form
#Region "[Varibili]"

	' altre variabili
	
#End Region

#Region "[Mouse Down]"

#Region "[Mouse Move]"
    ''' <summary>
    ''' x and Y are the new pointer position in pixels, and CadFunctions.tmpBx/tmpBy hold the
    ''' previous one. Each preview therefore pairs an old shape with a new one, and all of them are
    ''' handed to P.dwTempObject in a single call. For example, with Prop_Grip = 3 and the pointer
    ''' at (100, 50), the new grip square spans x 97–103 and y 47–53.
    ''' </summary>
    Public Sub AnimateMoveNode(ByRef x As Single, ByRef Y As Single)
        Dim P1 As Coord, P2 As Coord
        Dim x1 As Single, Y1 As Single, x2 As Single, Y2 As Single
        Dim Prop_Grip As Double
        Prop_Grip = Module_Properties.Prop_Grip

        Dim temp As New List(Of GeoStruCad.Objects.GCadObjBase)()
        Select Case sel.obj
            Case "POINT"
                DrawMode(P, 6)
                ' annulla il vecchio grip
                x1 = CadFunctions.tmpBx - Prop_Grip
                Y1 = CadFunctions.tmpBy - Prop_Grip
                x2 = CadFunctions.tmpBx + Prop_Grip
                Y2 = CadFunctions.tmpBy + Prop_Grip
                temp.Add(GoSub_DrawNode(x1, Y1, x2, Y2))
                ' disegna il nuovo grip
                x1 = x - Prop_Grip
                Y1 = Y - Prop_Grip
                x2 = x + Prop_Grip
                Y2 = Y + Prop_Grip
                temp.Add(GoSub_DrawNode(x1, Y1, x2, Y2))
                DrawMode(P, 13)
            ' ------------------
            Case "LINE1", "LINE2"
                DrawMode(P, 6)
                ' annulla il vecchio grip
                x1 = CadFunctions.tmpBx - Prop_Grip
                Y1 = CadFunctions.tmpBy - Prop_Grip
                x2 = CadFunctions.tmpBx + Prop_Grip
                Y2 = CadFunctions.tmpBy + Prop_Grip
                temp.Add(GoSub_DrawNode(x1, Y1, x2, Y2))
                ' disegna il nuovo grip
                x1 = x - Prop_Grip
                Y1 = Y - Prop_Grip
                x2 = x + Prop_Grip
                Y2 = Y + Prop_Grip
                temp.Add(GoSub_DrawNode(x1, Y1, x2, Y2))
                ' annulla le vecchie linee
                If sel.idx > 1 Then
                    tmPt.GetPoint(sel.idx - 1, P1.x, P1.Y, P1.z, 0)
                End If
                If sel.idx < tmPt.Count Then
                    tmPt.GetPoint(sel.idx + 1, P2.x, P2.Y, P2.z, 0)
                End If
                ' considera due linee
                If sel.idx > 1 Then
                    x1 = CAD.xToPix(P1.x)
                    Y1 = CAD.yToPix(P1.Y)
                    x2 = CadFunctions.tmpBx
                    Y2 = CadFunctions.tmpBy
                    temp.Add(GoSub_DrawLine(x1, Y1, x2, Y2))
                    ' disegna le nuove linee
                    x2 = x
                    Y2 = Y
                    temp.Add(GoSub_DrawLine(x1, Y1, x2, Y2))
                End If
                If sel.idx < tmPt.Count Then
                    ' annulla le vecchie linee
                    x1 = CAD.xToPix(P2.x)
                    Y1 = CAD.yToPix(P2.Y)
                    x2 = CadFunctions.tmpBx
                    Y2 = CadFunctions.tmpBy
                    temp.Add(GoSub_DrawLine(x1, Y1, x2, Y2))
                    ' disegna le nuove linee
                    x2 = x
                    Y2 = Y
                    temp.Add(GoSub_DrawLine(x1, Y1, x2, Y2))
                End If
                DrawMode(P, 13)
            ' ------------------
            Case "MEMBER", "UNKNOWN"
                ' When sel.idx is -1 no member is selected, so nothing is drawn and temp stays
                ' empty.
                If sel.idx <> -1 Then
                    DrawMode(P, 6)
                    ' disegna la vecchia posizione
                    temp.AddRange(GoSub_DrawMem(CAD.xPixToPt(CadFunctions.tmpBx), CAD.yPixToPt(CadFunctions.tmpBy), P1, P2))
                    ' disegna nuova posizione
                    temp.AddRange(GoSub_DrawMem(CAD.xPixToPt(x), CAD.yPixToPt(Y), P1, P2))
                    DrawMode(P, 13)
                    CAD.DrawAll()
                End If
        End Select
        ' Skipping an empty list keeps a selection type with nothing to preview from reaching
        ' dwTempObject.
        If temp.Count > 0 Then
            P.dwTempObject(temp)
        End If
    End Sub
    ''' <summary>
    ''' Works on a copy of Pts, so the stored rectangle stays unchanged. The dragged corner sel.idx
    ''' moves to (x1, Y1), and the two corners next to it take its x or Y, which keeps the sides
    ''' axis-aligned. For example, sel.idx = 3 with (10, 20) sets corner 3 to (10, 20), corner 4's Y
    ''' to 20 and corner 2's x to 10.
    ''' </summary>
    Private Function GoSub_DrawMem(ByRef x1 As Single, ByRef Y1 As Single, ByRef p1 As Coord, ByRef p2 As Coord) As List(Of GeoStruCad.Objects.GCadObjBase)
        Dim icCpy() As Coord

        Dim i As Integer, x As Double, Y As Double
        Dim lst As List(Of GeoStruCad.Objects.GCadObjBase) = New List(Of GeoStruCad.Objects.GCadObjBase)()

        CopyArrayNET(Pts, icCpy)
        ' Any other sel.idx leaves the copy as it is, and the outline is drawn unmoved. Cases 1–4
        ' need Pts to have at least four entries.
        Select Case sel.idx
            Case 1
                icCpy(1).x = x1
                icCpy(1).Y = Y1
                icCpy(2).Y = Y1
                icCpy(4).x = x1
            Case 2
                icCpy(2).x = x1
                icCpy(2).Y = Y1
                icCpy(1).Y = Y1
                icCpy(3).x = x1
            Case 3
                icCpy(3).x = x1
                icCpy(3).Y = Y1
                icCpy(4).Y = Y1
                icCpy(2).x = x1
            Case 4
                icCpy(4).x = x1
                icCpy(4).Y = Y1
                icCpy(3).Y = Y1
                icCpy(1).x = x1
        End Select
        ' Joins consecutive points 1..npt. p2 keeps the first point, so the line after the loop
        ' closes the outline from the last point back to the first.
        For i = 1 To npt
            p1.x = icCpy(i).x
            p1.Y = icCpy(i).Y
            If i = 1 Then
                x = p1.x
                Y = p1.Y
                p2 = p1
            Else

                lst.Add(CAD.dwLine(x, Y, p1.x, p1.Y, Color.Black, System.Drawing.Drawing2D.DashStyle.Solid))
                ' Removing the object right after creating it keeps the preview segment out of the
                ' stored drawing. Only the returned list keeps a reference to it.
                CAD.RemoveLastObject()

                x = p1.x
                Y = p1.Y
            End If
        Next i
        lst.Add(CAD.dwLine(x, Y, p2.x, p2.Y, Color.Black, System.Drawing.Drawing2D.DashStyle.Solid))
        CAD.RemoveLastObject()
        Return lst
    End Function

    Private Function GoSub_DrawLine(ByRef x1 As Single, ByRef Y1 As Single, ByRef x2 As Single, ByRef Y2 As Single) As GeoStruCad.Objects.GCadLine
        Dim lp As GeoStruCad.Objects.GCadLine = CAD.dwLine(x1, Y1, x2, Y2, Color.Black, System.Drawing.Drawing2D.DashStyle.Solid)
        CAD.RemoveLastObject()
        Return lp
    End Function

    Private Function GoSub_DrawNode(ByRef x1 As Single, ByRef Y1 As Single, ByRef x2 As Single, ByRef Y2 As Single) As GeoStruCad.Objects.GCadPoligon
        ' The corner order (x1,Y1), (x1,Y2), (x2,Y2), (x2,Y1) walks the box edge by edge, so the
        ' closed polygon is a plain rectangle.
        Dim lp As GeoStruCad.Objects.GCadPoligon = CAD.dwPolyLine(New Double() {x1, x1, x2, x2}, New Double() {Y1, Y2, Y2, Y1}, 4, Color.Black)
        lp.ClosePolygon()
        CAD.RemoveLastObject()
        Return lp
    End Function
#End Region

#End Region

#Region "[Triangulazione]"

    Public Sub InterpolateLevels()
        Dim level_step As Double
        Dim base_level As Double
        ' Without triangles there is nothing to interpolate, so the user gets a message and the
        ' existing levels are kept.
        If TIN.tr.TriangleCount = 0 Then
            MsgBox(Utility.Lr(50395, ""), MsgBoxStyle.Critical, Nothing)
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        ' Old levels are erased first, so the new contours replace them instead of piling up.
        TIN.EraseLevels()

        level_step = 2.0#
        base_level = -999.0#
        TIN.InterpolateCurveLevel(level_step, base_level)
        Cursor.Current = Cursors.Default

    End Sub
    Public Sub Triangulate()
        ' Uses only basin 1. Val turns non-numeric Prop_ColorTri text into 0, and CShort throws if
        ' the number is outside the Short range.
        Triangulate1(Bacino(1).Mcoord, Bacino(1).VQCoord, Bacino(1).ACoord, CShort(Val(Prop_ColorTri)))
    End Sub

#End Region

#Region "[Routine File Config]"
    Public Function Apri_config(ByRef Nome_config As Object) As Short

        'Apre file SETUP

        'Errori se non trova il file
        On Error Resume Next


        FileOpen(1, Nome_config, OpenMode.Random)
        FileGet(1, Setup_Renamed)
        FileClose(1)

    End Function
    Public Function Salva_Config(ByRef Nome_config As Object) As Short

        'crea e scrive il file DATI.setup
        On Error Resume Next

        ' Right after opening, FilePut with no record number writes record 1, which is the record
        ' Apri_config reads back.
        FileOpen(1, Nome_config, OpenMode.Random)
        FilePut(1, Setup_Renamed)
        FileClose(1)

    End Function
#End Region

#Region "[Import File]"

    Public Sub ImportFromAUTOCAD()
        On Error Resume Next
        Dim CasVal As String
        Dim i, cnt, r As Short
        Dim word(4) As String
        Dim xMx, yMx As Double
        Using cd As New OpenFileDialog()
            cd.Filter = "AUTOCAD Geoframe Perimeter File (*.cad)|*.cad"
            cd.ShowDialog()
            CasVal = cd.FileName
        End Using

        ' A cancelled dialog gives an empty name. The routine then exits before the arrays are
        ' reset, so the loaded basin stays as it is.
        If Len(CasVal) = 0 Then Exit Sub
        If Not FileExists(CasVal) Then Exit Sub

        ' Each array is reset to a single unused slot 0, so imported points start at index 1 and
        ' UBound equals the point count.
        ReDim Bacino(1).Mcoord(0)
        ReDim Bacino(1).VQCoord(0)
        ReDim Bacino(1).ACoord(0)
        cnt = FreeFile()
        FileOpen(cnt, CasVal, OpenMode.Input)

        Do Until EOF(cnt)

            ' Each record has five delimited fields: a tag, an unused field, then x, y and z.
            ' Records whose tag is not Bordo, Vasca or Arco are read and dropped.
            Input(cnt, word(0))
            Input(cnt, word(1))
            Input(cnt, word(2))
            Input(cnt, word(3))
            Input(cnt, word(4))

            If word(0) = "Bordo" Then
                i = UBound(Bacino(1).Mcoord) + 1
                ReDim Preserve Bacino(1).Mcoord(i)
                Bacino(1).Mcoord(i).x = ValR(word(2))
                Bacino(1).Mcoord(i).Y = ValR(word(3))
                Bacino(1).Mcoord(i).z = ValR(word(4))

            ElseIf word(0) = "Vasca" Then
                i = UBound(Bacino(1).VQCoord) + 1
                ReDim Preserve Bacino(1).VQCoord(i)
                Bacino(1).VQCoord(i).x = ValR(word(2))
                Bacino(1).VQCoord(i).Y = ValR(word(3))
                Bacino(1).VQCoord(i).z = ValR(word(4))

            ElseIf word(0) = "Arco" Then
                ' ACoord is reset before reading, so arc points come only from this file.
                i = UBound(Bacino(1).ACoord) + 1
                ReDim Preserve Bacino(1).ACoord(i)
                Bacino(1).ACoord(i).x = ValR(word(2))
                Bacino(1).ACoord(i).Y = ValR(word(3))
                Bacino(1).ACoord(i).z = ValR(word(4))
            End If

        Loop

        FileClose(cnt) 'Chiudi file

        'Ricostruzione Configurazione
        'riinizializzo Setup con valori default quando apro un file stile che sovrascrive il setup
        CaricaValoriDefault()

        ' The ±1E+30 sentinels make the first point set every bound. Arc points are left out of
        ' the extents.
        MaxX = -1.0E+30
        MaxY = -1.0E+30
        MinX = 1.0E+30
        MinY = 1.0E+30

        Dim zMx As Double = -1.0E+30
        Dim zmn As Double = 1.0E+30
        For r = 1 To UBound(Bacino(1).Mcoord)
            With Bacino(1).Mcoord(r)

                If .x < MinX Then MinX = .x
                If .x > MaxX Then MaxX = .x
                If .Y < MinY Then MinY = .Y
                If .Y > MaxY Then MaxY = .Y
                If .z > zMx Then zMx = .z
                If .z < zmn Then zmn = .z
            End With
        Next

        For r = 1 To UBound(Bacino(1).VQCoord)
            With Bacino(1).VQCoord(r)
                If .x < MinX Then MinX = .x
                If .x > MaxX Then MaxX = .x
                If .Y < MinY Then MinY = .Y
                If .Y > MaxY Then MaxY = .Y
                If .z > zMx Then zMx = .z
                If .z < zmn Then zmn = .z
            End With
        Next

        ' xMx ends up holding the highest z and yMx the lowest. For points with z of 5 and 12,
        ' dExt gets Min.z = 5 and Max.z = 12.
        xMx = zMx
        yMx = zmn


        dExt.Min.x = MinX
        dExt.Min.Y = MinY
        dExt.Max.x = MaxX
        dExt.Max.Y = MaxY

        dExt.Min.z = yMx
        dExt.Max.z = xMx

        ' MinX keeps its sentinel only when no Bordo or Vasca point was read. In that case the
        ' user is told and nothing is redrawn.
        If dExt.Min.x = 1.0E+30 Then
            MsgBox(Utility.Lr(50396, ""), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Utility.Lr(50397, ""))
            Exit Sub
        End If

        ' IsLoading stays True through the extent setup, both redraws and the zoom, and is cleared
        ' before the tools are initialised.
        IsLoading = True
        SetupDTMExtents()
        Redraw1()

        ZoomTutto()

        Redraw1()
        IsLoading = False
        Init_Tools()
    End Sub
#End Region

    ''' <summary>
    ''' Maps an input index onto the range 0–15: bands 10–249 share one result each, and a few
    ''' single values have their own results. For example, 45 falls in 40–69 and gives 14. Any value
    ''' not listed, such as 256 or a negative number, matches no case and returns 0.
    ''' </summary>
    Public Function ConvColor(ByRef Colore As Integer) As Integer
        Dim ColoreDaUsare As Integer
        Select Case Colore
            Case 10 To 39
                ColoreDaUsare = 12
            Case 40 To 69
                ColoreDaUsare = 14
            Case 70 To 119
                ColoreDaUsare = 10
            Case 120 To 149
                ColoreDaUsare = 9
            Case 150 To 199
                ColoreDaUsare = 11
            Case 200 To 249
                ColoreDaUsare = 13
            Case 250
                ColoreDaUsare = 0
            Case 7, 255
                ColoreDaUsare = 15
            Case 9, 251, 252
                ColoreDaUsare = 7
            Case 8, 253, 254
                ColoreDaUsare = 8
            Case 5
                ColoreDaUsare = 9
            Case 3
                ColoreDaUsare = 10
            Case 4
                ColoreDaUsare = 11
            Case 1
                ColoreDaUsare = 12
            Case 6
                ColoreDaUsare = 13
            Case 2
                ColoreDaUsare = 14
            Case 0
                ColoreDaUsare = 0
        End Select
        Return ColoreDaUsare
    End Function

    ''' <summary>
    ''' Routes a ribbon action to whichever tab is showing. Tab 0 makes this form's CAD the default
    ''' before the action runs; any other tab uses Form_SezioniChiusura's canvas. Nothing runs while
    ''' funzioniRibbonAttive is False.
    ''' </summary>
    Public Sub DoActionX(ByVal eventSender As Object, ByVal eventargs As EventArgs)
        If Not funzioniRibbonAttive Then Exit Sub
        If MDIForm1.ClosableTabControl1.SelectedIndex = 0 Then
            If CAD IsNot Nothing Then CAD.SetAsDefaultCad()
            DoActionExecute_FormDisegno(eventSender)
        Else
            If Form_SezioniChiusura.Canvas IsNot Nothing Then
                Form_SezioniChiusura.Canvas.ActiveDocument.SetAsDefaultCad()
            End If
            Form_SezioniChiusura.DoActionExecute_FormSezioniChiusura(eventSender)
        End If
    End Sub

End Class
