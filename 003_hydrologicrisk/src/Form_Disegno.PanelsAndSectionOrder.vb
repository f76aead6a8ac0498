' Event handlers and helpers behind the drawing form's tabs and coordinate grid. Combo and check
' boxes store the chosen closing section (SottoBacinoVista), return-period index or a
' Setup_Renamed display flag, then call Redraw1 to repaint. Edits in grid Fg2 write X, Y and Z
' into one of Bacino(1)'s coordinate arrays, chosen by the unit suffix at the end of _Text1_1's
' text. Other routines save the flood colour bands to ColorInundation.ZHC, recompute each closing
' section's crossing point with the main channel, and reorder the sections by distance from the
' channel's lower end. The reorder measures from those crossing points, so they must be recomputed
' first.
Imports Dormeto_Utility
Imports C1.Win.FlexGrid
Imports C1.Framework
Imports TXTextControl
Imports Geostru.xDirectCad
Imports Geostru.Report
Imports Dormeto.Terrain

Partial Friend Class Form_Disegno
    Inherits System.Windows.Forms.Form

#Region "Codice generato da Progettazione Windows Form "





#End Region

#Region "Form"
    Private Sub ChKsezioneAlveo_Click()
        Redraw1()
        P.ZoomAll()
    End Sub
#End Region

#Region "TabControl"
    ''' <summary>
    ''' The combo index is used directly as a closing-section index, so item 0 is not a section: the
    ''' sub-basin box ignores it and grid edits treat it as section 1. Texts for the new selection
    ''' are loaded before the repaint.
    ''' </summary>
    Private Sub CmbChiusura_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbChiusura.SelectedIndexChanged
        SottoBacinoVista = CmbChiusura.SelectedIndex
        Load_Text(SottoBacinoVista)
        Redraw1()
    End Sub


    Private Sub CmbTempoRitorno_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbTempoRitorno.SelectedIndexChanged
        ' Kept zero-based as the combo gives it, unlike ComboBoxTemporitornoSez below, which is
        ' shifted by one.
        EsondazioneIndex = CmbTempoRitorno.SelectedIndex
        Redraw1()
    End Sub

    ' The flood-map boxes of tab 3 and the sub-basin box are filled from Setup and from the section
    ' shown by the form itself; only a state that differs from the stored one is a user's change,
    ' which is stored and drawn.
    Private Sub ChkAreaPiena_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkAreaPiena.CheckStateChanged
        If Setup_Renamed.EsondazioneFill = ChkAreaPiena.CheckState Then Exit Sub
        Setup_Renamed.EsondazioneFill = ChkAreaPiena.CheckState
        Redraw1()
    End Sub

    Private Sub ChkSpline_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkSpline.CheckStateChanged
        If Setup_Renamed.AreeEsondateSpline = ChkSpline.CheckState Then Exit Sub
        Setup_Renamed.AreeEsondateSpline = ChkSpline.CheckState
        Redraw1()
    End Sub

    ' The same flag as the flood-map command (5310), under the same trial gate.
    Private Sub ChkVistaEsondazione_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkVistaEsondazione.CheckStateChanged
        If Setup_Renamed.EsondazioneVisibile = ChkVistaEsondazione.CheckState Then Exit Sub
        If Not ClassRegistrazione_FunzioneAbilitata(Geostru.Translation.ClassTranslate.Translate.CurrentLanguage) Then
            ' A refused change puts the box back to the stored state. That raises this event
            ' again, but the equality check above then exits at once, so there is no loop.
            ChkVistaEsondazione.CheckState = Setup_Renamed.EsondazioneVisibile
            Exit Sub
        End If
        Setup_Renamed.EsondazioneVisibile = ChkVistaEsondazione.CheckState
        Redraw1()
    End Sub

    Private Sub ChkSottobacini_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkSottobacini.CheckStateChanged
        ' Index 0 (no section) or one past the last section leaves the flag untouched.
        If SottoBacinoVista <= 0 OrElse SottoBacinoVista > UBound(Bacino(1).SezioniChiusura) Then Exit Sub
        If Bacino(1).SezioniChiusura(SottoBacinoVista).Generazioneautomaticabacino = ChkSottobacini.CheckState Then Exit Sub
        Bacino(1).SezioniChiusura(SottoBacinoVista).Generazioneautomaticabacino = ChkSottobacini.CheckState
        ' Sub-basins are regenerated with the new flag before the repaint.
        GeneraSottoBacini()
        Redraw1()
    End Sub

#Region "Sezioni Di Chiusura"
    Private Sub ComboBoxTemporitornoSez_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxTemporitornoSez.SelectedIndexChanged
        ' Shifted by one, so the first combo item passes 1.
        CaricaListViewSezioni(ComboBoxTemporitornoSez.SelectedIndex + 1)
    End Sub

#End Region

    ' One row of the flood colour table as ColorInundation.ZHC stores it.
    Private Structure FasciaColore
        ''' <summary>
        ''' Filled from columns 1 and 2 of one FgColor row.
        ''' </summary>
        Dim HMin As Double
        Dim HMax As Double
    End Structure

    Private Sub Command1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Command1.Click
        On Error GoTo BadNews
        Dim c As Short
        Dim F As Short
        Dim Q() As FasciaColore ' viene ridefinita dopo
        ' Counts data rows from row 1 down to the first row whose column 1 parses to 0. Val gives
        ' 0 for an empty or non-numeric cell, so a blank row ends the table.
        For C = 1 To FgColor.Rows.Count - 1
            If Val(FgColor.Item(C, 1)) = 0 Then
                Exit For
            End If
            F = F + 1
        Next C
        ' Q runs 0..F and element 0 stays empty. Example: column 1 holds 0.5, 1.2, then blank, so
        ' F = 2 and rows 1 and 2 fill Q(1) and Q(2).
        ReDim Q(F)
        For C = 1 To UBound(Q)
            Q(C).HMin = Val(FgColor.Item(C, 1))
            Q(C).HMax = Val(FgColor.Item(C, 2))
        Next C
        FileOpen(1, WritePath("ColorInundation.ZHC"), OpenMode.Binary, OpenAccess.Write)
        ' The file gets the count as a Short, then the whole array including element 0, so three
        ' records for F = 2.
        C = UBound(Q)
        FilePut(1, C)
        FilePut(1, Q)
        FileClose(1)
        Exit Sub
BadNews:
        MsgBox(Lr(50403) + vbNewLine & Lr(50429) & Str(Err.Number) _
+ vbCrLf & Err.Description, MsgBoxStyle.Critical, Lr(50404))
        ' Resume Next keeps FileClose from raising again when the error came before or during
        ' FileOpen.
        On Error Resume Next
        FileClose(1)
    End Sub

    Public Sub SezioniRicalcolaQuotaIntersezioneAsta()

        Dim j As Short
        Dim y, x, z As Double
        Dim zz As Single
        Dim Msg As String

        ' Only a Yes answer runs the loop; on No, every Pm stays as it was.
        If MsgBox(Lr(50778), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            With Bacino(1)
                For j = 1 To UBound(.SezioniChiusura)
                    With .SezioniChiusura(j)
                        ' Dis(1) and Dis(2) are shared and are left holding the last section's end
                        ' points.
                        Dis(1) = .P1
                        Dis(2) = .P2
                        ' Pm is overwritten here and the ordering step measures from Pm, so
                        ' recalculate before reordering. zz is discarded; Msg is the crossed
                        ' segment, which changes when the channel was inverted.
                        IntersezioneAstaSezione(Dis(1), Dis(2), x, y, z, zz, Msg)
                        .Pm.x = x
                        .Pm.Y = y
                        .Pm.z = z
                        .Pm.t = Msg
                    End With
                Next j
            End With
        End If

    End Sub

    Public Sub SezioneRiodinaContrarioFlusso()
        ' The base point is whichever end of the main channel has the lower z; on equal heights
        ' the first point wins.
        Dim Pm As Coord = If(Bacino(1).ACoord(1).z <= Bacino(1).ACoord(UBound(Bacino(1).ACoord)).z, Bacino(1).ACoord(1), Bacino(1).ACoord(UBound(Bacino(1).ACoord)))
        Dim xb As Double = Pm.x,
            yb As Double = Pm.Y
        Dim n As Integer = UBound(Bacino(1).SezioniChiusura)
        Dim ListaSezioni As New LinkedList(Of SezioneChiusura)


        ' Insertion sort into a linked list, nearest Pm first. Example with distances 30, 10, 20:
        ' [30], then 10 goes first as [10, 30]; 20 is neither at most 10 nor at least 30, so the
        ' scan stops at 30 and inserts before it, giving [10, 20, 30].
        For i As Integer = 1 To n
            Dim Sez As SezioneChiusura = Bacino(1).SezioniChiusura(i)
            If ListaSezioni.Count = 0 Then
                ListaSezioni.AddLast(Sez)
            Else
                Dim Dmin As Double = Dist(xb, yb, Sez.Pm.x, Sez.Pm.Y)
                ' Ties go to the front, so among equal distances the later section comes first.
                If Dmin <= Dist(xb, yb, ListaSezioni.First.Value.Pm.x, ListaSezioni.First.Value.Pm.Y) Then
                    ListaSezioni.AddFirst(Sez)
                ElseIf Dmin >= Dist(xb, yb, ListaSezioni.Last.Value.Pm.x, ListaSezioni.Last.Value.Pm.Y) Then
                    ListaSezioni.AddLast(Sez)
                Else
                    Dim count As Integer = ListaSezioni.Count
                    For j As Integer = 0 To UBound(ListaSezioni.ToArray)
                        If Dmin <= Dist(xb, yb, ListaSezioni.ElementAtOrDefault(j).Pm.x, ListaSezioni.ElementAtOrDefault(j).Pm.Y) Then
                            ListaSezioni.AddBefore(ListaSezioni.Find(ListaSezioni.ElementAtOrDefault(j)), Sez)
                            Exit For
                        End If
                    Next
                    ' If the scan found no place, the section is appended so none is lost.
                    If ListaSezioni.Count = count Then ListaSezioni.AddLast(Sez)
                End If
            End If
        Next
        ' Sections are written back to indices 1..n in list order, replacing the old numbering.
        For h As Integer = 1 To UBound(Bacino(1).SezioniChiusura)
            Bacino(1).SezioniChiusura(h) = ListaSezioni.ElementAtOrDefault(h - 1)
        Next
        Redraw1()
    End Sub

    'funzione che assegna in automatico la scabrezza per alveo di piena nel caso di più sezioni di chiusura
    Private Sub SezioniChiusuraAssegnaScabrezza()
        Dim i As Short, Ks As Short
        If UBound(Bacino(1).SezioniChiusura) > 1 Then
            ' The dialog proposes the first section's Ks. The parsed text is stored in a Short, so
            ' 32.6 becomes 33.
            Ks = Val(InputBox(Lr(50781), My.Application.Info.Title, Bacino(1).SezioniChiusura(1).Sezione.Ks))
            ' Zero, a negative value, a non-numeric entry or Cancel (Val gives 0) leave every
            ' section unchanged.
            If Ks > 0 Then
                For i = 1 To UBound(Bacino(1).SezioniChiusura)
                    Bacino(1).SezioniChiusura(i).Sezione.Ks = Ks
                Next i
            End If
        Else
            MsgBox(Lr(50413), MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Sorts ValTab between Low and High and applies every swap to ValTab1 and ValTab2 too, so the
    ''' three arrays stay aligned row by row. An error shows a message and leaves the range partly
    ''' sorted.
    ''' </summary>
    Private Sub QuickSort3V(ByRef ValTab() As Double, ByRef ValTab1() As Double, ByRef ValTab2() As Double, ByVal Low As Integer, ByVal High As Integer, Optional ByVal Verso As Integer = -1)
        'Verso=-1 decrescente
        'Verso=1 crescente
        'Verso=0 niente

        On Error GoTo BadNews
        Dim Temp As Double, Pvt As Double
        Dim Tmp As Integer, Dx As Integer, Sx As Integer

        If Verso = 0 Then Exit Sub
        If Low < High Then
            ' A two-element range is compared and swapped directly, with no pivot.
            If High - Low = 1 Then
                If (Verso > 0 And ValTab(Low) > ValTab(High)) Or _
           (Verso < 0 And ValTab(Low) < ValTab(High)) Then
                    Temp = ValTab(Low) : ValTab(Low) = ValTab(High) : ValTab(High) = Temp
                    Temp = ValTab1(Low) : ValTab1(Low) = ValTab1(High) : ValTab1(High) = Temp
                    Temp = ValTab2(Low) : ValTab2(Low) = ValTab2(High) : ValTab2(High) = Temp
                End If
            Else
                'Seleziona un pivot e gestisce la soluzione
                Tmp = (High + Low) / 2
                Temp = ValTab(High)
                ValTab(High) = ValTab(Tmp) : ValTab(Tmp) = Temp
                ' The middle value is parked at High and used as the pivot while the partition
                ' scans Low..High.
                Pvt = ValTab(High)
                Temp = ValTab1(High)
                ValTab1(High) = ValTab1(Tmp) : ValTab1(Tmp) = Temp
                Temp = ValTab2(High)
                ValTab2(High) = ValTab2(Tmp) : ValTab2(Tmp) = Temp

                Do
                    Sx = Low : Dx = High
                    ' Sx moves right past values already on the pivot's side, Dx moves left the
                    ' same way, and an out-of-place pair is swapped until the two indices meet.
                    Do While (Verso > 0 And Sx < Dx And ValTab(Sx) <= Pvt) Or (Verso < 0 And Sx < Dx And ValTab(Sx) >= Pvt)
                        Sx = Sx + 1
                    Loop
                    Do While (Verso > 0 And Dx > Sx And ValTab(Dx) >= Pvt) Or (Verso < 0 And Dx > Sx And ValTab(Dx) <= Pvt)
                        Dx = Dx - 1
                    Loop

                    If Sx < Dx Then
                        Temp = ValTab(Sx) : ValTab(Sx) = ValTab(Dx) : ValTab(Dx) = Temp
                        Temp = ValTab1(Sx) : ValTab1(Sx) = ValTab1(Dx) : ValTab1(Dx) = Temp
                        Temp = ValTab2(Sx) : ValTab2(Sx) = ValTab2(Dx) : ValTab2(Dx) = Temp
                    End If
                Loop Until Sx >= Dx

                ' Moves the pivot from High to Sx, its final place, so both recursive calls leave
                ' Sx out.
                Temp = ValTab(Sx) : ValTab(Sx) = ValTab(High) : ValTab(High) = Temp
                Temp = ValTab1(Sx) : ValTab1(Sx) = ValTab1(High) : ValTab1(High) = Temp
                Temp = ValTab2(Sx) : ValTab2(Sx) = ValTab2(High) : ValTab2(High) = Temp

                'quick sort on the smallest interval
                'minimizes the stack memory
                'recursive call minimization
                If Sx - Low < High - Sx Then
                    QuickSort3V(ValTab, ValTab1, ValTab2, Low, Sx - 1, Verso)
                    QuickSort3V(ValTab, ValTab1, ValTab2, Sx + 1, High, Verso)
                Else
                    QuickSort3V(ValTab, ValTab1, ValTab2, Sx + 1, High, Verso)
                    QuickSort3V(ValTab, ValTab1, ValTab2, Low, Sx - 1, Verso)
                End If 'internal quicksort
            End If
        End If

        Exit Sub
BadNews:
        MsgBox(Lr(50403) + vbNewLine & Lr(50429) & Str(Err.Number) _
+ vbCrLf & Err.Description, MsgBoxStyle.Critical, Lr(50404))

    End Sub

#End Region

#Region "Bacino"
    Private Sub InversioneNumerazioneBacino()
        On Error Resume Next
        With Bacino(1)
            ' Builds Pt(1..Up) in reverse. With Up = 3, Pt(1) = Mcoord(3), Pt(2) = Mcoord(2) and
            ' Pt(3) = Mcoord(1); Pt(0) keeps its default.
            Dim Up As Object = UBound(.Mcoord)
            Dim Pt(Up) As Coord
            For Cnt As Object = 1 To Up
                Dim Cnt1 As Object = Up - Cnt + 1
                Pt(Cnt) = .Mcoord(Cnt1)
            Next
            ' Under Resume Next any failure here is skipped silently, and Redraw1 still runs.
            Call CopyArrayNET(Pt, .Mcoord)
        End With
        Call Redraw1()
    End Sub
#End Region

    Private Sub Command2_Click()
    End Sub

    Private Sub Fg2_AfterEdit(ByVal eventSender As Object, ByVal eventArgs As RowColEventArgs) Handles Fg2.AfterEdit
        On Error Resume Next
        Dim Num As Short = 1
        ' Grid row i maps to array index i; rows past the array's upper bound only raise a
        ' message, and no array is enlarged.
        Dim i As Short = eventArgs.Row
        Dim Y, X, Z As Double
        Dim uni As String
        ' "m³" is reduced to "m"; any other text is matched by its last character only.
        If Microsoft.VisualBasic.Right(_Text1_1.Text, 2) = "m³" Then
            uni = "m"
        Else
            uni = Microsoft.VisualBasic.Right(_Text1_1.Text, 1)
        End If
        X = ValR(Fg2.Item(i, 2))
        ' Each cell is rewritten with its parsed value, so the grid shows exactly what was stored.
        Fg2.Item(i, 2) = X
        Y = ValR(Fg2.Item(i, 3))
        Fg2.Item(i, 3) = Y
        Z = ValR(Fg2.Item(i, 4))
        Fg2.Item(i, 4) = Z
        ' The last edited Z is kept in ZUltimoPunto.
        ZUltimoPunto = Z
        With Bacino(Num)
            Select Case uni
                Case lr(87967) 'bacino
                    If i <= UBound(.Mcoord) Then
                        .Mcoord(i).x = X
                        .Mcoord(i).Y = Y
                        .Mcoord(i).z = Z
                    Else
                        Gosub_Check()
                    End If
                Case "m"
                    If i <= UBound(.VQCoord) Then
                        .VQCoord(i).x = X
                        .VQCoord(i).Y = Y
                        .VQCoord(i).z = Z
                    Else
                        Gosub_Check()
                    End If
                Case lr(87969) 'asta principale
                    If i <= UBound(.ACoord) Then
                        .ACoord(i).x = X
                        .ACoord(i).Y = Y
                        .ACoord(i).z = Z
                    Else
                        Gosub_Check()
                    End If
                Case lr(87980) 'asta secondaria
                    If i <= UBound(.AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord) Then
                        .AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(i).x = X
                        .AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(i).Y = Y
                        .AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(i).z = Z
                    Else
                        Gosub_Check()
                    End If
                Case Lr(50406) 'sezioni di chiusura
                    Dim k As Short
                    ' Section index 0 means no section is chosen and maps to section 1.
                    If SottoBacinoVista = 0 Then
                        k = 1
                    Else
                        k = SottoBacinoVista
                    End If
                    ' An out-of-range k passes this test, but the inner check then writes nothing,
                    ' so it neither stores nor warns. A valid k with i past CoordinateBacino's
                    ' upper bound raises the message.
                    If k < 1 OrElse k > UBound(Bacino(1).SezioniChiusura) OrElse i <= UBound(Bacino(1).SezioniChiusura(k).CoordinateBacino) Then

                        If (k > 0) And (k <= UBound(Bacino(1).SezioniChiusura)) Then
                            .SezioniChiusura(k).CoordinateBacino(i).x = X
                            .SezioniChiusura(k).CoordinateBacino(i).Y = Y
                            .SezioniChiusura(k).CoordinateBacino(i).z = Z
                        End If
                    Else
                        Gosub_Check()
                    End If


            End Select
        End With
        Call Redraw1()
    End Sub

    Private Sub Gosub_Check()
        ' Only informs; no data or grid cell is changed.
        MsgBox(Lr(50404) + Lr(50405), MsgBoxStyle.Information)
    End Sub

    Private Sub Fg2_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Fg2.KeyDown
        On Error Resume Next

        ' Keys in column 0 or 1 do nothing; only data columns trigger a save.
        If Fg2.Col <= 1 Then Exit Sub
        Dim uni As String
        If Microsoft.VisualBasic.Right(_Text1_1.Text, 2) = "m³" Then
            uni = "m"
        Else
            uni = Microsoft.VisualBasic.Right(_Text1_1.Text, 1)
        End If
        ' An empty unit text means no target array, so nothing is saved.
        If Len(uni) = 0 Then
            MsgBox(Lr(50409), MsgBoxStyle.ApplicationModal)
            Exit Sub
        End If
        ' Any key in a data column rewrites the whole target array from the grid through the
        ' matching Save_ routine. For a secondary channel, Fg2.Tag holds its index as text.
        Select Case uni
            Case "m"
                Save_VerticiBacino(Fg2, 1)
            Case Lr(50410)
                Save_VerticiQuotati(Fg2, 1)
            Case Lr(50411)
                Save_AstaPrincipale(Fg2, 1)
            Case Lr(50412)
                Save_AstaSecondaria(Fg2, 1, Val(Fg2.Tag))
        End Select
        Call Redraw1()
    End Sub

    Private Sub Fg2_KeyDownEdit(ByVal eventSender As System.Object, ByVal eventArgs As KeyEditEventArgs) Handles Fg2.KeyDownEdit
        On Error Resume Next
        With Fg2
            ' Enter on a data row moves down one row unless it is the last. In column 4 (Z) the
            ' previous row's value is copied down, so a run of points can share one elevation.
            If eventArgs.KeyCode = Keys.Enter And .Row > 0 Then
                If .Row < .Rows.Count - 1 Then
                    .Row = .Row + 1
                    If .Col = 4 Then Fg2(.Row, .Col) = Fg2(.Row - 1, .Col)
                End If
            End If
        End With
    End Sub


    Private Sub Fg2_MouseUpEvent(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Fg2.MouseUp
        ' MousePosition is in screen coordinates, so the menu opens at the cursor.
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then mmfg2.Show(MousePosition)
    End Sub

End Class
