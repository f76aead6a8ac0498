' Sets up the main MDI window when it loads and handles its shutdown, the status-bar command box
' and the recent-file menu. Load empties the temporary folder and allocates one-element data
' arrays so that later code can index them. It then reads the stored recent names, builds the
' ribbon and status bar, checks the license and starts the update check. When DEMO is set, a
' one-second timer closes the window after twenty-one ticks. Closing shuts every tab form in turn
' and cancels if one refuses; once the window is closed, the temp files listed at startup are
' deleted. Recent files live in My.Settings.Recenti, oldest first, capped at ten, and the
' application menu reads them back newest first.
Imports C1.Win.Ribbon
Imports System.IO
Imports HydrologicRisk.Module_TCEVNEW

Partial Class MDIForm1
    Inherits System.Windows.Forms.Form

    Private Sub MDIForm1_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load

        ' Runs first, so the temporary folder exists and is emptied before any other setup can
        ' write into it.
        Call Inizializza_FileList()

        ' Nascondo tabcontrol utilizzato solo durante progetazione pannello
        RT_Sezione.Visible = False

        ' Nascondo pannello Warning 
        PaneInformazioniVersioneWarning.Visible = False

        Me.ClosableTabControl1.Dock = DockStyle.Fill

        VERSION = T_Version.T_RELEASE

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ' Inizializzo file temporanei
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ReDim TcevNew(0)
        ' Array fields inside these structures are Nothing until ReDim'd. Allocating one element
        ' each lets later code read index 0 without a null reference.
        ReDim TcevNew(0).SerieStorica.x(0)
        ReDim TcevNew(0).ValoreFunzione(0)
        Dim arTCEVStruct(0) As Object

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ReDim Bacino(1)
        ' Only index 1 of Bacino is filled here. The nested arrays get one element each so that
        ' SezioniChiusura(0) and AsteSecondarieCoord(0) exist before their own inner arrays are
        ' ReDim'd.
        With Bacino(1)
            .Initialize()
            ReDim .Mcoord(0)
            ReDim .VQCoord(0)
            ReDim .ACoord(0)
            ReDim .SezioniChiusura(0)
            ReDim .DatiGen.TR(0)
            ReDim .SezioniChiusura(0).QRazionale(0)
            ReDim .SezioniChiusura(0).Sezione.Qverifica(0)
            ReDim .SezioniChiusura(0).Sezione.Esondazione(0)
            ReDim .DatiGen.OpzMp.HIM(0)
            ReDim .DatiGen.OpzMp.HIV(0)
            ReDim .AsteSecondarieCoord(0)
            ReDim .AsteSecondarieCoord(0).Mcoord(0)
            .DatiGen.NomeBacino = Lr(50493) '"Sottobacino"
        End With

        ReDim DatiPluviometrici(0)
        ReDim Legge_Pioggia(0)
        Setup_Renamed.Initialize()


        ' From here to the end of the handler, a runtime error does not stop Load; execution
        ' continues with the next statement.
        On Error Resume Next
        For I As Short = 1 To 4
            ' Reads four stored names whose key is suffixed with I, giving keys ending 1 to 4,
            ' into FileNameRecente(1..4). A missing key yields an empty string.
            FileNameRecente(I) = GetSetting(Lr(91984), Lr(92000), Lr(92009) & I, "")
        Next

        NomeFile = Module_AppPaths.WritePath(Lr(92016))

        AltezzaTesti1 = 8
        AltezzaTesti2 = 0.4


        ' TITOLO DELLA MDIForm ###########
        Me.Text = My.Application.Info.Title

        Dim percorsoIcona = Path.Combine(My.Application.Info.DirectoryPath, Lr(92027))
        If IO.File.Exists(percorsoIcona) Then
            Me.Icon = New Icon(percorsoIcona)
        End If

        CreateRibbon()

        ' The TCEV button stays visible only when the current language equals the Lr(91793) value.
        If Geostru.Translation.ClassTranslate.Translate.CurrentLanguage <> Lr(91793) Then
            Me.RB_PortataMaxPienaTCEV.Visible = False
        End If

        CreateStatusBar()

        ' STABILISCO LA CARTELLA CONTENENTE GLI ESEMPI
        ChDir(My.Application.Info.DirectoryPath)

        '###############################################################
        Call ClosableTabControl1.Initialize(Form_Disegno)

        FormSplsh.Close()


        Dim Reg_Stato As Short
        Dim Reg_Sistema As Boolean
        Dim Reg_Errata As Boolean
        ' The three ByRef values are filled by the license check. A Reg_Stato of 0 opens the
        ' activation window in the current language.
        Call LicenzaGPA_WP.CheckUpdateUserCor("", Reg_Stato, Reg_Sistema, Reg_Errata)
        If Reg_Stato = 0 Then
            Call MostraFinestraAttivazioneGPA_WP(Geostru.Translation.ClassTranslate.Translate.CurrentLanguage)
        End If

        ' GESTIONE DEMO
        If DEMO Then
            ' TimerDemo_Tick has no Handles clause, so the AddHandler below is what connects it.
            ' The interval of 1000 ms is also the step it adds to its counter.
            TimerDemo.Interval = 1000
            TimerDemo.Start()
            AddHandler TimerDemo.Tick, AddressOf TimerDemo_Tick
        Else
            TimerDemo.Enabled = False
        End If

        ' -----------------------------------------------------------------------------
        ' GESTIONE PER IL CONTROLLO DELLE VERSIONI
        ClassPub.Aggiornamenti.Start(PaneInformazioniVersione,
                             PaneInformazioniVersioneWarning,
                             CercaAggiornamenti,
                                     Geostru.Translation.ClassTranslate.Translate.CurrentLanguage,
                                     Me)

        Me.CercaAggiornamenti.Enabled = True

        ' Delete all previous updated versions
        HydrologicRisk.UpdaterFlow.CleanupPreviousBackups()

        RB_GeoDropBox.Visible = False

        TXTINFO.Text = Lr(60032) '"Current Directory : "
    End Sub

    Private Sub PaneInformazioniVersioneWarning_MouseEnter(sender As Object, e As EventArgs) Handles PaneInformazioniVersioneWarning.MouseEnter
        ' The tooltip appears only when the update checker has left a non-empty warning text.
        If Not String.IsNullOrEmpty(ClassPub.Aggiornamenti.WarningText) Then
            ToolTipStatus.ToolTipIcon = ToolTipIcon.Info
            ToolTipStatus.Show(ClassPub.Aggiornamenti.WarningText, C1StatusBar1)
        End If
    End Sub

    ''' <summary>
    ''' Milliseconds elapsed in demo mode, summed from the timer interval on each tick.
    ''' </summary>
    Dim ey As Integer
    Private Sub TimerDemo_Tick(sender As Object, e As EventArgs)
        ' Worked example: on the third tick ey is 3000, so the label shows 3 and gg is 100 - 30 =
        ' 70. gg reaches 0 at ey = 10000, and from then on opacity is no longer assigned. The
        ' window closes when ey reaches 21000, the first value above 20000.
        ey += TimerDemo.Interval
        RibbonLabelCounter.Text = (ey / 1000).ToString
        Dim gg As Integer = 100 - (ey / 100)
        If gg > 0 Then
            Me.Opacity = gg
        End If
        If ey > 20000 Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Stores the ribbon combos in shared variables, routes every ribbon command to
    ''' Form_Disegno.DoActionX, and rebuilds the quick access toolbar with a fixed set of eleven
    ''' buttons.
    ''' </summary>
    Private Sub CreateRibbon()

        ComboVertici = RCB_InputVertici
        ComboIdrogramma = RCB_IdrogrammaDiPiena
        ComboVisualizzaSezioniChiusura = RCB_SezChiusura

        AddRibbonHandler(C1Ribbon1, AddressOf Form_Disegno.DoActionX)
        SetRibbonTextByLanguage(C1Ribbon1)

        Set32IconRibbon(C1Ribbon1, True)

        ' The literal is typed Short (120S), so code that reads this Tag gets a Short, not an
        ' Integer.
        Me.RCB_InputVertici.Tag = 120S

        C1Ribbon1.Qat.MenuVisible = False
        C1Ribbon1.Qat.Items.Clear()
        C1Ribbon1.Qat.Items.Add(AMRB_Salva)
        C1Ribbon1.Qat.Items.Add(RB_Annulla)
        C1Ribbon1.Qat.Items.Add(RB_Ripeti)
        C1Ribbon1.Qat.Items.Add(RB_Copia)
        C1Ribbon1.Qat.Items.Add(RTB_Seleziona)
        C1Ribbon1.Qat.Items.Add(RB_ZoomTutto)
        C1Ribbon1.Qat.Items.Add(RB_ZoomIn)
        C1Ribbon1.Qat.Items.Add(RB_ZoomMeno)
        C1Ribbon1.Qat.Items.Add(RB_ZoomFinestra)
        C1Ribbon1.Qat.Items.Add(RB_ZoomPrecedente)
        C1Ribbon1.Qat.Items.Add(RB_StrumentiDistanza)

        UpdaterMdi.InitThread(Me, Form_Disegno)

    End Sub
    Private Sub CreateStatusBar()

        ' Add event handlers to status bar text
        AddStatusBarHandler(C1StatusBar1, AddressOf Form_Disegno.DoActionX)

        RibbonToggleButton2.Text = Lr(50599) '" Auto riprisitino del controllo "

        ' --------------------------------------------------
        UpdaterMdi.InitThread(Me, Form_Disegno)
        ' --------------------------------------------------
    End Sub
    ''' <summary>
    ''' Closes tab forms from the last tab page backward. q is the tab count before each close; if
    ''' the count has not dropped afterwards, that form refused to close, so the whole application
    ''' close is cancelled and the remaining tabs stay open.
    ''' </summary>
    Private Sub MDIForm1_FormClosing(eventSender As System.Object, eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim q As Integer = -1

        While ClosableTabControl1.TabCount > 0
            q = ClosableTabControl1.TabCount
            ' Close each form in the tabcontrol
            ClosableTabControl1.CloseForm(CType(ClosableTabControl1.TabPages(q - 1).Controls(0), Form))

            If ClosableTabControl1.TabCount = q Then
                ' Form couldn't close
                eventArgs.Cancel = True
                Exit Sub
            End If
        End While

        ' The ribbon-state polling threads end with the window (here, as Mono's Application.Exit and
        ' Restart raise no FormClosed).
        UpdaterMdi.StopThread()

        ' Runs only after every tab has closed, so a cancelled close never writes this setting.
        SaveSetting(appname:=Lr(91814), section:=Lr(91830), key:=Lr(91839), setting:=My.Application.Info.DirectoryPath & Lr(91844))

    End Sub

    Private Sub MDIForm1_Resize(eventSender As System.Object, eventArgs As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Deletes the temp files whose names File1 holds, each relative to TempDir. Each name is
    ''' checked first, so a file already gone is skipped instead of passed to Kill.
    ''' </summary>
    Private Sub MDIForm1_FormClosed(eventSender As System.Object, eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim i As Int16
        Dim TempDir As String = Module_AppPaths.TempDir

        ' ripulisco tutto. definitivamente
        For i = 0 To File1.Items.Count - 1
            System.Windows.Forms.Application.DoEvents()
            If Module_Pub.FileExists(TempDir & File1.Items(i)) Then
                Kill(TempDir & File1.Items(i))
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Makes sure TempDir exists, lists the files in it that match the Lr(91854) pattern, deletes
    ''' each one, then refreshes File1 so its list reflects the emptied folder.
    ''' </summary>
    Public Sub Inizializza_FileList()
        Dim Contatore As Int16
        Dim TempDir As String = Module_AppPaths.TempDir
        Dim File As Object

        ' SE DIRECTORY NON ESISTE LA CREO
        If Not Directory.Exists(TempDir) Then Directory.CreateDirectory(TempDir)

        File1 = New FileListBox(TempDir, Lr(91854))

        File = File1.Items.Count

        ' ripulisco tutto. definitivamente
        For Contatore = 0 To File1.Items.Count - 1
            System.Windows.Forms.Application.DoEvents()
            Kill(TempDir & File1.Items(Contatore))
        Next Contatore
        File1.Refresh()

    End Sub

    ''' <summary>
    ''' Assigning a different text raises TextChanged again, so any replacement is itself passed
    ''' back through BarraStato_TxtInfo_Change. An empty result leaves the text as typed.
    ''' </summary>
    Private Sub TXTINFO_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles TXTINFO.TextChanged
        Dim strArgomento As String

        strArgomento = Module_BarraStatoTexInfo.BarraStato_TxtInfo_Change((TXTINFO.Text))
        If Len(strArgomento) > 0 Then TXTINFO.Text = strArgomento
    End Sub
    ''' <summary>
    ''' Only the Return key acts. The typed text goes first to the navigation bar, whose non-empty
    ''' reply is shown with the Lr(91860) prefix. The same text, uppercased, is then matched against
    ''' the built-in commands.
    ''' </summary>
    Private Sub TXTINFO_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TXTINFO.KeyPress

        Dim strArgomento As String = ""
        Dim strRisposta As String = ""
        If eventArgs.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            strArgomento = TXTINFO.Text
            strRisposta = ClassPub.BarraNavigazione.BarraStato_TxtInfo_KeyPress(strArgomento, Me)
            If (strRisposta.Length > 0) Then TXTINFO.Text = Lr(91860) & strRisposta

            strArgomento = strArgomento.ToUpper()
            ' Controllo comandi nuovi #####################################################################################

            Select Case strArgomento
                Case Lr(91863), Lr(91872), Lr(91882), Lr(91888) ' SPESSORELINEEAUMENTA, SPESSORELINEEDIMINUISCI, SAP, PULISCI
                    ' The default answer is 1. An empty answer, as from Cancel, leaves the line
                    ' thickness unchanged; otherwise the value is converted with CSng and the
                    ' drawing is redrawn.
                    Dim strSpessore As String = InputBox(Lr(91688), My.Application.Info.Title, 1)
                    If Len(strSpessore) > 0 Then
                        Module_BarraStatoTexInfo.SpessoreLinee = CSng(strSpessore)
                        Form_Disegno.Redraw1()
                    End If
                Case Lr(91894)
                Case Lr(91901) '"CD", "DIR", "CARTELLA"
                    TXTINFO.Text = Lr(91860) & ShowExecutablePath(False)
                Case Lr(91650), Lr(91654)
                    TXTINFO.Text = Lr(91860) & ShowExecutablePath(False)
                Case Lr(91664), Lr(91671), Lr(91680) ' GO TA ESEMPI"
                    TXTINFO.Text = Lr(91860) & ShowExecutablePath(True)
            End Select

        End If


    End Sub
    ''' <summary>
    ''' The message box is shown before the folder choice, and the path is returned whatever the
    ''' user answers. With folderexamples, the Lr(91542) subfolder replaces the startup path only if
    ''' it exists. A Yes answer opens the chosen path through the Lr(91552) process with shell
    ''' execute.
    ''' </summary>
    Public Function ShowExecutablePath(Optional folderexamples As Boolean = False) As String
        ' Ottiene il percorso della directory corrente dell'applicazione
        Dim currentPath As String = System.Windows.Forms.Application.StartupPath

        ' Mostra un MessageBox con il percorso
        Dim result As DialogResult = MessageBox.Show(Lr(91700) & currentPath & Lr(91733), Lr(91530), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If folderexamples Then
            ' Esempio: combina un sottocartella, ad esempio "Data"
            Dim folderPath As String = currentPath & Lr(91542) ' Cambia "Data" con il nome della cartella che vuoi raggiungere

            If System.IO.Directory.Exists(folderPath) Then
                currentPath = folderPath
            End If


        End If
        ' Controlla se l'utente ha risposto "Si"
        If result = System.Windows.Forms.DialogResult.Yes Then
            ' Apre il percorso con Windows Explorer
            Process.Start(New ProcessStartInfo(Lr(91552), currentPath) With {.UseShellExecute = True})
        End If
        ' Ritorna il percorso
        Return currentPath
    End Function

    ''' <summary>
    ''' The right pane is cleared and rebuilt on every drop-down, so each recent item and its Click
    ''' handler exist only for that opening. The first entry is a disabled text item.
    ''' </summary>
    Private Sub RibbonApplicationMenu1_DropDown(sender As Object, e As EventArgs) Handles RibbonApplicationMenu1.DropDown

        ' Cleare right pane
        RibbonApplicationMenu1.RightPaneItems.Clear()

        ' Textual info
        Dim RLI As New C1.Win.Ribbon.RibbonListItem(New RibbonButton(Lr(91565)))
        RibbonApplicationMenu1.RightPaneItems.Add(RLI)
        RLI.Enabled = False

        ' Display recents
        Dim s As String
        For Each s In GetRecentiChecked()
            ' The item shows only the file name. The full path is kept in ToolTip, and the item
            ' carries Tag 99999 into DoActionExecute_FormDisegno through the sender.
            Dim RLI2 As New C1.Win.Ribbon.RibbonListItem(New C1.Win.Ribbon.RibbonButton(System.IO.Path.GetFileName(s)))
            RLI2.ToolTip = s
            RLI2.Tag = 99999
            RLI = RLI2
            AddHandler RLI.Click, AddressOf RecentClick
            RibbonApplicationMenu1.RightPaneItems.Add(RLI)
        Next

    End Sub
    Private Sub RecentClick(sender As Object, e As System.EventArgs)
        Form_Disegno.DoActionExecute_FormDisegno(sender)
    End Sub

    ''' <summary>
    ''' Copies Recenti into an array that starts with no elements and grows by one per entry, then
    ''' reverses it. Worked example: stored [a, b, c], with c added last, returns [c, b, a]. An
    ''' empty or new collection returns a zero-length array.
    ''' </summary>
    Function GetRecentiChecked() As String()
        If My.Settings.Recenti Is Nothing Then
            My.Settings.Recenti = New System.Collections.Specialized.StringCollection()
        End If

        Dim i = -1
        Dim listfiles(i) As String

        For Each s In My.Settings.Recenti
            i = i + 1
            ReDim Preserve listfiles(i)

            listfiles(i) = s
        Next
        Array.Reverse(listfiles)
        Return listfiles
    End Function


    ' Last 10 files
    Sub AggiungiRecente(path As String)

        If My.Settings.Recenti Is Nothing Then
            My.Settings.Recenti = New System.Collections.Specialized.StringCollection()
        End If

        Dim root As System.Collections.Specialized.StringCollection = My.Settings.Recenti

        ' Removing an existing copy before adding means a reopened file moves to the newest end
        ' instead of appearing twice.
        If root.Contains(path) Then
            root.Remove(path)
        End If
        ' The oldest entry is dropped at 10 after the duplicate check, so re-adding a path already
        ' in a full list keeps all 10 entries.
        If root.Count = 10 Then
            ' Index 0 holds the oldest entry, because new paths are always appended at the end.
            root.RemoveAt(0)
        End If

        root.Add(path)

        root = Nothing

        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Persists My.Settings, including the recent list, when the form has closed.
    ''' </summary>
    Protected Overrides Sub OnClosed(e As EventArgs)
        My.Settings.Save()
    End Sub

    Private Sub PaneInformazioniVersione_Click(sender As Object, e As EventArgs) Handles PaneInformazioniVersione.Click
        ClassRegistrazione.MostraAbout()
    End Sub

    Private Sub Picture1_Paint(sender As Object, e As PaintEventArgs) Handles Picture1.Paint

    End Sub

    ''' <summary>
    ''' The warning pane's click and VerificaAggiornamenti both run the same asynchronous update
    ''' check and offer.
    ''' </summary>
    Private Async Sub PaneInformazioniVersioneWarning_Click(sender As Object, e As EventArgs) Handles PaneInformazioniVersioneWarning.Click
        Await HydrologicRisk.UpdaterFlow.CheckAndOfferAsync()
    End Sub

    Public Async Sub VerificaAggiornamenti()
        Await HydrologicRisk.UpdaterFlow.CheckAndOfferAsync()
    End Sub
End Class
