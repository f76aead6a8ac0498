' Writes the mesh's triangles out as DXF entities or as delimited text rows with texture
' coordinates, and resamples the mesh onto a square regular grid to build a QuadMesh. Both
' exporters walk Tr from 1 to TriangleCount and rely on the bounding box Bx, which the DXF header,
' the text texture coordinates and the text scaling all read. SaveToTXT opens the file and passes
' its own locals as working storage to GoSub_SaveMesh3D, which writes the rows. GetSquareQuadMesh
' first fills a 1-based point array by interpolating each grid node's height from the triangle
' under it, then joins neighbouring points into quads.
Partial Public Class TriangleMesh



	''' <summary>
	''' Only OpenMode 0 (append) and 1 (overwrite) open the file; AddHeader writes a DXF header
	''' spanning Bx and AddEOF ends the file, so several calls can share one file: header on the
	''' first, OpenMode 0 afterwards, EOF on the last.
	''' </summary>
	Public Sub SaveToDXF(ByRef FileName As String, ByRef OpenMode As Integer, ByRef SaveMode As Integer, ByRef AddHeader As Boolean, ByRef AddEOF As Boolean, Optional ByRef Color As Integer = -1)

		Dim i As Integer
		Dim File As Integer
		Dim vsTmp() As String

		Dim NewColor As Integer

		' FreeFile returns an unused file number, which every PrintLine below writes through until
		' FileClose.
		File = FreeFile()

		Select Case OpenMode
			Case 0
				FileOpen(File, FileName, Microsoft.VisualBasic.OpenMode.Append)
			Case 1
				FileOpen(File, FileName, Microsoft.VisualBasic.OpenMode.Output)
		End Select

		If AddHeader = True Then

			' Element 0 stays unset; only indexes 1 to 3 are filled before the array goes to
			' WriteDXFHeader.
			ReDim vsTmp(3)
			vsTmp(1) = "Lunghezza misurata"
			vsTmp(2) = "1"

			vsTmp(3) = "2"

			WriteDXFHeader(File, Bx.Min.X, Bx.Min.Y, Bx.Min.z, Bx.Max.X, Bx.Max.Y, Bx.Max.z, vsTmp)
		End If


		If Not IsNothing(Color) Then

			NewColor = Color

		Else

			NewColor = -1

		End If


		' SaveMode 3 writes one SOLID per triangle on layer "1", with full X, Y and Z for each
		' corner.
		If SaveMode = 3 Then
			For i = 1 To TriangleCount
				PrintLine(File, "0")
				PrintLine(File, "SOLID")
				PrintLine(File, "8")
				PrintLine(File, "1")
				' A color of -1 leaves the SOLID in colour 8.
				PrintLine(File, "62")
				PrintLine(File, If(NewColor <> -1, CStr(NewColor), "8"))
				PrintLine(File, "10")
				PrintLine(File, ConvStr(Tr(i).A.X))
				PrintLine(File, "20")
				PrintLine(File, ConvStr(Tr(i).A.Y))
				PrintLine(File, "30")
				PrintLine(File, ConvStr(Tr(i).A.z))
				PrintLine(File, "11")
				PrintLine(File, ConvStr(Tr(i).B.X))
				PrintLine(File, "21")
				PrintLine(File, ConvStr(Tr(i).B.Y))
				PrintLine(File, "31")
				PrintLine(File, ConvStr(Tr(i).B.z))
				PrintLine(File, "12")
				PrintLine(File, ConvStr(Tr(i).C.X))
				PrintLine(File, "22")
				PrintLine(File, ConvStr(Tr(i).C.Y))
				PrintLine(File, "32")
				PrintLine(File, ConvStr(Tr(i).C.z))
				' The fourth corner repeats A, so the four-corner SOLID closes as a triangle.
				PrintLine(File, "13")
				PrintLine(File, ConvStr(Tr(i).A.X))
				PrintLine(File, "23")
				PrintLine(File, ConvStr(Tr(i).A.Y))
				PrintLine(File, "33")
				PrintLine(File, ConvStr(Tr(i).A.z))
			Next
		Else
			' Any SaveMode other than 3 writes each triangle as three 3DFACE records, one per
			' edge, with X and Y only; corners 3 and 4 repeat corner 2, so each face is drawn as
			' its edge.
			For i = 1 To TriangleCount
				PrintLine(File, "0")
				PrintLine(File, "3DFACE")
				PrintLine(File, "8")
				PrintLine(File, "1")
				If NewColor <> -1 Then
					PrintLine(File, "62")
					PrintLine(File, CStr(NewColor))
				End If
				PrintLine(File, "10")
				PrintLine(File, ConvStr(Tr(i).A.X))
				PrintLine(File, "20")
				PrintLine(File, ConvStr(Tr(i).A.Y))
				PrintLine(File, "11")
				PrintLine(File, ConvStr(Tr(i).B.X))
				PrintLine(File, "21")
				PrintLine(File, ConvStr(Tr(i).B.Y))
				PrintLine(File, "12")
				PrintLine(File, ConvStr(Tr(i).B.X))
				PrintLine(File, "22")
				PrintLine(File, ConvStr(Tr(i).B.Y))
				PrintLine(File, "13")
				PrintLine(File, ConvStr(Tr(i).B.X))
				PrintLine(File, "23")
				PrintLine(File, ConvStr(Tr(i).B.Y))
				PrintLine(File, "0")
				PrintLine(File, "3DFACE")
				PrintLine(File, "8")
				PrintLine(File, "1")
				If NewColor <> -1 Then
					PrintLine(File, "62")
					PrintLine(File, CStr(NewColor))
				End If
				PrintLine(File, "10")
				PrintLine(File, ConvStr(Tr(i).B.X))
				PrintLine(File, "20")
				PrintLine(File, ConvStr(Tr(i).B.Y))
				PrintLine(File, "11")
				PrintLine(File, ConvStr(Tr(i).C.X))
				PrintLine(File, "21")
				PrintLine(File, ConvStr(Tr(i).C.Y))
				PrintLine(File, "12")
				PrintLine(File, ConvStr(Tr(i).C.X))
				PrintLine(File, "22")
				PrintLine(File, ConvStr(Tr(i).C.Y))
				PrintLine(File, "13")
				PrintLine(File, ConvStr(Tr(i).C.X))
				PrintLine(File, "23")
				PrintLine(File, ConvStr(Tr(i).C.Y))
				PrintLine(File, "0")
				PrintLine(File, "3DFACE")
				PrintLine(File, "8")
				PrintLine(File, "1")
				If NewColor <> -1 Then
					PrintLine(File, "62")
					PrintLine(File, CStr(NewColor))
				End If
				PrintLine(File, "10")
				PrintLine(File, ConvStr(Tr(i).C.X))
				PrintLine(File, "20")
				PrintLine(File, ConvStr(Tr(i).C.Y))
				PrintLine(File, "11")
				PrintLine(File, ConvStr(Tr(i).A.X))
				PrintLine(File, "21")
				PrintLine(File, ConvStr(Tr(i).A.Y))
				PrintLine(File, "12")
				PrintLine(File, ConvStr(Tr(i).A.X))
				PrintLine(File, "22")
				PrintLine(File, ConvStr(Tr(i).A.Y))
				PrintLine(File, "13")
				PrintLine(File, ConvStr(Tr(i).A.X))
				PrintLine(File, "23")
				PrintLine(File, ConvStr(Tr(i).A.Y))

			Next
		End If

		' The file is closed on both paths, so a later call with OpenMode 0 can reopen it to
		' append.
		If AddEOF = True Then
			AddEOFToDXF(File)
		End If
		FileClose(File)

	End Sub


	''' <summary>
	''' OpenForAppend adds the rows after existing content instead of replacing the file.
	''' </summary>
	Public Sub SaveToTXT(ByRef File As String, ByRef Scala As Double, Optional ByRef OpenForAppend As Boolean = False)

		Dim c3 As TerrModule.Coord

		Dim mTr(3) As TerrModule.Coord
		Dim j As Integer
		Dim vTr(4) As TerrModule.Coord
		Dim vTx(4) As TerrModule.Coord

		Dim TempBx As TerrModule.Box3D

		Dim i As Integer

		Dim nf As Integer

		' A zero scale would collapse every point onto the box centre and floor, so it is treated
		' as 1, which skips the scaling step in GoSub_SaveMesh3D.
		If Scala = 0 Then Scala = 1

		TerrModule.InitBox3D()

		nf = FreeFile()
		If OpenForAppend Then
			FileOpen(nf, File, OpenMode.Append)
		Else
			FileOpen(nf, File, OpenMode.Output)
		End If

		' Apart from Scala, these locals serve as working storage that GoSub_SaveMesh3D
		' overwrites.
		GoSub_SaveMesh3D(nf, c3, i, TempBx, mTr, j, vTr, vTx, Scala)

		FileClose(nf)

	End Sub

	''' <summary>
	''' Writes a header row, then one row per triangle: group, the three corners rounded to two
	''' decimals, three texture coordinate pairs rounded to four, and the colour, with WriteLine
	''' separating fields by commas.
	''' </summary>
	Private Sub GoSub_SaveMesh3D(ByRef nf As Integer, ByRef c3 As TerrModule.Coord, ByRef i As Integer, ByRef bt As TerrModule.Box3D, ByRef mTr() As TerrModule.Coord, ByRef j As Integer, ByRef vTr() As TerrModule.Coord, ByRef vTx() As TerrModule.Coord, ByRef scala As Double)

		' The first row holds FIRMA and the triangle count, which equals the number of rows that
		' follow.
		WriteLine(nf, FIRMA, TriangleCount)

		' c3 is the centre of the mesh box, the fixed point for scaling X and Y.
		c3.X = Bx.Min.X + (Bx.Max.X - Bx.Min.X) * 0.5
		c3.Y = Bx.Min.Y + (Bx.Max.Y - Bx.Min.Y) * 0.5
		c3.z = Bx.Min.z + (Bx.Max.z - Bx.Min.z) * 0.5

		For i = 1 To TriangleCount

			bt = TerrModule.InitBox3D()
			mTr(1) = Tr(i).A
			mTr(2) = Tr(i).B
			mTr(3) = Tr(i).C

			TerrModule.AssignBox3D(bt, mTr(1))
			TerrModule.AssignBox3D(bt, mTr(2))
			TerrModule.AssignBox3D(bt, mTr(3))
			For j = 1 To 3
				vTr(j) = mTr(j)
			Next

			' Repeating the first corner closes the ring that ComputeTextureCoordinate reads, with
			' 3 passed as the corner count.
			vTr(4) = mTr(1)

			' Texture coordinates are taken from the unscaled corners relative to the whole mesh
			' box Bx, so scaling changes the geometry but not the mapping.
			TerrModule.ComputeTextureCoordinate(vTr, 3, Bx, vTx)

			If scala <> 1 Then
				For j = 1 To 3
					' X and Y stretch about the box centre, Z about the box floor so the base
					' stays put: with scala 2, centre X 50 and floor 10, X 60 becomes 70 and z 15
					' becomes 20.
					mTr(j).X = (mTr(j).X - c3.X) * scala + c3.X
					mTr(j).Y = (mTr(j).Y - c3.Y) * scala + c3.Y
					mTr(j).z = (mTr(j).z - Bx.Min.z) * scala + Bx.Min.z
				Next
			End If

			WriteLine(nf, Tr(i).Group, Math.Round(mTr(1).X, 2), Math.Round(mTr(1).Y, 2), Math.Round(mTr(1).z, 2), Math.Round(mTr(2).X, 2), Math.Round(mTr(2).Y, 2), Math.Round(mTr(2).z, 2), Math.Round(mTr(3).X, 2),
					 Math.Round(mTr(3).Y, 2), Math.Round(mTr(3).z, 2), Math.Round(vTx(1).X, 4), Math.Round(vTx(1).Y, 4), Math.Round(vTx(2).X, 4), Math.Round(vTx(2).Y, 4), Math.Round(vTx(3).X, 4), Math.Round(vTx(3).Y, 4), Tr(i).Color)

		Next

	End Sub


	''' <summary>
	''' Samples the mesh height on a square grid of NumCells cells across, using BaseQuote for nodes
	''' outside every triangle, and returns the grid as quads.
	''' </summary>
	Public Function GetSquareQuadMesh(ByRef NumCells As Integer, ByRef BaseQuote As Double) As QuadMesh

		Dim InsideTriangles(3) As TerrModule.Triangolo

		Dim QuadMeshE As QuadMesh
		Dim qm As QuadMesh

		Dim RightTop As Integer
		Dim LeftTop As Integer
		Dim RightBottom As Integer
		Dim LeftBottom As Integer

		Dim ii As Integer
		Dim vTr(3) As Integer
		Dim j As Integer
		Dim x As Double
		Dim y As Double

		Dim A As Double
		Dim B As Double
		Dim C As Double
		Dim DeltaX As Double
		Dim DeltaY As Double
		Dim z As Double
		Dim TrianglesFound As Short

		Dim zA As Double
		Dim zB As Double
		Dim zC As Double
		Dim DxCell As Double
		Dim NumCol As Double
		Dim NumRows As Double
		Dim k As Integer
		Dim xyTr(3) As TerrModule.XY
		Dim vxyTr(4) As TerrModule.XY
		Dim ExtPonti As Boolean

		Dim Dmax As Double

		' This local Bx shadows the field, so the padding and squaring below work on it.
		Dim Bx As TerrModule.Box3D = Me.Bx
		Dim PointCount As Double
		Dim TerrainPt() As TerrModule.Coord
		Dim MidCell(3) As Integer

		qm = New QuadMesh
		qm.Model = Triangulator.cEnumModel.tdSquareQuadMesh

		' Each side is padded by a twentieth of its span, then the shorter side is lengthened to
		' match the longer: a 100 by 60 box becomes 110 by 66, then 110 by 110.
		DeltaX = (Bx.Max.X - Bx.Min.X) / 20
		DeltaY = (Bx.Max.Y - Bx.Min.Y) / 20

		Bx.Min.X = Bx.Min.X - DeltaX
		Bx.Max.X = Bx.Max.X + DeltaX
		Bx.Min.Y = Bx.Min.Y - DeltaY
		Bx.Max.Y = Bx.Max.Y + DeltaY

		A = Bx.Max.X - Bx.Min.X
		B = Bx.Max.Y - Bx.Min.Y
		Dmax = Math.Abs(A - B)

		If B > A Then
			Bx.Max.X = Bx.Max.X + Dmax
		Else
			Bx.Max.Y = Bx.Max.Y + Dmax
		End If

		' Int truncates only the span: with a 110 span and NumCells 10, DxCell is 11, NumCol is
		' Int(110/11)+1 = 11, and since the box is square NumRows is also 11, giving 121 points.
		DxCell = Int(Bx.Max.X - Bx.Min.X) / NumCells

		NumCol = Int((Bx.Max.X - Bx.Min.X) / DxCell) + 1
		NumRows = Int((Bx.Max.Y - Bx.Min.Y) / DxCell) + 1
		PointCount = NumCol * NumRows

		ReDim TerrainPt(PointCount)

		j = 0

		' Points are numbered from 1 in column order: each x column is walked from Max.Y downward,
		' so runs of points normally share one x.
		For x = Bx.Min.X To Bx.Max.X Step DxCell

			For y = Bx.Max.Y To Bx.Min.Y Step -DxCell
				j = j + 1
				' Floating-point stepping can yield an extra node; this guard keeps j within
				' TerrainPt.
				If j > PointCount Then Exit For
				ExtPonti = False

				For ii = 1 To TriangleCount
					' The first triangle accepted by both MinMax and Inside supplies the height
					' and ends the search.
					If TerrModule.MinMax(x, y, Tr(ii).A, Tr(ii).B, Tr(ii).C) Then
						xyTr(1).X = Tr(ii).A.X
						xyTr(1).Y = Tr(ii).A.Y
						zA = Tr(ii).A.z
						xyTr(2).X = Tr(ii).B.X
						xyTr(2).Y = Tr(ii).B.Y
						zB = Tr(ii).B.z

						xyTr(3).X = Tr(ii).C.X
						xyTr(3).Y = Tr(ii).C.Y
						zC = Tr(ii).C.z

						vxyTr(1) = xyTr(1)
						vxyTr(2) = xyTr(2)
						vxyTr(3) = xyTr(3)
						vxyTr(4) = xyTr(1)

						TerrModule.Inside(vxyTr, 4, x, y, TrianglesFound)

						If TrianglesFound > 1 Then
							' A, B and C form the cross product of (B−C) and (A−C), the plane's
							' normal; C is twice the signed plan area, so it is zero for a
							' triangle with no area in plan.
							A = ((xyTr(2).Y - xyTr(3).Y) * (zA - zC) - (zB - zC) * (xyTr(1).Y - xyTr(3).Y))
							B = (zB - zC) * (xyTr(1).X - xyTr(3).X) - (xyTr(2).X - xyTr(3).X) * (zA - zC)
							C = (xyTr(2).X - xyTr(3).X) * (xyTr(1).Y - xyTr(3).Y) - (xyTr(2).Y - xyTr(3).Y) * (xyTr(1).X - xyTr(3).X)
							' Solving the plane for z: for corners (0,0,10), (10,0,20), (0,10,10),
							' A is 100, B is 0, C is −100, and at (5,2) z = 10 − 500/(−100) = 15.
							z = zA - ((A * (x - xyTr(1).X) + B * (y - xyTr(1).Y)) / C)
							TerrainPt(j).X = x
							TerrainPt(j).Y = y
							TerrainPt(j).z = z
							ExtPonti = True
							Exit For
						End If
					End If
				Next

				' Nodes off the mesh sit at BaseQuote so the grid has no gaps.
				If ExtPonti = False Then
					TerrainPt(j).X = x
					TerrainPt(j).Y = y
					TerrainPt(j).z = BaseQuote
				End If
			Next

			If j > PointCount Then Exit For
		Next

		Dim NumberCells As Integer

		RightTop = 0
		LeftTop = 0
		RightBottom = 0
		LeftBottom = 0
		j = 0

		NumberCells = PointCount + 1
		' Each pass builds a cell from point RightTop, its successor, and the two points NumCol
		' further on; with NumCol 11 the first cell is points 1, 2, 13, 12, and for 121 points the
		' loop ends after the cell 109, 110, 121, 120.
		Do
			j = j + 1
			RightTop = RightTop + 1

			LeftTop = RightTop + 1
			RightBottom = RightTop + NumCol + 1
			LeftBottom = RightTop + NumCol

			' At the last point of each run the two successor indices are negated, so the test
			' below skips the cell that would join one run's end to the next run's start.
			If j = NumCol Then
				LeftBottom = LeftBottom * (-1)
				LeftTop = LeftTop * (-1)
				j = 0
			End If

			vTr(0) = RightTop
			vTr(1) = LeftTop
			vTr(2) = RightBottom
			vTr(3) = LeftBottom

			If vTr(0) >= 0 And vTr(1) >= 0 And vTr(2) >= 0 And vTr(3) >= 0 Then

				For k = 0 To 3
					MidCell(k) = Math.Abs(vTr(k))
				Next

				' Corners go to AddQuad in the order RightTop, LeftTop, RightBottom, LeftBottom.
				qm.AddQuad(TerrainPt(MidCell(0)).X, TerrainPt(MidCell(0)).Y, TerrainPt(MidCell(0)).z, TerrainPt(MidCell(1)).X, TerrainPt(MidCell(1)).Y, TerrainPt(MidCell(1)).z, TerrainPt(MidCell(2)).X, TerrainPt(MidCell(2)).Y, TerrainPt(MidCell(2)).z, TerrainPt(MidCell(3)).X, TerrainPt(MidCell(3)).Y, TerrainPt(MidCell(3)).z)

			End If

		Loop While RightBottom < PointCount

		QuadMeshE = qm
		qm = Nothing

		Return QuadMeshE

	End Function


End Class
