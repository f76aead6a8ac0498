Namespace Enums
''' <summary>
''' Distribuzione di probabilità
''' </summary>
Public Enum TipoDistribuzione

    ''' <summary>
    ''' Nessuna is value 0, so it is the default of an unassigned field.
    ''' </summary>
    Nessuna
    Gumbel
    TCEV

End Enum
End Namespace
