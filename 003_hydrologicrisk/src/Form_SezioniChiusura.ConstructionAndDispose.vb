' Declares the designer-built controls of a form that is embedded as a child rather than a
' top-level window, and handles its construction and teardown. The constructor builds the controls
' first, then clears TopLevel so another control can host the form, then shows MDIForm1. Dispose
' releases the designer's component container before calling the base Form.
Imports C1.Win.FlexGrid
Imports Geostru.Report
Imports Dormeto.TCEV
Imports Dormeto.Terrain
Imports Dormeto.Updater
Imports Geostru.xDirectCad.GeoStruCad
Imports System.Windows.Forms.DataVisualization.Charting

Partial Friend Class Form_SezioniChiusura
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public WithEvents mnucopia As ToolStripMenuItem
    ''' <summary>
    ''' A WithEvents field lets Handles clauses in other parts of this partial class attach handlers
    ''' to the control, and assigning a new control to the field moves those handlers to it.
    ''' </summary>
    Public WithEvents mnuincolla As ToolStripMenuItem
    Public WithEvents mnumcc As ToolStripSeparator
    Public WithEvents mnuquotatutto As ToolStripMenuItem
    Public WithEvents mnueliminaquote As ToolStripMenuItem
    Public WithEvents mnudxf As ToolStripMenuItem
    Public WithEvents mnumm2 As ToolStripSeparator
    Public WithEvents mnusezioneinport As ToolStripMenuItem
    Public WithEvents mnugriglia As ContextMenuStrip
    Public WithEvents mnuimportaA As ToolStripMenuItem
    Public WithEvents mnuportateV As ContextMenuStrip
    Public WithEvents _SSPanelT_1 As Label
    Public WithEvents tBAlfaF As TextBox
    Public WithEvents tBAlfaI As TextBox
    Public WithEvents _Option1_4 As RadioButton
    Public WithEvents _Option1_3 As RadioButton
    Public WithEvents _Option1_2 As RadioButton
    Public WithEvents _Option1_1 As RadioButton
    Public WithEvents lblF As Label
    Public WithEvents lblI As Label
    Public WithEvents lblA As Label
    Public WithEvents lblLabel25 As Label
    Public WithEvents Picture2 As Panel
    Public WithEvents _TxtT_0 As TextBox
    Public WithEvents _LblT_19 As Label
    Public WithEvents _LblT_18 As Label
    Public WithEvents Frame10 As GroupBox
    Public WithEvents _TxtT_2 As TextBox
    Public WithEvents _TxtT_3 As TextBox
    Public WithEvents _SSPanelT_3 As Label
    Public WithEvents _LblT_5 As Label
    Public WithEvents _LblT_3 As Label
    Public WithEvents _LblT_2 As Label
    Public WithEvents _LblT_4 As Label
    Public WithEvents _FrameT_2 As Panel
    Public WithEvents _TxtT_1 As TextBox
    Public WithEvents _SSPanelT_2 As Label
    Public WithEvents _LblT_1 As Label
    Public WithEvents _LblT_0 As Label
    Public WithEvents _FrameT_1 As Panel
    Public WithEvents _TxtT_5 As TextBox
    Public WithEvents _TxtT_4 As TextBox
    Public WithEvents _TxtT_6 As TextBox
    Public WithEvents _SSPanelT_4 As Label
    Public WithEvents _LblT_11 As Label
    Public WithEvents _LblT_9 As Label
    Public WithEvents _LblT_7 As Label
    Public WithEvents _LblT_8 As Label
    Public WithEvents _LblT_6 As Label
    Public WithEvents _LblT_10 As Label
    Public WithEvents _FrameT_3 As Panel
    Public WithEvents _TxtT_7 As TextBox
    Public WithEvents _SSPanelT_5 As Label
    Public WithEvents _LblT_12 As Label
    Public WithEvents _LblT_13 As Label
    Public WithEvents _FrameT_4 As Panel
    Public WithEvents CmdT As Button
    Public WithEvents _Frame1_TabPage0 As TabPage
    Public WithEvents _Commandg_1 As Button
    Public WithEvents Command3 As Button

    ''' <summary>
    ''' Field initialisers run after MyBase.New but before the rest of the constructor, so this
    ''' DirectCAD instance already exists when InitializeComponent runs.
    ''' </summary>
    Dim CAD As New Geostru.xDirectCad.GeoStruCad.DirectCAD
    ''' <summary>
    ''' An upper bound of 4 gives five Coord elements, indices 0 through 4.
    ''' </summary>
    Dim Dis(4) As Module_Grafica.Coord

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' The form lives in a tab page of MDIForm1 as a child control, not as an MDI child.
        TopLevel = False
        ' Constructing this form therefore also makes MDIForm1 visible.
        MDIForm1.Show()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)

        ' Disposing is True only on an explicit Dispose call, not from the finalizer, and
        ' components stays Nothing if the designer created no components.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case so that the form's controls and window handle are still
        ' released.
        MyBase.Dispose(Disposing)

    End Sub

End Class
