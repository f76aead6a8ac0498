''' <summary>
''' Declares the record shapes for TCEV data and the shared array TcevNew that holds them, with no
''' logic. Each TcevNew_Struct nests one SerieStorica and an array of ValoreFunzione. Both arrays
''' are declared unsized, so code filling them must ReDim them before indexing.
''' </summary>
Module Module_TCEVNEW
    Public Structure SerieStorica
        Public x() As Single
        ''' <summary>
        ''' nx and DimensioneSerie are Short counts beside x(); this declaration does not tie either
        ''' of them to the array's length.
        ''' </summary>
        Public nx As Short
        Public DimensioneSerie As Short
        Public Massimo As Single
        Public Minimo As Single
        Public Media As Single
        Public DevStandard As Single
        Public CoefVariazione As Single
        Public CoefAsimmetria As Single
        Public Tipo_pers As Short
        Public Pers1 As Single
        Public Pers2 As Single
        Public Pers3 As Single
        Public Pers4 As Single
        Public Pers5 As Short
    End Structure

    Public Structure ValoriSerie
        Public v As Single
        Public n As Short
    End Structure

    Public Structure ValoreFunzione
        Public tr As String
        Public v As Single
        Public v2 As Single
        Public np As Short
    End Structure

    Public Structure TcevNew_Struct
        Public IDZona As Short
        Public NomeZona As String
        Public IDSezione As Short
        Public Nome As String
        Public Livello As Short
        Public Parametri_LambdaA As Single
        Public Parametri_TetaA As Single
        Public Parametri_Lambda1 As Single
        Public Parametri_Teta1 As Single
        Public Parametri_Lambda2 As Single
        Public Parametri_Teta2 As Single
        Public Parametri_ValoreMedio As Single
        Public SerieStorica As SerieStorica
        Public NumeroItarazioni As Short
        Public Approssimazione As Single
        Public ValoreFunzione() As ValoreFunzione
        Public ConvergenzaFunzione As Boolean
        Public Pers1 As Single
        Public Pers2 As Single
        Public Pers3 As Single
        Public Pers4 As Single
        Public Pers5 As Short
    End Structure

    ''' <summary>
    ''' TcevNew is a module-level array shared by all code in the project, and it is Nothing until
    ''' it is ReDim'd.
    ''' </summary>
    Public TcevNew() As TcevNew_Struct

End Module
