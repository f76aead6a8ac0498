' Sets up and tears down the drawing window and draws flood levels on the section profile. On load
' it creates the terrain and mesh objects, prepares the CAD document, fills the grids, reads the
' configuration and opens a file named on the command line. Flex1_AfterEdit copies every row of
' the Flex1 property grid into the Prop_ fields and then redraws. The font and color buttons in
' that grid write their choice back into the cell and then call the same handler. Closing writes
' the configuration first and then asks whether to save unsaved data. DrawEsondazioneProfilo draws
' section heights and flood lines using the arrays and scale factors it shares with the form.
Imports C1.Win.FlexGrid
Imports C1.Win.Ribbon
Imports Geostru.xDirectCad

Imports Geostru.xDirectCad.GeoStruCad



Partial Friend Class Form_Disegno
    Inherits System.Windows.Forms.Form



    'variabili x esondazione

    'extents for dxf export

    Private Sub FgColor_CellButtonClick(eventSender As Object, eventArgs As RowColEventArgs) Handles FgColor.CellButtonClick
        ' Only column 2 opens the color dialog; if the dialog is cancelled the cell keeps its old
        ' value.
        If eventArgs.Col = 2 Then
            If CmdColorColor.ShowDialog() <> DialogResult.OK Then Exit Sub
            FgColor(eventArgs.Row, eventArgs.Col) = FormatColor(System.Drawing.ColorTranslator.ToOle(CmdColorColor.Color))
        End If
    End Sub
    Private Sub Flex1_AfterEdit(eventSender As Object, eventArgs As RowColEventArgs) Handles Flex1.AfterEdit

        ' Each property is read from column 1 of a fixed grid row, so inserting or moving a row in
        ' Flex1 means renumbering every read below.
        Prop_BackColor = System.Drawing.ColorTranslator.ToOle(Flex_Get_Colore(Flex1, 1, 1))
        Prop_SelColor = System.Drawing.ColorTranslator.ToOle(Flex_Get_Colore(Flex1, 2, 1))
        Prop_ShowRuler = Flex_GetCheck(Flex1, 3, 1) = CheckEnum.Checked
        Prop_DinInfo = Flex_GetCheck(Flex1, 4, 1) = CheckEnum.Checked
        Prop_Grip = ValR(Flex1(5, 1))


        Prop_ScalaEnabled = Flex_GetCheck(Flex1, 7, 1) = CheckEnum.Checked
        Prop_ScalaFont = Flex1(8, 1)
        Prop_ScalaFontSize = ValR(Flex1(9, 1))
        Prop_ScalaDecimali = ValR(Flex1(10, 1))
        Prop_ScalaColor = System.Drawing.ColorTranslator.ToOle(Flex_Get_Colore(Flex1, 11, 1))
        Prop_ScalaPasso = ValR(Flex1(12, 1))
        ' A zero or negative ruler step falls back to 10, for example a blank cell that ValR reads
        ' as 0; the Y step on the next lines follows the same rule.
        If Prop_ScalaPasso <= 0 Then Prop_ScalaPasso = 10
        Prop_ScalaPassoY = ValR(Flex1(13, 1))
        If Prop_ScalaPassoY <= 0 Then Prop_ScalaPassoY = 10
        Prop_2DView = Flex1(14, 1)

        Prop_GridMode = Flex1(15, 1)

        Prop_ShowLegenda = Flex_GetCheck(Flex1, 16, 1) = CheckEnum.Checked
        Prop_HeightLegenda = ValR(Flex1(17, 1))
        Prop_LegTacche = ValR(Flex1(18, 1))

        With dExt
            .Min.x = ValR(Flex1(20, 1))
            .Min.Y = ValR(Flex1(21, 1))
            .Min.z = ValR(Flex1(22, 1))
            .Max.x = ValR(Flex1(23, 1))
            .Max.Y = ValR(Flex1(24, 1))
            .Max.z = ValR(Flex1(25, 1))
            ' An extent with equal minimum and maximum is widened by 10 so it never has zero size;
            ' for example Min.x = 5 and Max.x = 5 gives Max.x = 15.
            If .Min.x = .Max.x Then .Max.x += 10
            If .Min.Y = .Max.Y Then .Max.Y += 10
            If .Min.z = .Max.z Then .Max.z += 10
        End With

        Prop_pntcolor = System.Drawing.ColorTranslator.ToOle(Flex_Get_Colore(Flex1, 27, 1))
        Prop_pntsymb = Flex1(28, 1)
        Prop_pntds = ValR(Flex1(29, 1))
        Prop_pntfs = ValR(Flex1(30, 1))

        Prop_ColorEdge = System.Drawing.ColorTranslator.ToOle(Flex_Get_Colore(Flex1, 32, 1))

        Prop_ColorTri = Flex1(33, 1)
        Prop_TriPaint = Flex1(34, 1)

        Prop_SezTabClr = System.Drawing.ColorTranslator.ToOle(Flex_Get_Colore(Flex1, 36, 1))
        Prop_SezSlopeClr = System.Drawing.ColorTranslator.ToOle(Flex_Get_Colore(Flex1, 37, 1))
        Prop_SezVertClr = System.Drawing.ColorTranslator.ToOle(Flex_Get_Colore(Flex1, 38, 1))
        Prop_SezFontClr = System.Drawing.ColorTranslator.ToOle(Flex_Get_Colore(Flex1, 39, 1))
        Prop_SezFontSize = ValR(Flex1(40, 1))
        Prop_SezDimRow = ValR(Flex1(41, 1))
        Prop_SezScaleX = ValR(Flex1(42, 1))
        Prop_SezScaleY = ValR(Flex1(43, 1))
        Prop_SezBaseQ = ValR(Flex1(44, 1))

        ' These four flags are true only when the check state equals 1.
        Prop_SezNome = Flex_GetCheck(Flex1, 45, 1) = 1
        Prop_SezQuota = Flex_GetCheck(Flex1, 46, 1) = 1
        Prop_SezDistP = Flex_GetCheck(Flex1, 47, 1) = 1
        Prop_SezDistPr = Flex_GetCheck(Flex1, 48, 1) = 1

        ' Every edit, and every dialog choice routed here, ends in a full redraw with the updated
        ' properties.
        DoActionExecute_FormDisegno(MDIForm1.RB_VisualizzaRidisegna)

    End Sub


    Private Sub Flex1_BeforeEdit(eventSender As Object, eventArgs As RowColEventArgs) Handles Flex1.BeforeEdit
    End Sub
    Private Sub Flex1_CellButtonClick(eventSender As Object, eventArgs As RowColEventArgs) Handles Flex1.CellButtonClick

        If eventArgs.Row = 8 Then
            Using frmx = New Form_FontNameChooser()
                ' Row 8 holds the scale font name; after a confirmed choice the handler reruns
                ' AfterEdit itself, which reads no event arguments, so Nothing can be passed.
                frmx.Font = Flex1(8, 1)

                If frmx.ShowDialog = DialogResult.OK Then
                    Flex1(8, 1) = frmx.Font
                    Flex1_AfterEdit(Nothing, Nothing)
                End If
            End Using

        Else

            ' Any button row other than 8 is treated as a color cell and is edited in place with a
            ' color dialog.
            Using frmc = New ColorDialog()
                frmc.Color = Flex_Get_Colore(Flex1, eventArgs.Row, eventArgs.Col)
                If frmc.ShowDialog = DialogResult.OK Then
                    Flex_AssegnaColore(Flex1, eventArgs.Row, eventArgs.Col, frmc.Color)
                    Flex1_AfterEdit(Nothing, Nothing)
                End If
            End Using

        End If
    End Sub

    Public Sub InitCad()
        'Creazione Ambiente Disegno
        P.License = StringTable.GetString(34783)
        CAD = P.ActiveDocument

        CAD.SetAsDefaultCad()
        CadFunctions = New Vb6CadFunctions(CAD)


        ' IsLoading stays True when InitCad returns; FRM_Disegno_Activated clears it on its first
        ' run.
        IsLoading = True
        CAD.BackColor = System.Drawing.ColorTranslator.FromOle(Prop_BackColor)
        CAD.ShowRulers = Prop_ShowRuler

        ' A throwaway polygon whose points span -250 to 250 on both axes is drawn only so ZoomAll
        ' has something to fit; it is removed right after, which leaves that initial view range.
        CAD.dwPolyGon(New Double() {-250D, -250D, 250D, 250D}, New Double() {-250D, -250D, 250D, 250D}, 4, System.Drawing.Color.White, System.Drawing.Color.White, "")
        P.ZoomAll()
        CAD.RemoveLastObject()
        CAD.DrawAll()
        SetupDTMExtents()
    End Sub

    Private Sub FRM_Disegno_Activated()
        ' The static flag keeps translation and initial file loading to the first call, but the
        ' section image list is rebuilt on every call.
        Static ep As Boolean

        With ListViewSezioni
            .LargeImageList = New ImageList
            .LargeImageList.Images.Add(StringTable.GetString(34511), My.Resources.oldGrey)
            .LargeImageList.Images.Add(StringTable.GetString(34359), My.Resources.oldGreen)
            .LargeImageList.Images.Add(StringTable.GetString(34365), My.Resources.oldRed)

            .LargeImageList.ImageSize = New Size(24, 24)
        End With

        If ep = False Then
            ep = True
            TranslateForm(Me)
            Translate_ContextMenu(mmfg2)
            Translate_ContextMenu(mnucanvas)
            Translate_ContextMenu(mnuobj)
            Translate_ContextMenu(ContextMenuStrip1)
            Translate_ContextMenu(mnusezione)
            IsLoading = True


            Dim NF1 As String
            If FileExists(NF1) Then
                NomeFile = NF1
                Legge_Dati(NomeFile)
            Else
                NomeFile = ""
            End If
            ' IsLoading is cleared before the redraw and zoom run.
            IsLoading = False
            Redraw1()
            ZoomTutto()

            IsLoading = False
            ' The file list on the main form is emptied and then refilled by Put_FileTemp.
            DeleteFileListBox(MDIForm1.File1, 0, MDIForm1.File1.Items.Count - 1)
            Put_FileTemp(MDIForm1.File1)
        End If
    End Sub

    Private Sub FRM_Disegno_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        Me.AllowDrop = True
        AddHandler Me.DragEnter, AddressOf Form_Disegno_DragEnter
        AddHandler Me.DragDrop, AddressOf Form_Disegno_DragDrop

        TableLayoutPanel1.Dock = DockStyle.Fill
        Pinfo.Dock = DockStyle.Fill
        P.Dock = DockStyle.Fill

        Pinfo.Dock = DockStyle.Fill

        ' These strings and objects are created before InitCad and before the mesh is registered,
        ' because later steps in this method use them.
        NotaConvenzioni = Lr(50646, "")
        Lr_50134 = Lr(50134, StringTable.GetString(34371))

        cMesh = New Collection
        Terr = New Terrain.Triangulator
        TIN = New Mesh
        obj = New Collection

        Terr.RegisterDLL(StringTable.GetString(34388))
        InitAmbiente()
        CaricaValoriDefault()

        ' InitCad reads Prop_BackColor and Prop_ShowRuler, so it runs after the default values and
        ' environment have been set up.
        InitCad()

        TIN.Name = StringTable.GetString(35920)
        ' The mesh collection is keyed by each mesh's Id, so the TIN can be looked up by that key.
        cMesh.Add(TIN, TIN.Id)

        Init_Tools()
        Setup_Renamed.EsondazioneVisibile = 0

        Pinfo.SelectedIndex = 0


        mmfg2.Visible = False
        mnucanvas.Visible = False

        DeleteFileListBox(MDIForm1.File1, 0, MDIForm1.File1.Items.Count - 1)

        MostraNumVertici = True
        MostraNumerazioneVertici.Checked = MostraNumVertici

        With Fg2
            SetFGridProperties(Fg2, True)
            ' Fg2 gets six columns with the last one hidden and 1000 preallocated rows; row 0
            ' holds the titles for columns 1 to 4.
            .Cols.Count = 6
            .Cols(5).Visible = False
            .Rows.Count = 1000
            .Item(0, 1) = StringTable.GetString(35926)
            .Item(0, 2) = StringTable.GetString(35930)
            .Item(0, 3) = StringTable.GetString(35932)
            .Item(0, 4) = StringTable.GetString(35942)
            SetFGridColWidth(Fg2, False, 4, False, True, 0)
        End With

        FgColor.Cols(2).ComboList = StringTable.GetString(35944)


        Apri_config(ReadPath(StringTable.GetString(35165)))
        Pinfo.SelectedIndex = 0


        Redraw1()
        P.ZoomAll()
        ' The activation routine has no Handles clause and runs here directly, at the end of load.
        FRM_Disegno_Activated()

        ' Index 0 is the program path, so a file to open is only taken from index 1; it is opened
        ' only if it exists and its lowercased extension matches one of the two accepted strings.
        Dim args() As String = Environment.GetCommandLineArgs()
        If args.Length > 1 Then
            Dim strFilename As String = args(1)
            Dim ext As String = IO.Path.GetExtension(strFilename).ToLower
            If IO.File.Exists(strFilename) Then

                If ext = StringTable.GetString(46421) OrElse ext = StringTable.GetString(46460) Then
                    aprifile(strFilename, False)
                End If

            End If
        End If


    End Sub

    Private Sub Form_Disegno_DragEnter(sender As Object, e As DragEventArgs)

        ' Only file drops are accepted, and they are shown as a copy.
        If e.Data IsNot Nothing AndAlso e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub


    Private Sub Form_Disegno_DragDrop(sender As Object, e As DragEventArgs)
        If e.Data Is Nothing OrElse Not e.Data.GetDataPresent(DataFormats.FileDrop) Then Return
        Dim files = TryCast(e.Data.GetData(DataFormats.FileDrop), String())
        If files Is Nothing OrElse files.Length = 0 Then Return

        ' Only the first dropped file is used, and only when its lowercased extension matches one
        ' of the two accepted strings.
        Dim strFilename As String = files(0)
        Dim ext As String = IO.Path.GetExtension(strFilename).ToLower
        If ext = StringTable.GetString(45732) OrElse ext = StringTable.GetString(45762) Then
            aprifile(strFilename, False)
        End If
    End Sub


    Function TogliApici(ByRef st As String) As String

        Dim ii As Short
        Dim s As String, s1 As String

        ' Builds a copy of the string one character at a time, skipping character code 34, the
        ' double quote; for an empty input the loop never runs and the result is Nothing.
        For ii = 1 To Len(st)
            s = Mid(st, ii, 1)
            If Asc(s) <> 34 Then
                s1 = s1 & s
            End If
        Next

        TogliApici = s1

    End Function

    Private Sub FRM_Disegno_FormClosing(eventSender As Object, eventArgs As FormClosingEventArgs) Handles Me.FormClosing
        Dim UnloadMode As CloseReason = eventArgs.CloseReason

        ' The configuration is written before the save prompt, so it is stored even when the user
        ' then cancels the close.
        Salva_Config(WritePath(StringTable.GetString(45768)))

        ' Choosing No falls through, so the form closes and unsaved data is discarded.
        If Da_Salvare Then
            Dim MsgBoxResult As DialogResult
            Dim sTitle As String, sMsg As String
            sTitle = My.Application.Info.Title
            sMsg = Lr(50393, "") & If(String.IsNullOrEmpty(NomeFile), StringTable.GetString(45806), StringTable.GetString(45804) & NomeFile & StringTable.GetString(45806))
            MsgBoxResult = MessageBox.Show(sMsg, sTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            Select Case MsgBoxResult
                Case DialogResult.Cancel
                    eventArgs.Cancel = True
                    Return
                Case DialogResult.Yes
                    ' A missing file or the name matching the application directory path goes
                    ' through Salva_Nome. A save dialog cancelled, with no file written, cancels the close.
                    If Not IO.File.Exists(NomeFile) OrElse NomeFile = My.Application.Info.DirectoryPath & StringTable.GetString(45813) Then
                        Salva_Nome()
                        If Not IO.File.Exists(NomeFile) Then eventArgs.Cancel = True
                        Return
                    Else
                        Scrive_Dati(NomeFile)
                    End If

            End Select

        End If

    End Sub

    Public Sub DrawEsondazioneProfilo()
        Dim SezInf As Short, SezSup As Short
        Dim j As Short, iIdx As Short
        Dim Id As Short

        Dim Quota1 As Double
        Dim x1 As Double, y1 As Double
        Dim x2 As Double, y2 As Double
        Dim y1p As Double
        Dim y2p As Double
        Dim tei As Double

        Dim clr As System.Drawing.Color

        ' Any runtime error in this method is skipped, and execution moves on to the next
        ' statement.
        On Error Resume Next

        ' An upper bound of 0 on these 1-based arrays means there is no data, so nothing is drawn.
        If UBound(Bacino(1).SezioniChiusura) = 0 Then Exit Sub
        If UBound(Bacino(1).DatiGen.tr) = 0 Then Exit Sub

        Dim ScaX As Double, ScaY As Double
        If secxx Is Nothing Then
            ScaX = 1
            ScaY = 1
        Else
            ScaX = secxx.ScaX
            ScaY = secxx.ScaY
        End If

        ' A missing section object or a non-positive scale falls back to 1, so the divisions below
        ' never use zero.
        If ScaX <= 0 Then ScaX = 1
        If ScaY <= 0 Then ScaY = 1
        With Bacino(1)

            CAD.DrawWidth = 6
            ' disegno le quote sulle sezioni quale profilo
            For j = 1 To UBound(Xsez)
                Dim qo As String = Tsez(j)
                ' The point size is set in pixels, so markers stay the same size at any zoom.
                CAD.dwPoint(Xsez(j) / ScaX, Ysez(j) / ScaY, System.Drawing.Color.Red, 6, Nothing, False).IsWidthPixel = True
                CAD.dwPrint(qo, Xsez(j) / ScaX, Ysez(j) / ScaY, 0, 0, System.Drawing.Color.Blue)

            Next
            CAD.DrawWidth = 1
            'disegno esondazioni nel profilo
            If UBound(.SezioniChiusura(1).Sezione.Esondazione) = 0 Then Exit Sub
            ' An EsondazioneIndex of 0 draws every flood level; any other value draws only that
            ' level.
            If EsondazioneIndex = 0 Then
                SezInf = 1 : SezSup = UBound(.SezioniChiusura(1).Sezione.Esondazione)
            Else
                SezInf = EsondazioneIndex
                SezSup = SezInf
            End If
            iIdx = UBound(Xsez)
            For j = SezInf To SezSup
                For Id = 1 To iIdx - 1
                    Dim i As Short
                    ' Sections are walked in reverse against profile points; with iIdx = 4, point
                    ' 1 uses section 4, and its segment to point 2 uses section 3, down to point 3
                    ' with sections 2 and 1.
                    i = iIdx - Id + 1

                    ' The flood height is multiplied by 10 and added to the profile height after
                    ' dividing by ScaY, so both ends of a segment are lifted above the section
                    ' points.
                    tei = .SezioniChiusura(i).Sezione.Esondazione(j).P1.z * 10

                    x1 = Xsez(Id) / ScaX
                    y1 = Ysez(Id) / ScaY

                    y1p = y1 + tei / ScaY

                    Quota1 = .SezioniChiusura(i - 1).Sezione.Esondazione(j).P1.z * 10
                    x2 = Xsez(Id + 1) / ScaX
                    y2 = Ysez(Id + 1) / ScaY

                    y2p = y2 + Quota1 / ScaY

                    ' The color comes from the flood index j, so every segment of one flood level
                    ' shares a color.
                    clr = System.Drawing.ColorTranslator.FromOle(FindColor(j))

                    CAD.dwLine(x1, y1p, x2, y2p, clr, System.Drawing.Drawing2D.DashStyle.Solid)

                Next
            Next
        End With

    End Sub

End Class
