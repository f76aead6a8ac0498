' Declares the fields of one part of the main form class, which derives from the Windows Forms
' Form: common dialogs, ribbon buttons, toggles, labels, separators and groups, a theme
' controller, combo boxes, a file list and a resize flag. The ribbon items marked WithEvents can
' be bound by Handles clauses in any part of the class, while the Public dialogs, combo boxes and
' file list cannot. No field is initialized here, so each object field starts as Nothing and must
' be assigned before its members are used.
Imports System.Threading
Imports Microsoft.Win32
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MDIForm1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    ''' <summary>
    ''' Public and not WithEvents, so code outside the form can set tips through it, but no Handles
    ''' clause can bind to its events.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Each kind of common dialog gets its own object. They are Public without WithEvents, so other
    ''' code can set their properties and show them, but cannot bind their events with Handles.
    ''' </summary>
    Public CommonDialog1Open As OpenFileDialog
    Public CommonDialog1Save As SaveFileDialog
    Public CommonDialog1Font As FontDialog
    Public CommonDialog1Color As ColorDialog
    Public CommonDialog1Print As PrintDialog
    ''' <summary>
    ''' Friend limits these controls to this assembly. WithEvents lets Handles clauses in any part
    ''' of this partial class attach methods to their events.
    ''' </summary>
    Friend WithEvents RBS_InserisciPunti As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RBS_ModificaPunti As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RBS_CancellaPunti As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator34 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RBS_Cartiglio As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator35 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RBS_Titolo As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RBS_DimensioneTesto As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator36 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RBS_Riferimenti As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RBS_VistaQuotaFondoAlveo As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RBS_ExportDxf As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RBS_AnteprimaStampa As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RBS_VerIdraMotoPermanente As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RBS_VerIdraMotoUniforme As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RBS_Esci As C1.Win.Ribbon.RibbonButton
    Friend WithEvents TXTCOORD As C1.Win.Ribbon.RibbonLabel
    Friend WithEvents RibbonSeparator40 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RB_Copia As C1.Win.Ribbon.RibbonButton
    Friend WithEvents TXTINFO As C1.Win.Ribbon.RibbonTextBox
    Friend WithEvents RibbonGroup13 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents CercaAggiornamenti As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButton2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButton3 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButton4 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButton5 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButton6 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RB_Help As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonToggleButton1 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonLabel1 As C1.Win.Ribbon.RibbonLabel
    Friend WithEvents RibbonToggleButton2 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonSeparator41 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RB_Annulla As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RB_Ripeti As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator42 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RB_GeoDropBox As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator43 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RGS_Elaborati As C1.Win.Ribbon.RibbonGroup

    Friend WithEvents RGS_VerificheIdrauliche As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonGroup5 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents PaneInformazioniVersione As C1.Win.Ribbon.RibbonButton
    Friend WithEvents PaneInformazioniVersioneWarning As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonLabelCounter As C1.Win.Ribbon.RibbonLabel
    Friend WithEvents AMRB_ApriCartellaP As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RB_InvertiAstaPrincipale As C1.Win.Ribbon.RibbonButton

    ''' <summary>
    ''' The theme controller is also WithEvents, so its events can be handled like the ribbon
    ''' controls' events.
    ''' </summary>
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController

    ''' <summary>
    ''' A Boolean field starts as False, so resize handling runs normally until some code sets this
    ''' flag.
    ''' </summary>
    Dim SkipeResize As Boolean 'serve x non ridimensionare in event resize il Picturebox nella Form che fua conteniore
    ''' <summary>
    ''' The text is fixed at compile time and is visible only inside this class.
    ''' </summary>
    Private Const ThisKey As String = "Recent Files"

    ''' <summary>
    ''' Unlike the Friend ribbon controls above, these combo boxes are Public without WithEvents.
    ''' Code outside the form can read or fill them, but their events cannot be bound with Handles.
    ''' </summary>
    Public ComboVertici As C1.Win.Ribbon.RibbonComboBox
    Public ComboIdrogramma As C1.Win.Ribbon.RibbonComboBox
    Public ComboVisualizzaSezioniChiusura As C1.Win.Ribbon.RibbonComboBox

    ''' <summary>
    ''' The file list is Public and not WithEvents, like the dialogs. A single instance serves the
    ''' whole form.
    ''' </summary>
    Public File1 As FileListBox


End Class
