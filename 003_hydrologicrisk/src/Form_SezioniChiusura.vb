Imports System.Drawing.Drawing2D
Imports Geostru
Imports Geostru.Localization
Imports Geostru.xDirectCad
Imports C1.Win.FlexGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Form_SezioniChiusura
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public and without WithEvents, so other code can reach this ToolTip, but it cannot handle
    ''' its events through a Handles clause.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The dialogs are declared without WithEvents, so a Handles clause cannot bind to their
    ''' events; any handler must be attached with AddHandler.
    ''' </summary>
    Public CommonDialog1Open As OpenFileDialog
    Public CommonDialog1Save As SaveFileDialog
    Public CommonDialog1Color As ColorDialog
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents B_WarningVerificheIdrauliche As Button
    Friend WithEvents TT_LeggePioggia As ToolTip
    Friend WithEvents B_WarningLeggePioggia As Button
    Friend WithEvents TT_VerificheIdrauliche As ToolTip
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController

    Private Grip As Single
    Private IndiciSezioneBagna As String
    ''' <summary>
    ''' This CheckBox has no WithEvents, unlike CheckBoxVisVertici, so its events reach no Handles
    ''' method unless AddHandler is used.
    ''' </summary>
    Private VisNumerazioneVertici As CheckBox
    Private IsLoading As Boolean '7 luglio 2024

    ''' <summary>
    ''' Dim at class level declares a Private field, visible only inside this form.
    ''' </summary>
    Dim dExt As Module_Grafica.Box_Struct
    Dim CadFunctions As Vb6CadFunctions

    Dim QuotaEsondazione As Single ' aggiunto il 100319 'quota di esondazione della sezione tracciata (ho sostituito h con per chiarezza)

    Dim VistaCartiglio As Boolean
    Dim VistaTitolo As Boolean
    Dim VistaQuotaFondoalveo As Boolean
    Dim TitoloSezezione As String

    ''' <summary>
    ''' Unlike the Dim fields, which are Private, this one can be read and written from anywhere in
    ''' the assembly, so renaming it or changing its meaning reaches past this form.
    ''' </summary>
    Public Vistariferimenti As Boolean
    Dim Skip As Boolean
    ''' <summary>
    ''' Format string with two fixed decimals, so 1.5 prints as "1.50" and 1.234 as "1.23". The
    ''' decimal separator follows the current culture, so the text may read "1,50".
    ''' </summary>
    Const P As String = "0.00" 'aggiunto per formattare moltiplicatore strickler
    Dim MaxXL As Double, MaxYL As Double
    Dim MinXL As Double, MinYL As Double

    '-----------------------------------------------------------------------------------
    'Vb6Global
    Dim SezE() As Module_Grafica.Coord
    Dim VV() As Module_Grafica.Coord
    Dim vv1() As Module_Grafica.Coord             ' variabile che contiene i punti multipli
    Dim SezXX() As Double
    Dim SezYY() As Double

    ''' <summary>
    ''' Short caps the count at 32767. VB checks integer overflow by default, so going past that
    ''' throws OverflowException rather than wrapping.
    ''' </summary>
    Dim Nve As Short  ' variabile che contiene il numero di punti multipli
    ''' <summary>
    ''' A Single field starts at 0 until it is set.
    ''' </summary>
    Dim TollcurL As Single

    ' ************************************************************
    ' variabili di scala e travlazione
    Dim xsposta As Single
    Dim ysposta As Single
    ' variabili di zum
    Dim Jpunto As Short
    Dim zum As Short
    ''' <summary>
    ''' The zoom and offset fields are Single, which keeps about seven significant digits, so
    ''' 1234.5678 is held as about 1234.568. The picked points further down are Double and keep
    ''' more.
    ''' </summary>
    Dim Xzoom1 As Single
    Dim Yzoom1 As Single
    Dim xzoom2 As Single
    Dim yzoom2 As Single
    Dim xprimo As Single
    Dim yprimo As Single
    ''' <summary>
    ''' A field of type Object is resolved by late binding, so member calls on it are checked only
    ''' at run time.
    ''' </summary>
    Dim zoomprimo As Object
    Private PTool As StatoPulsantiL                      '--- ENUMERATORE DI STATO DEI PULSANTI ---
    ''' <summary>
    ''' Xp1/Yp1, Xpm/Ypm and Xp2/Yp2 are declared as x/y pairs and should be set together, so a
    ''' stale x is never paired with a new y.
    ''' </summary>
    Dim Xp1 As Double
    Dim Yp1 As Double
    Dim Xpm As Double
    Dim Ypm As Double
    Dim Xp2 As Double
    Dim Yp2 As Double
End Class
