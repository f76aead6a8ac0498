''' <summary>
''' Declares mesh structures for triangles, edges and segments that hold integer arrays, plus vertex
''' coordinates, an ellipticity tensor, a Floor helper and two constants. Each structure with arrays
''' needs Initialize called before those arrays are used, because a new structure instance leaves
''' them Nothing.
''' </summary>
Module pMesh

    Public Const TWOPI As Double = 6.28318530717959
    Public Const VERYLARGE As Double = 1.0E+20

    ''' <summary>
    ''' For negative d, Int(d) rounds down: -2.5 gives Int(-2.5) = -3. Values that round to
    ''' zero, such as -0.3, give -1.
    ''' </summary>
    Public Function Floor(ByRef d As Double) As Double

        ' Every branch returns Int(d), so the result always equals Int(d), which rounds toward
        ' negative infinity for any d.
        If d >= 0 Then
            Floor = Int(d)
        ElseIf Math.Round(d) = 0.0 Then
            Floor = Int(d)
        Else
            Floor = Int(d)
        End If

    End Function

    Public Structure EllipticityTensor

        Dim ix As Double
        Dim iy As Double
        Dim jx As Double
        Dim jy As Double

    End Structure

    Public Structure Segment

        <VBFixedArray(2)> Dim endpoint() As Integer

        Public Sub Initialize()
            ' ReDim endpoint(2) gives indices 0 through 2, which is three slots, matching the
            ' VBFixedArray(2) upper bound.
            ReDim endpoint(2)
        End Sub

    End Structure

    Public Structure vertex

        Dim X As Double
        Dim y As Double
        Dim z As Double

    End Structure
    Public Structure pTriangle

        <VBFixedArray(3)> Dim vertex_Renamed() As Integer
        <VBFixedArray(3)> Dim Edge_Renamed() As Integer
        Dim MinAngle As Double
        Dim Quality As Double
        Dim Inside As Boolean

        Public Sub Initialize()
            ReDim vertex_Renamed(3)
            ReDim Edge_Renamed(3)
        End Sub

    End Structure

    Public Structure pEdge

        <VBFixedArray(2)> Dim vertex_Renamed() As Integer
        <VBFixedArray(2)> Dim Triangle() As Integer
        Dim frozen As Boolean

        Public Sub Initialize()
            ReDim vertex_Renamed(2)
            ReDim Triangle(2)
        End Sub

    End Structure

End Module
