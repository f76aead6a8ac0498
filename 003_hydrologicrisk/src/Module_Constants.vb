''' <summary>
''' Names of the batch-test loader (Form_Disegno.InitFile_Test, which nothing calls): their texts
''' are not in the repository, so each is empty.
''' </summary>
Module Module_Constants
    Public Const txtPATH_allegati_input_programma As String = ""
    Public Const TXT As String = ""
    Public Const txtTipocoord_ORDINARIA As String = ""
    Public Const txtSEZIONE_RILECCIO As String = ""
    Public Const txtALTEZZA_Idraulica As String = ""
    Public Const txtLIST_SEZIONE_RILECCIO As String = ""
    Public Const txtSEZIONE_stratiee_PICCOLO As String = ""
    Public Const txtLIST_SEZIONE_PICCOLO As String = ""
    Public Const txtNome_Stazione_STRATIEF_ATESSA As String = ""
    Public Const txtSEZIONE_stratiee_MEDIO As String = ""
    Public Const txtSEZIONE_stratiee_GRANDE As String = ""
    Public Const txtSEZIONE_stratiee_MAIELLA As String = ""
    Public Const txtPARAMETRO_RETTANGOLO_num_formula_SCELTA_TRASFO As String = ""
    Public Const txtENTE_DEL_PICCOLO As String = ""
    Public Const txtRegistry_level_idrologic_DataBase As String = ""
End Module
