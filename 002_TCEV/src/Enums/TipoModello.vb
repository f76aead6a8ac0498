' Names the model choices: none, three Gumbel variants and six TCEV variants.
Namespace Enums
Public Enum TipoModello
    Nessuna
    Gumbel_momenti
    Gumbel_MV
    Gumbel_diretta
    TCEV_livello_3
    TCEV_livello_2
    TCEV_livello_1
    TCEV_livello_0
    TCEV_diretta
    TCEV_diretta_CurvaCrescita
End Enum
End Namespace
