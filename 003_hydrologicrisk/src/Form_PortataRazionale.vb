''' <summary>
''' Peak flows by the rational formula (ribbon command 5270 and the section editor's warning button).
''' For each closing section (0 is the whole basin) and return period j, the rain of duration Tc from
''' the rain law of j, h = a Tc^n, gives Q = C h A / (3.6 Tc), with A in km², Tc in hours, h in mm and
''' Q in m³/s. Ok keeps them in SezioniChiusura(i).QRazionale(j) (Hcrit, QPiena and the assigned
''' QAssegnata, which the section's checks read in Sezione.Qverifica) and C in CoefDeflusso.
''' </summary>
Partial Friend Class Form_PortataRazionale
    Inherits System.Windows.Forms.Form

    Private Sub Form_PortataRazionale_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        Dim nt As Integer = UBound(Bacino(1).DatiGen.tr)
        TranslateForm(Me)
        SetFGridProperties(Fg2, True)
        Fg2.Cols.Count = 5 + 2 * nt
        Fg2.Rows.Count = UBound(Bacino(1).SezioniChiusura) + 2
        Fg2(0, 1) = Lr(50114, "Nome")
        Fg2(0, 2) = Lr(50251, "") & " [km²]"
        Fg2(0, 3) = "Tc [ore]"
        Fg2(0, 4) = "C"
        For j As Integer = 1 To nt
            Fg2(0, 3 + 2 * j) = "h T=" & Bacino(1).DatiGen.tr(j).Valore & " [mm]"
            Fg2(0, 4 + 2 * j) = "Q T=" & Bacino(1).DatiGen.tr(j).Valore & " [m³/s]"
        Next
        For i As Integer = 0 To UBound(Bacino(1).SezioniChiusura)
            With Bacino(1).SezioniChiusura(i)
                Fg2(i + 1, 1) = .Nome
                Fg2(i + 1, 2) = Math.Round(.AreaBacino / 1000000, 3)
                Fg2(i + 1, 3) = Math.Round(.Tc, 3)
                ' A section with no coefficient of its own takes the basin's (Kennessey).
                Fg2(i + 1, 4) = If(.CoefDeflusso > 0, .CoefDeflusso, Bacino(1).Coeficientedeflusso.Cd)
            End With
        Next
        SetFGridColWidth(Fg2, False, Fg2.Cols.Count - 1, False, True, 0)
        Calcolo()
    End Sub

    ' Only the runoff coefficient is typed; the other columns are data or results.
    Private Sub Fg2_BeforeEdit(ByVal eventSender As Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles Fg2.BeforeEdit
        If eventArgs.Col <> 4 Then eventArgs.Cancel = True
    End Sub

    Private Sub Fg2_AfterEdit(ByVal eventSender As Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles Fg2.AfterEdit
        Calcolo()
    End Sub

    ''' <summary>
    ''' Peak flow of section i for return period j with runoff coefficient C; h receives the rain of
    ''' duration Tc. A section with no Tc gives 0, as the rain-law form's Calcolo_Tutte_Q does.
    ''' </summary>
    Public Function Portata(ByVal i As Integer, ByVal j As Integer, ByVal C As Single, ByRef h As Single) As Single
        Dim a As Single = 0, n As Single = 0
        If j <= UBound(Legge_Pioggia) Then a = Legge_Pioggia(j).a : n = Legge_Pioggia(j).n
        With Bacino(1).SezioniChiusura(i)
            h = a * .Tc ^ n
            If .Tc = 0 Then Return 0
            Return C * h * (.AreaBacino / 1000000) / (3.6 * .Tc)
        End With
    End Function

    ' Shows h and Q of every section for the coefficients in the grid.
    Public Sub Calcolo()
        Dim h As Single, Q As Single
        For i As Integer = 0 To UBound(Bacino(1).SezioniChiusura)
            For j As Integer = 1 To UBound(Bacino(1).DatiGen.tr)
                Q = Portata(i, j, ValR(Fg2(i + 1, 4)), h)
                Fg2(i + 1, 3 + 2 * j) = Math.Round(h, 2)
                Fg2(i + 1, 4 + 2 * j) = Math.Round(Q, 3)
            Next
        Next
    End Sub

    ' Keeps the coefficients and flows of every section, one entry per return period.
    Public Sub Salva_Dati()
        Dim h As Single, C As Single, nt As Integer = UBound(Bacino(1).DatiGen.tr)
        For i As Integer = 0 To UBound(Bacino(1).SezioniChiusura)
            C = ValR(Fg2(i + 1, 4))
            ReDim Preserve Bacino(1).SezioniChiusura(i).QRazionale(nt)
            ReDim Preserve Bacino(1).SezioniChiusura(i).Sezione.Qverifica(nt)
            With Bacino(1).SezioniChiusura(i)
                .CoefDeflusso = C
                For j As Integer = 1 To nt
                    .QRazionale(j).tr = Bacino(1).DatiGen.tr(j).Valore
                    .QRazionale(j).QPiena = Portata(i, j, C, h)
                    .QRazionale(j).Hcrit = h
                    .QRazionale(j).QAssegnata = .QRazionale(j).QPiena
                    .Sezione.Qverifica(j).QAssegnata = .QRazionale(j).QAssegnata
                Next
            End With
        Next
    End Sub

    Private Sub Command1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Command1.Click
        Calcolo()
    End Sub

    Private Sub CmdOk_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdOk.Click
        Salva_Dati()
        Me.Close()
    End Sub

    Private Sub Cmdcancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Cmdcancel.Click
        Me.Close()
    End Sub
End Class
