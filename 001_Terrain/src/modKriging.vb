' Estimates elevations on a regular grid from scattered x, y, z points by two-dimensional kriging
' and returns the grid as a mesh of quadrilaterals. Callers set the variogram and search options
' in the shared Par structure through K_ChangeParameter, or load them from a binary file, and then
' call K_GetKriging. K_GetKriging copies the source points into the 1-based arrays xd, yd and zd.
' Do_KTB2D then fits the grid to the data's bounding box, runs KTB2D to fill ZI node by node, and
' turns each grid cell into one quad. KTB2D builds each node's covariance system with COVA2 and
' solves it with KSOL, and all of these routines read and write the same module-level fields.
Option Explicit On

Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Math
Imports Dormeto.TinLib
Imports Dormeto
Imports System.IO
Imports System.Drawing
Module ModKriging


    ''' <summary>
    ''' Result of the last Do_KTB2D run. K_GetKriging resets it to Nothing before each run, so it
    ''' stays Nothing when kriging fails or the grid is flat.
    ''' </summary>
    Private RetQuad As QuadMesh
    ''' <summary>
    ''' Copy of Par published after every K_ChangeParameter call and by K_ParametriDiDefault.
    ''' Structure assignment copies array references, so its variogram arrays are the same objects
    ''' as Par's.
    ''' </summary>
    Public kVariogram As ParType


    ''' <summary>
    ''' Number of source points. xd, yd and zd are sized 0 To ND and used from index 1;
    ''' GrigliaDiInterpolazione fills slot 0 of xd and yd.
    ''' </summary>
    Private ND As Integer
    Private xd() As Double
    Private yd() As Double
    Private zd() As Double
    Private xs() As Double
    Private ys() As Double
    ''' <summary>
    ''' Grid node counts along x and y, taken from Par.xCells and Par.yCells. Both must be at least
    ''' 2 for the spacing division, and Gradiente_2D needs at least 3.
    ''' </summary>
    Private NXI As Integer
    Private NYI As Integer
    ''' <summary>
    ''' Node coordinates, 1-based: XI(i) is the x of column i of ZI and YI(j) the y of row j.
    ''' </summary>
    Private XI() As Double
    Private YI() As Double
    ''' <summary>
    ''' Kriged values, with ZI(i, j) at node (XI(i), YI(j)). GrigliaDiInterpolazione allocates it 0
    ''' To NXI, 0 To NYI, and row and column 0 stay at zero. Nodes that KTB2D could not estimate
    ''' hold -999.
    ''' </summary>
    Private ZI(,) As Double
    Private ZC(,) As Double ' (NXI,NYI)
    Private Grad(,) As Grad_Type
    ''' <summary>
    ''' Current kriging settings read by K_GetKriging and Do_KTB2D. KTB2D receives them ByRef and
    ''' may rewrite ndmin and the structure fields when they are out of range.
    ''' </summary>
    Private Par As ParType
    Private IER As Integer
    Private CustomPar As ParType
    Private TP As Double
    Private NW As Integer, NQ As Integer, NR As Integer
    Private ZCol() As Integer
    Private Const NTCol As Integer = 256 * 5
    Private NLiv As Integer
    Private FolderN As String
    Private lZxy As Integer
    Private bScriviVal As Boolean
    Private bDisegnaGD As Boolean
    Private bDisegnaZC As Boolean
    Private Titolo As String
    Private Const Me_W As Integer = 9600
    Private Const Me_H As Integer = 6945
    ''' <summary>
    ''' Kriging parameters, in the layout that FileGet reads for KG_LoadFile. The structure arrays
    ''' are indexed 1 to Nst (at most 4), and element 0 is never read by the kriging code.
    ''' </summary>
    Public Structure ParType
        Public DialogStatus As Integer
        Public xCells As Integer
        Public yCells As Integer
        Public tmin As Double ' trimming limits
        Public tmax As Double
        Public nxdis As Integer
        Public nydis As Integer
        Public ndmin As Integer
        Public ndmax As Integer
        Public Radius As Double
        Public ktype As Integer  ' kriging type: 0 = simple kriging; 1 = ordinary kriging
        Public skmean As Double
        Public c0 As Double ' nugget effect
        Public Nst As Integer
        ''' <summary>
        ''' VBFixedArray(4) gives bounds 0 To 4, so each array is read and written as five elements
        ''' in binary files. Initialize must run before element access because a structure's arrays
        ''' start as Nothing.
        ''' </summary>
        <VBFixedArray(4)> Public It() As Integer
        <VBFixedArray(4)> Public cc() As Double ' MaxNst = 4
        <VBFixedArray(4)> Public ang() As Double
        <VBFixedArray(4)> Public aa() As Double
        <VBFixedArray(4)> Public a2() As Double

        Public Sub Initialize()
            ReDim It(4), cc(4), ang(4), aa(4), a2(4)
        End Sub
    End Structure

    ''' <summary>
    ''' Finite-difference slope of ZI at one node, filled by Gradiente_2D: Dx is dZ/dx and Dy is
    ''' dZ/dy in data units.
    ''' </summary>
    Public Structure Grad_Type
        Dim Dx As Double
        Dim Dy As Double
    End Structure

#Region "Parametri"
    ''' <summary>
    ''' Par's variogram arrays exist from the start, so any key can be set or read.
    ''' </summary>
    Sub New()
        Par.Initialize()
    End Sub

    ''' <summary>
    ''' Kriges the points of Source, a PointList or a TriangleMesh, onto the grid set by the
    ''' parameters (KrigeSet) and returns it as a QuadMesh; Nothing when Do_KTB2D builds no grid.
    ''' </summary>
    Public Function K_GetKriging(ByRef Source As Object) As QuadMesh
        Dim i As Integer, x, y, z, t As Double
        ' Source is late-bound. A PointList reports its size through Count and any other object
        ' through PointCount, and both must offer GetPoint(i, x, y, z, t) for i from 1.
        If TypeOf Source Is PointList Then ND = Source.Count Else ND = Source.PointCount
        ReDim xd(ND), yd(ND), zd(ND)
        For i = 1 To ND
            ' The fifth output t is read and discarded; only x, y and z reach the kriging arrays.
            Source.GetPoint(i, x, y, z, t)
            xd(i) = x : yd(i) = y : zd(i) = z
        Next
        NXI = Par.xCells
        NYI = Par.yCells
        ' Cleared first so that a failed or flat run returns Nothing rather than the mesh from an
        ' earlier call.
        RetQuad = Nothing
        Do_KTB2D()
        K_GetKriging = RetQuad
    End Function

    ''' <summary>
    ''' Writes the one Par field selected by key, then republishes Par in kVariogram. Value is
    ''' converted with CInt or CDbl, so a value that cannot convert raises an exception before the
    ''' copy. The keys numbered 1 to 4 set only that nested structure; Nst decides how many
    ''' structures KTB2D uses.
    ''' </summary>
    Public Sub K_ChangeParameter(ByRef key As Triangulator.cKrigingConstants, Optional ByRef Value As Object = 0)
        Dim FF As Integer
        With Par
            Select Case key
                Case Triangulator.cKrigingConstants.KG_DEFAULT
                    K_ParametriDiDefault()
                    ' KG_DEFAULT resets everything and then, when Value is 1 to 4, also picks the
                    ' first structure's model type. The default Value of 0 keeps the spherical
                    ' model, while Value 2, for example, gives the defaults with an exponential
                    ' first structure.
                    Select Case Value
                        Case 1 To 4
                            .It(1) = CInt(Value)
                    End Select
                Case Triangulator.cKrigingConstants.KG_LoadFile
                    ' Value is a file path, and strings of two characters or fewer are ignored.
                    ' FileGet overwrites the whole of Par from the binary file, and the Finally
                    ' block closes the file even if the read fails.
                    If Len(Value) > 2 Then
                        FF = FreeFile()
                        FileOpen(FF, CStr(Value), OpenMode.Binary)
                        Try
                            FileGet(FF, Par)
                        Finally
                            FileClose(FF)
                        End Try
                    End If
                Case Triangulator.cKrigingConstants.KG_xCells
                    .xCells = CInt(Value)
                Case Triangulator.cKrigingConstants.KG_yCells
                    .yCells = CInt(Value)
                Case Triangulator.cKrigingConstants.KG_MinTrimLim
                    .tmin = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_MaxTrimLim
                    .tmax = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_NdiscX
                    .nxdis = CInt(Value)
                Case Triangulator.cKrigingConstants.KG_NdiscY
                    .nydis = CInt(Value)
                Case Triangulator.cKrigingConstants.KG_MinDataNum
                    .ndmin = CInt(Value)
                Case Triangulator.cKrigingConstants.KG_MaxDataNum
                    .ndmax = CInt(Value)
                Case Triangulator.cKrigingConstants.KG_MaxPntRadius
                    .Radius = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_KrigeType
                    .ktype = CInt(Value)
                Case Triangulator.cKrigingConstants.KG_zMean
                    .skmean = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Nugget
                    .c0 = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_TotalVariograms
                    .Nst = CInt(Value)
                Case Triangulator.cKrigingConstants.KG_VariogramType1
                    .It(1) = CInt(Value)
                Case Triangulator.cKrigingConstants.KG_VariogramType2
                    .It(2) = CInt(Value)
                Case Triangulator.cKrigingConstants.KG_VariogramType3
                    .It(3) = CInt(Value)
                Case Triangulator.cKrigingConstants.KG_VariogramType4
                    .It(4) = CInt(Value)
                Case Triangulator.cKrigingConstants.KG_Scale1
                    .cc(1) = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Scale2
                    .cc(2) = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Scale3
                    .cc(3) = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Scale4
                    .cc(4) = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Azimuth1
                    .ang(1) = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Azimuth2
                    .ang(2) = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Azimuth3
                    .ang(3) = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Azimuth4
                    .ang(4) = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Coeff1
                    .aa(1) = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Coeff2
                    .aa(2) = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Coeff3
                    .aa(3) = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Coeff4
                    .aa(4) = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Aniso1
                    .a2(1) = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Aniso2
                    .a2(2) = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Aniso3
                    .a2(3) = CDbl(Value)
                Case Triangulator.cKrigingConstants.KG_Aniso4
                    .a2(4) = CDbl(Value)
                ' KG_DialogShow changes nothing here, but the copy to kVariogram below still runs.
                Case Triangulator.cKrigingConstants.KG_DialogShow
            End Select
        End With
        kVariogram = Par
    End Sub

    ''' <summary>
    ''' Returns the Par field named by key, boxed as Object. Keys without a case here, such as
    ''' KG_DEFAULT or KG_LoadFile, return Nothing.
    ''' </summary>
    Public Function K_GetParameter(ByRef key As Triangulator.cKrigingConstants) As Object
        With Par
            Select Case key
                Case Triangulator.cKrigingConstants.KG_DialogStatus
                    K_GetParameter = .DialogStatus
                Case Triangulator.cKrigingConstants.KG_xCells
                    K_GetParameter = .xCells
                Case Triangulator.cKrigingConstants.KG_yCells
                    K_GetParameter = .yCells
                Case Triangulator.cKrigingConstants.KG_MinTrimLim
                    K_GetParameter = .tmin
                Case Triangulator.cKrigingConstants.KG_MaxTrimLim
                    K_GetParameter = .tmax
                Case Triangulator.cKrigingConstants.KG_NdiscX
                    K_GetParameter = .nxdis
                Case Triangulator.cKrigingConstants.KG_NdiscY
                    K_GetParameter = .nydis
                Case Triangulator.cKrigingConstants.KG_MinDataNum
                    K_GetParameter = .ndmin
                Case Triangulator.cKrigingConstants.KG_MaxDataNum
                    K_GetParameter = .ndmax
                Case Triangulator.cKrigingConstants.KG_MaxPntRadius
                    K_GetParameter = .Radius
                Case Triangulator.cKrigingConstants.KG_KrigeType
                    K_GetParameter = .ktype
                Case Triangulator.cKrigingConstants.KG_zMean
                    K_GetParameter = .skmean
                Case Triangulator.cKrigingConstants.KG_Nugget
                    K_GetParameter = .c0
                Case Triangulator.cKrigingConstants.KG_TotalVariograms
                    K_GetParameter = .Nst
                Case Triangulator.cKrigingConstants.KG_VariogramType1
                    K_GetParameter = .It(1)
                Case Triangulator.cKrigingConstants.KG_VariogramType2
                    K_GetParameter = .It(2)
                Case Triangulator.cKrigingConstants.KG_VariogramType3
                    K_GetParameter = .It(3)
                Case Triangulator.cKrigingConstants.KG_VariogramType4
                    K_GetParameter = .It(4)
                Case Triangulator.cKrigingConstants.KG_Scale1
                    K_GetParameter = .cc(1)
                Case Triangulator.cKrigingConstants.KG_Scale2
                    K_GetParameter = .cc(2)
                Case Triangulator.cKrigingConstants.KG_Scale3
                    K_GetParameter = .cc(3)
                Case Triangulator.cKrigingConstants.KG_Scale4
                    K_GetParameter = .cc(4)
                Case Triangulator.cKrigingConstants.KG_Azimuth1
                    K_GetParameter = .ang(1)
                Case Triangulator.cKrigingConstants.KG_Azimuth2
                    K_GetParameter = .ang(2)
                Case Triangulator.cKrigingConstants.KG_Azimuth3
                    K_GetParameter = .ang(3)
                Case Triangulator.cKrigingConstants.KG_Azimuth4
                    K_GetParameter = .ang(4)
                Case Triangulator.cKrigingConstants.KG_Coeff1
                    K_GetParameter = .aa(1)
                Case Triangulator.cKrigingConstants.KG_Coeff2
                    K_GetParameter = .aa(2)
                Case Triangulator.cKrigingConstants.KG_Coeff3
                    K_GetParameter = .aa(3)
                Case Triangulator.cKrigingConstants.KG_Coeff4
                    K_GetParameter = .aa(4)
                Case Triangulator.cKrigingConstants.KG_Aniso1
                    K_GetParameter = .a2(1)
                Case Triangulator.cKrigingConstants.KG_Aniso2
                    K_GetParameter = .a2(2)
                Case Triangulator.cKrigingConstants.KG_Aniso3
                    K_GetParameter = .a2(3)
                Case Triangulator.cKrigingConstants.KG_Aniso4
                    K_GetParameter = .a2(4)
            End Select
        End With
    End Function
#End Region

#Region "Gradiente 2D"
    ''' <summary>
    ''' Computes the surface slope at every node of a grid whose uniform spacing is taken from the
    ''' first three coordinates. Interior nodes use central differences over two steps, and edge and
    ''' corner nodes use one-sided differences over one step. NXI and NYI must be at least 3, and
    ''' Grad must be sized to at least NXI by NYI. The parameters shadow the module fields of the
    ''' same names, so any grid can be passed.
    ''' </summary>
    Public Sub Gradiente_2D(ByRef XI() As Double, ByRef YI() As Double, ByRef ZI(,) As Double, ByVal NXI As Integer, ByVal NYI As Integer, ByRef Grad(,) As Grad_Type)
        Dim i As Integer, j As Integer
        Dim Dxi As Double, Dxn As Double
        Dim Dyi As Double, Dyn As Double

        ' Dxi is one x step and Dxn is two steps. With XI = 0, 10, 20 and a row of ZI = 5, 7, 11,
        ' the middle node gets Dx = (11 - 5) / 20 = 0.3 and the first node gets (7 - 5) / 10 =
        ' 0.2.
        Dxi = XI(2) - XI(1)
        Dxn = XI(3) - XI(1)
        Dyi = YI(2) - YI(1)
        Dyn = YI(3) - YI(1)

        For j = 2 To NYI - 1
            For i = 2 To NXI - 1
                Grad(i, j).Dx = (ZI(i + 1, j) - ZI(i - 1, j)) / Dxn
                Grad(i, j).Dy = (ZI(i, j + 1) - ZI(i, j - 1)) / Dyn
            Next
        Next

        ' First and last rows: central difference in x, with a forward difference in y at row 1
        ' and a backward difference at row NYI.
        For i = 2 To NXI - 1
            Grad(i, 1).Dx = (ZI(i + 1, 1) - ZI(i - 1, 1)) / Dxn
            Grad(i, 1).Dy = (ZI(i, 2) - ZI(i, 1)) / Dyi
            Grad(i, NYI).Dx = (ZI(i + 1, NYI) - ZI(i - 1, NYI)) / Dxn
            Grad(i, NYI).Dy = (ZI(i, NYI) - ZI(i, NYI - 1)) / Dyi
        Next

        ' First and last columns: forward or backward difference in x, with a central difference
        ' in y.
        For j = 2 To NYI - 1
            Grad(1, j).Dx = (ZI(2, j) - ZI(1, j)) / Dxi
            Grad(1, j).Dy = (ZI(1, j + 1) - ZI(1, j - 1)) / Dyn
            Grad(NXI, j).Dx = (ZI(NXI, j) - ZI(NXI - 1, j)) / Dxi
            Grad(NXI, j).Dy = (ZI(NXI, j + 1) - ZI(NXI, j - 1)) / Dyn
        Next

        ' The four corners use one-sided differences on both axes.
        Grad(1, 1).Dx = (ZI(2, 1) - ZI(1, 1)) / Dxi
        Grad(1, 1).Dy = (ZI(1, 2) - ZI(1, 1)) / Dyi

        Grad(NXI, 1).Dx = (ZI(NXI, 1) - ZI(NXI - 1, 1)) / Dxi
        Grad(NXI, 1).Dy = (ZI(NXI, 2) - ZI(NXI, 1)) / Dyi

        Grad(NXI, NYI).Dx = (ZI(NXI, NYI) - ZI(NXI - 1, NYI)) / Dxi
        Grad(NXI, NYI).Dy = (ZI(NXI, NYI) - ZI(NXI, NYI - 1)) / Dyi

        Grad(1, NYI).Dx = (ZI(2, NYI) - ZI(1, NYI)) / Dxi
        Grad(1, NYI).Dy = (ZI(1, NYI) - ZI(1, NYI - 1)) / Dyi

    End Sub

#End Region

#Region "Kriging"

    ''' <summary>
    ''' Runs the whole interpolation on the module state: grid layout, kriging into ZI, then one
    ''' quad per grid cell into RetQuad. It exits without assigning RetQuad if KTB2D reports an
    ''' error or every node has the same value.
    ''' </summary>
    Private Sub Do_KTB2D()
        Dim i As Integer, j As Integer
        Dim Xmn As Double, xsiz As Double
        Dim YMN As Double, ysiz As Double
        Dim miniz As Double, maxiz As Double
        Dim IER As Integer
        ' ZI viene calcolato nella routine KTB2D
        GrigliaDiInterpolazione(Xmn, xsiz, YMN, ysiz)
        '
        ' Effettua l'interpolazione
        xsiz = (xsiz - Xmn) / (NXI - 1)
        ' GrigliaDiInterpolazione returned the data minima in Xmn and YMN and the maxima in xsiz
        ' and ysiz; these lines turn the maxima into node spacing. For example, x from 100 to 340
        ' with NXI = 25 gives xsiz = 240 / 24 = 10, so the last node lies on the largest data x.
        ysiz = (ysiz - YMN) / (NYI - 1)
        ' IER goes in as 0, which KTB2D reads as "no debug log", and it comes back as 0 or as
        ' KTB2D's error code from 1 to 5.
        IER = 0
        KTB2D(ND, xd, yd, zd, Par, NXI, Xmn, xsiz, NYI, YMN, ysiz, ZI, IER)
        If (IER <> 0) Then
            MsgBox("Error = " & IER & " see file ERROR.OUT", MsgBoxStyle.Critical, Nothing)
            Exit Sub
        End If
        ' Unestimated nodes hold -999 and take part in this range check.
        miniz = ZI(1, 1)
        maxiz = ZI(1, 1)
        For i = 1 To NXI
            For j = 1 To NYI
                miniz = Min(miniz, ZI(i, j))
                maxiz = Max(maxiz, ZI(i, j))
            Next
        Next


        ' A flat grid is reported and no mesh is built.
        If miniz = maxiz Then
            MsgBox("All points elevation are equal!", MsgBoxStyle.ApplicationModal, Nothing)
            Exit Sub
        End If

        Dim xx As Double, YY As Double, xx1 As Double, YY1 As Double, X1 As Double, y1 As Double, z1 As Double, z2 As Double, z3 As Double, z4 As Double
        ' Quad corners are listed as (x1,y1), (x2,y1), (x2,y2), (x1,y2), which is counterclockwise
        ' when y points up, with z taken from the matching ZI nodes. This gives (NXI - 1) * (NYI -
        ' 1) quads, which is 576 for the default 25 by 25 grid.
        RetQuad = New QuadMesh

        For j = 1 To NYI - 1
            YY1 = YMN + ysiz * (j - 1)
            YY = YY1 + ysiz
            For i = 1 To NXI - 1

                ' Coordinates are rebuilt from Xmn and the spacing, giving the same values as XI
                ' and YI.
                xx1 = Xmn + xsiz * (i - 1)
                xx = xx1 + xsiz

                z1 = ZI(i, j)
                z2 = ZI(i + 1, j)
                z3 = ZI(i + 1, j + 1)
                z4 = ZI(i, j + 1)

                RetQuad.AddQuad(xx1, YY1, z1, xx, YY1, z2, xx, YY, z3, xx1, YY, z4)
            Next

        Next


    End Sub

    ''' <summary>
    ''' Finds the data bounding box, optionally widens it by est times its width and height on each
    ''' side, and allocates the grid arrays with evenly spaced node coordinates. A, b, C and d
    ''' return the x minimum, x maximum, y minimum and y maximum. With est = 0.1 and x from 100 to
    ''' 200, A becomes 90 and b becomes 210. It must run after xd and yd are filled and NXI and NYI
    ''' are set.
    ''' </summary>
    Private Sub GrigliaDiInterpolazione(ByRef A As Double, ByRef b As Double, ByRef C As Double, ByRef d As Double, Optional ByVal est As Double = 0)
        Dim ix As Integer, jy As Integer
        Dim lung_x As Double, lung_y As Double
        '
        ReDim Preserve xd(ND)
        ' The ReDim Preserve keeps the size. Slot 0 is set to the first point so that DMINVAL and
        ' DMAXVAL, which scan from index 0, do not take the unused zero as a coordinate.
        ReDim Preserve yd(ND)
        If ND >= 1 Then
            xd(0) = xd(1)
            yd(0) = yd(1)
        End If
        A = DMINVAL(xd)
        b = DMAXVAL(xd)
        C = DMINVAL(yd)
        d = DMAXVAL(yd)

        lung_x = b - A
        A = A - CDbl(est) * lung_x
        b = b + CDbl(est) * lung_x

        lung_y = d - C
        C = C - CDbl(est) * lung_y
        d = d + CDbl(est) * lung_y
        '
        ReDim XI(NXI), YI(NYI), ZI(0 To NXI, 0 To NYI), ZC(0 To NXI, 0 To NYI)
        ReDim Grad(0 To NXI, 0 To NYI)

        ' Node spacing: with NXI nodes, the first lies at A and the last at b.
        lung_x = (b - A) / (NXI - 1)
        '
        For ix = 1 To NXI
            XI(ix) = A + (ix - 1) * lung_x
        Next
        '
        lung_y = (d - C) / (NYI - 1)
        '
        For jy = 1 To NYI
            YI(jy) = C + (jy - 1) * lung_y
        Next

    End Sub

    'Istruzioni riguardante Kriging ktb2d
    Sub K_ParametriDiDefault()
        ' Restores the default settings: a 25 by 25 grid, no trimming, 4 to 8 data per node,
        ' ordinary kriging, a nugget of 2 and one spherical structure with sill 8 and range 1.
        ' Radius, DialogStatus and structures 2 to 4 are not touched and keep their values.
        Par.xCells = 25
        Par.yCells = 25
        Par.tmin = -1.0E+21 ' trimming limits
        Par.tmax = 1.0E+21 '
        Par.nxdis = 1 'Number of the gridblock cell subdivisions along X axis
        Par.nydis = 1 'Number of the gridblock cell subdivisions along Y axis
        Par.ndmin = 4 'Minimum number of informative data
        Par.ndmax = 8 'Maximum number of informative data
        Par.ktype = 1 ' 0= simple kriging; 1 = ordinary kriging
        Par.skmean = 2.302 'Mean for Simple Kriging
        Par.c0 = 2
        Par.Nst = 1 ' Number of variogram structures
        Par.It(1) = 1 ' 1=spherical model; 2=exponential model; 3=gaussian model; 4=power model
        Par.cc(1) = 8
        Par.ang(1) = 0
        Par.aa(1) = 1 ' First structure range of spatial continuity
        Par.a2(1) = 1
        '
        kVariogram = Par
        '

    End Sub


    ''' <summary>
    ''' Returns the largest argument, comparing the arguments late-bound as Objects and returning
    ''' the result as Integer. At least one argument is needed.
    ''' </summary>
    Private Function MAX0(ParamArray vD() As Object) As Integer
        Dim i As Integer, I1 As Integer, I2 As Integer, vV As Object
        I1 = LBound(vD)
        I2 = UBound(vD)
        vV = vD(I1)
        For i = I1 + 1 To I2
            If vV < vD(i) Then vV = vD(i)
        Next
        MAX0 = CInt(vV)
    End Function


    ''' <summary>
    ''' Returns the smallest element over the whole array, including index 0. The array needs at
    ''' least one element.
    ''' </summary>
    Private Function DMINVAL(ByRef dVet() As Double) As Double
        Dim i As Integer, I1 As Integer, I2 As Integer, VV As Double
        I1 = LBound(dVet)
        I2 = UBound(dVet)
        VV = dVet(I1)
        For i = I1 + 1 To I2
            If VV > dVet(i) Then VV = dVet(i)
        Next
        DMINVAL = VV
    End Function

    ''' <summary>
    ''' Returns the largest element over the whole array, including index 0. The array needs at
    ''' least one element.
    ''' </summary>
    Private Function DMAXVAL(ByRef dVet() As Double) As Double
        Dim i As Integer, I1 As Integer, I2 As Integer, VV As Double
        I1 = LBound(dVet)
        I2 = UBound(dVet)
        VV = dVet(I1)
        For i = I1 + 1 To I2
            If VV < dVet(i) Then VV = dVet(i)
        Next
        DMAXVAL = VV
    End Function

    ''' <summary>
    ''' Solves a symmetric linear system by Gaussian elimination without pivoting. A holds the upper
    ''' triangle packed column by column: element (i, j) with i &lt;= j sits at j(j - 1)/2 + i, so
    ''' for three equations the order is a11, a12, a22, a13, a23, a33. R is the right-hand side and
    ''' s receives the solution. A and R are overwritten. Nright counts separate matrices stored
    ''' NROWS apart, and Nsb counts right-hand sides per matrix; KTB2D passes 1 for both.
    ''' </summary>
    Private Sub KSOL(ByVal Nright As Integer,
                     ByVal NEQ As Integer,
                     ByVal Nsb As Integer,
                     ByRef A() As Double,
                     ByRef R() As Double,
                     ByRef s() As Double,
                     ByRef Ising As Integer)
        Dim TOL As Double, NROWS As Integer, NDIV As Integer, C As Integer
        Dim AII As Double, AI As Double, K As Integer, IR As Integer
        Dim CN As Integer, II As Integer, CK As Integer, Q As Integer, L As Integer, KL As Integer
        Dim M1 As Integer, K1 As Integer, M As Integer, NI As Integer, NK As Integer
        Dim LL As Integer, CI As Integer, KI As Integer

        ' Ising reports the outcome: -1 for fewer than two equations, C when the pivot of row C
        ' falls below TOL, NEQ when the last pivot does, and 0 on success.
        If (NEQ <= 1) Then
            Ising = -1
            Exit Sub
        End If

        ' Set tolerance:

        TOL = 0.0000001
        Ising = 0

        ' Initialize:

        NROWS = CInt(NEQ * (NEQ + 1) / 2)
        NDIV = Nsb * NEQ
        ' begin solving
        ' Start reduction of lhs
        For C = 1 To (NEQ - 1)
            ' K starts at zero and steps through 1, 3, 6 and so on, landing on the diagonal entry
            ' of column C in the packed layout.
            K = K + C
            ' Only the first matrix's pivot is tested, and a near-zero pivot stops the solve with
            ' Ising = C.
            If (System.Math.Abs(A(K)) < TOL) Then
                Ising = C
                Exit Sub
            End If

            CN = C - 1
            For IR = 1 To Nright
                II = NDIV * (IR - 1)
                CK = K + NROWS * (IR - 1)
                AII = 1.0 / A(CK)

                Q = 0
                ' Eliminates column C from each later row L + 1. AI is the multiplier a(C, L+1) /
                ' a(C, C), and it is applied to the remaining upper-triangle entries and to R.
                For L = C To (NEQ - 1)
                    KL = CK
                    CK = CK + L
                    AI = A(CK) * AII

                    Q = Q + 1
                    M1 = CK - CN
                    For K1 = L To (NEQ - 1)
                        M1 = M1 + K1
                        KL = KL + K1
                        A(M1) = A(M1) - AI * A(KL)
                    Next K1
                    'Reduce right hand side
                    For M = C To (NDIV) Step NEQ
                        NI = M + Q + II
                        NK = M + II
                        R(NI) = R(NI) - AI * R(NK)
                    Next M
                Next L
            Next IR
        Next C
        ' Normalize last row:

        LL = M1 - NROWS * (Nright - 1)

        ' LL points at the last diagonal element after reduction; for two equations it ends on
        ' packed index 3, which is a22. This element must be non-zero before back substitution.
        If (System.Math.Abs(A(LL)) < TOL) Then
            Ising = NEQ
            Exit Sub
        End If

        For IR = 1 To Nright
            II = NDIV * (IR - 1)
            M1 = LL + NROWS * (IR - 1)
            AII = 1.0 / A(M1)
            ' back substitute LHS
            For M = NEQ To (NDIV) Step NEQ
                NK = M + II
                s(NK) = R(NK) * AII
            Next M

            CI = NEQ
            KL = M1
            ' Back substitution walks rows NEQ - 1 down to 1. KL moves up the packed diagonal, and
            ' each unknown subtracts the already solved later unknowns times the reduced row
            ' entries.
            For L = 1 To (NEQ - 1)
                KL = KL - CI
                AII = 1.0 / A(KL)
                CI = CI - 1
                ' Solve RHS
                For M = CI To (NDIV) Step NEQ
                    NK = M + II
                    NI = NK
                    AI = R(NI)
                    KI = KL
                    ' SOLVE RHS
                    For K = CI To (NEQ - 1)
                        KI = KI + K
                        NI = NI + 1
                        AI = AI - A(KI) * s(NI)
                    Next K
                    s(NK) = AI * AII
                Next M
            Next L
        Next IR
    End Sub


    ''' <summary>
    ''' Fills z(1..nx, 1..ny) with kriged values at grid nodes spaced xsiz and ysiz from (XMN, YMN).
    ''' For each node it keeps the nearest trimmed data within Radius, builds the covariance system
    ''' with COVA2, solves it with KSOL, and stores the estimate, or -999 when the node cannot be
    ''' estimated. On input, IER &gt; 0 switches on a text log named error.out in the application
    ''' folder. On return, IER is 0 or the code of the failed check (1 to 5), and in that case z is
    ''' left unchanged.
    ''' </summary>
    Public Sub KTB2D(ByVal ND As Integer, ByRef xd() As Double, ByRef yd() As Double, ByRef zd() As Double, ByRef Par As ParType, ByVal nx As Integer, ByVal XMN As Double, ByVal xsiz As Double, ByVal ny As Integer, ByVal YMN As Double, ByVal ysiz As Double, ByRef z(,) As Double, ByRef IER As Integer)

        ' UNEST marks nodes without an estimate. MAXDAT, MAXSAM and MAXDIS size the local work
        ' arrays and bound ND, Par.ndmax and nxdis * nydis.
        Const UNEST As Double = -999.0
        Const MAXDAT As Integer = 10000
        Const MAXSAM As Integer = 120
        Const MAXDIS As Integer = 64

        Dim NUMS(MAXSAM) As Integer
        Dim IX As Integer, IY As Integer, I As Integer, J As Integer, K As Integer
        Dim IND As Integer, NDB As Integer, II1 As Integer, NN As Integer, NA As Integer
        Dim NEQ As Integer, NK As Integer, NMAT As Integer
        Dim J1 As Integer, JJ As Integer, JK As Integer, IJ As Integer, JX As Integer
        Dim ISING As Integer, iDbg As Integer
        Dim VER As Short

        Dim XA(MAXDAT) As Double, YA(MAXDAT) As Double, VA(MAXDAT) As Double
        Dim XDIS(MAXDIS) As Double, YDIS(MAXDIS) As Double
        Dim XLOC1(MAXSAM) As Double, YLOC1(MAXSAM) As Double, VR(MAXSAM) As Double, DSR(MAXSAM) As Double
        Dim ANIS(4) As Double
        Dim R(MAXSAM + 1) As Double, RR(MAXSAM + 1) As Double, S(MAXSAM + 1) As Double
        ' A holds the packed upper triangle for up to MAXSAM data plus the unbiasedness row.
        Dim A((MAXSAM + 1) * (MAXSAM + 1)) As Double

        Dim PMX As Double, COV As Double, CB As Double, CB1 As Double, UNBIAS As Double
        Dim XDB As Double, YDB As Double, XLOC As Double, YLOC As Double
        Dim COVBAR As Double, RAD2 As Double, SUMW As Double
        Dim XX As Double, YY As Double, XXA As Double, YYA As Double, D2 As Double
        Dim EST As Double, ESTV As Double, XAV As Double, VARIANCE As Double, VRT As Double
        Dim SUMEST As Double, SUMEST2 As Double
        Dim First As Boolean = True

        '
        '          Kriging Estimates with Estimated Variance for a 2-D Grid
        '          ********************************************************
        '
        'INPUT PARAMETERS:
        '
        'ND            Number of original data
        'xd, yd, zd    x, y, and z coordinates of the data
        'Par.nst        Number of nested structures (maximum of 4, no more)
        'Par.c0         Isotropic nugget constant (note that nugget is not standardized)
        'it( 4)        Type of each nested structure:
        '               1. spherical model of range Par.aa(1);
        '               2. exponential model of practical range Par.aa(1); i.e.,
        '                  y(h)=(Par.c0+Par.cc(1)) * (1.-exp(-h/Par.aa(1)) )
        '          3. gaussian model of practical range Par.aa(1); i.e.,
        '                  y(h)=(Par.c0+Par.cc(1)) * (1.-exp(-(h/Par.aa(1))^^2) )
        '          4. power model of power Par.aa(1);
        '                  y(h)=Par.c0+Par.cc(1)*h^^(Par.aa(1) ), (Par.aa(1) >0, Par.aa(1)<2)
        'Par.cc( 4)         c[i]     parameter defining the variogram "sill" of each nested
        '               structure (this is not standardized sill)
        'Par.ang( 4)       ang[i]   azimuth angle defining direction of the maximum
        '               continuity (or the x axis) for each nested structure
        'Par.aa( 4)        a_max[i] range of anisotropy (principal direction) for the first
        '               nested structure (Par.aa[0] = a_max[ 0 ]); second structure
        '               (Par.aa[1] = a_max[ 1 ]), etc..
        'Par.a2( 4)        a_min[i] range of anisotropy (minor direction) for the first
        '               nested structure (Par.a2[0] = a_min[ 0 ]); second structure
        '               (Par.a2[1] = a_min[ 1 ]), etc..
        'Par.tmin         Trimming limit (Z attributes less than Par.tmin considered as "no data")
        'Par.tmax         Trimming limit (Z attributes greater than Par.tmax are
        '               considered as "no data")
        'xmn,xsiz Grid definition parameters (nx, xmn, xsiz) for x axis
        'ymn,ysiz       Grid definition parameters (ny, ymn, ysiz) for y axis
        'Par.nxdis,nydis Number of the gridblock cell subdivisions along X,Y axes. In
        '               other words, in each gridblock, the variances between
        '               (Par.nxdis * Par.nydis) point locations and each data point will be calculated
        'Par.ndmin (<=Par.ndmax) and Par.ndmax Minimum (maximum) number of data points retained for
        '               evaluation in each grid
        'Par.radius       Maximum search radius
        'Par.ktype      if Par.ktype=0; SIMPLE KRIGING will be performed
        '               if Par.ktype=1; ORDINARY KRIGING will be performed
        'Par.skmean       mean value for SIMPLE KRIGING estimator
        'IER           if IER=1, the number of original data points exceeds the
        '               maximum value of MAXDAT.
        '

        PMX = 9999
        iDbg = IER
        If iDbg > 0 Then
            VER = FreeFile()
            FileOpen(VER, My.Application.Info.DirectoryPath & "\error.out", OpenMode.Output)
        End If

        If ND > MAXDAT Then
            If iDbg > 0 Then PrintLine(VER, "ERROR TOO MANY DATA POINTS")
            IER = 1
            If iDbg > 0 Then FileClose(VER)
            Exit Sub
        End If

        IER = 0

        ' A negative ndmin is raised to 0 in the caller's Par itself, because Par is passed ByRef.
        If Par.ndmin < 0 Then Par.ndmin = 0

        If Par.ndmax > MAXSAM Then
            If iDbg > 0 Then PrintLine(VER, "ERROR TOO MANY DATA POINTS")
            IER = 2
            If iDbg > 0 Then FileClose(VER)
            Exit Sub
        End If
        '
        If Par.Nst > 4 Then
            If iDbg > 0 Then PrintLine(VER, "ERROR TOO MANY STRUCTURES")
            IER = 3
            If iDbg > 0 Then FileClose(VER)
            Exit Sub
        End If

        ' A negative Nst is replaced by a single spherical structure with zero sill and zero
        ' range.
        If Par.Nst < 0 Then
            Par.Nst = 1
            Par.It(1) = 1
            Par.cc(1) = 0.0
            Par.ang(1) = 0.0
            Par.aa(1) = 0.0
            ANIS(1) = 0.0
        Else
            For I = 1 To Par.Nst
                ' ANIS is each structure's minor-to-major range ratio, and COVA2 divides the
                ' minor-axis offset by it. The power model (type 4) accepts only exponents from 0
                ' to 2.
                ANIS(I) = Par.a2(I) / Par.aa(I)
                If Par.It(I) = 4 AndAlso (Par.aa(I) < 0.0 Or Par.aa(I) > 2.0) Then
                    If iDbg > 0 Then PrintLine(VER, "Power variogram with illegal power")
                    IER = 4
                    If iDbg > 0 Then FileClose(VER)
                    Exit Sub
                End If
            Next I
        End If

        ' Summarize some key information:
        '
        XAV = 0.0
        VARIANCE = 0.0
        NN = 0
        ' Data outside [tmin, tmax] are dropped, and the NN kept points are packed into XA, YA and
        ' VA from index 1.
        For I = 1 To ND
            VRT = zd(I)
            If Not (VRT < Par.tmin Or VRT > Par.tmax) Then
                NN = NN + 1
                XA(NN) = xd(I)
                YA(NN) = yd(I)
                VA(NN) = VRT
                XAV = XAV + VRT
                VARIANCE = VARIANCE + VRT * VRT
            End If
        Next I
        If iDbg > 0 Then
            PrintLine(VER, " Data range :", Par.tmin, Par.tmax)
            PrintLine(VER, " Xmn, ymn :", XMN, YMN)
            PrintLine(VER, " Xsiz, ysiz :", xsiz, ysiz)
            PrintLine(VER, " Nxdis, nydis :", Par.nxdis, Par.nydis)
            PrintLine(VER, " Ndmin :", Par.ndmin)
            PrintLine(VER, " Ndmax :", Par.ndmax)
            PrintLine(VER, "        Radius :", Par.Radius)
            PrintLine(VER, "   Ktype :", Par.ktype)
            PrintLine(VER, "   Skmean :", Par.skmean)
            PrintLine(VER, " Nst :", Par.Nst)
            PrintLine(VER, " C0 :", Par.c0)
            For I = 1 To Par.Nst
                PrintLine(VER, " It :", I, Par.It(I))
                PrintLine(VER, " Cc :", I, Par.cc(I))
                PrintLine(VER, " Ang :", I, Par.ang(I))
                PrintLine(VER, " Aa :", I, Par.aa(I))
                PrintLine(VER, " A2 :", I, Par.a2(I))
            Next I
            PrintLine(VER, " Number of data points :", NN, nx, ny)
            For J = 1 To NN
                PrintLine(VER, J, XA(J), YA(J), VA(J))
            Next J
            ' Mean and variance are finished only inside the debug branch, where they serve the
            ' log.
            XAV = XAV / DMAX1(CDbl(NN), 1.0)
            VARIANCE = VARIANCE / DMAX1(CDbl(NN), 1.0) - XAV * XAV
            PrintLine(VER, " Data statistics: mean, variance :", XAV, VARIANCE)
        End If

        ' Calculate the discretization points and the average covariance.  Only
        ' the offset between the point and the discretization points is
        ' important, therefore all calculations are relative to (0,0):

        ' Set up the discretization points per block.
        ' Figure out how many are needed and generate an error if there are too
        ' many:

        NDB = Par.nxdis * Par.nydis

        ' NDB points discretize each block, and more than MAXDIS of them gives error 5.
        If (NDB > MAXDIS) Then
            If iDbg > 0 Then
                PrintLine(VER, " To many discretization points")
                PrintLine(VER, " increase MAXDIS in sortem.inc")
                PrintLine(VER, "Program stopping.")
            End If
            IER = 5
            If iDbg > 0 Then FileClose(VER)
            Exit Sub
        End If
        ' Discretization offsets are centred on the node. With xsiz = 10 and nxdis = 2, XDB = 5
        ' and XLOC starts at -7.5, giving offsets -2.5 and 2.5. With nxdis = 1 the single offset
        ' is 0, so the block reduces to the node itself.
        XDB = xsiz / DMAX1(CDbl(Par.nxdis), 1.0)
        YDB = ysiz / DMAX1(CDbl(Par.nydis), 1.0)
        XLOC = -0.5 * (xsiz + XDB)
        I = 0

        For IX = 1 To Par.nxdis
            XLOC = XLOC + XDB
            YLOC = -0.5 * (ysiz + YDB)

            For IY = 1 To Par.nydis
                YLOC = YLOC + YDB
                I = I + 1
                XDIS(I) = XLOC
                YDIS(I) = YLOC
            Next IY
        Next IX

        'Calculate average covariance between the discretization points

        COVBAR = 0.0
        RAD2 = Par.Radius * Par.Radius

        ' This first call passes First = True, so COVA2 sets up its rotation matrices and maximum
        ' covariance for the current Par; every later call passes False and reuses them. UNBIAS is
        ' that zero-distance covariance: c0 plus the sills.
        COV = COVA2(XDIS(1), YDIS(1), XDIS(1), YDIS(1), Par.Nst, Par.c0, PMX, Par.cc, Par.aa, Par.It, Par.ang, ANIS, First)
        UNBIAS = COV
        First = False

        ' COVBAR is the mean point-to-point covariance inside a block. With several discretization
        ' points, the nugget is removed from each coincident pair; with one point, COVBAR is the
        ' full zero-distance value.
        If NDB <= 1 Then
            COVBAR = COV
        Else
            For I = 1 To NDB
                For J = 1 To NDB
                    COV = COVA2(XDIS(I), YDIS(I), XDIS(J), YDIS(J), Par.Nst, Par.c0, PMX, Par.cc, Par.aa, Par.It, Par.ang, ANIS, First)
                    If I = J Then COV = COV - Par.c0
                    COVBAR = COVBAR + COV
                Next J
            Next I
            COVBAR = COVBAR / (NDB * NDB)
        End If

        '
        ' MAIN LOOP OVER ALL NODES:
        ' --------------------------------------------
        NK = 0
        SUMEST = 0.0
        SUMEST2 = 0.0

        ' Nodes are visited row by row, and node (IX, IY) lies at XMN + (IX - 1) * xsiz, YMN + (IY
        ' - 1) * ysiz.
        For IY = 1 To ny
            YLOC = YMN + (IY - 1) * ysiz

            For IX = 1 To nx
                XLOC = XMN + (IX - 1) * xsiz

                ' FIND THE DATA WHICH ARE TO BE USED IN KRIGING:
                ' ------------------------------------------------
                NA = 0

                ' DSR and NUMS hold the squared distances and indices of the closest data found so
                ' far, in ascending order.
                For K = 1 To Par.ndmax
                    DSR(K) = 1.0E+20
                    NUMS(K) = 0
                Next K

                For I = 1 To NN
                    XXA = XA(I) - XLOC
                    YYA = YA(I) - YLOC
                    D2 = XXA * XXA + YYA * YYA

                    ' CONSIDER THIS DATA IF IT IS NOT TOO FAR AWAY:
                    ' --------------------------------------------
                    If Not (D2 > RAD2) Then

                        ' CONSIDER ONLY THE NDMAX CLOSEST POINTS:
                        If Not (NA = Par.ndmax AndAlso D2 > DSR(NA)) Then

                            ' When the list is full, a point no farther than the current last one
                            ' overwrites that last slot, and the insertion below then moves it
                            ' into place. For example, DSR = 1, 4, 9 with ndmax = 3 and D2 = 2
                            ' becomes 1, 4, 2 and then 1, 2, 4, which drops the old 9.
                            If NA < Par.ndmax Then NA = NA + 1
                            NUMS(NA) = I
                            DSR(NA) = D2
                            ' RETAIN THE DATA SORTED BY DISTANCE

                            If NA <> 1 Then
                                II1 = NA - 1

                                ' Finds the first stored distance larger than D2 and shifts
                                ' entries JK to NA - 1 one place up, from the top down, before
                                ' inserting.
                                For J = 1 To II1
                                    JK = J
                                    If (D2 < DSR(J)) Then
                                        JJ = 0
                                        For JX = JK To II1
                                            IJ = II1 - JJ
                                            JJ = JJ + 1
                                            J1 = IJ + 1
                                            DSR(J1) = DSR(IJ)
                                            NUMS(J1) = NUMS(IJ)
                                        Next JX
                                        DSR(JK) = D2
                                        NUMS(JK) = I
                                        Exit For
                                    End If
                                Next J
                            End If
                        End If
                    End If
                Next I

                ' IF proper data supplied:
                ' --------------------------
                If (NA < Par.ndmin) Then
                    ' SOME DEBUGGING OUTPUT.
                    If iDbg > 0 Then PrintLine(VER, "insufficient data for node :", IX, IY, " not estimated")
                    ' Fewer than ndmin neighbours leave the node unestimated at -999.
                    EST = UNEST
                    ESTV = UNEST
                Else

                    ' THE KRIGING SYSTEM CAN NOW BE SOLVED:
                    ' -----------------------------------------
                    ' FOR EACH SAMPLE, SET THE VALUE OF THE DATA LOCATION AND THE
                    ' 'DATA VALUE'.

                    For I = 1 To NA
                        IND = NUMS(I)
                        XLOC1(I) = XA(IND)
                        YLOC1(I) = YA(IND)
                        VR(I) = VA(IND)
                    Next I

                    ' With one neighbour, no system is solved. Simple kriging weights the datum by
                    ' CB / COVBAR and gives the rest of the weight to skmean; ordinary kriging
                    ' returns the datum itself.
                    If (NA = 1) Then

                        ' IF ONLY ONE CLOSE DATUM, ESTIMATE IS THAT DATUM

                        CB1 = COVA2(XLOC1(1), YLOC1(1), XLOC1(1), YLOC1(1), Par.Nst, Par.c0, PMX, Par.cc, Par.aa, Par.It, Par.ang, ANIS, First)
                        XX = XLOC1(1) - XLOC
                        YY = YLOC1(1) - YLOC
                        If NDB <= 1 Then
                            ' CB is the datum-to-block covariance averaged over the discretization
                            ' points, with the nugget taken off where the datum coincides with one
                            ' of them.
                            CB = COVA2(XX, YY, XDIS(1), YDIS(1), Par.Nst, Par.c0, PMX, Par.cc, Par.aa, Par.It, Par.ang, ANIS, First)
                        Else
                            CB = 0.0
                            For I = 1 To NDB
                                CB = CB + COVA2(XX, YY, XDIS(I), YDIS(I), Par.Nst, Par.c0, PMX, Par.cc, Par.aa, Par.It, Par.ang, ANIS, First)
                                XXA = XX - XDIS(I)
                                YYA = YY - YDIS(I)
                                If XXA * XXA + YYA * YYA < 0.0000001 Then CB = CB - Par.c0
                            Next I
                            CB = CB / NDB
                        End If
                        If Par.ktype = 0 Then
                            S(1) = CB / COVBAR
                            EST = S(1) * VR(1) + (1.0 - S(1)) * Par.skmean
                            ESTV = COVBAR - S(1) * CB
                        Else
                            EST = VR(1)
                            ESTV = COVBAR - 2.0 * CB + CB1
                        End If
                    Else

                        ' SET UP THE KRIGING MATRIX AND THE RIGHT HAND SIDE:

                        NEQ = NA + Par.ktype
                        ' NEQ is NA for simple kriging and NA + 1 for ordinary kriging. A is
                        ' filled column by column in KSOL's packed layout, and R(J) is the
                        ' covariance between datum J and the block.
                        NMAT = 0
                        For J = 1 To NA
                            For I = 1 To J
                                NMAT = NMAT + 1
                                A(NMAT) = COVA2(XLOC1(I), YLOC1(I), XLOC1(J), YLOC1(J), Par.Nst, Par.c0, PMX, Par.cc, Par.aa, Par.It, Par.ang, ANIS, First)
                            Next I
                            XX = XLOC1(J) - XLOC
                            YY = YLOC1(J) - YLOC
                            If NDB <= 1 Then
                                CB = COVA2(XX, YY, XDIS(1), YDIS(1), Par.Nst, Par.c0, PMX, Par.cc, Par.aa, Par.It, Par.ang, ANIS, First)
                            Else
                                CB = 0.0
                                For J1 = 1 To NDB
                                    CB = CB + COVA2(XX, YY, XDIS(J1), YDIS(J1), Par.Nst, Par.c0, PMX, Par.cc, Par.aa, Par.It, Par.ang, ANIS, First)
                                    XXA = XX - XDIS(J1)
                                    YYA = YY - YDIS(J1)
                                    If XXA * XXA + YYA * YYA < 0.0000001 Then CB = CB - Par.c0
                                Next J1
                                CB = CB / NDB
                            End If
                            R(J) = CB
                            ' RR keeps a copy of the right-hand side because KSOL overwrites R,
                            ' and the variance below needs the original values.
                            RR(J) = R(J)
                        Next J

                        ' ORDINARY KRIGING: ADD THE UNBIASEDNESS CONSTRAINT

                        If Par.ktype = 1 Then
                            ' The extra column uses UNBIAS instead of 1 in every entry and in
                            ' R(NEQ). The row still reads sum(UNBIAS * w) = UNBIAS, so the weights
                            ' sum to 1 and only the Lagrange term is scaled.
                            For I = 1 To NA
                                NMAT = NMAT + 1
                                A(NMAT) = UNBIAS
                            Next I
                            NMAT = NMAT + 1
                            A(NMAT) = 0.0
                            R(NEQ) = UNBIAS
                            RR(NEQ) = R(NEQ)
                        End If

                        ' One matrix with one right-hand side. S receives the weights and, for
                        ' ordinary kriging, the Lagrange term in S(NA + 1).
                        KSOL(1, NEQ, 1, A, R, S, ISING)

                        ' A singular or near-singular system leaves the node at -999.
                        If ISING <> 0 Then
                            If iDbg > 0 Then
                                PrintLine(VER, "WARNING: singular matrix")
                                PrintLine(VER, " for node :", IX, IY)
                            End If
                            EST = UNEST
                            ESTV = UNEST
                        Else
                            ' The estimate is the weighted sum of the neighbour values. The
                            ' variance starts at COVBAR and subtracts each weight times its block
                            ' covariance, plus the Lagrange term for ordinary kriging. Simple
                            ' kriging gives the unused weight, 1 minus the sum of weights, to
                            ' skmean.
                            EST = 0.0
                            ESTV = COVBAR
                            SUMW = 0.0
                            If Par.ktype = 1 Then ESTV = ESTV - S(NA + 1)
                            For I = 1 To NA
                                SUMW = SUMW + S(I)
                                EST = EST + S(I) * VR(I)
                                ESTV = ESTV - S(I) * RR(I)
                            Next I
                            If Par.ktype = 0 Then EST = EST + (1.0 - SUMW) * Par.skmean
                        End If
                    End If
                End If

                ' Every node is written, estimated or not, while NK, SUMEST and SUMEST2 tally only
                ' the estimated ones.
                z(IX, IY) = EST
                If EST > UNEST Then
                    NK = NK + 1
                    SUMEST = SUMEST + EST
                    SUMEST2 = SUMEST2 + EST * EST
                End If
            Next IX
        Next IY

        If iDbg > 0 Then FileClose(VER)

    End Sub

    ''' <summary>
    ''' Returns the covariance between two points as c0 plus nested structures, each rotated by its
    ''' azimuth and stretched by its anisotropy. RotMat and MaxCov are Static, so they survive
    ''' between calls and stay as set by the last call with First = True. Points whose squared
    ''' distance is below 1e-7 return MaxCov, which includes the nugget; farther pairs get no
    ''' nugget.
    ''' </summary>
    Private Function COVA2(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal Nst As Integer, ByVal c0 As Double, ByVal PMX As Double, ByRef cc() As Double, ByRef aa() As Double, ByRef It() As Integer, ByRef ang() As Double, ByRef anis() As Double, ByVal First As Boolean) As Double
        Static RotMat(4, 4) As Double
        Static MaxCov As Double
        Dim Azmuth As Double, Dx As Double, Dy As Double, Dx1 As Double, Dy1 As Double
        Dim H As Double, Hr As Double, Cov1 As Double, Expo As Double, Pw As Double
        Dim i As Integer

        ' Rotation matrices and maximum covariance are computed on the first call
        If First Then
            MaxCov = c0
            For i = 1 To Nst
                ' An azimuth of 0 gives Azmuth = 90 degrees, cos 0 and sin 1, so Dx1 = Dy and the
                ' major range runs along y; an azimuth of 90 puts it along x. Type 4 structures
                ' add PMX to MaxCov, and all other types add their sill cc.
                Azmuth = (90.0 - ang(i)) * 0.017453292519943278 ' degrees to radians
                RotMat(1, i) = Math.Cos(Azmuth)
                RotMat(2, i) = Math.Sin(Azmuth)
                RotMat(3, i) = -Math.Sin(Azmuth)
                RotMat(4, i) = Math.Cos(Azmuth)
                If It(i) = 4 Then
                    MaxCov = MaxCov + PMX
                Else
                    MaxCov = MaxCov + cc(i)
                End If
            Next i
        End If

        Dx = x2 - x1
        Dy = y2 - y1
        If Dx * Dx + Dy * Dy < 0.0000001 Then
            COVA2 = MaxCov
        Else
            Cov1 = 0.0
            For i = 1 To Nst
                ' Dx1 is the offset along the major direction, and Dy1 is the minor offset scaled
                ' up by 1 / anis, so one range aa applies to H in both directions.
                Dx1 = Dx * RotMat(1, i) + Dy * RotMat(2, i)
                Dy1 = (Dx * RotMat(3, i) + Dy * RotMat(4, i)) / anis(i)
                H = Math.Sqrt(DMAX1(Dx1 * Dx1 + Dy1 * Dy1, 0.0))
                If It(i) = 1 Then
                    ' spherical model
                    Hr = H / aa(i)
                    ' Spherical: cc(1 - 1.5 hr + 0.5 hr^3) inside the range and 0 beyond it. With
                    ' cc = 8, aa = 10 and H = 5, hr = 0.5 and the term is 8 * 0.3125 = 2.5.
                    If Hr < 1.0 Then
                        Cov1 = Cov1 + cc(i) * (1.0 - Hr * (1.5 - 0.5 * Hr * Hr))
                    End If
                ElseIf It(i) = 2 Then
                    ' exponential model
                    Cov1 = Cov1 + cc(i) * Math.Exp(-H / aa(i))
                ElseIf It(i) = 3 Then
                    ' gaussian model
                    Expo = -(H * H) / (aa(i) * aa(i))
                    Cov1 = Cov1 + cc(i) * Math.Exp(Expo)
                Else
                    ' power model
                    Pw = PMX - cc(i) * H ^ aa(i)
                    ' Any type other than 1, 2 or 3 goes through this power branch, which adds PMX
                    ' - cc * H^aa.
                    Cov1 = Cov1 + Pw
                End If
            Next i
            COVA2 = Cov1
        End If
    End Function

    ''' <summary>
    ''' Returns the smallest argument, comparing the arguments late-bound as Objects and returning
    ''' the result as Double.
    ''' </summary>
    Private Function DMIN1(ParamArray vD() As Object) As Double
        Dim i As Integer, I1 As Integer, I2 As Integer, vV As Object
        I1 = LBound(vD)
        I2 = UBound(vD)
        vV = vD(I1)
        For i = I1 + 1 To I2
            If vV > vD(i) Then vV = vD(i)
        Next
        DMIN1 = CDbl(vV)
    End Function

    ''' <summary>
    ''' Returns the largest argument as Double. KTB2D uses it to keep divisors at least 1; for
    ''' example, DMAX1(CDbl(0), 1.0) = 1 when no data survive trimming.
    ''' </summary>
    Public Function DMAX1(ParamArray vD() As Object) As Double
        Dim i As Integer, I1 As Integer, I2 As Integer, vV As Object
        I1 = LBound(vD)
        I2 = UBound(vD)
        vV = vD(I1)
        For i = I1 + 1 To I2
            If vV < vD(i) Then vV = vD(i)
        Next
        DMAX1 = CDbl(vV)
    End Function

    ''' <summary>
    ''' Removes repeated values, keeping the first occurrence of each in order, and sets lNV to the
    ''' number of distinct values. Values count as repeats only when they are exactly equal. For
    ''' example, 3, 5, 3, 7, 5 leaves 3, 5, 7 as the first lNV = 3 entries of the working array dT.
    ''' </summary>
    Private Function Decima(ByRef dV() As Double, Optional ByRef lNV As Integer = 0) As Double()
        Dim i As Integer, j As Integer, k As Integer, I1 As Integer, I2 As Integer
        Dim dT() As Double
        I1 = LBound(dV)
        I2 = UBound(dV)
        i = I1 - 1
        CopyArrayNET(dV, dT)
        Do
            i = i + 1
            j = i + 1
            Do While j <= I2
                ' On a match, the tail shifts left over position j and I2 shrinks. j is not
                ' advanced, so the value moved into j is checked too.
                If dT(i) = dT(j) Then
                    For k = j To I2 - 1
                        dT(k) = dT(k + 1)
                    Next
                    I2 = I2 - 1
                Else
                    j = j + 1
                End If
            Loop
        Loop While i < I2
        ' lNV is 0 for an empty array, because the outer loop then makes no comparison.
        lNV = I2 - I1 + 1
        CopyArrayNET(dT, Decima)
    End Function

#End Region

End Module
