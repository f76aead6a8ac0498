' Designer half of a drawing form: it declares the menu, dialog and layout controls plus the
' form's drawing, selection and section state fields, which the rest of the partial class shares.
' The constructor builds the controls, turns the form into a non-top-level control so it can sit
' inside a tab page, and shows the host window. Dispose releases the designer's component
' container before the base form cleans up.
Imports Geostru.TCEV.Core.C1Controls
Imports Geostru.TCEV.Core.Candidate
Imports Geostru.TCEV.Core.Export.DatabaseStructure
Imports Geostru.xDirectCad

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Form_Disegno
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets handler methods bind to these items with Handles clauses; assigning a new
    ''' object to the field moves those handlers to it.
    ''' </summary>
    Public WithEvents mnuincolla As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnucopia As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnucalcella As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmfg2 As System.Windows.Forms.ContextMenuStrip
    Public WithEvents mnuelimina As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnummc As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnutriangolazione As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnumm As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuareab As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu22 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnunascondiTriangolazione As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnupp As System.Windows.Forms.ToolStripSeparator
    Public CmdColorColor As System.Windows.Forms.ColorDialog
    Public CommonDialog1Font As System.Windows.Forms.FontDialog
    Public CommonDialog1Color As System.Windows.Forms.ColorDialog
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents L_PropInfo As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_CaricaPropDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_SalvaPropDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController

    ''' <summary>
    ''' Starts True, so the ribbon functions are enabled until code elsewhere clears the flag.
    ''' </summary>
    Private funzioniRibbonAttive As Boolean = True
    Dim SottoBacinoVista As Integer

    Dim Lr_50134 As String, NotaConvenzioni As String
    Dim Skip_Menu As Boolean 'evita i parametrei per chiamate via menu
    ''' <summary>
    ''' The single As clause types both fields as Short.
    ''' </summary>
    Dim ModificaSezione, ModificaVertice As Short
    Friend visualizzasoloreteidrografica As Boolean 'modificato per visualizzare solo la rete canalizzata e non i bordi del bacino. Visualizzazioni DEMO

    Dim ZUltimoPunto As Single
    Dim MostraNumVertici As Boolean
    'Variabili per l'interpolazione
    Dim Xprof() As Double, Yprof() As Double, Xsez() As Double, Ysez() As Double, Tsez() As String
    Dim secxx As ViewSez
    Public Vistasezione As Boolean
    Dim NascondiTriangolazione As Boolean

    Private Const ThisKey As String = "Recent Files"

    Dim sel As sel_type
    Dim EmptySel As sel_type
    Dim OldSel As Integer
    Dim Ancora As Boolean
    Dim tmPt As Terrain.PointList
    Dim Grip As Double
    Dim xOrto As Boolean, xGrid As Boolean
    Dim obj As Collection
    ''' <summary>
    ''' All three fields are Short because the trailing As clause applies to every name before it.
    ''' </summary>
    Dim EsondazioneIndex, EsondazioneFill, EsondazioneVisibile As Short
    Dim IndiceAstaSecondaria As Short
    Friend STool As STATOPULSANTI
    Dim Nve As Short 'n.di vertici esistenti in punti nel bacino scelto (per idraulica)
    ''' <summary>
    ''' Declared without bounds, these arrays stay Nothing until they are sized with ReDim or
    ''' assigned.
    ''' </summary>
    Dim xxv() As Single, yyv() As Single, zzv() As Single

    Dim IsLoading As Boolean
    ''' <summary>
    ''' Dis(4) holds five Coord values, indices 0 through 4; Jpunto and zum take the trailing As
    ''' Short.
    ''' </summary>
    Dim Dis(4) As Module_Grafica.Coord, Jpunto, zum As Short
    Friend dExt As Module_Grafica.Box_Struct
    Dim CAD As Geostru.xDirectCad.GeoStruCad.DirectCAD
    Private CadFunctions As Vb6CadFunctions
    Dim SelectedText As Integer
    Dim SelectedCorner As Integer
    Dim R_Triangulate As Boolean

    ''' <summary>
    ''' The debugger steps over this constructor as non-user code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        ' The form lives in a tab page of MDIForm1 (ClosableTabControl), as a child control, not as
        ' an MDI child: Mono refuses a form with an MDI parent in any other control collection.
        Me.TopLevel = False
        ' My.Forms.MDIForm1 yields the default instance, creating it on first access, so
        ' constructing this form also brings up its host window.
        My.Forms.MDIForm1.Show()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The null check is needed because components is only created when the designer adds a
        ' component that needs a container, and managed parts are released only on an explicit
        ' Dispose.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always runs, even from a finalizer call, so the base form frees its controls and window
        ' handle.
        MyBase.Dispose(disposing)
    End Sub

End Class
