''' <summary>
''' Runoff coefficient of the basin by Kennessey (ribbon command 5210), kept in
''' Bacino(1).Coeficientedeflusso. The rain station's monthly rain and temperatures give the aridity
''' index, which picks the column of the class coefficients; the surfaces of the cover, permeability
''' and slope classes weight them into Cv, Cp and Ca, whose sum is the runoff coefficient Cd.
''' </summary>
Partial Friend Class Form_CoefficienteDeflusso
    Inherits System.Windows.Forms.Form

    ' Kennessey's coefficient of each class (rows in the order of FgAree) for an aridity index below
    ' 25, from 25 to 40 and above 40. The low permeability lies halfway between very low and mediocre.
    Private Shared ReadOnly Tabella(,) As Single = {
        {0.03, 0.04, 0.05}, {0.26, 0.28, 0.3}, {0.07, 0.11, 0.15}, {0.17, 0.21, 0.25},
        {0.21, 0.26, 0.3}, {0.185, 0.235, 0.275}, {0.16, 0.21, 0.25}, {0.12, 0.16, 0.2}, {0.06, 0.08, 0.1},
        {0.22, 0.26, 0.3}, {0.12, 0.16, 0.2}, {0.01, 0.03, 0.05}, {0, 0.01, 0.03}}

    Private Sub Form_CoefficienteDeflusso_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        TranslateForm(Me)
        SetFGridProperties(FgStazione, True)
        SetFGridProperties(FgAree, True)
        SetFGridProperties(FgRisultati, True)
        Dim testi() As String = {"", "Mese", "Piovosità [mm]", "T media [°C]", "T max [°C]", "T min [°C]"}
        For c As Integer = 1 To 5
            FgStazione(0, c) = testi(c)
        Next
        Dim mesi() As String = {"", "Gen", "Feb", "Mar", "Apr", "Mag", "Giu", "Lug", "Ago", "Set", "Ott", "Nov", "Dic"}
        For r As Integer = 1 To 12
            FgStazione(r, 1) = mesi(r)
        Next
        FgAree(0, 1) = "Classe"
        FgAree(0, 2) = "Superficie"
        Dim classi() As String = {"", "Bosco", "Roccia senza vegetazione", "Coltivazioni agricole", "Pascolo",
            "Permeabilità molto bassa", "Permeabilità bassa", "Permeabilità mediocre", "Permeabilità buona", "Permeabilità elevata",
            "Acclività > 35%", "Acclività 10-35%", "Acclività 3.5-10%", "Acclività < 3.5%"}
        For r As Integer = 1 To 13
            FgAree(r, 1) = classi(r)
        Next
        Dim risultati() As String = {"", "Afflusso annuo [mm]", "Temperatura media annua [°C]", "Afflusso del mese più arido [mm]",
            "Temperatura del mese più arido [°C]", "Indice di aridità", "Cv (vegetazione)", "Cp (permeabilità)", "Ca (acclività)", "Cd (coefficiente di deflusso)"}
        For r As Integer = 1 To 9
            FgRisultati(r, 1) = risultati(r)
        Next
        SetFGridColWidth(FgStazione, False, 5, False, True, 0)
        SetFGridColWidth(FgAree, False, 2, False, True, 0)
        SetFGridColWidth(FgRisultati, False, 2, False, True, 0)
        Load_Dati()
    End Sub

    Public Sub Load_Dati()
        With Bacino(1).Coeficientedeflusso
            If .StazionePluviometrica.Piovosita Is Nothing Then .Initialize()
            TxtStazione.Text = .StazionePluviometrica.Nome
            For r As Integer = 1 To 12
                FgStazione(r, 2) = .StazionePluviometrica.Piovosita(r)
                FgStazione(r, 3) = .StazionePluviometrica.Temp_Media(r)
                FgStazione(r, 4) = .StazionePluviometrica.Temp_Massima(r)
                FgStazione(r, 5) = .StazionePluviometrica.Temp_Minima(r)
            Next
            Dim q() As Single = Superfici()
            For r As Integer = 1 To 13
                FgAree(r, 2) = q(r - 1)
            Next
        End With
        Load_Risultati()
    End Sub

    Public Sub Salva_Dati()
        With Bacino(1).Coeficientedeflusso
            If .StazionePluviometrica.Piovosita Is Nothing Then .Initialize()
            .StazionePluviometrica.Nome = Trim(TxtStazione.Text)
            For r As Integer = 1 To 12
                .StazionePluviometrica.Piovosita(r) = ValR(FgStazione(r, 2))
                .StazionePluviometrica.Temp_Media(r) = ValR(FgStazione(r, 3))
                .StazionePluviometrica.Temp_Massima(r) = ValR(FgStazione(r, 4))
                .StazionePluviometrica.Temp_Minima(r) = ValR(FgStazione(r, 5))
            Next
            With .TipoAreeBacino
                .Coperte_bosco = ValR(FgAree(1, 2))
                .Superficie_Rocciosa_Senza_vegetazione = ValR(FgAree(2, 2))
                .ColtivazioniAgricole = ValR(FgAree(3, 2))
                .Pascolo = ValR(FgAree(4, 2))
                .Permeabilita_Moltobassa = ValR(FgAree(5, 2))
                .Permeabilita_bassa = ValR(FgAree(6, 2))
                .Permeabilita_mediocre = ValR(FgAree(7, 2))
                .Permeabilita_buona = ValR(FgAree(8, 2))
                .Permeabilita_elevata = ValR(FgAree(9, 2))
                .Acclivita_Maggiore_35 = ValR(FgAree(10, 2))
                .Acclivita_10_35 = ValR(FgAree(11, 2))
                .Acclivita_3p5_10 = ValR(FgAree(12, 2))
                .Acclivita_Minore_3p5 = ValR(FgAree(13, 2))
            End With
        End With
    End Sub

    ' The class surfaces in the order of FgAree and of Tabella.
    Private Function Superfici() As Single()
        With Bacino(1).Coeficientedeflusso.TipoAreeBacino
            Return {.Coperte_bosco, .Superficie_Rocciosa_Senza_vegetazione, .ColtivazioniAgricole, .Pascolo,
                .Permeabilita_Moltobassa, .Permeabilita_bassa, .Permeabilita_mediocre, .Permeabilita_buona, .Permeabilita_elevata,
                .Acclivita_Maggiore_35, .Acclivita_10_35, .Acclivita_3p5_10, .Acclivita_Minore_3p5}
        End With
    End Function

    ''' <summary>
    ''' Stores the grids and computes: P the year's rain, T the mean of the monthly means, p and t
    ''' rain and mean temperature of the driest month (the first of equal ones), the aridity index and
    ''' the three class coefficients, each the mean of its classes weighted by their surfaces.
    ''' </summary>
    Public Sub Calcolo()
        Salva_Dati()
        With Bacino(1).Coeficientedeflusso
            Dim P As Single = 0, T As Single = 0, m As Integer = 1
            For i As Integer = 1 To 12
                P += .StazionePluviometrica.Piovosita(i)
                T += .StazionePluviometrica.Temp_Media(i) / 12
                If .StazionePluviometrica.Piovosita(i) < .StazionePluviometrica.Piovosita(m) Then m = i
            Next
            .Afflussi_mensili_Piovosita = P
            .Temperatura_Media_Annua = T
            .Afflusso_mese_arido = .StazionePluviometrica.Piovosita(m)
            .Temperatura_mese_arido = .StazionePluviometrica.Temp_Media(m)
            .IndiceAridita = (P / (T + 10) + 12 * .Afflusso_mese_arido / (.Temperatura_mese_arido + 10)) / 2
            Dim k As Integer = If(.IndiceAridita < 25, 0, If(.IndiceAridita <= 40, 1, 2))
            Dim q() As Single = Superfici()
            .CV = Pesata(q, 0, 3, k)
            .cp = Pesata(q, 4, 8, k)
            .CA = Pesata(q, 9, 12, k)
            .Cd = .CV + .cp + .CA
        End With
        Load_Risultati()
    End Sub

    ' Coefficients of the classes r1 to r2 in column k, weighted by the surfaces (0 with none).
    Private Function Pesata(q() As Single, r1 As Integer, r2 As Integer, k As Integer) As Single
        Dim s As Single = 0, w As Single = 0
        For r As Integer = r1 To r2
            s += q(r) * Tabella(r, k)
            w += q(r)
        Next
        Return If(w > 0, s / w, 0)
    End Function

    Private Sub Load_Risultati()
        With Bacino(1).Coeficientedeflusso
            Dim v() As Single = {0, .Afflussi_mensili_Piovosita, .Temperatura_Media_Annua, .Afflusso_mese_arido,
                .Temperatura_mese_arido, .IndiceAridita, .CV, .cp, .CA, .Cd}
            For r As Integer = 1 To 9
                FgRisultati(r, 2) = Format(v(r), If(r < 6, "0.00", "0.000"))
            Next
        End With
    End Sub

    Private Sub Command1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Command1.Click
        Calcolo()
    End Sub

    Private Sub CmdOk_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdOk.Click
        Calcolo()
        Me.Close()
    End Sub

    Private Sub Cmdcancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Cmdcancel.Click
        Me.Close()
    End Sub
End Class
