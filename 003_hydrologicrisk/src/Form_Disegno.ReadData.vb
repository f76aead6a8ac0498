' Loads a saved drawing file into the form's state by reading it sequentially in binary mode.
' First comes a counted list of key/value records, each applied to the matching display setting.
' After that come, in fixed order, the basin array, lock and section-type data, rainfall and
' rainfall-law arrays, a counted list of cObj_Class objects, the sub-basin inversion data, the
' TCEV array and the drawing extents. Because binary reads carry no markers, this order must match
' the order the file was written in. Once the file is closed, tools, properties and DTM extents
' are rebuilt from the loaded values.
Imports hydrologicrisk.Module_Pub
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Partial Friend Class Form_Disegno
  Inherits System.Windows.Forms.Form


  Public Sub Legge_Dati(ByRef NomeFile As String)

    Dim sObject As New cObj_Class
    Dim FileNum As Short
    Dim i As Integer

    ' The object collection is replaced before the file name is checked, so an empty name or a
    ' missing file still leaves the drawing with no objects.
    obj = New Collection
    Dim idd As Object
    Dim nBaciniTot As Short
    Dim nPluvieTot As Short


    ' Any failing read or conversion is skipped and execution moves to the next statement, so a
    ' damaged file can leave later fields holding old or partly read data.
    On Error Resume Next

    If Len(NomeFile) = 0 Then Exit Sub
    ' A missing file returns silently with no message.
    If FileExists(NomeFile) = 0 Then
      Exit Sub
    End If
    FileNum = FreeFile()
    FileOpen(FileNum, NomeFile, OpenMode.Binary, OpenAccess.Read)
    '----------------------------------------------------------------------------
    Dim nRec As Integer
    ' nRec is the number of key/value settings records that follow.
    FileGet(FileNum, nRec)
    For i = 1 To nRec
      Dim r As local_stream_type
      FileGet(FileNum, r)
      With My.Settings
        ' Keys that match no Case are ignored, so unknown settings in a file do not stop the load.
        Select Case r.key
          Case "BackColor" : Prop_BackColor = CInt(r.value)
          Case "SelColor" : Prop_SelColor = CInt(r.value)

          Case "ShowRuler" : Prop_ShowRuler = CBool(r.value)
          Case "DinInfo" : Prop_DinInfo = CBool(r.value)

          Case "Grip" : Prop_Grip = CDbl(r.value)

          Case "ScalaEnabled" : Prop_ScalaEnabled = CBool(r.value)
          Case "ScalaFont" : Prop_ScalaFont = CStr(r.value)
          Case "ScalaFontSize" : Prop_ScalaFontSize = CSng(r.value)
          Case "ScalaDecimali" : Prop_ScalaDecimali = CInt(r.value)
          Case "ScalaColor" : Prop_ScalaColor = CInt(r.value)
          Case "ScalaPasso" : Prop_ScalaPasso = CDbl(r.value)
          Case "ScalaPassoY" : Prop_ScalaPassoY = CDbl(r.value)

          Case "2DView" : Prop_2DView = CInt(r.value)
          Case "GridMode" : Prop_GridMode = CInt(r.value)

          Case "ShowLegenda" : Prop_ShowLegenda = CBool(r.value)
          Case "HeightLegenda" : Prop_HeightLegenda = CDbl(r.value)
          Case "LegTacche" : Prop_LegTacche = CInt(r.value)

          Case "dExtMinX" : dExt.Min.X = CDbl(r.value)
          Case "dExtMinY" : dExt.Min.Y = CDbl(r.value)
          Case "dExtMinZ" : dExt.Min.Z = CDbl(r.value)

          Case "dExtMaxX" : dExt.Max.X = CDbl(r.value)
          Case "dExtMaxY" : dExt.Max.Y = CDbl(r.value)
          Case "dExtMaxZ" : dExt.Max.Z = CDbl(r.value)

          Case "pntcolor" : Prop_pntcolor = CInt(r.value)
          Case "pntsymb" : Prop_pntsymb = CInt(r.value)
          Case "pntds" : Prop_pntds = CDbl(r.value)
          Case "pntfs" : Prop_pntfs = CSng(r.value)


          Case "ColorEdge" : Prop_ColorEdge = CInt(r.value)
          Case "ColorTri" : Prop_ColorTri = CInt(r.value)
          Case "TriPaint" : Prop_TriPaint = CInt(r.value)


          Case "SezTabClr" : Prop_SezTabClr = CInt(r.value)
          Case "SezSlopeClr" : Prop_SezSlopeClr = CInt(r.value)
          Case "SezVertClr" : Prop_SezVertClr = CInt(r.value)
          Case "SezFontClr" : Prop_SezFontClr = CInt(r.value)
          Case "SezFontSize" : Prop_SezFontSize = CDbl(r.value)
          Case "SezDimRow" : Prop_SezDimRow = CDbl(r.value)
          Case "SezScaleX" : Prop_SezScaleX = CDbl(r.value)
          Case "SezScaleY" : Prop_SezScaleY = CDbl(r.value)
          Case "SezBaseQ" : Prop_SezBaseQ = CDbl(r.value)

          Case "SezNome" : Prop_SezNome = CBool(r.value)
          Case "SezQuota" : Prop_SezQuota = CBool(r.value)
          Case "SezDistP" : Prop_SezDistP = CBool(r.value)
          Case "SezDistPr" : Prop_SezDistPr = CBool(r.value)

          Case "txtText" : Prop_txtText = CStr(r.value)
          Case "txtColor" : Prop_txtColor = CInt(r.value)
          Case "txtFont" : Prop_txtFont = CStr(r.value)



        End Select
      End With
    Next
    FileGet(FileNum, nBaciniTot)
    ' ReDim with the count gives indices 0 to count, so for a count of 3 the next FileGet reads 4
    ' elements; the same holds for the later arrays.
    ReDim Bacino(nBaciniTot)
    FileGet(FileNum, Bacino)
    FileGet(FileNum, DatiBloccati)
    FileGet(FileNum, TipologiaSezione)
    '-----
    FileGet(FileNum, nPluvieTot)
    ReDim DatiPluviometrici(nPluvieTot)
    FileGet(FileNum, DatiPluviometrici)
    ' nPluvieTot is reused as the element count for each following block.
    FileGet(FileNum, nPluvieTot)
    ReDim Legge_Pioggia(nPluvieTot)
    FileGet(FileNum, Legge_Pioggia)

    FileGet(FileNum, nPluvieTot)
    ' A count of 0 skips the loop and adds no objects.
    For idd = 1 To nPluvieTot
      sObject = New cObj_Class
      ' The object reads from the same open file number, so it continues from the current position
      ' and the reads after the loop start wherever it stops.
      sObject.LoadFromBinary(NomeFile, FileNum)
      obj.Add(sObject)
    Next

    FileGet(FileNum, InversioneSottoBacini)
    '---------------------------------------------------------
    'NUOVO TCEV
    FileGet(FileNum, nPluvieTot)
    ReDim TcevNew(nPluvieTot)
    FileGet(FileNum, TcevNew)

    ' The whole dExt structure is read here, so on success it replaces the values set from the
    ' dExt keys above.
    FileGet(FileNum, dExt)
    FileClose(FileNum)
    ' A read or conversion that failed above is reported; what was read stays loaded.
    If Err.Number <> 0 Then MsgBox(Lr(50403) + vbNewLine & Lr(50429) & Str(Err.Number) + vbCrLf & Err.Description, MsgBoxStyle.Critical, Lr(50404))


    ' These calls run after the file is closed, even when an error was reported, and use whatever
    ' values were loaded.
    Init_Tools()

    Prop_Refresh()
    SetupDTMExtents()

  End Sub

End Class
