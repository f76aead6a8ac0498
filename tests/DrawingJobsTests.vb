Imports hydrologicrisk
Imports hydrologicrisk.Module_Grafica

' The project and drawing jobs of the main window (issue 10) and the drawing window's handlers
' (issue 8), reached as the program joins them: a ribbon item carrying the command number, the
' canvas' mouse and key events, the forms' own buttons. Dialogs are answered from a timer.
<Collection("Program")>
Public Class DrawingJobsTests
    Implements IDisposable

    ''' <summary>
    ''' Shared default instances of the program's forms, so every test reaches the same main window
    ''' and drawing window through this one collection.
    ''' </summary>
    Private Shared ReadOnly Forms As hydrologicrisk.My.MyProject.MyForms = hydrologicrisk.My.MyProject.Forms
    ''' <summary>
    ''' The drawing window, taken only after the main window is shown; Cmd, Mouse, Field and the
    ''' properties below all act on this instance.
    ''' </summary>
    Private ReadOnly fd As Form_Disegno
    ''' <summary>
    ''' One folder in the temp path holds every file the tests write; WriteFile overwrites by name,
    ''' so files such as basin.txt are rewritten by each test that uses them.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "drawingjobs")
    ''' <summary>
    ''' First in, first out: Answer adds actions in the order dialogs are expected, and each timer
    ''' tick takes at most one.
    ''' </summary>
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' The ticks run on the UI thread and keep coming while a modal window runs its own message
    ''' loop, so a dialog that blocks inside Cmd is still answered; 60 ms is the pace of those
    ''' answers.
    ''' </summary>
    Private WithEvents answerTimer As New Timer With {.Interval = 60}
    ''' <summary>
    ''' unexpected keeps the type name and caption of the latest modal window nobody answered; idle
    ''' counts the ticks spent waiting with a modal window up and no answer queued.
    ''' </summary>
    Private unexpected As String, idle As Integer

    ''' <summary>
    ''' Runs before each test, on a fresh instance. The order matters: make the folder, show the
    ''' main window, let its messages run, then take and reset the drawing window, and only then
    ''' start answering.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(dir)
        Forms.MDIForm1.Show()
        Application.DoEvents()
        fd = Forms.Form_Disegno
        fd.AzzeraDisegno(True)
        ' Started last, so nothing is answered while the windows are being set up.
        answerTimer.Start()
    End Sub

    ''' <summary>
    ''' Runs after each test. The timer goes first so no queued answer acts on windows that are
    ''' closing, and the two program-wide values that tests change are put back before the main
    ''' window closes.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        answerTimer.Dispose()
        ' The exit test shows that a True value here leads to a save question on closing; clearing
        ' it keeps that question out of teardown.
        Da_Salvare = False
        InversioneSottoBacini = 0
        Forms.MDIForm1.Close()
        ' Twenty rounds of 25 ms, about half a second, let the close messages and any handlers
        ' they start run out.
        For i = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(25)
        Next
        ' A test whose own asserts all passed still fails here if it left a modal window that the
        ' timer had to close.
        Assert.True(unexpected Is Nothing, "unexpected window: " & unexpected)
    End Sub

    ' Each answer acts on the next modal window that shows; a window nothing answers is closed.
    Private Sub Answer(ParamArray acts() As Action(Of Form))
        ' Queued answers outlive nothing: the queue belongs to this test's instance, so answers a
        ' test never used are dropped with it.
        For Each a In acts
            answers.Enqueue(a)
        Next
    End Sub

    Private Sub answerTimer_Tick(sender As Object, e As EventArgs) Handles answerTimer.Tick
        ' Takes the last modal, visible form in Application.OpenForms order, so a message box
        ' raised over a dialog is the one answered first.
        Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
        If f Is Nothing Then
            ' The idle count is reset only on a tick with no modal window, so ticks counted for
            ' one window carry over to a window that follows with no gap.
            idle = 0
        ElseIf answers.Count > 0 Then
            ' The action runs inside the tick. If it leaves the window open, the next tick gives
            ' the same window the next queued answer.
            answers.Dequeue()(f)
        Else
            idle += 1
            ' After 41 waiting ticks, about 2.5 s, the window is recorded for Dispose's assert and
            ' closed so the blocked command can return.
            If idle > 40 Then unexpected = f.GetType().Name & " " & f.Text : f.Close()
        End If
    End Sub

    ''' <summary>
    ''' Depth first over every descendant of c, not c itself. Each level adds its own matches first
    ''' and then recurses into each child in Controls order, so a form's direct buttons come before
    ''' buttons inside its panels.
    ''' </summary>
    Private Shared Function All(Of T As Control)(c As Control) As List(Of T)
        Dim l = c.Controls.OfType(Of T)().ToList()
        For Each k As Control In c.Controls
            l.AddRange(All(Of T)(k))
        Next
        Return l
    End Function

    ' Presses the button with this text (OK, Yes, Open, Save, ...) or, failing that, the one with this result.
    Private Shared Function Press(text As String, Optional result As DialogResult = DialogResult.None) As Action(Of Form)
        Return Sub(f)
                   Dim bs = All(Of Button)(f)
                   ' The & of a mnemonic is stripped, so "&Yes" matches "Yes". If no text matches,
                   ' the first button with the given DialogResult is used; First throws when there
                   ' is none, and that exception surfaces from the tick.
                   Dim hit = If(bs.FirstOrDefault(Function(b) b.Text.Replace("&", "") = text), bs.First(Function(b) b.DialogResult = result))
                   hit.PerformClick()
               End Sub
    End Function

    ' Types into a file dialog's name box or an input box's text box, then confirms.
    Private Shared Function Typed(text As String) As Action(Of Form)
        Return Sub(f)
                   ' The exact-type test leaves out combo boxes derived from ComboBox. Only a
                   ' plain drop-down combo takes the text; without one, the first TextBox found
                   ' does.
                   Dim box = All(Of ComboBox)(f).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox))
                   If box IsNot Nothing Then box.Text = text Else All(Of TextBox)(f).First().Text = text
                   ' Confirms with the first button labelled OK, Open or Save once the mnemonic is
                   ' stripped, so one helper covers open and save dialogs as well as input boxes.
                   All(Of Button)(f).First(Function(b) {"OK", "Open", "Save"}.Contains(b.Text.Replace("&", ""))).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Closes the window without choosing any of its buttons.
    ''' </summary>
    Private Shared ReadOnly Closed As Action(Of Form) = Sub(f) f.Close()

    Private Sub Cmd(tag As Integer)
        ' A ribbon button is built with the command number in Tag and passed to the same handler
        ' the ribbon calls. Any modal window the command opens is answered during this call, and
        ' the call returns only after it closes.
        fd.DoActionX(New C1.Win.Ribbon.RibbonButton() With {.Tag = tag}, EventArgs.Empty)
        Application.DoEvents()
    End Sub

    ' A mouse event of the canvas at a drawing point, as the canvas raises it.
    Private Sub Mouse(kind As String, x As Double, y As Double, Optional button As MouseButtons = MouseButtons.Left)
        ' Drawing coordinates become canvas pixels through the active document, so they follow the
        ' current zoom and pan. CInt rounds to the nearest pixel, which is why tests compare
        ' positions within a few units.
        Dim e As New MouseEventArgs(button, 1, CInt(Cad.xToPix(x)), CInt(Cad.yToPix(y)), 0)
        ' Invokes Control's protected OnMouseDown, OnMouseMove or OnMouseUp on the canvas, so
        ' handlers attached to its events run as they would for a real pointer.
        GetType(Control).GetMethod("OnMouse" & kind, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fd.P, {e})
        Application.DoEvents()
    End Sub

    Private Sub Click(x As Double, y As Double)
        ' A move with no button comes first, so the canvas knows where the pointer is before the
        ' press, as it does when a user hovers.
        Mouse("Move", x, y, MouseButtons.None)
        Mouse("Down", x, y)
        Mouse("Up", x, y)
    End Sub

    Private Sub Drag(x1 As Double, y1 As Double, x2 As Double, y2 As Double)
        Mouse("Move", x1, y1, MouseButtons.None)
        Mouse("Down", x1, y1)
        ' The midpoint move gives the handler one position in between with the button held;
        ' Drag(0, 0, 400, 400) moves through (200, 200).
        Mouse("Move", (x1 + x2) / 2, (y1 + y2) / 2)
        Mouse("Move", x2, y2)
        Mouse("Up", x2, y2)
    End Sub

    Private Shared Sub Raise(c As Object, method As String, e As EventArgs)
        Dim t = c.GetType()
        ' DeclaredOnly makes GetMethod return Nothing on types that only inherit the method, so
        ' the loop climbs to the first type that declares it. If no type declares it, t ends as
        ' Nothing and the next GetMethod fails.
        Do Until t.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly) IsNot Nothing
            t = t.BaseType
        Loop
        ' Invoking through the declaring type's MethodInfo still dispatches to an override in a
        ' derived type, because reflection calls virtual methods virtually.
        t.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly).Invoke(c, {e})
    End Sub

    ' Types text into a grid cell as the user does: a key opens the editor, leaving the cell ends it.
    Private Shared Sub TypeIn(g As C1.Win.FlexGrid.C1FlexGrid, r As Integer, c As Integer, text As String)
        g.Select(r, c)
        ' Only the first character is sent as a key, so text must not be empty; the visible
        ' editor's text is then replaced with the whole string.
        Raise(g, "OnKeyPress", New KeyPressEventArgs(text(0)))
        g.Controls.OfType(Of TextBox)().First(Function(t) t.Visible).Text = text
        ' Selecting the same cell again is the step that ends the edit and lets the grid take the
        ' typed value.
        g.Select(r, c)
    End Sub

    ''' <summary>
    ''' Each call overwrites any file of the same name and returns its full path.
    ''' </summary>
    Private Function WriteFile(name As String, ParamArray lines() As String) As String
        Dim p = Path.Combine(dir, name)
        File.WriteAllLines(p, lines)
        Return p
    End Function

    ' Outline, spot heights and main channel (from its source down to the outlet) of a small basin.
    Private ReadOnly outline(,) As Double = {{0, 0, 120}, {400, -50, 130}, {800, 0, 150}, {1000, 300, 200}, {900, 700, 260}, {500, 800, 300}, {100, 650, 240}, {-50, 300, 180}}
    ''' <summary>
    ''' Three spot heights, each given as x, y and z.
    ''' </summary>
    Private ReadOnly spots(,) As Double = {{200, 200, 140}, {500, 300, 170}, {700, 250, 165}}
    ''' <summary>
    ''' The channel's last point (400, -50, 130) is also the outline's second vertex.
    ''' </summary>
    Private ReadOnly channel(,) As Double = {{520, 650, 260}, {500, 400, 190}, {450, 200, 150}, {400, -50, 130}}

    Private Function BasinTxt() As String
        Dim l As New List(Of String)
        ' Each tuple pairs a point set with the tag written after its points.
        For Each a In {(outline, "BORDO"), (spots, "SOLO_PUNTO"), (channel, "LINEA_ASTA_PRINCIPALE")}
            For i = 0 To a.Item1.GetLength(0) - 1
                ' Each line reads x;y;z;tag, for example 0;0;120;BORDO. All values are whole
                ' numbers, so no decimal separator from the current culture appears. The file has
                ' 8 + 3 + 4 = 15 lines.
                l.Add($"{a.Item1(i, 0)};{a.Item1(i, 1)};{a.Item1(i, 2)};{a.Item2}")
            Next
        Next
        Return WriteFile("basin.txt", l.ToArray())
    End Function

    Private Sub Import(file As String)
        ' The import form is shown modeless and never closed here. After BasinTxt is imported, the
        ' tests find upper bounds of 8, 3 and 4, one per point, with slot 0 left unused.
        Dim f = New Form_ImportaDati()
        f.Show()
        f.TB_NomeFile.Text = file
        f.B_Ok.PerformClick()
        Application.DoEvents()
    End Sub

    ' The drawing window's own fields that the jobs change.
    Private Function Field(name As String) As Object
        ' Reads a private instance field of the drawing window by name, fetched again on each use,
        ' so a field the job replaces is read as it now stands.
        Return GetType(Form_Disegno).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fd)
    End Function
    Private ReadOnly Property Objects As Collection
        Get
            ' A Visual Basic Collection, so the first object is Objects(1) and an empty drawing
            ' has Count 0.
            Return Field("obj")
        End Get
    End Property
    Private ReadOnly Property Dis As Coord()
        Get
            Return Field("Dis")
        End Get
    End Property
    Private ReadOnly Property Cad As Geostru.xDirectCad.GeoStruCad.DirectCAD
        Get
            ' The canvas's active document: it holds the drawing state and the pixel-to-drawing
            ' conversions used by Mouse and the view test.
            Return fd.P.ActiveDocument
        End Get
    End Property

    Private Shared Function B() As StrutturaBacino
        ' Bacino(1) is the basin every job here acts on; it is read anew at each assert.
        Return Bacino(1)
    End Function

    ' ---------------------------------------------------------------- issue 10, one test per job

    <Fact>
    Public Sub NewProject_ClearsTheDrawingAndOpensTheGeneralData()
        ' The drawing is filled with the basin and an image object, so clearing can be seen in
        ' each of the three counts below.
        Import(BasinTxt())
        Objects.Add(New cObj_Class With {.ClassType = "cImg"})
        Dim shown As New List(Of String)
        Dim note As Action(Of Form) = Sub(f)
                                          shown.Add(f.GetType().Name)
                                          f.Close()
                                      End Sub
        ' Two answers are queued, each recording its window's type; an answer left unused is
        ' dropped with the test.
        Answer(note, note)
        Cmd(1010)
        Assert.Contains("Form_DatiGenerali", shown)
        ' An upper bound of 0 means only the unused slot 0 is left.
        Assert.Equal(0, UBound(B().Mcoord))
        Assert.Equal(0, UBound(B().ACoord))
        Assert.Equal(0, Objects.Count)
    End Sub

    <Fact>
    Public Sub SaveOpenAndRecentFile_ReadBackEveryPartOfTheProject()
        Import(BasinTxt())
        ' Six hex characters from a new Guid give each run a file name of its own.
        Dim p = Path.Combine(dir, "p" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".Gfp")
        With Bacino(1)
            .DatiGen.DescrizioneLavoro = "Test basin"
            ' Each ReDim gives an array of default elements, and only the last one is set, so the
            ' round trip must keep array sizes as well as values.
            ReDim .DatiGen.tr(2) : .DatiGen.tr(2).Valore = 200
            ReDim .AsteSecondarieCoord(1) : ReDim .AsteSecondarieCoord(1).Mcoord(2)
            .AsteSecondarieCoord(1).Mcoord(2).x = 650
            ReDim .SezioniChiusura(1) : .SezioniChiusura(1).Nome = "S1" : .SezioniChiusura(1).Sezione.Ks = 35
            ReDim .SezioniChiusura(1).CoordinateBacino(3) : .SezioniChiusura(1).CoordinateBacino(3).Y = 42
            ReDim .SezioniChiusura(1).QRazionale(2) : .SezioniChiusura(1).QRazionale(2).QPiena = 12.5
        End With
        ReDim DatiPluviometrici(2) : DatiPluviometrici(2).P_Durata24H = 88
        ReDim Legge_Pioggia(1) : Legge_Pioggia(1).Initialize() : Legge_Pioggia(1).a = 31.5 : Legge_Pioggia(1).Altezze(5, 2) = 7
        ReDim Module_TCEVNEW.TcevNew(1) : Module_TCEVNEW.TcevNew(1).NomeZona = "Z1" : ReDim Module_TCEVNEW.TcevNew(1).SerieStorica.x(3)
        Module_TCEVNEW.TcevNew(1).SerieStorica.x(3) = 9.5
        Objects.Add(New cObj_Class With {.ClassType = "cImg", .bitmap = "map.png", .XPos = 5, .Width = 300, .FontSize = 11})
        InversioneSottoBacini = 1
        DatiBloccati = True
        ' The maximum z of the extent is set by hand to 321, a value no imported point has, so
        ' reading it back proves the extent is stored.
        fd.dExt.Max.z = 321

        ' A drawing with no name yet asks one at Save (1030).
        Answer(Typed(p))
        Cmd(1030)
        Assert.Equal(p, NomeFile)
        fd.AzzeraDisegno(True)
        ' AzzeraDisegno leaves this value alone, so it is cleared here; the 1 asserted later can
        ' then only come from the file.
        InversioneSottoBacini = 0
        Assert.Equal(0, UBound(B().Mcoord))

        Answer(Typed(p))
        ' Opening is answered the same way, by typing the saved path into the dialog.
        Cmd(1020)
        Assert.Equal(8, UBound(B().Mcoord))
        ' Mcoord(8) is the outline's last vertex (-50, 300, 180), and ACoord(3) is the channel's
        ' third point (450, 200, 150).
        Assert.Equal(180, B().Mcoord(8).z)
        Assert.Equal(3, UBound(B().VQCoord))
        Assert.Equal(150, B().ACoord(3).z)
        Assert.Equal("Test basin", B().DatiGen.DescrizioneLavoro)
        Assert.Equal(200, B().DatiGen.tr(2).Valore)
        Assert.Equal(650, B().AsteSecondarieCoord(1).Mcoord(2).x)
        Assert.Equal({"S1", "35", "42", "12.5"}, {B().SezioniChiusura(1).Nome, CStr(B().SezioniChiusura(1).Sezione.Ks),
                     CStr(B().SezioniChiusura(1).CoordinateBacino(3).Y), CStr(B().SezioniChiusura(1).QRazionale(2).QPiena)})
        Assert.Equal(88, DatiPluviometrici(2).P_Durata24H)
        ' Both sides are compared as Single, as the F suffix makes them.
        Assert.Equal({31.5F, 7.0F}, {Legge_Pioggia(1).a, Legge_Pioggia(1).Altezze(5, 2)})
        Assert.Equal("Z1", Module_TCEVNEW.TcevNew(1).NomeZona)
        Assert.Equal(9.5F, Module_TCEVNEW.TcevNew(1).SerieStorica.x(3))
        Dim o As cObj_Class = Objects(1)
        Assert.Equal({"cImg", "map.png", "5", "300", "11"}, {o.ClassType, o.bitmap, CStr(o.XPos), CStr(o.Width), CStr(o.FontSize)})
        Assert.Equal(1, InversioneSottoBacini)
        Assert.True(DatiBloccati)
        Assert.Equal(321, fd.dExt.Max.z)

        ' The recent-file list holds it, and its item opens it again.
        Assert.Equal(p, Forms.MDIForm1.GetRecentiChecked()(0))
        fd.AzzeraDisegno(True)
        ' The recent-file item is built here directly: the path goes in ToolTip, 99999 in Tag, and
        ' it is passed to the drawing window's handler without Cmd.
        fd.DoActionExecute_FormDisegno(New C1.Win.Ribbon.RibbonListItem(New C1.Win.Ribbon.RibbonButton("x")) With {.Tag = 99999, .ToolTip = p})
        Assert.Equal(8, UBound(B().Mcoord))

        ' A truncated copy says that its read failed.
        Dim cut = Path.Combine(dir, "cut" & Path.GetFileName(p))
        ' Reverse, skip 8 and reverse again drops the last eight bytes, so a 1000-byte file
        ' becomes 992 bytes.
        File.WriteAllBytes(cut, File.ReadAllBytes(p).Reverse().Skip(8).Reverse().ToArray())
        Dim shown As String = Nothing
        Answer(Sub(f)
                   shown = f.GetType().Name
                   f.Close()
               End Sub)
        fd.DoActionExecute_FormDisegno(New C1.Win.Ribbon.RibbonListItem(New C1.Win.Ribbon.RibbonButton("x")) With {.Tag = 99999, .ToolTip = cut})
        Assert.Equal("MessageBoxForm", shown)
    End Sub

    <Fact>
    Public Sub Import_DxfTxtCsvAndPerimeterFile()
        ' DXF is written as pairs of lines, a group code and then its value. The POLYLINE header
        ' carries 66 = 1 and header coordinates 0.0, 0.0, which must not become outline vertices.
        Dim dxf As New List(Of String) From {"0", "SECTION", "2", "ENTITIES", "0", "POLYLINE", "8", "0", "66", "1", "10", "0.0", "20", "0.0"}
        For i = 0 To 7
            dxf.AddRange({"0", "VERTEX", "8", "0", "10", CStr(outline(i, 0)), "20", CStr(outline(i, 1)), "30", CStr(outline(i, 2))})
        Next
        ' SEQEND ends the vertex list; the single POINT at (200, 200, 140) is the one spot height,
        ' so VQCoord's upper bound is 1.
        dxf.AddRange({"0", "SEQEND", "0", "POINT", "8", "0", "10", "200", "20", "200", "30", "140", "0", "ENDSEC", "0", "EOF"})
        Import(WriteFile("basin.dxf", dxf.ToArray()))
        Assert.Equal({8, 1}, {UBound(B().Mcoord), UBound(B().VQCoord)})
        Assert.Equal({-50.0, 300, 180}, {B().Mcoord(8).x, B().Mcoord(8).Y, B().Mcoord(8).z})
        Assert.Equal(140, B().VQCoord(1).z)
        ' Split into two polylines, the outline takes in no header coordinates of the second.
        dxf.InsertRange(54, {"0", "SEQEND", "0", "POLYLINE", "8", "0", "66", "1", "10", "0.0", "20", "0.0"})
        Import(WriteFile("basin2.dxf", dxf.ToArray()))
        Assert.Equal({8, 1}, {UBound(B().Mcoord), UBound(B().VQCoord)})

        Import(BasinTxt())
        Assert.Equal({8, 3, 4}, {UBound(B().Mcoord), UBound(B().VQCoord), UBound(B().ACoord)})
        ' The extent's maxima come from the outline: x 1000 from (1000, 300) and y 800 from (500,
        ' 800).
        Assert.Equal({1000.0, 800}, {fd.dExt.Max.x, fd.dExt.Max.Y})
        Import(WriteFile("basin.csv", "0;0;120;BORDO", "10;0;120;BORDO", "10;10;125;BORDO", "0;0;120;BORDO", "5;5;122;SOLO_PUNTO"))
        ' Four BORDO rows, the last repeating the first, leave three vertices. The file has no
        ' channel, so the channel left by the earlier import is gone.
        Assert.Equal({3, 1, 0}, {UBound(B().Mcoord), UBound(B().VQCoord), UBound(B().ACoord)})

        ' The perimeter file (5) appends its arc points to the main channel.
        Answer(Typed(WriteFile("basin.cad", """Bordo"",0,0,0,100", """Bordo"",0,50,0,110", """Bordo"",0,50,40,130",
                                             """Vasca"",0,20,20,115", """Arco"",0,25,35,128", """Arco"",0,25,1,101")))
        Cmd(50630)
        Assert.Equal({3, 1, 2}, {UBound(B().Mcoord), UBound(B().VQCoord), UBound(B().ACoord)})
        Assert.Equal({50.0, 40, 130}, {B().Mcoord(3).x, B().Mcoord(3).Y, B().Mcoord(3).z})
        ' 130 is the highest Bordo z, from (50, 40, 130).
        Assert.Equal(130, fd.dExt.Max.z)
        ' Imported again, it replaces the channel.
        Answer(Typed(Path.Combine(dir, "basin.cad")))
        Cmd(50630)
        ' Still two points, not four, after the second import.
        Assert.Equal(2, UBound(B().ACoord))
    End Sub

    <Fact>
    Public Sub UndoAndRedo_StepThroughTheBackups()
        ' The backup list's pattern is a hidden string; the test gives it the pattern of the names Put_FileTemp writes.
        Forms.MDIForm1.File1.Pattern = "BackUp*.Bak"
        ' Runs over the file list's whole range, index 0 to Count - 1, before the drawing is
        ' reset, so the undo steps below follow only the two clicks made here.
        fd.DeleteFileListBox(Forms.MDIForm1.File1, 0, Forms.MDIForm1.File1.Items.Count - 1)
        fd.AzzeraDisegno(True)
        Cmd(4180)
        Click(100, 100)
        Click(200, 200)
        ' Each click with the spot-height tool adds one point, taking the upper bound from 0 to 2.
        Assert.Equal(2, UBound(B().VQCoord))
        Cmd(2003)
        Assert.Equal(1, UBound(B().VQCoord))
        Cmd(2003)
        Cmd(2003)
        ' Three undos after two additions still leave 0: the extra undo finds nothing to take
        ' back.
        Assert.Equal(0, UBound(B().VQCoord))
        Cmd(2006)
        Cmd(2006)
        Cmd(2006)
        Assert.Equal(2, UBound(B().VQCoord))
        ' After three redos the second point is back, within 4 units of (200, 200), the margin
        ' allowing for pixel rounding.
        Assert.InRange(B().VQCoord(2).x, 196, 204)
    End Sub

    <Fact>
    Public Sub View_ZoomPanWindowPreviousAndNetworkOnly()
        Import(BasinTxt())
        ' The visible width in drawing units, from pixel 0 to the client width, evaluated afresh
        ' after each command.
        Dim width = Function() Cad.xPixToPt(fd.P.ClientSize.Width) - Cad.xPixToPt(0)
        Cmd(3030)
        Dim all = width()
        Cmd(3034)
        Assert.Equal(all / 2, width(), 3)
        Cmd(3036)
        Cmd(3036)
        ' Width goes from all to all/2 and then, doubling twice, to all * 2.
        Assert.Equal(all * 2, width(), 3)
        Cmd(3060)
        ' The previous view before all * 2 was all, the view after the first doubling, so one step
        ' back returns to it.
        Assert.Equal(all, width(), 3)
        Cmd(3070)
        ' dx is the pixel length of 100 drawing units at the current zoom, measured from x 300 to
        ' x 400.
        Dim left = Cad.xPixToPt(0), px = Cad.xToPix(300), dx = Cad.xToPix(400) - px
        For Each ev In {"Down", "Move", "Up"}
            ' Raise passes pixels directly: Down at px, then Move and Up at px + dx, all on pixel
            ' row 300.
            Raise(fd.P, "OnMouse" & ev, New MouseEventArgs(MouseButtons.Left, 1, CInt(px + If(ev = "Down", 0, dx)), 300, 0))
        Next
        ' Dragging the content 100 units to the right moves the view's left edge about 100 units
        ' the other way, to left - 100 within 5.
        Assert.InRange(Cad.xPixToPt(0), left - 105, left - 95)
        Cmd(3040)
        Drag(0, 0, 400, 400)
        Dim w = width()
        ' A 400 by 400 window shown in a canvas of another shape gives a width between the box's
        ' side and twice it.
        Assert.InRange(w, 400, 800)
        Raise(fd.P, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 100, 100, 120))
        ' A wheel delta of 120 at pixel (100, 100) divides the visible width by 1.25.
        Assert.Equal(w / 1.25, width(), 3)
        Cmd(50641)
        Assert.True(fd.visualizzasoloreteidrografica)
        Cmd(8005)
        Assert.Equal(Form_Disegno.STATOPULSANTI.TSELECT, fd.STool)
    End Sub

    <Fact>
    Public Sub NumericInput_SavesTheNodesEditedInTheGrid()
        Import(BasinTxt())
        Answer(Sub(f)
                   Dim v = DirectCast(f, Form_Vertici)
                   ' Finds the node by key at any depth and raises its mouse click, which is how
                   ' the dialog switches the grid to that part of the basin.
                   Dim node = Sub(name As String) Raise(v.Trv, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(v.Trv.Nodes.Find(name, True)(0), MouseButtons.Left, 1, 0, 0))
                   node("ivb")
                   For r = 1 To 8
                       ' In the outline grid column 2 is x, so rows 1 to 8 receive x values 10 to
                       ' 80.
                       TypeIn(v.FG2, r, 2, CStr(r * 10))
                   Next
                   node("vbq")
                   v.mnunuovaasta.PerformClick()
                   node("1.ass")
                   ' On the new channel's row 1, column 1 takes the point number and columns 2 to
                   ' 4 take x, y and z: 450, 300 and 185.
                   TypeIn(v.FG2, 1, 1, "1") : TypeIn(v.FG2, 1, 2, "450") : TypeIn(v.FG2, 1, 3, "300") : TypeIn(v.FG2, 1, 4, "185")
                   v._Commandg_3.PerformClick()
               End Sub)
        Cmd(4100)
        Assert.Equal(8, UBound(B().Mcoord))
        Assert.Equal({10.0, 80}, {B().Mcoord(1).x, B().Mcoord(8).x})
        Assert.Equal({450.0, 300, 185}, {B().AsteSecondarieCoord(1).Mcoord(1).x, B().AsteSecondarieCoord(1).Mcoord(1).Y, B().AsteSecondarieCoord(1).Mcoord(1).z})
        ' A grid with no blank row keeps every row.
        Dim g As New C1.Win.FlexGrid.C1FlexGrid
        ' Four rows are row 0 plus three data rows, all filled, so none is blank.
        g.Rows.Count = 4 : g.Cols.Count = 6
        For r = 1 To 3
            g(r, 1) = CStr(r) : g(r, 2) = CStr(r * 10) : g(r, 3) = "5"
        Next
        Module_Flex.Save_VerticiBacino(g, 1)
        ' All three filled rows are saved.
        Assert.Equal(3, UBound(B().Mcoord))
    End Sub

    <Fact>
    Public Sub Raster_InsertCalibrateAndDelete()
        Dim png = Path.Combine(dir, "map.png")
        ' A blank image of 200 by 100 pixels, so the sizes below can be traced from it.
        Using bmp As New Drawing.Bitmap(200, 100)
            bmp.Save(png, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' The dialog's file filter is a hidden string, so the test puts the chosen image in the form.
        Answer(Sub(f)
                   Dim c = DirectCast(f, Form_CalibraRaster)
                   c.PictureBox1.BackgroundImage = Drawing.Image.FromFile(png)
                   c.TB_Path.Text = png : c.TB_x.Text = "10" : c.TB_y.Text = "20" : c.TB_Reale.Text = "100" : c.TB_Misurata.Text = "50"
                   c.B_Ok.PerformClick()
               End Sub)
        Cmd(4110)
        Dim img As cObj_Class = Objects(1)
        Assert.Equal({"cImg", png}, {img.ClassType, img.bitmap})
        ' The image is placed at the typed (10, 20), and its size is the pixel size times 100 /
        ' 50: 200 by 100 becomes 400 by 200.
        Assert.Equal({10.0, 20, 400, 200}, {img.XPos, img.YPos, img.Width, img.Height})
        ' Calibration (4120) edits the selected background image with a new scale.
        Dim sel = GetType(Form_Disegno).GetField("sel", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' sel holds a structure. GetValue boxes a copy, SetValue writes into that box, and the box
        ' is stored back into the field, so the window then sees obj "cImg" and idxc 1, the first
        ' object.
        Dim sv As ValueType = sel.GetValue(fd)
        sv.GetType().GetField("obj").SetValue(sv, "cImg")
        sv.GetType().GetField("idxc").SetValue(sv, 1)
        sel.SetValue(fd, sv)
        Answer(Sub(f)
                   Dim c = DirectCast(f, Form_CalibraRaster)
                   ' Without a window manager the dialog is not activated by the system.
                   If c.TB_Path.Text = "" Then Raise(c, "OnActivated", EventArgs.Empty)
                   Assert.Equal(png, c.TB_Path.Text)
                   c.TB_Reale.Text = "100" : c.TB_Misurata.Text = "25"
                   c.B_Ok.PerformClick()
               End Sub)
        Cmd(4120)
        img = Objects(1)
        ' With 100 / 25 the factor is 4 on the 200 by 100 pixels, giving 800 by 400 at the same
        ' position.
        Assert.Equal({10.0, 20, 800, 400}, {img.XPos, img.YPos, img.Width, img.Height})
        ' With the image file gone (its message closed), a later activation keeps what was typed
        ' and OK keeps the size.
        img.bitmap = Path.Combine(dir, "gone.png")
        sel.SetValue(fd, sv)
        Answer(Sub(f)
                   Dim c = DirectCast(f, Form_CalibraRaster)
                   ' A second timer closes every other modal window, such as the message about the
                   ' missing image, while the two activations run; it stops when the Using block
                   ' disposes it.
                   Using t As New Timer With {.Interval = 50, .Enabled = True}
                       AddHandler t.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(m) m IsNot c AndAlso m.Modal).ToList().ForEach(Sub(m) m.Close())
                       Raise(c, "OnActivated", EventArgs.Empty)
                       c.TB_x.Text = "40"
                       Raise(c, "OnActivated", EventArgs.Empty)
                   End Using
                   c.B_Ok.PerformClick()
               End Sub)
        Cmd(4120)
        img = Objects(1)
        ' The x typed between the two activations is kept, and the size stays 800 by 400.
        Assert.Equal({40.0, 20, 800, 400}, {img.XPos, img.YPos, img.Width, img.Height})
        Cmd(2040)
        ' With sel still pointing at the image, this command removes it and leaves the collection
        ' empty.
        Assert.Equal(0, Objects.Count)
    End Sub

    <Fact>
    Public Sub MouseEditing_OutlineChannelAndSpotHeights()
        Import(BasinTxt())
        ' The selector picks the line the vertex commands edit. The asserts bear out index 0 for
        ' the outline, 1 for the main channel and 2 for a secondary channel.
        Forms.MDIForm1.RCB_InputVertici.SelectedIndex = 0
        Cmd(4140)
        Click(-40, 100)
        ' The new vertex is added at the end as vertex 9; its coordinates are rounded to tens to
        ' absorb pixel rounding.
        Assert.Equal({9.0, -40, 100}, {UBound(B().Mcoord), Math.Round(B().Mcoord(9).x / 10) * 10, Math.Round(B().Mcoord(9).Y / 10) * 10})
        Cmd(4160)
        Click(B().Mcoord(9).x, B().Mcoord(9).Y)
        Assert.Equal(8, UBound(B().Mcoord))
        Cmd(4150)
        ' Mcoord(4) is the outline point (1000, 300); the drag moves it about 50 units in x.
        Mouse("Move", 1000, 300, MouseButtons.None)
        Mouse("Down", 1000, 300)
        Mouse("Move", 1050, 350)
        Mouse("Up", 1050, 350)
        Assert.InRange(B().Mcoord(4).x, 1045, 1055)
        ' Cutting a sloping edge puts the new vertex between its two ends.
        Answer(Typed("125"))
        Cmd(4170)
        ' The edge from (0, 0) to (400, -50) passes through (200, -25), so the click lies on it.
        ' The new vertex becomes Mcoord(2) with the typed z of 125, and the old vertex (400, -50)
        ' moves to slot 3.
        Click(200, -25)
        Assert.Equal(9, UBound(B().Mcoord))
        Assert.InRange(B().Mcoord(2).x, 195, 205)
        Assert.InRange(B().Mcoord(2).Y, -30, -20)
        Assert.Equal({125.0, 400}, {B().Mcoord(2).z, B().Mcoord(3).x})

        Forms.MDIForm1.RCB_InputVertici.SelectedIndex = 1
        Cmd(4140)
        ' The channel gains a fifth point after its outlet.
        Click(400, -80)
        Assert.Equal(5, UBound(B().ACoord))
        ' A cut into a channel keeps the heights of its vertices.
        Cmd(4170)
        ' The segment from (500, 400) to (450, 200) passes through (475, 300). The new vertex
        ' takes slot 3, and the old points 3 and 4 move to 4 and 5 with z 150 and 130 unchanged.
        Click(475, 300)
        Assert.Equal(6, UBound(B().ACoord))
        Assert.Equal({260.0, 190, 150, 130}, {B().ACoord(1).z, B().ACoord(2).z, B().ACoord(4).z, B().ACoord(5).z})
        Forms.MDIForm1.RCB_InputVertici.SelectedIndex = 2
        Cmd(4140)
        Click(700, 350)
        Assert.Equal(1, UBound(B().AsteSecondarieCoord(1).Mcoord))
        Cmd(4140)
        Click(700, 150)
        B().AsteSecondarieCoord(1).Mcoord(1).z = 240 : B().AsteSecondarieCoord(1).Mcoord(2).z = 180
        Cmd(4170)
        ' (700, 250) lies halfway along the two-point channel; the new point takes slot 2, so the
        ' ends keep 240 and 180 at slots 1 and 3.
        Click(700, 250)
        Assert.Equal(3, UBound(B().AsteSecondarieCoord(1).Mcoord))
        Assert.Equal({240.0, 180}, {B().AsteSecondarieCoord(1).Mcoord(1).z, B().AsteSecondarieCoord(1).Mcoord(3).z})

        Cmd(4180)
        Click(300, 500)
        Assert.Equal(4, UBound(B().VQCoord))
        Cmd(4200)
        Click(500, 300)
        Assert.Equal(3, UBound(B().VQCoord))
        ' Deleting the spot at (500, 300), the second one, moves (700, 250) into slot 2.
        Assert.Equal(700, B().VQCoord(2).x)
        ' A vertex deletion on a secondary channel that the basin no longer has does nothing.
        ReDim Preserve Bacino(1).AsteSecondarieCoord(0)
        Dim n = UBound(B().Mcoord)
        Cmd(4150)
        Mouse("Move", B().Mcoord(1).x, B().Mcoord(1).Y, MouseButtons.None)
        Cmd(4160)
        Click(B().Mcoord(1).x, B().Mcoord(1).Y)
        Assert.Equal(n, UBound(B().Mcoord))
    End Sub

    <Fact>
    Public Sub MouseEditing_SectionsSubBasinsAndRoughness()
        Import(BasinTxt())
        Cmd(4210)
        ' This drag crosses the channel near (475, 301). There z lies between 150 at y 200 and 190
        ' at y 400: 150 + 40 * 101 / 200 is about 170, as the range below expects.
        Drag(380, 280, 560, 320)
        Drag(330, 100, 520, 120)
        Assert.Equal(2, UBound(B().SezioniChiusura))
        ' Pm lies on the main channel, at the elevation interpolated along it.
        With B().SezioniChiusura(1).Pm
            Assert.InRange(.x, 470, 480)
            Assert.InRange(.z, 160, 175)
        End With
        Cmd(50124)
        Dim up = B().SezioniChiusura(1).CoordinateBacino
        ' All the outline's points from index 1 on lie at y 280 or more, the source's side of the
        ' section.
        Assert.True(up.Skip(1).All(Function(c) c.Y >= 280), "the sub-basin lies on the source's side")
        Cmd(8021)
        Assert.True(B().SezioniChiusura(1).CoordinateBacino.Skip(1).All(Function(c) c.Y <= 330), "inverted: the outlet's side")
        Answer(Typed("35"))
        Cmd(50780)
        ' One typed value is applied to both sections.
        Assert.Equal({35.0F, 35.0F}, {B().SezioniChiusura(1).Sezione.Ks, B().SezioniChiusura(2).Sezione.Ks})
        Cmd(50639)
        Dim p2 = B().SezioniChiusura(1).P2
        Mouse("Move", p2.x, p2.Y, MouseButtons.None)
        Mouse("Down", p2.x, p2.Y)
        Mouse("Move", p2.x + 20, p2.Y + 20)
        Mouse("Move", p2.x + 40, p2.Y + 40)
        Mouse("Up", p2.x + 40, p2.Y + 40)
        ' P2 followed the 40-unit drag, within 5 units.
        Assert.InRange(B().SezioniChiusura(1).P2.x, p2.x + 35, p2.x + 45)
        Cmd(4220)
        ' A click on the second section's Pm removes it, leaving one section.
        Click(B().SezioniChiusura(2).Pm.x, B().SezioniChiusura(2).Pm.Y)
        Assert.Equal(1, UBound(B().SezioniChiusura))
    End Sub

    <Fact>
    Public Sub Tools_DistanceTextAndGeometry()
        Import(BasinTxt())
        Cmd(8010)
        Mouse("Down", 0, 0)
        Mouse("Move", 300, 400)
        ' The segment from (0, 0) to (300, 400) is 500 long (3-4-5), checked before the button is
        ' released.
        Assert.InRange(Math.Sqrt((Dis(2).x - Dis(1).x) ^ 2 + (Dis(2).Y - Dis(1).Y) ^ 2), 495, 505)
        Mouse("Up", 300, 400)

        Answer(Sub(f)
                   Dim t = DirectCast(f, Form_Text)
                   t.Text1.Text = "Outlet A"
                   t.Command1.PerformClick()
               End Sub)
        Cmd(8020)
        Click(100, 500)
        Click(300, 560)
        Dim txt As cObj_Class = Objects(1)
        Assert.Equal("Outlet A", txt.Text)
        ' The two clicks are 200 units apart in x, and that is the text's width.
        Assert.InRange(txt.Width, 195, 205)

        Cmd(50654)
        ' The outline now starts at its vertex (-50, 300), the one with the lowest x.
        Assert.Equal(-50, B().Mcoord(1).x)
        Cmd(50647)
        ' The channel now starts at (400, -50), its old last point.
        Assert.Equal(400, B().ACoord(1).x)
        Answer(Typed("2"))
        Cmd(50525)
        ' With 2 typed, the vertex (-50, 300) becomes (-100, 600).
        Assert.Equal({-100.0, 600}, {B().Mcoord(1).x, B().Mcoord(1).Y})
        Answer(Typed("3"))
        Cmd(20040)
        Assert.Equal(3, UBound(B().AsteSecondarieCoord))
        ' Three secondary channels plus the outline and the main channel make the selector's 5
        ' items.
        Assert.Equal(5, Forms.MDIForm1.RCB_InputVertici.Items.Count)
        ' Cancel, after its message, keeps the channels.
        Answer(Press("Cancel", DialogResult.Cancel), Press("OK", DialogResult.OK))
        Cmd(20040)
        Assert.Equal(3, UBound(B().AsteSecondarieCoord))
    End Sub

    <Fact>
    Public Sub CopyPrintPreviewAndDxf_TheDxfBehindTheTrialGate()
        Import(BasinTxt())
        ' Clearing first means an image found afterwards was put there by the copy command.
        Clipboard.Clear()
        Cmd(2010)
        Assert.True(Clipboard.ContainsImage())
        Dim shown = ""
        Answer(Sub(f)
                   shown = f.GetType().Name
                   f.Close()
               End Sub)
        Cmd(1080)
        ' Only the shown window's type name is checked.
        Assert.Contains("Print", shown)
        ' In the trial the export (20020) does nothing: no file dialog comes up (Dispose fails on one).
        Cmd(20020)
    End Sub

    <Fact>
    Public Sub PropertyGridDefaultsFontAndOptions()
        ' The stored setting is kept so it can be written back after the defaults are saved.
        Dim settings = hydrologicrisk.My.MySettings.Default, grip = settings.Ambiente_Grip
        ' Row 5 of the property grid sets Prop_Grip.
        TypeIn(fd.Flex1, 5, 1, "6")
        Assert.Equal(6, Module_Properties.Prop_Grip)
        fd.TSMI_SalvaPropDefault.PerformClick()
        TypeIn(fd.Flex1, 5, 1, "9")
        Assert.Equal(9, Module_Properties.Prop_Grip)
        fd.TSMI_CaricaPropDefault.PerformClick()
        ' Loading the defaults brings back the 6 saved before the grid was changed to 9.
        Assert.Equal(6, Module_Properties.Prop_Grip)
        settings.Ambiente_Grip = grip
        ' Writes the earlier setting back so later runs start from it.
        settings.Save()
        ' The scale font's button cell opens the font chooser.
        Answer(Sub(f)
                   Dim c = DirectCast(f, Form_FontNameChooser)
                   c.CB_Fonts.SelectedIndex = c.CB_Fonts.Items.Count - 1
                   c.Button1.PerformClick()
               End Sub)
        fd.Flex1.Select(8, 1)
        ' A key press on row 8, the scale font's button cell, opens the chooser that the answer
        ' above handles.
        Raise(fd.Flex1, "OnKeyPress", New KeyPressEventArgs("x"c))
        Assert.NotEqual("", Module_Properties.Prop_ScalaFont)
        Assert.Equal(Drawing.FontFamily.Families.Last().Name, Module_Properties.Prop_ScalaFont)

        Answer(Sub(f)
                   Dim o = DirectCast(f, Form_OpzioniDisegno)
                   o.Check1.Checked = True
                   o.TxtSpBacino.Text = "3"
                   o.TxtNomisezioni.Text = "S-"
                   o._ChkI_1.Checked = True
                   ' The double-click on Frame5 is the only step besides _ChkI_1 that comes before
                   ' RTF_I(7) is checked for 1.
                   Raise(o.Frame5, "OnDoubleClick", EventArgs.Empty)
                   o._Commandg_1.PerformClick()
               End Sub)
        Cmd(6040)
        Assert.Equal({1S, 3S, 1S, 1S}, {CShort(Setup_Renamed.Riempimento), Setup_Renamed.SpessoreContornoBacino, Setup_Renamed.RTF_I(1), Setup_Renamed.RTF_I(7)})
        Assert.Equal("S-", Setup_Renamed.PrefissoSezioni)
    End Sub

    <Fact>
    Public Sub Exit_AsksToSaveAChangedDrawing()
        Import(BasinTxt())
        Da_Salvare = True
        Answer(Press("Cancel", DialogResult.Cancel))
        ' Cancel on the save question leaves the main window open.
        Cmd(1100)
        Assert.True(Forms.MDIForm1.Visible)
        NomeFile = Path.Combine(dir, "exit.Gfp")
        ' The file starts empty, so a length over 1000 bytes shows the project was written into it
        ' before the window closed.
        File.WriteAllText(NomeFile, "")
        Answer(Press("Yes", DialogResult.Yes))
        Cmd(1100)
        Assert.False(Forms.MDIForm1.Visible)
        Assert.True(New FileInfo(Path.Combine(dir, "exit.Gfp")).Length > 1000)
    End Sub

    ' ---------------------------------------------------------------- issue 8: drawing window handlers

    <Fact>
    Public Sub FloodMapAndSubBasinBoxes_StoreTheUsersChangeOnly()
        Import(BasinTxt())
        Cmd(4210)
        ' A section is needed before the sub-basin boxes have anything to show.
        Drag(380, 280, 560, 320)
        Setup_Renamed.EsondazioneFill = 1
        fd.Pinfo.SelectedIndex = 3
        ' Page 3 of the info box shows the stored flood-fill value, 1, as a checked box.
        Assert.True(fd.ChkAreaPiena.Checked)
        fd.ChkAreaPiena.CheckState = CheckState.Unchecked
        fd.ChkSpline.CheckState = CheckState.Checked
        Assert.Equal({0, 1}, {CInt(Setup_Renamed.EsondazioneFill), CInt(Setup_Renamed.AreeEsondateSpline)})
        ' The flood map's visibility is gated like command 5310: the trial refuses it.
        fd.ChkVistaEsondazione.CheckState = CheckState.Checked
        Assert.Equal(0, CInt(Setup_Renamed.EsondazioneVisibile))
        Assert.False(fd.ChkVistaEsondazione.Checked)

        fd.CmbChiusura.Items.Clear() : fd.CmbChiusura.Items.AddRange({"0", "1"})
        ' Index 1 picks section 1.
        fd.CmbChiusura.SelectedIndex = 1
        Assert.True(fd.ChkSottobacini.Checked)
        ReDim Bacino(1).SezioniChiusura(1).CoordinateBacino(0)
        fd.ChkSottobacini.CheckState = CheckState.Unchecked
        Assert.Equal(0, CInt(B().SezioniChiusura(1).Generazioneautomaticabacino))
        fd.ChkSottobacini.CheckState = CheckState.Checked
        ' Emptying the outline first means any points after rechecking were generated again.
        Assert.True(UBound(B().SezioniChiusura(1).CoordinateBacino) > 2, "generated again")
        ' The colour table's button saves its filled rows, the count first.
        fd.FgColor(1, 1) = "1.5" : fd.FgColor(2, 1) = "3" : fd.FgColor(3, 1) = ""
        Raise(fd.Command1, "OnClick", EventArgs.Empty)
        ' File number 9 is used only here, and the file is closed before the asserts.
        FileOpen(9, WritePath("ColorInundation.ZHC"), OpenMode.Binary, OpenAccess.Read)
        Dim n As Short, h(2) As Double
        ' A Short count comes first, then five Doubles; the third and fifth are the table's
        ' values, and the rest are read into h(0) only to move past them.
        FileGet(9, n) : FileGet(9, h(0)) : FileGet(9, h(0)) : FileGet(9, h(1)) : FileGet(9, h(0)) : FileGet(9, h(2))
        FileClose(9)
        ' A count of 2 shows the empty third row was left out.
        Assert.Equal({2.0, 1.5, 3}, {n, h(1), h(2)})
    End Sub

    <Fact>
    Public Sub CanvasEsc_EndsTheToolInProgress()
        Cmd(8020)
        Mouse("Down", 10, 10)
        ' Pressing the button with the text tool starts a drawing in progress.
        Assert.True(Cad.OnDraw)
        ' ChrW(27) is Esc.
        Raise(fd.P, "OnKeyPress", New KeyPressEventArgs(ChrW(27)))
        Assert.False(Cad.OnDraw)
        Assert.Equal(0, Module_Pub.npt)
        Assert.Equal(Form_Disegno.STATOPULSANTI.TSELECT, fd.STool)
    End Sub

    <Fact>
    Public Sub Triangulate_GivesTheMainChannelItsElevations()
        Import(BasinTxt())
        For i = 1 To 4
            ' The channel's z values are zeroed, so the heights asserted below can only come from
            ' the triangulation.
            Bacino(1).ACoord(i).z = 0
        Next
        Dim key = Terrain.TerrModule.LicKey
        ' The value is swapped for the call and put back in Finally, even if the click throws.
        Terrain.TerrModule.LicKey = Terrain.ad.bw(20348)
        Try
            fd.LblQS.Select()
            Raise(fd.LblQS, "OnClick", EventArgs.Empty)
        Finally
            Terrain.TerrModule.LicKey = key
        End Try
        Assert.True(Module_Triangulator.TIN.tr.TriangleCount > 0)
        ' ACoord(2) is (500, 400), where the import gave 190; the range allows for interpolation
        ' from the points around it.
        Assert.InRange(B().ACoord(2).z, 170, 210)
    End Sub

    <Fact>
    Public Sub NumericInput_BasinMenuItemsAndEliminaNodo()
        Import(BasinTxt())
        Dim v As New Form_Vertici
        v.Show()
        ' Two new channels are added, so deleting the first one shifts the second into slot 1.
        v.mnunuovaasta.PerformClick()
        v.mnunuovaasta.PerformClick()
        Bacino(1).AsteSecondarieCoord(2).Mcoord = {New Coord, New Coord With {.x = 7}}
        v.EliminaNodo(v.Trv, v.Trv.Nodes.Find("1.ass", True)(0))
        Assert.Equal(1, UBound(B().AsteSecondarieCoord))
        ' The point with x 7 that was set on channel 2 now sits in channel 1.
        Assert.Equal(7, B().AsteSecondarieCoord(1).Mcoord(1).x)
        ' Deleting the channel shown in the grid empties the grid, so the next node's click does
        ' not write it over the channel that moved into its place.
        v.mnunuovaasta.PerformClick()
        Bacino(1).AsteSecondarieCoord(2).Mcoord = {New Coord, New Coord With {.x = 9}}
        Raise(v.Trv, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(v.Trv.Nodes.Find("1.ass", True)(0), MouseButtons.Left, 1, 0, 0))
        v.mnuelimina.PerformClick()
        Raise(v.Trv, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(v.Trv.Nodes.Find("asp", True)(0), MouseButtons.Left, 1, 0, 0))
        Assert.Equal(9, B().AsteSecondarieCoord(1).Mcoord(1).x)
        v.mnunuovobacino.PerformClick()
        Assert.Equal(0, UBound(B().Mcoord))
        ' After a new basin the grid's Tag is back on the outline's key.
        Assert.Equal("ivb", v.FG2.Tag)
        v.mnueliminabacino.PerformClick()
        v.Close()
    End Sub

    ' ---------------------------------------------------------------- rules and error paths

    <Fact>
    Public Sub Import_RefusesABrokenDxfAndABadPattern()
        Import(BasinTxt())
        Dim shown = 0
        Answer(Sub(f)
                   shown += 1
                   Press("OK", DialogResult.OK)(f)
               End Sub)
        ' The DXF ends after a group code with no value. It brings one message, and the basin
        ' imported before keeps its 8 vertices.
        Import(WriteFile("odd.dxf", "0", "SECTION", "2", "ENTITIES", "0"))
        Assert.Equal(1, shown)
        Assert.Equal(8, UBound(B().Mcoord))
        Dim f2 = New Form_ImportaDati()
        f2.Show()
        f2.TB_NomeFile.Text = BasinTxt()
        f2.RB_DormetoMap.Checked = False
        ' With that option cleared, the pattern typed here is used to read the text file, and it
        ' brings one more message.
        f2.TB_Regex.Text = "(X),(X),;"
        Answer(Sub(f)
                   shown += 1
                   Press("OK", DialogResult.OK)(f)
               End Sub)
        f2.B_Ok.PerformClick()
        Application.DoEvents()
        Assert.Equal(2, shown)
        f2.Close()
    End Sub

    <Fact>
    Public Sub Open_MissingFileOrCancelledDialogKeepsTheName()
        NomeFile = "kept"
        Answer(Press("Cancel", DialogResult.Cancel))
        ' The queued Cancel answers the open dialog, and the current name stays.
        fd.aprifile(Nothing)
        Assert.Equal("kept", NomeFile)
        ' No answer is queued, so any modal window raised here would fail the test in Dispose.
        fd.Legge_Dati(Path.Combine(dir, "none.Gfp"))
        Assert.Equal(0, Objects.Count)
        ' Opening over an unsaved drawing whose save dialog is cancelled keeps the drawing.
        Import(BasinTxt())
        NomeFile = hydrologicrisk.My.MyProject.Application.Info.DirectoryPath & "\Temp.Gfp"
        Da_Salvare = True
        ' The first answer takes the save question and the second cancels the save that follows,
        ' so opening stops and the basin stays.
        Answer(Press("Yes", DialogResult.Yes), Press("Cancel", DialogResult.Cancel))
        fd.Apri(Path.Combine(dir, "none.Gfp"))
        Assert.Equal(8, UBound(B().Mcoord))
    End Sub

    <Fact>
    Public Sub SectionAcrossNoChannel_IsRefused()
        Import(BasinTxt())
        Dim shown = 0
        Answer(Sub(f)
                   shown += 1
                   Press("OK", DialogResult.OK)(f)
               End Sub)
        Cmd(4210)
        ' The channel's points have x from 400 to 520, so a line from (600, 600) to (800, 650)
        ' crosses none of it. One message follows and no section is added.
        Drag(600, 600, 800, 650)
        Assert.Equal(1, shown)
        Assert.Equal(0, UBound(B().SezioniChiusura))
    End Sub
End Class
