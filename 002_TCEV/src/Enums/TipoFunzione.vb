Namespace Enums

''' <summary>
''' Funzione
''' </summary>
Public Enum TipoFunzione
    ''' <summary>
    ''' Esegue lo studio TCEV ai livelli definiti dall'utente.
    ''' </summary>
    FrattileTcev
    ''' <summary>
    ''' Esegue lo studio TCEV ai livelli definiti dell'utente a partire dai parametri della cuva di crescita definiti dall'utente.
    ''' </summary>
    FrattileCurvaCrescita
    ''' <summary>
    ''' Fornisce una stima del parametro Eta del metodo TCEV scegliendo fra modelli di V livello.
    ''' </summary>
    Eta

    ''' <summary>
    ''' StimaGumbel is value 3, after the three documented members.
    ''' </summary>
    StimaGumbel

    ''' <summary>
    ''' The levels are declared from 3 down to 0, in the same order as in TipoModello.
    ''' </summary>
    StimaTcevLiv3
    StimaTcevLiv2
    StimaTcevLiv1
    StimaTcevLiv0

End Enum
End Namespace
