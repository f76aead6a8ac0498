' Handles the drawing form's ribbon commands. DoActionExecute_FormDisegno reads the command number
' from the sender's Tag and does one of three things: sets STool so that later mouse input on the
' drawing performs that edit, opens a dialog and disposes it, or calls a file, zoom, section or
' calculation routine. Most branches then call Redraw1. The helpers below reverse the main
' channel's points, flag closing sections for automatic generation, pick a vertex tool from the
' ComboVertici selection, and triangulate the basin or the viewed subbasin. All of them work on
' module-level state, chiefly Bacino(1), SottoBacinoVista and STool.
Imports System.Diagnostics
Imports c1.Win.Ribbon

Imports Geostru.xDirectCad.GeoStruCad
Imports Geostru.Report
Imports Geostru.TCEV
Imports Geostru.Translation

Partial Friend Class Form_Disegno
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only when SOTTOSTRUMENTO is 1. For 20, IsLoading is raised and lowered with no
    ''' work in between, and the result stays False, as it does for every other value.
    ''' </summary>
    Private Function StartProgram() As Boolean

        Dim RetVal As Boolean = False

        Select Case SOTTOSTRUMENTO
            Case 1
                RetVal = True
            Case 20
                'sto solo inserendo i parametri della pioggia si va in inserimento dati generali di sottobacino

                IsLoading = True

                IsLoading = False

        End Select

        Return RetVal

    End Function

#Region "Direct CAD Event"

#End Region

    Friend Sub DoActionExecute_FormDisegno(ByVal eventSender As Object)

        ' The ribbon item is late-bound. Its Tag, the command number, selects the action, and
        ' unknown numbers do nothing.
        Select Case eventSender.Tag

            Case 120S
                STool = STATOPULSANTI.TSELECT
                Redraw1()

            Case 1010S

                ' Clears the drawing with SOLOVERTICI set to True, then shows the general data
                ' dialog modally. Disposing it after ShowDialog means the next use of the default
                ' instance builds a new form, so no edited state carries over.
                Dim SOLOVERTICI = True
                AzzeraDisegno(SOLOVERTICI)

                ShowReminderIfEnabled(MDIForm1)
                Form_DatiGenerali.ShowDialog()
                Form_DatiGenerali.Dispose()

            Case 1020S
                Apri(Nothing, False)
            Case 60029

                Apri(Nothing, True)
            Case 99999
                ' The path to open is taken from the list item's ToolTip, so this tag works only
                ' with a RibbonListItem sender; any other sender type makes the CType throw.
                aprifile(CType(eventSender, RibbonListItem).ToolTip, False)
            Case 1030S

                ' The default HR.CAD in the program folder is never overwritten by a plain save.
                ' The user is asked for a name instead, as for a drawing with no file name yet.
                If NomeFile = My.Application.Info.DirectoryPath & "\HR.CAD" OrElse NomeFile = "" Then
                    Salva_Nome()
                Else
                    Scrive_Dati(NomeFile)
                End If

                ' The unsaved-changes flag is cleared after either save path.
                Da_Salvare = False
            Case 1040S

                Salva_Nome()

            Case 1045S
                Mnu_Importa_Dati()

            Case 50630
                ImportFromAUTOCAD()
            Case 1080S
                PrintPreview()

            Case 1091111
                ' The recent-file slots are 1-based: tag 1091111 opens FileNameRecente(1), and so
                ' on up to 4.
                Mnu_Recent_File(FileNameRecente(1))

            Case 1092222
                Mnu_Recent_File(FileNameRecente(2))

            Case 1093333
                Mnu_Recent_File(FileNameRecente(3))

            Case 1094444
                Mnu_Recent_File(FileNameRecente(4))

            Case 1100S
                MDIForm1.Close()


            Case 2003S

                ' Tags 2003 and 2006 both go through Get_FileTemp against MDIForm1.File1 and
                ' differ only in the key, COM or REDO. The drawing is redrawn afterwards to show
                ' the reloaded state.
                Get_FileTemp(MDIForm1.File1, "COM")

                Redraw1()


            Case 2006S

                Get_FileTemp(MDIForm1.File1, "REDO")

                Redraw1()
            Case 2010S
                Mnu_Copia()


            Case 2040S

                Mnu_deleteRaster()

            Case 3010S
                ' DoSezione runs only while the section view is on, but the redraw always happens.
                If Vistasezione Then DoSezione()
                Redraw1()

            Case 3030S
                ZoomTutto()


            Case 3034S
                ' IsLoading is held True only around the zoom call and is lowered before Redraw1,
                ' so the redraw runs with the flag off.
                IsLoading = True
                P.ZoomIn()
                IsLoading = False
                Redraw1()

            Case 3036S
                IsLoading = True
                P.ZoomOut()
                IsLoading = False
                Redraw1()


            Case 3040S
                ' The window-zoom, dynamic-zoom and pan tools only set STool. The zoom or pan
                ' itself happens on the next mouse input, so no redraw is needed here.
                STool = STATOPULSANTI.TZWIN

            Case 3050S
                STool = STATOPULSANTI.TZDIN

            Case 3070S
                STool = STATOPULSANTI.TPAN

            Case 50641
                visualizzasoloreteidrografica = Not visualizzasoloreteidrografica
                Redraw1()

            Case 3060S
                P.ZoomLast()

                Redraw1()

            Case 50780

                SezioniChiusuraAssegnaScabrezza()

            Case 4010S
                Form_DatiGenerali.ShowDialog()
                Form_DatiGenerali.Dispose()

                ' Init_Tools runs after the general data dialog closes, so the tools are set up
                ' again from whatever the user changed.
                Init_Tools()


            Case 4100S

                Form_Vertici.ShowDialog()
                Form_Vertici.Dispose()
                Redraw1()

            Case 4110S
                InsertImg()

            Case 4120S
                Raster_Renamed.Action = 2
                ' The background raster is the image InsertImg adds and edits ("cImg").
                If sel.obj <> "cImg" Then
                    MsgBox(Lr(50398), vbInformation)
                    STool = STATOPULSANTI.TSELECT
                Else
                    InsertImg()

                End If
                ' SetupDTMExtents and the redraw run whether or not the raster was selected.
                SetupDTMExtents()

                Redraw1()


            Case 4140S

                ' Tags 4140 to 4170 pass their own number on. Mnu_Gestione_Vertici then combines
                ' it with the ComboVertici selection to choose insert, modify, delete or cut,
                ' applied to the basin, the main channel or a secondary channel.
                Mnu_Gestione_Vertici(4140S)


            Case 4150S

                Mnu_Gestione_Vertici(4150S)

            Case 4160S

                Mnu_Gestione_Vertici(4160S)


            Case 4170S

                Mnu_Gestione_Vertici(4170S)


            Case 4180S
                STool = STATOPULSANTI.AggiuntaVerticiQuotatiBacino
                Redraw1()


            Case 4190S
                STool = STATOPULSANTI.ModificaVerticeQuotato
                Redraw1()


            Case 4200S
                STool = STATOPULSANTI.CalcellaVerticeQuotato

                Redraw1()

            Case 4210S
                ' The first info tab is selected before the closing-section tools become active.
                Pinfo.SelectedIndex = 0
                STool = STATOPULSANTI.InserisciSezioneChiusura


            Case 4220S

                Pinfo.SelectedIndex = 0
                STool = STATOPULSANTI.CancellaSezioneChiusura


            Case 50124
                Mnu_GenerazioneAutomatica_SezioniChiusura()

            Case 50639
                STool = STATOPULSANTI.ModificaSezioneChiusura


            Case 8005S
                STool = STATOPULSANTI.TSELECT
                P.Cursor = Cursors.Cross
                Redraw1()

            Case 8010S
                STool = STATOPULSANTI.MisuraDistanza

            Case 8020S
                STool = STATOPULSANTI.TTEXT


            Case 8021S

                ' Toggles between 0 and 1, where any nonzero value becomes 0. GeneraSottoBacini
                ' then rebuilds the subbasins with the new setting.
                If InversioneSottoBacini = 0 Then
                    InversioneSottoBacini = 1
                Else
                    InversioneSottoBacini = 0
                End If

                GeneraSottoBacini()
                Redraw1()


            Case 50525
                Mnuscala_click()

            Case 50647

                InvertiNumerazioneasta()

            Case 50654

                InversioneNumerazioneBacino()


            Case 5200S
                Dim Sync As Short, n As Short, Update_Renamed As Short

                ' Subbasins are regenerated before Calcolo so the calculation sees the current
                ' closing sections. Val turns Prop_ColorTri into a number, for example "3" gives 3
                ' and a non-numeric string gives 0, and CShort narrows it.
                GeneraSottoBacini()
                Sync = 0
                n = 0
                Update_Renamed = CShort(Val(Prop_ColorTri))
                Calcolo(Sync, n, Update_Renamed)

                Pinfo.SelectedIndex = 0
                Form_Sintesi.ShowDialog()
                Form_Sintesi.Dispose()

                Redraw1()

            Case 5210S
                Form_CoefficienteDeflusso.ShowDialog()
                Form_CoefficienteDeflusso.Dispose()

            Case 5220S
                ' Shown modeless and not disposed, so this form stays open beside the drawing.
                Form_BilancioAnnuale.Show()

            Case 5230S
                Form_LeggePioggia.ShowDialog()
                Form_LeggePioggia.Dispose()


            Case 5240S
                Mnu_Triangolazione()


            Case 5250S
                FRM_OPZCALCOLO.ShowDialog()
                FRM_OPZCALCOLO.Dispose()

            Case 5260S
                Form_PortataUdometrici.ShowDialog()
                Form_PortataUdometrici.Dispose()

            Case 50776
                SezioneRiodinaContrarioFlusso()
            Case 60030
                InvertiPuntiAstaPrincipale()
            Case 50777

                SezioniRicalcolaQuotaIntersezioneAsta()
            Case 5270S
                Form_PortataRazionale.ShowDialog()
                Form_PortataRazionale.Dispose()
            Case 50636
                Form_NewTCEV.ShowDialog()
                Form_NewTCEV.Dispose()

            Case 5280S
                ' SezCorrente becomes -1 when nothing is selected in ComboIdrogramma.
                SezCorrente = MDIForm1.ComboIdrogramma.SelectedIndex

                MDIForm1.ClosableTabControl1.ShowForm(Form_OndaPiena)
            Case 50114
                SottoBacinoVista = MDIForm1.ComboVisualizzaSezioniChiusura.SelectedIndex

                ' Index 0 is the whole basin, the same case Mnu_Triangolazione uses. Any subbasin
                ' index above 0 hides the triangulation.
                NascondiTriangolazione = SottoBacinoVista > 0
                Redraw1()

            Case 5290S
                Pinfo.SelectedIndex = 0
                VerificaIdraulica_M(0)
                Redraw1()

            Case 5300S

                If ClassRegistrazione_FunzioneAbilitata(ClassTranslate.Translate.CurrentLanguage) Then

                    Pinfo.SelectedIndex = 0
                    VerificaIdraulica_M(1)
                    Redraw1()

                Else
                    ' When the feature is not enabled, only the button's tooltip changes; the
                    ' check is skipped.
                    CType(eventSender, RibbonButton).ToolTip = "Funzione dimostrativa"

                End If
            Case 5310S
                If ClassRegistrazione_FunzioneAbilitata(ClassTranslate.Translate.CurrentLanguage) Then


                    ' Toggles between 1 and 0, where any value other than 1 becomes 1. It takes
                    ' effect only when the feature is enabled.
                    If Setup_Renamed.EsondazioneVisibile = 1 Then
                        Setup_Renamed.EsondazioneVisibile = 0
                    Else
                        Setup_Renamed.EsondazioneVisibile = 1
                    End If

                    Redraw1()
                End If


            Case 5320S
                Vistasezione = Not Vistasezione
                DoSezione()

                ' ZoomCaptureExtents is True for exactly one redraw, so that pass records the
                ' extents of the new view. The second redraw runs with it off, and ZoomAll then
                ' fits the drawing.
                CAD.ZoomCaptureExtents = True



                Redraw1()
                CAD.ZoomCaptureExtents = False



                Redraw1()

                P.ZoomAll()


            Case 5330S

                ' Toggles between 0 and 1, where any nonzero value becomes 0. No redraw follows.
                If DatiBloccati = 0 Then
                    DatiBloccati = 1
                Else
                    DatiBloccati = 0
                End If

            Case 20010S
                Stampa_ALL()

            Case 20020S

                If ClassRegistrazione_FunzioneAbilitata(ClassTranslate.Translate.CurrentLanguage) Then
                    CAD.DXFExportGUI()
                End If

            Case 20030S
                Export_BMP()

            Case 6040S

                ' Choice chooses which option set the dialog shows: 1 here, 0 for tag 6050.
                Form_OpzioniDisegno.Choice = 1
                Form_OpzioniDisegno.ShowDialog()
                Form_OpzioniDisegno.Dispose()

                Redraw1()


            Case 6050S

                Form_OpzioniDisegno.Choice = 0
                Form_OpzioniDisegno.ShowDialog()
                Form_OpzioniDisegno.Dispose()
                Redraw1()

            Case 30041S
                Mnu_EsclusionePunti()

            Case 30042S
                CambiaLingua(Me, My.Application.Info.Title)

            Case 7010S
                ' The help file is opened only if it exists. Otherwise a message shows its
                ' expected path.
                If FileExists(ClassPub.HelpFile) Then ApriConShell(ClassPub.HelpFile) Else MessageBox.Show(aq.gk(9618) & ClassPub.HelpFile, aq.gk(9476))

            Case 50637
                ApriConShell("https://www.product.example/link-a")

            Case 50657
                ApriConShell("https://www.product.example/link-b")

            Case 7020S
                ClassRegistrazione.MostraFinestraAttivazioneGPA_WP(ClassTranslate.Translate.CurrentLanguage)

            Case 7030S
                ClassRegistrazione.MostraAbout()
            Case 50656
                MDIForm1.VerificaAggiornamenti()
            Case 20040S
                Mnu_NrAstesecondarie()

            Case 50001
                ApriConShell(LAROUTINE.IA_URL)
            Case 109
                VISTAQUOTE = Not VISTAQUOTE

                Redraw1()


            Case 108

                ' Unlike VISTAQUOTE, toggling SNAPNODO triggers no redraw.
                SNAPNODO = Not SNAPNODO


        End Select

    End Sub

    ''' <summary>
    ''' Reverses Bacino(1).ACoord in place over indices 1 to the upper bound, and index 0 is never
    ''' touched. An upper bound of at least 2 is required, meaning at least two points. For example,
    ''' points A, B, C at indices 1 to 3 become C, B, A. The drawing is redrawn only when a reversal
    ''' happened.
    ''' </summary>
    Private Sub InvertiPuntiAstaPrincipale()
        'inverto il contenuto dell'array delle coordinate dell'asta principale

        If Bacino IsNot Nothing Then

            If UBound(Bacino) >= 1 Then

                If Bacino(1).ACoord IsNot Nothing Then
                    If UBound(Bacino(1).ACoord) >= 2 Then

                        Dim StackCoord = New List(Of Coord)

                        For i = 1 To UBound(Bacino(1).ACoord)

                            StackCoord.Add(Bacino(1).ACoord(i))

                        Next

                        StackCoord.Reverse()


                        For i = 0 To StackCoord.Count - 1
                            Bacino(1).ACoord(i + 1) = StackCoord(i)
                        Next


                        Redraw1()
                        Exit Sub

                    End If

                End If

            End If

        End If

    End Sub


    Sub Mnu_GenerazioneAutomatica_SezioniChiusura()

        ' Every closing section from index 1 up is flagged with 1, and index 0 is skipped.
        ' GeneraSottoBacini then rebuilds the subbasins from those flags. This assumes Bacino(1)
        ' and its SezioniChiusura array exist.
        For i As Short = 1 To UBound(Bacino(1).SezioniChiusura)

            Bacino(1).SezioniChiusura(i).Generazioneautomaticabacino = 1

        Next

        GeneraSottoBacini()

    End Sub

    Public Sub Mnu_Gestione_Vertici(ByRef ID_S As Short)

        ' If nothing is selected, SelectedItem is Nothing and reading .text raises an error that
        ' is silently skipped. indice is then -1, which matches no case, so STool is left
        ' unchanged and only the redraw happens.
        On Error Resume Next
        Dim indice As Short = MDIForm1.ComboVertici.SelectedIndex
        Dim str As String = MDIForm1.ComboVertici.SelectedItem.text

        ' Combo entries 0 and 1 are the basin and the main channel, so entry k of 2 or more maps
        ' to secondary channel k-1. For example, entry 3 gives IndiceAstaSecondaria 2.
        Dim ASTASEC As Short = CType(indice - 1, Short)

        Select Case ID_S
            Case 4140
                Select Case indice
                    Case 0
                        STool = STATOPULSANTI.Inserisciverticibacino
                    Case 1
                        STool = STATOPULSANTI.InsericiVerticeAstaPrincipale
                    Case Is >= 2 'aste sec

                        IndiceAstaSecondaria = ASTASEC
                        STool = STATOPULSANTI.InsericiVerticeAstaSecondaria
                End Select

            Case 4150
                Select Case indice
                    Case 0
                        STool = STATOPULSANTI.ModificaVerticeBacino
                    Case 1
                        STool = STATOPULSANTI.ModificaVerticeAstaPrincipale
                    Case >= 2
                        IndiceAstaSecondaria = ASTASEC
                        STool = STATOPULSANTI.ModificaVerticeAstaSecondaria

                End Select

            Case 4160
                Select Case indice
                    Case 0
                        STool = STATOPULSANTI.CalcellaVerticeBacino
                    Case 1
                        STool = STATOPULSANTI.CalcellaVerticeAstaPrincipale
                    Case >= 2
                        IndiceAstaSecondaria = ASTASEC
                        STool = STATOPULSANTI.CalcellaVerticeAstaSecondaria
                End Select

            Case 4170
                Select Case indice
                    Case 0
                        STool = STATOPULSANTI.TagliaVerticebacino
                    Case 1
                        STool = STATOPULSANTI.TagliaVerticeAstaPrincipale
                    Case >= 2
                        IndiceAstaSecondaria = ASTASEC
                        STool = STATOPULSANTI.TagliaVerticeAstaSecondaria
                End Select

        End Select

        Redraw1()

    End Sub


    Sub Mnu_Triangolazione()


        ' DoEvents before and after the triangulation lets pending UI messages be handled around
        ' what may be a long call.
        Application.DoEvents()
        If SottoBacinoVista = 0 Then
            ' With SottoBacinoVista 0, the whole basin boundary and its main channel are
            ' triangulated. Otherwise the boundary and channel come from the viewed closing
            ' section. The quoted vertices VQCoord are shared by both cases, and the colour
            ' argument is derived from Prop_ColorTri as in the calculation command.
            Triangulate1(Bacino(1).Mcoord, Bacino(1).VQCoord, Bacino(1).ACoord, CShort(Val(Prop_ColorTri)))
        Else
            Triangulate1(Bacino(1).SezioniChiusura(SottoBacinoVista).CoordinateBacino, Bacino(1).VQCoord, Bacino(1).SezioniChiusura(SottoBacinoVista).CoordinateAsta, CShort(Val(Prop_ColorTri)))
        End If

        Application.DoEvents()

        Redraw1()
    End Sub

End Class
