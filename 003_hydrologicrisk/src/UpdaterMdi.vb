' Keeps the MDI form's ribbon in step with the state of the drawing form and of the shared project
' data by polling on a separate thread. InitThread builds an instance that holds the two form
' references, sets the shared active flag and starts DoActionUpdate on a new thread. StopThread
' clears the flag so the loop ends at the top of its next pass. Each pass works out a set of
' Boolean conditions, compares each one with the current Enabled or Pressed state of a ribbon
' control, and hands any change to the UI thread through mdi.Invoke, then sleeps 20 ms. Because
' active is Shared, a single StopThread or InitThread call affects every updater loop that is
' running at that moment.
Imports C1.Win.Ribbon

Public Class UpdaterMdi

    ' Declare the reference to the MDI Form the class need to work with
    Private mdi As MDIForm1
    ''' <summary>
    ''' The loop reads this form on each pass for its current drawing tool (STool), the
    ''' visualizzasoloreteidrografica and Vistasezione flags, and calls its Redraw1 method when the
    ''' network-only button is changed to match.
    ''' </summary>
    Private FRM_Disegno As Form_Disegno


    ' Usefull for stop thread. 
    ' If and when you need to close the thread
    ' simply set the variable to false
    Private Shared active As Boolean = True

    ' Constructor of the class
    Friend Sub New(ByRef mdi As MDIForm1, ByRef f As Form_Disegno)
        ' Usually you need all kind of references to use while thread is active
        ' The firs step is usually to send them to the constructor of the class
        ' in order to create local references (local to the class we are creating)
        Me.mdi = mdi
        ' Only the references are stored in the fields. The worker thread reads these fields on
        ' every pass, so both forms must already exist when InitThread starts the loop.
        Me.FRM_Disegno = f

    End Sub

    ' This is the DoWork of the thread
    Public Sub DoActionUpdate()
        ' These locals are captured by the lambdas passed to Invoke. Invoke blocks until the UI
        ' thread has run the delegate, so each lambda sees the value assigned just before its
        ' call. This holds even though _VISUALIZZASE_PRESSED is reused for many different buttons
        ' within one pass.
        Dim valorizzaDatigen As Boolean
        Dim _ONESEZIONE As Boolean
        Dim _BACINOINSERITO As Boolean
        Dim _VISUALIZZASE_PRESSED As Boolean
        Dim _ASTEINSERITE As Boolean
        Dim _PRIMASEZIONE As Boolean

        ' I put a While with the variable seen before 
        ' to stop the thread just set the variable to false
        While active

            ' Most of the time you need to update something in your form
            ' but, you can not access controls of the form from a thread
            ' because you can access just from the sam thread that created 
            ' the controls (in our case is the main thread where we show the MDI Form)
            ' and 
            ' If you try to access the control you get an InvalidOperationException 
            ' In order to get this, simply use Invoke method 
            ' and the action to do
            ' in our case we use a new action (Anonymous Function) like this:
            Try

                ' This block is marshalled on every pass, with no change check. It walks nine
                ' ribbon groups. When valorizzaDatigen is set, it appends _onedit9 to each
                ' button's text and disables the group. When valorizzaDatigen is clear, it strips
                ' _onedit9 and enables the group.
                mdi.Invoke(
                                 Sub()

                                     Dim abilitagruppi As C1.Win.Ribbon.RibbonGroup() = {mdi.RG_Raster, mdi.RG_InputDati, mdi.RG_VerticiInterni, _
                                                                               mdi.RG_VerificheIdrologiche, mdi.RG_VerificheIdrauliche, mdi.RG_Elaborati, mdi.RGS_Elaborati, mdi.RGS_VerificheIdrauliche, mdi.RG_OpzioniCalcolo}
                                     For Each g As C1.Win.Ribbon.RibbonGroup In abilitagruppi
                                         For Each item As Object In g.Items
                                             ' Select Case on a Type compares exact types, so a
                                             ' subclass of RibbonButton or RibbonToggleButton
                                             ' falls through untouched. item is typed Object, so
                                             ' item.Text is resolved late, at run time.
                                             Select Case item.GetType()

                                                 ' controlla i pulsanti
                                                 Case GetType(C1.Win.Ribbon.RibbonButton), _
                                                      GetType(C1.Win.Ribbon.RibbonToggleButton)
                                                     If valorizzaDatigen Then

                                                         ' The Contains check makes the append idempotent. A
                                                         ' button whose text already holds the marker keeps a
                                                         ' single copy however many passes run.
                                                         If Not (item.Text.Contains(_onedit9)) Then
                                                             item.Text += _onedit9
                                                         End If

                                                     Else
                                                         ' Replace removes every occurrence of the marker and
                                                         ' leaves the text unchanged when the marker is
                                                         ' absent.
                                                         item.Text = item.Text.Replace(_onedit9, "")
                                                     End If
                                             End Select
                                         Next

                                         ' gestisce disabilitazione gruppo
                                         g.Enabled = Not valorizzaDatigen
                                     Next

                                     ' gestisce la disabilitazione dei 4 pulsanti principali
                                     Dim salvabuttons As C1.Win.Ribbon.RibbonButton() = {mdi.AMRB_Salva, mdi.AMRB_SalvaConNome, mdi.AMRB_AnteprimaDiStampa, mdi.RBS_AnteprimaStampa}
                                     ' The two save buttons and the two print-preview buttons
                                     ' follow the same rule as the groups: they are disabled and
                                     ' marked together, or enabled and unmarked together.
                                     For Each b As C1.Win.Ribbon.RibbonButton In salvabuttons
                                         b.Enabled = Not valorizzaDatigen
                                         If valorizzaDatigen Then
                                             If Not b.Text.Contains(_onedit9) Then
                                                 b.Text += _onedit9
                                             End If
                                         Else
                                             b.Text = b.Text.Replace(_onedit9, "")
                                         End If
                                     Next
                                     ' gestisce la disabilitazione dei pulsanti di accesso veloce
                                     For Each _toolbaritem In mdi.C1Ribbon1.ConfigToolBar.Items
                                         _toolbaritem.Enabled = Not valorizzaDatigen
                                     Next
                                 End Sub
                             )

                ' _ONESEZIONE is True only when there are at least two tab pages and the first
                ' control on the second page (index 1) is exactly a Form_SezioniChiusura. Example:
                ' TabCount 2 with that form at Controls(0) gives True, but the same form at
                ' Controls(1) gives False. AndAlso keeps TabPages(1) from being read when only one
                ' tab exists.
                _ONESEZIONE = (mdi.ClosableTabControl1.TabCount > 1 AndAlso
                               (mdi.ClosableTabControl1.TabPages(1)).Controls.Count > 0 AndAlso
                                             mdi.ClosableTabControl1.TabPages(1).Controls.Item(0).GetType() Is (GetType(Form_SezioniChiusura)))

                ' The contextual group's visibility serves as the change detector. The eight tabs
                ' and the tab selection are touched only when the section view has just opened or
                ' closed, not on every pass.
                If mdi.RibbonContextualTabGroup1.Visible <> _ONESEZIONE Then
                    mdi.Invoke(
                         Sub()

                                 Dim abilitatabs As RibbonTab() = {mdi.RibbonTab1, mdi.RibbonTab2, mdi.RibbonTab3, mdi.RibbonTab4, mdi.RibbonTab5, _
                                                                   mdi.RibbonTab6, mdi.RibbonTab7, mdi.RibbonTab8}


                                 For Each t As C1.Win.Ribbon.RibbonTab In abilitatabs
                                     ' While the section view is open, the eight main tabs are
                                     ' locked. Later in the same pass, RibbonTab5 gets its own
                                     ' rule, which can disable it again after this loop has
                                     ' enabled it.
                                     t.Enabled = Not _ONESEZIONE
                                 Next

                                 mdi.RibbonContextualTabGroup1.Visible = _ONESEZIONE
                                 mdi.RT_Sezione.Visible = _ONESEZIONE
                                 ' Selecting a tab forces the ribbon onto RT_Sezione when the view
                                 ' opens. When the view closes, the ribbon returns to RibbonTab1.
                                 If _ONESEZIONE Then
                                     mdi.RT_Sezione.Selected = True
                                 Else
                                     mdi.RibbonTab1.Selected = True
                                 End If

                         End Sub
                         )
                End If


                ' The basin counts as inserted only when Mcoord exists and its upper bound exceeds
                ' 3. Example: UBound 3 gives False and UBound 4 gives True.
                If (Bacino(1).Mcoord Is Nothing OrElse UBound(Bacino(1).Mcoord) <= 3) Then
                    _BACINOINSERITO = False
                Else
                    _BACINOINSERITO = True
                End If


                ' Example: an upper bound of 0 gives False and an upper bound of 2 gives True. The
                ' same test is applied to ACoord below.
                If (Bacino(1).SezioniChiusura Is Nothing OrElse UBound(Bacino(1).SezioniChiusura) = 0) Then
                    _PRIMASEZIONE = False
                Else

                    _PRIMASEZIONE = True


                End If


                If (Bacino(1).ACoord Is Nothing OrElse UBound(Bacino(1).ACoord) = 0) Then
                    _ASTEINSERITE = False
                Else
                    _ASTEINSERITE = True
                End If



                ' GESTISCE LA DISABILITAZIONE DEL PULSANTE MOSTRA SOLO RETE IDRAULICA
                If mdi.RTB_SoloReteIdrografica.Enabled <> _BACINOINSERITO Then
                    ' The same pattern repeats for each button below. The state is read first and
                    ' Invoke runs only when the wanted value differs, so an unchanged ribbon costs
                    ' no UI-thread call.
                    mdi.Invoke(
                    Sub()
                        mdi.RTB_SoloReteIdrografica.Enabled = _BACINOINSERITO
                    End Sub)
                End If

                ' The button mirrors the drawing form's own flag rather than driving it. Redraw1
                ' runs inside the same Invoke only when the pressed state actually changes, so the
                ' drawing is repainted once per change.
                _VISUALIZZASE_PRESSED = FRM_Disegno.visualizzasoloreteidrografica
                If (mdi.RTB_SoloReteIdrografica.Pressed <> _VISUALIZZASE_PRESSED) Then
                    mdi.Invoke(
                    Sub()
                        mdi.RTB_SoloReteIdrografica.Pressed = (_VISUALIZZASE_PRESSED)
                        FRM_Disegno.Redraw1()
                    End Sub)
                End If


                ' GESTISCE LA DISABILITAZIONE DEL PULSANTE SEZIONE DI CHIUSURA MODIFICA

                If mdi.RTB_SezioneDiChiusuraModifica.Enabled <> _ASTEINSERITE Then
                    mdi.Invoke(
                    Sub()
                        mdi.RTB_SezioneDiChiusuraModifica.Enabled = _ASTEINSERITE
                    End Sub)
                End If


                ' The button shows as pressed exactly while the drawing form's current tool is the
                ' edit-closing-section mode. Any other tool releases it.
                _VISUALIZZASE_PRESSED = FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.ModificaSezioneChiusura
                If (mdi.RTB_SezioneDiChiusuraModifica.Pressed <> _VISUALIZZASE_PRESSED) Then
                    mdi.Invoke(
                    Sub()
                        mdi.RTB_SezioneDiChiusuraModifica.Pressed = (_VISUALIZZASE_PRESSED)
                    End Sub)
                End If

                If mdi.RTB_SezioneDiChiusuraModifica.Enabled <> _ASTEINSERITE Then
                    mdi.Invoke(
                    Sub()
                        mdi.RTB_SezioneDiChiusuraModifica.Enabled = _ASTEINSERITE
                    End Sub)
                End If


                _VISUALIZZASE_PRESSED = FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.ModificaSezioneChiusura
                If (mdi.RTB_SezioneDiChiusuraModifica.Pressed <> _VISUALIZZASE_PRESSED) Then
                    mdi.Invoke(
                    Sub()
                        mdi.RTB_SezioneDiChiusuraModifica.Pressed = (_VISUALIZZASE_PRESSED)
                    End Sub)
                End If


                ' GESTISCE LA DISABILITAZIONE DEL PULSANTE INSERISCI SEZIONI


                If mdi.RTB_InserisciSezioni.Enabled <> _ASTEINSERITE Then
                    mdi.Invoke(
                    Sub()
                        mdi.RTB_InserisciSezioni.Enabled = _ASTEINSERITE
                    End Sub)
                End If

                ' Insert and delete section buttons follow the same scheme: enabled when segments
                ' exist, pressed while their own tool is active.
                _VISUALIZZASE_PRESSED = FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.InserisciSezioneChiusura
                If (mdi.RTB_InserisciSezioni.Pressed <> _VISUALIZZASE_PRESSED) Then
                    mdi.Invoke(
                    Sub()
                        mdi.RTB_InserisciSezioni.Pressed = _VISUALIZZASE_PRESSED
                    End Sub)
                End If

                ' GESTISCE LA DISABILITAZIONE DEL PULSANTE CANCELLA SEZIONI

                If mdi.RTB_CancellaSezioni.Enabled <> _ASTEINSERITE Then
                    mdi.Invoke(
                    Sub()
                        mdi.RTB_CancellaSezioni.Enabled = _ASTEINSERITE
                    End Sub)
                End If

                _VISUALIZZASE_PRESSED = FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.CancellaSezioneChiusura
                If (mdi.RTB_CancellaSezioni.Pressed <> _VISUALIZZASE_PRESSED) Then
                    mdi.Invoke(
                   Sub()
                       mdi.RTB_CancellaSezioni.Pressed = _VISUALIZZASE_PRESSED
                   End Sub)
                End If


                ' gestisce abilitazione buttons aste,bacino,vertici e sezioni
                _VISUALIZZASE_PRESSED = FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.InsericiVerticeAstaPrincipale Or
                                        FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.InsericiVerticeAstaSecondaria Or
                                        FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.Inserisciverticibacino

                ' One button covers three insert modes. If STool is any of the main-segment,
                ' secondary-segment or basin insert modes, the button is pressed; every other tool
                ' releases it.
                If (mdi.RTB_InserisciVertice.Pressed <> _VISUALIZZASE_PRESSED) Then
                    mdi.Invoke(
                   Sub()
                       mdi.RTB_InserisciVertice.Pressed = _VISUALIZZASE_PRESSED
                   End Sub)
                End If

                _VISUALIZZASE_PRESSED = FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.ModificaVerticeAstaPrincipale Or
                                        FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.ModificaVerticeAstaSecondaria Or
                                        FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.ModificaVerticeBacino

                If (mdi.RTB_ModificaVertice.Pressed <> _VISUALIZZASE_PRESSED) Then
                    mdi.Invoke(
                   Sub()
                       mdi.RTB_ModificaVertice.Pressed = _VISUALIZZASE_PRESSED
                   End Sub)
                End If

                ' The interior-vertex buttons each map to a single tool value, unlike the vertex
                ' buttons above that group three modes.
                _VISUALIZZASE_PRESSED = FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.ModificaVerticeQuotato
                If (mdi.RTB_ModificaVerticiInterni.Pressed <> _VISUALIZZASE_PRESSED) Then
                    mdi.Invoke(
                   Sub()
                       mdi.RTB_ModificaVerticiInterni.Pressed = _VISUALIZZASE_PRESSED
                   End Sub)
                End If

                _VISUALIZZASE_PRESSED = FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.AggiuntaVerticiQuotatiBacino
                If (mdi.RTB_AggiungiVerticiInterni.Pressed <> _VISUALIZZASE_PRESSED) Then
                    mdi.Invoke(
                   Sub()
                       mdi.RTB_AggiungiVerticiInterni.Pressed = _VISUALIZZASE_PRESSED
                   End Sub)
                End If


                _VISUALIZZASE_PRESSED = FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.CalcellaVerticeQuotato
                If (mdi.RTB_CancellaVerticiInterni.Pressed <> _VISUALIZZASE_PRESSED) Then
                    mdi.Invoke(
                   Sub()
                       mdi.RTB_CancellaVerticiInterni.Pressed = _VISUALIZZASE_PRESSED
                   End Sub)
                End If


                _VISUALIZZASE_PRESSED = FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.CalcellaVerticeAstaPrincipale Or
                                        FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.CalcellaVerticeAstaSecondaria Or
                                        FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.CalcellaVerticeBacino

                If (mdi.RTB_CancellaVertice.Pressed <> _VISUALIZZASE_PRESSED) Then
                    mdi.Invoke(
                   Sub()
                       mdi.RTB_CancellaVertice.Pressed = _VISUALIZZASE_PRESSED
                   End Sub)
                End If

                _VISUALIZZASE_PRESSED = FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.TagliaVerticeAstaPrincipale Or
                                        FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.TagliaVerticeAstaSecondaria Or
                                        FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.TagliaVerticebacino

                ' The cut button is pressed for any of the three cut modes, matching the grouping
                ' used for insert, modify and delete.
                If (mdi.RTB_Taglia.Pressed <> _VISUALIZZASE_PRESSED) Then
                    mdi.Invoke(
                   Sub()
                       mdi.RTB_Taglia.Pressed = _VISUALIZZASE_PRESSED
                   End Sub)
                End If


                ' GESTISCE LO STATO DEL PULSANTE SELEZIONA

                _VISUALIZZASE_PRESSED = FRM_Disegno.STool = Form_Disegno.STATOPULSANTI.TSELECT

                ' RTB_Seleziona and RTB_VisualizzaSeleziona both mirror the single TSELECT value
                ' computed above, so the two always agree after a pass.
                If (mdi.RTB_Seleziona.Pressed <> _VISUALIZZASE_PRESSED) Then
                    mdi.Invoke(
                   Sub()
                       mdi.RTB_Seleziona.Pressed = _VISUALIZZASE_PRESSED
                   End Sub)
                End If


                ' GESTISCE LO STATO DEL PULSANTE VISUALIZZA SELEZIONA

                If (mdi.RTB_VisualizzaSeleziona.Pressed <> _VISUALIZZASE_PRESSED) Then
                    mdi.Invoke(
                   Sub()
                       mdi.RTB_VisualizzaSeleziona.Pressed = _VISUALIZZASE_PRESSED
                   End Sub)
                End If

                ' ABILITA DISABILITA TOOL VISTA DELLA SEZIONE
                If (mdi.RTB_VistaSezioneAlveo.Enabled <> _PRIMASEZIONE) Then
                    ' The section-view tool is enabled by the closing-section test, while its
                    ' pressed state follows the drawing form's Vistasezione flag independently.
                    mdi.Invoke(
                    Sub()
                        mdi.RTB_VistaSezioneAlveo.Enabled = _PRIMASEZIONE
                    End Sub)
                End If

                If mdi.RTB_VistaSezioneAlveo.Pressed <> FRM_Disegno.Vistasezione Then
                    mdi.Invoke(
                    Sub()
                        mdi.RTB_VistaSezioneAlveo.Pressed = FRM_Disegno.Vistasezione
                    End Sub)
                End If


                ' The lock-data button is usable only once a basin is inserted. Its pressed state
                ' follows DatiBloccati regardless.
                If mdi.RB_BloccaToggleDati.Enabled <> _BACINOINSERITO Then
                    mdi.Invoke(
                    Sub()
                        mdi.RB_BloccaToggleDati.Enabled = _BACINOINSERITO
                    End Sub)
                End If

                If mdi.RB_BloccaToggleDati.Pressed <> DatiBloccati Then
                    mdi.Invoke(
                    Sub()
                        mdi.RB_BloccaToggleDati.Pressed = DatiBloccati
                    End Sub)
                End If

                ' And does not short-circuit, so MetodoPortataPiena is read even when no basin is
                ' inserted. Example: with a basin, value 1 enables TCEV and disables the analytic
                ' and flood-map buttons. Value 0 does the reverse, and any other value disables
                ' all three.
                _VISUALIZZASE_PRESSED = (_BACINOINSERITO And Bacino(1).DatiGen.MetodoPortataPiena = 1)

                If mdi.RB_PortataMaxPienaTCEV.Enabled <> _VISUALIZZASE_PRESSED Then
                    mdi.Invoke(
                    Sub()
                        mdi.RB_PortataMaxPienaTCEV.Enabled = (_VISUALIZZASE_PRESSED)
                    End Sub)
                End If

                _VISUALIZZASE_PRESSED = (_BACINOINSERITO And Bacino(1).DatiGen.MetodoPortataPiena = 0)

                If mdi.RB_PortataMaxPienaAnalitico.Enabled <> _VISUALIZZASE_PRESSED Then
                    mdi.Invoke(
                    Sub()
                        mdi.RB_PortataMaxPienaAnalitico.Enabled = (_VISUALIZZASE_PRESSED)
                    End Sub)
                End If

                ' The flood-map button reuses the analytic-method result computed just above, so
                ' it is enabled only for method 0 with a basin inserted.
                If mdi.RB_MappaEsondazione.Enabled <> _VISUALIZZASE_PRESSED Then
                    mdi.Invoke(
                    Sub()
                        mdi.RB_MappaEsondazione.Enabled = (_VISUALIZZASE_PRESSED)
                    End Sub)
                End If

                ' Both hydraulic-check buttons depend only on the closing-section test.
                _VISUALIZZASE_PRESSED = _PRIMASEZIONE

                If mdi.RB_VerificaIdraulicaMotoUniforme.Enabled <> _VISUALIZZASE_PRESSED Then
                    mdi.Invoke(
                    Sub()
                        mdi.RB_VerificaIdraulicaMotoUniforme.Enabled = (_VISUALIZZASE_PRESSED)
                    End Sub)
                End If

                If mdi.RB_VerificaIdraulicaMotoPermanente.Enabled <> _VISUALIZZASE_PRESSED Then
                    mdi.Invoke(
                    Sub()
                        mdi.RB_VerificaIdraulicaMotoPermanente.Enabled = (_VISUALIZZASE_PRESSED)
                    End Sub)
                End If


                If mdi.RB_RicalcolaQuotaSezioni.Enabled <> _PRIMASEZIONE Then
                    mdi.Invoke(
                    Sub()
                        mdi.RB_RicalcolaQuotaSezioni.Enabled = (_PRIMASEZIONE)
                    End Sub)
                End If
                If mdi.RB_OrdinaSezioniContrarioFlusso.Enabled <> _PRIMASEZIONE Then
                    mdi.Invoke(
                    Sub()
                        mdi.RB_OrdinaSezioniContrarioFlusso.Enabled = _PRIMASEZIONE
                    End Sub)
                End If
                ' Triangulation needs only the basin, not any closing sections.
                If mdi.RB_Triangolazione.Enabled <> _BACINOINSERITO Then
                    mdi.Invoke(
                    Sub()
                        mdi.RB_Triangolazione.Enabled = (_BACINOINSERITO)
                    End Sub)
                End If


                ' Automatic basin generation needs both conditions. Example: a basin with no
                ' closing sections leaves the button disabled.
                _VISUALIZZASE_PRESSED = _BACINOINSERITO And _PRIMASEZIONE

                If mdi.RB_GenerazAutoBacinoChiusura.Enabled <> _VISUALIZZASE_PRESSED Then
                    mdi.Invoke(
                    Sub()
                        mdi.RB_GenerazAutoBacinoChiusura.Enabled = (_VISUALIZZASE_PRESSED)
                    End Sub)
                End If

                ' RibbonTab5 is enabled only when Finestra_Onda_Piena is False, closing sections
                ' exist, and the section view is not open. Because this runs after the tab loop
                ' above, it decides RibbonTab5's final state for the pass.
                _VISUALIZZASE_PRESSED = (Not Finestra_Onda_Piena) And _PRIMASEZIONE And (Not _ONESEZIONE)
                If mdi.RibbonTab5.Enabled <> _VISUALIZZASE_PRESSED Then
                    mdi.Invoke(
                    Sub()
                        mdi.RibbonTab5.Enabled = _VISUALIZZASE_PRESSED
                    End Sub)
                End If

                ' The empirical peak-flow button and the section tab's hydraulic-check button both
                ' depend only on the closing-section test.
                If mdi.RB_PortataMaxPienaEmpirici.Enabled <> _PRIMASEZIONE Then
                    mdi.Invoke(
                    Sub()
                        mdi.RB_PortataMaxPienaEmpirici.Enabled = (_PRIMASEZIONE)
                    End Sub)
                End If

                ' GESTISCE LA DISABLITAZIONE DEL PULSANTE VERIFICA IDRAULICA IN RIBBONTAB SEZIONI

                If mdi.RB_VerificheIdraulicheSezioni.Enabled <> _PRIMASEZIONE Then
                    mdi.Invoke(
                    Sub()
                        mdi.RB_VerificheIdraulicheSezioni.Enabled = _PRIMASEZIONE
                    End Sub)
                End If

                ' This Invoke runs every pass. The Form_SezioniChiusura reference and its
                ' Vistariferimenti flag are read inside the delegate, so both are read on the UI
                ' thread.
                mdi.Invoke(
                Sub()
                    If Not Form_SezioniChiusura Is Nothing Then

                        If mdi.RBS_Riferimenti.Pressed <> Form_SezioniChiusura.Vistariferimenti Then
                            mdi.RBS_Riferimenti.Pressed = Form_SezioniChiusura.Vistariferimenti
                        End If

                    End If
                End Sub)

                ' The pause makes at most about 50 passes per second, 1000 / 20, less whatever
                ' time the pass itself takes.
                Threading.Thread.Sleep(20)
            Catch
            End Try
        End While
    End Sub


    ''' <summary>
    ''' Each call creates a new instance and a new thread, so calling it twice runs two loops that
    ''' update the same ribbon.
    ''' </summary>
    Friend Shared Sub InitThread(ByRef mdi As MDIForm1, ByRef FRM_Disegno As Form_Disegno)

        Dim my As UpdaterMdi = New UpdaterMdi(mdi, FRM_Disegno)

        ' Resetting the shared flag lets a new loop run after an earlier StopThread. It also keeps
        ' alive any earlier loop that has not yet reached its next check of active.
        active = True

        ' next 2 lines create thread
        Dim thread As System.Threading.Thread

        ' AddressOf binds the thread to this particular instance, so DoActionUpdate uses the forms
        ' passed in here.
        thread = New System.Threading.Thread(AddressOf my.DoActionUpdate)

        ' A thread created this way is a foreground thread by default, so the process keeps
        ' running until the loop exits.
        thread.Start()
    End Sub

    ' Sub needed to stop the thread
    Public Shared Sub StopThread()
        ' The loop tests the flag only at the top of each pass, so the current pass, including its
        ' Invoke calls, runs to completion. This method returns at once and does not wait for the
        ' thread to end.
        active = False
    End Sub

End Class
