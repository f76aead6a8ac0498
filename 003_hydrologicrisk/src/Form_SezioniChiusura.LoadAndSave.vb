' Loads one closing section of a basin into the form's text boxes, grids and CAD view, and reads
' the edited grids back into arrays. The form's Load handler sets up the grids, the CAD document
' and the parametric section type, then calls LoadSezioneCorrente, which copies the section's
' vertices into the shared array VV before Load_Fg2 shows them. Save_Fg2 rebuilds VV from the grid
' in the same column layout that Load_Fg2 writes. On closing, the section is saved first and only
' then checked for enough vertices and a roughness value, so a close the user cancels has already
' saved.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Imports System


Imports Util.String
Imports System.Linq
Imports Dormeto.Extensions
Imports Dormeto.DirectCad.NET8
Imports Dormeto.Utils
Imports Dormeto.Win.Utils


Imports Dormeto.Interpolation

Partial Friend Class Form_SezioniChiusura
	Inherits System.Windows.Forms.Form

    '======================= Routine di caricamento Dati =====================================

    Public Sub LoadSezioneCorrente(ByRef Ib As Short, ByRef SezCorrente As Short)
        If SezCorrente <= 0 Then
            MsgBox(Lr(50432, ""), MsgBoxStyle.Information, Nothing)
        End If

        With Bacino(Ib).SezioniChiusura(SezCorrente)

            ' The three profile points sit on one horizontal line at the height of Pm, with X
            ' measured in plan from P1. For example, P1 (0,0), Pm (3,4) and P2 (6,8) give Xp1 = 0,
            ' Xpm = 5 and Xp2 = 10.
            Xp1 = 0
            Yp1 = .Pm.z
            Xpm = Math.Sqrt(Math.Pow(.Pm.x - .P1.x, 2) + Math.Pow(.Pm.Y - .P1.Y, 2))
            Ypm = .Pm.z
            Xp2 = Math.Sqrt(Math.Pow(.P1.x - .P2.x, 2) + Math.Pow(.P1.Y - .P2.Y, 2))
            Yp2 = .Pm.z

            ' VV must be filled here, before Load_Fg2 runs further down, because Load_Fg2 reads
            ' its vertex rows from VV.
            CopyArrayNET(.Sezione.Coordinate, VV)

            IndiciSezioneBagna = .Sezione.IndiciSezioneWet

            ' Len returns 0 for Nothing as well as for an empty string, so an unnamed section gets
            ' the text from Lr(50338) followed by "#" and its index, for example "#3" for section
            ' 3. The default is written back into the section, not only shown.
            If Len(.Nome) = 0 Then
                .Nome = Lr(50338, "") + "#" & SezCorrente
            End If

            _Text1_1.Text = .Nome
            _Text1_2.Text = Format(.Pm.z, "###0.00")
            _Text1_3.Text = .Sezione.IndiciSezioneWet

            VistaCartiglio = (.Sezione.CartiglioView <> 0)
            VistaTitolo = (.Sezione.TitoloView <> 0)

            Load_Fg2()

            'Titolo sezione
            TitoloSezezione = .Nome
            VistaCartiglio = (.Sezione.CartiglioView <> 0)
            VistaTitolo = (.Sezione.TitoloView <> 0)


            'Caratteristiche fisiche
            If .Sezione.Coriolis <= 0 Then .Sezione.Coriolis = 1
            _TxtV1_7.Text = CStr(.Sezione.Coriolis)
            If Len(.Sezione.DescrizioneAlveo) = 0 Then .Sezione.DescrizioneAlveo = ""

            ' A negative slope keeps its size, so -0.002 becomes 0.002 and shows as "0.00200". A
            ' zero slope becomes 0.0004.
            If .Sezione.PendenzaAlveo < 0 Then .Sezione.PendenzaAlveo = System.Math.Abs(.Sezione.PendenzaAlveo)
            If .Sezione.PendenzaAlveo = 0 Then .Sezione.PendenzaAlveo = 4.0E-04!

            _TxtV1_0.Text = CStr(.Sezione.Ks)
            _TxtV1_1.Text = Format(.Sezione.PendenzaAlveo, "0.00000")
            _TxtV1_2.Text = CStr(.Sezione.MotoUniforme.Vm)
            _TxtV1_3.Text = CStr(.Sezione.MotoUniforme.Q)
            _TxtV1_4.Text = CStr(.Sezione.MotoUniforme.Energia)
            _TxtV1_5.Text = CStr(.Sezione.MotoUniforme.Ycrit)
            _TxtV1_6.Text = CStr(.Sezione.MotoUniforme.Vcrit)

            TxtDescrizioneAlveo.Text = .Sezione.DescrizioneAlveo


        End With
    End Sub

    Public Sub Load_Fg2()
        With Fg2
            ' Columns 1-3 of every data row are cleared first, so rows left over from a longer
            ' earlier section do not stay visible.
            Flex_LetCellText(Fg2, 1, 1, Fg2.Rows.Count - 1, 3, "")
            For i As Short = 1 To UBound(VV)
                Fg2(i, 1) = CStr(i)
                Fg2(i, 2) = Format(VV(i).x, "0.00")
                Fg2(i, 3) = Format(VV(i).Y, "0.00")
                ' A vertex whose z is 0 is changed to 2 in VV itself before its check cell is set,
                ' so loading alters the stored vertex, not only the grid.
                If VV(i).z = 0 Then VV(i).z = 2
                Flex_LetCellChecked(Fg2, i, 4, i, 4, VV(i).z)
            Next i
        End With
    End Sub

    Public Sub Save_FgVer()
        Dim i, UBI As Short

        ' As in Save_Fg2, rows after the first zero in column 1 are ignored, and with no such row
        ' every row is read.
        UBI = FgVer.Rows.Count - 1
        For i = 1 To FgVer.Rows.Count - 1
            If Val(FgVer(i, 1)) = 0 Then
                UBI = i - 1
                Exit For
            End If

        Next

        Dim Arr(UBI) As Object
        For i = 1 To UBound(Arr)
            Arr(i).TR = ValR(FgVer(i, 1))
            Arr(i).Precipitazione = ValR(FgVer(i, 2))
            Arr(i).H_attuale = ValR(FgVer(i, 3))
            Arr(i).esitoVerifica = If(FgVer(i, 4) = Lr(60033, aq.gk(94234)), "VER", "NOVER")
            Arr(i).TR_Rovesce = ValR(FgVer(i, 5))
            Arr(i).Precipitazione_Rovesce = ValR(FgVer(i, 6))
            Arr(i).Profondita = ValR(FgVer(i, 7))
        Next

    End Sub

    Public Sub Save_FgQv()
        Dim i, UBI As Short

        ' The first row whose value in column 1 reads as zero or blank ends the list, just as in
        ' Save_Fg2.
        UBI = FgQV.Rows.Count - 1
        For i = 1 To FgQV.Rows.Count - 1
            If Val(FgQV(i, 1)) = 0 Then
                UBI = i - 1
                Exit For
            End If

        Next

        Dim Arr(UBI) As Object
        For i = 1 To UBound(Arr)
            Arr(i).portata = ValR(FgQV(i, 1))
            Arr(i).velocita = ValR(FgQV(i, 2))

        Next

    End Sub

    Public Sub Save_Fg2()
        Dim i, j As Short

        Dim UBI As Short
        ' The first row whose number column reads as zero or blank ends the vertex list. For
        ' example, rows 1-5 filled and row 6 blank gives VV(5). If no such row is found, every row
        ' is a vertex.
        UBI = Fg2.Rows.Count - 1
        For i = 1 To Fg2.Rows.Count - 1
            If Val(Fg2(i, 1)) = 0 Then
                UBI = i - 1
                Exit For
            End If
        Next

        ' ReDim without Preserve drops the old vertices, so VV holds only what the grid shows.
        ' Index 0 is left unused, and vertices start at 1 as in Load_Fg2.
        ReDim VV(UBI)

        With Fg2
            For i = 1 To UBound(VV)
                VV(i).x = ValR(Fg2(i, 2))
                VV(i).Y = ValR(Fg2(i, 3))
                ' The check state of column 4 is stored as z, the same field that Load_Fg2 turns
                ' back into a check state.
                VV(i).z = CInt(Flex_GetCheck(Fg2, i, 4))
            Next i
        End With

    End Sub


    Private Sub FRM_SEZCHIUSURA_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'Evita di far piazzare la form nel punto in cui viene fatto doppio click inoltre si ridimensiona 
        'con il form e non viene erroneamente posizionato nella spazio che vede in alto a sinistra
        TableLayoutPanel1.Dock = DockStyle.Fill

        ' Fine bug layoutPanel1

        Canvas.Dock = DockStyle.Fill
        ' Setting Parent to Nothing takes the chart and the roughness tab off the form before they
        ' are docked.
        MSChart1.Parent = Nothing
        MSChart1.Dock = DockStyle.Fill
        SSTabScabrezza.Parent = Nothing
        SSTabScabrezza.Dock = DockStyle.Fill
        Frame1.Dock = DockStyle.Fill


        B_WarningLeggePioggia.Visible = False
        B_WarningVerificheIdrauliche.Visible = False

        TT_LeggePioggia.SetToolTip(B_WarningLeggePioggia, String.Format(aq.gk(94286), Lr(60003, ""), System.Environment.NewLine, Lr(60004, "")))
        TT_VerificheIdrauliche.SetToolTip(B_WarningVerificheIdrauliche, String.Format(aq.gk(94286), Lr(60003, ""), System.Environment.NewLine, Lr(60005, "")))

        VisNumerazioneVertici = CheckBoxVisVertici

        ' VV and the section arrays start with only index 0, which means no vertices until a
        ' section is loaded.
        ReDim VV(0)

        Dim Arr() As Object
        ReDim Arr(0)


        SezXX = New Double(0) {}
        SezYY = New Double(0) {}
        Canvas.License = aq.gk(94303)
        CAD = Canvas.ActiveDocument
        CAD.SetAsDefaultCad()

        CadFunctions = New Vb6CadFunctions(CAD)

        CheckBoxVisVertici.Checked = True

        TranslateForm(Me)
        Translate_ContextMenu(Me.mnugriglia)
        Translate_ContextMenu(Me.mnuportateV)

        Me.Frame1.TabPages(3).Text = Lr(50226, aq.gk(97738)) + aq.gk(97750) + Lr(50262, aq.gk(97752))

        ' Skip stays True for the whole setup and is cleared only just before the Activated
        ' handler runs at the end.
        Me.Skip = True

        ToolTip1.SetToolTip(PushButtonRicalcola, Lr(50148, aq.gk(97762)))


        Select Case VERSION

            Case T_Version.T_DEBUG
                Me.Command11.Visible = True

            Case Else
                Me.Command11.Visible = False

        End Select


        Call Setup_Sezioni(aq.gk(97786)) 'Button Ok

        mnugriglia.Visible = False


        SetFGridProperties(Fg2, True)
        Fg2.Cols.Count = 5
        Fg2(0, 1) = aq.gk(97565)
        Fg2(0, 2) = aq.gk(97569)
        Fg2(0, 3) = aq.gk(97590)
        Fg2(0, 4) = Lr(50603, "")
        ' Every data row of column 4 starts unchecked. Load_Fg2 later sets the rows that have a
        ' vertex.
        Flex_LetCellChecked(Fg2, 1, 4, Fg2.Rows.Count - 1, 4, C1.Win.FlexGrid.CheckEnum.Unchecked)
        SetFGridColWidth(Fg2, False, 4, False, True, 0)

        Call SetFGridProperties(Fg2_Strickler, False)
        Fg2_Strickler.Cols.Count = 3
        Fg2_Strickler.Cols(0).Visible = False
        Fg2_Strickler.Cols(1).Width = 600
        Fg2_Strickler.Cols(2).Width = 100


        With FgQ
            SetFGridProperties(FgQ, True)
            .Cols.Count = 3
            .Item(0, 1) = aq.gk(97592) 'Da riempire con le grandezze caratteristiche della sezione
            .Item(0, 2) = aq.gk(97602) 'Da riempire con le grandezze caratteristiche della sezione
            SetFGridColWidth(FgQ, False, 2, False, True, 0)
            .AllowEditing = False
        End With

        With FgQV
            SetFGridProperties(FgQV, True)
            .Item(0, 1) = aq.gk(97526)
            .Item(0, 2) = aq.gk(97602)
            .Cols.Count = 3
            SetFGridColWidth(FgQV, False, 2, False, True, 0)
        End With


        With FgVer
            SetFGridProperties(FgVer, True)
            .Cols.Count = 9

            '(Tr,Pre,H,Ver,P2,E2,Tr,Pre,H)
            .Item(0, 1) = aq.gk(97592)
            .Item(0, 2) = aq.gk(97282)
            .Item(0, 3) = aq.gk(97304)
            .Item(0, 4) = aq.gk(97325)
            .Item(0, 5) = aq.gk(97330)
            .Item(0, 6) = aq.gk(97338)
            .Item(0, 7) = aq.gk(97346)
            .Item(0, 8) = aq.gk(97353)

            SetFGridColWidth(FgVer, False, 4, False, True, 0)

        End With

        'Tipologia della sezione parametrica -> da allineare alla sezione corrente 
        With TipologiaSezione

            ' The parametric type gets defaults only where a value is out of range. Tipo is forced
            ' into 1-4 when it is 0 or above 4, but a negative Tipo is kept, and then no option
            ' button is checked. A negative Raggio and a Franco of exactly 0 are also kept.
            If .Franco < 0 Then .Franco = 2
            If .Tipo = 0 Then .Tipo = 1
            If .Tipo > 4 Then .Tipo = 4
            If .Raggio = 0 Then .Raggio = 16
            If .Base <= 0 Then .Base = 16
            If .Altezza <= 0 Then .Altezza = 10
            If .Inclinazione <= 0 Then .Inclinazione = 45
            If .DistFocale <= 0 Then .DistFocale = 10


            Select Case (.Tipo)

                Case 1
                    _Option1_1.Checked = True

                Case 2
                    _Option1_2.Checked = True

                Case 3
                    _Option1_3.Checked = True

                Case 4
                    _Option1_4.Checked = True

            End Select

            _TxtT_0.Text = CStr(.Franco)
            _TxtT_1.Text = CStr(.Raggio)
            ' Base and Altezza are each shown in two text boxes, _TxtT_2/_TxtT_4 and
            ' _TxtT_3/_TxtT_5.
            _TxtT_2.Text = CStr(.Base)
            _TxtT_3.Text = CStr(.Altezza)
            _TxtT_4.Text = CStr(.Base)
            _TxtT_5.Text = CStr(.Altezza)
            _TxtT_6.Text = CStr(.Inclinazione)
            _TxtT_7.Text = CStr(.DistFocale)

        End With

        ' The CAD view is set up before the section is loaded, and zooming and redrawing follow
        ' only after that, so the drawing shows the loaded vertices.
        InitCad()


        If SezCorrente > 0 Then
            LoadSezioneCorrente(1, SezCorrente)

            ' The caption gains the section's name and index, with the separators taken from
            ' aq.gk.
            Me.Text = Me.Text + aq.gk(97360) + Bacino(1).SezioniChiusura(SezCorrente).Nome + aq.gk(97363) + SezCorrente.ToString + aq.gk(97369)

        End If

        Zoomcenter(0)
        Redraw1()


        Frame1.SelectedIndex = 0

        Me.Skip = False


        FRM_SEZCHIUSURA_Activated()

    End Sub

    Private Sub FRM_SEZCHIUSURA_FormClosing(eventSender As System.Object, eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' The window state is saved as its numeric enum value.
        SaveSetting(aq.gk(97371), aq.gk(97387), aq.gk(97396), CStr(Me.WindowState))

        Salva_SezioneCorrente(1, SezCorrente)
        Setup_Sezioni(aq.gk(97152)) 'Button Cancel


        ' Index 0 of the coordinates is unused, so an upper bound below 2 means fewer than two
        ' vertices. Answering No cancels the close and skips the roughness check.
        If UBound(Bacino(1).SezioniChiusura(SezCorrente).Sezione.Coordinate) < 2 Then
            If MsgBox(Lr(50433, ""), MsgBoxStyle.YesNo + MsgBoxStyle.Information, Nothing) = MsgBoxResult.No Then
                Cancel = True
                eventArgs.Cancel = Cancel
                Exit Sub
            End If
        End If

        ' A Ks of 0 asks again, and No keeps the form open. Either way, the section has already
        ' been saved above.
        If Bacino(1).SezioniChiusura(SezCorrente).Sezione.Ks = 0 Then
            If MsgBox(Lr(50434, ""), MsgBoxStyle.YesNo + MsgBoxStyle.Information, Nothing) = MsgBoxResult.No Then
                Cancel = True
            End If
        End If

        eventArgs.Cancel = Cancel

    End Sub


End Class
