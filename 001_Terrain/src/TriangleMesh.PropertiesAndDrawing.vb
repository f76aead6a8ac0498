' Gives the triangle mesh per-slot key/value properties, per-triangle group, colour and selection
' accessors, and its drawing and export routines. Draw projects each triangle onto the plane
' chosen by Axe. Depending on the view mode it fills the triangle, outlines it, or hands off to
' DrawShaded2, which shades by the angle between each triangle normal and a light vector scaled
' through FindRange. DrawImageMap rasterises triangles row by row through GoSub_ProcessTri,
' colouring each pixel from a gradient indexed 0 to 256 by its height within the mesh box Bx. The
' shading routines sort triangles by colour, so equal colours are drawn consecutively and a
' gradient is rebuilt only when the colour changes. Other helpers find a triangle by its vertices,
' report orientation and extents, write a VRML file and fit an inscribed circle.
Imports Geostru.xDirectCad.GeoStruCad

Partial Public Class TriangleMesh

    '''<member>
    '''Number of triangles.
    '''</member>

    Public Property TriProperty(Index As Integer, key As String) As Object
        Get
            '''<parameter name="Index"> 
            ''' Index of the triangle whose property you want to retrieve.
            '''</parameter>
            '''
            '''<parameter name="key"> 
            ''' Key of the property to be retrieved.
            '''</parameter>
            '''
            '''<description>
            ''' Get the value of a property associated with a triangle.
            ''' The values can be of dfferent types.
            ''' This property expects as argument the index of the triangle
            ''' whose value you want to retrieve.
            ''' The index cane be computed by using the method FindTriangle.
            '''</description>

            Dim i As Integer, n As Integer
            ' Slots above ngrp have never been written, so the getter leaves the result at Nothing
            ' for them, as it does when no entry carries the key; the first entry whose key
            ' matches wins.
            If (ngrp >= Index) Then
                n = grp(Index).np
                For i = 1 To n
                    If (grp(Index).prop(i).key = key) Then
                        TriProperty = grp(Index).prop(i).value
                        Exit For
                    End If
                Next
            End If
        End Get
        Set(Value As Object)
            ' Property assegna valore valore.

            Dim i As Integer, n As Integer

            ' Writing to a slot beyond ngrp grows grp up to Index and keeps the existing slots;
            ' e.g. with ngrp = 3, setting Index 7 creates empty slots 4 to 7 and ngrp becomes 7.
            If (ngrp < Index) Then
                ngrp = Index
                ReDim Preserve grp(Index)
            End If
            ' An existing key is overwritten in place, so each key appears at most once within a
            ' slot.
            n = grp(Index).np
            For i = 1 To n
                If (grp(Index).prop(i).key = key) Then
                    grp(Index).prop(i).value = Value
                    Exit Property
                End If
            Next
            ' A new key is appended at position np + 1 of the one-based prop array, after that
            ' array has been grown by one.
            n = grp(Index).np + 1
            grp(Index).np = n
            ReDim Preserve grp(Index).prop(n)
            grp(Index).prop(n).key = key
            grp(Index).prop(n).value = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the Group field of Tr directly, with no range check; Draw uses it to decide
    ''' group visibility.
    ''' </summary>
    Public Property Group(TriangleIndex As Integer) As Integer
        'Restituisce il gruppo di appartenenza del triangolo avente indice TriangleIndex
        Get
            Group = Tr(TriangleIndex).Group
        End Get
        Set
            'Imposta il gruppo di appartenenza del triangolo avente indice TriangleIndex
            Tr(TriangleIndex).Group = Value
        End Set
    End Property

    ''' <summary>
    ''' The drawing routines treat a Tr colour of 0 as "use FillColor"; other values are OLE colours
    ''' passed through ColorTranslator.FromOle.
    ''' </summary>
    Public Property Color(Index As Integer) As Integer
        Get
            '''<parameter name="Index">
            ''' Index of a triangle.
            '''</parameter>
            '''
            '''<description>
            ''' Color of the triangle whose index Index.
            ''' </description>
            Color = Tr(Index).Color
        End Get

        Set
            Tr(Index).Color = Value
        End Set
    End Property

    ''' <member>
    ''' Color of the edges.
    ''' </member>

    ''' <member>
    ''' Color of the filled polygons (triangles).
    ''' </member>


    Public Property Selected(Index As Integer) As Boolean
        'Restituisce lo stato di selezione del triangolo di indice Index.
        Get
            Selected = Tr(Index).Selected
        End Get

        Set
            'Imposta lo stato di selezione del triangolo di indice Index.
            Tr(Index).Selected = Value
        End Set

    End Property

    ''' <summary>
    ''' Axe picks the projection plane: 0 keeps x and y, 1 draws x against z, and 2 draws y against
    ''' z. In the two shading modes the light arguments are overwritten, and because they are ByRef
    ''' the caller sees the computed light position.
    ''' </summary>
    Public Sub Draw(ByRef dCad As DirectCAD, Optional ByRef ViewAs As Integer = 0, Optional ByRef Axe As Integer = 0, Optional ByRef xLight As Double = 0.0, Optional ByRef yLight As Double = 0.0, Optional ByRef zLight As Double = 0.0)

        Dim i, Cl, n As Integer
        Dim rg As Double
        Dim xx(4) As Double, yy(4) As Double, z1 As Double, z2 As Double, z3 As Double
        Dim sk As Boolean
        Dim s As String

        ' The light vector is built from the mesh box: half the x and y extents and minus half the
        ' z extent. For a box of 10 by 20 by 4 this gives (5, 10, -2).
        If (ViewAs = Enumerazioni.Modi_di_Visione.Output_Shading_Immages) Or (ViewAs = Enumerazioni.Modi_di_Visione.Output_Shading_Immages_2) Then
            xLight = Bx.Max.X - Bx.Min.X
            yLight = Bx.Max.Y - Bx.Min.Y
            zLight = Bx.Max.Z - Bx.Min.Z
            rg = xLight
            If (yLight > xLight) Then rg = yLight
            If (zLight > rg) Then rg = zLight
            xLight = xLight * 0.5
            yLight = yLight * 0.5
            zLight = -zLight * 0.5
            Call DrawShaded2(dCad, Axe, xLight, yLight, zLight)
            ' Output_Shading_Immages stops after the shaded fill; Output_Shading_Immages_2 falls
            ' through, so the edge pass below outlines the shaded triangles.
            If (ViewAs = Enumerazioni.Modi_di_Visione.Output_Shading_Immages) Then Exit Sub
        End If

        n = Me.TriangleCount
        For i = 1 To n
            ' Visibility is decided only when a triangle's group differs from the previous one,
            ' and sk carries the result to the following triangles of the same group. Cl starts at
            ' 0, so leading triangles of group 0 are never tested and are drawn.
            If (Cl <> Me.Group(i)) Then
                sk = False
                s = "Group" + CStr(Me.Group(i))
                Cl = Me.Group(i)
                ' The group's value is read through the class's default member under the name
                ' Group<n>Visible. When it equals 1, this triangle and the rest of that run of the
                ' group are skipped; any other value lets them be drawn.
                If (Me(s & "Visible") = 1) Then
                    sk = True
                Else
                    GoTo Test_Colore_di_Fill
                End If
                GoTo Prossimo
            End If
            If (sk = True) Then GoTo Prossimo
Test_Colore_di_Fill:
            xx(1) = Tr(i).A.X
            yy(1) = Tr(i).A.Y
            z1 = Tr(i).A.Z
            xx(2) = Tr(i).B.X
            yy(2) = Tr(i).B.Y
            z2 = Tr(i).B.Z
            xx(3) = Tr(i).C.X
            yy(3) = Tr(i).C.Y
            z3 = Tr(i).C.Z
            ' For yz the y values move into the x slot first, and the shared step below then
            ' replaces y by z; the Z values were copied before either overwrite.
            If (Axe = 2) Then 'yz
                xx(1) = yy(1)
                xx(2) = yy(2)
                xx(3) = yy(3)
            End If
            If (Axe <> 0) Then 'xz, yz
                yy(1) = z1
                yy(2) = z2
                yy(3) = z3
            End If
            ' The first vertex is repeated as the fourth point to close the outline passed with
            ' count 4.
            xx(4) = xx(1)
            yy(4) = yy(1)
            Select Case ViewAs
                Case Enumerazioni.Modi_di_Visione.Output_Flat_Display, Enumerazioni.Modi_di_Visione.Output_Flat_Display_2
                    Dim rgbColor As Integer = Tr(i).Color
                    ' A colour of 0 means the triangle has no colour of its own, so the mesh
                    ' FillColor is used for both fill and border.
                    If (rgbColor = 0) Then
                        rgbColor = FillColor
                    End If
                    dwPolyGonBase1(dCad, xx, yy, 4, System.Drawing.ColorTranslator.FromOle(rgbColor), System.Drawing.ColorTranslator.FromOle(rgbColor))
            End Select
            Select Case ViewAs
                ' Edges are stroked after any fill so they stay on top; this pass also runs for
                ' the second flat and second shading modes.
                Case Enumerazioni.Modi_di_Visione.Output_Wire_frame, Enumerazioni.Modi_di_Visione.Output_Flat_Display_2, Enumerazioni.Modi_di_Visione.Output_Shading_Immages_2
                    dwPolyLineBase1(dCad, xx, yy, 4, System.Drawing.ColorTranslator.FromOle(EdgeColor))
            End Select
Prossimo:
        Next i
    End Sub

    ''' <member>
    ''' Finds the triangle (if any) whose vertices are equal to the given ones.
    ''' </member>
    ''' 
    ''' <parameter name="x1"> 
    ''' x coordinate of the first vertex.
    ''' </parameter>
    ''' 
    ''' <parameter name="y1"> 
    ''' y coordinate of the first vertex.
    ''' </parameter>
    ''' 
    ''' <parameter name="z1"> 
    ''' z coordinate of the first vertex.
    ''' </parameter>
    ''' 
    ''' <parameter name="x2"> 
    ''' x coordinate of the second vertex.
    ''' </parameter>
    ''' 
    ''' <parameter name="y2"> 
    ''' y coordinate of the second vertex.
    ''' </parameter>
    ''' 
    ''' <parameter name="z2"> 
    ''' z coordinate of the second vertex.
    ''' </parameter>
    ''' 
    ''' <parameter name="x3"> 
    ''' x coordinate of the third vertex.
    ''' </parameter>
    ''' 
    ''' <parameter name="y3"> 
    ''' y coordinate of the third vertex.
    ''' </parameter>
    ''' 
    ''' <parameter name="z3"> 
    ''' z coordinate of the third vertex.
    ''' </parameter>
    ''' 
    ''' <parameter name="CheckZ"> 
    ''' By default CheckZ is True, this means that the z coordinates must match.
    ''' If you set CheckZ to False, then it is checked only the equality of the x and y.
    ''' </parameter>
    ''' 
    ''' <description>
    ''' With this method you can pass the coordinates of the three vertices and the method returns the
    ''' index of the sought triangle, or 0 if no triangle with such vertices exists.
    ''' This method can be usefull if one wants to retain a reference to a triangle during the editing of the mesh.
    ''' </description>

    Public Function FindTriangle(ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double, ByRef x2 As Double, ByRef y2 As Double, ByRef z2 As Double, ByRef x3 As Double, ByRef y3 As Double, ByRef z3 As Double, Optional ByRef CheckZ As Boolean = True) As Integer

        Dim i, j, k, n As Integer
        Dim p(2) As Coord, Pm(2) As Coord

        p(0).X = x1
        p(0).Y = y1
        p(0).Z = z1

        p(1).X = x2
        p(1).Y = y2
        p(1).Z = z2

        p(2).X = x3
        p(2).Y = y3
        p(2).Z = z3

        ' Scans triangles in index order and returns the first full match, leaving the result at 0
        ' when none matches.
        For i = 1 To Me.TriangleCount
            n = 0
            Pm(0) = Tr(i).A
            Pm(1) = Tr(i).B
            Pm(2) = Tr(i).C
            ' Each given point counts once if it equals any of the triangle's three vertices, so
            ' the points may be given in any order; Equal compares z only when CheckZ is True.
            For j = 0 To 2
                For k = 0 To 2
                    If (Equal(p(j), Pm(k), CheckZ)) Then
                        n = n + 1
                        Exit For
                    End If
                Next k
            Next j
            If (n = 3) Then
                FindTriangle = i
                Exit For
            End If
        Next i

    End Function


    ''' <summary>
    ''' Colours each triangle by height. The mesh z range is split into 256 bands, and the band
    ''' holding the midpoint of the triangle's own z span picks an entry of a gradient built between
    ''' two brightness shifts of the triangle's colour.
    ''' </summary>
    Private Sub DrawShaded(ByRef CAD As DirectCAD, ByRef Axe As Integer)

        Dim i, j, c As Integer, z As Double, dw As Double
        Dim a As Short, r1 As Integer
        Dim GradColors(256) As Integer, r2 As Integer, x, y As Integer
        Dim p(3) As Coord, P1 As Coord, Bx As Box3D
        Dim xx(4) As Double, yy(4) As Double

        With Me.Bx
            dw = Me.Bx.Max.Z - Me.Bx.Min.Z
            ' A flat mesh has no z range to divide, so nothing is drawn.
            If (dw = 0) Then Exit Sub
            z = dw / 256
            For i = 1 To Me.TriangleCount
                Bx = InitBox3D()

                p(1) = Me.Tr(i).A
                p(2) = Me.Tr(i).B
                p(3) = Me.Tr(i).C

                If (Axe = 2) Then 'yz
                    p(1).X = p(1).Y
                    p(2).X = p(2).Y
                    p(3).X = p(3).Y
                End If
                If (Axe <> 0) Then 'xz, yz
                    p(1).Y = p(1).Z
                    p(2).Y = p(2).Z
                    p(3).Y = p(3).Z
                End If

                y = Me.Tr(i).Color
                If (y = 0) Then y = Me.FillColor

                ' The local Bx shadows the field, so it tracks only this triangle's z span while
                ' Me.Bx still gives the mesh range; Z keeps the original height even after the
                ' projection overwrote Y.
                For j = 1 To 3
                    Bx.Min.Z = Min(Bx.Min.Z, p(j).Z)
                    Bx.Max.Z = Max(Bx.Max.Z, p(j).Z)
                    xx(j) = p(j).X : yy(j) = p(j).Y
                Next

                xx(4) = xx(1) : yy(4) = yy(1)

                ' The gradient is rebuilt only when the colour differs from the previous
                ' triangle's.
                If (c <> y) Then
                    r1 = ColorBrightNess(y, -90)
                    r2 = ColorBrightNess(y, 20)
                    CreateGradateColors(r1, r2, GradColors)
                    c = y
                End If

                P1.Z = Bx.Min.Z + (Bx.Max.Z - Bx.Min.Z) * 0.5
                ' Worked example: a mesh z range of 0 to 100 gives a band of 0.390625, and a
                ' triangle spanning z 40 to 60 has midpoint 50 and uses entry Int(50 / 0.390625) =
                ' 128. A midpoint at the very top of the range gives 256, the last entry.
                a = Int((P1.Z - Me.Bx.Min.Z) / z)
                x = GradColors(a)

                dwPolyGonBase1(CAD, xx, yy, 4, System.Drawing.ColorTranslator.FromOle(x), System.Drawing.ColorTranslator.FromOle(x))

            Next
        End With
    End Sub

    ''' <summary>
    ''' Colours each triangle by how it faces the light vector (xl, yl, zl). FindRange supplies the
    ''' lowest dot product and a scale, GetColorIndex turns the triangle normal into an index, and
    ''' the gradient runs from colour 0 to the triangle's colour.
    ''' </summary>
    Private Sub DrawShaded2(ByRef CAD As DirectCAD, ByRef Axe As Integer, ByRef xl As Double, ByRef yl As Double, ByRef zl As Double)

        Dim i, j, k, c As Integer
        Dim z As Double

        Dim a As Short
        Dim GradColors(256), x7, y7, y As Integer

        Dim p(3) As Coord, P1 As Coord
        Dim xx(4) As Double, yy(4) As Double
        Dim xs As Double, ColMiN As Double


        With Me.Bx
            Dim dw As Double = Me.Bx.Max.Z - Me.Bx.Min.Z
            If (dw = 0) Then Exit Sub
            z = dw / 256

            ' FindRange must run before the drawing loop, because it scans every normal once to
            ' fix ColMiN and the scale xs shared by all GetColorIndex calls.
            xs = FindRange(xl, yl, zl, ColMiN)
            ' Column 0 holds a triangle index and column 1 its raw colour; row 0 is left empty.
            Dim ordIndex(Me.TriangleCount, 1) As Integer

            For i = 1 To TriangleCount
                ordIndex(i, 0) = i
                ordIndex(i, 1) = Me.Tr(i).Color
            Next
            ' Exchange sort by raw colour, ascending, so triangles of one colour form a single run
            ' and the gradient below is rebuilt once per run; it costs on the order of n squared
            ' comparisons.
            For i = 1 To TriangleCount - 1
                For j = i + 1 To TriangleCount
                    If (ordIndex(i, 1) > ordIndex(j, 1)) Then
                        y7 = ordIndex(i, 1)
                        x7 = ordIndex(i, 0)
                        ordIndex(i, 0) = ordIndex(j, 0)
                        ordIndex(i, 1) = ordIndex(j, 1)
                        ordIndex(j, 0) = x7
                        ordIndex(j, 1) = y7
                    End If
                Next
            Next

            For i = 1 To TriangleCount
                j = ordIndex(i, 0)
                p(1) = Me.Tr(j).A
                p(2) = Me.Tr(j).B
                p(3) = Me.Tr(j).C

                If (Axe = 2) Then 'yz
                    p(1).X = p(1).Y
                    p(2).X = p(2).Y
                    p(3).X = p(3).Y
                End If
                If (Axe <> 0) Then 'xz, yz
                    p(1).Y = p(1).Z
                    p(2).Y = p(2).Z
                    p(3).Y = p(3).Z
                End If
                y = Me.Tr(j).Color
                If (y = 0) Then y = Me.FillColor

                For k = 1 To 3
                    xx(k) = p(k).X : yy(k) = p(k).Y
                Next

                xx(4) = xx(1) : yy(4) = yy(1)

                If (c <> y) Then
                    ColorBrightNess(y, -60)
                    CreateGradateColors(0, y, GradColors)
                    c = y
                End If
                ' The normal is read into P1 as scratch; subtracting from 255 reverses the order
                ' of the index GetColorIndex returns before it selects a gradient entry.
                Me.GetTriangleNormal(j, P1.X, P1.Y, P1.Z)
                a = 255 - Me.GetColorIndex(P1.X, P1.Y, P1.Z, xl, yl, zl, xs, ColMiN)

                x7 = GradColors(a)

                dwPolyGonBase1(CAD, xx, yy, 4, System.Drawing.ColorTranslator.FromOle(x7), System.Drawing.ColorTranslator.FromOle(x7))
            Next
        End With
    End Sub

    ''' <summary>
    ''' Device is late bound and must expose ScaleX, ScaleY, Refresh and signpset, plus ToPixelsX
    ''' and ToPixelsY unless it is a PictureBox. Pixels are coloured by interpolated height, on a
    ''' gradient from colour 0 up to the triangle's colour.
    ''' </summary>
    Public Sub DrawImageMap(ByRef Device As Object, Optional ByRef Axe As Integer = 0)

        Dim i, j, c As Integer, rz, z As Double, dw As Double
        Dim nzz As Integer

        Dim GradColors(256) As Integer, ix As Integer
        Dim p(3) As Coord, Bb As Box3D
        Dim ColX As Integer, lX As Integer
        dw = Bx.Max.Z - Bx.Min.Z
        If (dw = 0) Then Exit Sub
        rz = dw / 256

        Dim dx1 As Double, dx2 As Double
        Dim xb As Double, yb As Double
        Dim x1 As Double, x2 As Double, xs As Double, xe As Double
        Dim a1 As Single, a2 As Single
        Dim ysi As Single, oxsi As Single, xsi As Single
        Dim dz() As Double

        Dim ddy As Double

        ' The device width and height become the clipping limits inside GoSub_ProcessTri.
        a1 = CSng(Device.ScaleX)
        a2 = CSng(Device.ScaleY)

        With Me.Bx
            ' Uses the same colour sort as DrawShaded2, so the gradient changes only between
            ' colour runs.
            Dim ordIndex(Me.TriangleCount, 1) As Integer

            For i = 1 To TriangleCount
                ordIndex(i, 0) = i
                ordIndex(i, 1) = Tr(i).Color
            Next
            For i = 1 To TriangleCount - 1
                For j = i + 1 To TriangleCount

                    If (ordIndex(i, 1) > ordIndex(j, 1)) Then
                        ColX = ordIndex(i, 1)
                        c = ordIndex(i, 0)
                        ordIndex(i, 0) = ordIndex(j, 0)
                        ordIndex(i, 1) = ordIndex(j, 1)
                        ordIndex(j, 0) = c
                        ordIndex(j, 1) = ColX
                    End If
                Next
            Next

            For i = 1 To TriangleCount
                c = ordIndex(i, 0)
                p(0) = Tr(c).A
                p(1) = Tr(c).B
                p(2) = Tr(c).C

                If (Axe = 2) Then 'yz
                    p(0).X = p(0).Y
                    p(1).X = p(1).Y
                    p(2).X = p(2).Y
                End If
                If (Axe <> 0) Then 'xz, yz
                    p(0).Y = p(0).Z
                    p(1).Y = p(1).Z
                    p(2).Y = p(2).Z
                End If

                ColX = Tr(c).Color
                If (ColX = 0) Then ColX = FillColor
                Bb = InitBox3D()
                For j = 0 To 2
                    ' Coordinates are converted to device pixels unless the device is a
                    ' PictureBox, which receives them unchanged; the box Bb is built from the
                    ' converted points and bounds the scan.
                    If (Not (TypeOf (Device) Is System.Windows.Forms.PictureBox)) Then
                        p(j).X = Device.ToPixelsX(p(j).X)
                        p(j).Y = Device.ToPixelsY(p(j).Y)
                    End If

                    AssignBox3D(Bb, p(j))
                Next j

                If (lX <> ColX) Then
                    CreateGradateColors(0, ColX, GradColors)
                    lX = ColX
                End If

                ' Apart from the points, box, device, band height rz and gradient, the arguments
                ' are scratch variables shared ByRef with the rasteriser.
                GoSub_ProcessTri(ddy, dx1, dx2, Bb, yb, ysi, oxsi, a2, dz, nzz, x1, x2, p, xs, xe, ColX, xb, c, z, xsi, Device, ix, rz, GradColors, a1)

                ' The device is refreshed after every triangle, so the image builds up
                ' progressively.
                Device.Refresh()
            Next
        End With
    End Sub

    ''' <summary>
    ''' Scans the triangle's pixel box one row at a time. For each row GetTriaScanLineZ returns zn
    ''' heights, and each height is mapped to a gradient entry and drawn as a short vertical stroke.
    ''' Since bt is ByRef, the caller's box ends up enlarged by one pixel on each side.
    ''' </summary>
    Private Sub GoSub_ProcessTri(ByRef d1 As Double, ByRef d2 As Double, ByRef d3 As Double, ByRef bt As Box3D, ByRef y As Double, ByRef ysi As Single, ByRef oxsi As Single, ByRef h As Single, ByRef zete() As Double, ByRef zn As Integer, ByRef x1 As Double, ByRef x2 As Double, ByRef vv() As Coord, ByRef xs As Double, ByRef xe As Double, ByRef c As Integer, ByRef x As Double, ByRef k As Integer, ByRef z As Double, ByRef xsi As Single, ByRef device As Object, ByRef ix As Integer, ByRef zStep As Double, ByRef colors() As Integer, ByRef w As Single)
        d1 = bt.Min.Y
        d2 = 1
        d1 = bt.Min.X
        d3 = 1
        ' Row and column steps are one pixel, and the box is widened by one pixel per side, so the
        ' scan covers one extra row and column around the triangle.
        bt.Min.X = bt.Min.X - d3
        bt.Max.X = bt.Max.X + d3
        bt.Min.Y = bt.Min.Y - d2
        bt.Max.Y = bt.Max.Y + d2

        For y = bt.Min.Y To bt.Max.Y Step d2
            ysi = CSng(y)

            ' Rows outside the open range 0 to h, the device height, are skipped entirely.
            If (ysi > 0 And ysi < h) Then
                oxsi = -32000
                zete = Nothing
                zn = 0
                x1 = bt.Min.X
                x2 = bt.Max.X
                ' zete is cleared before each call, so it holds only this row's zn heights,
                ' indexed from 1.
                GetTriaScanLineZ(vv(0), vv(1), vv(2), y, bt.Min.X, bt.Max.X, zete, zn, d3)
                xs = bt.Min.X
                xe = xs
                c = 0
                x = bt.Min.X
                For k = 1 To zn
                    z = zete(k)
                    ' Each height is binned into the gradient. With a mesh z range of 0 to 100 the
                    ' band is 0.390625, so z = 25 gives index 64; results are clamped to 0 to 256,
                    ' the bounds of the colour array.
                    ix = Int(Div(z - Bx.Min.Z, zStep))
                    If (ix >= 256) Then ix = 256
                    If (ix <= 0) Then ix = 0
                    c = colors(ix)
                    ' x starts at the widened left edge and advances one pixel per height. The
                    ' stroke is placed two pixels to its left and spans rows ysi - 1 to ysi + 1,
                    ' and columns outside 0 to w are skipped.
                    x = x + d3
                    xsi = CSng(x - 2)
                    If (xsi > 0 And xsi < w) Then
                        With device
                            xLineTo(.signpset, CInt(xsi), CInt(ysi - 1), CInt(xsi), CInt(ysi + 1), c)
                        End With
                    End If
                Next k

                ' After the row, a two-pixel horizontal piece in the last colour extends past the
                ' final stroke; a last colour of 0 draws nothing.
                If (c <> 0) Then
                    With device
                        xLineTo(.signpset, CInt(xsi + 1), CInt(ysi), CInt(xsi + 2), CInt(ysi), c)
                    End With
                End If
                ' The x limits are restored from x1 and x2, so every row scans the same widened
                ' range whatever the call above did to them.
                bt.Min.X = x1
                bt.Max.X = x2
            End If
        Next y
    End Sub

    ''' <summary>
    ''' Returns a scale factor and sets rcolormin to the smallest dot product between any triangle
    ''' normal and the light vector (X, Y, z); the vector is not normalised, so the products grow
    ''' with its length.
    ''' </summary>
    Private Function FindRange(ByRef X As Double, ByRef Y As Double, ByRef z As Double, ByRef rcolormin As Double) As Double
        Dim i As Integer
        Dim nn As Coord
        Dim cosang, rcolormax, xrange As Double
        Dim zcolormaxindex As Integer
        Dim delta As Double


        ' rcolormin starts at 255 and rcolormax at 0, so the maximum found is never below 0 and
        ' the minimum never above 255.
        rcolormin = 255
        ' the color index will range from 0 to MAXCOLORINDEX-1. Assume it's 256 unless we find out otherwise

        ' find max and min light-source angle so we know how to "normalize" (ajust) our color index.
        For i = 1 To TriangleCount 'for each face
            GetTriangleNormal(i, nn.X, nn.Y, nn.Z)
            ' find light angle
            cosang = nn.X * X + nn.Y * Y + nn.Z * z
            If (cosang < rcolormin) Then rcolormin = cosang
            If (cosang > rcolormax) Then rcolormax = cosang
        Next i

        ' COLOR SHADE : get range with a max of MAXCOLORINDEX (we're assuming 256 colors in our palette)
        zcolormaxindex = 255
        ' The 0.001 keeps the divisor non-zero when every face meets the light at the same angle.
        ' Example: products from -50 to 50 give a range of 100.001 and a scale of 0.999 * 254 /
        ' 100.001, about 2.537, which stretches that range across roughly 254 indices.
        xrange = rcolormax - rcolormin + 0.001  'prevent divide by zero
        delta = 0.999 * (zcolormaxindex - 1) / xrange
        FindRange = delta

    End Function


    Public Sub GetExtents(ByRef xmin As Double, ByRef ymin As Double, ByRef zmin As Double, ByRef xMax As Double, ByRef ymax As Double, ByRef zMax As Double)
        xmin = Me.Bx.Min.X
        ymin = Me.Bx.Min.Y
        zmin = Me.Bx.Min.Z
        xMax = Me.Bx.Max.X
        ymax = Me.Bx.Max.Y
        zMax = Me.Bx.Max.Z
    End Sub

    ''' <summary>
    ''' Returns the sign of the z component of AB x AC using only x and y. The result is -1 for
    ''' clockwise in a y-up plane, 1 for counter-clockwise or degenerate triangles, and 0 for an
    ''' index outside 1 to TriangleCount. Example: A(0,0), B(1,0), C(0,1) gives 1 * 1 - 0 * 0 = 1,
    ''' so the result is 1.
    ''' </summary>
    Public Function GetTriangleOrientation(ByRef Index As Integer) As Integer

        Dim P1 As Coord, P2 As Coord, P3 As Coord
        Dim vAB_X, vAB_Y As Double, vAC_X, vAC_Y As Double

        If (Index <= Me.TriangleCount And Index > 0) Then
            P1 = Me.Tr(Index).A
            P2 = Me.Tr(Index).B
            P3 = Me.Tr(Index).C
            vAB_X = (P2.X - P1.X) : vAB_Y = (P2.Y - P1.Y)
            vAC_X = (P3.X - P1.X) : vAC_Y = (P3.Y - P1.Y)
            If ((vAB_X * vAC_Y - vAB_Y * vAC_X) < 0) Then
                GetTriangleOrientation = -1
            Else
                GetTriangleOrientation = 1
            End If
        End If
    End Function

    ''' <summary>
    ''' Writes the points and triangles as a VRML 2.0 IndexedFaceSet to aFileName, through a file
    ''' number from FreeFile that is closed at the end.
    ''' </summary>
    Private Sub SaveToFileWRL(ByRef aFileName As String)
        Dim FN As String
        Dim h As Short
        Dim s As String
        Dim i As Integer
        Dim x, y, z As Double
        Dim ii(3) As Integer

        ' FN is not assigned before this test, so the object name written after the geometry
        ' keyword is always the default.
        If (FN = "") Then FN = "GSwrltest"
        h = FreeFile()
        FileOpen(h, aFileName, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
        s = "#VRML V2.0 utf8"

        s = s & "ViewPoint 0 1 2"
        s = s & "# Created by Dormeto-Stru3D LibTriangoIB 1.0 - " & Now & """"
        s = s & "# Total points: " & 0 & """"
        s = s & "# Total surfaces : " & CStr(0) & """"
        s = s & "# The vertexes indexed 0 - "

        s = s & "#"
        s = s & "# Links:"
        s = s & "#http://www.vendor.example/"
        s = s & "#http://www.web3d.org/x3d/specifications/vrml/Metadata/"
        s = s & ""
        s = s & ""
        s = s & ""
        s = s & ""

        PrintLine(h, s)
        PrintLine(h)

        s = "Shape {"
        s = s & vbCrLf & " geometry  IndexedFaceSet {   # object defn.:" & FN
        s = s & vbCrLf & "         coord Coordinate {   # list for point definition"
        s = s & vbCrLf & "          point ["
        s = s & vbCrLf & "            ( "
        s = s & vbCrLf & "            ),"

        PrintLine(h, s)

        For i = 1 To Me.PointCount
            Me.GetPoint(i, x, y, z, 0.0)

            ' Coordinates are rounded to two decimals and written as x, z, -y, so the mesh z
            ' becomes the VRML vertical axis, which is y.
            s = Str(System.Math.Round(x, 2)) & ", " & Str(System.Math.Round(z, 2)) & ", " & Str(System.Math.Round(-y, 2)) & ","
            PrintLine(h, s)
        Next

        s = "             ]"
        s = s & "         coordIndex  [ "
        s = s & ""

        PrintLine(h, s)

        For i = 1 To Me.TriangleCount

            GetTriangleIndexes(i, ii(1), ii(2), ii(3))

            ' Indexes become zero-based as IndexedFaceSet expects, and each face ends with -1.
            ' Listing B, A, C reverses the winding of the mesh's A, B, C order.
            s = CStr(ii(2) - 1) & ", " & CStr(ii(1) - 1) & ", " & CStr(ii(3) - 1) & ", -1,"
            PrintLine(h, s)
        Next

        s = "                       ]"
        s = s & "   }"
        s = s & "  }"
        s = s & ""

        PrintLine(h, s)

        FileClose(h)
    End Sub

    ''' <summary>
    ''' Fits the inscribed circle of the triangle at IndexOfTriangle through CircleInTriangle and
    ''' returns the x and y of its centre and its radius; the optional outputs receive the x and y
    ''' of the tangent points on AB, BC and CA.
    ''' </summary>
    Public Sub GetBestFitInscribedCircle(ByRef IndexOfTriangle As Integer, ByRef xCenter As Double, ByRef yCenter As Double, ByRef Radius As Double, Optional ByRef xTangentAB As Double = 0.0, Optional ByRef yTangentAB As Double = 0.0, Optional ByRef xTangentBC As Double = 0.0, Optional ByRef yTangentBC As Double = 0.0, Optional ByRef xTangentCA As Double = 0.0, Optional ByRef yTangentCA As Double = 0.0)

        Dim pm0 As Coord, Rm As Double, CheckZ As Boolean
        Dim pp0 As Coord, pp1 As Coord, pp2 As Coord

        ' Out-of-range indexes return at once and leave every output as the caller passed it.
        If (IndexOfTriangle <= 0) Then Exit Sub
        If (IndexOfTriangle > Me.TriangleCount) Then Exit Sub

        If (IsNothing(xTangentAB) And IsNothing(yTangentAB) And IsNothing(xTangentBC) And IsNothing(yTangentBC) And IsNothing(xTangentCA) And IsNothing(yTangentCA)) Then
            CheckZ = True
        End If

        CircleInTriangle(Tr(IndexOfTriangle).A, Tr(IndexOfTriangle).B, Tr(IndexOfTriangle).C, pm0, Rm, pp0, pp1, pp2, CheckZ)

        xCenter = pm0.X
        yCenter = pm0.Y
        Radius = Rm
        If (Not (IsNothing(xTangentAB))) Then xTangentAB = pp0.X
        If (Not (IsNothing(yTangentAB))) Then yTangentAB = pp0.Y
        If (Not (IsNothing(xTangentBC))) Then xTangentBC = pp1.X
        If (Not (IsNothing(yTangentBC))) Then yTangentBC = pp1.Y
        If (Not (IsNothing(xTangentCA))) Then xTangentCA = pp2.X
        If (Not (IsNothing(yTangentCA))) Then yTangentCA = pp2.Y

    End Sub

End Class
