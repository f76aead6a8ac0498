' Runs the drawing form's view and file commands: a hint for the grid row under the mouse, section
' header rows, the CAD window for plan or elevation views, and loading and saving of project and
' point files. Opening a project goes through Apri, which settles unsaved changes before
' AzzeraDisegno clears the drawing and aprifile reads the file with Legge_Dati. aprifile then
' sizes the view through SetupDTMExtents, redraws and refreshes the file lists. Saving under a new
' name goes Salva_Nome, then GetFileName, then Scrive_Dati. The commands share the form-level
' NomeFile, Da_Salvare and IsLoading values and the first basin record Bacino(1), whose coordinate
' arrays and secondary stream list several of them read and rewrite.
Imports Geostru.xDirectCad.GeoStruCad

Partial Class Form_Disegno
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Flex1_MouseEnterCell"
    ''' <summary>
    ''' Picks a localized hint from the grid row under the pointer and puts it in L_PropInfo. Rows
    ''' with no case clear the label with an empty string: row 6, rows 19 to 28, rows 30 and 34, and
    ''' every row past 47. Rows 9 and 29 make the same call, so they show the same text.
    ''' </summary>
    Private Sub Flex1_MouseEnterCell(ByVal sender As Object, ByVal e As C1.Win.FlexGrid.RowColEventArgs) Handles Flex1.MouseEnterCell
        Dim key As String
        Select Case e.Row
#Region "Portata di dimensionamento"
            Case 1
                key = Lr(50663, "key_241")

            Case 2
                key = Lr(50665, "key_243")

            Case 3
                key = Lr(50667, "key_245")

            Case 4
                key = Lr(50669, "key_247")

            Case 5
                key = Lr(50671, "key_249")
#End Region
#Region "Tracciamento"
            Case 7
                key = Lr(50674, "key_252")
            Case 8
                key = Lr(50675, "key_253")

            Case 9
                key = Lr(50677, "key_255")

            Case 10
                key = Lr(50679, "key_257")

            Case 11
                key = Lr(50681, "key_259")
#End Region
#Region "Fenomeno Piena"
            Case 12
                key = Lr(50683, "key_261")

            Case 13
                key = Lr(50685, "key_263")

            Case 14
                key = Lr(50687, "key_265")

            Case 15
                key = Lr(50689, "key_267")

            Case 16
                key = Lr(50691, "key_269")

            Case 17
                key = Lr(50694, "key_272")

            Case 18
                key = Lr(50697, "key_275")
#End Region
#Region "Inizializzazione Triangolo"
            Case 29
                key = Lr(50677, "key_255")

#End Region
#Region "Analisi Asta Principale"

            Case 31
                key = Lr(50713, "key_622")

            Case 32
                key = Lr(50715, "key_1370")

            Case 33
                key = Lr(50723, "key_1372")

            Case 35
                key = Lr(50731, "key_1370")
            Case 36
                key = Lr(50733, "key_1372")
            Case 37
                key = Lr(50735, "key_1374")
            Case 38
                key = Lr(50737, "key_1376")
            Case 39
                key = Lr(50739, "key_1378")
            Case 40
                key = Lr(50741, "key_1380")
            Case 41
                key = Lr(50743, "key_1382")
            Case 42
                key = Lr(50745, "key_1400")
            Case 43
                key = Lr(50747, "key_1402")
            Case 44
                key = Lr(50749, "key_1404")
            Case 45
                key = Lr(50751, "key_1406")
            Case 46
                key = Lr(50753, "key_1408")
            Case 47
                key = Lr(50755, "key_1410")
            Case Else
                key = ""
#End Region
        End Select
        Dim pos As Point = Flex1.PointToClient(MousePosition)
        L_PropInfo.Text = key
    End Sub
#End Region

#Region "CreaHeaderSezione"
    ''' <summary>
    ''' Copies the column 0 text into column 1 so both cells hold equal content and can span as one
    ''' cell once the row allows merging. The row is then shaded light gray, set in bold on column
    ''' 0, locked against editing and centered.
    ''' </summary>
    Private Sub CreaHeaderSezione(ByVal f As C1.Win.FlexGrid.C1FlexGrid, ByVal row As Integer)
        Dim mColor As System.Drawing.Color = System.Drawing.Color.LightGray

        f.Item(row, 1) = f.Item(row, 0)


        DirectCast(f.Rows.Item(row), C1.Win.FlexGrid.RowCol).AllowMerging = True
        Flex_AssegnaColore(f, row, 0, mColor)

        Flex_Grassetto(f, row, 0, True)
        DirectCast(f.Rows.Item(row), C1.Win.FlexGrid.RowCol).AllowEditing = False
        DirectCast(f.Rows.Item(row), C1.Win.FlexGrid.RowCol).TextAlign = C1.Win.FlexGrid.TextAlignEnum.CenterTop
    End Sub
#End Region


#Region "Set2DView"
    ''' <summary>
    ''' axe picks the projection plane from the extents dExt: 0 gives X–Y, 1 gives X–Z and 2 gives
    ''' Y–Z. Any other value leaves the box window as it was and only reapplies the viewport.
    ''' </summary>
    Public Sub Set2DView(ByRef axe As Integer)

        Select Case axe
            Case 0
                CAD.SetBoxWindow(dExt.Min.x, dExt.Min.Y, dExt.Max.x, dExt.Max.Y)
            Case 1
                CAD.SetBoxWindow(dExt.Min.x, dExt.Min.z, dExt.Max.x, dExt.Max.z)
            Case 2
                CAD.SetBoxWindow(dExt.Min.Y, dExt.Min.z, dExt.Max.Y, dExt.Max.z)
        End Select

        CAD.SetViewPort()
    End Sub
#End Region

#Region "SetupDTMExtents"
    Public Sub SetupDTMExtents()
        Dim isLoading_bak As Boolean
        ' IsLoading is saved and restored rather than cleared, so a caller that is already
        ' loading, such as aprifile, keeps its flag set.
        isLoading_bak = IsLoading
        IsLoading = True
        ' This margin is added on every side of the extents; at zero the window matches dExt
        ' exactly.
        Dim extension_3dface As Double = 0
        CAD.SetBoxWindow(dExt.Min.x - extension_3dface, dExt.Min.Y - extension_3dface, dExt.Max.x + extension_3dface, dExt.Max.Y + extension_3dface)
        ' The viewport box is inset by 5 from each edge of the client rectangle; a 400×300 area
        ' gives the box (5,5)-(395,295).
        CAD.SetBoxViewPort(5, 5, P.ClientRectangle.Width - 5, P.ClientRectangle.Height - 5)
        CAD.SetViewPort()


        CAD.Zoom(DirectCAD.CmdViewing.AllViewing)
        IsLoading = isLoading_bak
    End Sub
#End Region

#Region "SetCursor"
    Public Sub SetCursor(ByRef idx As Integer)
    End Sub
#End Region

#Region "ZoomTutto"
    Public Sub ZoomTutto()
        P.ZoomAll()
    End Sub
#End Region

#Region "SetZoomWin"
    ''' <summary>
    ''' Converts both screen-pixel corners to drawing coordinates before setting the view, then
    ''' reapplies the viewport and redraws.
    ''' </summary>
    Public Sub SetZoomWin(ByRef x1 As Single, ByRef y1 As Single, ByRef x As Single, ByRef Y As Single)
        Dim pt1 As Coord
        pt1.x = CAD.xPixToPt(x1)
        pt1.Y = CAD.yPixToPt(y1)
        Dim pt2 As Coord
        pt2.x = CAD.xPixToPt(x)
        pt2.Y = CAD.yPixToPt(Y)
        CAD.SetView(pt1.x, pt1.Y, pt2.x, pt2.Y)
        CAD.SetViewPort()
        Redraw1()
    End Sub
#End Region


#Region "Mnu_EsclusionePunti"
    ''' <summary>
    ''' Asks for a point-selection step, prefilled with the stored setting (default 1). An empty
    ''' answer cancels. Val turns text such as "abc" into 0, which is raised to 1, and "2.7" rounds
    ''' to 3 as a Short. A number outside the Short range raises an error that On Error Resume Next
    ''' skips, so pass keeps its prefilled value.
    ''' </summary>
    Public Sub Mnu_EsclusionePunti()
        On Error Resume Next
        Dim writing = New String(4) {}
        writing(0) = Lr(50477, "")
        writing(1) = "inserire il passo*:"
        writing(2) = Lr(50478, "key_158")
        writing(3) = "il passo definisce la frequenza di selezione dei punti"
        writing(4) = Lr(50479, "")

        ' The five parts are joined with no separators, so any spacing must already be in the
        ' parts.
        Dim wr = writing(0) + writing(1) + writing(2) + writing(3) + writing(4)

        Dim pass As Short = CType(GetSetting("Geoframe", "EsclusionePunti", "Passo", 1), Short)
        Dim risposta As String = InputBox(wr, My.Application.Info.Title, pass)
        If risposta = "" Then Exit Sub
        pass = CType(Val(risposta), Short)
        If pass <= 0 Then
            pass = 1
        End If
        SaveSetting("Geoframe", "EsclusionePunti", "Passo", pass)
    End Sub
#End Region

#Region "Info_S"
    Public Sub Info_S()
        Dim key, DescType, NameTitle As String
        NameTitle = My.Application.Info.Title & " Versione " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & Chr(32)

        key = Lr(50410, "key_647")

        Dim title As String = key & Chr(32) & UCase(My.Application.Info.CompanyName)

        DescType = My.Application.Info.Description

        MsgBox(title & vbCrLf + DescType + vbCrLf + "http://www.dormeto.it", MsgBoxStyle.Information, NameTitle)
    End Sub
#End Region

#Region "Export_BMP"
    Public Sub Export_BMP()
        EsportaCanvasImage(P, "", Nothing)
    End Sub
#End Region


#Region "Mnu_FilePunti"
    ''' <summary>
    ''' a selects the direction: "Save" writes, "Load" reads, and any other value does nothing. The
    ''' file is binary, in this order: the upper bound of VQCoord, that array, the upper bound of
    ''' Mcoord, then that array.
    ''' </summary>
    Public Sub Mnu_FilePunti(ByRef a As String)
        Dim FName As String
        Dim use As Integer
        Dim Bpin1 As Object
        Dim Bpin2 As Object
        Dim VertiMaxMorf() As Coord
        Dim SezThalweg() As Coord

        If a = "Save" Then
            Using o As New SaveFileDialog()
                o.Filter = Lr(50480, "key_767") & "   (*..inc)|*.txt"
                o.FileName = Lr(50481, "key_1412")

                ' Snapshots of the basin arrays are taken first; these copies, not Bacino(1)
                ' itself, are what gets written.
                CopyArrayNET(Bacino(1).VQCoord, VertiMaxMorf)
                CopyArrayNET(Bacino(1).Mcoord, SezThalweg)
                If o.ShowDialog() <> DialogResult.OK Then Exit Sub
                FName = o.FileName
                If Len(FName) = 0 Then Exit Sub
                use = 1
                ' The file number held in use is 1, the same literal the FilePutObject and
                ' FileClose calls use, so every call works on this open file.
                FileOpen(use, FName, OpenMode.Binary, OpenAccess.Write)
                Bpin1 = UBound(VertiMaxMorf)
                Bpin2 = UBound(SezThalweg)
                FilePutObject(1, Bpin1)
                FilePut(use, VertiMaxMorf)
                FilePutObject(1, Bpin2)
                FilePut(use, SezThalweg)
                FileClose(1)
            End Using

        ElseIf a = "Load" Then
            Using o As New OpenFileDialog()
                ' If the dialog is cancelled, FileName stays empty and the length check below
                ' exits.
                o.ShowDialog()
                FName = o.FileName
                If Len(FName) = 0 Then Exit Sub
                use = 1
                FileOpen(use, FName, OpenMode.Binary, OpenAccess.Read)
                Try
                    FileGetObject(1, Bpin1)
                    ' The array is sized from the stored upper bound, so a stored 10 gives eleven
                    ' elements, indices 0 to 10, matching what Save wrote.
                    ReDim VertiMaxMorf(Bpin1)
                    FileGet(use, VertiMaxMorf)
                    FileGetObject(1, Bpin2)
                    ReDim SezThalweg(Bpin2)
                    FileGet(use, SezThalweg)
                Finally
                    ' The file is closed even if a read fails, and a failed read skips the copies
                    ' below, so the basin arrays change only after all four reads succeed.
                    FileClose(1)
                End Try
                CopyArrayNET(VertiMaxMorf, Bacino(1).VQCoord)
                CopyArrayNET(SezThalweg, Bacino(1).Mcoord)
            End Using

        End If
    End Sub
#End Region

#Region "Mnu_NrAstesecondarie"
    ''' <summary>
    ''' Asks for a new upper bound of AsteSecondarieCoord, then resizes it with its existing entries
    ''' kept. Entries added past the old bound get a one-element Mcoord. The vertex combo is then
    ''' rebuilt with two fixed items plus one per stream 1..numSec. For example, going from bound 2
    ''' to 4 sets up entries 3 and 4, fills the combo with 6 items and selects index 2, the first
    ''' stream.
    ''' </summary>
    Public Sub Mnu_NrAstesecondarie()
        On Error GoTo LblErr
        Dim intSecNum As Short
        Dim i As Short
        Dim c As C1.Win.Ribbon.RibbonComboBox
        Dim wr As String

        intSecNum = UBound(Bacino(1).AsteSecondarieCoord)

        Dim Key = Lr(50482, "key_769")
        Key &= ""
        wr = Key + CStr(intSecNum) + vbCrLf + Lr(50483, "key_1414")
        wr = wr + Lr(50484, "key_1416")

        ' The selected secondary stream index goes back to 0 whatever the answer turns out to be.
        IndiceAstaSecondaria = 0


        Dim numSec As Short = -1
        ' A cancelled or non-numeric answer fails the Short conversion. LblErr shows a message and
        ' resumes after this line with numSec still -1, so nothing is resized or rebuilt.
        numSec = CType(InputBox(wr, My.Application.Info.Title, intSecNum + 1), Short)


        c = MDIForm1.ComboVertici
        If numSec >= 0 Then
            ReDim Preserve Bacino(1).AsteSecondarieCoord(numSec)
            If numSec > intSecNum Then
                ' Only entries above the old bound are set up; a smaller answer drops the trailing
                ' entries through ReDim Preserve.
                For i = intSecNum + 1 To numSec
                    ReDim Preserve Bacino(1).AsteSecondarieCoord(i).Mcoord(0)
                Next i
            End If

            c.Items.Clear()
            c.Items.Add(Lr(21000, "key_1270"))
            c.Items.Add(Lr(21010, "key_1272"))
            For i = 1 To numSec
                c.Items.Add(Lr(50485, "key_775") + CStr(i))
            Next i
            If numSec > 0 Then
                c.SelectedIndex = 2
            Else
                c.SelectedIndex = 0
            End If
            Redraw1()
        End If
        c = Nothing
        Exit Sub

LblErr:
        Key = Lr(50391, "key_583")
        MsgBox(Key, MsgBoxStyle.Information, Nothing)
        Resume Next
    End Sub
#End Region


#Region "Mnu_deleteRaster"
    Public Sub Mnu_deleteRaster()
        Raster_Renamed.File = ""
        ' The raster lives in the drawing objects as the images InsertImg adds.
        For i As Integer = obj.Count To 1 Step -1
            If TypeOf obj(i) Is cObj_Class AndAlso obj(i).ClassType = "cImg" Then obj.Remove(i)
        Next
        Redraw1()
    End Sub
#End Region

#Region "Mnu_ImportRaster"
    Public Sub Mnu_ImportRaster()
        Dim key As String
        key = Lr(50392, "key_585")
        MsgBox(key, MsgBoxStyle.Information, Nothing)
    End Sub
#End Region

#Region "Apri"
    ''' <summary>
    ''' When changes are pending, Yes saves them. If the current name is still the Temp.Gfp in the
    ''' application folder, Salva_Nome asks for a name, and an unchanged name means that dialog was
    ''' cancelled, so opening stops. No discards the changes and Cancel stops.
    ''' </summary>
    Public Sub Apri(Optional ByVal fileName As String = Nothing, Optional ByVal cartPrincipale As Boolean = False)
        Dim Ans As Short
        If Da_Salvare Then
            Ans = MsgBox(Lr(50393, "key_587") + vbCrLf + vbCrLf + "Salvare su file?" + vbCrLf + NomeFile + vbCrLf, MsgBoxStyle.YesNoCancel, My.Application.Info.Title)
            If Ans = MsgBoxResult.Yes Then
                If NomeFile = My.Application.Info.DirectoryPath & "\Temp.Gfp" Then
                    Salva_Nome()
                    If NomeFile = My.Application.Info.DirectoryPath & "\Temp.Gfp" Then Exit Sub
                Else
                    Scrive_Dati(NomeFile)
                End If
                Da_Salvare = False
            ElseIf Ans = MsgBoxResult.No Then
                Da_Salvare = False
            ElseIf Ans = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        ' Da_Salvare is false here after Yes or No, or when nothing was pending, so only those
        ' paths clear the drawing and open a file.
        If Not Da_Salvare Then
            AzzeraDisegno(True)
            aprifile(fileName, cartPrincipale)
        End If
        MDIForm1.AggiungiRecente(NomeFile)
    End Sub

#End Region

#Region "aprifile"
    ''' <summary>
    ''' An empty or Nothing fileName shows an open dialog, starting in the startup folder when
    ''' cartPrincipale is set. Any other value is used as the path directly. On Error Resume Next
    ''' lets a failing step fall through to the next one.
    ''' </summary>
    Public Sub aprifile(fileName As String, Optional cartPrincipale As Boolean = False)
        On Error Resume Next
        If String.IsNullOrEmpty(fileName) Then
            Using o As New OpenFileDialog()
                With o
                    .Title = Lr(1020, "key_672")
                    .Filter = My.Application.Info.Title & "(*.Gfp)|*.Gfp"
                    .FileName = ""
                    If cartPrincipale Then
                        .InitialDirectory = Application.StartupPath
                    End If

                    If .ShowDialog() <> DialogResult.OK Then
                        Exit Sub
                    End If
                    NomeFile = .FileName
                End With
            End Using
        Else
            NomeFile = fileName
        End If
        ' NomeFile has already been replaced at this point, even when the file turns out not to
        ' exist.
        If Not IO.File.Exists(NomeFile) Then Exit Sub
        If Len(NomeFile) = 0 Then Exit Sub
        Legge_Dati(NomeFile)
        Finestra_Onda_Piena = False

        ' IsLoading stays true while the extents, redraw and zoom run, and is cleared only after
        ' all three.
        IsLoading = True
        SetupDTMExtents()
        Redraw1()
        ZoomTutto()
        IsLoading = False
        ' Items 0 to Count-1 are removed, which empties the whole list before Put_FileTemp refills
        ' it.
        DeleteFileListBox(MDIForm1.File1, 0, MDIForm1.File1.Items.Count - 1)
        Put_FileTemp(MDIForm1.File1)
        MDIForm1.AggiungiRecente(NomeFile)
        Application.DoEvents()
    End Sub
#End Region


#Region "Salva_Nome"
    ''' <summary>
    ''' The current NomeFile is offered as the initial name. On cancel NomeFile is left unchanged,
    ''' which Apri checks to tell a cancelled save. Otherwise the data is written, the path is
    ''' stored in the user settings and becomes the current name.
    ''' </summary>
    Public Sub Salva_Nome()
        Dim Nome, filename As String
        filename = NomeFile
        Nome = GetFileName(filename)
        NomeFile = filename
        Application.DoEvents()
        If Nome = "" Then Exit Sub
        Scrive_Dati(Nome)
        SaveSetting("Geoframe", "DefaultDir", "Name", Nome)
        NomeFile = Nome
        MDIForm1.AggiungiRecente(NomeFile)
    End Sub
#End Region


#Region "GetFileName"
    ''' <summary>
    ''' Returns the chosen path, or "" when the dialog is not confirmed. The overwrite prompt asks
    ''' before an existing file is replaced.
    ''' </summary>
    Public Function GetFileName(ByRef FileName As String) As String
        Using file = New SaveFileDialog()
            file.OverwritePrompt = True
            file.Filter = My.Application.Info.Title & "(*.Gfp)|*.Gfp"
            file.FileName = FileName
            file.Title = Lr(1030, "key_688")
            Dim result As DialogResult = file.ShowDialog()
            Application.DoEvents()
            If result = DialogResult.OK Then
                Return file.FileName
            Else
                Return ""
            End If

        End Using
    End Function
#End Region


#Region "CaricaListViewSezioni"

    ''' <summary>
    ''' t picks the Qverifica entry checked in each closing section; sections 1 through the upper
    ''' bound are listed, and index 0 is skipped. An exact "OK" gets the "VERDE" image and "OK con
    ''' riserva" gets "GIALLO". Any other text, including an empty one, gets "ROSSO".
    ''' </summary>
    Public Sub CaricaListViewSezioni(ByRef t As Short)
        Dim i As Short

        ListViewSezioni.GridLines = True
        ListViewSezioni.Items.Clear()
        For i = 1 To UBound(Bacino(1).SezioniChiusura)
            Select Case Bacino(1).SezioniChiusura(i).Sezione.Qverifica(t).Verifica
                Case "OK"
                    ListViewSezioni.Items.Add(Bacino(1).SezioniChiusura(i).Nome, "VERDE")
                Case "OK con riserva"
                    ListViewSezioni.Items.Add(Bacino(1).SezioniChiusura(i).Nome, "GIALLO")
                Case Else
                    ListViewSezioni.Items.Add(Bacino(1).SezioniChiusura(i).Nome, "ROSSO")
            End Select
        Next i

    End Sub
#End Region

End Class
