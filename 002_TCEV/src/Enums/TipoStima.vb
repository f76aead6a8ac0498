Namespace Enums
''' <summary>
''' Momenti is value 0, so an unassigned TipoStima means the method of moments.
''' </summary>
Public Enum TipoStima
    ''' <summary>
    ''' Metodo dei momenti
    ''' </summary>
    Momenti
    ''' <summary>
    ''' Metodo della massima verosimiglianza
    ''' </summary>
    MassimaVerosimiglianza
End Enum
End Namespace
