Option Strict On
Option Explicit On
Option Infer Off

Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports TCEV.Enums

''' <summary>
''' Rappresenta una serie di dati
''' </summary>
''' <remarks>
''' <para>Questo oggetto permette di immagazzinare un campione di dati inseriti manualmente o derivanti
''' da un file di testo.</para>
''' <para>In questo secondo caso i valori numerici sono letti uno per riga del file di testo;
''' le righe non valide o con valore nullo vengono scartate.</para>
''' </remarks>
<ComClass(Serie.ClassId, Serie.InterfaceId, Serie.EventsId)> Public Class Serie

    '''<summary>Dati del campione</summary>
    Private _campione As List(Of Double)

    '''<summary>Media del campione</summary>
    Private _media As Double
    '''<summary>Deviazione standard del campione</summary>
    Private _sqm As Double
    ''' <summary>
    ''' Valore minimo in serie
    ''' </summary>
    Private _min As Double
    ''' <summary>
    ''' Valore massimo in serie
    ''' </summary>
    Private _max As Double
    ''' <summary>
    ''' Coefficiente di variazione
    ''' </summary>
    Private _coeffVariazione As Double
    ''' <summary>
    ''' Coefficiente di asimmetria
    ''' </summary>
    Private _coeffAsimmetria As Double
    ''' <summary>
    ''' Evento scatenato al caricamento della serie di dati
    ''' </summary>
    Public Event SerieCaricata(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Evento scatenato all'azzeramento dei dati
    ''' </summary>
    Public Event SerieAzzerata(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Evento scatenato al salvataggio dei dati
    ''' </summary>
    Public Event SerieSalvata(sender As Object, e As EventArgs)

    '''<summary>Numero di dati memorizzati</summary>
    Public ReadOnly Property NumeroDati As Integer
        Get
            Return _campione.Count
        End Get
    End Property

    '''<summary>Media del campione</summary>
    Public ReadOnly Property Media As Double
        Get
            Return _media
        End Get
    End Property

    '''<summary>Deviazione standard del campione</summary>
    Public ReadOnly Property Sqm As Double
        Get
            Return _sqm
        End Get
    End Property

    ''' <summary>
    ''' Valore minimo del campione
    ''' </summary>
    Public ReadOnly Property Min As Double
        Get
            Return _min
        End Get
    End Property
    ''' <summary>
    ''' Valore massimo del campione
    ''' </summary>
    Public ReadOnly Property Max As Double
        Get
            Return _max
        End Get
    End Property
    ''' <summary>
    ''' Coefficiente di variazione del campione
    ''' </summary>
    Public ReadOnly Property CoeffVariazione As Double
        Get
            Return _coeffVariazione
        End Get
    End Property
    ''' <summary>
    ''' Coefficiente di asimmetria del campione
    ''' </summary>
    Public ReadOnly Property CoeffAsimmetria As Double
        Get
            Return _coeffAsimmetria
        End Get
    End Property

    '''<summary>Restituisce <c>true</c> se sono presenti dati memorizzati nell'oggetto <see cref="Serie"/></summary>
    Public ReadOnly Property DatiPresenti As Boolean
        Get
            Return _campione.Count > 0
        End Get
    End Property

    '''<summary>Restituisce il campione di dati utilizzato</summary>
    <ComVisible(False)>
    Public ReadOnly Property Dati As List(Of Double)
        Get
            ' This returns the live list, not a copy, so changes made through it do not refresh
            ' the statistics until StatisticheCampione is called.
            Return _campione
        End Get
    End Property

    '''<summary>Restituisce una copia dei dati come array, per i client che non possono usare la proprietà <see cref="Dati"/></summary>
    Public ReadOnly Property ArrayDati As Double()
        Get
            ' With an empty sample the upper bound is -1, which gives a zero-length array.
            Dim out(_campione.Count - 1) As Double
            _campione.CopyTo(out)
            Return out
        End Get
    End Property

    ''' <summary>
    ''' Inizializza una serie vuota
    ''' </summary>
    Public Sub New()
        _campione = New List(Of Double)
        ResetDati()
    End Sub

    '''<summary>Consente di effettuare la pulizia della serie dei dati memorizzati</summary>
    Public Sub ResetDati()
        _campione.Clear()

        _media = Double.NaN
        _sqm = Double.NaN
        ' Starting at the opposite infinities lets the first sample value replace both bounds.
        _min = Double.PositiveInfinity
        _max = Double.NegativeInfinity
        _coeffVariazione = Double.NaN
        _coeffAsimmetria = Double.NaN

        RaiseEvent SerieAzzerata(Me, EventArgs.Empty)
    End Sub

    '''<summary>Esegue il calcolo delle caratteristiche statistiche del campione stocastico memorizzato nell'oggetto <see cref="Serie"/></summary>
    Public Sub StatisticheCampione()
        Dim somma As Double = 0.0

        _min = Double.PositiveInfinity
        _max = Double.NegativeInfinity

        Dim n As Integer = NumeroDati

        For Each value As Double In _campione
            somma += value
            If value < _min Then _min = value
            If value > _max Then _max = value
        Next

        ' With no data this is 0/0, so the mean is NaN.
        _media = somma / n

        somma = 0.0

        For Each value As Double In _campione
            somma += Math.Pow(value - _media, 2)
        Next

        ' This is the sample deviation with an n-1 divisor. For 1, 2, 3 the mean is 2, the squared
        ' deviations add to 2, and Sqm is sqrt(2/2) = 1. A single value gives 0/0, which is NaN.
        _sqm = Math.Sqrt(somma / (n - 1))
        ' A zero mean divides by zero here.
        _coeffVariazione = _sqm / _media
        ' Skip when the deviation is zero, which would divide by zero. A NaN deviation also fails
        ' this test.
        If _sqm > 0 Then
            somma = 0
            For Each value As Double In _campione
                somma += Math.Pow((value - _media) / _sqm, 3)
            Next
            ' This is the adjusted sample skewness. For 1, 2, 6 the mean is 3 and Sqm is sqrt(7).
            ' The standardized cubes add to about 0.972, and multiplying by 3/(2*1) gives about
            ' 1.46.
            _coeffAsimmetria = n / ((n - 1) * (n - 2)) * somma
        Else
            _coeffAsimmetria = Double.NaN
        End If

    End Sub

    Public Sub LeggiTxt()
        Dim sr As StreamReader = Nothing
        Dim valore As Double
        Dim nfi As NumberFormatInfo = CultureInfo.InvariantCulture.NumberFormat

        Dim ofd As New OpenFileDialog() With {
            .Filter = "Files di testo (*.txt)|*.txt",
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop,
            .Title = "Apri file dati"
        }
        If ofd.ShowDialog() = DialogResult.OK Then
            ' The reset comes before opening the file, so a file that cannot be opened leaves the
            ' series empty and raises no SerieCaricata.
            ResetDati()

            Try
                sr = New StreamReader(ofd.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Errore apertura file", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            If sr IsNot Nothing Then
                While Not sr.EndOfStream
                    Try
                        ' Commas become dots so both decimal separators parse under the invariant
                        ' culture. A line that fails to parse is skipped.
                        valore = Double.Parse(sr.ReadLine().Replace(","c, "."c), nfi)
                        ' A zero is discarded like an unreadable line.
                        If valore = 0 Then Throw New FormatException()
                        _campione.Add(valore)
                    Catch ex As ArgumentNullException
                    Catch ex As FormatException
                    Catch ex As OverflowException
                    End Try
                End While
                sr.Close()
                ' This also runs when no line was valid, so the statistics come out NaN.
                StatisticheCampione()

                RaiseEvent SerieCaricata(Me, EventArgs.Empty)
            End If
        End If
    End Sub

    Public Sub SalvaTxt()
        Dim nfi As NumberFormatInfo = CultureInfo.InvariantCulture.NumberFormat

        Dim sfd As New SaveFileDialog() With {
            .Filter = "Files di testo (*.txt)|*.txt",
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop,
            .Title = "Salva file dati",
            .AddExtension = True,
            .DefaultExt = "txt",
            .OverwritePrompt = True,
            .ValidateNames = True
        }
        If sfd.ShowDialog() = DialogResult.OK Then
            Dim sw As New StreamWriter(sfd.FileName)
            For Each d As Double In _campione
                ' The invariant format writes dots, which LeggiTxt reads back. Zeros added through
                ' AddDato are written but dropped on reload.
                sw.WriteLine(d.ToString(nfi))
            Next
            sw.Close()
            RaiseEvent SerieSalvata(Me, EventArgs.Empty)
        End If
    End Sub

    Public Sub Ordina(tipo As TipoOrdinamento)
        ' The order does not change any statistic, so nothing is recomputed.
        _campione.Sort(New CompareByValue(tipo = TipoOrdinamento.Crescente))
    End Sub

    '''<summary>Legge i dati in un array</summary>
    <ComVisible(False)>
    Public Sub LeggiArray(dati As Double())
        ResetDati()
        ' Unlike LeggiTxt, zeros are kept here.
        _campione.AddRange(dati)
        StatisticheCampione()

        RaiseEvent SerieCaricata(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Aggiunge un dato al campione
    ''' </summary>
    ''' <param name="value">Valore da aggiungere</param>
    Public Sub AddDato(value As Double)
        _campione.Add(value)
        ' Every addition rescans the whole sample and raises no event.
        StatisticheCampione()
    End Sub

    ''' <summary>
    ''' These identifiers fix the COM identity, so changing them breaks registered COM clients.
    ''' </summary>
    Public Const ClassId As String = "93ba6598-603a-4524-8d2d-d6b210898ede"
    Public Const InterfaceId As String = "b910e01e-41fc-4346-9ff5-d742b634dd78"
    Public Const EventsId As String = "16190b85-577a-4deb-8b2d-744542d5636e"
End Class

Friend Class CompareByValue
    Implements IComparer(Of Double)
    Private _ordAsc As Boolean

    Public Sub New(asc As Boolean)
        _ordAsc = asc
    End Sub

    Public Function Compare(x As Double, y As Double) As Integer Implements IComparer(Of Double).Compare
        If _ordAsc Then
            If x > y Then
                Return 1
            ElseIf x < y Then
                Return -1
            Else
                Return 0
            End If
        Else
            ' Descending order swaps the signs of the ascending branch.
            If x > y Then
                Return -1
            ElseIf x < y Then
                Return 1
            Else
                Return 0
            End If
        End If
    End Function

End Class
