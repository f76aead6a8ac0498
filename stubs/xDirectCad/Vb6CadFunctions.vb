' Stand-in for the maker's VB6 CAD helpers (Vb6CadFunctions and Vb6CadFunctions_Module of its
' utility library): the VB6-style drawing state and calls, over the stand-in DirectCAD and Canvas.
Imports Geostru.xDirectCad
Imports Geostru.xDirectCad.GeoStruCad
Imports Geostru.xDirectCad.GeoStruCad.Objects

Namespace Geostru.Utility
    Public Class Vb6CadFunctions
        Private ReadOnly cad As DirectCAD
        ' Mouse positions in pixels: tmpSx/tmpSy where a drag began, tmpBx/tmpBy the last one.
        Public Property tmpBx As Single
        Public Property tmpBy As Single
        Public Property tmpSx As Single
        Public Property tmpSy As Single

        Public Sub New(cad As DirectCAD)
            Me.cad = cad
            cad.Functions = Me
        End Sub

        Private mDrawStyle As Integer
        ' VB6 DrawStyle of the polylines, polygons and circles drawn from now on.
        Public Property DrawStyle As Integer
            Get
                Return mDrawStyle
            End Get
            Set(value As Integer)
                mDrawStyle = value
                cad.Style = DirectCAD.Vb6Dash(value)
            End Set
        End Property

        ' Font family of the texts drawn from now on.
        Public Property FontName As String
            Get
                Return cad.FontDefault.Name
            End Get
            Set(value As String)
                Dim f = cad.FontDefault
                cad.ChangeDefaultFont(value, f.Size, f.Size, f.Bold, f.Italic)
            End Set
        End Property

        ' Shows the rubber-band box from the drag start (tmpSx, tmpSy) to pixel (x, y).
        Public Sub UT_AnimateHotSpot(x As Single, y As Single)
            If cad.Canvas Is Nothing Then Return
            Dim x1 = cad.xPixToPt(tmpSx), y1 = cad.yPixToPt(tmpSy), x2 = cad.xPixToPt(x), y2 = cad.yPixToPt(y)
            Dim box = cad.MakePoly({x1, x1, x2, x2}, {y1, y2, y2, y1}, 0, 4, Color.Black, True)
            box.Style = Drawing2D.DashStyle.Dash
            cad.Canvas.dwTempObject(box)
        End Sub

        ' Forgets the images that dwPicture loaded from files.
        Public Sub UT_ClearPoolDXF()
            For Each img In cad.Pool.Values
                img.Dispose()
            Next
            cad.Pool.Clear()
        End Sub
    End Class

    Public Module Vb6CadFunctions_Module
        ' The helper state of the default drawing (DirectCAD.SetAsDefaultCad).
        Private Function Current() As Vb6CadFunctions
            Return If(DirectCAD.DefaultCad Is Nothing, Nothing, DirectCAD.DefaultCad.Functions)
        End Function

        Public Property tmpSx As Single
            Get
                Return If(Current() Is Nothing, 0, Current().tmpSx)
            End Get
            Set(value As Single)
                If Current() IsNot Nothing Then Current().tmpSx = value
            End Set
        End Property

        Public Property tmpSy As Single
            Get
                Return If(Current() Is Nothing, 0, Current().tmpSy)
            End Get
            Set(value As Single)
                If Current() IsNot Nothing Then Current().tmpSy = value
            End Set
        End Property

        Public Sub AutoRedraw(canvas As Canvas, value As Boolean)
            canvas.AutoRedrawValue = value
            If value Then canvas.Invalidate()
        End Sub

        ' VB6 DrawMode (6 invert, 13 copy pen); kept as a value. The program reaches it through a
        ' DrawMode of its own root namespace (System.Windows.Forms.DrawMode hides this one).
        Public Sub DrawMode(canvas As Canvas, mode As Integer)
            canvas.DrawModeValue = mode
        End Sub

        Public Sub Refresh(cad As DirectCAD)
            If cad.Canvas IsNot Nothing Then cad.Canvas.Refresh()
        End Sub

        ' Clears the temporary objects shown over the drawing.
        Public Sub ctl_clear(cad As DirectCAD)
            If cad.Canvas IsNot Nothing Then cad.Canvas.ClearTemp()
        End Sub

        ' True when pixel (x, y) is within 4 pixels of a vertex of some object of the drawing.
        Public Function OnKnot(cad As DirectCAD, x As Double, y As Double) As Boolean
            Return cad.IsKnot(x, y, 4)
        End Function

        ' dwPolyGon and dwPolyLine over the points 1 to n of x and y (index 0 unused).
        Public Function dwPolyGonBase1(cad As DirectCAD, x() As Double, y() As Double, n As Integer, border As Color, fill As Color) As GCadPoligon
            Return cad.AddPoly(x, y, 1, n, border, fill, True)
        End Function

        Public Function dwPolyLineBase1(cad As DirectCAD, x() As Double, y() As Double, n As Integer, color As Color) As GCadPoligon
            Return cad.AddPoly(x, y, 1, n, color, Color.Transparent, False)
        End Function
    End Module
End Namespace
