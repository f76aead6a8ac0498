' Edits one closing section of a basin: it swaps which view fills cell 0,0 of TableLayoutPanel1,
' dispatches toolbar actions by the numeric Tag of the sender, and moves data between the form's
' grids and text boxes and the Bacino structure. Salva_SezioneCorrente writes the form fields, the
' vertex list VV and the wet contour arrays SezXX/SezYY into
' Bacino(Ib).SezioniChiusura(SezCorrente). FRM_SEZCHIUSURA_Activated reads the flow rows and check
' results of Bacino(1) back into FgQ, FgQV and FgVer. The two hydraulic check actions run in a
' fixed order: save, Setup_Sezioni, VerificaIdraulica_M, reload the grids, redraw. The shared Skip
' flag is raised during the reload so the action dispatcher ignores events in that window.
Imports System.Windows.Forms.DataVisualization.Charting
Imports Geostru
Imports C1.Win.FlexGrid
Imports C1.Framework

Partial Friend Class Form_SezioniChiusura
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Setting Parent to Nothing takes a control out of the panel, so only one of the three views
    ''' sits in cell 0,0 at a time; False always brings back the canvas.
    ''' </summary>
    Private Sub MostraTabella(ByVal mostra As Boolean)
        If mostra = True Then
            Canvas.Parent = Nothing
            MSChart1.Parent = Nothing
            Me.TableLayoutPanel1.Controls.Add(Me.SSTabScabrezza, 0, 0)
        Else
            Me.SSTabScabrezza.Parent = Nothing
            MSChart1.Parent = Nothing
            Me.TableLayoutPanel1.Controls.Add(Me.Canvas, 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Works like MostraTabella but puts MSChart1 in the cell; False also falls back to the canvas.
    ''' </summary>
    Private Sub MostraChart(ByVal mostra As Boolean)
        If mostra = True Then
            SSTabScabrezza.Parent = Nothing
            Canvas.Parent = Nothing
            Me.TableLayoutPanel1.Controls.Add(Me.MSChart1, 0, 0)
        Else
            SSTabScabrezza.Parent = Nothing
            MSChart1.Parent = Nothing
            Me.TableLayoutPanel1.Controls.Add(Me.Canvas, 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the chart from nothing on every call, so earlier series, areas, legends and titles
    ''' never pile up.
    ''' </summary>
    Sub Graphic(ByRef Q As Single, ByRef e As Single(,))
        Dim i As Short, n As Short
        MSChart1.Series.Clear()
        MSChart1.ChartAreas.Clear()
        MSChart1.Legends.Clear()
        MSChart1.Titles.Clear()
        MSChart1.ChartAreas.Add(New ChartArea())
        MSChart1.ChartAreas(0).AxisX.LabelStyle.Format = ("##0.00")
        Dim LG As New Legend("")
        MSChart1.Legends.Add(LG)
        ' n is the upper bound of the first dimension of e; when n is 0 the chart keeps only an
        ' empty area and legend.
        n = UBound(e)
        If n > 0 Then
            Dim ScaleScabrezzaSer As New Series
            Dim ScaleScabrezzaSer2 As New Series
            ScaleScabrezzaSer.Name = ("SerLang1")
            ScaleScabrezzaSer2.Name = ("SerLang2")
            ScaleScabrezzaSer.ChartType = SeriesChartType.Line
            ScaleScabrezzaSer2.ChartType = SeriesChartType.Line
            ' Row 1 of e is never plotted, only rows 2 to n.
            For i = 2 To n
                ' Rows whose column 2 is 50 or more are left out of both series, so the two series
                ' always have the same number of points; the second series plots column 1 against
                ' itself.
                If e(i, 2) < 50 Then
                    ScaleScabrezzaSer.Points.AddXY(e(i, 1), e(i, 2))
                    ScaleScabrezzaSer2.Points.AddXY(e(i, 1), e(i, 1))
                End If
            Next
            MSChart1.Series.Add(ScaleScabrezzaSer)
            MSChart1.Series.Add(ScaleScabrezzaSer2)
            MSChart1.Titles.Add(Lr(50222, ""))
            ' The series are renamed after they are added, with Q put into the legend text, e.g.
            ' Q=12.5 gives "Isozona Q=12.5 m3/s".
            ScaleScabrezzaSer.Name = ("Isozona Q=" + CStr(Q) + " m3/s")
            ScaleScabrezzaSer2.Name = ("Tirante idraulico (m3/s)")
        End If
    End Sub
    ''' <summary>
    ''' Ends the current command, clears the index text and puts the canvas in index capture mode.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Call Esci_comando()
        _Text1_3.Text = ""
        PTool = StatoPulsantiL.CATTURAINDICI
    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        MostraTabella(False)
    End Sub
    Private Sub Command9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command9.Click
        MDIForm1.ClosableTabControl1.CloseForm(Me)

    End Sub
    ''' <summary>
    ''' Every branch ends with Exit Sub, so one Tag runs one action; a Tag that matches no branch
    ''' does nothing.
    ''' </summary>
    Sub DoActionExecute_FormSezioniChiusura(ByVal eventSender As System.Object)
        Dim idActionToPerform As System.Object, StringActionToPerform As String
        Dim Ib As Short
        ' The tab switch happens before the Skip test, so it takes place even when the action is
        ' ignored during a reload.
        Frame1.SelectedIndex = 1
        If Skip = True Then Exit Sub

        idActionToPerform = eventSender.Tag
        ' 5300 and 5290 differ only in the argument passed to VerificaIdraulica_M (1 or 0); the
        ' save comes first so the check uses the values currently shown in the form.
        If idActionToPerform = 5300 Then
            Ib = 1
            Call Salva_SezioneCorrente(Ib, SezCorrente)
            StringActionToPerform = "a_" : Call Setup_Sezioni(StringActionToPerform)
            Call VerificaIdraulica_M(1)
            FRM_SEZCHIUSURA_Activated() ' the results grid shows the check
            Call Redraw1()
            Exit Sub
        End If
        If idActionToPerform = 5290 Then
            Ib = 1
            Call Salva_SezioneCorrente(Ib, SezCorrente)
            StringActionToPerform = "a_" : Call Setup_Sezioni(StringActionToPerform)
            Call VerificaIdraulica_M(0)
            FRM_SEZCHIUSURA_Activated() ' the results grid shows the check
            Call Redraw1()
            Exit Sub
        End If
        If idActionToPerform = 9010 Then
            ' The current tolerance is offered as the default answer, and the reply is converted
            ' with ValR.
            TollcurL = ValR(InputBox(Lr(50600, ""), My.Application.Info.Title, TollcurL))
            Exit Sub
        End If
        If idActionToPerform = 9030 Then
            ' 9030 calls Zoomcenter with 1 and 3030 calls it with 2; the canvas zoom in and out
            ' actions (3034, 3036) do not call Redraw1.
            Zoomcenter(1)
            Call Redraw1()
            Exit Sub
        End If
        If idActionToPerform = 3034 Then
            Canvas.ZoomIn()
            Exit Sub
        End If
        If idActionToPerform = 3036 Then
            Canvas.ZoomOut()
            Exit Sub
        End If
        If idActionToPerform = 3030 Then
            Zoomcenter(2)
            Call Redraw1()
            Exit Sub
        End If
        If idActionToPerform = 3040 Then
            ' The tool actions only set the PTool mode and do not redraw.
            PTool = StatoPulsantiL.ZOOMFINESTRA
            Exit Sub
        End If
        If idActionToPerform = 3070 Then
            PTool = StatoPulsantiL.SPOSTADISEGNO
            Exit Sub
        End If
        If idActionToPerform = 9090 Then
            PTool = StatoPulsantiL.Distanza
            Exit Sub
        End If
        If idActionToPerform = 9080 Then
            PTool = StatoPulsantiL.TRANSLATION
            Exit Sub
        End If
        If idActionToPerform = 9100 Then
            PTool = StatoPulsantiL.INSERISCI
            Exit Sub
        End If
        If idActionToPerform = 9110 Then
            PTool = StatoPulsantiL.modifica
            Exit Sub
        End If
        If idActionToPerform = 9120 Then
            PTool = StatoPulsantiL.CANCELLA
            Exit Sub
        End If
        If idActionToPerform = 9020 Then
            ' The display toggles flip a view flag and redraw at once.
            VistaCartiglio = Not VistaCartiglio
            Call Redraw1()
            Exit Sub
        End If
        If idActionToPerform = 9040 Then
            PTool = StatoPulsantiL.SELEZIONA
            ' 9040 also puts the tool back to selection before it toggles the title.
            VistaTitolo = Not VistaTitolo
            Call Redraw1()
            Exit Sub
        End If
        If idActionToPerform = 9050 Then
            AltezzaTesti2 = ValR(InputBox(Lr(50601, ""), My.Application.Info.Title,
                                 AltezzaTesti2))
            Call Redraw1()
            Exit Sub
        End If
        If idActionToPerform = 9060 Then
            ' The flag is read from the ribbon button's Pressed state rather than flipped, so it
            ' always matches the button.
            Vistariferimenti = MDIForm1.RBS_Riferimenti.Pressed
            Call Redraw1()
            Exit Sub
        End If
        If idActionToPerform = 9070 Then
            VistaQuotaFondoalveo = Not VistaQuotaFondoalveo
            Call Redraw1()
            Exit Sub
        End If
        If idActionToPerform = 20020 Then
            Call Export_DXF()
            Exit Sub
        End If
        If idActionToPerform = 1080 Then
            Call PrintPreview()
            Exit Sub
        End If
        If idActionToPerform = 1100 Then
            MDIForm1.ClosableTabControl1.CloseForm(Me)

            Exit Sub
        End If
    End Sub
    Private Sub Commandg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Commandg_1.Click
        ' Runs the CmdT click handler only when the user answers Yes, then redraws.
        If MsgBox(Lr(50610, ""), MsgBoxStyle.YesNo + MsgBoxStyle.Information, Nothing) = MsgBoxResult.Yes Then
            CmdT_Click(CmdT, New System.EventArgs())
            Call Redraw1()
        End If
    End Sub

    Private Sub Fg2_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Fg2.Click
        ' Only a click in column 4 saves the grid and redraws.
        If Fg2.Col = 4 Then
            Call Save_Fg2()
            Canvas.Refresh()

            Call Redraw1()
        End If
    End Sub
    Private Sub Fg2_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Fg2.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            ' The import menu item is enabled only when SezCorrente is greater than 1.
            Me.mnusezioneinport.Enabled = SezCorrente > 1
            Me.mnugriglia.Show(System.Windows.Forms.Control.MousePosition)
        End If
    End Sub
    Private Sub Fg2_Strickler_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Fg2_Strickler.Click
        Call PressioneTasto_Fg2Strickler()
    End Sub

    Private Sub Fg2_Strickler_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Fg2_Strickler.KeyDown
        Call PressioneTasto_Fg2Strickler()
    End Sub

    ''' <summary>
    ''' Used by both the click and key handlers of Fg2_Strickler: on column 2 it copies the value
    ''' into _TxtV1_0, which Salva_SezioneCorrente stores as Ks, and puts the column 1 text, with
    ''' trailing non-letters removed, into the bed description.
    ''' </summary>
    Private Sub PressioneTasto_Fg2Strickler()
        Dim i As Object, nt As Object, NewString As String, tmpTxt As String, tmpchar As String
        On Error Resume Next
        Dim RigaGrigliaMateriale As Integer, colonnagriglia As Integer
        RigaGrigliaMateriale = Fg2_Strickler.Row
        colonnagriglia = Fg2_Strickler.Col
        If colonnagriglia = 2 Then
            _TxtV1_0.Text = Fg2_Strickler(RigaGrigliaMateriale, colonnagriglia)
            tmpTxt = Fg2_Strickler(RigaGrigliaMateriale, colonnagriglia - 1)
            nt = 1
            ' Texts of 4 characters or fewer leave the description unchanged. nt counts trailing
            ' characters whose code is below 65 or above 127; e.g. "Sand 30" counts "0", "3" and
            ' the space, stops at "d" with nt=4, and Left keeps 7-4+1=4 characters, "Sand". If no
            ' character passes the test, nt ends at length+1 and the description becomes empty.
            If Len(tmpTxt) > 4 Then
                For i = 1 To Len(tmpTxt) Step +1
                    tmpchar = Strings.Right(tmpTxt, nt)
                    If (Asc(tmpchar) < 65) Or (Asc(tmpchar) > 127) Then
                        nt = nt + 1
                    Else
                        Exit For
                    End If
                Next
                NewString = Strings.Left(tmpTxt, Len(tmpTxt) - nt + 1)
                TxtDescrizioneAlveo.Text = NewString
            End If
        End If
    End Sub
    Private Sub FgQ_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FgQ.DoubleClick
        Dim intRow As Integer, intCol As Integer
        ' Copies the double-clicked FgQ cell into the same row and column of FgQV.
        intRow = FgQ.Row : intCol = FgQ.Col : FgQV(intRow, intCol) = FgQ(intRow, intCol)
    End Sub
    Private Sub FgQV_CellButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As RowColEventArgs) Handles FgQV.CellButtonClick
        ' Only the column 3 button opens the colour dialog; the chosen colour is stored as a
        ' formatted OLE colour value.
        If eventArgs.Col = 3 AndAlso CommonDialog1Color.ShowDialog() = System.Windows.Forms.DialogResult.OK Then FgQV(eventArgs.Row, eventArgs.Col) = FormatColor(ColorTranslator.ToOle(CommonDialog1Color.Color))
    End Sub
    Private Sub FgQV_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles FgQV.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            Me.mnuportateV.Show(System.Windows.Forms.Control.MousePosition)
        End If
    End Sub
    Private Sub AbilitaTab()

    End Sub
    Private Sub DisabilitaTab()

    End Sub
    Private Sub FRM_SEZCHIUSURA_Activated()
        AbilitaTab()
        On Error Resume Next
        Dim m As Short
        ' Skip stays True while the grids are filled, and On Error Resume Next lets a failing row
        ' be skipped without stopping the reload.
        Skip = True
        OpenWindow = True
        With Bacino(1).SezioniChiusura(SezCorrente)
            For m = 1 To UBound(.QRazionale)
                ' When the section has no return period text, FgQ falls back to the general data
                ' value for row m, while FgQV still gets the section's own value.
                If Len(.QRazionale(m).tr) = 0 Then
                    FgQ(m, 1) = Bacino(1).DatiGen.tr(m).Valore
                Else
                    FgQ(m, 1) = .QRazionale(m).tr
                End If
                FgQ(m, 2) = Math.Round(.QRazionale(m).QPiena, 3)
                FgQV(m, 1) = .QRazionale(m).tr
                FgQV(m, 2) = Math.Round(.QRazionale(m).QAssegnata, 3)
                Flex_AssegnaForeColor(FgQV, m, 1, ColorTranslator.FromOle(Bacino(1).DatiGen.tr(m).Colore))
            Next
            TxtQmaxC.Text = Bacino(1).SezioniChiusura(SezCorrente).PortataUdometrici.Portata
            For m = 1 To UBound(.Sezione.Qverifica)
                FgVer(m, 1) = VB6Replacer.Format(.Sezione.Qverifica(m).tr, "#0.00")
                FgVer(m, 2) = VB6Replacer.Format(.Sezione.Qverifica(m).QAssegnata, "#0.00")
                FgVer(m, 3) = VB6Replacer.Format(.Sezione.Qverifica(m).QCalcolata, "#0.00")
                ' Any Verifica value other than "Failed" shows the text for 60034.
                FgVer(m, 4) = If(.Sezione.Qverifica(m).Verifica <> "Failed", Lr(60034, ""), Lr(60033, ""))
                FgVer(m, 5) = VB6Replacer.Format(.Sezione.Qverifica(m).xl, "#0.00")
                FgVer(m, 6) = VB6Replacer.Format(.Sezione.Qverifica(m).Xr, "#0.00")
                FgVer(m, 7) = VB6Replacer.Format(.Sezione.Qverifica(m).Ym, "#0.00")
                FgVer(m, 8) = VB6Replacer.Format(.Sezione.Qverifica(m).h, "#0.00")
            Next
        End With
        Skip = False
        Me.Canvas.Refresh()

        ControllaPrerequisitiPortata()
    End Sub
    Sub Salva_SezioneCorrente(ByRef Ib As Short, ByRef SezCorrente As Short)
        On Error Resume Next
        Dim i As Short, k As Short, YMin As Single, YMax As Single, j As Short
        With Bacino(Ib).SezioniChiusura(SezCorrente)
            .Sezione.IndiciSezioneWet = Trim(_Text1_3.Text)
            .Pm.z = ValR(_Text1_2.Text)
            .Nome = _Text1_1.Text
            .Sezione.CartiglioView = VistaCartiglio
            .Sezione.TitoloView = VistaTitolo
            .Sezione.Coriolis = ValR(_TxtV1_7.Text)                         'Salva coefficiente coriolis sezione
            ' A coefficient that is zero, negative or unparsable is replaced with 1.
            If .Sezione.Coriolis <= 0 Then .Sezione.Coriolis = 1
            Call Save_Fg2()
            ' The coordinate array is sized to the upper bound of VV; index 0 is never written
            ' because the copy starts at 1.
            Nve = UBound(VV)
            ReDim Preserve Bacino(Ib).SezioniChiusura(SezCorrente).Sezione.Coordinate(Nve)
            ' The starting values of 320000 and -320000 are replaced by the first vertex; with no
            ' vertices the box keeps them.
            YMin = 320000 : YMax = -320000
            For i = 1 To Nve
                .Sezione.Coordinate(i).x = VV(i).x
                .Sezione.Coordinate(i).Y = VV(i).Y
                .Sezione.Coordinate(i).z = VV(i).z

                If VV(i).Y < YMin Then YMin = VV(i).Y
                If VV(i).Y > YMax Then YMax = VV(i).Y
            Next
            .Sezione.Box.Min.Y = YMin
            .Sezione.Box.Max.Y = YMax

            ' ReDim without Preserve rebuilds the wet contour; SezYY must have at least as many
            ' entries as SezXX.
            k = UBound(SezXX)
            ReDim Bacino(Ib).SezioniChiusura(SezCorrente).Sezione.CoordinateContornoWet(k)
            For i = 1 To k
                .Sezione.CoordinateContornoWet(i).x = SezXX(i)
                .Sezione.CoordinateContornoWet(i).Y = SezYY(i)
            Next
            .Sezione.ContornoBagnato = ValR(TxtCB.Text)
            .Sezione.AreaSezione = ValR(TxtA.Text)
            .Sezione.RaggioIdraulico = ValR(TxtCRI.Text)
            .Sezione.AltezzaAcqua = ValR(Text3.Text)
            .Sezione.NomeAutore = Lr(50602, "")
            .Sezione.DescrizioneAlveo = TxtDescrizioneAlveo.Text
            .Sezione.Ks = ValR(_TxtV1_0.Text)
            .Sezione.PendenzaAlveo = ValR(_TxtV1_1.Text)
            .Sezione.MotoUniforme.Vm = ValR(_TxtV1_2.Text)
            .Sezione.MotoUniforme.Q = ValR(_TxtV1_3.Text)
            .Sezione.MotoUniforme.Energia = ValR(_TxtV1_4.Text)
            .Sezione.MotoUniforme.Ycrit = ValR(_TxtV1_5.Text)
            .Sezione.MotoUniforme.Vcrit = ValR(_TxtV1_6.Text)
            ' Both arrays are sized to the number of return periods in Bacino(1), and rows 1 to j
            ' of FgQV are read back in the same order FRM_SEZCHIUSURA_Activated filled them.
            ' Preserve keeps QCalcolata and the other check results already stored.
            j = UBound(Bacino(1).DatiGen.tr)
            ReDim Preserve Bacino(Ib).SezioniChiusura(SezCorrente).Sezione.Qverifica(j)
            ReDim Preserve .QRazionale(j)
            For i = 1 To j
                .QRazionale(i).tr = ValR(FgQV(i, 1))
                .QRazionale(i).QAssegnata = ValR(FgQV(i, 2))
                .Sezione.Qverifica(i).tr = .QRazionale(i).tr
                .Sezione.Qverifica(i).QAssegnata = .QRazionale(i).QAssegnata
            Next
        End With
    End Sub
End Class
