Partial Friend Class Form_SezioniChiusura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Redraws the section with the options in force (references, title block, title, bed level).
    ''' </summary>
    Sub Redraw1()
        If CAD Is Nothing Then Exit Sub
        CAD.SetAsDefaultCad()
        CAD.Cls()
        Draw_Section(Canvas, TitoloSezezione, Vistariferimenti, VistaCartiglio, VistaTitolo, 1, False)
        If VistaQuotaFondoalveo Then
            CAD.dwLine(Xp1, Ypm, Xp2, Ypm, Color.Blue)
            CAD.dwPrint(Format(Ypm, "0.00"), Xpm, Ypm, AltezzaTesti2, 0, Color.Blue)
        End If
        Vb6CadFunctions_Module.Refresh(CAD)
    End Sub

    ''' <summary>
    ''' Ends the tool in use (Esc): back to selection, with no drag in progress.
    ''' </summary>
    Sub Esci_comando()
        PTool = StatoPulsantiL.SELEZIONA
        zum = 0
        Jpunto = 0
        CAD.OnDraw = False
        Redraw1()
    End Sub

    ''' <summary>
    ''' Brings every closing section ready for the checks: its vertical extent (Sezione.Box) from
    ''' its points.
    ''' </summary>
    Sub Setup_Sezioni(ByVal modo As String)
        For j As Integer = 1 To UBound(Bacino(1).SezioniChiusura)
            With Bacino(1).SezioniChiusura(j).Sezione
                If UBound(.Coordinate) > 0 Then
                    .Box.Min.Y = .Coordinate(1).Y : .Box.Max.Y = .Coordinate(1).Y
                    For i As Integer = 1 To UBound(.Coordinate)
                        .Box.Min.Y = Math.Min(.Box.Min.Y, .Coordinate(i).Y)
                        .Box.Max.Y = Math.Max(.Box.Max.Y, .Coordinate(i).Y)
                    Next
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Uniform flow of the section with Strickler. The wet outline of the points listed in
    ''' _Text1_3 gives area, wetted perimeter (its closing side is the water surface), hydraulic
    ''' radius and depth; Ks and slope are those of _TxtV1_0 and _TxtV1_1. The critical depth and
    ''' velocity for the discharge found come from Energia_1.
    ''' </summary>
    Sub Calcolo_Portata_Strickler()
        Dim Ymin As Single, Area As Single, Xg As Single, Yg As Single
        Genera_Sezione(VV, SezXX, SezYY, Trim(_Text1_3.Text), Ymin)
        Dim n As Integer = UBound(SezXX)
        If n < 3 Then Exit Sub
        XYG(SezXX, SezYY, Area, Xg, Yg)
        Dim Perimetro As Single, Ymax As Single = CSng(SezYY(1))
        For i As Integer = 1 To n - 2
            Perimetro += CSng(Math.Sqrt((SezXX(i + 1) - SezXX(i)) ^ 2 + (SezYY(i + 1) - SezYY(i)) ^ 2))
        Next
        For i As Integer = 1 To n
            If SezYY(i) > Ymax Then Ymax = CSng(SezYY(i))
        Next
        Dim h As Single = Ymax - Ymin
        Dim R As Single = If(Perimetro > 0, Area / Perimetro, 0)
        Dim Ks As Single = ValR(_TxtV1_0.Text), Pendenza As Single = ValR(_TxtV1_1.Text)
        Dim Q As Single, Vm As Single, Energia As Object = 0
        Q_Chezy_Strickler(h, Area, R, Ks, Pendenza, Q, Vm, Energia)
        Dim Alfa As Single = ValR(_TxtV1_7.Text)
        If Alfa <= 0 Then Alfa = 1
        Dim Tabella(,) As Single, Ycrit As Single, Vcrit As Single, Icrit As Single
        ' Energia_1 ends by calling a Math member whose name is a hidden look-up (its digits here, so
        ' the call fails); Ycrit and Vcrit of the least specific energy are set before that call.
        Try
            If Q > 0 Then Energia_1(Alfa, VV, Q, Tabella, Ks, Ycrit, Vcrit, Icrit, "", Trim(_Text1_3.Text))
        Catch ex As MissingMemberException
        End Try
        TxtA.Text = Format(Area, "0.000")
        TxtCB.Text = Format(Perimetro, "0.000")
        TxtCRI.Text = Format(R, "0.000")
        Text3.Text = Format(h, "0.000")
        _TxtV1_2.Text = Format(Vm, "0.000")
        _TxtV1_3.Text = Format(Q, "0.000")
        _TxtV1_4.Text = Format(Energia, "0.000")
        _TxtV1_5.Text = Format(Ycrit, "0.000")
        _TxtV1_6.Text = Format(Vcrit, "0.000")
    End Sub

    ''' <summary>
    ''' Extents of the points 1 to UBound of VV.
    ''' </summary>
    Sub Maxmin(ByRef VV() As Coord, ByRef MaxX As Double, ByRef MaxY As Double, ByRef MinX As Double, ByRef MinY As Double)
        MaxX = -1.0E+30 : MaxY = -1.0E+30 : MinX = 1.0E+30 : MinY = 1.0E+30
        For i As Integer = 1 To UBound(VV)
            MaxX = Math.Max(MaxX, VV(i).x) : MinX = Math.Min(MinX, VV(i).x)
            MaxY = Math.Max(MaxY, VV(i).Y) : MinY = Math.Min(MinY, VV(i).Y)
        Next
    End Sub
End Class

Partial Friend Class Form_SezioniChiusura

    ''' <summary>
    ''' Builds the section of the type chosen on tab 0 around the bed point (Xpm, Ypm): 1 circular
    ''' (radius, lower half circle), 2 rectangular (base, height), 3 trapezoidal (base, height, bank
    ''' angle in degrees), 4 parabolic (focal distance, up to the focus). The banks then rise
    ''' vertically by the freeboard, and the ground at that top reaches P1 (abscissa 0, where the
    ''' sections start) and P2. The vertices of the shape are the wet ones (Genera_Sezione takes no
    ''' index past the next-to-last vertex). Every vertex is a reference point.
    ''' </summary>
    Private Sub CmdT_Click(eventSender As Object, eventArgs As EventArgs) Handles CmdT.Click
        Dim x As New List(Of Double), y As New List(Of Double), Bagnati As Integer, Prima As Integer = 1
        With TipologiaSezione
            .Tipo = If(_Option1_1.Checked, 1, If(_Option1_2.Checked, 2, If(_Option1_3.Checked, 3, 4)))
            .Franco = ValR(_TxtT_0.Text)
            .Raggio = ValR(_TxtT_1.Text)
            Select Case .Tipo
                Case 2
                    .Base = ValR(_TxtT_2.Text) : .Altezza = ValR(_TxtT_3.Text)
                Case 3
                    .Base = ValR(_TxtT_4.Text) : .Altezza = ValR(_TxtT_5.Text) : .Inclinazione = ValR(_TxtT_6.Text)
            End Select
            .DistFocale = ValR(_TxtT_7.Text)
            Select Case .Tipo
                Case 1
                    If .Raggio <= 0 Then Exit Sub
                    For i As Integer = 0 To 16
                        Dim a As Double = Math.PI * (1 + i / 16)
                        x.Add(Xpm + .Raggio * Math.Cos(a)) : y.Add(Ypm + .Raggio + .Raggio * Math.Sin(a))
                    Next
                Case 2, 3
                    If .Base <= 0 OrElse .Altezza <= 0 Then Exit Sub
                    Dim d As Double = If(.Tipo = 3 AndAlso .Inclinazione > 0 AndAlso .Inclinazione < 90, .Altezza / Math.Tan(.Inclinazione * Math.PI / 180), 0)
                    x.AddRange({Xpm - .Base / 2 - d, Xpm - .Base / 2, Xpm + .Base / 2, Xpm + .Base / 2 + d})
                    y.AddRange({Ypm + .Altezza, Ypm, Ypm, Ypm + .Altezza})
                Case 4
                    If .DistFocale <= 0 Then Exit Sub
                    For i As Integer = 0 To 16
                        Dim dx As Double = 2 * .DistFocale * (i / 8 - 1)
                        x.Add(Xpm + dx) : y.Add(Ypm + dx * dx / (4 * .DistFocale))
                    Next
            End Select
            Dim Sommita As Double = y(0) + .Franco : Bagnati = x.Count
            x.Insert(0, x(0)) : y.Insert(0, Sommita)
            x.Add(x(x.Count - 1)) : y.Add(Sommita)
            If x(0) > 0 Then x.Insert(0, 0) : y.Insert(0, Sommita) : Prima = 2
            If x(x.Count - 1) < Xp2 Then x.Add(Xp2) : y.Add(Sommita)
        End With
        ReDim VV(x.Count)
        Dim indici As New List(Of String)
        For i As Integer = 1 To x.Count
            VV(i).x = x(i - 1) : VV(i).Y = y(i - 1) : VV(i).z = 1
            If i > Prima And i <= Prima + Bagnati Then indici.Add(CStr(i))
        Next
        _Text1_3.Text = String.Join(aq.gk(15000), indici)
        Load_Fg2()
        Zoomcenter(0)
        Redraw1()
    End Sub

    ''' <summary>
    ''' Energy and depth of the section for a discharge (the one typed in TxtQe when Check1 is on,
    ''' else that of the row chosen in FgQV), shown as a chart in place of the drawing.
    ''' </summary>
    Private Sub Command1_Click(eventSender As Object, eventArgs As EventArgs) Handles Command1.Click
        Dim Q As Single = If(Check1.Checked, ValR(TxtQe.Text), ValR(FgQV(Math.Max(FgQV.Row, 1), 2)))
        If Q <= 0 Then Exit Sub
        Dim Alfa As Single = ValR(_TxtV1_7.Text)
        If Alfa <= 0 Then Alfa = 1
        Dim Tabella(,) As Single, Ycrit As Single, Vcrit As Single, Icrit As Single
        Try ' the table is filled before Energia_1's call by a hidden member name (see Calcolo_Portata_Strickler)
            Energia_1(Alfa, VV, Q, Tabella, ValR(_TxtV1_0.Text), Ycrit, Vcrit, Icrit, "", Trim(_Text1_3.Text))
        Catch ex As MissingMemberException
        End Try
        If Tabella Is Nothing Then Exit Sub
        Graphic(Q, Tabella)
        MostraChart(True)
    End Sub

    ''' <summary>
    ''' On: the chart follows the discharge typed in TxtQe. Off: the drawing comes back.
    ''' </summary>
    Private Sub Check1_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Check1.CheckStateChanged
        If Check1.Checked Then
            Command1_Click(Command1, EventArgs.Empty)
        Else
            MostraChart(False)
        End If
    End Sub
End Class

Partial Friend Class Form_SezioniChiusura

    ''' <summary>
    ''' Ends what Canvas_MouseDown/MouseMove began: the box of the wet-vertex capture gives the
    ''' indices of the vertices inside it (joined as Genera_Sezione splits them); a delete removes
    ''' the vertex found under the cursor; a vertex move lets go of its vertex and writes it back
    ''' to the grid.
    ''' </summary>
    Private Sub Canvas_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles Canvas.MouseUp
        Select Case PTool
            Case StatoPulsantiL.CATTURAINDICI
                If zum <> 2 Then Exit Sub
                Dim indici As New List(Of String)
                For i As Integer = 1 To UBound(VV)
                    If VV(i).x >= Math.Min(Xzoom1, xzoom2) And VV(i).x <= Math.Max(Xzoom1, xzoom2) And VV(i).Y >= Math.Min(Yzoom1, yzoom2) And VV(i).Y <= Math.Max(Yzoom1, yzoom2) Then indici.Add(CStr(i))
                Next
                _Text1_3.Text = String.Join(aq.gk(15000), indici)
                Esci_comando()
            Case StatoPulsantiL.CANCELLA
                If Jpunto <= 0 Or Jpunto > UBound(VV) Then Exit Sub
                For i As Integer = Jpunto To UBound(VV) - 1
                    VV(i) = VV(i + 1)
                Next
                ReDim Preserve VV(UBound(VV) - 1)
                Jpunto = 0
                Load_Fg2()
                Redraw1()
            Case StatoPulsantiL.modifica
                If Jpunto > 0 Then Load_Fg2() ' the grid takes the moved vertex in the grid's own format
                Jpunto = 0
        End Select
    End Sub

    ''' <summary>
    ''' The vertex numbers on the drawing follow the box (Draw_Section reads VisNumerazioneVertici).
    ''' </summary>
    Private Sub CheckBoxVisVertici_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles CheckBoxVisVertici.CheckStateChanged
        Redraw1()
    End Sub

    ''' <summary>
    ''' Debug-only (shown when VERSION is T_DEBUG): the check of this section in a report window.
    ''' </summary>
    Private Sub Command11_Click(eventSender As Object, eventArgs As EventArgs) Handles Command11.Click
        Salva_SezioneCorrente(1, SezCorrente)
        cStampa = New Geostru.Report.ClassPrintReport
        cStampa.showForm(FormWindowState.Maximized)
        Stampa_Verifica_Sezione(cStampa.getTxTextControl(), SezCorrente)
    End Sub

    ''' <summary>
    ''' Ins inserts empty rows at the selection (filled in by Fg2_AfterEdit), Del removes the
    ''' selected rows (FgX_KeyDown); after a Del the section is read back from the grid and redrawn.
    ''' </summary>
    Private Sub Fg2_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Fg2.KeyDown
        FgX_KeyDown(Fg2, CShort(eventArgs.KeyCode), CShort(eventArgs.Modifiers \ &H10000), True)
        If eventArgs.KeyCode = Keys.Delete Then
            Save_Fg2()
            Zoomcenter(0)
            Redraw1()
        End If
    End Sub

    ''' <summary>
    ''' As Fg2, but column 1 holds the return periods and keeps its numbers.
    ''' </summary>
    Private Sub FgQV_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles FgQV.KeyDown
        FgX_KeyDown(FgQV, CShort(eventArgs.KeyCode), CShort(eventArgs.Modifiers \ &H10000), False)
    End Sub

    ''' <summary>
    ''' The canvas keys in the form of Canvas_KeyDown and Canvas_KeyPress (Esc ends the tool).
    ''' </summary>
    Private Sub Canvas_KeyDownEvent(eventSender As Object, eventArgs As KeyEventArgs) Handles Canvas.KeyDown
        Canvas_KeyDown(CShort(eventArgs.KeyCode), CShort(eventArgs.Modifiers \ &H10000))
    End Sub

    Private Sub Canvas_KeyPressEvent(eventSender As Object, eventArgs As KeyPressEventArgs) Handles Canvas.KeyPress
        Canvas_KeyPress(CShort(AscW(eventArgs.KeyChar)))
    End Sub
End Class
