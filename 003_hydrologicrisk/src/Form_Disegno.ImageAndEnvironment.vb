' InsertImg lets the user edit the selected image object or place a new one through the raster
' calibration dialog, exchanging positions and sizes with it only through the shared
' Raster_Renamed fields. It chooses the mode from the current selection before the dialog opens
' and reads it back afterwards. It then adds or replaces the entry in the obj collection and
' redraws. InitAmbiente builds the 54-row, two-column Flex1 property grid: column 0 holds
' read-only labels and column 1 holds values. Section header rows are set with CreaHeaderSezione,
' and value rows are given yes/no combos, check boxes or integer-to-text data maps.
Partial Friend Class Form_Disegno
    Inherits System.Windows.Forms.Form

    Sub InsertImg()
        ' Runtime errors in this routine are skipped rather than raised, so a failing assignment
        ' leaves the earlier value in place.
        On Error Resume Next
        Dim i As Short
        Dim a As cObj_Class
        ' With a selected cImg, Action 2 seeds the dialog with that image's file, origin and size;
        ' otherwise Action 1 places the new image's origin at the drawing extent minimum.
        If sel.obj = "cImg" Then
            a = obj(sel.idxc)
            ' The index is kept so the original entry can be removed if the dialog confirms an
            ' edit.
            i = sel.idxc
            'Da calibrare con le coordinate attuali
            Raster_Renamed.File = a.bitmap
            Raster_Renamed.Action = 2
            Raster_Renamed.Xo = a.XPos
            Raster_Renamed.Yo = a.YPos
            Raster_Renamed.Lr = a.Width
            Raster_Renamed.Hr = a.Height
        Else
            Raster_Renamed.Action = 1
            Raster_Renamed.Xo = dExt.Min.x
            Raster_Renamed.Yo = dExt.Min.Y
        End If
        Form_CalibraRaster.ShowDialog()
        Form_CalibraRaster.Dispose()
        ' If the dialog leaves File blank, nothing is added or replaced and no redraw happens.
        If Raster_Renamed.File = "" Then Exit Sub
        On Error Resume Next
        ' For an edit, a still refers to the selected object, so the assignments below update that
        ' object in place.
        If Raster_Renamed.Action = 1 Then a = New cObj_Class
        a.ClassType = "cImg"
        ' Stretch mode 2 is applied to every image saved here, whether new or edited.
        a.BMP_Stretch = 2
        a.bitmap = Raster_Renamed.File
        a.XPos = Raster_Renamed.Xo
        a.YPos = Raster_Renamed.Yo
        a.Width = Raster_Renamed.Lr
        a.Height = Raster_Renamed.Hr
        If Raster_Renamed.Action = 1 Then
            obj.Add(a) 'aggiunto oggetto inserisce
        ElseIf Raster_Renamed.Action = 2 And i > 0 Then
            obj.Remove(i)
            obj.Add(a) 'modificato oggetto
        End If
        a = Nothing
        Redraw1()
    End Sub
    Sub InitAmbiente()
        SetFGridProperties(Flex1, False)
        ' Rows 0 to 53 are all addressed below, so the count must grow if a row is added.
        Flex1.Rows.Count = 54
        Flex1.Rows.Fixed = 0
        Flex1.Cols.Count = 2
        Flex1.Cols.Fixed = 0
        Flex1.AllowMerging = C1.Win.FlexGrid.AllowMergingEnum.Free
        ' Row indices are positional: other code reading Flex1 by row number depends on this exact
        ' layout.
        Flex1(0, 0) = Lr(50661, "Spazio di lavoro")
        Call CreaHeaderSezione(Flex1, 0)
        Flex1(1, 0) = Lr(50662, "Gestione spazio di lavoro")
        Flex1.Rows(1).ComboList = CC_CMBNY
        Flex1(2, 0) = Lr(50664, "Fronte di lavoro")
        Flex1.Rows(2).ComboList = CC_CMBNY
        Flex1(3, 0) = Lr(50666, "Disegna margine")
        Call Flex_Check(Flex1, 3, 1, C1.Win.FlexGrid.CheckEnum.Unchecked)
        Flex1(4, 0) = Lr(50668, "Fissa dimensioni")
        Call Flex_Check(Flex1, 4, 1, C1.Win.FlexGrid.CheckEnum.Unchecked)
        ' The fixed-size row is built but hidden.
        Flex1.Rows(4).Visible = False
        Flex1(5, 0) = Lr(50670, "Dimensioni")
        Flex1(6, 0) = Lr(50672, "Coordinate di orientamento")
        Call CreaHeaderSezione(Flex1, 6)
        Flex1(7, 0) = Lr(50673, "Visualizza")
        Call Flex_Check(Flex1, 7, 1, C1.Win.FlexGrid.CheckEnum.Unchecked)
        Flex1(8, 0) = Lr(50000, "Visualizza grafica scalata")
        Flex1.Rows(8).ComboList = CC_CMBNY
        Flex1(9, 0) = Lr(50676, "Colore")
        Flex1(10, 0) = Lr(50678, "Dimensione punti")
        Flex1(11, 0) = Lr(50199, "Trasparenza")
        Flex1.Rows(11).ComboList = CC_CMBNY
        Flex1(12, 0) = Lr(50682, "Stile")
        Flex1(13, 0) = Lr(50684, "Colore colonna")
        Flex1(14, 0) = Lr(50686, "Spessore linea")
        ' Row 14 shows its mapped text but cannot be edited in the grid.
        Flex1.Rows(14).AllowEditing = False
        Dim dict As New Dictionary(Of Integer, String)
        dict.Add(0, "Ninguno")
        dict.Add(1, "Cilindro")
        dict.Add(2, "Cono")
        ' A DataMap stores the integer key in the cell and shows its text. For example, a cell
        ' value of 2 shows Cono.
        Flex1.Rows(14).DataMap = dict
        Flex1(15, 0) = Lr(50688, "Trasparenza")
        dict = New Dictionary(Of Integer, String)
        dict.Add(0, Lr(50765, "0%"))
        dict.Add(1, Lr(50766, "10%"))
        dict.Add(2, Lr(50767, "20%"))
        dict.Add(3, Lr(50768, "40%"))
        dict.Add(4, Lr(50769, "60%"))
        ' Keys 0 to 4 are consecutive, but the shown percentages are not evenly spaced: key 3
        ' displays 40%, not 30%.
        Flex1.Rows(15).DataMap = dict
        Flex1(16, 0) = Lr(50690, "Disegna bordo")
        Call Flex_Check(Flex1, 16, 1, C1.Win.FlexGrid.CheckEnum.Unchecked)
        Flex1(17, 0) = Lr(50693, "Colore")
        Flex1(18, 0) = Lr(50696, "Spessore")
        Flex1(19, 0) = Lr(50770, "Posizione")
        Call CreaHeaderSezione(Flex1, 19)
        ' Rows 20 to 25 use fixed Italian labels with no Lr lookup.
        Flex1(20, 0) = "Margine sinistro"
        Flex1(21, 0) = "Margine inferiore"
        Flex1(22, 0) = "Larghezza"
        Flex1(23, 0) = "Altezza"
        Flex1(24, 0) = "X0"
        Flex1(25, 0) = "Y0"
        Flex1(26, 0) = Lr(50698, "Riquadro di selezione")
        Call CreaHeaderSezione(Flex1, 26)
        Flex1(27, 0) = Lr(50700, "Visualizza")
        Flex1.Rows(27).ComboList = CC_CMBNY
        Flex1(28, 0) = Lr(50699, "Stile")
        dict = New Dictionary(Of Integer, String)
        dict.Add(0, Lr(50704, "Quadrato"))
        dict.Add(1, Lr(50705, "Rettangolo"))
        dict.Add(2, Lr(50706, "Linee"))
        dict.Add(3, Lr(50707, "Bordo"))
        Flex1.Rows(28).DataMap = dict
        Flex1(29, 0) = Lr(50708, "Disegna margine interno")
        Flex1(30, 0) = Lr(50676, "Colore")
        Flex1(31, 0) = Lr(50711, "Spessori linea")
        Call CreaHeaderSezione(Flex1, 31)
        Flex1(32, 0) = Lr(50712, "Abilita graduazione")
        Flex1.Rows(32).ComboList = CC_CMBNY
        Flex1(33, 0) = Lr(50714, "Tipo griglia")
        dict = New Dictionary(Of Integer, String)
        dict.Add(0, Lr(50716, "Reticolo"))
        dict.Add(1, Lr(50717, "Linee di controllo"))
        dict.Add(2, Lr(50718, "Linee croce"))
        dict.Add(3, Lr(50719, "Quadratino"))
        dict.Add(4, Lr(50720, "Croce"))
        dict.Add(5, Lr(50721, "Punti"))
        ' Grid types are keyed 0 to 5 in the order listed, so the stored value of a cell is the
        ' position in this list.
        Flex1.Rows(33).DataMap = dict
        Flex1(34, 0) = Lr(50722, "Unità di misura")
        dict = New Dictionary(Of Integer, String)
        dict.Add(0, Lr(50724, "Ninguno"))
        dict.Add(1, Lr(50725, "Inches"))
        dict.Add(2, Lr(50726, "Centimeters"))
        dict.Add(3, Lr(50727, "Millimeters"))
        dict.Add(4, Lr(50728, "Points"))
        Flex1.Rows(34).DataMap = dict
        Flex1(35, 0) = Lr(50729, "Font")
        Call CreaHeaderSezione(Flex1, 35)
        Flex1(36, 0) = Lr(50730, "Sfondo")
        Flex1.Rows(36).ComboList = CC_CMBNY
        Flex1(37, 0) = Lr(50732, "Trasparente")
        Flex1.Rows(37).ComboList = CC_CMBNY
        Flex1(38, 0) = Lr(50734, "Allineamento obliquo")
        Flex1.Rows(38).ComboList = CC_CMBNY
        Flex1(39, 0) = Lr(50736, "Disegna lunette")
        Flex1.Rows(39).ComboList = CC_CMBNY
        Flex1(40, 0) = Lr(50738, "Colore lunette")
        Flex1(41, 0) = Lr(50740, "Dimensione carattere")
        Flex1(42, 0) = Lr(50742, "Stile carattere")
        Flex1(43, 0) = Lr(50744, "Allineamento")
        Flex1(44, 0) = Lr(50746, "Colore")
        Flex1(45, 0) = Lr(50748, "Disegna griglia Secondaria")
        Call Flex_Check(Flex1, 45, 1, C1.Win.FlexGrid.CheckEnum.Unchecked)
        Flex1(46, 0) = Lr(50750, "Ombreggiatura")
        Call Flex_Check(Flex1, 46, 1, C1.Win.FlexGrid.CheckEnum.Unchecked)
        Flex1(47, 0) = Lr(50752, "Disegna cornice")
        Call Flex_Check(Flex1, 47, 1, C1.Win.FlexGrid.CheckEnum.Unchecked)
        Flex1(48, 0) = Lr(50754, "Mantieni aspetto MDI")
        Call Flex_Check(Flex1, 48, 1, C1.Win.FlexGrid.CheckEnum.Unchecked)
        Flex1(49, 0) = Lr(50756, "Disegna")
        Call CreaHeaderSezione(Flex1, 49)
        Flex1(50, 0) = Lr(50538, "Vert. margine sx.")
        Flex1(51, 0) = Lr(50757, "Vert. margine sx. secondaria")
        Flex1(52, 0) = Lr(50759, "Colore diagonale")
        Flex1(53, 0) = Lr(50218, "Dimensioni")
        ' The whole Disegna section, from its header at row 49 through row 53, is created but kept
        ' hidden.
        For i As Integer = 49 To 53
            Flex1.Rows(i).Visible = False
        Next
        ' Column 0 is cleared of any combo and locked, so only column 1 can be edited.
        Flex1.Cols(0).ComboList = ""
        Flex1.Cols(0).AllowEditing = False
        Call SetFGridColWidth(Flex1, True, 1, True, True, 0)
    End Sub

End Class
