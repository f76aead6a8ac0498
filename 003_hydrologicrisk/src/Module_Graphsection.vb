''' <summary>
''' Both routines split a string of point indices on a separator from aq.gk and read the matching
''' entries of VV, walking the list from last index to first. SezioneCotornobagnatoYmin returns only
''' the lowest Y among those points. Genera_Sezione copies the points into SezXX and SezYY and
''' reports the lowest Y through Yminsez. The two use different aq.gk keys for the separator.
''' </summary>
Module Module_Graphsection
    Public OpenWindow As Boolean
    Public Function SezioneCotornobagnatoYmin(ByRef VV() As Coord, ByRef SSIndici As String) As Double
        Dim SezXX() As Single
        Dim SezYY() As Single
        Dim kkmin As Object

        ' '''''''''''''''''''''''''''''''''''''''''
        kkmin = 1.0E+30
        SezioneCotornobagnatoYmin = kkmin

        If Len(SSIndici) = 0 Then GoTo Fine
        Dim i As Object
        Dim k As Short, kk As Short
        Dim ListaPtSez As Object

        ' Crea lista di indici dittta sezione
        ListaPtSez = Split(SSIndici, aq.gk(15220))

        ' Controlla gli indici della sezione
        i = UBound(ListaPtSez)


        ' A single index gives an upper bound of 0, and more indices than VV entries also ends
        ' with the sentinel.
        If i = 0 Then GoTo Fine
        If ListaPtSez(0) <= 0 Then GoTo Fine
        If i > UBound(VV) Then GoTo Fine


        ' Calcola le coordinate della sezione
        ' -----------------------------------------------
        For k = UBound(ListaPtSez) To 0 Step -1
            kk = CShort(Val(ListaPtSez(k)))
            ' Index 0 and index UBound(VV) are both skipped, so the last VV entry never counts.
            If kk > 0 And kk < UBound(VV) Then
                If VV(kk).Y < kkmin Then kkmin = VV(kk).Y
            End If
        Next k
        SezioneCotornobagnatoYmin = kkmin


Fine:

    End Function


    Public Sub Genera_Sezione(ByRef VV() As Coord, ByRef SezXX() As Double, ByRef SezYY() As Double, ByRef SSIndici As String, ByRef Yminsez As Single)
        Dim i As Object
        Dim k As Short, kk As Short
        Dim nn As Short
        Dim ListaPtSez As Object
        Dim ColoreColonne, p1, Distacco As Object
        Dim pTot, Pendenza, AreaSez As Object

        ' '''''''''''''''''''''''''''''''''''''''''
        On Error Resume Next

        ReDim SezXX(0)
        ReDim SezYY(0)
        Yminsez = 1.0E+30
        If Len(SSIndici) = 0 Then Exit Sub


        ' Crea lista di indici dittta sezione
        '------------------------------------------------------
        ListaPtSez = Split(SSIndici, aq.gk(15000))

        ' Controlla gli indici della sezione
        '--------------------------------------
        i = UBound(ListaPtSez)
        If i = 0 Then Exit Sub
        If ListaPtSez(0) <= 0 Then Exit Sub
        If i > UBound(VV) Then Exit Sub

        Dim nnnPtFuoriDominio As Boolean
        For k = UBound(ListaPtSez) To 0 Step -1
            kk = CShort(Val(ListaPtSez(k)))
            ' Any index at or past UBound(VV) aborts the whole section, leaving both arrays with a
            ' single slot.
            If kk >= UBound(VV) Then nnnPtFuoriDominio = True
        Next k
        If nnnPtFuoriDominio = True Then GoTo Fine

        ' Calcola le coordinate della sezione
        ' -----------------------------------------------
        ReDim SezXX(i + 2)
        ReDim SezYY(i + 2)

        For k = UBound(ListaPtSez) To 0 Step -1
            kk = CShort(Val(ListaPtSez(k)))
            If kk > 0 And kk < UBound(VV) Then
                nn = nn + 1
                SezXX(nn) = VV(kk).x
                SezYY(nn) = VV(kk).Y
                If SezYY(nn) < Yminsez Then Yminsez = SezYY(nn)
            End If
        Next k
        ' The last listed index, stored first, is copied again after the final slot, so the
        ' outline ends where it began.
        kk = CShort(Val(ListaPtSez(UBound(ListaPtSez))))
        If kk > 0 And kk < UBound(VV) Then
            SezXX(nn + 1) = VV(kk).x
            SezYY(nn + 1) = VV(kk).Y
        End If

Fine:
    End Sub
End Module
