Namespace Enums

''' <summary>
''' Indica lo stato della soluzione
''' </summary>
Public Enum StatoSoluzione

    ''' <summary>
    ''' Success is value 0, so an unassigned StatoSoluzione reads as Success.
    ''' </summary>
    Success

    ArgumentOutRange

    MaxIterReached

    UndefinedParameters

    InProgress

    Cancelled

    [Error]

    MissingDataSeries

End Enum
End Namespace
