' Holds the state every triangulator method shares: mesh arrays with their counts, a saved copy of
' the first triangulation for height interpolation, refinement settings, and the center and scale
' that Transform uses to normalize coordinates.
Partial Public Class AnisotropicTriangulator

    '* /*****************************************************************************/
    '* /*                                                                           */
    '* /*  Variables                                                                */
    '* /*                                                                           */
    '* /*****************************************************************************/

    Dim SvVertexArray() As pMesh.vertex
    Dim SvTriangleArray() As pMesh.pTriangle
    Dim SvVertexNum, SvTriangleNum As Integer

    'simplest model of a mesh

    Dim vertexArray() As pMesh.vertex
    Dim edgeArray() As pMesh.pEdge
    Dim triangleArray() As pMesh.pTriangle
    Dim segmentArray() As pMesh.Segment
    Dim holeArray() As pMesh.vertex

    ''' <summary>
    ''' Each count is also the highest used index of its array, because slot 0 stays unused.
    ''' Vertices 1 to 3 are the far bounding vertices.
    ''' </summary>
    Dim inputVertexNum, vertexNum, edgeNum, triangleNum, segmentNum, holeNum As Integer

    Dim numberingDelta As Integer

    Dim gradingFlag As Boolean
    Dim angleLowerbound As Double
    Dim MaxVertex As Integer
    Dim maxEdge As Integer
    Dim maxTriangle As Integer
    Dim maxSegment As Integer

    Dim convexHullFlag As Boolean
    Private watertight As Boolean

    Private center_y As Double
    Private center_x As Double
    Private scaleFactor As Double

End Class
