Option Strict On
Option Explicit On
Option Infer Off

Imports System.Runtime.InteropServices

Namespace Utilities
<ComVisible(False)> Friend Class StatoRicerca

    Private _valoreIniziale As Double
    Private _valoreFinale As Double

    Private _slope, _intercept As Double

    Default Public ReadOnly Property Stato(current As Double) As Integer
        Get
            ' Before SetStatoIniziale is called, progress is 0.
            If Double.IsNaN(_valoreIniziale) Then Return 0
            ' The result is linear in log10(current) and runs from 0 at the initial value to 100
            ' at the target. For initial 1000 and target 1, a current value of 10 gives
            ' -100/3*1+100, about 67. The current value must be positive for its logarithm to be
            ' finite.
            Dim v As Integer = CInt(Math.Round(_slope * Math.Log10(current) + _intercept, 0))
            If v < 0 Then
                Return 0
            ElseIf v > 100 Then
                Return 100
            Else
                Return v
            End If
        End Get
    End Property


    ''' <summary>
    ''' Inizializza lo stato di ricerca
    ''' </summary>
    ''' <param name="obbiettivo">Valore obbiettivo della ricerca</param>
    Public Sub New(obbiettivo As Double)
        _valoreFinale = Math.Log10(obbiettivo)
        _valoreIniziale = Double.NaN
    End Sub

    ''' <summary>
    ''' Imposta il valore iniziale della ricerca
    ''' </summary>
    ''' <param name="valore">Valore iniziale</param>
    Public Sub SetStatoIniziale(valore As Double)
        _valoreIniziale = Math.Log10(valore)
        'calcoliamo retta in valore percentuale
        _slope = -100 / (_valoreIniziale - _valoreFinale)
        _intercept = 100 / (_valoreIniziale - _valoreFinale) * _valoreIniziale
    End Sub

End Class
End Namespace
