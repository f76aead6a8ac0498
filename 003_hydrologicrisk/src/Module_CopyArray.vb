''' <summary>
''' Deep-copies arrays of the hydrologic data structures, with one CopyArrayNET overload per element
''' type, so the copy shares no nested arrays with the source. Each overload resizes the destination
''' to the source's bounds and fills it element by element. Nested structures go through the private
''' Copy helpers, and nested arrays call back into the matching overload. A SezioneChiusura copy
''' therefore descends through its section, coordinate arrays, hydrograph and flood waves. Both
''' arrays are passed ByRef because the ReDim must replace the caller's destination variable.
''' </summary>
Friend Module Module_CopyArray

    Public Sub CopyArrayNET(ByRef a() As SezioneChiusura, ByRef b() As SezioneChiusura)
        ' ReDim without Preserve discards whatever b held and gives it the same upper bound as a.
        ' For a with 3 elements UBound is 2, so b gets indexes 0 to 2, while an empty a (UBound
        ' -1) yields an empty b. The source must be an existing array, because both UBound and
        ' a.Length need one.
        ReDim b(UBound(a))
        For i As Integer = 0 To a.Length - 1
            b(i).Nome = a(i).Nome
            CopyCoord(a(i).P1, b(i).P1)
            CopyCoord(a(i).P2, b(i).P2)
            CopyCoord(a(i).Pm, b(i).Pm)
            b(i).Tc = a(i).Tc
            CopyDatiSezione(a(i).Sezione, b(i).Sezione)
            CopyIdrogrammaStruct(a(i).Idrogramma, b(i).Idrogramma)

            b(i).NomeBacino = a(i).NomeBacino
            ' Nested arrays are re-created through the overloads rather than assigned, so later
            ' edits to the copy leave the source untouched. Like a itself, each of these nested
            ' source arrays must already exist.
            CopyArrayNET(a(i).CoordinateBacino, b(i).CoordinateBacino)
            CopyArrayNET(a(i).CoordinateAsta, b(i).CoordinateAsta)
            b(i).PerimetroBacino = a(i).PerimetroBacino
            b(i).Pendenza_MediaFiume = a(i).Pendenza_MediaFiume
            b(i).AltitudineMaxBacino = a(i).AltitudineMaxBacino
            b(i).AltitudineMinBacino = a(i).AltitudineMinBacino
            b(i).AltitudinemediaBacino = a(i).AltitudinemediaBacino
            b(i).AltitudinemediaFiume = a(i).AltitudinemediaFiume
            b(i).AreaBacino = a(i).AreaBacino
            b(i).FattoreFormaBacino = a(i).FattoreFormaBacino
            b(i).DensitaDrenaggioBacino = a(i).DensitaDrenaggioBacino
            b(i).MassimoOrdineBacino = a(i).MassimoOrdineBacino
            b(i).RapportoBiforcazione = a(i).RapportoBiforcazione
            b(i).LarghezzaBacinoMax = a(i).LarghezzaBacinoMax
            b(i).LunghezzaAstaPrincipale = a(i).LunghezzaAstaPrincipale
            CopyCoord(a(i).BaricentroBacino, b(i).BaricentroBacino)
            b(i).QuotaSezioneChiusura = a(i).QuotaSezioneChiusura
            b(i).PendenzaBacino = a(i).PendenzaBacino
            CopyPortataCinematici(a(i).PortataCinematici, b(i).PortataCinematici)
            CopyPortataUdometriciStruct(a(i).PortataUdometrici, b(i).PortataUdometrici)
            CopyArrayNET(a(i).QRazionale, b(i).QRazionale)
            b(i).CoefDeflusso = a(i).CoefDeflusso
            b(i).AutoreHcrit = a(i).AutoreHcrit
            b(i).AutoreTc = a(i).AutoreTc
            b(i).Hcrit = a(i).Hcrit
            b(i).PortataVerifica = a(i).PortataVerifica
            b(i).Generazioneautomaticabacino = a(i).Generazioneautomaticabacino
            b(i).DurataEventoPiovoso = a(i).DurataEventoPiovoso
            b(i).Pers2 = a(i).Pers2
            b(i).Pers3 = a(i).Pers3
            b(i).Pers4 = a(i).Pers4
            b(i).Pers5 = a(i).Pers5
            b(i).Pers6 = a(i).Pers6
            b(i).Pers7 = a(i).Pers7

        Next
    End Sub
    Public Sub CopyArrayNET(ByRef a() As VerificaIdraulica, ByRef b() As VerificaIdraulica)

        ReDim b(UBound(a))
        ' a.Length - 1 equals UBound(a) for these zero-based arrays, so the loop writes every
        ' index of the freshly sized b exactly once.
        For i As Integer = 0 To a.Length - 1
            b(i).Hcrit = a(i).Hcrit
            b(i).h = a(i).h
            b(i).QPiena = a(i).QPiena
            b(i).QAssegnata = a(i).QAssegnata
            b(i).QCalcolata = a(i).QCalcolata
            b(i).Verifica = a(i).Verifica
            b(i).tr = a(i).tr
            b(i).xl = a(i).xl
            b(i).Xr = a(i).Xr
            b(i).Ym = a(i).Ym
            b(i).Color = a(i).Color
            b(i).j = a(i).j
            b(i).e = a(i).e
            b(i).Icrit = a(i).Icrit
            b(i).TipoCorrente = a(i).TipoCorrente
            b(i).TipoAlveo = a(i).TipoAlveo
            b(i).Area = a(i).Area
            b(i).Chezy = a(i).Chezy
            b(i).XPT_Tcev = a(i).XPT_Tcev
            b(i).Qi_Tcev = a(i).Qi_Tcev
            b(i).AltezzaMotoUniforme = a(i).AltezzaMotoUniforme
            b(i).Froude = a(i).Froude
            b(i).Vcrit = a(i).Vcrit
            b(i).Pers11 = a(i).Pers11
            b(i).Pers12 = a(i).Pers12
            ' Pers14 goes through the overload matching its element type, which gives the copy its
            ' own array.
            CopyArrayNET(a(i).Pers14, b(i).Pers14)
        Next

    End Sub
    Public Sub CopyArrayNET(ByRef a() As VerificaEsondazione, ByRef b() As VerificaEsondazione)

        ReDim b(UBound(a))
        For i As Integer = 0 To a.Length - 1
            CopyCoord(a(i).P1, b(i).P1)
            CopyCoord(a(i).Pm, b(i).Pm)
            CopyCoord(a(i).P2, b(i).P2)

            b(i).Name = a(i).Name
            b(i).Qverifica = a(i).Qverifica
            b(i).tr = a(i).tr
        Next

    End Sub

    ''' <summary>
    ''' Only the two series t and Q of each flood wave are copied, and they go through
    ''' VB6Replacer.CopyArray rather than through CopyArrayNET.
    ''' </summary>
    Public Sub CopyArrayNET(ByRef a() As OndaPiena, ByRef b() As OndaPiena)
        ReDim b(UBound(a))
        For i As Integer = 0 To a.Length - 1
            VB6Replacer.CopyArray(a(i).t, b(i).t)
            VB6Replacer.CopyArray(a(i).Q, b(i).Q)
        Next
    End Sub
    Public Sub CopyArrayNET(ByRef a() As Coord, ByRef b() As Coord)
        ReDim b(UBound(a))
        For i As Integer = 0 To a.Length - 1
            CopyCoord(a(i), b(i))
        Next
    End Sub
    Public Sub CopyArrayNET(ByRef a() As Integer, ByRef b() As Integer)
        ReDim b(UBound(a))
        For i As Integer = 0 To a.Length - 1
            b(i) = a(i)
        Next
    End Sub
    Public Sub CopyArrayNET(ByRef a() As Double, ByRef b() As Double)
        ReDim b(UBound(a))
        For i As Integer = 0 To a.Length - 1
            b(i) = a(i)
        Next
    End Sub
    ''' <summary>
    ''' The Integer, Double and Single overloads copy element by element. They are the leaves where
    ''' the recursion through nested arrays ends.
    ''' </summary>
    Public Sub CopyArrayNET(ByRef a() As Single, ByRef b() As Single)
        ReDim b(UBound(a))
        For i As Integer = 0 To a.Length - 1
            b(i) = a(i)
        Next
    End Sub

    ''' <summary>
    ''' Copies the four components x, Y, z and t. Every copy that holds single points, box corners
    ''' or coordinate arrays uses it.
    ''' </summary>
    Private Sub CopyCoord(ByRef a As Coord, ByRef b As Coord)
        b.x = a.x
        b.Y = a.Y
        b.z = a.z
        b.t = a.t
    End Sub
    ''' <summary>
    ''' Scalar fields are copied by assignment. Coordinate, CoordinateContornoWet, Qverifica and
    ''' Esondazione go through the array overloads, and Box and MotoUniforme go through the struct
    ''' helpers, so none of those nested arrays is shared with the source.
    ''' </summary>
    Private Sub CopyDatiSezione(ByRef a As DatiSezione, ByRef b As DatiSezione)
        b.Name = a.Name
        CopyArrayNET(a.Coordinate, b.Coordinate)
        CopyArrayNET(a.CoordinateContornoWet, b.CoordinateContornoWet)
        CopyBoxStruct(a.Box, b.Box)
        b.IndiciSezioneWet = a.IndiciSezioneWet
        b.CartiglioView = a.CartiglioView
        b.Titolo = a.Titolo
        b.TitoloView = a.TitoloView
        b.DimTesti = a.DimTesti
        b.DescrizioneAlveo = a.DescrizioneAlveo
        b.NomeAutore = a.NomeAutore
        b.Ks = a.Ks
        CopyArrayNET(a.Qverifica, b.Qverifica)
        b.PendenzaAlveo = a.PendenzaAlveo
        b.AreaSezione = a.AreaSezione
        b.ContornoBagnato = a.ContornoBagnato
        b.RaggioIdraulico = a.RaggioIdraulico
        b.AltezzaAcqua = a.AltezzaAcqua
        b.Coriolis = a.Coriolis
        b.AreaEsondata = a.AreaEsondata
        CopyArrayNET(a.Esondazione, b.Esondazione)
        CopyMotoUniforme(a.MotoUniforme, b.MotoUniforme)
    End Sub
    Private Sub CopyBoxStruct(ByRef a As Box_Struct, ByRef b As Box_Struct)
        CopyCoord(a.Min, b.Min)
        CopyCoord(a.Max, b.Max)
    End Sub
    Private Sub CopyMotoUniforme(ByRef a As MotoUniforme, ByRef b As MotoUniforme)
        b.Vm = a.Vm
        b.Ycrit = a.Ycrit
        b.Vcrit = a.Vcrit
        b.Energia = a.Energia
        b.Icrit = a.Icrit
        b.Q = a.Q
    End Sub
    Private Sub CopyIdrogrammaStruct(ByRef a As Idrogramma_Struct, ByRef b As Idrogramma_Struct)
        b.tr = a.tr
        b.IndexTr = a.IndexTr
        b.PassoCalcolo = a.PassoCalcolo
        b.TempoMax = a.TempoMax
        b.MetodoCalcoloParametri = a.MetodoCalcoloParametri
        ' OndaPiena_Renamed goes through CopyArrayNET, so the copied hydrograph gets its own outer
        ' array as well as its own per-wave series.
        CopyArrayNET(a.OndaPiena_Renamed, b.OndaPiena_Renamed)
        b.P1 = a.P1
        b.P2 = a.P2
        b.n = a.n
        b.K = a.K

    End Sub
    Private Sub CopyPortataCinematici(ByRef a As PortataCinematici, ByRef b As PortataCinematici)
        b.AutoreQpiena = a.AutoreQpiena
        b.AutoreTc = a.AutoreTc
        b.IndiceMetodoPortaVerifica = a.IndiceMetodoPortaVerifica
        b.QPiena = a.QPiena
    End Sub
    Private Sub CopyPortataUdometriciStruct(ByRef a As PortataUdometrici_Struct, ByRef b As PortataUdometrici_Struct)
        b.AutoreNome = a.AutoreNome
        b.AutoreIndice = a.AutoreIndice
        b.PortataS = a.PortataS
        b.Portata = a.Portata
    End Sub

End Module
