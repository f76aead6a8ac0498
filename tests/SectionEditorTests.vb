Imports hydrologicrisk

' The closing-section editor (Form_SezioniChiusura), opened as the drawing opens it: a basin with
' one closing section (P1 at 0, bed point 50 m along it at elevation 180, P2 at 100), SezCorrente
' set and the form shown in its own tab of the main window. Ribbon commands go through
' Form_Disegno.DoActionX with an item carrying the command number.
<Collection("Program")>
Public Class SectionEditorTests
    Implements IDisposable

    Private ReadOnly mdi As MDIForm1
    Private ReadOnly ed As Form_SezioniChiusura

    Public Sub New()
        mdi = hydrologicrisk.My.MyProject.Forms.MDIForm1
        mdi.Show()
        Application.DoEvents()
        ReDim DatiPluviometrici(0)
        ReDim Bacino(1).DatiGen.tr(3)
        For i = 1 To 3
            Bacino(1).DatiGen.tr(i).Valore = {10, 50, 100}(i - 1)
        Next
        ReDim Bacino(1).SezioniChiusura(1)
        With Bacino(1).SezioniChiusura(1)
            .P2.x = 100 : .Pm.x = 50 : .Pm.z = 180
            ReDim .QRazionale(3) : ReDim .Sezione.Qverifica(3) : ReDim .Sezione.Coordinate(0) : ReDim .Sezione.Esondazione(0)
            For i = 1 To 3
                .QRazionale(i).tr = Bacino(1).DatiGen.tr(i).Valore
            Next
            .Sezione.Ks = 30 : .Sezione.PendenzaAlveo = 0.001
        End With
        SezCorrente = 1
        mdi.ClosableTabControl1.ShowForm(hydrologicrisk.My.MyProject.Forms.Form_SezioniChiusura)
        ed = hydrologicrisk.My.MyProject.Forms.Form_SezioniChiusura
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim t = Reply(Sub(d) d.DialogResult = DialogResult.Yes, True)
        mdi.Close()
        For i = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(25)
        Next
        t.Stop()
    End Sub

    ' Answers the next modal window (message, input box, file or print dialog) from a timer, as a
    ' user would; Always keeps answering.
    Private Shared Function Reply(act As Action(Of Form), Optional always As Boolean = False) As Timer
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal)
                               If d Is Nothing Then Exit Sub
                               If Not always Then t.Stop()
                               act(d)
                           End Sub
        t.Start()
        Return t
    End Function

    ' Types Text in the window's text box and confirms it.
    Private Shared Sub Type(d As Form, text As String)
        Dim all = Controls(d)
        all.OfType(Of TextBox)().First().Text = text
        all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK" OrElse b.DialogResult = DialogResult.OK).PerformClick()
    End Sub

    Private Shared Function Controls(c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each x As Control In c.Controls
            l.Add(x) : l.AddRange(Controls(x))
        Next
        Return l
    End Function

    Private Shared Function Field(o As Object, name As String) As Object
        Return o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    Private Shared Sub Run(o As Object, name As String, ParamArray args() As Object)
        o.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(o, args)
    End Sub

    Private Sub Command(id As Integer)
        hydrologicrisk.My.MyProject.Forms.Form_Disegno.DoActionX(New C1.Win.Ribbon.RibbonButton() With {.Tag = id}, EventArgs.Empty)
        Application.DoEvents()
    End Sub

    Private ReadOnly Property VV As Module_Grafica.Coord()
        Get
            Return Field(ed, "VV")
        End Get
    End Property

    ' Tab 0: the parametric section of the given type, generated.
    Private Sub Generate(option1 As RadioButton, Optional franco As String = "0.5")
        option1.Checked = True
        ed._TxtT_0.Text = franco
        Run(ed, "CmdT_Click", ed.CmdT, EventArgs.Empty)
    End Sub

    Private Sub Rectangle(b As String, h As String)
        ed._TxtT_2.Text = b : ed._TxtT_3.Text = h
        Generate(ed._Option1_2)
    End Sub

    Private Shared Sub Near(expected As Double, actual As Double, Optional tolerance As Double = 0.15)
        Assert.InRange(actual, expected - tolerance, expected + tolerance)
    End Sub

    Private Function Texts() As Integer
        Return ed.Canvas.ActiveDocument.GetObjectList().Where(Function(o) o.GetType().Name = "GCadText").Count()
    End Function

    Private Sub Mouse(evt As String, x As Double, y As Double, Optional button As MouseButtons = MouseButtons.Left)
        Dim cad = ed.Canvas.ActiveDocument
        Run(ed, "Canvas_" & evt, ed.Canvas, New MouseEventArgs(button, 1, CInt(cad.xToPix(x)), CInt(cad.yToPix(y)), 0))
    End Sub

    ' ---- 1. Parametric section types (tab 0) ----

    ' A rectangular section 10 x 2 with 0.5 of freeboard around the bed point: the banks rise by the
    ' freeboard, the ground reaches P1 and P2, and the vertices of the shape are the wet ones.
    <Fact>
    Public Sub RectangularTypeIsGeneratedIntoTheSection()
        Rectangle("10", "2")
        Dim xy = VV.Skip(1).Select(Function(c) $"{c.x:0.##},{c.Y:0.##}")
        Assert.Equal({"0,182.5", "45,182.5", "45,182", "45,180", "55,180", "55,182", "55,182.5", "100,182.5"}, xy)
        Assert.Equal(String.Join(aq.gk(15000), {"3", "4", "5", "6"}), ed._Text1_3.Text)
        Assert.Equal(2, TipologiaSezione.Tipo)
    End Sub

    ' Each type gives its wet area (uniform-flow tab): circle r 2 (half 6.28), trapezoid base 4,
    ' height 2 at 45 degrees (12), parabola of focal distance 1 up to the focus (2.67).
    <Fact>
    Public Sub EachSectionTypeGivesItsWetArea()
        Dim area = Function() As Double
                       Run(ed, "Calcolo_Portata_Strickler")
                       Return ValR(ed.TxtA.Text)
                   End Function
        ed._TxtT_1.Text = "2" : Generate(ed._Option1_1)
        Near(2 * Math.PI, area(), 0.05)
        ed._TxtT_4.Text = "4" : ed._TxtT_5.Text = "2" : ed._TxtT_6.Text = "45" : Generate(ed._Option1_3)
        Near(12, area(), 0.001)
        ed._TxtT_7.Text = "1" : Generate(ed._Option1_4, "0")
        Near(8 / 3, area(), 0.02)
        ed._TxtT_7.Text = "0" : Generate(ed._Option1_4)
        Near(8 / 3, area(), 0.02) ' no focal distance: the section stays as it was
    End Sub

    ' ---- 2. Coordinates (tab 1) ----

    ' Ins on the grid inserts an empty row (the rows below move down and are renumbered); the new
    ' row, filled in, becomes a vertex. Del on a row selection removes the rows.
    <Fact>
    Public Sub GridInsertAndDeleteRows()
        Rectangle("10", "2")
        ed.Frame1.SelectedIndex = 1
        ed.Fg2.Select(2, 1)
        Run(ed, "Fg2_KeyDown", ed.Fg2, New KeyEventArgs(Keys.Insert))
        Assert.Equal({"1", "2", "", "3", "45.00"}, {CStr(ed.Fg2(1, 1)), CStr(ed.Fg2(2, 1)), CStr(ed.Fg2(2, 2)), CStr(ed.Fg2(3, 1)), CStr(ed.Fg2(3, 2))})
        ed.Fg2(2, 2) = "20" : ed.Fg2(2, 3) = "183"
        Run(ed, "Fg2_AfterEdit", ed.Fg2, New C1.Win.FlexGrid.RowColEventArgs(2, 3))
        Assert.Equal(9, UBound(VV))
        Assert.Equal(183, VV(2).Y)
        ed.Fg2.Select(2, 1, 3, 3)
        Run(ed, "Fg2_KeyDown", ed.Fg2, New KeyEventArgs(Keys.Delete))
        Assert.Equal(7, UBound(VV))
        Assert.Equal(182, VV(2).Y, 2)
        ed.Fg2.Select(2, 2)
        Run(ed, "Fg2_KeyDown", ed.Fg2, New KeyEventArgs(Keys.Delete)) ' one column: only the cell is cleared
        Assert.Equal("", CStr(ed.Fg2(2, 2)))
        Assert.Equal("3", CStr(ed.Fg2(3, 1)))
    End Sub

    ' The assigned discharges keep their return periods on Ins (no renumbering of column 1).
    <Fact>
    Public Sub AssignedDischargesInsertKeepsReturnPeriods()
        ed.Frame1.SelectedIndex = 2
        ed.FgQV.Select(2, 1)
        Run(ed, "FgQV_KeyDown", ed.FgQV, New KeyEventArgs(Keys.Insert))
        Assert.Equal({"10", "", "50", "100"}, Enumerable.Range(1, 4).Select(Function(r) CStr(ed.FgQV(r, 1))))
    End Sub

    ' Name and bed elevation: the name is the section's and the title's; the bed elevation moves
    ' the reference points P1, Pm, P2.
    <Fact>
    Public Sub NameAndBedElevation()
        ed._Text1_1.Text = "Ponte"
        Assert.Equal("Ponte", Bacino(1).SezioniChiusura(1).Nome)
        ed._Text1_2.Text = "181"
        Assert.Equal(181.0, CDbl(Field(ed, "Ypm")))
        Assert.Equal(181.0, CDbl(Field(ed, "Yp2")))
    End Sub

    ' Capture of the wet vertices with the mouse: the box drawn on the canvas gives the indices of
    ' the vertices inside it, and the wet section follows.
    <Fact>
    Public Sub WetVerticesAreCapturedWithTheMouse()
        Rectangle("10", "2")
        Run(ed, "Command3_Click", ed.Command3, EventArgs.Empty)
        Assert.Equal("", ed._Text1_3.Text)
        Mouse("MouseDown", 44, 182.2)
        Mouse("MouseMove", 50, 181)
        Mouse("MouseMove", 56, 179.5)
        Mouse("MouseUp", 56, 179.5)
        Assert.Equal(String.Join(aq.gk(15000), {"3", "4", "5", "6"}), ed._Text1_3.Text)
        Assert.Equal("SELEZIONA", Field(ed, "PTool").ToString())
        Run(ed, "Calcolo_Portata_Strickler")
        Assert.Equal("20.000", ed.TxtA.Text)
    End Sub

    ' Vertex numbers are printed on the drawing while the box is checked. (Check boxes are set
    ' through CheckState, as a click does: Mono raises no CheckStateChanged for Checked.)
    <Fact>
    Public Sub VertexNumbersFollowTheBox()
        Rectangle("10", "2")
        Dim withNumbers = Texts()
        ed.CheckBoxVisVertici.CheckState = CheckState.Unchecked
        Assert.Equal(withNumbers - 8, Texts())
    End Sub

    ' ---- 3. Flows (tab 2) ----

    ' Computed and assigned discharges and the udometric value come from the section, in columns
    ' beside the grids' scroll bars; without rain data the rain-law warning shows and opens the
    ' rain-law form.
    <Fact>
    Public Sub FlowsAndTheRainLawWarning()
        Bacino(1).SezioniChiusura(1).QRazionale(2).QPiena = 12.5
        Bacino(1).SezioniChiusura(1).QRazionale(2).QAssegnata = 14
        Bacino(1).SezioniChiusura(1).PortataUdometrici.Portata = 9
        Run(ed, "FRM_SEZCHIUSURA_Activated")
        ed.Frame1.SelectedIndex = 2
        Assert.Equal({"50", "12.5", "14", "9"}, {CStr(ed.FgQ(2, 1)), CStr(ed.FgQ(2, 2)), CStr(ed.FgQV(2, 2)), ed.TxtQmaxC.Text})
        Assert.True(ed.B_WarningLeggePioggia.Visible)
        ' The flow columns, sized while the form loaded, end left of the grids' scroll bars.
        For Each g In {ed.FgQ, ed.FgQV}
            Assert.InRange(g.Cols(1).Width + g.Cols(2).Width, 1, g.Controls.OfType(Of VScrollBar)().Single(Function(v) v.Visible).Left)
        Next
        Assert.False(ed.B_WarningVerificheIdrauliche.Enabled)
        Dim opened As String = Nothing
        Reply(Sub(d)
                      opened = d.GetType().Name
                      d.Close()
              End Sub)
        ed.B_WarningLeggePioggia.PerformClick()
        Assert.Equal("Form_LeggePioggia", opened)
    End Sub

    ' With rain data but no computed discharge the check warning is enabled and opens the form of
    ' the peak-flow method chosen (rational or TCEV); a computed discharge hides both warnings.
    <Fact>
    Public Sub PeakFlowWarningOpensTheMethodForm()
        ReDim DatiPluviometrici(1)
        ed.Frame1.SelectedIndex = 2
        Assert.False(ed.B_WarningLeggePioggia.Visible)
        Assert.True(ed.B_WarningVerificheIdrauliche.Enabled)
        Dim opened As New List(Of String)
        For Each metodo In {0, 1}
            Bacino(1).DatiGen.MetodoPortataPiena = metodo
            Reply(Sub(d)
                          opened.Add(d.GetType().Name)
                          d.Close()
                  End Sub)
            ed.B_WarningVerificheIdrauliche.PerformClick()
        Next
        Assert.Equal({"Form_PortataRazionale", "Form_NewTCEV"}, opened)
        Bacino(1).SezioniChiusura(1).QRazionale(1).QPiena = 3
        Run(ed, "FRM_SEZCHIUSURA_Activated")
        Assert.False(ed.B_WarningVerificheIdrauliche.Visible)
    End Sub

    ' Command1: the specific-energy chart of the section for the discharge of the chosen row.
    <Fact>
    Public Sub EnergyChartForTheChosenDischarge()
        Rectangle("10", "2")
        ed.FgQV(2, 2) = "24.067"
        ed.FgQV.Select(2, 2)
        Run(ed, "Command1_Click", ed.Command1, EventArgs.Empty)
        Assert.Same(ed.TableLayoutPanel1, ed.MSChart1.Parent)
        Assert.Null(ed.Canvas.Parent)
        Assert.Equal(2, ed.MSChart1.Series.Count)
    End Sub

    ' ---- 4. Uniform flow with Strickler (tab 3) ----

    ' Rectangle 10 x 2, Ks 30, slope 0.001: A 20, P 14, R 1.429, V = 30 R^(2/3) 0.001^(1/2) = 1.203,
    ' Q 24.067, E = 2 + V^2/2g = 2.074; critical depth 0.8 (0.1 steps; 0.839 exactly) with the
    ' velocity of that depth, Q / 8 = 3.008.
    <Fact>
    Public Sub UniformFlowWithStrickler()
        Rectangle("10", "2")
        ed._TxtV1_0.Text = "30"
        ed._TxtV1_1.Text = "0.001"
        Assert.Equal({"20.000", "14.000", "1.429", "2.000"}, {ed.TxtA.Text, ed.TxtCB.Text, ed.TxtCRI.Text, ed.Text3.Text})
        Assert.Equal({"1.203", "24.067", "2.074", "0.800", "3.008"}, {ed._TxtV1_2.Text, ed._TxtV1_3.Text, ed._TxtV1_4.Text, ed._TxtV1_5.Text, ed._TxtV1_6.Text})
        ' A level above the banks of a section starting at 0 cuts the wall raised there: trapezoid
        ' 6 wide at 100, 13 at 103.5, cut at 104: (6 + 13) / 2 * 3.5 + 13 * 0.5 = 39.75 m².
        Dim pts = {0, 0, 0, 103.5, 3.5, 100, 9.5, 100, 13, 103.5}
        Dim sez = Enumerable.Range(0, 5).Select(Function(i) New Module_Grafica.Coord With {.x = pts(2 * i), .Y = pts(2 * i + 1)}).ToArray()
        Dim wet() As Module_Grafica.Coord = Nothing, cuts() As Module_Grafica.Coord = Nothing, area As Single
        Assert.True(Module_hydraulicis.ToGenerateSecion(104, Module_hydraulicis.CoordinateTemp(sez), wet, cuts, ""))
        Module_Calculation.Gauss(wet, area, 0, 0)
        Assert.Equal(39.75, area, 2)
    End Sub

    ' The slope of a section is positive when loaded: a negative one changes sign, none becomes 4E-04.
    <Fact>
    Public Sub LoadedSlopeIsPositive()
        For Each s In {-0.002!, 0!}
            Bacino(1).SezioniChiusura(1).Sezione.PendenzaAlveo = s
            ed.LoadSezioneCorrente(1, 1)
            Assert.Equal(If(s = 0, "0.00040", "0.00200"), ed._TxtV1_1.Text)
        Next
    End Sub

    ' Check1 shows the energy chart for the discharge typed beside it and follows it; unchecked,
    ' the drawing comes back. The roughness table is closed by Command2.
    <Fact>
    Public Sub GivenDischargeCheckAndRoughnessTable()
        Rectangle("10", "2")
        ed.Frame1.SelectedIndex = 3
        ed.TxtQe.Text = "30"
        ed.Check1.CheckState = CheckState.Checked
        Assert.Same(ed.TableLayoutPanel1, ed.MSChart1.Parent)
        ed.TxtQe.Text = "40"
        Assert.Contains("40", ed.MSChart1.Series(0).Name)
        ed.Check1.CheckState = CheckState.Unchecked
        Assert.Same(ed.TableLayoutPanel1, ed.Canvas.Parent)
        Run(ed, "MostraTabella", True)
        ed.Command2.PerformClick()
        Assert.Same(ed.TableLayoutPanel1, ed.Canvas.Parent)
        Assert.Null(ed.SSTabScabrezza.Parent)
    End Sub

    ' ---- 5. Ribbon commands of the section tab ----

    ' Uniform-flow check (5290): the section is saved, checked and the results grid shows it
    ' (Q 15 needs 15 / 1.203 of area: depth 1.25, level 181.25).
    <Fact>
    Public Sub UniformFlowCheckCommand()
        Rectangle("10", "2")
        ed._TxtV1_0.Text = "30" : ed._TxtV1_1.Text = "0.001"
        ed.FgQV(1, 2) = "15" : ed.FgQV(2, 2) = "20" : ed.FgQV(3, 2) = "24"
        Command(5290)
        Assert.Equal(15, Bacino(1).SezioniChiusura(1).Sezione.Qverifica(1).QAssegnata)
        Assert.Equal({"15.00", "15.04", "181.25", "1.25"}, {ed.FgVer(1, 2), ed.FgVer(1, 3), ed.FgVer(1, 7), ed.FgVer(1, 8)})
    End Sub

    ' Permanent-flow check (5300; no licence check on the section tab): with one section only the
    ' message that two are needed.
    <Fact>
    Public Sub PermanentFlowCheckCommand()
        Rectangle("10", "2")
        Dim answered As Boolean
        Reply(Sub(d)
                      answered = True
                      d.DialogResult = DialogResult.OK
              End Sub)
        Command(5300)
        Assert.True(answered)
        Assert.Equal(1, Bacino(1).DatiGen.MetodoVerificaIdraulica)
        Assert.Equal(8, UBound(Bacino(1).SezioniChiusura(1).Sezione.Coordinate))
    End Sub

    ' Cursor tolerance (9010) and text height (9050) are asked; the tolerance lets the delete tool
    ' (9120) find the vertex under the cursor, and the insert tool (9100) adds one where clicked.
    <Fact>
    Public Sub ToleranceInsertAndDeletePoints()
        Rectangle("10", "2")
        Reply(Sub(d) Type(d, "0.5"))
        Command(9010)
        Assert.Equal(0.5!, CSng(Field(ed, "TollcurL")))
        Command(9100)
        Mouse("MouseDown", 50, 180.3)
        Assert.Equal(9, UBound(VV))
        Assert.Equal(180.3, VV(5).Y, 1)
        Command(9120)
        Mouse("MouseMove", 50.1, 180.3, MouseButtons.None)
        Mouse("MouseUp", 50.1, 180.3)
        Assert.Equal(8, UBound(VV))
        Reply(Sub(d) Type(d, "1.5"))
        Command(9050)
        Assert.Equal(1.5!, AltezzaTesti2)
    End Sub

    ' Move (9110) drags the vertex under the cursor and writes it back to the grid; translate
    ' (9080) moves the whole section by the drag.
    <Fact>
    Public Sub MoveVertexAndTranslateSection()
        Rectangle("10", "2")
        ed.GetType().GetField("TollcurL", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(ed, 0.5!)
        Command(9110)
        Mouse("MouseMove", 55, 180, MouseButtons.None)
        Mouse("MouseDown", 55, 180)
        Mouse("MouseMove", 56, 179)
        Mouse("MouseUp", 56, 179)
        Near(56, ValR(ed.Fg2(5, 2))) : Near(179, ValR(ed.Fg2(5, 3)))
        Command(9080)
        Mouse("MouseDown", 50, 181)
        Mouse("MouseMove", 51, 183)
        Near(1, VV(1).x) : Near(184.5, VV(1).Y)
    End Sub

    ' View: zoom in/out (3034/3036), to the section box (9030), to everything (3030), window zoom
    ' (3040, two clicks) and pan (3070).
    <Fact>
    Public Sub ZoomAndPanCommands()
        Rectangle("10", "2")
        Dim cad = ed.Canvas.ActiveDocument
        Dim width = Function() cad.xPixToPt(ed.Canvas.Width) - cad.xPixToPt(0)
        Command(9030)
        Dim w0 = width()
        Command(3034)
        Assert.Equal(w0 / 2, width(), 3)
        Command(3036)
        Assert.Equal(w0, width(), 3)
        Command(3040)
        Mouse("MouseDown", 44, 183)
        Mouse("MouseDown", 56, 179)
        Assert.True(width() < 20)
        Command(3070)
        Run(ed, "Canvas_MouseMove", ed.Canvas, New MouseEventArgs(MouseButtons.Left, 0, 100, 100, 0))
        Dim x0 = cad.xPixToPt(0)
        Run(ed, "Canvas_MouseMove", ed.Canvas, New MouseEventArgs(MouseButtons.Left, 0, 150, 100, 0))
        Assert.True(cad.xPixToPt(0) < x0)
        Command(3030)
        Assert.True(width() > 100)
    End Sub

    ' Distance (9090): the drag measures the distance and angle between its ends.
    <Fact>
    Public Sub DistanceCommand()
        Command(9090)
        Dim dist As Double, angolo As Double
        ed.Distanza1(0, 0, 3, 4, dist, angolo)
        Assert.Equal(5, dist, 4)
        Mouse("MouseDown", 45, 180)
        Mouse("MouseMove", 55, 180)
        Dim dis As Module_Grafica.Coord() = Field(ed, "Dis")
        Near(45, dis(1).x) : Near(55, dis(2).x)
        Assert.Contains(Lr(50626, ""), mdi.TXTINFO.Text)
    End Sub

    ' Title block (9020), title (9040), references (9060) and bed-level view (9070) add their texts.
    <Fact>
    Public Sub TitleBlockTitleReferencesAndBedLevel()
        Rectangle("10", "2")
        ed.CheckBoxVisVertici.CheckState = CheckState.Unchecked
        Dim n = Texts()
        Command(9040)
        Assert.Equal(n + 1, Texts())
        Command(9070)
        Assert.Equal(n + 2, Texts())
        Command(9020)
        Dim withBlock = Texts()
        Assert.True(withBlock > n + 2)
        mdi.RBS_Riferimenti.Pressed = True
        Command(9060)
        Assert.True(ed.Vistariferimenti)
        Assert.True(Texts() > withBlock)
    End Sub

    ' DXF export (20020, and the grid menu) writes the drawing of the section to the file chosen.
    <Fact>
    Public Sub DxfExport()
        Rectangle("10", "2")
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "section-editor-test.dxf")
        IO.File.Delete(file)
        Reply(Sub(d)
                  Controls(d).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = file
                  Controls(d).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
              End Sub)
        Command(20020)
        Assert.True(IO.File.Exists(file))
        Assert.Contains("POLYLINE", IO.File.ReadAllText(file))
    End Sub

    ' Print preview (1080) opens the preview of the section; close (1100) saves the section (its
    ' river-bed description too) into the basin and removes the tab; with fewer than two points the close asks, and No keeps the tab.
    <Fact>
    Public Sub PrintPreviewAndClose()
        Dim preview As String = Nothing
        Reply(Sub(d)
                      preview = d.GetType().Name
                      d.Close()
              End Sub)
        Command(1080)
        Assert.Equal("GCadPrint", preview)
        Reply(Sub(d) d.DialogResult = DialogResult.No)
        Command(1100)
        Assert.Equal(2, mdi.ClosableTabControl1.TabCount)
        Rectangle("10", "2")
        ed.TxtDescrizioneAlveo.Text = "Ghiaia"
        Command(1100)
        Assert.Equal(1, mdi.ClosableTabControl1.TabCount)
        Assert.Equal(8, UBound(Bacino(1).SezioniChiusura(1).Sezione.Coordinate))
        Assert.Equal("Ghiaia", Bacino(1).SezioniChiusura(1).Sezione.DescrizioneAlveo)
    End Sub

    ' Command11 (debug builds only): the check of this section, saved first, in a report window.
    <Fact>
    Public Sub DebugPrintOfTheSection()
        Rectangle("10", "2")
        ed._Text1_1.Text = "Ponte"
        Run(ed, "Command11_Click", ed.Command11, EventArgs.Empty)
        Dim text = cStampa.getTxTextControl().Text
        Assert.Contains("PONTE", text)
        Assert.Contains("45.00", text)
        cStampa.getTxTextControl().FindForm().Close()
    End Sub

    ' Esc on the canvas ends the tool in use.
    <Fact>
    Public Sub EscEndsTheTool()
        Command(9090)
        Run(ed, "Canvas_KeyDownEvent", ed.Canvas, New KeyEventArgs(Keys.Escape))
        Assert.Equal("SELEZIONA", Field(ed, "PTool").ToString())
    End Sub
End Class
