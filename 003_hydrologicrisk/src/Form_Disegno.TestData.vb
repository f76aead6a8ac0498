' Loads a fixed test basin into Bacino(1) for batch validation runs. It first reads a text file of
' coordinate records and sorts each record into a point list by its category. It then hard-codes
' general data, nine return periods, six closing sections (0–5) with geometry and peak flows,
' monthly station climate, land-cover shares and an annual water balance. Next it reads
' DatiPluviometrici and Legge_Pioggia from a binary database and matches their return periods, and
' those of every section, to the nine .tr values. SetupDTMExtents runs last, once all of this data
' is in place; file number 1 is reused for both files.
Partial Friend Class Form_Disegno
    Inherits System.Windows.Forms.Form

    Public Sub InitFile_Test()

        ' File che serviva a lanciare le simulazioni in batch per le prove programma per validarlo
        ' sui bacini Stralcio Chiani DRAINAGE e sul Rileccio

        Dim i
        ' Velocizza un po' se lo definisco prima il vettore se il file txt è molto grande
        ReDim Bacino(1).SezioniChiusura(0).QRazionale(0), Bacino(1).SezioniChiusura(0).Sezione.Qverifica(0)
        ' QRazionale ends with six slots, 0–5; only 1–5 are filled by the later peak-flow table.
        ReDim Preserve Bacino(1).SezioniChiusura(0).QRazionale(5)

        ' Devo leggere il file di testo che è un output del programma SUPER Chiani delle coordinate
        FileOpen(1, My.Application.Info.DirectoryPath & txtPATH_allegati_input_programma & TXT, Microsoft.VisualBasic.OpenMode.Input)

        ' IndCH is a Short starting at 0, so the first "P" point goes to Mcoord(1) and index 0 is
        ' never written.
        Dim IndCH As Short
        While Not EOF(1)
            Dim categoria As String
            Dim Ind As Object
            ' Ind2 and Ind3 are declared in the loop body without an initializer, so VB keeps
            ' their values between iterations and they work as running counters; on the first pass
            ' Nothing + 1 gives 1.
            Dim Ind2 As Object
            Dim Ind3 As Object
            Dim X As Object
            Dim Y As Object
            Dim Z As Object
            Dim Ind4 As Object

            'FileInput per categoria sezione
            Input(1, categoria)
            ' Every record has six fields in this order: category, Ind, X, Y, Z, Ind4. All six are
            ' read even when the category ignores Ind and Ind4, so the file stays aligned.
            Input(1, Ind)
            Input(1, X)
            Input(1, Y)
            Input(1, Z)
            Input(1, Ind4)
            With Bacino(1)
                ' Records with a category outside the four cases are read and dropped.
                Select Case categoria
                    Case "P"
                        IndCH = IndCH + 1
                        ReDim Preserve .Mcoord(IndCH)
                        .Mcoord(IndCH).x = CDbl(X)
                        .Mcoord(IndCH).Y = CDbl(Y)
                        .Mcoord(IndCH).z = CDbl(Z)

                    Case txtTipocoord_ORDINARIA
                        Ind3 = Ind3 + 1
                        ReDim Preserve .ACoord(Ind3)
                        .ACoord(Ind3).x = CDbl(X)
                        .ACoord(Ind3).Y = CDbl(Y)
                        .ACoord(Ind3).z = CDbl(Z)

                    Case "Q"
                        Ind2 = Ind2 + 1
                        ReDim Preserve .VQCoord(Ind2)
                        .VQCoord(Ind2).x = CDbl(X)
                        .VQCoord(Ind2).Y = CDbl(Y)
                        .VQCoord(Ind2).z = CDbl(Z)

                    ' ReDim Preserve sizes the branch array to Ind4 and the point array to Ind.
                    ' Records must therefore come in non-decreasing branch order, with rising
                    ' point indices inside a branch, or points already stored past the new bound
                    ' are cut off.
                    Case "AS"
                        ReDim Preserve .AsteSecondarieCoord(Ind4)
                        ReDim Preserve Bacino(1).AsteSecondarieCoord(Ind4).Mcoord(Ind)
                        .AsteSecondarieCoord(Ind4).Mcoord(Ind).x = CDbl(X)
                        .AsteSecondarieCoord(Ind4).Mcoord(Ind).Y = CDbl(Y)
                        .AsteSecondarieCoord(Ind4).Mcoord(Ind).z = CDbl(Z)

                End Select


            End With
        End While

        FileClose(1)


        With Bacino(1)
            With .DatiGen
                .DescrizioneLavoro = TL(50487, "")
                .NomeBacino = TL(50488, "")
            End With

            With .DatiGen

                .PorzionePermeabile = 50
                .Pioggia_Media_Annua = 850
                .Temperatura_Media_Annua = 11.5
                .Temperatura_Min_Max_Mensile = "7-16"

                .Permeabilita_Media_Terreni = 0.00001
                .Permeabilita_Media_Superf = 0.01

                .Giorni_Piovosi = 89
                .Pioggia_critica_24h = 85
                .Metodo_AltitudineMedia = 2
                .Metodo_TC = 1

                ' Ten slots, 0–9; index 0 is left unused, and UBound(.tr) = 9 drives the resizing
                ' at the end of the method.
                ReDim .tr(9)
                .tr(1).Valore = 5
                .tr(2).Valore = 10
                .tr(3).Valore = 20
                .tr(4).Valore = 30
                .tr(5).Valore = 50
                .tr(6).Valore = 100
                .tr(7).Valore = 200
                .tr(8).Valore = 500
                .tr(9).Valore = 1000
                ' Descrizione gets the slot number itself: tr(1) gets 1 while its Valore is 5.
                For i = 1 To 9
                    .tr(i).Descrizione = i
                Next
            End With

            With .SezioniChiusura(0)
                .Nome = TL(50488, "")
                ' This area is replaced by 4100000 in the loop over sections 0–2 below.
                .AreaBacino = 20000000
            End With

            '----------------------------------------
            '--------------------- 1 SEZIONE
            ReDim Preserve .SezioniChiusura(1)

            ' After these ReDims, section 1 has six QRazionale slots, fourteen coordinate slots (0
            ' unused by the loops) and one Qverifica slot. Sections 2–5 repeat the same pattern.
            ReDim Preserve Bacino(1).SezioniChiusura(1).QRazionale(0)
            ReDim Preserve Bacino(1).SezioniChiusura(1).Sezione.Coordinate(13)
            ReDim Preserve Bacino(1).SezioniChiusura(1).QRazionale(5)
            ReDim Bacino(1).SezioniChiusura(1).Sezione.Qverifica(0)

            With .SezioniChiusura(1)
                .Nome = TL(4210, "") & txtSEZIONE_RILECCIO

                .P1.x = 293
                .P1.Y = 95

                .P2.x = 339
                .P2.Y = 123

                .Pm.x = 314
                .Pm.Y = 107
                .Pm.z = 30
                .Pm.t = txtALTEZZA_Idraulica
                ' P1 and P2 take Pm.z = 30 here. The later loop sets Pm.z to 222 for sections 0–2
                ' but leaves P1.z and P2.z at 30.
                .P1.z = .Pm.z
                .P2.z = .Pm.z
                ' disegno una sezione
                Dim PX(13)
                Dim PY(13)
                PX(1) = 296.45 : PY(1) = 230.52
                PX(2) = 303.73 : PY(2) = 225.96
                PX(3) = 305.57 : PY(3) = 222.0
                PX(4) = 310.27 : PY(4) = 215.14
                PX(5) = 312.29 : PY(5) = 212.84
                PX(6) = 315.56 : PY(6) = 212.15
                PX(7) = 319.06 : PY(7) = 213.8
                PX(8) = 320.54 : PY(8) = 216.98
                PX(9) = 322.33 : PY(9) = 222.0
                PX(10) = 325 : PY(10) = 223.89
                PX(11) = 326.15 : PY(11) = 227.25
                PX(12) = 327.3 : PY(12) = 229.14
                PX(13) = 333.7 : PY(13) = 230.66
                For i = 1 To 13
                    ' The profile is moved so the first point sits at x = 5, and raised by 9.85:
                    ' point 1 becomes (5, 240.37) and point 13 becomes (333.7 − 296.45 + 5, 230.66
                    ' + 9.85) = (42.25, 240.51).
                    .Sezione.Coordinate(i).x = PX(i) - PX(1) + 5
                    .Sezione.Coordinate(i).Y = PY(i) + 9.85
                Next

                .Sezione.IndiciSezioneWet = txtLIST_SEZIONE_RILECCIO


            End With
            ' -------------------- 2 sezione

            ReDim Preserve .SezioniChiusura(2)
            ReDim Preserve .SezioniChiusura(2).QRazionale(0)
            ReDim Preserve Bacino(1).SezioniChiusura(2).Sezione.Coordinate(13)
            ReDim Preserve Bacino(1).SezioniChiusura(2).QRazionale(5)
            ReDim Bacino(1).SezioniChiusura(2).Sezione.Qverifica(0)

            With .SezioniChiusura(2)


                .Nome = TL(4210, "") & txtSEZIONE_stratiee_PICCOLO
                .P1.x = 256
                .P1.Y = 180

                .P2.x = 311
                .P2.Y = 197

                .Pm.x = 276
                .Pm.Y = 186
                .Pm.t = 4
                .Pm.z = 55
                .P1.z = .Pm.z
                .P2.z = .Pm.z

                ' Section 2 starts from section 1's profile and is then shifted by −60 in x and
                ' −50 in y, so point 1 goes to (−55, 190.37).
                CopyArrayNET(Bacino(1).SezioniChiusura(1).Sezione.Coordinate, .Sezione.Coordinate)
                For i = 1 To 13
                    .Sezione.Coordinate(i).x = .Sezione.Coordinate(i).x - 60
                    .Sezione.Coordinate(i).Y = .Sezione.Coordinate(i).Y - 50
                Next

                .Sezione.IndiciSezioneWet = txtLIST_SEZIONE_PICCOLO

            End With

            ' Only sections 0–2 exist at this point, so sections 3–5, added further down, get none
            ' of these areas, altitudes or peak flows.
            For i = 0 To 2
                With Bacino(1).SezioniChiusura(i)
                    .AreaBacino = 4100000
                    .AltitudinemediaBacino = 358
                    .Pm.z = 222 ' m.s.l.m.
                    .LunghezzaAstaPrincipale = 2200

                    ' The table lists return periods 1000 down to 80 in slots 1–5. The final loop
                    ' of the method rewrites these tr values to 5, 10, 20, 30, 50 but keeps the
                    ' QPiena values in the same slots.
                    .QRazionale(1).tr = 1000
                    .QRazionale(1).QPiena = 82.28
                    .QRazionale(2).tr = 500
                    .QRazionale(2).QPiena = 76.27
                    .QRazionale(3).tr = 200
                    .QRazionale(3).QPiena = 68.32
                    .QRazionale(4).tr = 100
                    .QRazionale(4).QPiena = 62.95
                    .QRazionale(5).tr = 80
                    .QRazionale(5).QPiena = 60.35

                End With
            Next

            ' ----------------------------------

            With .Coeficientedeflusso.StazionePluviometrica
                .Nome = TL(50489, "") + txtNome_Stazione_STRATIEF_ATESSA  ' Aprutino
                ' Slots 1–12 hold the months. The twelve rainfall values add up to 791 mm, which
                ' is set apart from Pioggia_Media_Annua (850).
                .Piovosita(1) = 81                                      'la piovosità in mm di 1 è Gennaio
                .Temp_Media(1) = 7.5
                .Temp_Massima(1) = 9.0
                .Temp_Minima(1) = 1

                .Piovosita(2) = 70
                .Temp_Media(2) = 7.0
                .Temp_Massima(2) = 10.0
                .Temp_Minima(2) = 2


                .Piovosita(3) = 60
                .Temp_Media(3) = 9
                .Temp_Massima(3) = 13
                .Temp_Minima(3) = 4

                .Piovosita(4) = 50
                .Temp_Media(4) = 13
                .Temp_Massima(4) = 17
                .Temp_Minima(4) = 7

                .Piovosita(5) = 60
                .Temp_Media(5) = 17
                .Temp_Massima(5) = 22
                .Temp_Minima(5) = 11

                .Piovosita(6) = 40
                .Temp_Media(6) = 21
                .Temp_Massima(6) = 25
                .Temp_Minima(6) = 14

                .Piovosita(7) = 30
                .Temp_Media(7) = 23
                .Temp_Massima(7) = 28
                .Temp_Minima(7) = 16

                .Piovosita(8) = 30
                .Temp_Media(8) = 23
                .Temp_Massima(8) = 28
                .Temp_Minima(8) = 17

                .Piovosita(9) = 80
                .Temp_Media(9) = 20
                .Temp_Massima(9) = 24
                .Temp_Minima(9) = 14

                .Piovosita(10) = 100
                .Temp_Media(10) = 15
                .Temp_Massima(10) = 20
                .Temp_Minima(10) = 10

                .Piovosita(11) = 90
                .Temp_Media(11) = 11
                .Temp_Massima(11) = 14
                .Temp_Minima(11) = 6

                .Piovosita(12) = 100
                .Temp_Media(12) = 8
                .Temp_Massima(12) = 10
                .Temp_Minima(12) = 2

            End With

            ' Each group adds up to 20: land use 2+1+11+6, permeability 4+6+7+2+1, and slope
            ' 6+5+8+1.
            With Bacino(1).Coeficientedeflusso.TipoAreeBacino
                .Coperte_bosco = 2
                .Superficie_Rocciosa_Senza_vegetazione = 1
                .ColtivazioniAgricole = 11
                .Pascolo = 6

                .Permeabilita_Moltobassa = 4
                .Permeabilita_bassa = 6
                .Permeabilita_mediocre = 7
                .Permeabilita_buona = 2
                .Permeabilita_elevata = 1

                .Acclivita_Maggiore_35 = 6
                .Acclivita_10_35 = 5
                .Acclivita_3p5_10 = 8
                .Acclivita_Minore_3p5 = 1

            End With

            With Bacino(1).BialancioAnnuale.AfflussiAnnui
                ' Inflows total 105,450,000. The outflow entries below add up to 1,382,000, with
                ' the storage change counted as −1000.
                .Precipitazioni = 87000000
                .ApportiBacini = 15000000
                .ImmissioniAntropiche = 2200000
                .Infiltrazioni_superficiali = 1100000
                .ApportiFalde = 150000
            End With

            With Bacino(1).BialancioAnnuale.DeflussiAnnui
                .Prelievi_Pozzi = 1100000
                .Deflussi_Altri_Bacini = 100000
                .Emergenze_Presenti = 130000
                .Ruscellamento_superficie = 50000
                .Deflussi_verso_falde = 3000
                .Variazione_Immagazzinamento = -1000
            End With

            '----------------------------------------------------------------
            '3 sezione UFJA
            '----------------------------------------------------------------
            ReDim Preserve .SezioniChiusura(3)
            ' Each new section is sized the same way as section 1, so the copy of section 1's
            ' profile below fits fourteen slots.
            ReDim Preserve Bacino(1).SezioniChiusura(3).QRazionale(0)
            ReDim Preserve Bacino(1).SezioniChiusura(3).Sezione.Coordinate(13)
            ReDim Preserve Bacino(1).SezioniChiusura(3).QRazionale(5)
            ReDim Bacino(1).SezioniChiusura(3).Sezione.Qverifica(0)

            With .SezioniChiusura(3)
                .Nome = TL(4210, "") & txtSEZIONE_stratiee_MEDIO
                .P1.x = 247
                .P1.Y = 236

                .P2.x = 301
                .P2.Y = 223

                .Pm.x = 274
                .Pm.Y = 230
                .Pm.t = 3
                .Pm.z = 55
                .P1.z = .Pm.z
                .P2.z = .Pm.z

                ' Sections 3, 4 and 5 reuse section 1's profile without any shift; only their P1,
                ' P2 and Pm differ.
                CopyArrayNET(Bacino(1).SezioniChiusura(1).Sezione.Coordinate, .Sezione.Coordinate)

            End With
            '----------------------------------------------------------------
            '4 sezione CAMPO 
            '----------------------------------------------------------------
            ReDim Preserve .SezioniChiusura(4)
            ReDim Preserve Bacino(1).SezioniChiusura(4).QRazionale(0)
            ReDim Preserve Bacino(1).SezioniChiusura(4).Sezione.Coordinate(13)
            ReDim Preserve Bacino(1).SezioniChiusura(4).QRazionale(5)
            ReDim Bacino(1).SezioniChiusura(4).Sezione.Qverifica(0)
            With .SezioniChiusura(4)
                .Nome = TL(4210, "") & txtSEZIONE_stratiee_GRANDE

                .P1.x = 260
                .P1.Y = 277

                .P2.x = 306
                .P2.Y = 270

                .Pm.x = 280
                .Pm.Y = 275
                .Pm.t = 2
                .Pm.z = 70
                .P1.z = .Pm.z
                .P2.z = .Pm.z

                CopyArrayNET(Bacino(1).SezioniChiusura(1).Sezione.Coordinate, .Sezione.Coordinate)

            End With
            '----------------------------------------------------------------
            '5 sezione Maiella
            '----------------------------------------------------------------
            ReDim Preserve .SezioniChiusura(5)
            ReDim Preserve Bacino(1).SezioniChiusura(5).QRazionale(0)
            ReDim Preserve Bacino(1).SezioniChiusura(5).Sezione.Coordinate(13)
            ReDim Preserve Bacino(1).SezioniChiusura(5).QRazionale(5)
            ReDim Bacino(1).SezioniChiusura(5).Sezione.Qverifica(0)
            With .SezioniChiusura(5)
                .Nome = TL(4210, "") & txtSEZIONE_stratiee_MAIELLA

                .P1.x = 263
                .P1.Y = 331

                .P2.x = 306
                .P2.Y = 330

                .Pm.x = 279
                .Pm.Y = 333
                .Pm.t = 1
                .Pm.z = 80
                .P1.z = .Pm.z
                .P2.z = .Pm.z

                CopyArrayNET(Bacino(1).SezioniChiusura(1).Sezione.Coordinate, .Sezione.Coordinate)
            End With

            Dim IndSez As Short
            ' UBound is 5 here, so sections 1–5 each get ten flood lines, and section 0 gets none.
            For i = 1 To UBound(Bacino(1).SezioniChiusura)
                With Bacino(1).SezioniChiusura(i)
                    For IndSez = 1 To 10
                        ReDim Preserve Bacino(1).SezioniChiusura(i).Sezione.Esondazione(IndSez)
                        ' Only x is randomised, by 10·Rnd() + IndSez·Rnd(); y stays at the
                        ' section's own value. For section 1 with IndSez = 10, P1.x falls in [293,
                        ' 313). Since Rnd is not reseeded here, the offsets depend on the
                        ' generator's state at call time.
                        .Sezione.Esondazione(IndSez).P1.x = .P1.x + 10 * Rnd() + IndSez * Rnd()
                        .Sezione.Esondazione(IndSez).P1.Y = .P1.Y
                        .Sezione.Esondazione(IndSez).P2.x = .P2.x + 10 * Rnd() + IndSez * Rnd()
                        .Sezione.Esondazione(IndSez).P2.Y = .P2.Y
                        With .Sezione.Esondazione(IndSez)
                            ' Each name ends with the section number i and the line number IndSez,
                            ' so the 50 names differ from each other.
                            .Name = TL(50490, "") & txtPARAMETRO_RETTANGOLO_num_formula_SCELTA_TRASFO & i & txtENTE_DEL_PICCOLO & IndSez
                        End With

                    Next


                End With

            Next

        End With

        ' Carica Legge_Pioggia


        FileOpen(1, ReadPath(txtRegistry_level_idrologic_DataBase), Microsoft.VisualBasic.OpenMode.Binary, Microsoft.VisualBasic.OpenAccess.Read)
        ' The database holds a Short count, then the DatiPluviometrici array, then another Short
        ' count, then the Legge_Pioggia array. FileGet fills an array to its current size, so each
        ' ReDim must come before its read; a wrong order would shift every later read.
        Dim Size As Short
        FileGet(1, Size)

        ReDim DatiPluviometrici(Size)
        FileGet(1, DatiPluviometrici)
        FileGet(1, Size)

        ReDim Legge_Pioggia(Size)
        FileGet(1, Legge_Pioggia)

        ' Called with no argument, FileClose closes every open file, not only number 1.
        FileClose()

        ' ---------------------

        Dim indTr As Object
        Dim i1 As Short, i2 As Short
        With Bacino(1).DatiGen
            ' indTr is 9, the upper bound of .tr set above.
            indTr = UBound(.tr)
            ' carica Legge_Pioggia
            ReDim Preserve Legge_Pioggia(CInt(indTr))
            For i1 = 1 To UBound(Legge_Pioggia)
                Legge_Pioggia(i1).TempoRitorno = .tr(i1).Valore
            Next

            For i1 = 0 To UBound(Bacino(1).SezioniChiusura)
                ' Every section, 0–5, now gets nine QRazionale slots. Sections 0–2 keep QPiena
                ' only in slots 1–5, and each tr from 1 to 9 is copied from .tr.
                ReDim Preserve Bacino(1).SezioniChiusura(i1).QRazionale(CInt(indTr))

                For i2 = 1 To UBound(Bacino(1).SezioniChiusura(i1).QRazionale)
                    Bacino(1).SezioniChiusura(i1).QRazionale(i2).tr = .tr(i2).Valore
                Next i2
            Next i1
        End With

        ' Runs last, once Bacino(1) holds every coordinate, section and flood line set above.
        SetupDTMExtents()

    End Sub

End Class
