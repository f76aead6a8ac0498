''' <summary>
''' Holds only compile-time constants: numeric identifiers for the menu bar, toolbars, combo boxes,
''' ribbon commands, language choices and status indicators, with no methods and no state. Most menu
''' groups use a round base value, with their items a few units or tens above it. Other commands in
''' the same groups sit in the 50000 and 60000 ranges, outside their group's block. A constant is
''' declared Short while its value fits in 32767 and Integer once it goes past that.
''' </summary>
Module Module_Definitions

#Region "Identificatori Menu's"
    ''' <summary>
    ''' The menu bar identifier sits just below the toolbar block, which starts at 110 and steps by
    ''' 5 up to 135.
    ''' </summary>
    Public Const IDS_MENUBAR As Short = 100
    Public Const ID_TOOLBARSTANDARD As Short = (110)
    Public Const ID_TOOLBARVERTICI As Short = (115)
    Public Const ID_TOOLBARCALCOLO As Short = (120)
    Public Const ID_TOOLBARIDRAULICA As Short = (125)
    Public Const ID_TOOLBARINPUT As Short = (130)
    Public Const ID_TOOLBARSTRUMENTI As Short = (135)

    ''' <summary>
    ''' ID_COMBO reuses 110, the value of ID_TOOLBARSTANDARD, so a check on the number alone cannot
    ''' tell the two apart.
    ''' </summary>
    Public Const ID_COMBO As Short = (110)
    ''' <summary>
    ''' Likewise 120 equals ID_TOOLBARCALCOLO.
    ''' </summary>
    Public Const ID_COMBOVERTICI As Short = (120)
    ''' <summary>
    ''' 567 lies outside both the toolbar and the combo sequences.
    ''' </summary>
    Public Const ID_COMBOFONTSIZE As Short = 567
#End Region

    ' Ribbon
    ' PULSANTI CON CONTROLLI ATTIVI 
    ' File
    Public Const ID_FILE As Short = (1000)
    ''' <summary>
    ''' File items step by 10 from the base 1000, with ID_FILE_IMPORTADATI fitted in at 1045 between
    ''' ID_FILE_SALVACONNOME (1040) and ID_FILE_ANTEPRIMASTAMPA (1080).
    ''' </summary>
    Public Const ID_FILE_NUOVO As Short = (1010)
    Public Const ID_FILE_APRI As Short = (1020)
    ''' <summary>
    ''' 60029 is above the Short maximum of 32767, so this entry is Integer while its neighbours are
    ''' Short; ID_INVERTI_PUNTI_ASTA_PRINCIPALE takes the next value, 60030.
    ''' </summary>
    Public Const ID_FILE_APRICARTPRINC As Integer = (60029)
    Public Const ID_FILE_SALVA As Short = (1030)
    Public Const ID_FILE_SALVACONNOME As Short = (1040)
    Public Const ID_FILE_IMPORTADATI As Short = 1045
    ''' <summary>
    ''' 50630 also exceeds the Short range, so it is Integer as well.
    ''' </summary>
    Public Const ID_FILE_IMPORTAFILEAUTOCAD As Integer = (50630)
    Public Const ID_FILE_ANTEPRIMASTAMPA As Short = (1080)
    Public Const ID_FILE_RECENTI As Short = 1090
    ''' <summary>
    ''' The four slots read as 109 followed by the slot digit four times, so slot 1 gives 1091111;
    ''' values this large need Integer.
    ''' </summary>
    Public Const ID_FILE_RECENTI1 As Integer = (1091111)
    Public Const ID_FILE_RECENTI2 As Integer = (1092222)
    Public Const ID_FILE_RECENTI3 As Integer = (1093333)
    Public Const ID_FILE_RECENTI4 As Integer = (1094444)
    ''' <summary>
    ''' 1100 closes the File block, and the next group starts at 2000.
    ''' </summary>
    Public Const ID_FILE_ESCI As Short = (1100)

    ' Modifica
    Public Const ID_MODIFICA As Short = (2000)
    ''' <summary>
    ''' Modifica items use 2003 and 2006, then steps of 10. ID_MODIFICA_INCOLLA (2020) and
    ''' ID_MODIFICA_TAGLIA (2050) to 2070 are declared further down, after ID_RECENTE, and do not
    ''' clash with these.
    ''' </summary>
    Public Const ID_MODIFICA_ANNULLA As Short = (2003)
    Public Const ID_MODIFICA_RIPETI As Short = (2006)
    Public Const ID_MODIFICA_COPIA As Short = (2010)
    Public Const ID_MODIFICA_CANCELLABITMAP As Short = (2040)

    ' Visualizza 
    Public Const ID_VISUALIZZA As Short = (3000)
    ''' <summary>
    ''' Visualizza items step by 10 from 3000. The ZOOM_PIU/ZOOM_MENO pair takes 3034 and 3036,
    ''' between ID_VISUALIZZA_ZOOM_TUTTO (3030) and ID_VISUALIZZA_ZOOM_FINESTRA (3040).
    ''' </summary>
    Public Const ID_VISUALIZZA_RIDISEGNA As Short = (3010)
    Public Const ID_VISUALIZZA_ZOOM As Short = (3020)
    Public Const ID_VISUALIZZA_ZOOM_TUTTO As Short = (3030)
    Public Const ID_VISUALIZZA_ZOOM_PIU As Short = (3034)
    Public Const ID_VISUALIZZA_ZOOM_MENO As Short = (3036)
    Public Const ID_VISUALIZZA_ZOOM_FINESTRA As Short = (3040)
    Public Const ID_VISUALIZZA_ZOOM_DINAMICO As Short = (3050)
    Public Const ID_VISUALIZZA_ZOOM_PRECEDENTE As Short = (3060)
    Public Const ID_VISUALIZZA_SPOSTA As Short = (3070)
    ''' <summary>
    ''' 50641 is outside the 3000 block and beyond the Short range, hence Integer.
    ''' </summary>
    Public Const ID_VISUALIZZA_SOLORETEIDROGRAFICA As Integer = (50641)

    ' Dati
    Public Const ID_DATI As Short = 4000
    ''' <summary>
    ''' ID_DATI_INPUTNUMERICO jumps from 4010 to 4100, after which each entry is 10 above the
    ''' previous one, up to 4220.
    ''' </summary>
    Public Const ID_DATI_DATIGENERALI As Short = 4010
    Public Const ID_DATI_INPUTNUMERICO As Short = 4100
    Public Const ID_DATI_IMPORTARASTER As Short = 4110
    Public Const ID_DATI_CALIBRARASTER As Short = 4120
    Public Const ID_DATI_SELEZIONAVERTICIBACINO As Short = 4130
    Public Const ID_DATI_INSERISCIVERTICE As Short = 4140
    Public Const ID_DATI_MODIFICAVERTICE As Short = 4150
    Public Const ID_DATI_CANCELLAVERTICE As Short = 4160
    Public Const ID_DATI_TAGLIA As Short = 4170
    Public Const ID_DATI_AGGIUNTAVERTICIQUOTATI As Short = 4180
    Public Const ID_DATI_MODIFICAVERTICIQUOTATI As Short = 4190
    Public Const ID_DATI_CANCELLAVERTICIQUOTATI As Short = 4200
    Public Const ID_DATI_SEZIONECHIUSURA As Short = 4210
    Public Const ID_DATI_CANCELLASEZIONECHIUSURA As Short = 4220
    ''' <summary>
    ''' These three Integer entries (50780, 50124, 50639) belong to Dati by name only, since their
    ''' values lie far from the 4000 block and are not in its order.
    ''' </summary>
    Public Const ID_DATI_SEZIONICHIUSURAASSEGNASCABREZZA As Integer = (50780)
    Public Const ID_DATI_GENERAZIONEAUTOMATICA_SEZIONICHIUSURA As Integer = (50124)
    Public Const ID_DATI_SEZIONECHIUSURA_MODIFICA As Integer = (50639)

    ' Strumenti
    Public Const ID_STRUMENTI As Short = (8000)
    ''' <summary>
    ''' Strumenti items run 8005, 8010, 8020, then 8021, one above ID_STRUMENTI_INSERISCITESTO.
    ''' </summary>
    Public Const ID_STRUMENTI_SELEZIONA As Short = (8005)
    Public Const ID_STRUMENTI_DISTANZA As Short = (8010)
    Public Const ID_STRUMENTI_INSERISCITESTO As Short = (8020)
    Public Const ID_STRUMENTI_INVERSIONESOTTOBACINI As Short = (8021)
    ''' <summary>
    ''' 50525, 50647 and 50654 exceed the Short range, so these three are Integer.
    ''' </summary>
    Public Const ID_STRUMENTI_SCALA As Integer = (50525)
    Public Const ID_STRUMENTI_INVERTINUMERAZIONEASTA As Integer = (50647)
    Public Const ID_STRUMENTI_INVERTINUMERAZIONEBACINO As Integer = (50654)

    ' Calcolo
    Public Const ID_CALCOLO As Short = (5000)
    ''' <summary>
    ''' Calcolo items start at 5200 rather than just above the 5000 base, then step by 10 up to
    ''' 5330.
    ''' </summary>
    Public Const ID_CALCOLO_ANALISIIDROGRAFICA As Short = (5200)
    Public Const ID_CALCOLO_COEFFICIENTEDEFLUSSI As Short = (5210)
    Public Const ID_CALCOLO_BILANCIOIDROGEOLOGICO As Short = (5220)
    Public Const ID_CALCOLO_LEGGEPIOGGIA As Short = (5230)
    Public Const ID_CALCOLO_TRIANGOLAZIONE As Short = (5240)
    Public Const ID_CALCOLO_OPZIONICALCOLO As Short = (5250)
    Public Const ID_CALCOLO_PORTATAMASSIMAEMPIRICO As Short = (5260)
    Public Const ID_CALCOLO_PORTATAMASSIMAANALITICO As Short = (5270)
    Public Const ID_CALCOLO_IDROGRAMMAPIENA As Short = (5280)
    Public Const ID_CALCOLO_VERIFICAMOTOUNIFORME As Short = (5290)
    Public Const ID_CALCOLO_VERIFICAMOTOPERMANENTE As Short = (5300)
    Public Const ID_CALCOLO_MAPPAESONDAZIONE As Short = (5310)
    Public Const ID_CALCOLO_VISTASEZIONEALVEO As Short = (5320)
    Public Const ID_CALCOLO_BLOCCADATI As Short = (5330)
    ''' <summary>
    ''' The Integer entries from here to the end of the group lie in the 50000 and 60000 ranges
    ''' instead of the 5000 block.
    ''' </summary>
    Public Const ID_CALCOLO_VISUALIZZA_SOTTOBACINI As Integer = (50114)
    Public Const ID_CALCOLO_PORTATA_TCEV As Integer = (50636)
    ''' <summary>
    ''' ORDINA_SEZIONI and RICALCOLA_QUOTA_SEZIONI take the consecutive values 50776 and 50777.
    ''' </summary>
    Public Const ID_CALCOLO_ORDINA_SEZIONI As Integer = (50776)
    Public Const ID_INVERTI_PUNTI_ASTA_PRINCIPALE As Integer = (60030)
    Public Const ID_CALCOLO_RICALCOLA_QUOTA_SEZIONI As Integer = (50777)

    ' Esporta
    Public Const ID_ESPORTA As Integer = (50781) 'Menu Principale Esporta
    ''' <summary>
    ''' The Esporta sub-items stay Short in the 20000 block even though their parent ID_ESPORTA is
    ''' the Integer 50781.
    ''' </summary>
    Public Const ID_ESPORTA_RTF As Short = (20010)
    Public Const ID_ESPORTA_DXF As Short = (20020)
    Public Const ID_ESPORTA_BITMAP As Short = (20030)

    ' Preferenze
    Public Const ID_PREFERENZE As Short = 6000
    Public Const ID_PREFERENZE_OPZIONIELABORATITESTO As Short = (6040)
    Public Const ID_PREFERENZE_OPZIONIGRAFICA As Short = (6050)
    ''' <summary>
    ''' 30041 and 30042 still fit in Short, and numerically they follow ID_Z (30040).
    ''' </summary>
    Public Const ID_PREFERENZE_ESCLUSIONEPUNTI As Short = (30041)
    Public Const ID_PREFERENZE_LANGUAGE As Short = 30042

    ''' <summary>
    ''' The style values 1000, 1001, 1003 and 1004 skip 1002 and overlap the File block: 1000 equals
    ''' ID_FILE.
    ''' </summary>
    Public Const ID_PREFERENZE_Style_Toolbar1 As Short = 1000
    Public Const ID_PREFERENZE_Style_Toolbar2 As Short = 1001
    Public Const ID_PREFERENZE_Style_Toolbar3 As Short = 1003
    Public Const ID_PREFERENZE_Style_Toolbar4 As Short = 1004

    ' Help
    Public Const ID_HELP As Short = 7000
    ''' <summary>
    ''' Help items step by 10 from 7000.
    ''' </summary>
    Public Const ID_HELP_HELP As Short = 7010
    Public Const ID_HELP_REGISTRAZIONE As Short = 7020
    Public Const ID_HELP_INFO As Short = 7030
    ''' <summary>
    ''' The remaining Help entries are Integer because 50001 to 50657 exceed the Short range.
    ''' </summary>
    Public Const ID_HELP_DORMETOONLINE As Integer = (50001)
    Public Const ID_HELP_FAQ As Integer = (50637)
    Public Const ID_HELP_TICKET As Integer = (50657)
    Public Const ID_HELP_AGGIORNAMENTI As Integer = (50656)


    ' LE ALTRE APP
    Public Const ID_RECENTE As Integer = (99999)
    ''' <summary>
    ''' 20040 continues the 20010 to 20030 sequence of the Esporta items.
    ''' </summary>
    Public Const ID_NRASTESECONDARIE As Short = (20040)
    ''' <summary>
    ''' The ID_VERTICI identifiers step by 10 from 21000 to 21030.
    ''' </summary>
    Public Const ID_VERTICIBACINO As Short = (21000)
    Public Const ID_VERTICIASTAPRINCIPALE As Short = (21010)
    Public Const ID_VERTICIASTASECONDARIA1 As Short = (21020)
    Public Const ID_VERTICIASTASECONDARIA2 As Short = (21030)
    ''' <summary>
    ''' ID_TIPO through ID_Z step by 10 from 30000 to 30040, just below
    ''' ID_PREFERENZE_ESCLUSIONEPUNTI (30041).
    ''' </summary>
    Public Const ID_TIPO As Short = (30000)
    Public Const ID_NUMERO As Short = (30010)
    Public Const ID_X As Short = (30020)
    Public Const ID_Y As Short = (30030)
    Public Const ID_Z As Short = (30040)
    ''' <summary>
    ''' The four language identifiers are the consecutive values 640 to 643.
    ''' </summary>
    Public Const ID_LANGUAGE_ENGLISH As Short = (640)
    Public Const ID_LANGUAGE_SPANISH As Short = (641)
    Public Const ID_LANGUAGE_JAPANESE As Short = (642)
    Public Const ID_LANGUAGE_ITALIAN As Short = (643)
    ''' <summary>
    ''' The indicator values 59137 to 59139 are consecutive and exceed Short, so they are Integer.
    ''' </summary>
    Public Const ID_INDICATOR_CAPS As Integer = 59137
    Public Const ID_INDICATOR_NUM As Integer = 59138
    Public Const ID_INDICATOR_SCRL As Integer = 59139
    ''' <summary>
    ''' 10020 lies apart from both the 1000 File block and the 20000 Esporta block.
    ''' </summary>
    Public Const ID_FILE_STAMPA As Short = (10020)
    Public Const ID_MODIFICA_TAGLIA As Short = (2050)
    Public Const ID_MODIFICA_INCOLLA As Short = (2020)
    Public Const ID_MODIFICA_TROVA As Short = (2060)
    Public Const ID_MODIFICA_SELEZIONATUTTO As Short = (2070)
    ''' <summary>
    ''' Formato has base 8500, with items every 10 up to 8610; the colour entries continue that step
    ''' after ID_FORMATO_FONTCOLOR (8570).
    ''' </summary>
    Public Const ID_FORMATO As Short = (8500)
    Public Const ID_FORMATO_GRASSETTO As Short = (8510)
    Public Const ID_FORMATO_CORSIVO As Short = (8520)
    Public Const ID_FORMATO_SOTTOLINEATO As Short = (8530)
    Public Const ID_FORMATO_ALLINEATOSINISTRA As Short = (8540)
    Public Const ID_FORMATO_ALLINEATOCENTRO As Short = (8550)
    Public Const ID_FORMATO_ALLINEATODESTRA As Short = (8560)
    Public Const ID_FORMATO_FONTCOLOR As Short = (8570)
    Public Const ID_FORMATO_FONTCOLOR_BLACK As Short = (8580)
    Public Const ID_FORMATO_FONTCOLOR_BLUE As Short = (8590)
    Public Const ID_FORMATO_FONTCOLOR_GREEN As Short = (8600)
    Public Const ID_FORMATO_FONTCOLOR_RED As Short = (8610)
    ''' <summary>
    ''' Tabella has base 8800, with items 8810 to 8850, between the Formato block and 9000.
    ''' </summary>
    Public Const ID_TABELLA As Short = (8800)
    Public Const ID_TABELLA_INSERISCI As Short = (8810)
    Public Const ID_TABELLA_INSERISCIRIGA As Short = (8820)
    Public Const ID_TABELLA_INSERISCICOLONNA As Short = (8830)
    Public Const ID_TABELLA_SELEZIONA As Short = (8840)
    Public Const ID_TABELLA_CANCELLA As Short = (8850)
    ''' <summary>
    ''' The 9010 to 9120 run steps by 10 and has no base constant.
    ''' </summary>
    Public Const ID_TOLLERANZACURSORE As Short = (9010)
    Public Const ID_CARTIGLIO As Short = (9020)
    Public Const ID_ZOOMESTENSIONE As Short = (9030)
    Public Const ID_TITOLO As Short = (9040)
    Public Const ID_DIMENSIONETESTI As Short = (9050)
    Public Const ID_RIFERIMENTI As Short = (9060)
    Public Const ID_VISTAQUOTAFONDOALVEO As Short = (9070)
    Public Const ID_TRASLASEZIONE As Short = (9080)
    Public Const ID_DISTANZA As Short = (9090)
    Public Const ID_INSERISCIPUNTI As Short = (9100)
    Public Const ID_MODIFICAPUNTI As Short = (9110)
    Public Const ID_CANCELLAPUNTI As Short = (9120)

End Module
