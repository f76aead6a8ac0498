' Lets the user pick a DXF, TXT or CSV file, reads its points into three lists, copies them into
' the 1-based coordinate arrays of Bacino(1), then sets the drawing extents and scale steps and
' redraws Form_Disegno. The file name box drives the whole form: its text sets nomeFile, and its
' extension sets the Estensione property, which enables the matching option group and chooses the
' reader in Lettura. B_Ok_Click calls Lettura first and copies data only when it returns True. The
' readers append to the lists that Lettura has just cleared. A custom TXT/CSV layout is used only
' while TB_Regex is white, the color TB_Regex_TextChanged gives a valid layout.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class Form_ImportaDati
#Region " Dichiarazioni variabili "
    ''' <summary>
    ''' Identifica quale estensione di file è stata inserita nel text box del nome file
    ''' </summary>
    Private Enum Estensioni
        DXF
        TXT_CSV
        ''' <summary>
        ''' NESSUNA covers an empty box and any other extension; it enables both option groups, but
        ''' Lettura refuses to read with it.
        ''' </summary>
        NESSUNA
    End Enum
#End Region

#Region " Variabili private "
    ''' <summary>
    ''' Starts as NESSUNA and is changed only through Estensione, so the group boxes follow it.
    ''' </summary>
    Private _estensione As Estensioni = Estensioni.NESSUNA
#End Region

#Region " Proprietà private "
    ''' <summary>
    ''' Tipo di estensione 
    ''' </summary>
    Private Property Estensione() As Estensioni
        Get
            Return _estensione
        End Get

        Set(ByVal value As Estensioni)
            _estensione = value

            ' With NESSUNA both groups stay enabled; a recognised extension disables the other
            ' reader's group.
            GB_TxtCsv.Enabled = _estensione = Estensioni.TXT_CSV OrElse _estensione = Estensioni.NESSUNA

            GB_Dxf.Enabled = _estensione = Estensioni.DXF OrElse _estensione = Estensioni.NESSUNA

        End Set
    End Property
#End Region

    ''' <summary>
    ''' Outline vertices, copied into Bacino(1).Mcoord: DXF polyline points, or TXT/CSV rows whose
    ''' description is none of the recognised labels.
    ''' </summary>
    Private verticiBacino As New List(Of Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint)
    ''' <summary>
    ''' Free points, copied into Bacino(1).VQCoord: DXF POINT entities, or TXT/CSV rows described
    ''' NULL or SOLO_PUNTO, or every row when the layout has no description column.
    ''' </summary>
    Private verticiInterni As New List(Of Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint)
    ''' <summary>
    ''' Channel vertices for Bacino(1).ACoord, filled only by CaricaPuntiTXTCSV, which writes this
    ''' field directly; rows for the main and the secondary channel both land here.
    ''' </summary>
    Private verticiAstaPrincipale As New List(Of Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint)

    ''' <summary>
    ''' Path of the file to read, kept in step with TB_NomeFile by its TextChanged handler.
    ''' </summary>
    Dim nomeFile As String = ""

    Private Sub B_Apri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Apri.Click
        ' Clearing the box first means a cancelled dialog leaves no file and Estensione NESSUNA,
        ' so OK then reports the missing format.
        ResetGui()

        Using dialog As New OpenFileDialog
            With dialog
                .Filter = "File DXF (*.dxf)|*.dxf|File di testo (*.txt)|*.txt|File CSV (*.csv)|*.csv"
                .FilterIndex = 1
                .RestoreDirectory = True

                If (.ShowDialog() = DialogResult.OK) Then
                    nomeFile = .FileName
                    ' Setting the text fires TB_NomeFile_TextChanged, which sets Estensione from
                    ' the extension.
                    TB_NomeFile.Text = nomeFile
                End If
            End With
        End Using


    End Sub

    Private Sub ResetGui()
        TB_NomeFile.Text = ""
    End Sub

    ''' <summary>
    ''' Returns False after showing an error when the file cannot be read or the options are
    ''' inconsistent; the three lists are emptied first so a repeated read never mixes with earlier
    ''' data.
    ''' </summary>
    Private Function Lettura() As Boolean

        Dim risultatoLettura As Boolean = True

        verticiBacino.Clear()
        verticiInterni.Clear()
        verticiAstaPrincipale.Clear()

        Select Case Estensione

            'LETTURA DFX
            Case Estensioni.DXF
                Try

                    ' DXF polylines go to verticiBacino and POINT entities to verticiInterni;
                    ' verticiAstaPrincipale stays empty.
                    CaricaPuntiDXF(nomeFile, verticiBacino, verticiInterni, ProgressBar1)

                    If RB_SoloBacino.Checked Then

                        ' With only the basin chosen, the free points become the outline and the
                        ' polyline is dropped; verticiInterni then refers to a fresh empty list.
                        verticiBacino = verticiInterni
                        verticiInterni = New List(Of Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint)

                    ElseIf RB_SoloVertici.Checked Then
                        ' With only vertices chosen, the polyline is dropped and the free points
                        ' remain.
                        verticiBacino.Clear()
                    End If

                Catch ex As Exception
                    MessageBox.Show(Lr(60017, ""), Lr(50403, ""), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    verticiBacino.Clear()
                    verticiInterni.Clear()
                    risultatoLettura = False
                End Try

                'LETTURA TXT - CSV
            Case Estensioni.TXT_CSV

                ' A custom layout is refused unless TB_Regex_TextChanged has marked it valid with
                ' a white background.
                If RB_DormetoMap.Checked = False AndAlso TB_Regex.BackColor <> Color.White Then
                    MessageBox.Show(Lr(60018, ""), Lr(50403, ""), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    risultatoLettura = False
                Else

                    ' Fixed layout: X, Y, Z and description in the first four fields, separated by
                    ' semicolons.
                    Dim pattern As String = "(X),(Y),(Z),(DESCRIZIONE),;"
                    Dim separator As String = ";"


                    If RB_DormetoMap.Checked = False Then
                        pattern = TB_Regex.Text
                        ' The separator comes from the combo, which RB_DormetoMap_CheckedChanged
                        ' enables only for custom layouts.
                        separator = CB_Separatori.Text
                    End If

                    Try
                        CaricaPuntiTXTCSV(nomeFile, verticiBacino, verticiInterni, ProgressBar1, pattern, separator)

                    Catch ex As Exception
                        MessageBox.Show(Lr(60017, ""), Lr(50403, ""), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        risultatoLettura = False
                    End Try

                End If

            Case Else
                ' No recognised extension, including an empty box.
                MessageBox.Show(Lr("60029"), Lr(50403, ""), MessageBoxButtons.OK, MessageBoxIcon.Error)
                risultatoLettura = False
        End Select

        ' Reset after every branch so the bar does not keep showing the last read.
        ProgressBar1.Value = 0

        Return risultatoLettura

    End Function

    ''' <summary>
    ''' Carica una polilinea da un file .csv o .txt
    ''' </summary>
    ''' <param name="pattern">Cambia i valori delle X,Y,Z e Commento in funzione di come è impostato nel file</param>
    Private Sub CaricaPuntiTXTCSV(nomeFile As String, puntiPolilinea As List(Of Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint), puntiLiberi As List(Of Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint), barraAvanzamento As ProgressBar, pattern As String, separator As String)
        ' x, y, z and commento live outside the loop, and the placeholder indexes never change, so
        ' a placeholder missing from the layout leaves its value at the default for every row:
        ' without (Z) all points get z = 0, and without (DESCRIZIONE) every row is a free point.
        Dim x As Single
        Dim y As Single
        Dim z As Single

        Dim commento As String = "NULL"


        ' Each placeholder's position becomes a field index in a data row; for the default layout
        ' this gives X=0, Y=1, Z=2 and description=3, and the trailing ";" token matches no case.
        ' A repeated (DESCRIZIONE) keeps its last position.
        Dim placeholderDict As String() = pattern.Split(",")
        Dim indexX As Short = -1
        Dim indexY As Short = -1
        Dim indexZ As Short = -1
        Dim indexCommento As Short = -1
        For d = 0 To placeholderDict.Length - 1
            Select Case placeholderDict(d)
                Case "(X)"
                    indexX = d

                Case "(Y)"
                    indexY = d

                Case "(Z)"
                    indexZ = d

                Case "(DESCRIZIONE)"
                    indexCommento = d

            End Select
        Next

        ' The whole file is loaded at once, so its line count can size the progress bar.
        Dim righeFile As String() = System.IO.File.ReadAllLines(nomeFile)

        barraAvanzamento.Minimum = 0
        barraAvanzamento.Value = 0
        barraAvanzamento.Maximum = righeFile.Length

        For Each riga As String In righeFile


            ' A row with fewer fields than the largest index throws IndexOutOfRangeException,
            ' which Lettura catches and reports as a read error.
            Dim valori As String() = riga.Split(separator)

            If indexX >= 0 Then
                x = ValR(valori(indexX))
            End If

            If indexY >= 0 Then
                y = ValR(valori(indexY))
            End If

            If indexZ >= 0 Then
                z = ValR(valori(indexZ))
            End If

            If indexCommento >= 0 Then
                ' Trimmed so spaces around the separator do not change the classification.
                commento = valori(indexCommento).Trim
            End If

            ' Classification by description: NULL or SOLO_PUNTO is a free point, either channel
            ' label is a channel vertex, and any other text, including an empty field, is an
            ' outline vertex.
            If commento = "NULL" OrElse commento = "SOLO_PUNTO" Then

                puntiLiberi.Add(New Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint(x, y, z))

            ElseIf commento = "LINEA_ASTA_PRINCIPALE" OrElse commento = "LINEA_ASTA_SECONDARIA" Then

                verticiAstaPrincipale.Add(New Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint(x, y, z))

            Else

                puntiPolilinea.Add(New Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint(x, y, z))

            End If

            barraAvanzamento.Value += 1

        Next

        ' A closed outline whose last row repeats the first is stored once, so rows A,B,C,A become
        ' A,B,C; x, y and z are all compared.
        If puntiPolilinea.Count > 0 Then
            Dim ultimo As Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint = puntiPolilinea.Item(puntiPolilinea.Count - 1)
            With puntiPolilinea.Item(0)
                If ultimo.x = .x AndAlso ultimo.y = .y AndAlso ultimo.z = .z Then
                    puntiPolilinea.RemoveAt(puntiPolilinea.Count - 1)
                End If
            End With
        End If


    End Sub

    ''' <summary>
    ''' Reads the DXF as pairs of lines, group code then value, and builds each point from codes 10,
    ''' 20 and 30. A point is added only when the next point or entity begins, because until then
    ''' its coordinates may still be arriving.
    ''' </summary>
    Private Sub CaricaPuntiDXF(percorso As String, ByRef puntiPolilinea As List(Of Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint), ByRef puntiLiberi As List(Of Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint), progressBar As ProgressBar)
        Dim punto As Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint

        Dim sezionePolilinea As Boolean = False
        Dim sezionePuntoLibero As Boolean = False
        Dim rigaCoordinateX As String
        Dim rigaCoordinateY As String
        Dim sezioneEntita As Boolean = False
        Dim polilineaUnica As Boolean = False
        Dim nuovaPolilinea As Boolean = False

        progressBar.Minimum = 0
        progressBar.Value = 0
        ' The file is read twice; this first read only counts lines for the bar.
        progressBar.Maximum = System.IO.File.ReadAllLines(percorso).Length

        Using fileReader As New StreamReader(percorso)
            Do
                rigaCoordinateX = fileReader.ReadLine()
                If rigaCoordinateX Is Nothing Then Exit Do
                rigaCoordinateX = rigaCoordinateX.Trim()

                rigaCoordinateY = fileReader.ReadLine()
                ' A group code without a value line means a truncated file; the exception reaches
                ' Lettura's handler.
                If rigaCoordinateY Is Nothing Then Throw New IOException()
                ' Upper-cased so entity names match whatever their case in the file.
                rigaCoordinateY = rigaCoordinateY.Trim().ToUpper()

                progressBar.PerformStep()

                ' Group codes are ignored until the pair "2"/"ENTITIES" is met, and again after
                ' ENDSEC.
                If rigaCoordinateX = "2" AndAlso rigaCoordinateY = "ENTITIES" Then
                    sezioneEntita = True
                End If

                If sezioneEntita Then

                    Select Case rigaCoordinateX

                        'Coordinata X
                        Case "10"

                            ' A new code 10 inside a polyline means the previous vertex is
                            ' complete, so it is committed here; LWPOLYLINE vertices, which arrive
                            ' as repeated 10/20 groups without VERTEX entities, are collected this
                            ' way.
                            If sezionePolilinea AndAlso Not punto Is Nothing Then
                                puntiPolilinea.Add(punto)
                            End If

                            ' Y and Z start at 0, so an entity without code 30 gets z = 0.
                            punto = New Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint(ValR(rigaCoordinateY), 0, 0)

                            'Coordinata Y
                        Case "20"
                            punto = New Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint(punto.x, ValR(rigaCoordinateY), punto.z)

                            'Coordinata Z
                        Case "30"
                            punto = New Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint(punto.x, punto.y, ValR(rigaCoordinateY))

                            'Fine della sezione entita 
                        Case "0"
                            ' Code 0 starts a new entity; anything other than VERTEX ends the
                            ' current one, so, for example, the SEQEND after the last vertex
                            ' commits that vertex.
                            If Not rigaCoordinateY.Contains("VERTEX") Then

                                If sezionePolilinea AndAlso Not punto Is Nothing Then
                                    puntiPolilinea.Add(punto)
                                Else
                                    If sezionePuntoLibero Then
                                        puntiLiberi.Add(punto)
                                    End If
                                End If

                                ' Ultima riga, selezionati tutti i punti
                                sezionePolilinea = False
                                sezionePuntoLibero = False
                                punto = Nothing

                                ' Contains also matches LWPOLYLINE, while POINT must match
                                ' exactly.
                                If rigaCoordinateY.Contains("POLYLINE") Then
                                    sezionePolilinea = True
                                    nuovaPolilinea = True
                                ElseIf rigaCoordinateY = "POINT" Then
                                    sezionePuntoLibero = True
                                ElseIf rigaCoordinateY = "ENDSEC" Then
                                    ' After ENDSEC the following groups are ignored until another
                                    ' 2/ENTITIES pair.
                                    sezioneEntita = False
                                End If

                            Else
                                ' At any later VERTEX the pending point, which is the previous
                                ' vertex, is kept and is committed by the next code 10 or by the
                                ' closing SEQEND.
                                If sezionePolilinea Then
                                    ' Only the first VERTEX in the file clears the list. The
                                    ' first VERTEX of each polyline drops the pending point, the
                                    ' POLYLINE header's own coordinates. Later polylines append
                                    ' to the same list.
                                    If polilineaUnica = False Then
                                        polilineaUnica = True
                                        puntiPolilinea.Clear()
                                        punto = Nothing
                                    End If
                                    If nuovaPolilinea Then punto = Nothing
                                    nuovaPolilinea = False
                                End If
                            End If
                    End Select


                End If

            Loop

        End Using

    End Sub

    ''' <summary>
    ''' Copies the lists into Bacino(1) only after Lettura succeeds; otherwise it returns with the
    ''' form still open.
    ''' </summary>
    Private Sub B_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Ok.Click

        If Not Lettura() Then Return

        ' The extents start inverted, so the first point sets both the minimum and the maximum.
        With Form_Disegno.dExt
            .Min.x = Double.MaxValue
            .Min.Y = Double.MaxValue
            .Max.x = Double.MinValue
            .Max.Y = Double.MinValue
        End With

        'Inizializzazione Bacino
        ReDim Bacino(1).Mcoord(0)
        ' Each coordinate array of Bacino(1) is reset to element 0 only, discarding earlier data;
        ' the secondary channel and closing section arrays are not refilled here.
        ReDim Bacino(1).VQCoord(0)
        ReDim Bacino(1).ACoord(0)
        ReDim Bacino(1).AsteSecondarieCoord(0)
        ReDim Bacino(1).SezioniChiusura(0)


        '*********************************************************************
        ' trascrizione del bacino
        '*********************************************************************

        ReDim Preserve Bacino(1).Mcoord(verticiBacino.Count)
        ' The arrays are 1-based: list item i-1 goes to element i and element 0 stays unused, so n
        ' points give an upper bound of n.
        For i = 1 To verticiBacino.Count
            Bacino(1).Mcoord(i).x = verticiBacino.Item(i - 1).x
            Bacino(1).Mcoord(i).Y = verticiBacino.Item(i - 1).y
            Bacino(1).Mcoord(i).z = verticiBacino.Item(i - 1).z

            AggiornaMinMax(verticiBacino.Item(i - 1), Form_Disegno.dExt)

        Next

        ReDim Preserve Bacino(1).VQCoord(verticiInterni.Count)
        For i = 1 To verticiInterni.Count
            Bacino(1).VQCoord(i).x = verticiInterni.Item(i - 1).x
            Bacino(1).VQCoord(i).Y = verticiInterni.Item(i - 1).y
            Bacino(1).VQCoord(i).z = verticiInterni.Item(i - 1).z

            AggiornaMinMax(verticiInterni.Item(i - 1), Form_Disegno.dExt)
        Next


        ReDim Preserve Bacino(1).ACoord(verticiAstaPrincipale.Count)
        For i = 1 To verticiAstaPrincipale.Count
            Bacino(1).ACoord(i).x = verticiAstaPrincipale.Item(i - 1).x
            Bacino(1).ACoord(i).Y = verticiAstaPrincipale.Item(i - 1).y
            Bacino(1).ACoord(i).z = verticiAstaPrincipale.Item(i - 1).z

            AggiornaMinMax(verticiAstaPrincipale.Item(i - 1), Form_Disegno.dExt)
        Next

        With Form_Disegno.dExt
            ' With no points the box falls back to 0..100; each bound is checked separately.
            If .Min.x = Double.MaxValue Then .Min.x = 0
            If .Min.Y = Double.MaxValue Then .Min.Y = 0
            If .Max.x = Double.MinValue Then .Max.x = 100
            If .Max.Y = Double.MinValue Then .Max.Y = 100
        End With

        ' The scale step is a tenth of the extent, rounded up: a width from 0 to 37.5 gives
        ' Ceiling(3.75) = 4.
        Form_Disegno.Flex1.Item(12, 1) = Math.Ceiling((Form_Disegno.dExt.Max.x - Form_Disegno.dExt.Min.x) * 0.1) 'Scala piccola
        Form_Disegno.Flex1.Item(13, 1) = Math.Ceiling((Form_Disegno.dExt.Max.Y - Form_Disegno.dExt.Min.Y) * 0.1)
        Prop_ScalaPasso = ValR(Form_Disegno.Flex1.Item(12, 1))

        ' A zero width, for example when every point has the same x, gives a step of 0, which is
        ' replaced by 10.
        If Prop_ScalaPasso <= 0 Then
            Prop_ScalaPasso = 10
        End If

        Prop_ScalaPassoY = ValR(Form_Disegno.Flex1.Item(13, 1))
        If Prop_ScalaPassoY <= 0 Then Prop_ScalaPassoY = 10


        Form_Disegno.Redraw1()

        Form_Disegno.ZoomTutto()

        Form_Disegno.Init_Tools()

        Prop_Refresh()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Widens the box with a point's x and y; z is ignored.
    ''' </summary>
    Private Sub AggiornaMinMax(ByRef punto As Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint, ByRef dExt As Module_Grafica.Box_Struct)
        If punto.x < dExt.Min.x Then dExt.Min.x = punto.x
        If punto.y < dExt.Min.Y Then dExt.Min.Y = punto.y

        If punto.x > dExt.Max.x Then dExt.Max.x = punto.x
        If punto.y > dExt.Max.Y Then dExt.Max.Y = punto.y
    End Sub

    Private Sub Form_ImportaDati_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Builds the help tooltip for the layout from localized strings 60020 to 60028, joined
        ' with line breaks.
        Dim strText As String = Lr(60020, "") + System.Environment.NewLine +
            System.Environment.NewLine +
            Lr(60021, "") + System.Environment.NewLine +
            System.Environment.NewLine +
            Lr(60022, "") + System.Environment.NewLine +
            System.Environment.NewLine +
            Lr(60023, "") + System.Environment.NewLine +
            Lr(60024, "") + System.Environment.NewLine +
            System.Environment.NewLine +
            Lr(60025, "") + System.Environment.NewLine +
            System.Environment.NewLine +
            Lr(60026, "") + System.Environment.NewLine +
            System.Environment.NewLine +
            Lr(60027, "") + System.Environment.NewLine +
            System.Environment.NewLine +
            Lr(60028, "")
        ToolTip1.SetToolTip(Me.P_RegexInfo, strText)
        ' Selects the first separator, so a custom layout always has one.
        CB_Separatori.SelectedIndex = 0
    End Sub

    Private Sub TB_NomeFile_TextChanged(sender As Object, e As EventArgs) Handles TB_NomeFile.TextChanged
        ' A name typed in the box is the file read, as one chosen with B_Apri.
        nomeFile = TB_NomeFile.Text
        ' Lower-cased so .DXF and .Dxf are recognised as well.
        Dim estensioneFile As String = System.IO.Path.GetExtension(TB_NomeFile.Text).ToLowerInvariant()

        Select Case estensioneFile
            Case ".dxf"
                Me.Estensione = Estensioni.DXF
            Case ".csv", ".txt"
                Me.Estensione = Estensioni.TXT_CSV
            Case Else
                Me.Estensione = Estensioni.NESSUNA
        End Select
    End Sub

    Private Sub RB_DormetoMap_CheckedChanged(sender As Object, e As EventArgs) Handles RB_DormetoMap.CheckedChanged
        ' The fixed layout always uses ";", so a separator is chosen only for custom layouts.
        CB_Separatori.Enabled = Not RB_DormetoMap.Checked
    End Sub

    Private Sub TB_Regex_TextChanged(sender As Object, e As EventArgs) Handles TB_Regex.TextChanged
        ' The layout must be a comma-separated list of (X), (Y), (Z) and (DESCRIZIONE):
        ' "(X),(Y),(Z),(DESCRIZIONE),;" matches the branch that ends in ";", and
        ' "(Y),(X),(DESCRIZIONE)" matches the branch that ends in (DESCRIZIONE).
        Dim rx As String = "^(((\((X)\),)|(\((Y)\),)|(\((Z)\),)|(\(DESCRIZIONE\),))*(\(DESCRIZIONE\)))|((\((X)\),)|(\((Y)\),)|(\((Z)\),)|(\(DESCRIZIONE\),))+;$"
        ' IndexOf equals LastIndexOf only when the token occurs at most once, so "(X),(X),;" is
        ' rejected even though it matches the pattern; (DESCRIZIONE) may repeat.
        Dim regex_single_counter_x As Boolean = TB_Regex.Text.IndexOf("(X)") = TB_Regex.Text.LastIndexOf("(X)")
        Dim regex_single_counter_y As Boolean = TB_Regex.Text.IndexOf("(Y)") = TB_Regex.Text.LastIndexOf("(Y)")
        Dim regex_single_counter_z As Boolean = TB_Regex.Text.IndexOf("(Z)") = TB_Regex.Text.LastIndexOf("(Z)")

        If Regex.IsMatch(TB_Regex.Text, rx) AndAlso regex_single_counter_x AndAlso regex_single_counter_y AndAlso regex_single_counter_z Then
            ' White is the flag Lettura checks before using a custom layout.
            TB_Regex.BackColor = Color.White
        Else
            TB_Regex.BackColor = Color.Salmon
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Closes without importing, leaving Bacino untouched.
        Me.Close()
    End Sub

    Private Sub B_DormetoMaps_Click(sender As Object, e As EventArgs) Handles B_DormetoMaps.Click
        Dim psi As New Diagnostics.ProcessStartInfo("https://www.mapservice.example/maps/")
        psi.UseShellExecute = True
        ' Only the address is passed on to ApriConShell.
        ApriConShell(psi.FileName)
    End Sub
End Class
