' Builds the hydrological report inside a TX Text Control document held by a ClassPrintReport
' object. Stampa_ALL creates that object, keeps it and its text control in the module fields
' cStampa and txStampa, and optionally loads a header RTF. It then calls the section writers in a
' fixed order, most of them gated by a flag in Setup_Renamed.RTF_I or RTF_O. Most writers read the
' shared Bacino(1) data, and the rain and TCEV parts also read DatiPluviometrici, Legge_Pioggia
' and TcevNew. Each writer sets a column layout with Manage_TabTx and appends text through
' StampaF, bookmarks through InsertBookMark and grids through TxInserisciTabella. The report's
' index and tree are rebuilt only after the last section, and Stampa_legge_pioggia can also run
' alone from a form, where it replaces cStampa.
Imports Geostru.Translation
Imports Geostru.Report

Module Module_Report
    ''' <summary>
    ''' A rule of 110 hyphens, printed above and below the column headings and data blocks of the
    ''' plain-text tables.
    ''' </summary>
    Private Separatore As String = New String("-"c, 110)
    ''' <summary>
    ''' Text control of the report being built by Stampa_ALL. It is fetched from cStampa after the
    ''' form is shown and is passed to every section writer.
    ''' </summary>
    Private txStampa As TXTextControl.TextControl

    ''' <summary>
    ''' Report object shared by the whole module. Stampa_ALL creates a fresh one on each run, and
    ''' Stampa_legge_pioggia replaces it when called from its form, so whichever caller ran last
    ''' owns it.
    ''' </summary>
    Public cStampa As Geostru.Report.ClassPrintReport
    ''' <summary>
    ''' Writes the report in a fixed section order. A section is written only when its flag in RTF_I
    ''' or RTF_O equals 1, except for Stampa_Coordinate, which checks its own flags.
    ''' </summary>
    Public Sub Stampa_ALL()
        ' A new report object is created on every call, and the module fields then point at it for
        ' the rest of the run.
        cStampa = New Geostru.Report.ClassPrintReport

        cStampa.BarraSegnalibriVisibile = True
        cStampa.SelectedLanguage = ClassTranslate.Translate().CurrentLanguage
        ' The index is cleared before any section writer inserts a bookmark.
        cStampa.IndiceClear()
        cStampa.showForm(FormWindowState.Maximized)

        ' The text control is fetched only after showForm, and every later writer appends to this
        ' same control.
        txStampa = cStampa.getTxTextControl()
        ' ReadAndSelect lets the user select and copy the report text but not edit it.
        txStampa.EditMode = TXTextControl.EditMode.ReadAndSelect

        Dim fileIntestazione As String
        ' The header template is looked for in a settings folder next to the executable.
        fileIntestazione = My.Application.Info.DirectoryPath & "\settings\Intestazione.rtf"


        ' Without this file the report starts directly with the first section.
        If FileExists(fileIntestazione) Then
            ' Any failure while loading or printing the header is swallowed, so the rest of the
            ' report is still produced.
            Try

                cStampa.LoadDoc(fileIntestazione)
                StampaF(txStampa, "\settings\Intestazione.rtf", True, 0, 1)


            Catch ex As Exception
            End Try
        End If

        ' RTF_I(1) = 1 selects the general data. When MetodoPortataPiena is 1, the TCEV parameters
        ' of TcevNew(0) are printed right after it.
        If Setup_Renamed.RTF_I(1) = 1 Then 'Dati generali
            Stampa_Datigenerali(txStampa)
            If Bacino(1).DatiGen.MetodoPortataPiena = 1 Then Stampa_TCEV_NEW(txStampa, 0)
            ' DoEvents between sections lets the shown form repaint while the report grows.
            System.Windows.Forms.Application.DoEvents()
        End If
        If Setup_Renamed.RTF_I(2) = 1 Then 'Coefficiente di deflusso
            Stampa_Coefficiente_Deflusso(txStampa)
            System.Windows.Forms.Application.DoEvents()
        End If
        If Setup_Renamed.RTF_I(3) = 1 Then 'Bilancio Annuale
            Stampa_Bilancio_Annuale(txStampa)
            System.Windows.Forms.Application.DoEvents()
        End If
        If Setup_Renamed.RTF_I(4) = 1 Then 'Legge Pioggia
            Stampa_legge_pioggia(txStampa)
            System.Windows.Forms.Application.DoEvents()
        End If

        ' Coordinates are always attempted. Stampa_Coordinate returns early when there are no
        ' Mcoord points, and it checks RTF_I(5) to RTF_I(7) itself.
        Stampa_Coordinate(txStampa)
        System.Windows.Forms.Application.DoEvents()

        If Setup_Renamed.RTF_O(1) = 1 Then 'Idrografica
            Stampa_Idrografica(txStampa)
            System.Windows.Forms.Application.DoEvents()

        End If
        ' The discharge and verification sections need at least one closing section beyond index 0
        ' and at least one return period. Because And does not short-circuit, both UBound calls
        ' always run.
        If UBound(Bacino(1).SezioniChiusura) > 0 And UBound(Bacino(1).DatiGen.tr) > 0 Then 'Sezioni Chiusura
            If Setup_Renamed.RTF_O(2) = 1 Then 'Q Empirici
                Stampa_Q_Empirici(txStampa)
            End If
            ' Only one flood method is printed: 0 gives the rational-method tables, and any other
            ' value gives the TCEV tables.
            If Setup_Renamed.RTF_O(3) = 1 Then 'Portata di piena

                If Bacino(1).DatiGen.MetodoPortataPiena = 0 Then
                    Stampa_Q_Razionale(txStampa)
                    System.Windows.Forms.Application.DoEvents()
                Else
                    Stampa_Q_TCEV(txStampa)
                    System.Windows.Forms.Application.DoEvents()
                End If
            End If

            Dim str As String
10:         If UBound(Bacino(1).SezioniChiusura) > 0 And Setup_Renamed.RTF_O(4) = 1 Then 'Verifiche Idrauliche
                str = Utility.Lr(50376, "")
                StampaF(txStampa, str, True, 0, 3)
                InsertBookMark(txStampa, Replace(str, "", ""), 0)
                ' This loop starts at section 1, whereas the hydrographic and discharge writers
                ' also print section 0.
                For I As Integer = 1 To UBound(Bacino(1).SezioniChiusura)
                    ' An empty line separates consecutive section verifications.
                    StampaF(txStampa, "", False, 0, 1)
                    Stampa_Verifica_Sezione(txStampa, CShort(I))
                    System.Windows.Forms.Application.DoEvents()
                Next
            End If

        End If
        System.Windows.Forms.Application.DoEvents()
        StampaF(txStampa, "", False, 0, 1)
        ' The index and tree are rebuilt only after every section has been written.
        cStampa.StampaIndiceVeloce()
        cStampa.CaricaTV()


    End Sub
    ''' <summary>
    ''' Prints the general data as eleven labelled lines. Each line is built into
    ''' AltreInformazioni(1..11) first and then written in one loop; slots 0 and 12 stay unused.
    ''' </summary>
    Public Sub Stampa_Datigenerali(ByRef Tx As TXTextControl.TextControl)
        Dim I As Object
        Dim Formato As String = "#,##0.00"
        Dim AltreInformazioni(12) As Object
        Dim tabTx(3, 2) As Single


        ' Rows 1 to 3 of tabTx each hold a pair passed to Manage_TabTx (1/1, 12/2, 12.1/1), while
        ' row 0 and column 0 stay zero. The same three pairs recur in several writers below.
        tabTx(1, 1) = 1
        tabTx(1, 2) = 1
        tabTx(2, 1) = 12
        tabTx(2, 2) = 2
        tabTx(3, 1) = 12.1
        tabTx(3, 2) = 1


        ' The layout is set before any text of this section is written.
        Manage_TabTx(Tx, tabTx)

        Utility.Lr(50077, "")
        With Bacino(1).DatiGen
            AltreInformazioni(1) = Utility.Lr(50080, "") & ": " & .DescrizioneLavoro
            AltreInformazioni(2) = Utility.Lr(50081, "") & ": " & .NomeBacino
            ' UbicazioneBacino 0 prints the text for 50377; any other value prints the text for
            ' 50378.
            If .UbicazioneBacino = 0 Then
                AltreInformazioni(3) = Utility.Lr(50082, "") & ": " & Utility.Lr(50377, "")

            Else
                AltreInformazioni(3) = Utility.Lr(50082, "") & ": " & Utility.Lr(50378, "")
            End If
            AltreInformazioni(4) = Utility.Lr(50083, "") & ": " & VB6Replacer.Format(.PorzionePermeabile, Formato) & " %"
            '****************************** GIORNI PIOVOSI
            AltreInformazioni(5) = Utility.Lr(50084, "") & ": " & VB6Replacer.Format(.Giorni_Piovosi, Formato) & ": " & Utility.Lr(50542, "")
            AltreInformazioni(6) = Utility.Lr(50085, "") & ": " & VB6Replacer.Format(.Pioggia_Media_Annua, Formato) & " mm"
            AltreInformazioni(7) = Utility.Lr(50086, "") & ": " & VB6Replacer.Format(.Temperatura_Media_Annua, Formato) & " °C"
            AltreInformazioni(8) = Utility.Lr(50087, "") & ": " & .Temperatura_Min_Max_Mensile & " °C"
            AltreInformazioni(9) = Utility.Lr(50088, "") & ": " & VB6Replacer.Format(.Permeabilita_Media_Terreni, "#,##0.000") & " m/sec"
            AltreInformazioni(10) = Utility.Lr(50089, "") & ": " & VB6Replacer.Format(.Permeabilita_Media_Superf, "#,##0.000") & " m/sec"
            AltreInformazioni(11) = Utility.Lr(50090, "") & ": " & VB6Replacer.Format(.Pioggia_critica_24h, Formato) & " mm"


        End With
        StampaF(Tx, Utility.Lr(50079, ""), True, 0, 1)


        ' Each line gets a leading ": " on top of the label-value ": " already inside the entry.
        For I = 1 To 11
            StampaF(Tx, ": " & AltreInformazioni(I), False, 0, 1)
        Next
    End Sub

    ''' <summary>
    ''' Prints the runoff coefficient section: the station name, a monthly table, annual climate
    ''' values, three area breakdowns and the four partial coefficients.
    ''' </summary>
    Public Sub Stampa_Coefficiente_Deflusso(ByRef Tx As TXTextControl.TextControl)
        Dim i, j As Object
        Dim Fs(11) As Object
        ' Nothing is printed when CV, cp, CA and Cd are all zero. A single nonzero coefficient is
        ' enough for the whole section to appear.
        If Bacino(1).Coeficientedeflusso.CV = 0 And Bacino(1).Coeficientedeflusso.cp = 0 And Bacino(1).Coeficientedeflusso.CA = 0 And Bacino(1).Coeficientedeflusso.Cd = 0 Then Exit Sub

        ' Twelve column headings, one per month position, placed in row 1 of the monthly table.
        Dim intestazione(12) As String
        intestazione(1) = Utility.Lr(50379, "")
        intestazione(2) = Utility.Lr(50380, "")
        intestazione(3) = Utility.Lr(50381, "")
        intestazione(4) = Utility.Lr(50382, "")
        intestazione(5) = Utility.Lr(50383, "")
        intestazione(6) = Utility.Lr(50384, "")
        intestazione(7) = Utility.Lr(50385, "")
        intestazione(8) = Utility.Lr(50386, "")
        intestazione(9) = Utility.Lr(50387, "")
        intestazione(10) = Utility.Lr(50388, "")
        intestazione(11) = Utility.Lr(50389, "")
        intestazione(12) = Utility.Lr(50390, "")

        Dim tabTx(3, 2) As Single
        tabTx(1, 1) = 1
        tabTx(1, 2) = 1
        tabTx(2, 1) = 12
        tabTx(2, 2) = 2
        tabTx(3, 1) = 12.1
        tabTx(3, 2) = 1
        Manage_TabTx(Tx, tabTx)

        Fs(1) = Utility.Lr(50039, "")
        ' The bookmark is inserted before the heading text, using the same text.
        InsertBookMark(Tx, Fs(1), 0)
        StampaF(Tx, "" & Fs(1), True, 0, 3)

        Fs(1) = Utility.Lr(50131, "") & " " & Bacino(1).Coeficientedeflusso.StazionePluviometrica.Nome
        StampaF(Tx, "" & Fs(1), False, 0, 0)

        '*********************************** dati pioggia**************
        Dim x As Object = 0
        ' Counts the months whose Piovosita value is exactly zero.
        For i = 1 To 12
            If Bacino(1).Coeficientedeflusso.StazionePluviometrica.Piovosita(i) = 0 Then
                x = x + 1
            End If
        Next i

        ' The monthly table is printed only when fewer than 10 of the 12 months are zero. With 9
        ' zero months it is still printed; with 10 it is not.
        If x < 10 Then
            ' rs has rows 0..5 and columns 0..13. Row 1 holds the headings in columns 2..13, rows
            ' 2..5 hold Piovosita, Temp_Media, Temp_Massima and Temp_Minima, column 1 holds the
            ' row labels, and row 0 and column 0 stay empty.
            Dim rs(5, 13) As String
            For j = 2 To 13
                rs(1, j) = intestazione(j - 1)
            Next j
            For i = 2 To 13
                ' Column i shows month i - 1, so column 2 is month 1 and column 13 is month 12.
                ' The numbers are stored as strings in rs.
                rs(2, i) = Bacino(1).Coeficientedeflusso.StazionePluviometrica.Piovosita(i - 1)
                rs(3, i) = Bacino(1).Coeficientedeflusso.StazionePluviometrica.Temp_Media(i - 1)
                rs(4, i) = Bacino(1).Coeficientedeflusso.StazionePluviometrica.Temp_Massima(i - 1)
                rs(5, i) = Bacino(1).Coeficientedeflusso.StazionePluviometrica.Temp_Minima(i - 1)

            Next i
            rs(2, 1) = Utility.Lr(50329, "")
            rs(3, 1) = Utility.Lr(50330, "")
            rs(4, 1) = Utility.Lr(50331, "")
            rs(5, 1) = Utility.Lr(50332, "")

            ' The header color is reportHeaderColor converted to an OLE color value.
            TxInserisciTabella(Tx, rs, ColorTranslator.ToOle(reportHeaderColor), 1, 0, False)

        End If

        ' An empty line follows whether or not the monthly table was printed.
        StampaF(Tx, "", False, 0, 1)

        With Bacino(1).Coeficientedeflusso
            Fs(1) = Utility.Lr(50046, "") & " " & VB6Replacer.Format(.Afflussi_mensili_Piovosita, "#,##0.000") & " mm"
            Fs(2) = Utility.Lr(50047, "") & " " & VB6Replacer.Format(.Temperatura_Media_Annua, "#,##0.000") & " °C"
            Fs(3) = Utility.Lr(50048, "") & " " & VB6Replacer.Format(.Afflusso_mese_arido, "#,##0.000") & " mm"
            Fs(4) = Utility.Lr(50049, "") & " " & VB6Replacer.Format(.Temperatura_mese_arido, "#,##0.000") & " °C"
            Fs(5) = Utility.Lr(50050, "") & " " & VB6Replacer.Format(.IndiceAridita, "#,##0.000") & " "

            For j = 1 To 5
                StampaF(Tx, " " & Fs(j), False, 0, 1)
            Next

            ' Three groups follow from TipoAreeBacino. Each group is a heading passed with True,
            ' then its values: four land-cover values, five permeability classes and four slope
            ' classes.
            With Bacino(1).Coeficientedeflusso.TipoAreeBacino
                Fs(1) = Utility.Lr(50051, "")
                StampaF(Tx, "" & Fs(1), True, 0, 0)
                Fs(1) = Utility.Lr(50052, "") & " " & VB6Replacer.Format(.Coperte_bosco, "#,##0.000")
                Fs(2) = Utility.Lr(50053, "") & " " & VB6Replacer.Format(.Superficie_Rocciosa_Senza_vegetazione, "#,##0.000")
                Fs(3) = Utility.Lr(50054, "") & " " & VB6Replacer.Format(.ColtivazioniAgricole, "#,##0.000")
                Fs(4) = Utility.Lr(50055, "") & " " & VB6Replacer.Format(.Pascolo, "#,##0.000")
                For j = 1 To 4
                    StampaF(Tx, " " & Fs(j) & " ", False, 0, 1)
                Next

                Fs(1) = Utility.Lr(50056, "")
                StampaF(Tx, "" & Fs(1), True, 0, 0)
                Fs(1) = Utility.Lr(50057, "") & " " & VB6Replacer.Format(.Permeabilita_Moltobassa, "#,##0.000")
                Fs(2) = Utility.Lr(50058, "") & " " & VB6Replacer.Format(.Permeabilita_bassa, "#,##0.000")
                Fs(3) = Utility.Lr(50059, "") & " " & VB6Replacer.Format(.Permeabilita_mediocre, "#,##0.000")
                Fs(4) = Utility.Lr(50060, "") & " " & VB6Replacer.Format(.Permeabilita_buona, "#,##0.000")
                Fs(5) = Utility.Lr(50061, "") & " " & VB6Replacer.Format(.Permeabilita_elevata, "#,##0.000")

                For j = 1 To 5
                    StampaF(Tx, " " & Fs(j) & " ", False, 0, 1)
                Next
                Fs(1) = Utility.Lr(50062, "")
                StampaF(Tx, "" & Fs(1), True, 0, 0)

                Fs(1) = Utility.Lr(50063, "") & " " & VB6Replacer.Format(.Acclivita_Maggiore_35, "#,##0.000")
                Fs(2) = Utility.Lr(50064, "") & " " & VB6Replacer.Format(.Acclivita_10_35, "#,##0.000")
                Fs(3) = Utility.Lr(50065, "") & " " & VB6Replacer.Format(.Acclivita_3p5_10, "#,##0.000")
                Fs(4) = Utility.Lr(50066, "") & " " & VB6Replacer.Format(.Acclivita_Minore_3p5, "#,##0.000")
                For j = 1 To 4
                    StampaF(Tx, " " & Fs(j) & " ", False, 0, 1)
                Next

            End With
            With Bacino(1).Coeficientedeflusso
                Fs(1) = Utility.Lr(50067, "")
                StampaF(Tx, "" & Fs(1), True, 0, 0)
                Fs(1) = Utility.Lr(50069, "") & " " & VB6Replacer.Format(.CV, "0.00")
                Fs(2) = Utility.Lr(50070, "") & " " & VB6Replacer.Format(.cp, "0.00")
                Fs(3) = Utility.Lr(50071, "") & " " & VB6Replacer.Format(.CA, "0.00")
                Fs(4) = Utility.Lr(50072, "") & " " & VB6Replacer.Format(.Cd, "0.00")

                ' All four partial coefficients share one line, joined by commas and followed by
                ' the texts for 50132 and 50163.
                StampaF(Tx, " " & Fs(1) & "," & Fs(2) & "," & Fs(3) & "," & Fs(4) & " " & Utility.Lr(50132, "") & " (" & Utility.Lr(50163, ""), False, 0, 1)

            End With
        End With

    End Sub

    ''' <summary>
    ''' With daForm_LeggePioggia True, the routine writes into the caller's control instead of the
    ''' shared report. It wraps Tx in a new ClassPrintReport stored in cStampa and empties the
    ''' control first.
    ''' </summary>
    Public Sub Stampa_legge_pioggia(ByRef Tx As TXTextControl.TextControl, Optional ByVal daForm_LeggePioggia As Boolean = False)
        ' Only on this path is cStampa replaced; Stampa_ALL creates its own.
        If daForm_LeggePioggia = True Then cStampa = New ClassPrintReport(Tx)
        If daForm_LeggePioggia = True Then
            ' The control is emptied before the data check below, so a form call without rainfall
            ' data leaves it blank.
            Tx.SelectAll()
            Tx.Text = ""
        End If

        Dim FormatoNum As String = "#,##0.00"
        Dim j As Short
        Dim rtb As String
        Dim Intestazione(11) As Object

        ' Exits when DatiPluviometrici holds nothing beyond index 0.
        If UBound(DatiPluviometrici) = 0 Then Exit Sub
        StampaF(Tx, "", True, 0, 3)
        Dim tabTx(8, 2) As Single
        ' Eight pairs whose first values run 1, 3, 5 up to 15 in steps of 2, each with 2 as the
        ' second value.
        tabTx(1, 1) = 1
        tabTx(1, 2) = 2
        tabTx(2, 1) = 3
        tabTx(2, 2) = 2
        tabTx(3, 1) = 5
        tabTx(3, 2) = 2
        tabTx(4, 1) = 7
        tabTx(4, 2) = 2
        tabTx(5, 1) = 9
        tabTx(5, 2) = 2
        tabTx(6, 1) = 11
        tabTx(6, 2) = 2
        tabTx(7, 1) = 13
        tabTx(7, 2) = 2
        tabTx(8, 1) = 15
        tabTx(8, 2) = 2
        Manage_TabTx(Tx, tabTx)

        Intestazione(1) = Utility.Lr(50540, "")

        InsertBookMark(Tx, Replace(Intestazione(1), "", ""), 0)
        StampaF(Tx, Intestazione(1), True, 0, 3)

        Intestazione(1) = Utility.Lr(50541, "")
        StampaF(Tx, Intestazione(1), True, 0, 1)
        StampaF(Tx, Separatore & "", False, 0, 1)

        ' The column heading is the texts for 50499 and 50500 followed by the text for 50504 four
        ' times. The same heading is reused above the rain-law rows.
        Intestazione(1) = Utility.Lr(50499, "") & Utility.Lr(50500, "") & Utility.Lr(50504, "") & Utility.Lr(50504, "") & Utility.Lr(50504, "") & Utility.Lr(50504, "")
        StampaF(Tx, Intestazione(1), False, 0, 1)
        StampaF(Tx, Separatore & "", False, 0, 1)

        rtb = ""
        ' All years go into one string and one StampaF call. Each year contributes Anno, then
        ' P_Durata1H, 3H, 6H, 12H and 24H with two decimals.
        For j = 1 To UBound(DatiPluviometrici)
            rtb = rtb &
                                    DatiPluviometrici(j).Anno &
                                    VB6Replacer.Format(DatiPluviometrici(j).P_Durata1H, FormatoNum) &
                                    VB6Replacer.Format(DatiPluviometrici(j).P_Durata3H, FormatoNum) &
                                    VB6Replacer.Format(DatiPluviometrici(j).P_Durata6H, FormatoNum) &
                                    VB6Replacer.Format(DatiPluviometrici(j).P_Durata12H, FormatoNum) &
                                    VB6Replacer.Format(DatiPluviometrici(j).P_Durata24H, FormatoNum)
        Next

        StampaF(Tx, rtb, False, 0, 1)
        StampaF(Tx, Separatore & "", False, 0, 1)
        Intestazione(1) = ""
        StampaF(Tx, Intestazione(1), False, 0, 1)
        StampaF(Tx, Separatore & "", False, 0, 1)

        Intestazione(1) = Utility.Lr(50499, "") & Utility.Lr(50500, "") & Utility.Lr(50504, "") & Utility.Lr(50504, "") & Utility.Lr(50504, "") & Utility.Lr(50504, "")
        StampaF(Tx, Intestazione(1), False, 0, 1)
        StampaF(Tx, Separatore & "", False, 0, 1)

        Intestazione(1) = ""
        ' One entry per return period: TempoRitorno, the second column of Altezze rows 1 to 5,
        ' then the coefficients a and n.
        For j = 1 To UBound(Legge_Pioggia)
            Intestazione(1) = Intestazione(1) & Legge_Pioggia(j).TempoRitorno & VB6Replacer.Format(Legge_Pioggia(j).Altezze(1, 2), FormatoNum) & VB6Replacer.Format(Legge_Pioggia(j).Altezze(2, 2), FormatoNum) & VB6Replacer.Format(Legge_Pioggia(j).Altezze(3, 2), FormatoNum) & VB6Replacer.Format(Legge_Pioggia(j).Altezze(4, 2), FormatoNum) & VB6Replacer.Format(Legge_Pioggia(j).Altezze(5, 2), FormatoNum) & VB6Replacer.Format(Legge_Pioggia(j).a, FormatoNum) & VB6Replacer.Format(Legge_Pioggia(j).n, FormatoNum)
        Next

        StampaF(Tx, Intestazione(1), False, 0, 1)
        StampaF(Tx, Separatore & "", False, 0, 1)
    End Sub

    ''' <summary>
    ''' Prints up to three coordinate lists: the main Mcoord list, ACoord and each secondary
    ''' channel. Each point is written as its index, x, y and z with two decimals, then t.
    ''' </summary>
    Public Sub Stampa_Coordinate(ByRef Tx As TXTextControl.TextControl)
        Dim i As Short
        Dim rtb As String
        Dim Sezione As Short
        Dim intestazione(11) As Object

        ' With no Mcoord points beyond index 0 nothing is printed, not even ACoord or the
        ' secondary channels.
        If UBound(Bacino(1).Mcoord) = 0 Then Exit Sub
        Dim tabTx(5, 2) As Single
        ' Five pairs at 2, 5, 8, 11 and 14, all with 2 as the second value;
        ' Stampa_Verifica_Sezione uses the same layout.
        tabTx(1, 1) = 2
        tabTx(1, 2) = 2
        tabTx(2, 1) = 5
        tabTx(2, 2) = 2
        tabTx(3, 1) = 8
        tabTx(3, 2) = 2
        tabTx(4, 1) = 11
        tabTx(4, 2) = 2
        tabTx(5, 1) = 14
        tabTx(5, 2) = 2
        Manage_TabTx(Tx, tabTx)

        If Setup_Renamed.RTF_I(5) = 1 Then
            ' The heading takes the basin name from closing section 0.
            intestazione(1) = Utility.Lr(50539, "") & Bacino(1).SezioniChiusura(0).NomeBacino
            InsertBookMark(Tx, Replace(intestazione(1), "", ""), 0)
            StampaF(Tx, intestazione(1), True, 0, 1)
            StampaF(Tx, Separatore & "", False, 0, 1)

            intestazione(1) = Utility.Lr(30010, "") & Utility.Lr(50538, "")
            StampaF(Tx, intestazione(1), False, 0, 1)
            StampaF(Tx, Separatore & "", False, 0, 1)

            rtb = ""
            With Bacino(1)
                For i = 1 To UBound(.Mcoord)
                    rtb = rtb & i & VB6Replacer.Format(.Mcoord(i).x, "0.00") & VB6Replacer.Format(.Mcoord(i).Y, "0.00") & VB6Replacer.Format(.Mcoord(i).z, "0.00") & .Mcoord(i).t
                Next
            End With
            StampaF(Tx, rtb, False, 0, 1)
        End If
        ' ACoord is printed only when it has at least one point and RTF_I(6) = 1.
        If UBound(Bacino(1).ACoord) > 0 And Setup_Renamed.RTF_I(6) = 1 Then
            intestazione(1) = Utility.Lr(21010, "")
            StampaF(Tx, intestazione(1), True, 0, 1)
            StampaF(Tx, Separatore & "", False, 0, 1)
            intestazione(1) = Utility.Lr(30010, "") & Utility.Lr(50538, "")
            StampaF(Tx, intestazione(1), False, 0, 1)
            StampaF(Tx, Separatore & "", False, 0, 1)
            rtb = ""
            For i = 1 To UBound(Bacino(1).ACoord)
                With Bacino(1).ACoord(i)
                    rtb = rtb & i & VB6Replacer.Format(.x, "0.00") & VB6Replacer.Format(.Y, "0.00") & VB6Replacer.Format(.z, "0.00") & .t
                End With
            Next
            StampaF(Tx, rtb, False, 0, 1)
        End If
        ' Requires an upper bound of at least 2 for AsteSecondarieCoord. With bound 2, channels 1
        ' and 2 are both printed; with bound 1, none is.
        If UBound(Bacino(1).AsteSecondarieCoord) > 1 And Setup_Renamed.RTF_I(7) = 1 Then
            intestazione(1) = Utility.Lr(50537, "")
            StampaF(Tx, intestazione(1), True, 0, 3)
            For Sezione = 1 To UBound(Bacino(1).AsteSecondarieCoord)
                ' rtb restarts for each channel, so every channel's points print in their own
                ' block under their own heading.
                rtb = "" ' Asta secondaria
                intestazione(1) = Utility.Lr(50475, "") & Utility.Lr(30010, "") & Sezione
                StampaF(Tx, intestazione(1), True, 0, 1)
                StampaF(Tx, Separatore & "", False, 0, 1)
                intestazione(1) = Utility.Lr(30010, "") & Utility.Lr(50538, "")
                StampaF(Tx, intestazione(1), False, 0, 1)
                StampaF(Tx, Separatore & "", False, 0, 1)
                For i = 1 To UBound(Bacino(1).AsteSecondarieCoord(Sezione).Mcoord)
                    With Bacino(1).AsteSecondarieCoord(Sezione).Mcoord(i)
                        rtb = rtb & i & VB6Replacer.Format(.x, "0.00") & VB6Replacer.Format(.Y, "0.00") & VB6Replacer.Format(.z, "0.00") & .t
                    End With
                Next
                StampaF(Tx, rtb, False, 0, 1)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Prints the annual water balance: a basin summary, the inflow terms, the outflow terms and
    ''' their difference.
    ''' </summary>
    Public Sub Stampa_Bilancio_Annuale(ByRef Tx As TXTextControl.TextControl)
        Dim Formato As String
        Dim i As Object, differenza As Object
        Dim intestazione(11) As Object

        ' The difference is TotaleAfflussi minus TotaleDeflussi, and the section is skipped when
        ' it is zero. For example, 500 in and 500 out gives 0 and prints nothing, while 520
        ' against 500 prints a balance of 20.
        differenza = Bacino(1).BialancioAnnuale.AfflussiAnnui.TotaleAfflussi - Bacino(1).BialancioAnnuale.DeflussiAnnui.TotaleDeflussi
        If differenza = 0 Then Exit Sub

        Dim tabTx(3, 2) As Single
        tabTx(1, 1) = 1
        tabTx(1, 2) = 1
        tabTx(2, 1) = 12
        tabTx(2, 2) = 2
        tabTx(3, 1) = 12.1
        tabTx(3, 2) = 1
        Manage_TabTx(Tx, tabTx)

        intestazione(1) = Utility.Lr(50031, "")
        InsertBookMark(Tx, Replace(intestazione(1), "", ""), 0)
        StampaF(Tx, intestazione(1), True, 0, 3)

        ' Slots 0 and 5 are empty strings, so the loop below prints two lines holding only ": ".
        intestazione(0) = ""
        If Bacino(1).DatiGen.UbicazioneBacino = 0 Then
            intestazione(1) = Utility.Lr(50002, "") & ": " & Utility.Lr(50377, "")
        Else
            intestazione(1) = Utility.Lr(50002, "") & ": " & Utility.Lr(50378, "")
        End If
        ' The area is divided by 1,000,000 for the km² label: 25,000,000 prints as 25.
        intestazione(2) = Utility.Lr(50003, "") & ": " & VB6Replacer.Format(Bacino(1).BialancioAnnuale.AreaBacino / 1000000, "#,##0.00") & " km²"
        intestazione(3) = Utility.Lr(50004, "") & ": " & VB6Replacer.Format(Bacino(1).DatiGen.Pioggia_Media_Annua, "#,##0") & " mm"
        intestazione(4) = Utility.Lr(50005, "") & ": " & VB6Replacer.Format(Bacino(1).DatiGen.Temperatura_Media_Annua, "#,##0") & " °C"
        intestazione(5) = ""

        If Bacino(1).BialancioAnnuale.ETR_autore = 0.0# Then
            intestazione(6) = Utility.Lr(50328, "")
        Else
            intestazione(6) = Utility.Lr(50328, "")
        End If
        intestazione(7) = Utility.Lr(50019, "") & ": " & VB6Replacer.Format(Bacino(1).BialancioAnnuale.ETRmm, "#,##0") & " mm"
        ' Prints slots 0 to 7 in order, each prefixed with ": ".
        For i = 0 To 7
            StampaF(Tx, ": " & intestazione(i), False, 0, 1)
        Next

        StampaF(Tx, "", True, 0, 1)
        With Bacino(1).BialancioAnnuale.AfflussiAnnui
            intestazione(1) = Utility.Lr(50010, "") & ": " & VB6Replacer.Format(.Precipitazioni, Formato)
            intestazione(2) = Utility.Lr(50011, "") & ": " & VB6Replacer.Format(.ApportiBacini, Formato)
            intestazione(3) = Utility.Lr(50012, "") & ": " & VB6Replacer.Format(.ImmissioniAntropiche, Formato)
            intestazione(4) = Utility.Lr(50013, "") & ": " & VB6Replacer.Format(.Infiltrazioni_superficiali, Formato)
            intestazione(5) = Utility.Lr(50014, "") & ": " & VB6Replacer.Format(.ApportiFalde, Formato)
            intestazione(6) = Utility.Lr(50015, "") & ": " & VB6Replacer.Format(.TotaleAfflussi, Formato)
            StampaF(Tx, Utility.Lr(50017, ""), True, 0, 1)
            For i = 1 To 6
                StampaF(Tx, ": " & intestazione(i), False, 0, 1)
            Next
            StampaF(Tx, "", True, 0, 1)
        End With
        ' Slot 0 is reused here for Evapotraspirazione, giving eight outflow lines against six
        ' inflow lines.
        With Bacino(1).BialancioAnnuale.DeflussiAnnui
            intestazione(0) = Utility.Lr(50019, "") & ": " & VB6Replacer.Format(.Evapotraspirazione, Formato)
            intestazione(1) = Utility.Lr(50020, "") & ": " & VB6Replacer.Format(.Prelievi_Pozzi, Formato)
            intestazione(2) = Utility.Lr(50021, "") & ": " & VB6Replacer.Format(.Deflussi_Altri_Bacini, Formato)
            intestazione(3) = Utility.Lr(50022, "") & ": " & VB6Replacer.Format(.Emergenze_Presenti, Formato)
            intestazione(4) = Utility.Lr(50023, "") & ": " & VB6Replacer.Format(.Ruscellamento_superficie, Formato)
            intestazione(5) = Utility.Lr(50024, "") & ": " & VB6Replacer.Format(.Deflussi_verso_falde, Formato)
            intestazione(6) = Utility.Lr(50025, "") & ": " & VB6Replacer.Format(.Variazione_Immagazzinamento, Formato)
            intestazione(7) = Utility.Lr(50026, "") & ": " & VB6Replacer.Format(.TotaleDeflussi, Formato)
            StampaF(Tx, Utility.Lr(50018, ""), True, 0, 1)
            For i = 0 To 7
                StampaF(Tx, ": " & intestazione(i), False, 0, 1)
            Next
            StampaF(Tx, "", True, 0, 1)
        End With
        ' Recomputed from the same totals, so it equals the value tested at the top and is never
        ' zero here.
        differenza = Bacino(1).BialancioAnnuale.AfflussiAnnui.TotaleAfflussi - Bacino(1).BialancioAnnuale.DeflussiAnnui.TotaleDeflussi
        intestazione(1) = Utility.Lr(50027, "") & ": " & VB6Replacer.Format(differenza, Formato)
        StampaF(Tx, intestazione(1) & "", True, 0, 1)
    End Sub

    ''' <summary>
    ''' Prints the hydrographic parameters of every closing section, starting at index 0.
    ''' </summary>
    Public Sub Stampa_Idrografica(ByRef Tx As TXTextControl.TextControl)
        Dim I, Y As Short
        Dim x1 As String
        Dim intestazione(16) As Object
        Dim TabTX(3, 2) As Single
        TabTX(1, 1) = 1
        TabTX(1, 2) = 1
        TabTX(2, 1) = 12
        TabTX(2, 2) = 2
        TabTX(3, 1) = 12.1
        TabTX(3, 2) = 1
        Manage_TabTx(Tx, TabTX)
        x1 = Utility.Lr(50333, "")
        InsertBookMark(Tx, Replace(x1, "", ""), 0)
        StampaF(Tx, x1, True, 0, 3)

        For Y = 0 To UBound(Bacino(1).SezioniChiusura)
            ' Cleared for each section, so an entry it leaves unset prints no line.
            ReDim intestazione(16)
            With Bacino(1).SezioniChiusura(Y)
                intestazione(0) = Utility.Lr(50280, "") & Trim(.Nome)
                ' FattoreFormaBacino, DensitaDrenaggioBacino and MassimoOrdineBacino lines appear
                ' only when their value is nonzero.
                If .FattoreFormaBacino <> 0 Then intestazione(1) = Utility.Lr(50287, "") & .FattoreFormaBacino
                If .DensitaDrenaggioBacino <> 0 Then intestazione(2) = Utility.Lr(50288, "") & .DensitaDrenaggioBacino
                If .MassimoOrdineBacino <> 0 Then intestazione(3) = Utility.Lr(50289, "") & .MassimoOrdineBacino
                ' AreaBacino is divided by 1,000,000 and PerimetroBacino and
                ' LunghezzaAstaPrincipale by 1000 before formatting, e.g. 3,400,000 gives 3.4 km².
                intestazione(4) = Utility.Lr(50281, "") & VB6Replacer.Format(.AreaBacino / 1000000, "#,##0.0") & " km²"
                ' Centroid x and y are divided by 1000 and rounded to two decimals. Any point in
                ' each number becomes a comma, and the two numbers are joined by a point. For
                ' example, x 123456 and y 45678 give 123.46 and 45.68, printed as 123,46.45,68
                ' where the culture writes a decimal point.
                intestazione(5) = Utility.Lr(50282, "") & Replace(Math.Round(.BaricentroBacino.x / 1000, 2), ".", ",") & "." & Replace(Math.Round(.BaricentroBacino.Y / 1000, 2), ".", ",") & " m"
                intestazione(6) = Utility.Lr(50283, "") & VB6Replacer.Format(.PerimetroBacino / 1000, "#,##0.0") & " km"
                intestazione(7) = Utility.Lr(50334, "") & VB6Replacer.Format(.AltitudineMaxBacino, "#,##0.0") & " m"
                ' The text returned by Metodo_Altitudine is placed between the label and the mean
                ' altitude, just as Autore_TC is placed before Tc below.
                intestazione(8) = Utility.Lr(50118, "") & Metodo_Altitudine() & VB6Replacer.Format(.AltitudinemediaBacino, "#,##0.0") & " m"
                intestazione(9) = Utility.Lr(50335, "") & VB6Replacer.Format(.AltitudineMinBacino, "#,##0.0") & " m"
                intestazione(10) = Utility.Lr(50119, "") & VB6Replacer.Format(.PendenzaBacino, "#,##0.0") & " %"
                ' Slots 11 and 15 are set to empty strings, so the length test below skips them
                ' too.
                intestazione(11) = ""
                intestazione(12) = Utility.Lr(50336, "") & VB6Replacer.Format(.QuotaSezioneChiusura, "#,##0.0") & " m"
                intestazione(13) = Utility.Lr(50291, "") & VB6Replacer.Format(.LunghezzaAstaPrincipale / 1000, "#,##0.0") & " km"
                intestazione(14) = Utility.Lr(50122, "") & VB6Replacer.Format(.Pendenza_MediaFiume, "#,##0.0") & " %"
                intestazione(15) = ""
                intestazione(16) = Utility.Lr(50294, "") & Autore_TC() & VB6Replacer.Format(.Tc, "#,##0.0") & Utility.Lr(50344, "")
                StampaF(Tx, intestazione(0) & "", True, 0, 1)
                ' Slot 0 is printed first with True; slots 1 to 16 follow only when non-empty.
                For I = 1 To UBound(intestazione)
                    If Len(intestazione(I)) > 0 Then StampaF(Tx, intestazione(I) & "", False, 0, 1)
                Next
            End With
        Next

    End Sub

    ''' <summary>
    ''' Prints the empirical discharge table, one row per closing section from index 0: the name,
    ''' the area divided by 1,000,000, then AutoreNome, PortataS and Portata.
    ''' </summary>
    Public Sub Stampa_Q_Empirici(ByRef Tx As TXTextControl.TextControl)
        Dim Formato As String = "#,##0.000"
        Dim y As Short
        Dim RtbString As String
        Dim intestazione(5) As Object
        Dim tabTx(5, 2) As Single

        ' The first pair starts at 0.4 with second value 1, unlike the 2/2 of the coordinate
        ' layout; the other four pairs match it.
        tabTx(1, 1) = 0.4
        tabTx(1, 2) = 1
        tabTx(2, 1) = 5
        tabTx(2, 2) = 2
        tabTx(3, 1) = 8
        tabTx(3, 2) = 2
        tabTx(4, 1) = 11
        tabTx(4, 2) = 2
        tabTx(5, 1) = 14
        tabTx(5, 2) = 2

        Manage_TabTx(Tx, tabTx)
        intestazione(1) = Utility.Lr(50337, "")
        InsertBookMark(Tx, Replace(intestazione(1), "", ""), 0)
        StampaF(Tx, intestazione(1), True, 0, 3)
        StampaF(Tx, Separatore & "", False, 0, 1)
        intestazione(1) = Utility.Lr(50338, "") & Utility.Lr(50339, "") & Utility.Lr(50340, "")
        StampaF(Tx, intestazione(1), False, 0, 1)
        StampaF(Tx, Separatore & "", False, 0, 1)

        RtbString = ""
        With Bacino(1)
            ' All rows go into one string printed in a single StampaF call.
            For y = 0 To UBound(.SezioniChiusura)
                RtbString = RtbString & .SezioniChiusura(y).Nome & VB6Replacer.Format(.SezioniChiusura(y).AreaBacino / 1000000, Formato) & .SezioniChiusura(y).PortataUdometrici.AutoreNome & .SezioniChiusura(y).PortataUdometrici.PortataS & .SezioniChiusura(y).PortataUdometrici.Portata
            Next
        End With
        StampaF(Tx, RtbString, False, 0, 1)
        StampaF(Tx, Separatore & "", False, 0, 1)
    End Sub


    ''' <summary>
    ''' For each closing section from index 0, prints a summary line and then one row of TCEV flood
    ''' values per QRazionale entry.
    ''' </summary>
    Public Sub Stampa_Q_TCEV(ByRef Tx As TXTextControl.TextControl)

        Dim i, j As Short
        Dim Str1 As String
        Dim intestazione(11) As Object

        Dim tabtx(3, 2) As Single
        tabtx(1, 1) = 1
        tabtx(1, 2) = 2
        tabtx(2, 1) = 5
        tabtx(2, 2) = 2
        tabtx(3, 1) = 8
        tabtx(3, 2) = 2
        '===========================================================
        Manage_TabTx(Tx, tabtx)

        intestazione(1) = Utility.Lr(50341, "")
        InsertBookMark(Tx, Replace(intestazione(1), "", ""), 0)
        StampaF(Tx, intestazione(1), True, 0, 3)
        For i = 0 To UBound(Bacino(1).SezioniChiusura)
            With Bacino(1).SezioniChiusura(i)
                ' Maximum, mean and minimum altitude are joined into one string that goes into the
                ' summary line.
                Str1 = VB6Replacer.Format(.AltitudineMaxBacino, "#,0.0") & VB6Replacer.Format(.AltitudinemediaBacino, "#,0.0") & VB6Replacer.Format(.AltitudineMinBacino, "#,0.0")
                ' The summary line reads QRazionale(1) directly, so each section needs at least
                ' one entry there.
                intestazione(1) = .Nome & Utility.Lr(50342, "") & VB6Replacer.Format(.AreaBacino / 1000000, "#,0.0") & " km²" & Utility.Lr(50343, "") & VB6Replacer.Format(.Tc, "#,0.0") & Utility.Lr(50344, "") & Utility.Lr(50345, "") & Str1 & Utility.Lr(50346, "") & VB6Replacer.Format(.QRazionale(1).Qi_Tcev, "#,0.0")
                StampaF(Tx, intestazione(1), False, 0, 1)
                StampaF(Tx, Separatore & "", False, 0, 1)
                intestazione(1) = Utility.Lr(50347, "")
                StampaF(Tx, intestazione(1), False, 0, 1)
                StampaF(Tx, Separatore & "", False, 0, 1)
                intestazione(1) = ""
                ' Each row holds tr, XPT_Tcev and QPiena, for entries 1 upward.
                For j = 1 To UBound(.QRazionale)
                    intestazione(1) = intestazione(1) & .QRazionale(j).tr & VB6Replacer.Format(.QRazionale(j).XPT_Tcev, "#,0.0") & VB6Replacer.Format(.QRazionale(j).QPiena, "#,0.0")
                Next
                StampaF(Tx, intestazione(1), False, 0, 1)
                StampaF(Tx, Separatore & "", False, 0, 1)
            End With
        Next

    End Sub

    ''' <summary>
    ''' Same layout as Stampa_Q_TCEV, but the summary shows CoefDeflusso and the rows show Hcrit
    ''' instead of XPT_Tcev, all with two decimals.
    ''' </summary>
    Public Sub Stampa_Q_Razionale(ByRef Tx As TXTextControl.TextControl)
        Dim Formato As String
        Dim i, j As Short
        Dim intestazione(11) As Object
        Formato = "#,##0.00"

        Dim tabTx(3, 2) As Single
        tabTx(1, 1) = 1
        tabTx(1, 2) = 2
        tabTx(2, 1) = 5
        tabTx(2, 2) = 2
        tabTx(3, 1) = 8
        tabTx(3, 2) = 2
        Manage_TabTx(Tx, tabTx)


        intestazione(1) = Utility.Lr(50348, "")

        InsertBookMark(Tx, Replace(intestazione(1), "", ""), 0)
        StampaF(Tx, intestazione(1), True, 0, 3)

        ' Again runs over all closing sections including index 0, reading QRazionale from index 1.
        For i = 0 To UBound(Bacino(1).SezioniChiusura)
            With Bacino(1).SezioniChiusura(i)
                intestazione(1) = .Nome & Utility.Lr(50342, "") & VB6Replacer.Format(.AreaBacino / 1000000, Formato) & " km²" & Utility.Lr(50343, "") & VB6Replacer.Format(.Tc, Formato) & Utility.Lr(50344, "") & Utility.Lr(50349, "") & VB6Replacer.Format(.CoefDeflusso, Formato)
                StampaF(Tx, intestazione(1), False, 0, 1)
                StampaF(Tx, Separatore & "", False, 0, 1)

                intestazione(1) = Utility.Lr(50347, "")
                StampaF(Tx, intestazione(1), False, 0, 1)
                StampaF(Tx, Separatore & "", False, 0, 1)
                intestazione(1) = ""
                For j = 1 To UBound(.QRazionale)
                    intestazione(1) = intestazione(1) & .QRazionale(j).tr & VB6Replacer.Format(.QRazionale(j).Hcrit, Formato) & VB6Replacer.Format(.QRazionale(j).QPiena, Formato)
                Next

                StampaF(Tx, intestazione(1), False, 0, 1)
                StampaF(Tx, Separatore & "", False, 0, 1)
            End With
        Next

    End Sub


    ''' <summary>
    ''' Prints the uniform-flow verification of one closing section of Bacino(1): the wet outline
    ''' points, the section geometry, the flow values, then one row per verification discharge.
    ''' </summary>
    Public Sub Stampa_Verifica_Sezione_MU(ByRef Tx As TXTextControl.TextControl, SezCorrente As Short)
        Dim Formato As String
        Dim intestazione(11) As Object
        Dim BacC As Short = 1
        Dim i As Short
        Dim intestazione2 As String
        Dim j As Short
        Dim sXr, sYm, sQ, sTr, sVerifica, sXl, sAltezza As String
        With Bacino(BacC).SezioniChiusura(SezCorrente)

            intestazione(1) = Utility.Lr(50350, "")
            StampaF(Tx, intestazione(1), True, 0, 1)
            intestazione(1) = Utility.Lr(115, "")
            StampaF(Tx, Separatore & "", False, 0, 1)
            intestazione(1) = vbTab & Utility.Lr(30010, "")
            StampaF(Tx, intestazione(1), False, 0, 1)
            StampaF(Tx, Separatore & "", False, 0, 1)
            intestazione2 = ""
            '====================================================
            For j = 1 To UBound(.Sezione.CoordinateContornoWet)
                intestazione2 = intestazione2 & vbTab & j & vbTab & VB6Replacer.Format(.Sezione.CoordinateContornoWet(j).x, "#,##0.000") & vbTab & VB6Replacer.Format(.Sezione.CoordinateContornoWet(j).Y, "#,##0.000")
            Next
            '===============================================
            StampaF(Tx, intestazione2, False, 0, 1)
            StampaF(Tx, "", False, 0, 1)
            '**************************************
            Dim tabTx(3, 2) As Single

            tabTx(1, 1) = 1
            tabTx(1, 2) = 1
            tabTx(2, 1) = 8
            tabTx(2, 2) = 2
            tabTx(3, 1) = 8.1
            tabTx(3, 2) = 1
            ' ReDim without Preserve clears the array, so only the five entries set next can
            ' print.
            ReDim intestazione(5)
            Manage_TabTx(Tx, tabTx)

            intestazione(1) = Separatore
            intestazione(2) = vbTab & Utility.Lr(50251, "") & vbTab & VB6Replacer.Format(.Sezione.AreaSezione, Formato) & " m²"
            intestazione(3) = vbTab & Utility.Lr(50252, "") & vbTab & VB6Replacer.Format(.Sezione.ContornoBagnato, Formato) & " m"
            intestazione(4) = vbTab & Utility.Lr(50253, "") & vbTab & VB6Replacer.Format(.Sezione.RaggioIdraulico, Formato) & " m"
            intestazione(5) = Separatore
            For i = 1 To 5
                StampaF(Tx, intestazione(i) & "", False, 0, 1)
            Next

            ' Cleared again. Entries 9 and 10 stay Nothing when not set, and Len of Nothing is 0,
            ' so the loop below skips them.
            ReDim intestazione(11)
            StampaF(Tx, Utility.Lr(50351, ""), True, 0, 1)
            intestazione(1) = Separatore
            intestazione(2) = ""
            intestazione(3) = vbTab & Utility.Lr(50352, "") & VB6Replacer.Format(.Sezione.Ks, Formato)
            intestazione(4) = vbTab & Utility.Lr(50267, "") & VB6Replacer.Format(.Sezione.PendenzaAlveo, "#,##0.00e+00")
            intestazione(5) = vbTab & Utility.Lr(50353, "") & VB6Replacer.Format(.Sezione.MotoUniforme.Vm, Formato)
            intestazione(6) = vbTab & Utility.Lr(50354, "") & VB6Replacer.Format(.Sezione.MotoUniforme.Q, Formato)
            intestazione(7) = ""
            intestazione(8) = vbTab & Utility.Lr(50355, "") & VB6Replacer.Format(.Sezione.MotoUniforme.Energia, Formato) & " m"
            ' Critical depth and velocity print only when positive.
            If .Sezione.MotoUniforme.Ycrit > 0 Then intestazione(9) = vbTab & Utility.Lr(50356, "") & VB6Replacer.Format(.Sezione.MotoUniforme.Ycrit, Formato) & " m"
            If .Sezione.MotoUniforme.Vcrit > 0 Then intestazione(10) = vbTab & Utility.Lr(50357, "") & VB6Replacer.Format(.Sezione.MotoUniforme.Vcrit, Formato)
            intestazione(11) = Separatore
            '
            For i = 1 To UBound(intestazione)
                If Len(intestazione(i)) > 0 Then StampaF(Tx, intestazione(i) & "", False, 0, 1)
            Next

            ReDim tabTx(7, 2)
            ' Seven pairs (1, 4, 7, 9, 11.5, 13 and 15, each with second value 2) for the
            ' tab-separated verification rows.
            tabTx(1, 1) = 1
            tabTx(1, 2) = 2
            tabTx(2, 1) = 4
            tabTx(2, 2) = 2
            tabTx(3, 1) = 7
            tabTx(3, 2) = 2
            tabTx(4, 1) = 9
            tabTx(4, 2) = 2
            tabTx(5, 1) = 11.5
            tabTx(5, 2) = 2
            tabTx(6, 1) = 13
            tabTx(6, 2) = 2
            tabTx(7, 1) = 15
            tabTx(7, 2) = 2
            Manage_TabTx(Tx, tabTx)

            intestazione(1) = ""
            StampaF(Tx, intestazione(1), True, 0, 1)
            intestazione(1) = Utility.Lr(50358, "")
            StampaF(Tx, intestazione(1), False, 0, 1)

            StampaF(Tx, Separatore & "", False, 0, 1)
            intestazione(1) = vbTab & Utility.Lr(50164, "") & Utility.Lr(50775, "")
            StampaF(Tx, intestazione(1), False, 0, 1)
            StampaF(Tx, Separatore & "", False, 0, 1)

            intestazione2 = ""
            ' One tab-separated row per Qverifica entry: tr, QAssegnata, the verdict, xl, Xr, Ym
            ' and the height.
            For j = 1 To UBound(.Sezione.Qverifica)
                sTr = .Sezione.Qverifica(j).tr
                sQ = VB6Replacer.Format(.Sezione.Qverifica(j).QAssegnata, "#,##0.000")
                ' The verdict uses the text for 60033 when Verifica equals "Critical" and the text
                ' for 60034 for any other value.
                sVerifica = If(.Sezione.Qverifica(j).Verifica <> "Critical", Utility.Lr(60034, ""), Utility.Lr(60033, ""))
                sXl = VB6Replacer.Format(.Sezione.Qverifica(j).xl, "#,##0.000")
                sXr = VB6Replacer.Format(.Sezione.Qverifica(j).Xr, "#,##0.000")
                sYm = VB6Replacer.Format(.Sezione.Qverifica(j).Ym, "#,##0.000")
                ' The height is Ym above Box.Min.Y: Ym 102.35 with Box.Min.Y 100.00 gives 2.350.
                sAltezza = VB6Replacer.Format(.Sezione.Qverifica(j).Ym - .Sezione.Box.Min.Y, "#,##0.000")
                intestazione2 = intestazione2 & vbTab & sTr & vbTab & sQ & vbTab & sVerifica & vbTab & sXl & vbTab & sXr & vbTab & sYm & vbTab & sAltezza
            Next
            StampaF(Tx, intestazione2, False, 0, 1)

        End With
    End Sub
    ''' <summary>
    ''' Prints the verification of one closing section as a 16-column grid, with one row per return
    ''' period in Bacino(1).DatiGen.tr.
    ''' </summary>
    Public Sub Stampa_Verifica_Sezione_MP(ByRef Tx As TXTextControl.TextControl, SezCorrente As Short)
        Dim intestazione(11) As Object
        Dim BacC As Short = 1
        Dim rtb As String
        Dim i, Riga As Short
        Dim Fr, Icr As Single
        Dim tabTx(,) As String
        With Bacino(BacC).SezioniChiusura(SezCorrente)
            StampaF(Tx, Utility.Lr(50359, ""), True, 0, 1)
            StampaF(Tx, "", False, 0, 1)

            ' The section's lowest Box point and its PendenzaAlveo, in scientific format, are
            ' printed before the grid.
            rtb = vbTab & Utility.Lr(50360, "") & " =" & VB6Replacer.Format(.Sezione.Box.Min.Y, "#,##0.000")
            StampaF(Tx, rtb, False, 0, 1)
            rtb = vbTab & Utility.Lr(50361, "") & " " & VB6Replacer.Format(.Sezione.PendenzaAlveo, "#,##0.00e+00")
            StampaF(Tx, rtb, False, 0, 1)

            StampaF(Tx, "", False, 0, 1)
            '*************************************************
            Dim nTr As Short = UBound(Bacino(1).DatiGen.tr)
            ReDim tabTx(nTr + 1, 16)

            tabTx(1, 1) = Utility.Lr(50362, "") & Utility.Lr(50536, "")
            tabTx(1, 2) = Utility.Lr(50354, "")
            tabTx(1, 3) = Utility.Lr(50174, "")
            tabTx(1, 4) = Utility.Lr(50218, "")
            tabTx(1, 5) = Utility.Lr(50363, "")
            tabTx(1, 6) = Utility.Lr(50251, "")
            tabTx(1, 7) = Utility.Lr(50364, "")
            tabTx(1, 8) = Utility.Lr(50356, "")
            tabTx(1, 9) = Utility.Lr(50357, "")
            tabTx(1, 10) = Utility.Lr(50365, "")
            tabTx(1, 11) = Utility.Lr(50366, "")
            tabTx(1, 12) = Utility.Lr(50367, "")
            tabTx(1, 13) = Utility.Lr(50368, "")
            tabTx(1, 14) = Utility.Lr(50369, "")
            tabTx(1, 15) = Utility.Lr(50370, "")
            tabTx(1, 16) = Utility.Lr(50371, "")
            For i = 1 To nTr
                Riga = i + 1
                ' Tr
                tabTx(Riga, 1) = Bacino(1).DatiGen.tr(i).Valore
                ' Q
                tabTx(Riga, 2) = VB6Replacer.Format(.Sezione.Qverifica(i).QAssegnata, "#,##0.000")
                tabTx(Riga, 3) = VB6Replacer.Format(.Sezione.Qverifica(i).AltezzaMotoUniforme, "#,##0.000")
                tabTx(Riga, 4) = VB6Replacer.Format(.Sezione.Qverifica(i).Ym, "#,##0.000")
                tabTx(Riga, 5) = VB6Replacer.Format(.Sezione.Qverifica(i).h, "#,##0.000")
                tabTx(Riga, 6) = VB6Replacer.Format(.Sezione.Qverifica(i).Area, "#,##0.000")
                ' Icrit, Hcrit and Vcrit print only when positive; otherwise their cell is left
                ' empty.
                If .Sezione.Qverifica(i).Icrit > 0 Then
                    tabTx(Riga, 7) = VB6Replacer.Format(.Sezione.Qverifica(i).Icrit, "0.00e+00")
                Else
                    tabTx(Riga, 7) = ""
                End If

                If .Sezione.Qverifica(i).Hcrit > 0 Then
                    tabTx(Riga, 8) = VB6Replacer.Format(.Sezione.Qverifica(i).Hcrit, "0.00e+00")
                Else
                    tabTx(Riga, 8) = ""
                End If
                If .Sezione.Qverifica(i).Vcrit > 0 Then
                    tabTx(Riga, 9) = VB6Replacer.Format(.Sezione.Qverifica(i).Vcrit, "0.00e+00")
                Else
                    tabTx(Riga, 9) = ""
                End If
                ' Column 10 is QAssegnata divided by Area, e.g. 12 over 4 gives 3.000. A zero or
                ' negative Area prints 0 instead of dividing.
                If .Sezione.Qverifica(i).Area > 0 Then
                    Fr = .Sezione.Qverifica(i).QAssegnata / .Sezione.Qverifica(i).Area
                Else
                    Fr = 0
                End If
                tabTx(Riga, 10) = VB6Replacer.Format(Fr, "#,##0.000")

                '*******************

                tabTx(Riga, 11) = VB6Replacer.Format(.Sezione.Qverifica(i).Chezy, "#,##0.000")
                ' Column 12 is 1 + 6.3 / Chezy²: Chezy 45 gives 1 + 6.3 / 2025, about 1.003. A
                ' Chezy of zero or below prints 1.
                If .Sezione.Qverifica(i).Chezy > 0 Then
                    Icr = 1 + 6.3 / (.Sezione.Qverifica(i).Chezy ^ 2)
                Else
                    Icr = 1
                End If

                tabTx(Riga, 12) = VB6Replacer.Format(Icr, "#,##0.000")
                ' Energy loss
                tabTx(Riga, 13) = VB6Replacer.Format(.Sezione.Qverifica(i).j, "#0.0000e+00")
                tabTx(Riga, 14) = VB6Replacer.Format(.Sezione.Qverifica(i).e, "#,##0.000")

                ' TipoCorrente 1 to 4 selects the flow-type text, and the Froude value is appended
                ' only when it is positive.
                Select Case .Sezione.Qverifica(i).TipoCorrente
                    Case 1
                        rtb = Utility.Lr(50771, "")
                    Case 2
                        rtb = Utility.Lr(50772, "")
                    Case 3
                        rtb = Utility.Lr(50773, "")
                    Case 4
                        rtb = Utility.Lr(50774, "")
                End Select
                If .Sezione.Qverifica(i).Froude > 0 Then rtb = rtb & " = " & VB6Replacer.Format(.Sezione.Qverifica(i).Froude, "#,##0.000")
                tabTx(Riga, 15) = rtb
                ' Cleared so the bed-type cell starts empty.
                rtb = ""

                ' TipoAlveo 2, 1 and 3 map to the texts for 50534, 50535 and 50533.
                If .Sezione.Qverifica(i).TipoAlveo = 2 Then
                    rtb = Utility.Lr(50534, "")
                ElseIf .Sezione.Qverifica(i).TipoAlveo = 1 Then
                    rtb = Utility.Lr(50535, "")
                ElseIf .Sezione.Qverifica(i).TipoAlveo = 3 Then
                    rtb = Utility.Lr(50533, "")
                End If
                tabTx(Riga, 16) = rtb
            Next

            ' The whole grid is inserted in one call after every row is filled.
            TxInserisciTabella(Tx, tabTx, ColorTranslator.ToOle(reportHeaderColor), 1, 0, False)

        End With
    End Sub

    ''' <summary>
    ''' Prints one closing section's heading and cross-section points, then its hydraulic
    ''' verification by the method chosen in the general data.
    ''' </summary>
    Public Sub Stampa_Verifica_Sezione(ByRef Tx As TXTextControl.TextControl, SezCorrente As Short)
        Dim BacC, i As Short
        Dim rtb As String
        Dim intestazione(11) As Object

        ' A section without Coordinate points beyond index 0 prints nothing at all, not even its
        ' heading.
        If UBound(Bacino(1).SezioniChiusura(SezCorrente).Sezione.Coordinate) = 0 Then
            Exit Sub
        End If
        Dim tabTx(5, 2) As Single
        tabTx(1, 1) = 2
        tabTx(1, 2) = 2
        tabTx(2, 1) = 5
        tabTx(2, 2) = 2
        tabTx(3, 1) = 8
        tabTx(3, 2) = 2
        tabTx(4, 1) = 11
        tabTx(4, 2) = 2
        tabTx(5, 1) = 14
        tabTx(5, 2) = 2
        Manage_TabTx(Tx, tabTx)

        BacC = 1
        With Bacino(BacC).SezioniChiusura(SezCorrente)

            intestazione(1) = Utility.Lr(50244, "") & UCase(.Nome)
            ' Passes 1 as the last InsertBookMark argument, whereas the other section headings in
            ' this module pass 0.
            InsertBookMark(Tx, Replace(intestazione(1), "", ""), 1)
            StampaF(Tx, intestazione(1), True, 0, 3)
            intestazione(1) = Utility.Lr(50374, "")
            StampaF(Tx, intestazione(1), True, 0, 1)
            intestazione(1) = Utility.Lr(50375, "")
            StampaF(Tx, Separatore & "", False, 0, 1)
            intestazione(1) = Utility.Lr(30010, "")
            StampaF(Tx, intestazione(1), False, 0, 1) ' Coordinate Sezione
            StampaF(Tx, Separatore & "", False, 0, 1)

            rtb = ""
            ' Points are written as index, x and y with two decimals, all in one string.
            For i = 1 To UBound(.Sezione.Coordinate)
                rtb = rtb & i & VB6Replacer.Format(.Sezione.Coordinate(i).x, "0.00") & VB6Replacer.Format(.Sezione.Coordinate(i).Y, "0.00")
            Next
            StampaF(Tx, rtb, False, 0, 1)
            ReDim intestazione(11)


            ' Method 0 prints the uniform-flow verification and method 1 the grid form. Any other
            ' value stops after the coordinates.
            If Bacino(1).DatiGen.MetodoVerificaIdraulica = 0 Then
                Stampa_Verifica_Sezione_MU(Tx, SezCorrente)
            ElseIf Bacino(1).DatiGen.MetodoVerificaIdraulica = 1 Then
                Stampa_Verifica_Sezione_MP(Tx, SezCorrente)
            End If
        End With


    End Sub

    ''' <summary>
    ''' Prints the TCEV data of TcevNew(III): level, zone name, the Lambda and Teta parameters, and
    ''' the historical series as a table with its statistics. When the check below passes, it also
    ''' prints the function values per return period.
    ''' </summary>
    Public Sub Stampa_TCEV_NEW(ByRef Tx As TXTextControl.TextControl, ByRef III As Short)
        Dim rstr As String
        Dim num, i As Short
        Dim Matrice(,) As String
        Dim tabTx(3, 2) As Single
        tabTx(1, 1) = 1
        tabTx(1, 2) = 1
        tabTx(2, 1) = 12
        tabTx(2, 2) = 2
        tabTx(3, 1) = 12.1
        tabTx(3, 2) = 1
        Manage_TabTx(Tx, tabTx)


        rstr = ""
        StampaF(Tx, rstr, True, 0, 1)
        rstr = ""
        InsertBookMark(Tx, rstr, 0)
        StampaF(Tx, rstr, True, 0, 1)

        ' Labels in this routine are literal strings rather than Utility.Lr texts.
        rstr = "Livello " & TcevNew(III).Livello
        StampaF(Tx, rstr, False, 0, 1)
        StampaF(Tx, "", False, 0, 1)
        rstr = TcevNew(III).NomeZona
        StampaF(Tx, rstr, True, 0, 1)

        ' All parameters except Parametri_LambdaA are rounded to three decimals, so 0.12345 prints
        ' as 0.123. Parametri_ValoreMedio is added only when positive.
        rstr = "Lambda A     (event/year)     = " & TcevNew(III).Parametri_LambdaA
        rstr = rstr & "Teta  A                = " & Math.Round(TcevNew(III).Parametri_TetaA, 3)
        rstr = rstr & "Lambda1    (event/year)     = " & Math.Round(TcevNew(III).Parametri_Lambda1, 3)
        rstr = rstr & "Teta  1                = " & Math.Round(TcevNew(III).Parametri_Teta1, 3)
        rstr = rstr & "Lambda2    (event/year)     = " & Math.Round(TcevNew(III).Parametri_Lambda2, 3)
        rstr = rstr & "Teta  2                = " & Math.Round(TcevNew(III).Parametri_Teta2, 3)
        If TcevNew(III).Parametri_ValoreMedio > 0 Then rstr = rstr & " = " & Math.Round(TcevNew(III).Parametri_ValoreMedio, 3)
        StampaF(Tx, rstr, False, 0, 1)
        ' num is the upper bound of the series; when it is 0, nothing after the parameters is
        ' printed.
        num = UBound(TcevNew(III).SerieStorica.x)

        If num > 0 Then
            rstr = ""
            StampaF(Tx, rstr, True, 0, 1)
            StampaF(Tx, "", False, 0, 1)
            ' Matrice has num + 1 rows. Row 1 is the empty heading and row i holds counter i - 1
            ' and value x(i - 1), so 5 values fill rows 2 to 6.
            ReDim Matrice(num + 1, 2)
            Matrice(1, 1) = ""
            Matrice(1, 2) = ""
            For i = 2 To num + 1
                Matrice(i, 1) = i - 1
                Matrice(i, 2) = TcevNew(III).SerieStorica.x(i - 1)
            Next i
            TxInserisciTabella(Tx, Matrice, ColorTranslator.ToOle(reportHeaderColor), 1, 0, False)
            ' Series size, minimum, maximum, mean, standard deviation, coefficient of variation,
            ' iteration count and the approximation in scientific format all go on one line.
            rstr = "  "
            rstr = rstr & " = " & TcevNew(III).SerieStorica.DimensioneSerie
            rstr = rstr & " = " & Math.Round(TcevNew(III).SerieStorica.Minimo, 3)
            rstr = rstr & " = " & Math.Round(TcevNew(III).SerieStorica.Massimo, 3)
            rstr = rstr & " = " & Math.Round(TcevNew(III).SerieStorica.Media, 3)
            rstr = rstr & "Dev. Standard (Sst) = " & Math.Round(TcevNew(III).SerieStorica.DevStandard, 3)
            rstr = rstr & "Coef. Variazione (Cv) = " & Math.Round(TcevNew(III).SerieStorica.CoefVariazione, 3)
            rstr = rstr & " = " & Math.Round(TcevNew(III).NumeroItarazioni, 3)
            rstr = rstr & " E= " & VB6Replacer.Format(TcevNew(III).Approssimazione, "#0.00e+00")
            StampaF(Tx, rstr, False, 0, 1)
            ' The function-value table is added only when this test passes. Its rows follow
            ' DatiGen.tr, reading ValoreFunzione(1) to ValoreFunzione(n) for n return periods.
            If UBound(Bacino(1).DatiGen.tr) And TcevNew(III).ConvergenzaFunzione Then
                rstr = ""
                StampaF(Tx, rstr, True, 0, 1)
                StampaF(Tx, "", False, 0, 1)
                ' Three columns per row: tr, then v and v2 rounded to three decimals, below an
                ' empty heading row.
                ReDim Matrice(UBound(Bacino(1).DatiGen.tr) + 1, 3)
                Matrice(1, 1) = ""
                Matrice(1, 2) = ""
                Matrice(1, 3) = ""
                For i = 2 To UBound(Bacino(1).DatiGen.tr) + 1
                    Matrice(i, 1) = TcevNew(III).ValoreFunzione(i - 1).tr
                    Matrice(i, 2) = Math.Round(TcevNew(III).ValoreFunzione(i - 1).v, 3)
                    Matrice(i, 3) = Math.Round(TcevNew(III).ValoreFunzione(i - 1).v2, 3)
                Next i
                TxInserisciTabella(Tx, Matrice, ColorTranslator.ToOle(reportHeaderColor), 1, 0, False)
            End If
        End If
    End Sub
End Module
