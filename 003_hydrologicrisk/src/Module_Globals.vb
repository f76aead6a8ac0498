''' <summary>
''' Program-wide state read and written by the forms.
''' </summary>
Module Module_Globals

    Public Enum T_Version
        T_DEBUG = 0
        T_RELEASE = 1
    End Enum

    ''' <summary>Build kind: MDIForm1 sets T_RELEASE at start; debug-only buttons show on T_DEBUG.</summary>
    Public VERSION As T_Version

    ''' <summary>Build flag of the demo build (20-second window); a release build has it False.</summary>
    Public Const DEMO As Boolean = False

    ''' <summary>Spot-height labels and snap to node (status-bar toggles).</summary>
    Public VISTAQUOTE As Boolean
    Public SNAPNODO As Boolean

    ''' <summary>The document has changes not yet saved.</summary>
    Public Da_Salvare As Boolean

    ''' <summary>Recent files 1 to 4 of the registry.</summary>
    Public FileNameRecente(4) As String

    Public AltezzaTesti1 As Single
    Public AltezzaTesti2 As Single

    ''' <summary>Extents scratch of the drawing.</summary>
    Public MaxX As Double, MaxY As Double, MinX As Double, MinY As Double

    ''' <summary>The flood-wave window is open.</summary>
    Public Finestra_Onda_Piena As Boolean

    Public SOTTOSTRUMENTO As Short

    ''' <summary>Grid ComboList of the colour rows: a button that raises CellButtonClick.</summary>
    Public Const CC_CMBNY As String = "..."

    ''' <summary>Mark added to ribbon texts while the general data are being edited.</summary>
    Public ReadOnly _onedit9 As String = " *"

    Friend NotInheritable Class File_Type
        Public Const RealNumberFormat As String = "0.00"
    End Class

    ''' <summary>Command numbers of the grid context-menu items (their Tags).</summary>
    Public Enum Resource_SubFlex
        flxAPRI = ID_FILE_APRI
        flxCOPIA = ID_MODIFICA_COPIA
        flxINCOLLA = ID_MODIFICA_INCOLLA
        flxCANCELLATUTTO = 50105
    End Enum

    ' Captions of the TCEV window's grid, without their texts (no id): empty.
    Friend NotInheritable Class Resource_ID
        Public Shared ReadOnly nomeSezione As String = ""
        Public Shared ReadOnly qIniziale As String = ""
    End Class
    Friend NotInheritable Class Resource_UNIT
        Public Shared ReadOnly UM_Area As String = ""
        Public Shared ReadOnly UM_Period_In_Years As String = ""
        Public Shared ReadOnly Q_Launo_piena As String = ""
        Public Shared ReadOnly Q_Launo_media_giornaliera As String = ""
    End Class
    Friend NotInheritable Class Resource_Misti
        Public Shared ReadOnly descrizione_11 As String = ""
    End Class
End Module
