' Sort direction: Crescente for ascending order, Decrescente for descending order.
Namespace Enums

    Public Enum TipoOrdinamento

        Crescente
        Decrescente

    End Enum

End Namespace
