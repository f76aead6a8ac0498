Imports hydrologicrisk
Imports hydrologicrisk.Module_Grafica
Imports C1.Win.Ribbon

' The hydrological and hydraulic calculation jobs, each reached as the program reaches it (the
' drawing's dispatcher with an item carrying the command number, or the job's own form and
' buttons), on one small basin built here: a 2000 m square with spot heights, a straight main
' channel (z 350, 200, 110) and two closing sections crossing it at y = 1000 and y = 300, inserted
' through the drawing's own crossing and insertion routines. Numbers in the asserts were checked
' by hand (comments give the working).
<Collection("Program")>
Public Class CalculationJobsTests

    Private Shared ReadOnly Property Fd As Form_Disegno
        Get
            Return hydrologicrisk.My.MyProject.Forms.Form_Disegno
        End Get
    End Property

    Private Shared Function Campo(nome As String) As Object
        Return GetType(Form_Disegno).GetField(nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Fd)
    End Function

    Private Shared Function C(x As Double, y As Double, Optional z As Double = 0) As Coord
        Return New Coord With {.x = x, .Y = y, .z = z}
    End Function

    Private Shared Sub Esegui(id As Integer, Optional item As RibbonButton = Nothing)
        Fd.DoActionExecute_FormDisegno(If(item, New RibbonButton() With {.Tag = id}))
    End Sub

    ' Runs act while a timer waits for a shown window of type T, hands it to dentro and closes it.
    Private Shared Sub ConFinestra(Of T As Form)(act As Action, Optional dentro As Action(Of T) = Nothing)
        Dim tm As New Timer With {.Interval = 100}
        Dim err As Exception = Nothing
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                If f Is Nothing Then Return
                                tm.Stop()
                                Try
                                    If dentro IsNot Nothing Then dentro(f)
                                Catch ex As Exception
                                    err = ex
                                End Try
                                If Not f.IsDisposed Then f.Close()
                            End Sub
        tm.Start()
        Try
            act()
        Finally
            tm.Dispose()
        End Try
        If err IsNot Nothing Then Throw New Exception("inside the window", err)
    End Sub

    ' Runs act, closing the program's message boxes; returns how many there were.
    Private Shared Function Messaggi(act As Action) As Integer
        Dim n = 0
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each m In Application.OpenForms.OfType(Of Form)().Where(Function(w) w.GetType().Name.Contains("MessageBox")).ToList()
                                    n += 1 : m.Close()
                                Next
                            End Sub
        tm.Start()
        Try
            act()
        Finally
            tm.Dispose()
        End Try
        Return n
    End Function

    ' The main window shown as at start, and the basin described above with three return periods.
    Public Sub New()
        Dim mdi = hydrologicrisk.My.MyProject.Forms.MDIForm1
        If Not mdi.Visible Then mdi.Show() : Application.DoEvents()
        If Setup_Renamed.ScalaleggePioggia Is Nothing Then Setup_Renamed.Initialize()
        Fd.AzzeraDisegno(False)
        DatiBloccati = False
        With Bacino(1).DatiGen
            ReDim .tr(3) : ReDim Legge_Pioggia(3)
            Dim v() As Short = {0, 10, 30, 100}, a() As Single = {0, 41.28, 48.43, 56.1}
            For j = 1 To 3
                .tr(j).Valore = v(j) : .tr(j).Colore = Drawing.ColorTranslator.ToOle(Drawing.Color.Red)
                Legge_Pioggia(j).Initialize() : Legge_Pioggia(j).TempoRitorno = v(j)
                Legge_Pioggia(j).a = a(j) : Legge_Pioggia(j).n = 0.32
            Next
            .Metodo_TC = 1 : .Metodo_AltitudineMedia = 1
        End With
        Bacino(1).Mcoord = {C(0, 0), C(100, 100, 150), C(2100, 100, 160), C(2100, 2100, 400), C(100, 2100, 380)}
        Bacino(1).VQCoord = {C(0, 0), C(600, 1100, 250), C(1600, 1100, 260), C(1100, 1600, 300), C(1100, 600, 180)}
        Bacino(1).ACoord = {C(0, 0), C(1100, 2000, 350), C(1100, 1100, 200), C(1100, 200, 110)}
        For Each y In {1000.0, 300.0}
            Dim Dis() As Coord = {C(0, 0), C(800, y), C(1400, y)}
            Dim ix, iy, q As Double, sl As Single, t As String = ""
            IntersezioneAstaSezione(Dis(1), Dis(2), ix, iy, q, sl, t)
            Dim n = SezioneChiusura_Ins2(Dis, ix, iy, q, sl, t)
            ReDim Preserve Bacino(1).SezioniChiusura(n).Sezione.Qverifica(3)
            ReDim Preserve Bacino(1).SezioniChiusura(n).QRazionale(3)
            ReDim Preserve Bacino(1).SezioniChiusura(n).Sezione.Esondazione(3)
            Bacino(1).SezioniChiusura(n).Generazioneautomaticabacino = 1
            For j = 1 To 3
                Bacino(1).SezioniChiusura(n).QRazionale(j).tr = Bacino(1).DatiGen.tr(j).Valore
            Next
        Next
        Fd.Init_Tools()
        Esegui(50114)                                   ' the whole basin shown (combo at 0)
        ' Terrain in its registered state (after the drawing's own start registers its key).
        Terrain.TerrModule.LicKey = Terrain.ad.bw(20348)
    End Sub

    ' The hydrographic analysis as the program runs it (5200) without its window: the sub-basins
    ' of the sections, then the computation.
    Private Shared Sub Analisi()
        Fd.GeneraSottoBacini()
        Module_Calculation.Calcolo()
    End Sub

    ' Trapezoidal sections (base 6, banks at 45 degrees, 3.5 high, a berm point beyond the right
    ' bank), wet on points 1 to 4, with the uniform-flow velocity and discharge of Ks 30 and slope
    ' 0.01 (A 33.25, R 2.091, V 4.907, Q 163.15) and assigned flows.
    Private Shared Sub Sezioni()
        Dim qa(,) As Single = {{0, 6, 7, 8}, {0, 14.5, 17, 19.7}}
        For j = 1 To 2
            Dim zb = Bacino(1).SezioniChiusura(j).Pm.z
            With Bacino(1).SezioniChiusura(j).Sezione
                .Coordinate = {C(0, 0), C(295, zb + 3.5), C(298.5, zb), C(304.5, zb), C(308, zb + 3.5), C(312, zb + 3.5)}
                .IndiciSezioneWet = String.Join(aq.gk(15000), {"1", "2", "3", "4"})
                .Box.Min.Y = zb : .Box.Max.Y = zb + 3.5
                .Ks = 30 : .Coriolis = 1
                .MotoUniforme.Vm = 4.907 : .MotoUniforme.Q = 163.15
                For i = 1 To 3
                    .Qverifica(i).QAssegnata = qa(j - 1, i) : .Qverifica(i).tr = Bacino(1).DatiGen.tr(i).Valore
                Next
            End With
        Next
    End Sub

    <Fact>
    Public Sub DatiGenerali_OkStoresTextsAndReturnPeriods()
        Dim f As New Form_DatiGenerali
        f.Show()
        f._Text1_1.Text = "Prova" : f._Text1_4.Text = "13,5" : f._Text1_0.Text = "850"
        f.Fg2(1, 2) = 20 : f.Fg2(2, 2) = 50 : f.Fg2(3, 2) = ""
        f._Commandg_1.PerformClick()
        With Bacino(1).DatiGen
            Assert.Equal("Prova", .DescrizioneLavoro)
            Assert.Equal(13.5F, .Temperatura_Media_Annua)
            Assert.Equal(2, UBound(.tr))
            Assert.Equal(50S, .tr(2).Valore)
            Assert.Equal(2, UBound(Bacino(1).SezioniChiusura(2).QRazionale))
            Assert.Equal(50S, Bacino(1).SezioniChiusura(2).Sezione.Esondazione(2).tr)
        End With
        ' A grid filled to its last row keeps every return period.
        f = New Form_DatiGenerali
        f.Show()
        Dim n = f.Fg2.Rows.Count - 1
        For j = 1 To n
            f.Fg2(j, 1) = "d" & j : f.Fg2(j, 2) = 10 * j
        Next
        f._Commandg_1.PerformClick()
        Assert.Equal(n, UBound(Bacino(1).DatiGen.tr))
    End Sub

    ' The frame's note, the trial's disabled TCEV choice.
    <Fact>
    Public Sub DatiGenerali_FrameNoteAndTrialChoices()
        Dim f As New Form_DatiGenerali
        f.Show()
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Frame1, {EventArgs.Empty})
        Assert.Equal(Utility.Lr(50079), f.Txtnote.Text)
        Assert.False(f._OptMqp_1.Enabled)
        f.Close()
    End Sub

    ' Whole basin: area 4 km², perimeter 8000 (all four sides), mean altitude of boundary and
    ' inner points (150+160+400+380+250+260+300+180)/8 = 260, Giandotti Tc = (4*2 + 1.5*1.8) /
    ' (0.8*sqrt(260-110)) = 1.0921 h. Section at y = 1000: upstream boundary and closing point,
    ' triangle of 1.1 km², perimeter 2*1486.6+2000, mean (400+380+190+300)/4 = 317.5, Tc 0.6305 h.
    ' The window opens on the whole basin, and leaving one of its boxes writes the same values back.
    <Fact>
    Public Sub AnalisiIdrografica_MorphometryAndTimesInSynthesisWindow()
        Dim area As String = "", basin As String = "", tc0 As Single
        ConFinestra(Of Form_Sintesi)(Sub() Esegui(5200), Sub(s)
                                                            tc0 = Bacino(1).SezioniChiusura(0).Tc
                                                            basin = s._Text1_1.Text        ' the basin node, selected at start
                                                            GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(s._Text1_2, {EventArgs.Empty})
                                                            s.Load_Text(1)
                                                            area = s._Text1_1.Text
                                                            ' The group node loads nothing: leaving a box that still shows section 1 leaves section 0 as it is.
                                                            s.Trv.SelectedNode = s.Trv.Nodes.Find("sintesi", True)(0)
                                                            GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(s._Text1_2, {EventArgs.Empty})
                                                        End Sub)
        With Bacino(1).SezioniChiusura(0)
            Assert.Equal(4000000.0F, .AreaBacino)
            Assert.Equal(8000.0F, .PerimetroBacino)
            Assert.Equal(260.0F, .AltitudinemediaBacino)
            Assert.Equal(1.0921, tc0, 3)
            Assert.Equal(1.09F, .Tc)                                          ' as shown, 2 decimals
        End With
        With Bacino(1).SezioniChiusura(1)
            Assert.Equal(1100000.0F, .AreaBacino)
            Assert.Equal(4973.2, .PerimetroBacino, 1)
            Assert.Equal(317.5F, .AltitudinemediaBacino)
            Assert.Equal(0.6305, .Tc, 3)
        End With
        Assert.Equal("1.1", area)
        Assert.Equal("4", basin)
        Assert.True(Bacino(1).DatiGen.AnalisiIdrografica)
    End Sub

    ' Locked data are not recomputed; the Tc methods, their limits.
    <Fact>
    Public Sub AnalisiIdrografica_LockAndTcMethods()
        Esegui(5330)
        Assert.True(DatiBloccati)
        Module_Calculation.Calcolo()
        Assert.Equal(0.0F, Bacino(1).SezioniChiusura(0).Tc)
        Esegui(5330)
        Assert.False(DatiBloccati)
        Assert.Equal(0.0F, Module_Calculation.Tc_Giandotti(4, 100, 2, 110))      ' mean altitude below the section
        Assert.Equal(5.0F, Module_Calculation.Tc_Viparelli(18))
        Assert.Equal(6.0F, Module_Calculation.Tc_Zanframundo(8, 64), 4)
        Assert.Equal(0, CDbl(Module_Calculation.Tc_Kirpich(2, 0)))
        Bacino(1).DatiGen.Metodo_TC = 2                                        ' drop of the whole channel 240 m
        Assert.Equal(6 * 1.8 ^ (2 / 3) / 240 ^ (1 / 3), Module_Calculation.TempoCorrivazione(4000000, 260, 1800, 110), 4)
        Bacino(1).DatiGen.Metodo_TC = 9
        Module_Calculation.TempoCorrivazione(4000000, 260, 1800, 110)
        Assert.Equal(CByte(1), Bacino(1).DatiGen.Metodo_TC)
    End Sub

    ' Boundary and 4 spot heights: 8 points, 4 on the hull, 2*8-2-4 = 10 triangles, coloured; a
    ' point-exclusion step of 2 keeps spot heights 1 and 3 (6 points, 6 triangles).
    <Fact>
    Public Sub Triangolazione_TrianglesColoursAndExclusionStep()
        Dim k1 = aq.gk(1338), k2 = aq.gk(1359), k3 = aq.gk(1364)
        Try
            Esegui(5240)
            Assert.Equal(10, Module_Triangulator.TIN.tr.TriangleCount)
            Assert.NotEqual(Module_Triangulator.TIN.tr.Color(1), Module_Triangulator.TIN.tr.Color(10))
            SaveSetting(k1, k2, k3, "2")
            Esegui(5240)
            Assert.Equal(6, Module_Triangulator.TIN.tr.TriangleCount)
        Finally
            SaveSetting(k1, k2, k3, "1")
        End Try
    End Sub

    ' In its demo state the library refuses: the mesh is left empty and the drawing still redraws.
    <Fact>
    Public Sub Triangolazione_RefusedInDemoStateLeavesEmptyMesh()
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f In Application.OpenForms.OfType(Of Terrain.FProt)().ToList()
                                    f.Close()
                                Next
                            End Sub
        Terrain.TerrModule.LicKey = ""
        tm.Start()
        Try
            Esegui(5240)
            Assert.Equal(0, Module_Triangulator.TIN.tr.TriangleCount)
            Fd.Redraw1()
        Finally
            tm.Dispose()
            Terrain.TerrModule.LicKey = Terrain.ad.bw(20348)
        End Try
        Assert.False(Terrain.TerrModule.ProtDone)
    End Sub

    ' Five years of maxima rising by 5 mm at 1 h: mean 30, sigma 7.906, alpha 1.283/7.906 and
    ' u = 30 - 0.5772/alpha = 26.443, so h(T=10, 1 h) = u - ln(-ln 0.9)/alpha = 40.31; the other
    ' durations scale alike, so the log fit of the depths of T=10 (in proportion to 20, 30, 38, 47,
    ' 58) gives a = 41.16, n = 0.33.
    <Fact>
    Public Sub LeggePioggia_GumbelAndLawPerReturnPeriod()
        Dim h() As Single = {20, 30, 38, 47, 58}
        ReDim DatiPluviometrici(5)
        For i = 1 To 5
            With DatiPluviometrici(i)
                .Anno = 2000 + i
                Dim d = (i - 1) * 0.25F
                .P_Durata1H = h(0) * (1 + d) : .P_Durata3H = h(1) * (1 + d) : .P_Durata6H = h(2) * (1 + d)
                .P_Durata12H = h(3) * (1 + d) : .P_Durata24H = h(4) * (1 + d)
            End With
        Next
        Dim h10 As Object = Nothing, ore As String() = Nothing
        ' A stored law with fewer return periods than the basin is grown to the basin's three.
        ReDim Preserve Legge_Pioggia(1)
        ConFinestra(Of Form_LeggePioggia)(Sub() Esegui(5230), Sub(f)
                                                                 f.SSCommand2.PerformClick()
                                                                 h10 = f.Fg3(1, 2)
                                                                 ore = {f.Fg2(0, 3), f.Fg3(0, 6), f.Fg4(0, 6)}
                                                                 f.CmdOk.PerformClick()
                                                             End Sub)
        Assert.Equal(40.31, CDbl(h10), 2)
        ' Columns 3 to 6 hold the 3, 6, 12 and 24-hour depths, and their headers say so.
        Assert.Equal({"3", "24", "24"}, ore.Select(Function(t) t.Replace(Utility.Lr(50344, ""), "")))
        Assert.Equal(10S, Legge_Pioggia(1).TempoRitorno)
        Assert.Equal(0.33F, Legge_Pioggia(1).n)
        Assert.Equal(41.16, Legge_Pioggia(1).a, 2)
        Assert.Equal(5, UBound(DatiPluviometrici))
        Assert.Equal(100S, Legge_Pioggia(3).TempoRitorno)
        Assert.True(Legge_Pioggia(3).a > Legge_Pioggia(2).a)
    End Sub

    ' The data grid's Ins/Del (rows with numbers), the log-scale boxes, Copy Graph; the Gumbel and
    ' fit rules: T = 1 gives 0, exact depths 30 t^0.4 give back a = 30, n = 0.4.
    <Fact>
    Public Sub LeggePioggia_GridKeysScaleBoxesCopyGraphAndRules()
        Dim f As New Form_LeggePioggia
        f.Show()
        For r = 1 To 3
            f.Fg2(r, 1) = 2000S + r : f.Fg2(r, 2) = 10 * r
        Next
        Dim tasto = Sub(k As Keys)
                        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Fg2, {New KeyEventArgs(k)})
                    End Sub
        f.Fg2.Select(2, 1, 2, 6) : tasto(Keys.Delete)
        Assert.Equal(2003S, f.Fg2(2, 1))
        Assert.True(String.IsNullOrEmpty(CStr(f.Fg2(3, 1))))
        f.Fg2.Select(2, 1) : tasto(Keys.Insert)
        Assert.True(String.IsNullOrEmpty(CStr(f.Fg2(2, 1))))
        Assert.Equal(2003S, f.Fg2(3, 1))
        f.ChKY.CheckState = CheckState.Checked
        f.ChKY.CheckState = CheckState.Unchecked
        Assert.Equal(0S, Setup_Renamed.ScalaleggePioggia(1))
        f.SSTab1.SelectedIndex = 1
        Assert.True(f.MSChart1.ChartAreas(0).AxisX.IsLogarithmic)
        f.ChKX.CheckState = CheckState.Checked
        f.ChKX.CheckState = CheckState.Unchecked
        Assert.False(f.MSChart1.ChartAreas(0).AxisX.IsLogarithmic)
        Clipboard.Clear()
        f.mnucopiag.PerformClick()
        Assert.True(Clipboard.ContainsImage())
        ' Copy takes the grid the user works in.
        f.Fg4(1, 7) = "41.5" : f.Fg4.Select(1, 7) : f.ActiveControl = f.Fg4
        f.mnucopy.PerformClick()
        Assert.Equal("41.5", Clipboard.GetText().Trim())
        Assert.Equal(0.0F, f.Hmax(1S, 0.2F, 20))
        Dim a, n As Single
        f.Hcrit_Fattori(10, 30, 30 * 3 ^ 0.4F, 30 * 6 ^ 0.4F, 30 * 12 ^ 0.4F, 30 * 24 ^ 0.4F, n, a)
        Assert.Equal(30.0F, a, 3)
        Assert.Equal(0.4F, n, 4)
        f.Close()
    End Sub

    ' Station of 12 months (P 791 mm, T 14.54 °C, driest month 30 mm at 23 °C): aridity index
    ' (791/24.54 + 12*30/33)/2 = 21.57 < 25, first column; Cv = (2*.03+1*.26+11*.07+6*.17)/20 =
    ' 0.1055, Cp = (4*.21+6*.185+7*.16+2*.12+1*.06)/20 = 0.1685, Ca = (6*.22+5*.12+8*.01)/20 = 0.1,
    ' Cd = 0.374; the report prints the station.
    <Fact>
    Public Sub CoefficienteDeflusso_KennesseyAndReport()
        Dim p() As Single = {81, 70, 60, 50, 60, 40, 30, 30, 80, 100, 90, 100}
        Dim t() As Single = {7.5, 7, 9, 13, 17, 21, 23, 23, 20, 15, 11, 8}
        Dim s() As Single = {2, 1, 11, 6, 4, 6, 7, 2, 1, 6, 5, 8, 1}
        ConFinestra(Of Form_CoefficienteDeflusso)(Sub() Esegui(5210), Sub(f)
                                                                         f.TxtStazione.Text = "Aprutino"
                                                                         For i = 1 To 12
                                                                             f.FgStazione(i, 2) = p(i - 1) : f.FgStazione(i, 3) = t(i - 1)
                                                                         Next
                                                                         For i = 1 To 13
                                                                             f.FgAree(i, 2) = s(i - 1)
                                                                         Next
                                                                         f.CmdOk.PerformClick()
                                                                     End Sub)
        With Bacino(1).Coeficientedeflusso
            Assert.Equal(21.57, .IndiceAridita, 2)
            Assert.Equal(0.1055, .CV, 4)
            Assert.Equal(0.1685, .cp, 4)
            Assert.Equal(0.1, .CA, 4)
            Assert.Equal(0.374, .Cd, 4)
        End With
        Dim tx As New TXTextControl.TextControl
        Module_Report.cStampa = New Geostru.Report.ClassPrintReport(tx)
        Module_Report.Stampa_Coefficiente_Deflusso(tx)
        Assert.Contains("Aprutino", tx.Text)
    End Sub

    ' More humid stations take the other columns; with no surfaces the coefficients are 0.
    <Fact>
    Public Sub CoefficienteDeflusso_AridityColumnsAndNoSurfaces()
        Dim f As New Form_CoefficienteDeflusso
        f.Show()
        For i = 1 To 12
            f.FgStazione(i, 2) = 100 : f.FgStazione(i, 3) = 10       ' Ia = (1200/20 + 60)/2 = 60
        Next
        f.FgAree(1, 2) = 1
        f.Calcolo()
        Assert.Equal(0.05F, Bacino(1).Coeficientedeflusso.CV)
        Assert.Equal(0.0F, Bacino(1).Coeficientedeflusso.cp)
        For i = 1 To 12
            f.FgStazione(i, 2) = 55                                  ' Ia = (660/20 + 33)/2 = 33
        Next
        f.Calcolo()
        Assert.Equal(0.04F, Bacino(1).Coeficientedeflusso.CV)
        f.Close()
    End Sub

    ' Section at y = 1000 (1.1 km², Tc 0.6305 h), T = 10: h = 41.28*0.6305^0.32 = 35.62 mm and
    ' Q = 0.4*35.62*1.1/(3.6*0.6305) = 6.904 m³/s, assigned to the section's check; a section
    ' without Tc gives 0; the report prints the flow.
    <Fact>
    Public Sub PortataRazionale_PeakFlowsAssignedAndReported()
        Analisi()
        Bacino(1).Coeficientedeflusso.Cd = 0.4
        Bacino(1).SezioniChiusura(2).Tc = 0
        ConFinestra(Of Form_PortataRazionale)(Sub() Esegui(5270), Sub(f)
                                                                     Assert.Equal(0.4, CDbl(f.Fg2(2, 4)), 4)
                                                                     f.CmdOk.PerformClick()
                                                                 End Sub)
        With Bacino(1).SezioniChiusura(1)
            Assert.Equal(35.62, .QRazionale(1).Hcrit, 2)
            Assert.Equal(6.904, .QRazionale(1).QPiena, 3)
            Assert.Equal(.QRazionale(1).QPiena, .Sezione.Qverifica(1).QAssegnata)
            Assert.Equal(0.4F, .CoefDeflusso)
        End With
        Assert.Equal(0.0F, Bacino(1).SezioniChiusura(2).QRazionale(3).QPiena)
        Dim tx As New TXTextControl.TextControl
        Module_Report.cStampa = New Geostru.Report.ClassPrintReport(tx)
        Module_Report.Stampa_Q_Razionale(tx)
        Assert.Contains("6.90", tx.Text)
    End Sub

    ' Kuichling for every section from the grid's menu: 532.5/(4+16.2)+5 = 31.361 m³/s km², times
    ' 4 km² = 125.446; Copy puts the selected cells on the clipboard.
    <Fact>
    Public Sub PortataUdometrici_KuichlingForAllSectionsAndCopy()
        Analisi()
        ConFinestra(Of Form_PortataUdometrici)(Sub() Esegui(5260), Sub(f)
                                                                      f.Fg2.Select(1, 3)
                                                                      f.mnucalcoA.PerformClick()
                                                                      f.Fg2.Select(1, 4, 1, 5)
                                                                      Clipboard.Clear()
                                                                      f.mnucopia.PerformClick()
                                                                      Assert.Equal("31.361" & vbTab & "125.446", Clipboard.GetText().Trim())
                                                                      f.CmdOk.PerformClick()
                                                                  End Sub)
        Assert.Equal("Kuichling", Bacino(1).SezioniChiusura(0).PortataUdometrici.AutoreNome)
        Assert.Equal(125.446F, Bacino(1).SezioniChiusura(0).PortataUdometrici.Portata)
    End Sub

    ' TCEV level 1 with the zone's regional parameters on 30 maxima: the quantile of T = 100 is
    ' 129.44 (F = exp(-L1 e^(-x/T1) - L2 e^(-x/T2)) = 0.99 there); a section's flow is its index
    ' flow times the growth factor, assigned to its check.
    <Fact>
    Public Sub Tcev_RegionalEstimateAndSectionFlow()
        Dim x() As Double = {46.8, 53.1, 56.9, 78.4, 53.0, 73.2, 22.2, 40.5, 78.7, 48.0, 69.0, 27.8, 40.6, 33.0, 43.4,
                             44.7, 19.9, 32.0, 34.2, 71.9, 54.7, 29.8, 57.1, 28.9, 46.5, 28.4, 15.7, 64.6, 31.7, 31.9}
        Dim f As New Form_NewTCEV
        f.Show()
        For i = 1 To 30
            f.FG2(i, 1) = i : f.FG2(i, 2) = x(i - 1)
        Next
        f.RdBTCEV1.Checked = True
        f.CmbZona.SelectedIndex = 1 : f.CmbZona.SelectedIndex = 0
        GetType(Form_NewTCEV).GetMethod("PushCalcolo_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
        Dim fine = Now.AddSeconds(60)
        Do While CStr(f.FGTr(3, 2)) = "" AndAlso Now < fine
            Application.DoEvents() : Threading.Thread.Sleep(20)
        Loop
        Assert.Equal(129.44, CDbl(f.FGTr(3, 2)), 2)
        Dim xpt = CDbl(f.FGTr(3, 3))
        f.FGQ(3, 3) = xpt : f.FGQ(3, 4) = 20
        f.Modifica_Q(3, 4)
        f.Save_FgQ(1, 3)
        Assert.Equal(20 * xpt, Bacino(1).SezioniChiusura(1).QRazionale(3).QPiena, 3)
        Assert.Equal(Bacino(1).SezioniChiusura(1).QRazionale(3).QPiena, Bacino(1).SezioniChiusura(1).Sezione.Qverifica(3).QAssegnata)
        f.Close()
    End Sub

    ' Section at y = 1000 (1.1 km², channel slope 160/1000 = 16 %), McSparran-Cenedella K, n; the
    ' hydrographs of the return periods differ only by the rain law's a (same n): Q100/Q10 = 56.1/41.28.
    ' Then Nash, listed under its own name.
    <Fact>
    Public Sub OndaPiena_HydrographOfChosenSectionAndSubBasinView()
        Analisi()
        Bacino(1).Coeficientedeflusso.Cd = 0.5
        hydrologicrisk.My.MyProject.Forms.MDIForm1.ComboIdrogramma.SelectedIndex = 1
        Esegui(5280)
        Dim f = hydrologicrisk.My.MyProject.Forms.Form_OndaPiena
        Try
            f.CmpParametri.SelectedIndex = 1
            f.CmbTR.SelectedIndex = 1
            f.CmbTR.SelectedIndex = 0
            Dim q10 = Enumerable.Range(1, f.FG2.Rows.Count - 1).Max(Function(r) ValR(f.FG2(r, 2)))
            f.CmbTR.SelectedIndex = 2
            Dim y = 1.1 * 0.3862673, s = 16.0 * 10, mc = 3.34 * y ^ 0.297 * s ^ -0.354, n1 = 5.52 * y ^ 0.208 * s ^ -0.447
            Dim n = 4.1 * n1 / mc
            Assert.Equal(n, ValR(f.TXTN.Text), 2)
            Assert.Equal(n1 / (n - 1), ValR(f.TXTK.Text), 2)
            Dim q100 = Enumerable.Range(1, f.FG2.Rows.Count - 1).Max(Function(r) ValR(f.FG2(r, 2)))
            Assert.True(q10 > 1)
            Assert.Equal(56.1 / 41.28, q100 / q10, 2)
            ' Nash, chosen by its name, with a basin slope of 0.2 (20 %): A = 1.1 km² = 0.4249 mi²,
            ' L = 1 km = 0.6215 mi, tp = 27.6·A^0.3·20^-0.3 = 8.691, tl = 0.41·L^-0.1 = 0.4300,
            ' K = tl·tp = 3.737, n = 1/tl = 2.326.
            Bacino(1).SezioniChiusura(1).PendenzaBacino = 0.2
            f.CmpParametri.SelectedIndex = f.CmpParametri.Items.IndexOf("Nash")
            Assert.Equal({"3.74", "2.33"}, {f.TXTK.Text, f.TXTN.Text})
            ' Hand-edited K and n, saved, are shown again when the window opens anew.
            f.TXTK.Text = "5.00" : f.TXTN.Text = "3.00"
            f.SSCommand2.PerformClick()
            Esegui(5280)
            f = hydrologicrisk.My.MyProject.Forms.Form_OndaPiena
            Assert.Equal({"5.00", "3.00"}, {f.TXTK.Text, f.TXTN.Text})
            ' With no return periods there is no curve, and the results tab still opens.
            ReDim Bacino(1).DatiGen.tr(0)
            f.SSCommand2.PerformClick()
            Esegui(5280)
            f = hydrologicrisk.My.MyProject.Forms.Form_OndaPiena
            f.SSTab1.SelectedIndex = 1
            Assert.Equal(1, f.SSTab1.SelectedIndex)
        Finally
            hydrologicrisk.My.MyProject.Forms.MDIForm1.ClosableTabControl1.CloseForm(f)
        End Try
        Analisi()
        hydrologicrisk.My.MyProject.Forms.MDIForm1.ComboVisualizzaSezioniChiusura.SelectedIndex = 1
        Esegui(50114)
        Assert.Equal(1, Campo("SottoBacinoVista"))
        Assert.True(Campo("NascondiTriangolazione"))
    End Sub

    ' Sorting against the flow puts the section nearest the outlet first; inverting the channel
    ' and recomputing the sections moves their crossing to the other segment.
    <Fact>
    Public Sub Sezioni_SortInvertAndRecomputeOnChannel()
        Esegui(50776)
        Assert.Equal(300.0, Bacino(1).SezioniChiusura(1).Pm.Y)
        Esegui(60030)
        Assert.Equal(110.0, Bacino(1).ACoord(1).z)
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim m = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(w) w.GetType().Name.Contains("MessageBox"))
                                If m Is Nothing Then Return
                                tm.Stop()
                                m.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick()
                            End Sub
        tm.Start()
        Esegui(50777)
        tm.Dispose()
        Assert.Equal("1", Bacino(1).SezioniChiusura(1).Pm.t)        ' 300 now lies on (200)-(1100)
        Assert.Equal(120.0, Bacino(1).SezioniChiusura(1).Pm.z, 3)
    End Sub

    ' Uniform-flow depths of the last section (target areas Q/V = 14.5/4.907 etc., levels every
    ' 0.10 from 0.05: A(0.55) = 6.55*0.55 = 3.60) as the options' downstream heights.
    <Fact>
    Public Sub OpzioniCalcolo_DownstreamHeightsFromUniformFlow()
        Sezioni()
        ConFinestra(Of FRM_OPZCALCOLO)(Sub() Esegui(5250), Sub(f)
                                                              f._OptM_1.Checked = True
                                                              f._Commandg_1.PerformClick()
                                                          End Sub)
        Assert.Equal({0.0F, 0.55F, 0.55F, 0.65F}, Bacino(1).DatiGen.OpzMp.HIM)
        Assert.Equal(CSng(0.1), Bacino(1).DatiGen.OpzMp.PassoDH)
        ' With a single closing section the heights are checked against it, with no message.
        ReDim Preserve Bacino(1).SezioniChiusura(1)
        Assert.Equal(0, Messaggi(Sub() ConFinestra(Of FRM_OPZCALCOLO)(Sub() Esegui(5250), Sub(f)
                                                                                            f._OptM_1.Checked = True
                                                                                            f._Commandg_1.PerformClick()
                                                                                        End Sub)))
    End Sub

    ' Section at y = 1000, T = 10: Q/V = 6/4.907 = 1.223 m², first level above it 0.20 (A 1.24),
    ' water edges at 298.3 and 304.7, Q = 1.24*4.907 = 6.08 below 163.15: verified; the flood
    ' edges are laid off along the section line from its first end (800 + 298.3).
    <Fact>
    Public Sub VerificaMotoUniforme_DepthsEdgesAndFloodPoints()
        Sezioni()
        Esegui(5290)
        With Bacino(1).SezioniChiusura(1).Sezione
            Assert.Equal(0.2, .Qverifica(1).h, 3)
            Assert.Equal(298.3, .Qverifica(1).xl, 3)
            Assert.Equal(304.7, .Qverifica(1).Xr, 3)
            Assert.Equal(6.08F, .Qverifica(1).QCalcolata)
            Assert.Equal(aq.gk(11388), .Qverifica(1).Verifica)
            Assert.Equal(1098.3, .Esondazione(1).P1.x, 2)
            Assert.Equal(1104.7, .Esondazione(1).P2.x, 2)
        End With
    End Sub

    ' Gated in the trial (the item's tooltip says so); behind the gate the last section starts at
    ' its given depth 0.55: A 3.6025, R 0.4768, energy 120.55 + 14.5²/(2g A²) = 121.376, friction
    ' slope 14.5²/(g A² Cc² R) = 0.04833.
    <Fact>
    Public Sub VerificaMotoPermanente_GatedThenFromDownstreamDepth()
        Sezioni()
        Bacino(1).DatiGen.OpzMp.HIM = {0, 0.55, 0.55, 0.65}
        Bacino(1).DatiGen.OpzMp.OpzM = 0 : Bacino(1).DatiGen.OpzMp.PassoDH = 0.1
        Dim item As New RibbonButton() With {.Tag = 5300}
        Esegui(0, item)
        Assert.Equal("Funzione dimostrativa", item.ToolTip)
        Assert.Equal(0.0F, Bacino(1).SezioniChiusura(2).Sezione.Qverifica(1).e)
        Assert.Equal(0, Messaggi(Sub() Module_hydraulicis.VerificaIdraulica_M(1)))
        With Bacino(1).SezioniChiusura(2).Sezione.Qverifica(1)
            Assert.Equal(0.55F, .h)
            Assert.InRange(.Area, 3.6024, 3.6026)
            Assert.Equal(121.376, .e, 3)
            Assert.Equal(0.04833, .j, 4)
        End With
        Assert.True(Bacino(1).SezioniChiusura(1).Sezione.Qverifica(1).h > 0)
        Assert.Equal(CByte(1), Bacino(1).DatiGen.MetodoVerificaIdraulica)
    End Sub

    ' The flood map is gated in the trial; behind the gate it adds the flood outlines to the
    ' drawing. The profile places each section by its distance along the channel (the sections of
    ' one channel segment listed from the last one).
    <Fact>
    Public Sub MappaEsondazioneGatedAndProfiloAlveo()
        Sezioni()
        Esegui(5290)
        Esegui(5310)
        Assert.Equal(CByte(0), Setup_Renamed.EsondazioneVisibile)
        Dim conta = Function() Fd.P.ActiveDocument.GetObjectList().OfType(Of Geostru.xDirectCad.GeoStruCad.Objects.GCadPoligon)().Count()
        Fd.Redraw1()
        Dim senza = conta()
        Setup_Renamed.EsondazioneVisibile = 1
        Try
            Fd.Redraw1()
            Assert.Equal(senza + 3, conta())
            ' Smoothed, each outline of 2 sections (5 points) is drawn through 50 points of a B-spline.
            Setup_Renamed.AreeEsondateSpline = 1
            Fd.Redraw1()
            Dim campoX = GetType(Geostru.xDirectCad.GeoStruCad.Objects.GCadPoligon).GetField("X", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Assert.Equal(3, Fd.P.ActiveDocument.GetObjectList().OfType(Of Geostru.xDirectCad.GeoStruCad.Objects.GCadPoligon)().Count(Function(p) campoX.GetValue(p).Length = 50))
        Finally
            Setup_Renamed.EsondazioneVisibile = 0 : Setup_Renamed.AreeEsondateSpline = 0
        End Try
        Esegui(5320)
        Try
            Assert.Equal({0.0, 0, 900, 1800}, Campo("Xprof"))
            Assert.Equal({0.0, 1700, 1000}, Campo("Xsez"))
            Assert.Equal({0.0, 120, 190}, Campo("Ysez"))
        Finally
            Esegui(5320)
        End Try
    End Sub

    ' Area 4 km², 850 mm, 13.5 °C, Turc: L = 300+25*13.5+0.05*13.5³ = 760.5, ETR = 850 /
    ' sqrt(0.9+(850/L)²) = 579.8 mm, 2,319,234 m³ out; 3.4 + 0.5 million m³ in: balance 1,580,766.
    <Fact>
    Public Sub BilancioAnnuale_TurcTotalsAndBalance()
        Analisi()
        Bacino(1).DatiGen.Pioggia_Media_Annua = 850 : Bacino(1).DatiGen.Temperatura_Media_Annua = 13.5
        Esegui(5220)
        Dim f = hydrologicrisk.My.MyProject.Forms.Form_BilancioAnnuale
        Try
            f._Option1_1.Checked = True
            f._Texta_0.Focus() : f._Texta_0.Text = Format(3400000.0, "##,##0.0")
            f._Texta_1.Text = "500000"
            Assert.Equal("579.8", f._Text1_1.Text)
            Assert.Equal("1,580,766.1", f.TexBT.Text)
            f._Commandg_1.PerformClick()
        Finally
            f.Dispose()
        End Try
        With Bacino(1).BialancioAnnuale
            Assert.Equal(3900000.0, .AfflussiAnnui.TotaleAfflussi)
            Assert.Equal(2319233.9, .DeflussiAnnui.TotaleDeflussi, 1)
            Assert.Equal(CSng(1), .ETR_autore)
        End With
    End Sub
End Class
