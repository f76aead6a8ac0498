' Checks the closure sections of Bacino(1) for every return period in DatiGen.tr, in uniform flow
' (Verifica_Sezioni_MU) or in steady gradually varied flow (Verifica_Sezioni_MP), as
' VerificaIdraulica_M selects. Both paths cut each stored cross-section profile with horizontal
' water levels through ToGenerateSecion. They take the area and wetted perimeter of the wet
' polygon and write per-period results into Sezione.Qverifica. The steady-flow path runs
' Lente/Veloci, which step from the last section to the first by balancing energy in
' Moto_Permanente, starting from a given or uniform-flow depth at the last section. Both paths end
' by turning the left and right water edges into plan coordinates in Sezione.Esondazione, and the
' module-level IncrementoAltezza must be set before Moto_Permanente scans depths.
Imports hydrologicrisk.Module_Calculation
Imports hydrologicrisk.Module_CopyArray
Imports hydrologicrisk.Module_Funzioni
Imports hydrologicrisk.Module_Graphsection
Imports hydrologicrisk.Module_Grafica
Imports hydrologicrisk.Module_Math
Imports hydrologicrisk.Module_MsgBox
Imports hydrologicrisk.Module_SortArray
Imports hydrologicrisk.Utility
Imports Microsoft.VisualBasic.CompilerServices

Module Module_hydraulicis
    ''' <summary>
    ''' Depth step used by Moto_Permanente for its trial depths at the unknown section; the two
    ''' steady-flow routines set it from OpzMp.PassoDH before any sweep, so a direct call to
    ''' Moto_Permanente uses whatever value was set last.
    ''' </summary>
    Private IncrementoAltezza As Single
    ''' <summary>
    ''' Progress text shown in MDIForm1.TXTINFO during the sweeps; Veloci also hands it to
    ''' Moto_Permanente as the section label in its negative-energy message.
    ''' </summary>
    Public PanelMP As String
    ''' <summary>
    ''' One sample of a section's energy curve at a trial depth: e is the energy level (water level
    ''' plus velocity head), h the depth above the lowest wet point, Area the wet area, XY the
    ''' water-edge crossings from ToGenerateSecion, j the friction slope and CBC the wetted
    ''' perimeter.
    ''' </summary>
    Structure EnergiaStruttura
        Dim e As Double
        Dim h As Double
        Dim Area As Double
        Dim XY() As Coord
        Dim j As Double
        Dim CBC As Double
    End Structure
    ''' <summary>
    ''' Stores the chosen method on the basin data, then runs the check under a wait cursor: 0
    ''' selects uniform flow and 1 steady flow; any other value does nothing except reset the
    ''' cursor.
    ''' </summary>
    Sub VerificaIdraulica_M(ByRef TipoVerifica As Short)
        Bacino(1).DatiGen.MetodoVerificaIdraulica = TipoVerifica
        Cursor.Current = Cursors.WaitCursor
        Select Case TipoVerifica
            Case 0
                Verifica_Sezioni_MU()
            Case 1
                ' Steady flow needs at least one reach between two sections, so a basin whose
                ' section array has upper bound 1 gets a message instead.
                If UBound(Bacino(1).SezioniChiusura) <= 1 Then
                    MsgBox(Lr(50440), MsgBoxStyle.Information)
                Else
                    Verifica_Sezioni_MP()
                End If
            Case Else
        End Select
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Collects two groups of problems: sections with no stored coordinates, and, for each return
    ''' period, sections whose assigned discharge is zero or negative. Discharge problems come first
    ''' in the text. When anything is found, the default cursor is restored before the message box,
    ''' and the caller treats a non-empty return as failure.
    ''' </summary>
    Public Function Check_Error() As String
        Dim s As String = ""
        Dim i As Short
        Dim j As Short
        For i = 1 To UBound(Bacino(1).SezioniChiusura)
            If UBound(Bacino(1).SezioniChiusura(i).Sezione.Coordinate) <= 0 Then
                s = s & Lr(50555) & gk(1885) & Bacino(1).SezioniChiusura(i).Nome & Lr(50556) & gk(1596)
            End If
        Next
        'gestione della Qverifica
        Dim s1 As String = ""

        ' Qverifica is indexed by the same position as DatiGen.tr, so index j is the discharge of
        ' return period j at every section.
        For j = 1 To UBound(Bacino(1).DatiGen.tr)
            For i = 1 To UBound(Bacino(1).SezioniChiusura)
                If Bacino(1).SezioniChiusura(i).Sezione.Qverifica(j).QAssegnata <= 0 Then
                    s1 = s1 & Lr(50554) & gk(1885) & Bacino(1).SezioniChiusura(i).Nome & gk(1885) & Lr(50550) & gk(1885) & Bacino(1).DatiGen.tr(j).Valore & gk(1596)
                End If
            Next
        Next

        Dim sl As String = s1 & s

        If Len(sl) > 0 Then
            Cursor.Current = Cursors.Default
            sl = sl & Lr(50441) & gk(1656) & Lr(50442)
            MsgBox(sl, MsgBoxStyle.Information)
        End If
        Return sl
    End Function
    ''' <summary>
    ''' Steady-flow check. After making sure every section has at least three points, it fixes the
    ''' boundary depths h at the last section (one per return period) and runs the sweep through
    ''' Lente. It then derives bed slopes, copies the sweep table Cveloci into each section's
    ''' Qverifica, classifies channel and current, and finally builds the flood traces.
    ''' </summary>
    Sub Verifica_Sezioni_MP()
        'esegue la verifica della sezioni in moto permanente
        Dim h1U, h1S, xx1 As Single
        Dim MaxYE As Single
        Dim i As Integer
        Dim NumPt As Integer
        Dim s As String
        Dim Cveloci(,,) As Single
        Dim h() As Single
        Dim j As Short
        Dim nSezChiusura As Short
        Dim Npt As Short
        Dim PendSez As Single
        Dim dh1 As Single
        Dim Dx As Single
        Dim Angolo As Single
        Dim K_Tr As Short
        Dim Qut As Single

        ' Index of the first section with fewer than three points, or -1; checked before anything
        ' is computed.
        Dim dim1 As Integer = CercaSezioneNonAssegnata()
        If dim1 > -1 Then
            MessageBox.Show(Lr(50555) & gk(1445) & Bacino(1).SezioniChiusura(dim1).Nome, Lr(50403), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            IncrementoAltezza = Bacino(1).DatiGen.OpzMp.PassoDH
            ' A zero step, or one above 2, falls back to 0.01. For example, PassoDH = 5 gives a
            ' 0.01 step, so the depth scan up to 20 in Moto_Permanente tries 1999 levels per
            ' reach.
            If IncrementoAltezza = 0 Or IncrementoAltezza > 2 Then IncrementoAltezza = 0.01
            nSezChiusura = UBound(Bacino(1).SezioniChiusura)
            ' OpzM chooses the source of the boundary depths: 0 uses the user list HIM, and 1 uses
            ' HIM when it has entries, otherwise the uniform-flow depth of each verification
            ' discharge at the last section.
            Select Case Bacino(1).DatiGen.OpzMp.OpzM
                Case 0
                    If UBound(Bacino(1).DatiGen.OpzMp.HIM) <= 0 Then
                        MsgBox(Lr(50443, gk(426)), MsgBoxStyle.Information)
                        Exit Sub
                    Else
                        CopyArrayNET(Bacino(1).DatiGen.OpzMp.HIM, h)
                        ' The first depth must be positive because it replaces any non-positive
                        ' later entry; e.g. HIM = (unused), 1.2, 0, 1.5 becomes (unused), 1.2,
                        ' 1.2, 1.5.
                        If h(1) <= 0 Then
                            MsgBox(Lr(50444, gk(331)), MsgBoxStyle.Information)
                            Exit Sub
                        Else
                            For j = 1 To UBound(h)
                                If h(j) <= 0 Then h(j) = h(1)
                            Next
                        End If
                    End If
                Case 1
                    CopyArrayNET(Bacino(1).DatiGen.OpzMp.HIM, h)
                    If UBound(h) <= 0 Then
                        ' The last closure section (index nSezChiusura, the upper bound) is where
                        ' Veloci starts its sweep, so the boundary depths belong to it.
                        With Bacino(1).SezioniChiusura(nSezChiusura).Sezione
                            Npt = UBound(.Qverifica)
                            ReDim h(Npt)
                            For j = 1 To Npt
                                h(j) = Altezza_MU(.Qverifica(j).QAssegnata, nSezChiusura)
                            Next
                        End With
                    End If
            End Select
            'controlla la esistenza dello file degli idrogrammi
            If Len(Check_Error()) > 0 Then
                MsgBox(Lr(50445, gk(171)), MsgBoxStyle.Information)
            Else
                ' Lente fills Cveloci(section, period, 1..12) by stepping from the last section to
                ' the first; the column meanings are listed where Veloci writes them.
                Lente(h, Cveloci)
                ' A section's bed slope is the absolute height difference to the next section over
                ' their plan distance; e.g. Pm heights 102.0 and 101.5 at 250 apart give 0.002.
                ' The last section keeps the PendenzaAlveo it already had. If two Pm points
                ' coincide, Dx is not recomputed, and the value from the previous reach is stored.
                For j = 1 To UBound(Bacino(1).SezioniChiusura) - 1
                    'calcolo la pendenza dell'alveo per ogni sezione TRANNE l'ultima  che non interessa
                    PendSez = Dist(Bacino(1).SezioniChiusura(j).Pm.x, Bacino(1).SezioniChiusura(j).Pm.Y, Bacino(1).SezioniChiusura(j + 1).Pm.x, Bacino(1).SezioniChiusura(j + 1).Pm.Y)
                    dh1 = Bacino(1).SezioniChiusura(j + 1).Pm.z - Bacino(1).SezioniChiusura(j).Pm.z
                    If PendSez > 0 Then
                        Dx = Math.Abs(dh1) / PendSez
                    End If
                    Bacino(1).SezioniChiusura(j).Sezione.PendenzaAlveo = Dx
                Next
                ' From here on, any runtime error is skipped and execution continues with the next
                ' statement.
                On Error Resume Next
                For K_Tr = 1 To UBound(Bacino(1).DatiGen.tr)
                    For j = 1 To UBound(Bacino(1).SezioniChiusura)
                        With Bacino(1).SezioniChiusura(j)
                            Qut = .Sezione.Qverifica(K_Tr).QAssegnata
                            ' Veloci writes columns 9 to 12 only for sections 1 to NSez-1, the
                            ' ones reached from the next section. The last section therefore gets
                            ' zeros here, which below means Froude 0 and current type 1.
                            .Sezione.Qverifica(K_Tr).Vcrit = Cveloci(j, K_Tr, 9)
                            .Sezione.Qverifica(K_Tr).Hcrit = Cveloci(j, K_Tr, 11)
                            .Sezione.Qverifica(K_Tr).Icrit = Cveloci(j, K_Tr, 10)
                            .Sezione.Qverifica(K_Tr).Froude = Cveloci(j, K_Tr, 12)
                            .Sezione.Qverifica(K_Tr).AltezzaMotoUniforme = Altezza_MU(Qut, j)
                            .Sezione.Qverifica(K_Tr).Verifica = gk(234)
                            ' Channel type compares bed slope with critical slope: steeper gives
                            ' 2, milder 1 and equal 3; if either value is NaN, no branch matches
                            ' and the previous type stays.
                            If .Sezione.PendenzaAlveo > .Sezione.Qverifica(K_Tr).Icrit Then
                                .Sezione.Qverifica(K_Tr).TipoAlveo = 2
                            ElseIf .Sezione.PendenzaAlveo < .Sezione.Qverifica(K_Tr).Icrit Then
                                .Sezione.Qverifica(K_Tr).TipoAlveo = 1
                            ElseIf .Sezione.PendenzaAlveo = .Sezione.Qverifica(K_Tr).Icrit Then
                                .Sezione.Qverifica(K_Tr).TipoAlveo = 3
                            End If
                            ' Current type from the Froude number: above 1 gives 2, below 1 gives
                            ' 1 and exactly 1 gives 3; only a NaN Froude reaches the last branch,
                            ' which gives 4.
                            If .Sezione.Qverifica(K_Tr).Froude > 1 Then
                                .Sezione.Qverifica(K_Tr).TipoCorrente = 2
                            ElseIf .Sezione.Qverifica(K_Tr).Froude < 1 Then
                                .Sezione.Qverifica(K_Tr).TipoCorrente = 1
                            ElseIf .Sezione.Qverifica(K_Tr).Froude = 1 Then
                                .Sezione.Qverifica(K_Tr).TipoCorrente = 3
                            Else
                                .Sezione.Qverifica(K_Tr).TipoCorrente = 4
                            End If
                        End With
                    Next
                Next

                For K_Tr = 1 To UBound(Bacino(1).DatiGen.tr)
                    For j = 1 To UBound(Bacino(1).SezioniChiusura)
                        With Bacino(1).SezioniChiusura(j).Sezione
                            ' Columns 1 to 8 of the sweep table are the left and right water-edge
                            ' abscissae, water level, depth, friction slope, energy level, wet
                            ' area and dimensionless Chezy coefficient.
                            .Qverifica(K_Tr).xl = Cveloci(j, K_Tr, 1)
                            .Qverifica(K_Tr).Xr = Cveloci(j, K_Tr, 2)
                            .Qverifica(K_Tr).Ym = Cveloci(j, K_Tr, 3)
                            .Qverifica(K_Tr).h = Cveloci(j, K_Tr, 4)
                            .Qverifica(K_Tr).j = Cveloci(j, K_Tr, 5)
                            .Qverifica(K_Tr).e = Cveloci(j, K_Tr, 6)
                            .Qverifica(K_Tr).Area = Cveloci(j, K_Tr, 7)
                            .Qverifica(K_Tr).Chezy = Cveloci(j, K_Tr, 8)
                        End With
                    Next
                Next

                If Len(s) > 0 Then
                    MsgBox(s, MsgBoxStyle.Information)
                Else
                    ' The number of traces per section is taken from section 1's Qverifica, so
                    ' every section is expected to carry the same number of verification
                    ' discharges.
                    NumPt = UBound(Bacino(1).SezioniChiusura(1).Sezione.Qverifica)
                    For i = 1 To UBound(Bacino(1).SezioniChiusura)
                        With Bacino(1).SezioniChiusura(i)
                            MaxYE = .Sezione.Box.Min.Y
                            ReDim Preserve Bacino(1).SezioniChiusura(i).Sezione.Esondazione(NumPt)
                            ' Ang gives the direction of the section line from P1 to P2, and xl
                            ' and Xr are projected along it from P1 using cos and sin. For
                            ' example, P1 = (100, 200) with angle 0 and xl = 3.5 puts the trace's
                            ' first end at (103.5, 200).
                            Ang(CSng(.P1.x), CSng(.P1.Y), CSng(.P2.x), CSng(.P2.Y), Angolo)
                            For j = 1 To NumPt
                                xx1 = .Sezione.Qverifica(j).xl
                                h1S = .Sezione.Qverifica(j).Xr
                                h1U = .Sezione.Qverifica(j).Ym
                                .Sezione.Esondazione(j).P1.x = .P1.x + xx1 * Math.Cos(Angolo)
                                .Sezione.Esondazione(j).P1.Y = .P1.Y + xx1 * Math.Sin(Angolo)
                                ' P1.z gets the water level minus the lowest box point (a depth),
                                ' while P2.z gets the water level itself.
                                .Sezione.Esondazione(j).P1.z = h1U - MaxYE
                                .Sezione.Esondazione(j).P2.x = .P1.x + h1S * Math.Cos(Angolo)
                                .Sezione.Esondazione(j).P2.Y = .P1.Y + h1S * Math.Sin(Angolo)
                                .Sezione.Esondazione(j).P2.z = h1U
                                .Sezione.Esondazione(j).tr = .Sezione.Qverifica(j).tr
                                .Sezione.Esondazione(j).Qverifica = .Sezione.Qverifica(j).QAssegnata
                            Next
                        End With
                    Next
                End If
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub
    ''' <summary>
    ''' Steady-flow variant that runs both sweeps: Lente from the HIV depths and Veloci from the HIM
    ''' depths. For each section and period, it compares the critical slope from Energia_1 with the
    ''' signed bed slope to choose which table's columns 1 to 8 go into Qverifica, then builds the
    ''' flood traces the same way as Verifica_Sezioni_MP.
    ''' </summary>
    Function Verifica_Sezioni_MP_OLD()
        Cursor.Current = Cursors.WaitCursor
        IncrementoAltezza = Bacino(1).DatiGen.OpzMp.PassoDH
        ' Only a zero step is replaced here; any other PassoDH is used unchanged.
        If IncrementoAltezza = 0 Then IncrementoAltezza = 0.01
        'LEGGE VETTORE  delle altezze
        Dim i As Object
        Dim j As Object
        Dim hsez() As Single
        Dim h() As Single
        Dim Xy(,,) As Single
        Dim Xyv(,,) As Single
        Dim Dx As Single
        Dim H1U, H1S, X1 As Object
        Dim MaxYE As Object
        Dim NumPt As Object
        Dim PendSez As Single
        Dim dh1 As Single
        Dim S As String
        Dim SC() As Coord
        Dim TabEnergia(,) As Single
        Dim Q As Single, Ks As Single
        Dim YC As Single, VC As Single, IC As Single
        Dim k_tr As Short
        Dim Angolo As Single
        ' OpzV 0 requires the HIV list, which feeds the Lente sweep; options 1 and 2 leave hsez
        ' empty.
        Select Case Bacino(1).DatiGen.OpzMp.OpzV
            Case 0 'altezze di moto uniforme
                If UBound(Bacino(1).DatiGen.OpzMp.HIV) <= 0 Then
                    MsgBox(Lr(50446), MsgBoxStyle.Information)
                    Exit Function
                Else
                    CopyArrayNET(Bacino(1).DatiGen.OpzMp.HIV, hsez)
                End If
            Case 1
            Case 2
        End Select
        ' OpzM 0 requires the HIM list, which feeds the Veloci sweep with Ikk = -1; options 1 and
        ' 2 leave h empty.
        Select Case Bacino(1).DatiGen.OpzMp.OpzM
            Case 0 'altezze di moto uniforme
                If UBound(Bacino(1).DatiGen.OpzMp.HIM) <= 0 Then
                    MsgBox(Lr(50447), MsgBoxStyle.Information)
                    Exit Function
                Else
                    CopyArrayNET(Bacino(1).DatiGen.OpzMp.HIM, h)
                End If
            Case 1
            Case 2
        End Select
        Lente(hsez, Xy)
        Veloci(h, Xyv)
        Dim STRATTO As Object
        Dim sPostamento As Object
        ' Here the slope keeps its sign: the next section's Pm height minus this one's, over the
        ' plan distance, so a drop downstream in index order gives a negative value.
        For j = 1 To UBound(Bacino(1).SezioniChiusura) - 1
            'calcolo la pendenza dell'alveo per ogni sezione TRANNE l'ultima  che non interessa
            PendSez = (Dist(Bacino(1).SezioniChiusura(j).Pm.x, Bacino(1).SezioniChiusura(j).Pm.Y, Bacino(1).SezioniChiusura(j + 1).Pm.x, Bacino(1).SezioniChiusura(j + 1).Pm.Y))
            dh1 = Bacino(1).SezioniChiusura(j + 1).Pm.z - Bacino(1).SezioniChiusura(j).Pm.z
            If PendSez > 0 Then
                Dx = dh1 / PendSez
            End If
            Bacino(1).SezioniChiusura(j).Sezione.PendenzaAlveo = Dx
        Next
        STRATTO = Lr(50545)
        sPostamento = Lr(50552)
        For k_tr = 1 To UBound(Bacino(1).DatiGen.tr)
            For j = 1 To UBound(Bacino(1).SezioniChiusura)
                PanelMP = sPostamento & gk(3586) & STRATTO & gk(3605) & j & gk(3618) & k_tr
                MDIForm1.TXTINFO.Text = PanelMP
                Application.DoEvents()
                With Bacino(1).SezioniChiusura(j)
                    CopyArrayNET(.Sezione.Coordinate, SC)
                    Q = .Sezione.Qverifica(k_tr).QAssegnata
                    Ks = .Sezione.Ks
                    ' Energia_1 cuts the section every 0.1 to find the minimum specific energy and
                    ' returns the critical depth YC, velocity VC and slope IC for this discharge;
                    ' TabEnergia receives the whole curve.
                    Call Energia_1(.Sezione.Coriolis, SC, Q, TabEnergia, Ks, YC, VC, IC, "", .Sezione.IndiciSezioneWet)
                    .Sezione.Qverifica(k_tr).Hcrit = YC
                    .Sezione.Qverifica(k_tr).Icrit = IC
                    ' A critical slope larger than the bed slope gives type 2, and a smaller one
                    ' type 1; every other case, equality or NaN included, also gives 2.
                    If .Sezione.Qverifica(k_tr).Icrit > .Sezione.PendenzaAlveo Then
                        .Sezione.Qverifica(k_tr).TipoCorrente = 2
                    ElseIf .Sezione.Qverifica(k_tr).Icrit < .Sezione.PendenzaAlveo Then
                        .Sezione.Qverifica(k_tr).TipoCorrente = 1
                    ElseIf Math.Abs(.Sezione.Qverifica(k_tr).Icrit - .Sezione.PendenzaAlveo) < 0.001 Then
                        .Sezione.Qverifica(k_tr).TipoCorrente = 2
                    Else
                        .Sezione.Qverifica(k_tr).TipoCorrente = 2
                    End If
                End With
            Next
        Next
        ' M is an untyped table with the layout of columns 1 to 8: type 1 takes the Lente values
        ' and type 2 the Veloci values. Any other type leaves the entry empty, which becomes 0
        ' when stored into the Single fields below.
        Dim M(UBound(Bacino(1).SezioniChiusura), UBound(Bacino(1).DatiGen.tr), 8)
        For k_tr = 1 To UBound(Bacino(1).DatiGen.tr)
            For j = 1 To UBound(Bacino(1).SezioniChiusura)
                Select Case Bacino(1).SezioniChiusura(j).Sezione.Qverifica(k_tr).TipoCorrente
                    Case 1
                        M(j, k_tr, 1) = Xy(j, k_tr, 1)
                        M(j, k_tr, 2) = Xy(j, k_tr, 2)
                        M(j, k_tr, 3) = Xy(j, k_tr, 3)
                        M(j, k_tr, 4) = Xy(j, k_tr, 4)
                        M(j, k_tr, 5) = Xy(j, k_tr, 5)
                        M(j, k_tr, 6) = Xy(j, k_tr, 6)
                        M(j, k_tr, 7) = Xy(j, k_tr, 7)
                        M(j, k_tr, 8) = Xy(j, k_tr, 8)
                    Case 2
                        M(j, k_tr, 1) = Xyv(j, k_tr, 1)
                        M(j, k_tr, 2) = Xyv(j, k_tr, 2)
                        M(j, k_tr, 3) = Xyv(j, k_tr, 3)
                        M(j, k_tr, 4) = Xyv(j, k_tr, 4)
                        M(j, k_tr, 5) = Xyv(j, k_tr, 5)
                        M(j, k_tr, 6) = Xyv(j, k_tr, 6)
                        M(j, k_tr, 7) = Xyv(j, k_tr, 7)
                        M(j, k_tr, 8) = Xyv(j, k_tr, 8)
                    Case Else
                        'formalmente errato ma ok
                End Select
            Next
        Next
        For k_tr = 1 To UBound(Bacino(1).DatiGen.tr)
            For j = 1 To UBound(Bacino(1).SezioniChiusura)
                With Bacino(1).SezioniChiusura(j).Sezione
                    .Qverifica(k_tr).xl = M(j, k_tr, 1)
                    .Qverifica(k_tr).Xr = M(j, k_tr, 2)
                    .Qverifica(k_tr).Ym = M(j, k_tr, 3)
                    .Qverifica(k_tr).h = M(j, k_tr, 4)
                    .Qverifica(k_tr).j = M(j, k_tr, 5)
                    .Qverifica(k_tr).e = M(j, k_tr, 6)
                    .Qverifica(k_tr).Area = M(j, k_tr, 7)
                    .Qverifica(k_tr).Chezy = M(j, k_tr, 8)
                End With
            Next
        Next

        If Len(S) > 0 Then
            MsgBox(S, MsgBoxStyle.Information)
        Else
            ' The flood traces are built as in Verifica_Sezioni_MP: edges projected along the
            ' section line, depth in P1.z and water level in P2.z.
            NumPt = UBound(Bacino(1).SezioniChiusura(1).Sezione.Qverifica)
            For j = 1 To UBound(Bacino(1).SezioniChiusura)
                With Bacino(1).SezioniChiusura(j)
                    MaxYE = .Sezione.Box.Min.Y
                    ReDim Preserve Bacino(1).SezioniChiusura(j).Sezione.Esondazione(NumPt)
                    Ang(CSng(.P1.x), CSng(.P1.Y), CSng(.P2.x), CSng(.P2.Y), Angolo)
                    For i = 1 To NumPt
                        X1 = .Sezione.Qverifica(i).xl
                        H1S = .Sezione.Qverifica(i).Xr
                        H1U = .Sezione.Qverifica(i).Ym
                        .Sezione.Esondazione(i).P1.x = .P1.x + X1 * Math.Cos(Angolo)
                        .Sezione.Esondazione(i).P1.Y = .P1.Y + X1 * Math.Sin(Angolo)
                        .Sezione.Esondazione(i).P1.z = H1U - MaxYE
                        .Sezione.Esondazione(i).P2.x = .P1.x + H1S * Math.Cos(Angolo)
                        .Sezione.Esondazione(i).P2.Y = .P1.Y + H1S * Math.Sin(Angolo)
                        .Sezione.Esondazione(i).P2.z = H1U
                        .Sezione.Esondazione(i).tr = .Sezione.Qverifica(i).tr
                        .Sezione.Esondazione(i).Qverifica = .Sezione.Qverifica(i).QAssegnata
                    Next
                End With
            Next
        End If
        Cursor.Current = Cursors.Default
    End Function

    ''' <summary>
    ''' Sweeps every return period from the last closure section to the first, one reach at a time.
    ''' HIM(K_Tr) is the depth at the last section. For each reach, Moto_Permanente takes the known
    ''' depth at section j and returns the depth Hv at section j-1, which becomes the known depth of
    ''' the next reach. Ikk is the sign of the friction loss added to the known energy: -1 by
    ''' default and 1 through Lente.
    ''' </summary>
    Function Veloci(ByRef HIM() As Single, ByRef Cveloci(,,) As Single, Optional ByVal Ikk As Short = -1) As String
        Dim s As String
        Dim j As Integer
        Dim K_Tr As Integer
        Dim jj As Integer
        Dim Q As Single
        Dim Ks As Single
        Dim yAlveo As Single
        Dim ALfac As Single
        Dim YminC As Single
        Dim AlfaV As Single
        Dim QV As Single
        Dim KsV As Single
        Dim YminV As Single
        Dim Dx As Double
        Dim Hv As Single, yv As Single
        Dim Jc As Single, JV As Single
        Dim Ec As Single, EV As Single
        Dim CodError As String
        Dim Area As Single, AV As Single
        Dim Cc As Single, CV As Single
        Dim SC() As Coord
        Dim SV() As Coord
        Dim XyI() As Coord
        Dim XyIV() As Coord
        Dim Sezione As String
        Dim Sezione1 As String
        Dim SSIndici As String
        Dim SSIndici1 As String
        Dim Dim11 As String
        Dim Dim21 As String
        Dim Vcrit As Single, Icrit As Single
        Dim Ycrit As Single
        Dim Froude As Single
        Dim ISezV As Short
        Dim Messaggio As String
        On Error GoTo ErrH
        Dim NSez As Short = UBound(Bacino(1).SezioniChiusura)
        ' Rows 0..NSez, periods 0..count and 13 columns; index 0 of each dimension stays unused.
        ReDim Cveloci(NSez, UBound(Bacino(1).DatiGen.tr), 12)
        'titolo della finestra le informazioni
        Sezione = Lr(50536)
        Sezione1 = Lr(50551)
        For K_Tr = 1 To UBound(Bacino(1).DatiGen.tr)
            For j = NSez To 2 Step -1
                s = Bacino(1).DatiGen.tr(K_Tr).Valore & gk(3323) & Sezione & gk(3323)
                PanelMP = gk(3323) & Sezione1 & Bacino(1).SezioniChiusura(j).Nome & gk(3106) & j & gk(3137) & s
                MDIForm1.TXTINFO.Text = PanelMP
                Application.DoEvents()
                With Bacino(1).SezioniChiusura(j).Sezione
                    Ks = .Ks
                    Q = .Qverifica(K_Tr).QAssegnata
                    Dim11 = Bacino(1).SezioniChiusura(j).Nome
                    SSIndici = .IndiciSezioneWet
                    ' Only the last section uses the given boundary depth. Every other reach
                    ' starts from Hv, the depth Moto_Permanente returned for this section in the
                    ' previous reach. A non-positive Hv is reported, but the sweep continues with
                    ' it.
                    If j = NSez Then
                        yAlveo = HIM(K_Tr)
                    Else
                        yAlveo = Hv
                        If Hv <= 0 Then
                            MsgBox(Lr(50448) & gk(3323) & j & gk(3323) & Lr(50550) & gk(3323) & s, MsgBoxStyle.ApplicationModal)
                        End If
                    End If
                    ' CoordinateTemp adds 300-high walls at both ends of the profile, so a level
                    ' below their tops meets the profile on both sides.
                    SC = CoordinateTemp(.Coordinate)
                    YminC = SezioneCotornobagnatoYmin(SC, SSIndici)
                    ' 1.0E+30 is the no-result value (compared as the Single it is held in), so the
                    ' bounding-box minimum is used instead.
                    If YminC = CSng(1.0E+30) Then YminC = .Box.Min.Y
                    ALfac = .Coriolis
                End With
                With Bacino(1).SezioniChiusura(j - 1).Sezione
                    ISezV = j - 1
                    Dim21 = Bacino(1).SezioniChiusura(j - 1).Nome
                    SSIndici1 = .IndiciSezioneWet
                    KsV = .Ks
                    QV = .Qverifica(K_Tr).QAssegnata
                    SV = CoordinateTemp(.Coordinate)
                    YminV = SezioneCotornobagnatoYmin(SV, SSIndici1)
                    If YminV = CSng(1.0E+30) Then YminV = .Box.Min.Y
                    AlfaV = .Coriolis
                End With
                ' The reach length is the plan distance between the two sections' Pm points; their
                ' heights are not included.
                Dx = Dist(Bacino(1).SezioniChiusura(j).Pm.x, Bacino(1).SezioniChiusura(j).Pm.Y, Bacino(1).SezioniChiusura(j - 1).Pm.x, Bacino(1).SezioniChiusura(j - 1).Pm.Y)
                Moto_Permanente(PanelMP, ISezV, ALfac, AlfaV, Ikk, Dx, Ks, Q, yAlveo, SC, YminC, KsV, QV, SV, YminV, XyI, XyIV, Hv, yv, Jc, JV, Ec, EV, CodError, Area, AV, Cc, CV, SSIndici, SSIndici1, Dim11, Dim21, Vcrit, Icrit, Ycrit, Froude)
                ' Row j gets the known section's values: 1 left edge x, 2 right edge x, 3 level of
                ' the right crossing, 4 depth, 5 friction slope, 6 energy level, 7 area, 8
                ' dimensionless Chezy. A cut with no crossings only sets Messaggio, and the row
                ' keeps its old values.
                jj = UBound(XyI)
                If jj = 0 Then
                    Messaggio = Lr(50549) & gk(3145) & j
                Else
                    Cveloci(j, K_Tr, 1) = XyI(1).x
                    Cveloci(j, K_Tr, 2) = XyI(jj).x
                    Cveloci(j, K_Tr, 3) = XyI(jj).Y
                    Cveloci(j, K_Tr, 4) = yAlveo
                    Cveloci(j, K_Tr, 5) = Jc
                    Cveloci(j, K_Tr, 6) = Ec
                    Cveloci(j, K_Tr, 7) = Area
                    Cveloci(j, K_Tr, 8) = Cc
                End If
                jj = UBound(XyIV)
                If jj = 0 Then
                    Messaggio = Lr(50549) & gk(3145) & j
                Else
                    ' Row j-1 gets the computed section's values plus critical velocity (9),
                    ' critical slope (10), critical depth (11) and Froude number (12). The next
                    ' reach overwrites columns 1 to 8 of this row, where j-1 is the known section,
                    ' but 9 to 12 remain, so row NSez never receives them.
                    Cveloci(j - 1, K_Tr, 1) = XyIV(1).x
                    Cveloci(j - 1, K_Tr, 2) = XyIV(jj).x
                    Cveloci(j - 1, K_Tr, 3) = XyIV(jj).Y
                    Cveloci(j - 1, K_Tr, 4) = yv
                    Cveloci(j - 1, K_Tr, 5) = JV
                    Cveloci(j - 1, K_Tr, 6) = EV
                    Cveloci(j - 1, K_Tr, 7) = AV
                    Cveloci(j - 1, K_Tr, 8) = CV
                    Cveloci(j - 1, K_Tr, 9) = Vcrit
                    Cveloci(j - 1, K_Tr, 10) = Icrit
                    Cveloci(j - 1, K_Tr, 11) = Ycrit
                    Cveloci(j - 1, K_Tr, 12) = Froude
                End If
            Next
        Next
        Exit Function
' On any error, the section index and period are shown and execution resumes after the failing
' statement, so one bad reach does not end the sweep.
ErrH:
        MsgBox(Lr(50449) & gk(3323) & j & gk(3323) & Lr(50164) & K_Tr, MsgBoxStyle.ApplicationModal)
        Resume Next
    End Function
    ''' <summary>
    ''' The same sweep as Veloci for the slow (subcritical) profile: the energy of the section
    ''' reached is that of the known one plus the friction loss over the reach (Ikk = 1).
    ''' </summary>
    Function Lente(ByRef HIM() As Single, ByRef Clente(,,) As Single) As String
        Return Veloci(HIM, Clente, 1)
    End Function
    ''' <summary>
    ''' Energy balance over one reach for one discharge. From the known depth Yc at section SC, it
    ''' computes area, hydraulic radius, Gauckler–Strickler Chezy, friction slope jc and energy Ec,
    ''' then sets the target energy ec1 = Ec + Ikk·jc·Dx. It then scans depths at section SV, builds
    ''' energy against depth, and takes the depth where that curve meets ec1, or the minimum-energy
    ''' depth when the curve stays above ec1. Most arguments are outputs for both sections.
    ''' </summary>
    Public Sub Moto_Permanente(ByRef Mes As String, ByRef ISezV As Short, ByRef alfac As Single, ByRef alfav As Single, _
    ByRef Ikk As Short, ByRef Dx As Double, ByRef kc As Single, ByRef Qc As Single, _
    ByRef Yc As Single, ByRef SC() As Coord, ByRef YminC As Single, _
    ByRef Kv As Single, ByRef Qv As Single, ByRef SV() As Coord, ByRef YminV As Single, ByRef XyIC() As Coord, _
    ByRef XyIV() As Coord, ByRef Hv As Single, ByRef yv As Single, ByRef jc As Single, _
    ByRef Jv As Single, ByRef Ec As Single, ByRef Ev As Single, ByRef CodeError As String, _
    ByRef Ac As Single, ByRef Av As Single, ByRef Cc As Single, ByRef CV As Single, ByRef IndiciSezioneSC As String, ByRef IndiciSezioneSV As String, _
    ByRef NomeSezioneSC As String, ByRef NomeSezioneSV As String, _
    ByRef Vcrit As Single, ByRef Icrit As Single, ByRef Ycrit As Single, ByRef Froude As Single)
        ' Any runtime error inside is skipped; outputs that are not reached keep the values they
        ' held on entry.
        On Error Resume Next
        Dim PerimetroSezioni As Single
        Dim RV As Single
        Dim iEsp As Integer
        Dim ec1 As Single
        Dim Chezy As Single
        Dim i1 As Integer
        Dim g1 As Single
        Dim y11 As Single
        Dim FoundC As Boolean
        Dim SezBagnata() As Coord
        Dim Rc As Single
        Dim YlivC As Single
        Dim YlivV As Single
        Dim JSez As Short
        Dim Struttura() As EnergiaStruttura
        Dim HV1 As Single, CV1 As Single, HV3 As Single
        Dim hz1 As Double
        Dim Altezze() As EnergiaStruttura
        Dim JMin As Short
        Dim NjMin As Short
        Dim NxMin As Short
        Dim ehmin As Double
        Dim hh1 As Double, ee1 As Double
        Dim Lb1 As Single, Lb2 As Single
        Dim ErrDim As String
        ErrDim = Lr(50628, gk(13817))
        g1 = 9.81
        ' A non-positive Coriolis coefficient is treated as 1; since it is passed by reference,
        ' the caller's variable changes too.
        If alfac <= 0 Then alfac = 1
        If alfav <= 0 Then alfav = 1
        ' YminC is the lowest wet point of the known section, so YlivC is an absolute water level.
        YlivC = YminC + Yc
        'creo la sezione di calcolo
        FoundC = ToGenerateSecion(YlivC, SC, SezBagnata, XyIC, IndiciSezioneSC)
        'calcolo il perimetro bagnato
        If FoundC Then
            Gauss(SezBagnata, Ac, 0, 0)
            ' The wetted perimeter sums the polygon edges from entry 1 to the entry before last,
            ' that is, from the first water-edge crossing along the bed to the last crossing,
            ' leaving out the closing free-surface edge.
            For i1 = 1 To UBound(SezBagnata) - 2
                y11 = y11 + Dist(SezBagnata(i1).x, SezBagnata(i1).Y, SezBagnata(i1 + 1).x, SezBagnata(i1 + 1).Y)
            Next
            If y11 > 0 Then Rc = Ac / y11
        End If
        If Ac <= 0 Or Rc <= 0 Then
            CodeError = Lr(50547, gk(15289))
        Else
            ' Gauckler–Strickler: Chezy = Ks·R^(1/6); dividing by √g gives the dimensionless
            ' coefficient, so jc equals Q²/(A²·Chezy²·R). Example: Ks = 30, R = 1, A = 5 and Q =
            ' 10 give Chezy 30 and jc = 100/(25·900) ≈ 0.00444.
            Chezy = kc * Rc ^ (1 / 6)
            Cc = Chezy / Math.Sqrt(g1)
            jc = Qc ^ 2 / (g1 * Ac ^ 2 * Cc ^ 2 * Rc)
            ' The energy level is water level plus α·Q²/(2gA²); with the numbers above and α = 1,
            ' the velocity head is 100/(2·9.81·25) ≈ 0.204.
            Ec = YlivC + alfac * Qc ^ 2 / (2 * g1 * Ac ^ 2)
            ' Target energy at the other section: with Dx = 100, the example's loss of 0.444 is
            ' added when Ikk = 1 and subtracted when Ikk = -1.
            ec1 = Ec + Ikk * jc * Dx
            If ec1 < 0 Then
                MsgBox(Lr(50784, gk(14893)) & gk(8358) & Mes & gk(8358) & Lr(50785, gk(8361)), MsgBoxStyle.Information)
            End If
            iEsp = UBound(SV)
            Hv = 0
            ' A non-positive target, or a profile with at most two points, starts the scan at the
            ' uniform-flow depth of the other section with step 1. Otherwise the scan starts at
            ' twice IncrementoAltezza and uses that step, or 0.1 if the step is non-positive.
            If ec1 <= 0 Or iEsp <= 2 Then
                HV1 = Altezza_MU(Qv, ISezV)
                HV3 = HV1
                CV1 = 1
            Else
                HV1 = IncrementoAltezza * 2
                HV3 = SV(iEsp).Y - YminV
                CV1 = IncrementoAltezza
                If CV1 <= 0 Then CV1 = 0.1
            End If
            ' The scan ends at depth 20 in every case, so no deeper trial level is tried.
            HV3 = 20
            JSez = 0
            For Hv = HV1 To HV3 Step CV1
                YlivV = YminV + Hv
                FoundC = ToGenerateSecion(YlivV, SV, SezBagnata, XyIV, IndiciSezioneSV)
                ' Only cuts with at least four polygon entries are sampled. If radius, area or
                ' Chezy is not positive, Jv and Ev keep the previous sample's values, and the
                ' sample is still stored.
                If FoundC And UBound(SezBagnata) >= 4 Then
                    Gauss(SezBagnata, Av, 0, 0)
                    y11 = 0
                    For i1 = 1 To UBound(SezBagnata) - 2
                        y11 = y11 + Dist(SezBagnata(i1).x, SezBagnata(i1).Y, SezBagnata(i1 + 1).x, SezBagnata(i1 + 1).Y)
                    Next
                    If y11 > 0 Then RV = Av / y11
                    Chezy = Kv * RV ^ (1 / 6)
                    CV = Chezy / Math.Sqrt(g1)
                    If RV > 0 And Av > 0 And CV > 0 Then
                        Jv = Qv ^ 2 / (g1 * Av ^ 2 * CV ^ 2 * RV)
                        Ev = YlivV + alfav * Qv ^ 2 / (2 * g1 * Av ^ 2)
                    End If
                    JSez = JSez + 1
                    ReDim Preserve Struttura(JSez)
                    Struttura(JSez).e = Ev
                    Struttura(JSez).h = Hv
                    Struttura(JSez).Area = Av
                    CopyArrayNET(XyIV, Struttura(JSez).XY)
                    Struttura(JSez).j = Jv
                    Struttura(JSez).CBC = y11
                End If
            Next

            'trovo l'indice del vettore contenente il minimo di energia
            NjMin = 0
            JMin = UBound(Struttura)
            ehmin = 1.0E+30
            For i1 = 1 To JMin
                If Struttura(i1).e < ehmin Then
                    ehmin = Struttura(i1).e
                    NxMin = i1
                End If
            Next
            ' When the minimum lies below the target, the curve reaches ec1. Each consecutive pair
            ' of samples is intersected with the horizontal segment at energy ec1, from depth 0 to
            ' the last depth plus 100, and both parameters within 0..1 mean the crossing lies
            ' inside the pair. Example: samples (1.0, 10.6) and (1.1, 10.4) with ec1 = 10.5 cross
            ' at depth 1.05.
            If ehmin < ec1 Then
                hz1 = Struttura(JMin).h + 100
                For i1 = 1 To JMin - 1
                    Intersezionirette(Struttura(i1).h, Struttura(i1).e, Struttura(i1 + 1).h, Struttura(i1 + 1).e, 0, ec1, hz1, ec1, hh1, ee1, Lb1, Lb2)
                    If Lb1 >= 0 And Lb1 <= 1 And (Lb2 >= 0 And Lb2 <= 1) Then
                        NjMin = NjMin + 1
                        ReDim Preserve Altezze(NjMin)
                        Altezze(NjMin).h = hh1
                        Altezze(NjMin).e = ee1
                        CopyArrayNET(Struttura(i1).XY, Altezze(NjMin).XY)
                        Altezze(NjMin).Area = Struttura(i1).Area
                        Altezze(NjMin).j = Struttura(i1).j
                        Altezze(NjMin).CBC = Struttura(i1).CBC
                    End If
                Next
                ' The first crossing in scan order, the one at the smallest depth, is kept. Its
                ' depth and energy are interpolated, but area, slope, perimeter and edges come
                ' from the lower sample of the pair.
                If Altezze IsNot Nothing Then
                    Hv = Altezze(1).h
                    Ev = Altezze(1).e
                    CopyArrayNET(Altezze(1).XY, XyIV)
                    Av = Altezze(1).Area
                    Jv = Altezze(1).j
                    y11 = Altezze(1).CBC
                End If
            Else
                ' With no crossing, the target is below the curve's minimum, so the minimum-energy
                ' depth is used and both energies are shown in the info bar.
                MDIForm1.TXTINFO.Text = NomeSezioneSV & gk(8197) & Math.Round(Struttura(NxMin).e, 2) & gk(8281) & Math.Round(ec1, 2)
                Hv = Struttura(NxMin).h
                Ev = Struttura(NxMin).e
                CopyArrayNET(Struttura(NxMin).XY, XyIV)
                Av = Struttura(NxMin).Area
                Jv = Struttura(NxMin).j
                y11 = Struttura(NxMin).CBC
            End If
            yv = Hv
            'calcolo di Vcritica e Icritica
            PerimetroSezioni = XyIV(UBound(XyIV)).x - XyIV(1).x
            If PerimetroSezioni > 0 Then
                Vcrit = Math.Sqrt(g1 * Av / Math.Abs(PerimetroSezioni))
                RV = Av / y11
                Chezy = Kv * RV ^ (1 / 6)
                Icrit = g1 * y11 / (Chezy ^ 2 * Math.Abs(PerimetroSezioni))
            End If
            ' The critical depth is the depth of minimum sampled energy, and Froude is the mean
            ' velocity Q/A divided by the critical velocity.
            Ycrit = Struttura(NxMin).h
            If Av > 0 And Vcrit > 0 Then Froude = Qv / Av / Vcrit
10:
        End If
    End Sub
    ''' <summary>
    ''' Uniform-flow depth for discharge Q_V at section Jsez from the section's stored uniform-flow
    ''' velocity: the required area is Q_V/Vm, and the profile is cut at rising levels from the box
    ''' bottom until the wet area exceeds it. The result is the level of the last water-edge
    ''' crossing minus the box bottom, rounded to two decimals; it is 0 when Vm is 0 or no level
    ''' gives crossings.
    ''' </summary>
    Public Function Altezza_MU(ByRef Q_V As Single, ByRef Jsez As Short) As Single
        'il risultato è il segmento verticale Y2-Y1
        On Error Resume Next
        Dim bckPerim As Single
        Dim distY As Single
        Dim SezArea() As Coord

        With Bacino(1).SezioniChiusura(Jsez).Sezione
            Dim VeloMU As Single = .MotoUniforme.Vm
            Dim yMin As Single = .Box.Min.Y
            Dim yMax As Single = .Box.Max.Y
            If VeloMU = 0 Then
                MsgBox(Lr(50454) & gk(12129) & Jsez, MsgBoxStyle.Information)
            Else
                Dim Vmax As Single = Q_V / VeloMU
                Dim SApp(0) As Coord
                ' The loop variable also grows by 0.05 inside the body, so the tested levels are
                ' yMin+0.05, yMin+0.15, … in 0.1 strides, and levels within 0.05 of the box top
                ' are skipped. Example: Q_V = 12 and Vm = 1.5 need an area above 8.
                For distY = yMin To yMax Step 0.05
                    distY = distY + 0.05
                    If distY < yMax - 0.05 Then
                        Dim SezBagn As Boolean
                        ' Cut on the extended copy, as the checks do: entry 0 of the stored
                        ' points is unused, and left at the origin it would add a false bank.
                        SezBagn = ToGenerateSecion(distY, CoordinateTemp(.Coordinate), SezArea, SApp, .IndiciSezioneWet)
                        If SezBagn Then
                            Dim xg1 As Double = 0, yg2 As Double = 0
                            Gauss(SezArea, bckPerim, xg1, yg2)
                        Else
                            bckPerim = 0
                        End If
                        If bckPerim > Vmax Then
                            Exit For
                        End If
                    End If
                Next
                ' SApp holds the crossings of the last level actually cut, which is the first
                ' level whose area exceeds the requirement, or otherwise the highest level cut.
                Dim j As Object = UBound(SApp)
                If j > 0 Then
                    Altezza_MU = Math.Round(SApp(j).Y - yMin, 2)
                Else
                    MsgBox(Lr(50455) & Jsez, MsgBoxStyle.Information)
                End If
            End If
        End With
    End Function
    ''' <summary>
    ''' Highest Y among entries 1 to the upper bound, or -1.0E+30 when there are none; entry 0 is
    ''' not read.
    ''' </summary>
    Public Function YMaxSezione(ByRef Coordinate() As Coord) As Double
        Dim n1 As Short
        Dim MaxY As Double = -1.0E+30
        For n1 = 1 To UBound(Coordinate)
            If Coordinate(n1).Y > MaxY Then
                MaxY = Coordinate(n1).Y
            End If
        Next
        YMaxSezione = MaxY
    End Function
    ''' <summary>
    ''' Copy of the profile extended with a point 300 above the first point in entry 0 and a point
    ''' 300 above the last point in a new last entry, which gives vertical walls at both banks.
    ''' Example: points (0,10), (5,8), (10,10) in entries 1 to 3 become (0,310), (0,10), (5,8),
    ''' (10,10), (10,310).
    ''' </summary>
    Public Function CoordinateTemp(ByRef Coordinate() As Coord) As Coord()
        Dim Nact As Short
        Dim X2() As Coord
        Try
            Nact = UBound(Coordinate)
            CopyArrayNET(Coordinate, X2)
            X2(0) = X2(1)
            X2(0).Y += 300
            ReDim Preserve X2(Nact + 1)
            X2(Nact + 1) = X2(Nact)
            X2(Nact + 1).Y = X2(Nact).Y + 300
            CopyArrayNET(X2, CoordinateTemp)
        Catch ex As Exception
            Stop
        End Try
    End Function
    ''' <summary>
    ''' Uniform-flow check. For each section and verification discharge, it cuts the extended
    ''' profile at levels 0.05 apart until the wet area exceeds Q/Vm. It then stores the edges, the
    ''' water level, the computed discharge area·Vm and a mark from comparing that discharge with
    ''' MotoUniforme.Q. Problems go into two messages, and the flood traces are built only when the
    ''' error text s is empty.
    ''' </summary>
    Public Sub Verifica_Sezioni_MU()
        Dim s As String
        Dim j As Integer
        Dim AreaAlveo As Single
        Dim i As Integer
        Dim i2 As Integer
        Dim Vm As Single
        Dim x1 As Single
        Dim DeltaY As Single
        Dim SezBagn1() As Coord
        Dim XyII() As Coord
        Dim Sez As String
        Dim NomeSezione As String
        Dim xx1 As Single, yy1 As Single
        Dim AreaA As Single
        Dim xvetc() As Double
        Dim Hex() As Double
        Dim Angolo As Single
        Dim xyDeltZ As Single
        Dim NumPt As Short
        Dim MaxYE As Single
        Dim SezOut As Boolean
        Dim SC() As Coord
        Dim YminV As Single
        Dim YminC As Single
        Dim Q As Single
        Dim InfoSezione As String
        Dim QCalc As Single

        'esegue la verifica delle sezioni di chiusura in moto uniforme
        Dim Sn As String
        Dim Sailcasino As String
        Dim DeltaYOK As Single
        Dim k2 As Integer

        ' Stops before any work when a section has fewer than three points.
        Dim dim1 As Integer = CercaSezioneNonAssegnata()
        If dim1 > -1 Then
            MessageBox.Show(String.Format(Lr(60029), Bacino(1).SezioniChiusura(dim1).Nome), Lr(50403), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        DeltaYOK = 0.05
        Cursor.Current = Cursors.WaitCursor
        s = ""
        SezOut = False
        Sez = ""
        Sn = Lr(50628, gk(11925))
        Sailcasino = Lr(50659, gk(11987))
        For j = 1 To UBound(Bacino(1).SezioniChiusura)
            NomeSezione = Bacino(1).SezioniChiusura(j).Nome
            ' The last output of Genera_Sezione, AreaA, becomes the starting level of the scan
            ' below.
            Call Genera_Sezione(Bacino(1).SezioniChiusura(j).Sezione.Coordinate, xvetc, Hex, Bacino(1).SezioniChiusura(j).Sezione.IndiciSezioneWet, AreaA)
            With Bacino(1).SezioniChiusura(j).Sezione
                SC = CoordinateTemp(.Coordinate)
                Vm = .MotoUniforme.Vm
                YminV = .Box.Min.Y
                YminC = .Box.Max.Y
                ' The scan therefore runs from AreaA up to the tops of the 300-high walls that
                ' CoordinateTemp added.
                YminV = AreaA
                YminC = YMaxSezione(SC)
                ' A zero uniform-flow velocity is replaced by 0.001, which makes the required area
                ' very large; e.g. Q = 5 then needs more than 5000.
                If Vm = 0 Then
                    Vm = 0.001
                End If
                If Vm = 0 Then
                    s = s & Lr(50403) & gk(11766) & Bacino(1).SezioniChiusura(j).Nome & Lr(50546) & gk(11769)
                    Exit For
                End If
                InfoSezione = Lr(50545) & gk(11772) & j & gk(11775)
                For i2 = 1 To UBound(.Qverifica)
                    MDIForm1.TXTINFO.Text = InfoSezione & i2
                    Application.DoEvents()
                    Q = .Qverifica(i2).QAssegnata
                    ' A zero discharge is reported but still processed; its required area is 0, so
                    ' the first positive area stops the scan.
                    If Q = 0 Then
                        Sez = Sez & Lr(50544) & gk(11531) & .Qverifica(i2).tr & gk(11769)
                        SezOut = True
                    End If
                    ' Required wet area: e.g. Q = 20 and Vm = 2 need more than 10 square units,
                    ' and if an area of 10.3 is reached first, QCalc becomes 20.6.
                    x1 = Q / Vm
                    ' ToGenerateSecion refills XyII at each level, so after the scan it holds the
                    ' crossings of the last level tried.
                    ReDim XyII(0)
                    For DeltaY = YminV To YminC Step DeltaYOK
                        AreaAlveo = 0
                        If ToGenerateSecion(DeltaY, SC, SezBagn1, XyII, .IndiciSezioneWet) Then
                            Dim bg As Double = 0, perim As Double = 0
                            Gauss(SezBagn1, AreaAlveo, bg, perim)
                        Else
                            AreaAlveo = 0
                        End If
                        If AreaAlveo > 0 Then
                            If AreaAlveo > x1 Then Exit For
                        End If
                    Next
                    ' An area of 0 after the scan means the last level tried gave no wet area; the
                    ' message includes the required area.
                    If AreaAlveo = 0 Then
                        Sez = Sez & gk(11600) & .Qverifica(i2).tr & gk(11488) & Sn & gk(11488) & NomeSezione & gk(11488) & Sailcasino & x1 & gk(11312)
                        SezOut = True
                    End If
                    k2 = UBound(XyII)
                    ' With no crossings, a line is added to s, which later suppresses the flood
                    ' traces, and XyII is grown to one zeroed entry so the reads below stay in
                    ' range.
                    If k2 = 0 Then
                        s = s & Lr(50403) & gk(11766) & NomeSezione & gk(11319) & Lr(50543) & gk(11769)
                        ReDim XyII(1)
                    End If
                    QCalc = Math.Round(AreaAlveo * Vm, 2)
                    .Qverifica(i2).xl = XyII(1).x
                    .Qverifica(i2).Xr = XyII(k2).x
                    .Qverifica(i2).Ym = XyII(k2).Y
                    .Qverifica(i2).QCalcolata = QCalc
                    ' The computed discharge is compared with the section's uniform-flow discharge
                    ' MotoUniforme.Q to choose between the two marks.
                    If QCalc > .MotoUniforme.Q Then
                        .Qverifica(i2).Verifica = gk(11386)
                    Else
                        .Qverifica(i2).Verifica = gk(11388)
                    End If
                Next
            End With
        Next
        If SezOut Then
            MsgBox(Sez, MsgBoxStyle.Information)
        End If

        If Len(s) <= 0 Then
            NumPt = UBound(Bacino(1).SezioniChiusura(1).Sezione.Qverifica)
            For j = 1 To UBound(Bacino(1).SezioniChiusura)
                With Bacino(1).SezioniChiusura(j)
                    ' Both trace ends get the depth (water level minus box bottom), and that depth
                    ' is also stored in Qverifica.h.
                    MaxYE = .Sezione.Box.Min.Y
                    ReDim Preserve Bacino(1).SezioniChiusura(j).Sezione.Esondazione(NumPt)
                    Ang(CSng(.P1.x), CSng(.P1.Y), CSng(.P2.x), CSng(.P2.Y), Angolo)
                    For i = 1 To NumPt
                        xx1 = Bacino(1).SezioniChiusura(j).Sezione.Qverifica(i).xl
                        yy1 = Bacino(1).SezioniChiusura(j).Sezione.Qverifica(i).Xr
                        xyDeltZ = Bacino(1).SezioniChiusura(j).Sezione.Qverifica(i).Ym - MaxYE
                        Bacino(1).SezioniChiusura(j).Sezione.Qverifica(i).h = xyDeltZ
                        .Sezione.Esondazione(i).P1.x = .P1.x + (xx1) * Math.Cos(Angolo)
                        .Sezione.Esondazione(i).P1.Y = .P1.Y + (xx1) * Math.Sin(Angolo)
                        .Sezione.Esondazione(i).P1.z = xyDeltZ
                        .Sezione.Esondazione(i).P2.x = .P1.x + (yy1) * Math.Cos(Angolo)
                        .Sezione.Esondazione(i).P2.Y = .P1.Y + (yy1) * Math.Sin(Angolo)
                        .Sezione.Esondazione(i).P2.z = xyDeltZ
                        .Sezione.Esondazione(i).tr = .Sezione.Qverifica(i).tr
                        .Sezione.Esondazione(i).Qverifica = .Sezione.Qverifica(i).QAssegnata
                    Next
                End With
            Next
        End If
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' First section index, counting from 1, whose coordinate array has an upper bound below 3,
    ''' i.e. fewer than three points after entry 0; -1 when every section has enough points.
    ''' </summary>
    Private Function CercaSezioneNonAssegnata() As Integer
        ' Cerca se ci sono sezioni di chiusura senza coordinate
        Dim n As Integer
        For n = 1 To UBound(Bacino(1).SezioniChiusura)
            If UBound(Bacino(1).SezioniChiusura(n).Sezione.Coordinate) < 3 Then
                Return n
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Cuts profile VV with the horizontal level Y11. Crossings go into XyI with x, level, and in z
    ''' the index of the crossed segment. The wet polygon goes into SezE as first crossing, the
    ''' profile points between the outer crossings, last crossing, and the first crossing again to
    ''' close it. Returns True when SezE's upper bound is at least 3, i.e. two crossings exist.
    ''' SSIndici, a comma-separated list of segment indices, restricts which crossings bound the wet
    ''' area.
    ''' </summary>
    Function ToGenerateSecion(ByRef Y11 As Single, ByRef VV() As Coord, ByRef SezE() As Coord, ByRef XyI() As Coord, ByRef SSIndici As String) As Boolean

        Dim xx1 As Single, xx2 As Single
        Dim yy2 As Object
        Dim xx4 As Single, yy4 As Single
        Dim yyn() As Coord
        Dim j As Short, it As Short, iSInter As Short
        Dim iin As Short
        Dim i As Short
        Dim chk As Short
        Dim jj As Integer
        Dim v1() As Coord

        'copia array
        CopyArrayNET(VV, v1)

        Dim SSIndiciA() As String = Split(SSIndici, ",")

        'ricerca il margine/coord min e max
        xx2 = 0
        xx1 = 0
        For it = 0 To UBound(v1)
            If v1(it).x > xx1 Then xx1 = v1(it).x
            If v1(it).x < xx2 Then xx2 = v1(it).x
        Next

        ReDim XyI(0)
        ReDim SezE(0)
        ReDim yyn(0)

        If xx2 = 0 And xx1 = 0 Then
            ToGenerateSecion = False
            Exit Function
        End If

        ReDim XyI(0)

        'trovo le intersezioni con la linea piana
        For j = 0 To UBound(v1) - 1
            ' Only results that Inters1 flags with 3 and whose crossing level is non-zero are
            ' kept. A crossing within 0.0001 in x of the previous kept one is dropped, so a level
            ' through a shared vertex counts once.
            Inters1(v1(j).x, v1(j).Y, v1(j + 1).x, v1(j + 1).Y, xx2, Y11, xx1, Y11, xx4, yy4, iin)
            If yy4 <> 0 And iin = 3 And (i = 0 OrElse Math.Abs(xx4 - yy2) > 0.0001) Then
                i = i + 1
                ReDim Preserve XyI(i)
                XyI(i).x = xx4
                XyI(i).Y = yy4
                XyI(i).z = j
                yy2 = xx4
            End If
        Next


        ' With more than two crossings and a list given, only crossings on listed segments are
        ' kept, at most two in scan order; if fewer than two match, all crossings stay.
        If i > 2 And Len(SSIndici) > 0 Then
            chk = 0
            For j = 1 To UBound(XyI)
                For jj = 0 To UBound(SSIndiciA)
                    If XyI(j).z = SSIndiciA(jj) And chk < 2 Then
                        chk = chk + 1
                        ReDim Preserve yyn(chk)
                        yyn(chk) = XyI(j)
                    End If
                Next
            Next
            If UBound(yyn) >= 2 Then
                CopyArrayNET(yyn, XyI)
            End If
        End If


        'individuazione sezione estesa
        If UBound(XyI) >= 2 Then
            iSInter = UBound(XyI)
            j = (XyI(iSInter).z - XyI(1).z) + 3
            ReDim SezE(j)
            j = 1
            SezE(j) = XyI(1)
            For it = XyI(1).z + 1 To XyI(iSInter).z
                j = j + 1
                SezE(j) = v1(it)
            Next
            SezE(j + 1) = XyI(iSInter)
            SezE(j + 2) = XyI(1)
        End If

        'copio la sez Estesa e do la risposta
        ToGenerateSecion = (UBound(SezE) >= 3)

    End Function

    ''' <summary>
    ''' Specific-energy curve of section VV for discharge Q. Heights are shifted so the lowest point
    ''' is 0, and the section is cut every 0.1 from bottom to top; e(k,1) holds the depth and e(k,2)
    ''' depth plus α·V²/2g. The depth with the smallest positive energy is the critical depth Ycrit.
    ''' Critical velocity and slope come from the area, top width, wetted perimeter and Chezy at
    ''' that depth.
    ''' </summary>
    Public Sub Energia_1(ByRef alfa As Single, ByRef VV() As Coord, ByRef Q As Single, ByRef e(,) As Single, ByRef Ks As Single, ByRef Ycrit As Single, ByRef Vcrit As Single, ByRef Icrit As Single, ByRef DescrT As String, ByRef IndiciSezioneBagnata As String)
        Dim i As Integer
        Dim Bc As Single
        Dim cBc As Object
        Dim Item As Integer
        Dim item1 As Object
        Dim DY As Single
        Dim g As Object
        Dim j As Object
        Dim v1() As Coord
        Dim xPos As Short
        Dim SezBagn() As Coord
        Dim XyI(0) As Coord
        Dim ltemp As Object
        Dim max2 As Object
        Dim min1 As Object
        Dim Vel As Object
        Dim B As Object
        Dim Area As Object
        Dim R As Object
        Dim Chezy As Object
        Dim IndiceMin As Object
        Dim Perim As Single
        ReDim e(0, 2)
        Dim DeltaY As Single = 0.1
        g = 9.81
        If alfa <= 0 Then alfa = 1
        min1 = 320000
        max2 = -320000
        ' An empty profile returns zero critical velocity and slope and leaves Ycrit unchanged.
        If UBound(VV) <= 0 Then
            Vcrit = 0
            Icrit = 0
            Exit Sub
        Else
            For i = 1 To UBound(VV)
                If VV(i).Y < min1 Then min1 = VV(i).Y
                If VV(i).Y > max2 Then max2 = VV(i).Y
            Next

            CopyArrayNET(VV, v1)

            For i = 1 To UBound(VV)
                v1(i).Y = VV(i).Y - min1
            Next
            ' Entry 0 is unused; left at the origin it would add a false bank to the cut.
            v1(0) = v1(1)

            min1 = 320000
            max2 = -320000

            For i = 1 To UBound(VV)
                If v1(i).Y < min1 Then min1 = v1(i).Y
                If v1(i).Y > max2 Then max2 = v1(i).Y
            Next

            ' Sections more than 200 high after the shift, and a zero discharge, are refused with
            ' a message before any cut.
            If max2 - min1 > 200 Then
                MsgBox(Lr(50456), MsgBoxStyle.Information)
                Exit Sub
            End If

            If Q = 0 Then
                MsgBox(Lr(50457) & gk(54979), MsgBoxStyle.Information)
                Exit Sub
            End If

            'ridimensionamento in base alla scala delle y
            Item = ((max2 - min1) / DeltaY) + 1
            If Item < 0 Then
                MsgBox(gk(54771) & DescrT, MsgBoxStyle.Information)
                Exit Sub
            End If

            ReDim e(Item, 2)
            ltemp = 10000000000.0#
            item1 = 0

            For DY = min1 To max2 Step DeltaY
                If ToGenerateSecion(DY, v1, SezBagn, XyI, IndiciSezioneBagnata) = True Then
                    Gauss(SezBagn, Bc, 0, 0)
                    cBc = 0
                    For j = 1 To UBound(SezBagn) - 2
                        cBc = cBc + (Dist(SezBagn(j).x, SezBagn(j).Y, SezBagn(j + 1).x, SezBagn(j + 1).Y))
                    Next
                Else
                    Bc = 0
                End If
                item1 = item1 + 1
                ' When a level has no wet area, Vel keeps the value from the last wet level;
                ' before any wet level it is empty and adds nothing to the energy.
                If Bc > 0 Then Vel = Q / Bc
                e(item1, 1) = DY
                e(item1, 2) = DY + alfa * Vel ^ 2 / (2 * g)
                ' Only positive energies count, so a dry first level with energy 0 is never taken
                ' as the minimum.
                If e(item1, 2) > 0 And e(item1, 2) < ltemp Then
                    'tengo traccia della posizione e del valore del minimo
                    xPos = UBound(SezBagn)
                    ' The last two polygon entries are the last and first crossings, so their x
                    ' distance is the top width; a zero width is raised to 0.01 so that it can be
                    ' divided by.
                    B = Math.Abs(SezBagn(xPos).x - SezBagn(xPos - 1).x)
                    If B <= 0 Then B = 0.01
                    Perim = cBc
                    ltemp = e(item1, 2)
                    Area = Bc
                    If cBc > 0 Then R = Bc / cBc
                    Chezy = Ks * R ^ (1 / 6)
                    IndiceMin = item1
                End If
            Next
            Ycrit = e(IndiceMin, 1)
            Vcrit = Math.Sqrt(2 * g * (ltemp - Ycrit))
            ' The critical velocity kept is √(g·A/f(B)), where f is the Math method whose name
            ' comes from gk, called through late binding on the top width B.
            Vcrit = Math.Sqrt(g * Area / NewLateBinding.LateGet(Nothing, GetType(Math), gk(54524), New Object() {B}, Nothing, Nothing, Nothing))
            If Area > 0 And Chezy > 0 And R > 0 Then
                Icrit = (1 / R) * (Vcrit / Chezy) ^ 2
                ' The critical slope kept is g·P/(Chezy²·f(B)) with the same late-bound Math call
                ' on B; it is set only when area, Chezy and radius are positive.
                Icrit = g * Perim / (Chezy ^ 2 * NewLateBinding.LateGet(Nothing, GetType(Math), gk(54524), New Object() {B}, Nothing, Nothing, Nothing))
            End If
        End If
    End Sub
    Public Function PendenzaCritica(ByVal Q, ByRef a, ByRef Ks, ByRef R, ByRef h)
        Stop
    End Function
    ''' <summary>
    ''' Uniform-flow discharge by Gauckler–Strickler: V = Ks·R^(1/6)·√(R·i), Q = A·V and energy e =
    ''' h + V²/2g. Example: Ks = 30, R = 1, i = 0.001 and A = 5 give V ≈ 0.949, Q ≈ 4.74 and e = h +
    ''' 0.046. When R·i is negative, the outputs are left unchanged.
    ''' </summary>
    Public Sub Q_Chezy_Strickler(ByRef h As Single, ByRef AreaAlveo As Single, ByRef RaggioIdraulico As Single, ByRef CoefStrickler As Single, ByRef PendenzaAlveo As Single, ByRef Qmax As Single, ByRef Vm As Single, ByRef e As Object)

        Dim A = AreaAlveo
        Dim R As Single = RaggioIdraulico
        Dim Ks As Single = CoefStrickler
        Dim Pf As Single = PendenzaAlveo

        Dim g As Double = 9.81

        If R * Pf >= 0 Then
            Dim VVm As Single = CSng(Ks * R ^ (1 / 6)) * Math.Sqrt(R * Pf)
            Qmax = A * VVm
            Vm = VVm
            e = h + 1 * (Math.Pow(Vm, 2) / (2 * g))
        End If

    End Sub
End Module
