' Edits the TCEV estimation settings held in TcevNew(III), runs the estimate, and passes the
' resulting flood values to the closing sections of Bacino(1). On load, Load_Dati_Sezione_Corrente
' copies the stored entry into the controls, and Salva_Dati_Sezione_Corrente copies the controls
' back before each calculation and on Apply. PushCalcolo_Click checks the inputs for the chosen
' level, fills the Tcev sample from the saved series and starts the level's estimator. The Tcev
' events then write the parameters and the per-return-period results into FGTr, and copy them into
' every section. The section tree Trv selects which section FGQ shows, and edits in FGQ are
' written back to that section through Save_FgQ.
Imports TCEV
Imports TCEV.TcevEventArgs
Imports Utility


Partial Friend Class Form_NewTCEV
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Index of the TcevNew entry that every save, load and estimate works on; it is reset to 0
    ''' during load.
    ''' </summary>
    Dim III As Short
    ''' <summary>
    ''' Regional parameter table: row 0 holds the column names and rows 1 to 17 hold one zone each,
    ''' with the zone name first.
    ''' </summary>
    Dim PRR(17) As Object
    ''' <summary>
    ''' OLE colours of the window background, used for active inputs, and of the control face,
    ''' used for inactive ones (taken from the system colours: Mono reads no high-bit OLE colour).
    ''' </summary>
    ReadOnly Colore_Attivato As Integer = ColorTranslator.ToOle(SystemColors.Window)
    ReadOnly Colore_Disattivato As Integer = ColorTranslator.ToOle(SystemColors.Control)
    ''' <summary>
    ''' Section index taken from the last tree node shown, so that FGQ edits know which section to
    ''' write.
    ''' </summary>
    Dim IndexNode As Short
    ''' <summary>
    ''' Four-decimal format used for the discharge that Modifica_Q computes.
    ''' </summary>
    Const P As String = "0.0000"
    Private WithEvents myTcev As TCEV.Tcev
    ''' <summary>
    ''' Set to myTcev.Campione at load and read for the series statistics after each calculation.
    ''' </summary>
    Private WithEvents mySerie As Serie
    Private Input As Serie
    Dim Info(3) As String
    Const Numerodecimali As Short = 2

    ''' <summary>
    ''' Saves the controls into a TcevNew entry and reads the same entry back; the local III shadows
    ''' the field and holds the Short default of 0.
    ''' </summary>
    Private Sub CmbSezioneChiusura_Click()
        Dim III As Short
        Salva_Dati_Sezione_Corrente(III)
        Load_Dati_Sezione_Corrente(III)
    End Sub
    Private Sub CmbZona_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles CmbZona.SelectedIndexChanged


        ' The combo is 0-based while zone rows in PRR start at 1 because row 0 holds the names, so
        ' the first item reads PRR(1).
        Dim mIndex As Object = (CmbZona.SelectedIndex + 1)
        TBDescrizione.Text = PRR(mIndex)(0)
        TBLamda1.Text = PRR(mIndex)(1)
        TBLamdaA.Text = PRR(mIndex)(2)
        TBTetaA.Text = PRR(mIndex)(3)

    End Sub
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        '----------------
        Dim T As New Main

        ' Only creates Main and calls its interface setup; the form's own data is left untouched.
        T.CreaInterfacciaCom()

        Exit Sub


    End Sub
    Private Sub TabControl1_SelectedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTab1.SelectedIndexChanged
        '----------------
        On Error Resume Next


        ' Tab index 3 is the section tab: opening it selects the first child of the root and
        ' replays the click so that FGQ is filled.
        If SSTab1.SelectedIndex = 3 Then

            If Trv.Nodes.Count > 0 Then
                If Trv.Nodes(0).Nodes.Count > 0 Then
                    Trv.SelectedNode = Trv.Nodes(0).Nodes(0)
                    Dim a As TreeNode = Trv.SelectedNode
                    ' Setting SelectedNode does not raise NodeMouseClick, so the handler is called
                    ' directly with a synthetic click.
                    Trv_NodeClick(Trv, New TreeNodeMouseClickEventArgs(a, MouseButtons.None, 0, 0, 0))
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Loads a text file into FG2 with one series value per line, putting the line text in column 2
    ''' and a 1-based counter in column 1; errors are silenced and a failed open leaves the grid
    ''' cleared.
    ''' </summary>
    Public Sub Mnu_Open_File()
        '------------------
        On Error Resume Next

        Dim Itb As Short
        Dim Riga_Input As String

        MDIForm1.CommonDialog1Open.Filter = ResourceService.Lr(50804)
        MDIForm1.CommonDialog1Open.InitialDirectory = My.Application.Info.DirectoryPath
        If MDIForm1.CommonDialog1Open.ShowDialog() = DialogResult.OK Then


            Itb = 0
            ' Clears the whole data area first so that a shorter file leaves no values from an
            ' earlier load.
            Flex_LetCellText(FG2, 1, 1, FG2.Rows.Count - 1, FG2.Cols.Count - 1, "")

            If (Len(MDIForm1.CommonDialog1Open.FileName) > 0) Then
                ' Clearing Err makes the test below reflect FileOpen alone, which matters under
                ' Resume Next.
                Err.Clear()
                FileOpen(1, MDIForm1.CommonDialog1Open.FileName, OpenMode.Input)
                If Err.Number <> 0 Then Exit Sub
                Do While Not EOF(1)
                    Riga_Input = LineInput(1)
                    Itb = Itb + 1
                    ' The counter marks the row as data: Salva_Dati_Sezione_Corrente ends the
                    ' series at the first row whose column 1 reads 0 or less.
                    FG2.Item(Itb, 1) = Itb
                    FG2.Item(Itb, 2) = Riga_Input
                Loop
                FileClose(1)
            End If
        End If
        '-------

    End Sub
    Private Sub Fg2_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles FG2.MouseUp
        '-----------------------
        If eventArgs.Button = Windows.Forms.MouseButtons.Right Then


            ' Opening a file is offered only when level 3 is not selected; level 3 is also the one
            ' level PushCalcolo_Click accepts without a series.
            TSMI_Apri.Enabled = Not RdBTCEV3.Checked

            ContextMenuStrip1.Show(MousePosition)

        End If
        '-------
    End Sub
    Private Sub FRM_TCEVNEW_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '-------------------

        RdBTCEV0.Checked = True

        ' Gives room for up to 999 series values; the save scans all these rows looking for the
        ' end of the series.
        FG2.Rows.Count = 1000

        On Error Resume Next

        SSTab1.SelectedIndex = 0
        ProgressBar1.Visible = False

        ' Must run before the combo is filled, because the items are read from PRR(i)(0).
        load_ParametriRegionalizzati()

        CmbZona.Items.Clear()
        For i As Short = 1 To 17
            CmbZona.Items.Add(PRR(i)(0))
        Next i

        ' IDZona holds the 0-based combo index saved by PushApplica_Click; setting it fires
        ' CmbZona_SelectedIndexChanged, which fills the description and three parameters from PRR.
        CmbZona.SelectedIndex = TcevNew(III).IDZona
        III = 0 'Default
        Load_Dati_Sezione_Corrente(III)



        myTcev = New TCEV.Tcev
        ' mySerie and myTcev.Campione refer to the same sample, so data added to Campione shows in
        ' mySerie's statistics.
        mySerie = myTcev.Campione

        Dim myFG As C1.Win.FlexGrid.C1FlexGrid
        myFG = FGQ

        Call SetFGridProperties(FGQ, True)

        ' Column 0 is the fixed column; columns 1 to 5 are return period, area, the XPT_Tcev
        ' value, the Qi_Tcev value and the flood discharge, the same indices used by Trv_NodeClick
        ' and Save_FgQ.
        myFG.Cols.Count = 6
        FGQ.Item(0, 1) = Lr(50251) & Resource_UNIT.UM_Period_In_Years
        FGQ.Item(0, 2) = Resource_ID.nomeSezione & Lr(50536) & Resource_UNIT.UM_Area
        FGQ.Item(0, 3) = Lr(50586) & " " & Resource_UNIT.Q_Launo_piena
        FGQ.Item(0, 4) = Resource_ID.qIniziale & " " & Resource_UNIT.Q_Launo_media_giornaliera
        FGQ.Item(0, 5) = Lr(50587) & Resource_UNIT.Q_Launo_piena

        'Legge solo la colonna non modificabile Q
        Call Flex_LetCellBackColor(FGQ, 1, 4, myFG.Rows.Count - 1, 4, SystemColors.Info)

        Call SetFGridColWidth(FGQ, False, 5, False, True, 0)


        myFG = Nothing

        '-------------- DatiSerie

        Call SetFGridProperties(FG2, True)

        ' Column 1 is the row counter and column 2 the series value, as read by
        ' Salva_Dati_Sezione_Corrente.
        FG2.Cols.Count = 3
        FG2.Item(0, 1) = Lr(60002, "")
        FG2.Item(0, 2) = Lr(60000, "")

        Call SetFGridColWidth(FG2, False, 2, False, True, 0)



        '-------------------------

        Call SetFGridProperties(FGTr, True)

        ' Columns 1 to 3 map to ValoreFunzione tr, v and v2, filled by myTcev_StimaCompletata.
        FGTr.Cols.Count = 4
        FGTr.Item(0, 1) = Lr(50362, "")
        FGTr.Item(0, 2) = Lr(60000, "")
        FGTr.Item(0, 3) = Lr(60001, "")
        Call SetFGridColWidth(FGTr, False, 3, False, True, 0)


        '--------------------
        Call Genera_TRV()
        If Trv.Nodes.Count > 0 Then
            ' Genera_TRV always adds the basin node under the root, so this child exists; its name
            ' "Bacino" gives Val 0, so section 0 is shown first.
            Trv.SelectedNode = Trv.Nodes(0).Nodes(0)
            Dim a As TreeNode = Trv.Nodes(0).Nodes(0)

            Trv_NodeClick(Trv, New TreeNodeMouseClickEventArgs(a, MouseButtons.None, 0, 0, 0))
        End If


    End Sub
    ''' <summary>
    ''' Copies every control back into TcevNew(III): parameters, level, series, statistics,
    ''' iteration data, the FGTr rows and the zone name.
    ''' </summary>
    Sub Salva_Dati_Sezione_Corrente(ByRef III As Object)
        '------------------------------


        Dim i As Short
        With TcevNew(III)

            .Parametri_LambdaA = ValR((TBLamdaA.Text))
            .Parametri_TetaA = ValR((TBTetaA.Text))
            .Parametri_Lambda1 = ValR((TBLamda1.Text))
            .Parametri_Teta1 = ValR((TBTeta1.Text))
            .Parametri_Lambda2 = ValR((TBLamda2.Text))
            .Parametri_Teta2 = ValR((TBTeta2.Text))
            .Parametri_ValoreMedio = ValR((TBValoreMedio.Text))

        End With

        ' The radio buttons exclude each other, so only one of these assignments applies; if none
        ' is checked, Livello keeps its old value.
        If RdBTCEV0.Checked = True Then TcevNew(III).Livello = 0
        If RdBTCEV1.Checked = True Then TcevNew(III).Livello = 1
        If RdBTCEV2.Checked = True Then TcevNew(III).Livello = 2
        If RdBTCEV3.Checked = True Then TcevNew(III).Livello = 3


        ' Salvataggio dati Serie 
        For i = 1 To FG2.Rows.Count - 1

            Dim mDato As Single = ValR(FG2.Item(i, 1))

            If mDato <= 0 Then
                TcevNew(III).SerieStorica.nx = i - 1
                ReDim Preserve TcevNew(III).SerieStorica.x(TcevNew(III).SerieStorica.nx)
                Exit For
            End If

        Next i

        ' Values go into x(1) to x(nx); x(0) is not filled here.
        For i = 1 To TcevNew(III).SerieStorica.nx
            TcevNew(III).SerieStorica.x(i) = ValR(FG2.Item(i, 2))
        Next i

        ' The statistics are stored as the text boxes show them, which PushCalcolo_Click fills
        ' rounded to 2 decimals.
        TcevNew(III).SerieStorica.DimensioneSerie = CShort(ValR((TBElaborazione_DimensioneSerie.Text)))
        TcevNew(III).SerieStorica.Minimo = ValR((TBElaborazione_Minimo.Text))
        TcevNew(III).SerieStorica.Massimo = ValR((TBElaborazione_Massimo.Text))
        TcevNew(III).SerieStorica.Media = ValR((TBElaborazione_Media.Text))
        TcevNew(III).SerieStorica.DevStandard = ValR((TBElaborazione_DevStandard.Text))
        TcevNew(III).SerieStorica.CoefVariazione = ValR((TBElaborazione_CoefVariazione.Text))
        TcevNew(III).SerieStorica.CoefAsimmetria = ValR((TBElaborazione_CoefAsimmetria.Text))

        TcevNew(III).NumeroItarazioni = CShort(ValR(TBElaborazione_NumeroItarazioni.Text))
        TcevNew(III).Approssimazione = ValR(TBElaborazione_Approssimazione.Text)

        ' One ValoreFunzione entry per return period in Bacino(1).DatiGen.tr, matched row for row
        ' with FGTr.
        ReDim Preserve TcevNew(III).ValoreFunzione(UBound(Bacino(1).DatiGen.tr))
        For i = 1 To UBound(Bacino(1).DatiGen.tr)
            TcevNew(III).ValoreFunzione(i).tr = FGTr.Item(i, 1)
            TcevNew(III).ValoreFunzione(i).v = ValR(FGTr.Item(i, 2))
            TcevNew(III).ValoreFunzione(i).v2 = ValR(FGTr.Item(i, 3))
        Next i

        TcevNew(III).NomeZona = Trim(TBDescrizione.Text)

    End Sub

    ''' <summary>
    ''' The inverse of Salva_Dati_Sezione_Corrente; on any error it shows the message and resumes,
    ''' so the remaining fields are still loaded.
    ''' </summary>
    Sub Load_Dati_Sezione_Corrente(ByRef III As Short)
        '-------------------------------------------------------
        On Error GoTo L0

        TBLamdaA.Text = TcevNew(III).Parametri_LambdaA
        TBTetaA.Text = TcevNew(III).Parametri_TetaA
        TBLamda1.Text = TcevNew(III).Parametri_Lambda1
        TBTeta1.Text = TcevNew(III).Parametri_Teta1
        TBLamda2.Text = TcevNew(III).Parametri_Lambda2
        TBTeta2.Text = TcevNew(III).Parametri_Teta2
        TBValoreMedio.Text = TcevNew(III).Parametri_ValoreMedio

        ' Checking a radio button that was not already checked runs its handler, which blanks the
        ' six parameter boxes filled above.
        Select Case TcevNew(III).Livello
            Case 0 : RdBTCEV0.Checked = True
            Case 1 : RdBTCEV1.Checked = True
            Case 2 : RdBTCEV2.Checked = True
            Case 3 : RdBTCEV3.Checked = True
        End Select

        ' Refreshes the zone fields from PRR for the current combo item, so Lambda1, LamdaA and
        ' TetaA from PRR replace the stored values; the description is restored from NomeZona at
        ' the end.
        Call CmbZona_SelectedIndexChanged(CmbZona, Nothing)


        For i As Short = 1 To TcevNew(III).SerieStorica.nx
            FG2.Item(i, 1) = i
            FG2.Item(i, 2) = TcevNew(III).SerieStorica.x(i)
        Next i

        TBElaborazione_DimensioneSerie.Text = TcevNew(III).SerieStorica.DimensioneSerie
        TBElaborazione_Minimo.Text = TcevNew(III).SerieStorica.Minimo
        TBElaborazione_Massimo.Text = TcevNew(III).SerieStorica.Massimo
        TBElaborazione_Media.Text = TcevNew(III).SerieStorica.Media
        TBElaborazione_DevStandard.Text = TcevNew(III).SerieStorica.DevStandard
        TBElaborazione_CoefVariazione.Text = TcevNew(III).SerieStorica.CoefVariazione
        TBElaborazione_CoefAsimmetria.Text = TcevNew(III).SerieStorica.CoefAsimmetria

        TBElaborazione_NumeroItarazioni.Text = TcevNew(III).NumeroItarazioni
        TBElaborazione_Approssimazione.Text = TcevNew(III).Approssimazione

        ' The result grid is filled only if the last estimate completed; myTcev_StimaFallita
        ' clears this flag.
        If TcevNew(III).ConvergenzaFunzione Then
            For i As Short = 1 To UBound(TcevNew(III).ValoreFunzione)
                FGTr.Item(i, 1) = TcevNew(III).ValoreFunzione(i).tr
                FGTr.Item(i, 2) = TcevNew(III).ValoreFunzione(i).v
                FGTr.Item(i, 3) = TcevNew(III).ValoreFunzione(i).v2
            Next i
        End If

        TBDescrizione.Text = TcevNew(III).NomeZona

Exit Sub
L0:
MsgBox(Err.Description, vbInformation)
        Resume Next

    End Sub

    ''' <summary>
    ''' Each zone row follows the order in row 0: name, then Lambda1, LamdaA, TetaA and Teta1; the
    ''' combo handler reads the first four columns.
    ''' </summary>
    Sub load_ParametriRegionalizzati()
        '-------------------------------------------------------

        PRR(0) = New Object() {"Zona" _
            , "Lambda1" _
            , "LamdaA" _
            , "TetaA" _
            , "Teta1"}

        PRR(1) = New Object() {"ALTO VAL CHIASCIO", 24.74, 1.21, 3.28, 6.51}
        PRR(2) = New Object() {"ALTO VAL TEVERE", 16.31, 0.215, 7.33, 4.8}
        PRR(3) = New Object() {"ALTO VAL TIBERINA", 13.68, 0.564, 5.21, 5.55}
        PRR(4) = New Object() {"Bacino DEL NESTORE", 9.39, 0.129, 1.34, 2.97}
        PRR(5) = New Object() {"BACINO DEL SAVUTO", 9.74, 0.298, 4.9, 4.11}
        PRR(6) = New Object() {"BASSO VAL TEVERE Sottozona  M", 15.86, 0.894, 2.02, 4.56}
        PRR(7) = New Object() {"BASSO VAL TEVERE Sottozona N", 9.5, 0.745, 2.51, 4.22}
        PRR(8) = New Object() {"Bruatto, Lao e Abatemarco", 13, 0.35, 2.65, 3.89}
        PRR(9) = New Object() {"Sinni, Noce, Agri e alta Pescara", 5, 0.35, 2.65, 2.94}
        PRR(10) = New Object() {"Saccione, Petrace e Metramo", 10.15, 0.35, 2.65, 3.65}
        PRR(11) = New Object() {"MERIDIONALE", 5.52, 0.35, 2.65, 3.04}
        PRR(12) = New Object() {"Alto Val Biferno", 3.05, 0.35, 2.65, 2.44}
        PRR(13) = New Object() {"Val Tirino", 9.63, 0.832, 3.31, 4.8}
        PRR(14) = New Object() {"Alto Vomano", 6.71, 0.832, 3.31, 4.44}
        PRR(15) = New Object() {"Fucino", 4.19, 0.832, 3.31, 3.97}
        PRR(16) = New Object() {"SOTTOZONA campania Sud", 6.29, 0.394, 5.89, 4.36}
        PRR(17) = New Object() {"Area1 DISTRETTO SICANIA", 4.57, 0.394, 5.89, 4.04}


    End Sub
    Private Sub myTcev_SoluzioneNumerica(ByVal sender As Object, ByVal e As SoluzioneNumericaEventArgs) Handles myTcev.SoluzioneNumerica
        '-------------------------
        'Ogni Volta che si ha una intarazione finale

        On Error GoTo L0

        ' Shows the iteration count and approximation reported by Tcev when its numerical solution
        ' ends.
        TBElaborazione_NumeroItarazioni.Text = e.Iterazioni
        TBElaborazione_Approssimazione.Text = e.Approssimazione

        Exit Sub
L0:
        MsgBox(Err.Description, vbInformation)
    End Sub
    ''' <summary>
    ''' Handles a completed estimate: shows the estimated parameters, fills FGTr for each return
    ''' period, saves the form, then copies the growth factors into every closing section.
    ''' </summary>
    Private Sub myTcev_StimaCompletata(ByVal sender As Object, ByVal e As StimaCompletataEventArgs) Handles myTcev.StimaCompletata
        '-----------------------------------------


        On Error GoTo L0


        Dim S As String
        S = Resource_Misti.descrizione_11 & e.Tipo

        TBLamdaA.Text = e.Ls
        TBTetaA.Text = e.Ts
        TBLamda1.Text = e.L1
        TBTeta1.Text = e.T1
        TBLamda2.Text = e.L2
        TBTeta2.Text = e.T2

        ProgressBar1.Visible = False
        ' Calcolo q_tr per la sezione di chiusura

        For ii As Short = 1 To UBound(Bacino(1).DatiGen.tr)
            FGTr.Item(ii, 1) = Bacino(1).DatiGen.tr(ii).Descrizione
            ' Column 2 holds the Tcev quantile for the return period value, rounded to 2 decimals.
            FGTr.Item(ii, 2) = Math.Round(myTcev.Frattile(Bacino(1).DatiGen.tr(ii).Valore), 2)
            ' CalcoloEta is called before each FattoreCrescita call, so keep this order if the
            ' loop changes.
            myTcev.CalcoloEta()
            FGTr.Item(ii, 3) = Math.Round(myTcev.FattoreCrescita(Bacino(1).DatiGen.tr(ii).Valore), 2)
        Next ii
        TcevNew(III).ConvergenzaFunzione = True


        If TcevNew(III).ConvergenzaFunzione Then
            ' The save must follow the FGTr loop, because Salva_Dati_Sezione_Corrente rebuilds
            ' ValoreFunzione from the FGTr cells.
            Call Salva_Dati_Sezione_Corrente(III)

            ' Starts at 0, so the section shown by the basin node also receives the values.
            For ii As Short = 0 To UBound(Bacino(1).SezioniChiusura)

                ' Resizes each section's QRazionale to the number of return periods while keeping
                ' the existing entries; index ij lines up with ValoreFunzione(ij).
                ReDim Preserve Bacino(1).SezioniChiusura(ii).QRazionale(UBound(Bacino(1).DatiGen.tr))
                With Bacino(1).SezioniChiusura(ii)
                    For ij As Short = 1 To UBound(.QRazionale)
                        .QRazionale(ij).XPT_Tcev = TcevNew(III).ValoreFunzione(ij).v2
                    Next
                End With

            Next

        End If

        ProgressBar1.Visible = False


        Exit Sub
L0:
        MsgBox(Err.Description, vbInformation)

    End Sub
    Private Sub myTcev_StimaFallita(ByVal sender As Object, ByVal e As StimaFallitaEventArgs) Handles myTcev.StimaFallita
        '-------------------------
        TcevNew(III).ConvergenzaFunzione = False

    End Sub
    Private Sub PushAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PushAnnulla.Click
        '-----------------------

        Me.Close()

    End Sub
    Private Sub PushApplica_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PushApplica.Click

        '---------------------
        On Error Resume Next
        ' The zone is stored as the 0-based combo index that the load assigns back; errors are
        ' ignored and the form closes anyway.
        TcevNew(III).IDZona = CmbZona.SelectedIndex
        Salva_Dati_Sezione_Corrente(III)

        Me.Close()

    End Sub
    Private Sub PushCalcolo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PushCalcolo.Click
        '-------------------------------------------------------

        Dim myValue As Double

        On Error GoTo L2

        ' Cleared first, so only a new completion event can mark the entry as converged.
        TcevNew(III).ConvergenzaFunzione = False

        Salva_Dati_Sezione_Corrente(III)

        ' Sets the convergence tolerance used by the estimate.
        myTcev.SetApprossimazione(1E-08)
        ' A series is required unless the level is 3. With no numbered rows, nx is 0, x has upper
        ' bound 0, and the data warning is shown.
        If ((TcevNew(III).Livello <> 3) And (UBound(TcevNew(III).SerieStorica.x) <= 0)) Then GoTo L1

        ' Level 1 needs LambdaA and TetaA, level 2 also needs Lambda1, and level 3 also needs
        ' ValoreMedio; a value of 0 counts as missing.
        If TcevNew(III).Livello = 1 Then
            If TcevNew(III).Parametri_LambdaA = 0 Or TcevNew(III).Parametri_TetaA = 0 Then
                GoTo L1
            End If
        ElseIf TcevNew(III).Livello = 2 Then
            If TcevNew(III).Parametri_LambdaA = 0 Or TcevNew(III).Parametri_TetaA = 0 Or TcevNew(III).Parametri_Lambda1 = 0 Then
                GoTo L1
            End If
        ElseIf TcevNew(III).Livello = 3 Then
            If TcevNew(III).Parametri_LambdaA = 0 Or TcevNew(III).Parametri_TetaA = 0 Or TcevNew(III).Parametri_Lambda1 = 0 Or TcevNew(III).Parametri_ValoreMedio = 0 Then
                GoTo L1
            End If
        End If



        ' Stops any level 0 estimate still running and empties the sample, so data from an earlier
        ' run is not mixed in.
        myTcev.CancelStimaTcevLiv0()
        myTcev.Reset()
        myTcev.Campione.ResetDati()
        Input = myTcev.Campione


        Dim mDato As Double
        For i As Short = 1 To UBound(TcevNew(III).SerieStorica.x)
            mDato = ValR(TcevNew(III).SerieStorica.x(i))
            ' Values of 0 or less are skipped, so the sample size shown below can be smaller than
            ' nx.
            If mDato > 0 Then myTcev.Campione.AddDato(mDato)
        Next i

        Select Case TcevNew(III).Livello
            Case 0 : myTcev.StimaTcevLiv0()
            Case 1 : myTcev.StimaTcevLiv1(TcevNew(III).Parametri_LambdaA, TcevNew(III).Parametri_TetaA)
            Case 2 : myTcev.StimaTcevLiv2(TcevNew(III).Parametri_LambdaA, TcevNew(III).Parametri_TetaA, TcevNew(III).Parametri_Lambda1)
            Case 3 : myTcev.StimaTcevLiv3(TcevNew(III).Parametri_LambdaA, TcevNew(III).Parametri_TetaA, TcevNew(III).Parametri_Lambda1, TcevNew(III).Parametri_ValoreMedio)
        End Select

        ' The statistics come from mySerie, the same sample that was just filled.
        TBElaborazione_DimensioneSerie.Text = mySerie.NumeroDati
        TBElaborazione_Minimo.Text = Math.Round(mySerie.Min, 2)
        TBElaborazione_Massimo.Text = Math.Round(mySerie.Max, 2)
        TBElaborazione_Media.Text = Math.Round(mySerie.Media, 2)
        TBElaborazione_DevStandard.Text = Math.Round(mySerie.Sqm, 2)
        TBElaborazione_CoefVariazione.Text = Math.Round(mySerie.CoeffVariazione, 2)
        TBElaborazione_CoefAsimmetria.Text = Math.Round(mySerie.CoeffAsimmetria, 2)
        SSTab1.SelectedIndex = 2
        Exit Sub
' Reached when data or parameters are missing; L2 below handles runtime errors.
L1:     MsgBox("Attenzione: dati insufficienti per il calcolo", vbInformation)


        Exit Sub
L2:
        MsgBox(Err.Description & " Attenzione dati insufficienti per il calcolo", vbInformation)
    End Sub
    Private Sub PushHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PushHelp.Click
        '-------------------------------
        ApriConShell(ClassPub.HelpFile)


    End Sub
    ''' <summary>
    ''' Level 0 estimates every parameter from the series, so all six boxes are cleared and shown as
    ''' inactive, and the mean value field is hidden.
    ''' </summary>
    Private Sub RdBTCEV0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RdBTCEV0.CheckedChanged
        '----------------------------------------

        If eventSender.Checked Then
            TBLamdaA.Text = ""
            TBTetaA.Text = ""
            TBLamda1.Text = ""
            TBTeta1.Text = ""
            TBLamda2.Text = ""
            TBTeta2.Text = ""

            TBLamdaA.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBTetaA.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBLamda1.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBTeta1.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBLamda2.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBTeta2.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBValoreMedio.Visible = False
            LBValoreMedio.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Level 1 marks LamdaA and TetaA as inputs; the other four boxes are left inactive for the
    ''' estimated values.
    ''' </summary>
    Private Sub RdBTCEV1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RdBTCEV1.CheckedChanged
        '--------------------------------------------
        If eventSender.Checked Then
            TBLamdaA.Text = ""
            TBTetaA.Text = ""
            TBLamda1.Text = ""
            TBTeta1.Text = ""
            TBLamda2.Text = ""
            TBTeta2.Text = ""
            TBLamdaA.BackColor = ColorTranslator.FromOle(Colore_Attivato)
            TBTetaA.BackColor = ColorTranslator.FromOle(Colore_Attivato)
            TBLamda1.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBTeta1.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBLamda2.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBTeta2.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBValoreMedio.Visible = False
            LBValoreMedio.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Level 2 adds Lamda1 as an input, matching the checks in PushCalcolo_Click.
    ''' </summary>
    Private Sub RdBTCEV2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RdBTCEV2.CheckedChanged
        '--------------------------------------------------
        If eventSender.Checked Then
            TBLamdaA.Text = ""
            TBTetaA.Text = ""
            TBLamda1.Text = ""
            TBTeta1.Text = ""
            TBLamda2.Text = ""
            TBTeta2.Text = ""
            TBLamdaA.BackColor = ColorTranslator.FromOle(Colore_Attivato)
            TBTetaA.BackColor = ColorTranslator.FromOle(Colore_Attivato)
            TBLamda1.BackColor = ColorTranslator.FromOle(Colore_Attivato)
            TBTeta1.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBLamda2.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBTeta2.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBValoreMedio.Visible = False
            LBValoreMedio.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Level 3 uses the same inputs as level 2 and also shows the mean value field that its
    ''' estimator needs.
    ''' </summary>
    Private Sub RdBTCEV3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RdBTCEV3.CheckedChanged
        '----------------------------------------------------------


        If eventSender.Checked Then
            TBLamdaA.Text = ""
            TBTetaA.Text = ""
            TBLamda1.Text = ""
            TBTeta1.Text = ""
            TBLamda2.Text = ""
            TBTeta2.Text = ""
            TBValoreMedio.Visible = True
            LBValoreMedio.Visible = True
            TBLamdaA.BackColor = ColorTranslator.FromOle(Colore_Attivato)
            TBTetaA.BackColor = ColorTranslator.FromOle(Colore_Attivato)
            TBLamda1.BackColor = ColorTranslator.FromOle(Colore_Attivato)
            TBTeta1.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBLamda2.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBTeta2.BackColor = ColorTranslator.FromOle(Colore_Disattivato)
            TBValoreMedio.Visible = True
            LBValoreMedio.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' For section j, sizes QRazionale and Qverifica to the number of return periods, then sets the
    ''' period, the flood value from ValoreFunzione.v, and the assigned discharge in both arrays;
    ''' errors are ignored.
    ''' </summary>
    Sub AssegnaPortateSezioniChiusura(ByRef j As Short)
        '--------------------------------------------------
        'per quelle manuali PrimoTEntativo <> 1'

        On Error Resume Next

        Dim nt As Short
        Dim i As Short

        nt = UBound(Bacino(1).DatiGen.tr)

        ReDim Preserve Bacino(1).SezioniChiusura(j).QRazionale(nt)

        ReDim Preserve Bacino(1).SezioniChiusura(j).Sezione.Qverifica(nt)


        With Bacino(1).SezioniChiusura(j)
            For i = 1 To UBound(.QRazionale)
                .QRazionale(i).tr = Bacino(1).DatiGen.tr(i).Valore
                .QRazionale(i).QPiena = TcevNew(III).ValoreFunzione(i).v
                .QRazionale(i).QAssegnata = .QRazionale(i).QPiena
                .Sezione.Qverifica(i).QAssegnata = .QRazionale(i).QAssegnata
            Next
        End With

    End Sub


    ''' <summary>
    ''' Builds the tree: a root keyed "Struttura", a basin child keyed "Bacino", and one child per
    ''' section from 1 up, keyed like "3)  ". Val on that key gives 3, which becomes the section
    ''' index on click.
    ''' </summary>
    Sub Genera_TRV()
        '-----------------------------------
        Dim k As Short
        With Trv
            Dim i As Short
            Dim a As String
            Dim ii As Short

            .Nodes.Clear()
            .Nodes.Add("Struttura", Lr(50503, ""))

            ' An empty basin name is replaced with a default label, and the label is also written
            ' back into Bacino(1).
            If Len(Bacino(1).DatiGen.NomeBacino) = 0 Then
                Bacino(1).DatiGen.NomeBacino = Lr(50193, "") & " in assenza di nome"
            End If

            .Nodes.Find("Struttura", True)(0).Nodes.Add("Bacino", Bacino(1).DatiGen.NomeBacino)

            For i = 1 To UBound(Bacino(1).SezioniChiusura)
                a = CStr(i) & ")  "
                .Nodes.Find("Struttura", True)(0).Nodes.Add(a, Lr(50193, "") & " : " & Bacino(1).SezioniChiusura(i).Nome & "")
            Next i
            .ExpandAll()
        End With


    End Sub
    Private Sub Trv_NodeClick(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Trv.NodeMouseClick
        '-------------------------------------------------------------
        Dim Node As TreeNode = eventArgs.Node
        On Error Resume Next

        ' Val reads the leading digits of the node key, so "3)  " gives 3, while "Bacino" and
        ' "Struttura" give 0.
        IndexNode = Val(Node.Name)
        With Bacino(1).SezioniChiusura(IndexNode)
            Dim i As Short
            For i = 1 To UBound(.QRazionale)

                FGQ.Item(i, 1) = .QRazionale(i).tr
                ' The area is shown divided by 1,000,000, so 25,000,000 is shown as "25.00";
                ' Save_FgQ multiplies it back.
                FGQ.Item(i, 2) = Format(.AreaBacino / 1000000, "0.00")
                FGQ.Item(i, 3) = Format(.QRazionale(i).XPT_Tcev, "0.00")
                FGQ.Item(i, 4) = Format(.QRazionale(i).Qi_Tcev, "0.00")
                FGQ.Item(i, 5) = Format(.QRazionale(i).QPiena, "0.00")
            Next
        End With


    End Sub

    Private Sub FgQ_AfterEdit(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles FGQ.AfterEdit

        '----------------------------------------
        '--------------------------------------

        If FGQ.Col = 4 Or FGQ.Col = 3 Then
            Call Modifica_Q(eventArgs.Row, eventArgs.Col)
            Call Save_FgQ(IndexNode, eventArgs.Row)
        Else
            Call Save_FgQ(IndexNode, eventArgs.Row)
        End If


    End Sub
    ''' <summary>
    ''' Writes row R of FGQ back to section jk, replacing each cell with its parsed number; rows
    ''' beyond the section's QRazionale are ignored.
    ''' </summary>
    Sub Save_FgQ(ByRef jk As Short, ByRef R As Integer)
        '------------------------------------
        Dim mDato As Double

        On Error Resume Next

        If R <= UBound(Bacino(1).SezioniChiusura(jk).QRazionale) Then


            With Bacino(1).SezioniChiusura(jk)

                mDato = ValR(FGQ.Item(R, 2))
                FGQ.Item(R, 2) = mDato
                ' The area belongs to the whole section, so the area cell of any edited row sets
                ' it for all rows.
                .AreaBacino = mDato * 1000000

                mDato = ValR(FGQ.Item(R, 4))
                FGQ.Item(R, 4) = mDato
                .QRazionale(R).Qi_Tcev = mDato

                mDato = ValR(FGQ.Item(R, 3))
                FGQ.Item(R, 3) = mDato
                .QRazionale(R).XPT_Tcev = mDato

                mDato = ValR(FGQ.Item(R, 5))
                FGQ.Item(R, 5) = mDato
                .QRazionale(R).QPiena = mDato

                ' The assigned discharge always follows the flood value, both in QRazionale and in
                ' Qverifica.
                .QRazionale(R).QAssegnata = .QRazionale(R).QPiena

                .Sezione.Qverifica(R).QAssegnata = .QRazionale(R).QAssegnata

            End With
        End If

    End Sub
    ''' <summary>
    ''' Sets column 5 to column 4 times column 3 with four decimals; for example, 2.5 and 1.8 give
    ''' "4.5000".
    ''' </summary>
    Sub Modifica_Q(ByRef R As Integer, ByRef Col As Integer)
        '----------------------------------------------------
        Dim Q As Single
        Dim i As Single
        Dim W As Single

        i = ValR(FGQ.Item(R, 4))
        W = ValR(FGQ.Item(R, 3))

        Q = i * W
        FGQ.Item(R, 5) = Format(Q, P)

    End Sub

    'MENU' a comparsa FG2
    Private Sub TSMI_Click(sender As Object, e As EventArgs) Handles TSMI_Apri.Click, TSMI_Incolla.Click, TSMI_CancellaBitmap.Click, TSMI_Copia.Click
        ' Chooses the action from the menu item's Tag; any other tag does nothing.
        Select Case sender.tag
            Case Resource_SubFlex.flxAPRI
                Mnu_Open_File()
            Case Resource_SubFlex.flxCOPIA
                Flex_Copia_Incolla_Seleziona(FG2, OPERAZIONEFLEX.FLxCOPIA, True)
            Case Resource_SubFlex.flxINCOLLA
                Flex_Copia_Incolla_Seleziona(FG2, OPERAZIONEFLEX.flxINCOLLA, False)
            Case Resource_SubFlex.flxCANCELLATUTTO
                Flex_Copia_Incolla_Seleziona(FG2, OPERAZIONEFLEX.flxCANCELLATUTTO, False)
        End Select
    End Sub

End Class
