Namespace Enums
''' <summary>
''' Tipo di cifre decimali visualizzate
''' </summary>
Public Enum TipoCifreDecimali

    ''' <summary>
    ''' Values run 0 to 11 in declaration order, so inserting a member shifts all later ones.
    ''' </summary>
    DatoSerie
    Minimo
    Massimo
    Media
    DevStd
    CoeffVariazione
    Asimmetria
    ParametriTcev
    ParametriGumbel
    TempoRitorno
    VariabileCasuale
    FattoreCrescita

End Enum
End Namespace
