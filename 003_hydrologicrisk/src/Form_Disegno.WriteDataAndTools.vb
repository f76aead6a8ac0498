' Saves the drawing's display settings and the basin, rainfall and drawing-object data to a binary
' file, keeps a numbered series of backup files in TempDir for stepping back and forward, refills
' the ribbon combo boxes from the first basin, and creates and draws text and picture objects.
' Put_FileTemp writes each backup through Scrive_Dati, and Get_FileTemp picks a backup by position
' and passes its path to Legge_Dati. The backup position is shared between IndexFile and
' File1.Tag, and both must be updated together. Bacino, obj and dExt are the shared data that the
' writer, the point generator and the drawing code all use.
Imports hydrologicrisk.Module_LP
Imports Geostru.Terrain
Imports Geostru.xDirectCad.enums
Imports Geostru.xDirectCad.enums.GCad
Imports Geostru.Muskingum
Imports Geostru.xDirectCad
Imports Geostru.Report
Imports Geostru.TCEV
Imports System.Net.Mail
Imports hydrologicrisk.Utility
Imports Geostru.Models

Partial Friend Class Form_Disegno
    Inherits System.Windows.Forms.Form

#Region "FORM CAD"
    ''' <summary>
    ''' Writes everything to one open binary handle in a fixed order: a leading integer, key/value
    ''' pairs for each setting, then each array preceded by its upper bound, the object count
    ''' followed by each object's own Save, and finally the flags, the TcevNew array and the full
    ''' extents. Anything that reads this file must consume the values in exactly this order. An
    ''' empty name returns before any file is opened.
    ''' </summary>
    Public Sub Scrive_Dati(ByRef NomeFile As String)
        Dim I As Short, K As Short, NumFile As Short
        Dim arg As local_stream_type
        Dim intTmp As Integer
        If NomeFile = "" Then Exit Sub
        NumFile = FreeFile()
        FileOpen(NumFile, NomeFile, OpenMode.Binary, OpenAccess.Write)
        ' The leading integer 46 is written before any key/value pair, so a reader must take it
        ' first.
        intTmp = 46
        FilePut(NumFile, intTmp)
        ' The single arg structure is reused for every pair: its key is replaced by an aq.getCell
        ' lookup and its value by the current property, and then the whole structure is written.
        arg.key = aq.getCell(96039)
        arg.value = Module_Properties.Prop_BackColor
        FilePut(NumFile, arg)
        arg.key = aq.getCell(96051)
        arg.value = Module_Properties.Prop_SelColor
        FilePut(NumFile, arg)
        arg.key = aq.getCell(96060)
        arg.value = Module_Properties.Prop_ShowRuler
        FilePut(NumFile, arg)
        arg.key = aq.getCell(96070)
        arg.value = Module_Properties.Prop_DinInfo
        FilePut(NumFile, arg)
        arg.key = aq.getCell(96122)
        arg.value = Module_Properties.Prop_Grip
        FilePut(NumFile, arg)
        arg.key = aq.getCell(96127)
        arg.value = Module_Properties.Prop_ScalaEnabled
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95923)
        arg.value = Module_Properties.Prop_ScalaFont
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95686)
        arg.value = Module_Properties.Prop_ScalaFontSize
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95704)
        arg.value = Module_Properties.Prop_ScalaDecimali
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95718)
        arg.value = Module_Properties.Prop_ScalaColor
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95729)
        arg.value = Module_Properties.Prop_ScalaPasso
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95740)
        arg.value = Module_Properties.Prop_ScalaPassoY
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95496)
        arg.value = Module_Properties.Prop_2DView
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95503)
        arg.value = Module_Properties.Prop_GridMode
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95512)
        arg.value = Module_Properties.Prop_ShowLegenda
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95524)
        arg.value = Module_Properties.Prop_HeightLegenda
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95538)
        arg.value = Module_Properties.Prop_LegTacche
        FilePut(NumFile, arg)
        '* Salvo UCS
        arg.key = aq.getCell(95548)
        ' The six extent coordinates (minimum and maximum x, y and z) are stored as separate pairs
        ' here, and dExt is also written whole at the end of the file.
        arg.value = dExt.Min.x
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95553)
        arg.value = dExt.Min.Y
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95558)
        arg.value = dExt.Min.z
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95563)
        arg.value = dExt.Max.x
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95568)
        arg.value = dExt.Max.Y
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95573)
        arg.value = dExt.Max.z
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95578)
        arg.value = Module_Properties.Prop_pntcolor
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95609)
        arg.value = Module_Properties.Prop_pntsymb
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95361)
        arg.value = Module_Properties.Prop_pntds
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95374)
        arg.value = Module_Properties.Prop_pntfs
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95249)
        arg.value = Module_Properties.Prop_ColorEdge
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95264)
        arg.value = Module_Properties.Prop_ColorTri
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95273)
        arg.value = Module_Properties.Prop_TriPaint
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95282)
        arg.value = Module_Properties.Prop_SezTabClr
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95292)
        arg.value = Module_Properties.Prop_SezSlopeClr
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95304)
        arg.value = Module_Properties.Prop_SezVertClr
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95315)
        arg.value = Module_Properties.Prop_SezFontClr
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95328)
        arg.value = Module_Properties.Prop_SezFontSize
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95207)
        arg.value = Module_Properties.Prop_SezDimRow
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95219)
        arg.value = Module_Properties.Prop_SezScaleX
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95231)
        arg.value = Module_Properties.Prop_SezScaleY
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95017)
        arg.value = Module_Properties.Prop_SezBaseQ
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95054)
        arg.value = Module_Properties.Prop_SezNome
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95082)
        arg.value = Module_Properties.Prop_SezQuota
        FilePut(NumFile, arg)
        arg.key = aq.getCell(95096)
        arg.value = Module_Properties.Prop_SezDistP
        FilePut(NumFile, arg)
        arg.key = aq.getCell(94396)
        arg.value = Module_Properties.Prop_SezDistPr
        FilePut(NumFile, arg)
        arg.key = aq.getCell(94406)
        arg.value = Module_Properties.Prop_txtText
        FilePut(NumFile, arg)
        arg.key = aq.getCell(94416)
        arg.value = Module_Properties.Prop_txtColor
        FilePut(NumFile, arg)
        arg.key = aq.getCell(94451)
        arg.value = Module_Properties.Prop_txtFont
        FilePut(NumFile, arg)
        ' Each upper bound is written just before its array so that a reader can size the array
        ' before reading it back.
        I = UBound(Bacino)
        FilePut(NumFile, I)
        FilePut(NumFile, Bacino)
        FilePut(NumFile, DatiBloccati)
        FilePut(NumFile, TipologiaSezione)
        K = UBound(DatiPluviometrici)
        FilePut(NumFile, K)
        FilePut(NumFile, DatiPluviometrici)
        K = UBound(Legge_Pioggia)
        FilePut(NumFile, K)
        FilePut(NumFile, Legge_Pioggia)
        ' Objects are counted and then saved one by one from item 1 to K, each writing itself to
        ' the same open handle, so the count tells a reader how many saved objects follow.
        K = obj.Count
        FilePut(NumFile, K)
        For I = 1 To K
            obj.Item(I).Save(NomeFile, NumFile)
        Next I
        FilePut(NumFile, InversioneSottoBacini)
        K = UBound(TcevNew)
        FilePut(NumFile, K)
        FilePut(NumFile, TcevNew)
        FilePut(NumFile, dExt)
        FileClose(NumFile)
    End Sub
    ''' <summary>
    ''' Errors are ignored throughout, so a failed delete or write does not stop the index updates
    ''' at the end.
    ''' </summary>
    Public Sub Put_FileTemp(ByRef File1 As FileListBox)
        On Error Resume Next
        Dim NomeFile As String
        ' When more than 20 backups are listed, all of them are deleted and the numbering starts
        ' again from 01.
        If File1.Items.Count > 20 Then
            DeleteFileListBox(File1, 0, File1.Items.Count - 1)
        End If
        ' After stepping back, IndexFile marks the current position, so the backups from that
        ' position to the end are deleted. Saving a new state therefore discards the steps that
        ' could have been redone.
        If IndexFile > 0 Then
            DeleteFileListBox(File1, IndexFile, File1.Items.Count - 1)
        End If
        ' The number is the count plus one, padded to two digits below 10. For example, a count of
        ' 3 gives BackUp04.Bak and a count of 12 gives BackUp13.Bak.
        If File1.Items.Count < 9 Then
            NomeFile = TempDir & "\BackUp0" & Val(File1.Items.Count) + 1 & ".Bak"
        Else
            NomeFile = TempDir & "\BackUp" & Val(File1.Items.Count) + 1 & ".Bak"
        End If
        Scrive_Dati(NomeFile)
        ' After the refresh the new file is in the list. Tag is set to the position before it and
        ' IndexFile to the list length; for example, with three backups Tag is 2 and IndexFile is
        ' 3.
        File1.Refresh()
        File1.Tag = File1.Items.Count - 1
        IndexFile = File1.Items.Count
    End Sub
    ''' <summary>
    ''' "COM" steps back using File1.Tag and "REDO" steps forward using IndexFile. Either way, ct
    ''' ends up as a 1-based position and file ct-1 is loaded. Any other command leaves ct at 0 and
    ''' returns at the range check.
    ''' </summary>
    Public Sub Get_FileTemp(ByRef File1 As FileListBox, ByRef COM As String)
        On Error Resume Next
        Dim NomeFile As String
        Dim ct As Integer
        Dim Path As String
        Path = TempDir
        If COM = "COM" Then
            ' Stepping back from Tag 2 loads item 1 and leaves IndexFile 2 and Tag 1; the next
            ' step loads item 0. Because ct is clamped to 1, further steps keep reloading item 0.
            ct = File1.Tag
            If ct < 1 Then ct = 1
            IndexFile = ct
            File1.Tag = ct - 1
            '*******************************UNDO
        ElseIf COM = "REDO" Then
            ' IndexFile is clamped to the last position before it is advanced, so a redo at the
            ' end of the list reloads the last backup. For example, with IndexFile 1 and three
            ' files, item 1 is loaded and IndexFile becomes 2.
            If IndexFile >= File1.Items.Count Then
                IndexFile = File1.Items.Count - 1
            End If
            ct = IndexFile + 1
            IndexFile = ct
            File1.Tag = IndexFile - 1
        End If
        If ct <= 0 Or ct > File1.Items.Count Then Exit Sub
        NomeFile = Path & File1.Items(ct - 1)
        Legge_Dati(NomeFile)
        File1.Refresh()
        ' The current position is shown in the main form's text box after loading.
        MDIForm1.Text1.Text = IndexFile
    End Sub
    ''' <summary>
    ''' Deletes every listed file from K1 to K2 that exists, pumping window messages between
    ''' deletes, and rescans the directory at the end. Errors are ignored.
    ''' </summary>
    Public Sub DeleteFileListBox(ByRef File1 As FileListBox, ByRef K1 As Short, ByRef K2 As Short)
        On Error Resume Next
        Dim I As Short, NameFile As String
        Dim Path As String
        Path = TempDir
        For I = K1 To K2
            System.Windows.Forms.Application.DoEvents()
            NameFile = Path & File1.Items(I)
            If FileExists(NameFile) Then Kill(Path & File1.Items(I))
        Next
        File1.Refresh()
    End Sub
    Private Sub PuntiRandom()
        Dim I As Integer, NumPunti As Integer
        Dim x1 As Double, y1 As Double, z1 As Double
        Dim DimX As Double, DimY As Double
        Dim TitoloAsseY As String, TitoloAsseZ As String
        ' A non-numeric answer gives 0, which leaves Mcoord with only slot 0 and adds no points.
        NumPunti = Val(InputBox(Lr(50494), , 30))
        Randomize()

        Terr = New Triangulator
        '***** Creo la Lista dei Punti
        For I = 1 To TIN.Levels.Count
            TIN.Levels.Remove(1)
        Next
        '************************************
        DimX = dExt.Max.x - dExt.Min.x
        DimY = dExt.Max.Y - dExt.Min.Y
        TIN.pt.Color = QBColor(1)

        TitoloAsseY = aq.getCell(98190) & Lr(50496)
        TitoloAsseZ = aq.getCell(98204) & Lr(50497)

        ' Points fill slots 1 to NumPunti, and slot 0 is left at its default.
        Bacino(1).Mcoord = New Coord(NumPunti) {}
        For I = 1 To NumPunti
            ' Each coordinate is spread uniformly within the current extents. For example, with
            ' Min.x 100, Max.x 300 and Rnd 0.25, x is 100 + 0.25 × 200 = 150.
            x1 = Rnd() * DimX + dExt.Min.x
            y1 = Rnd() * DimY + dExt.Min.Y
            z1 = Rnd() * (dExt.Max.z - dExt.Min.z) + dExt.Min.z
            Bacino(1).Mcoord(I).x = x1
            Bacino(1).Mcoord(I).Y = y1
            Bacino(1).Mcoord(I).z = z1
        Next I
        '************************************
        Redraw1()
    End Sub
    '**** quando voglio evitare l'update del programma ad ogni attivazione di funzioni nel ribbon
    '*** funziniRibbonAttive devono essere disattivate
    Public Sub Init_Tools()
        ' Ribbon handlers are switched off while the combos are refilled, and the Finally block
        ' turns them back on even if an error occurs.
        Try
            funzioniRibbonAttive = False
            Dim l_ID1 As Short, l_ID0 As Short
            l_ID1 = UBound(Bacino(1).Mcoord)
            ' Two tab pages are enabled only when SezioniChiusura has an upper bound above 0,
            ' which means more than one closure section.
            Pinfo.TabPages(2).Enabled = (UBound(Bacino(1).SezioniChiusura) > 0)
            Pinfo.TabPages(3).Enabled = (UBound(Bacino(1).SezioniChiusura) > 0)
            l_ID1 = UBound(Bacino(1).SezioniChiusura)
            l_ID0 = UBound(Bacino(1).VQCoord)
            '*** combo vertici
            If Not (MDIForm1.ComboVertici Is Nothing) Then
                With MDIForm1.ComboVertici
                    Dim l_selezione As Short
                    ' The previous selection is kept as a 1-based number; no selection (-1)
                    ' becomes 1, so the first item is chosen.
                    l_selezione = .SelectedIndex + 1
                    If l_selezione = 0 Then l_selezione = 1
                    .Items.Clear()
                    .Items.Add(Lr(21000))
                    ' The second fixed entry appears only when there are at least three vertex
                    ' slots or any main-branch coordinates beyond slot 0.
                    If UBound(Bacino(1).Mcoord) >= 3 OrElse UBound(Bacino(1).ACoord) > 0 Then
                        .Items.Add(Lr(21010))
                    End If
                    '**
                    l_ID0 = UBound(Bacino(1).AsteSecondarieCoord)
                    ' One entry is added for each secondary branch, l_ID0 + 1 in all, and the last
                    ' one is wrapped in extra text. For example, l_ID0 = 2 gives plain entries 1
                    ' and 2, and entry 3 is wrapped.
                    If l_ID0 > 0 OrElse UBound(Bacino(1).ACoord) >= 2 Then
                        For l_ID1 = 1 To l_ID0 + 1
                            If l_ID1 < l_ID0 + 1 Then
                                .Items.Add(Lr(50485) & " " & l_ID1)
                            Else
                                .Items.Add(aq.getCell(98225) & Lr(50485) & " " & l_ID1 &
                                    aq.getCell(98227))
                            End If
                        Next
                    End If
                    ' If the old position no longer exists after the rebuild, the selection falls
                    ' back to the first entry.
                    If l_selezione > .Items.Count Then l_selezione = 1
                    .SelectedIndex = l_selezione - 1
                End With
            Else
                MsgBox(aq.getCell(98240))
            End If
            '*** combo idrogramma
            If Not (MDIForm1.ComboIdrogramma Is Nothing) Then
                With MDIForm1.ComboIdrogramma
                    .Items.Clear()
                    For l_ID1 = 0 To UBound(Bacino(1).SezioniChiusura)
                        .Items.Add(Bacino(1).SezioniChiusura(l_ID1).Nome)
                    Next
                    ' The current section is selected only if it still exists, and otherwise the
                    ' combo is left without a set selection.
                    If SezCorrente <= UBound(Bacino(1).SezioniChiusura) Then _
                        .SelectedIndex = SezCorrente
                End With
            Else
                MsgBox(aq.getCell(98262))
            End If
            '*** combo visualizza sezioni di chiusura
            If Not (MDIForm1.ComboVisualizzaSezioniChiusura Is Nothing) Then
                With MDIForm1.ComboVisualizzaSezioniChiusura
                    .Items.Clear()
                    For l_ID1 = 0 To UBound(Bacino(1).SezioniChiusura)
                        Dim l_nomeSezione As String
                        l_nomeSezione = Bacino(1).SezioniChiusura(l_ID1).Nome
                        ' Sections with a blank name are listed under the configured prefix
                        ' followed by a fixed label.
                        .Items.Add(If(Not String.IsNullOrWhiteSpace(l_nomeSezione), _
                               l_nomeSezione, Setup_Renamed.PrefissoSezioni & aq.getCell(98287)))
                    Next
                    If .Items.Count > 0 Then .SelectedIndex = 0
                End With
            Else
                MsgBox(aq.getCell(98289))
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            funzioniRibbonAttive = True
        End Try
    End Sub
    Public Sub EnterText(ByRef x1 As Double, ByRef y1 As Double)
        Dim Testo As String
        Dim NuovoOggetto As New cObj_Class
        Dim PuntoIniziale As Coord, PuntoMin As Coord, PuntoFinale As Coord
        PuntoFinale.x = x1
        PuntoFinale.Y = y1
        ' The rectangle runs from the first picked point to the current point and is normalized so
        ' that XPos/YPos is the lower corner and the size is non-negative. For example, (10,50)
        ' and (30,20) give a position of (10,20) and a size of 20 × 30.
        PuntoIniziale.x = Pts(1).x
        PuntoIniziale.Y = Pts(1).Y
        PuntoMin.x = Math.Min(PuntoIniziale.x, PuntoFinale.x)
        PuntoMin.Y = Math.Min(PuntoIniziale.Y, PuntoFinale.Y)
        Dim PuntoMax As Coord
        PuntoMax.x = Math.Max(PuntoIniziale.x, PuntoFinale.x)
        PuntoMax.Y = Math.Max(PuntoIniziale.Y, PuntoFinale.Y)
        PuntoFinale.x = Math.Abs(PuntoMin.x - PuntoMax.x)
        PuntoFinale.Y = Math.Abs(PuntoMin.Y - PuntoMax.Y)
        NuovoOggetto.XPos = PuntoMin.x
        NuovoOggetto.YPos = PuntoMin.Y
        NuovoOggetto.Width = PuntoFinale.x
        NuovoOggetto.Height = PuntoFinale.Y
        NuovoOggetto.ClassType = aq.getCell(98073)
        NuovoOggetto.Model = 1500
        ' Testo is never assigned before this point, so the text starts empty and is entered in
        ' the dialog.
        NuovoOggetto.Text = Testo
        NuovoOggetto.Color = Module_Properties.Prop_txtColor
        NuovoOggetto.FontName = Module_Properties.Prop_txtFont
        NuovoOggetto.FontSize = 9
        Dim FormTesto As New Form_Text
        FormTesto.SetObj(NuovoOggetto)
        FormTesto.ShowDialog()
        FormTesto.Dispose()
        ' The object is added to the drawing only if the dialog leaves it with some text.
        If Len(NuovoOggetto.Text) <> 0 Then
            obj.Add(NuovoOggetto)
            NuovoOggetto = Nothing
        End If
    End Sub
    Public Sub StoreRect()
    End Sub
    Public Sub DrawObj(ByRef o As cObj_Class)
        Dim PosizioneBmp As Coord
        Dim TipoStretch As Integer
        ' Objects on hidden layers (LayerVisible 0) are skipped entirely.
        If o.LayerVisible <> 0 Then
            Dim Larghezza As Double, Altezza As Double, DimFont As Double
            Select Case o.ClassType
                Case aq.getCell(98082)
                    ' Stretch options 0, 1 and 2 are mapped to the CAD codes 0, 3 and 4. Any other
                    ' value keeps 0.
                    Select Case o.BMP_Stretch
                        Case 0
                            TipoStretch = 0
                        Case 1
                            TipoStretch = 3
                        Case 2
                            TipoStretch = 4
                    End Select
                    Altezza = o.Height
                    Larghezza = o.Width
                    PosizioneBmp.x = o.XPos
                    PosizioneBmp.Y = o.YPos
                    CAD.dwPicture(PosizioneBmp.x, PosizioneBmp.Y, o.bitmap, Larghezza, Altezza, TipoStretch, Nothing, Nothing, Nothing, False)
                    ' The width and height passed to dwPicture are written back to the object and
                    ' are also used for the optional black edge.
                    o.Height = Altezza
                    o.Width = Larghezza
                    If o.BMP_ShowEdge Then
                        CAD.dwRect(PosizioneBmp.x, PosizioneBmp.Y, PosizioneBmp.x + Larghezza, PosizioneBmp.Y + Altezza, Color.Black, Color.Transparent, 0)
                    End If
                Case aq.getCell(98097)
                    With o
                        DimFont = .FontSize
                        CadFunctions.FontName = .FontName
                        ' The text box is given as top-left (XPos, YPos+Height) to bottom-right
                        ' (XPos+Width, YPos). The stored OLE colour is converted, and the font
                        ' name is also placed in CadFunctions.FontName, which is shared.
                        Dim Riquadro As Geostru.xDirectCad.GeoStruCad.Objects.GCadPrintToRect = CAD.dwPrintToRect(.Text, CSng(.XPos), CSng(.YPos + .Height), CSng(.XPos + .Width), CSng(.YPos), New Font(CadFunctions.FontName, CSng(DimFont)), ColorTranslator.FromOle(.Color), 0, 0)
                        If .Selected Then
                            Riquadro.showBorder = True
                        End If
                    End With
            End Select
        End If
    End Sub

#End Region

End Class
