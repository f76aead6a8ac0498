' Keeps the program's display settings (environment, legend/scale, survey points, mesh, sections,
' text) in public module-wide variables, with the drawing extent held in Form_Disegno.dExt.
' CaricaValoriDefault copies the values from My.Settings and then calls Prop_Refresh, which writes
' them into fixed rows of the Form_Disegno.Flex1 grid. SalvaValoriDefault copies the same
' variables and extent back into My.Settings and saves them. PropTest assigns a fixed set of
' values in code without touching settings or the grid. Colors are stored as OLE color integers
' and converted with ColorTranslator.
Option Strict Off
Option Explicit On
Imports System.Drawing
Imports C1.Win.FlexGrid

Module Module_Properties

    ''' <summary>
    ''' Holds an OLE color integer: Prop_Refresh turns it back into a Color with
    ''' ColorTranslator.FromOle, and PropTest fills it with ColorTranslator.ToOle.
    ''' </summary>
    Public Prop_BackColor As Integer 'Colore di sfondo
    Public Prop_SelColor As Integer 'Colore di selezione
    Public Prop_ShowRuler As Boolean
    Public Prop_DinInfo As Boolean
    Public Prop_Grip As Double
    'Legenda
    Public Prop_ScalaEnabled As Boolean
    Public Prop_ScalaFont As String 'Font della legenda
    Public Prop_ScalaFontSize As Single 'Font della legenda
    Public Prop_ScalaDecimali As Integer
    Public Prop_ScalaColor As Integer
    Public Prop_ScalaPasso As Double
    Public Prop_ScalaPassoY As Double
    ''' <summary>
    ''' Prop_2DView and Prop_GridMode are numeric codes written into the grid as they are, not as
    ''' text or colors.
    ''' </summary>
    Public Prop_2DView As Integer
    Public Prop_GridMode As Integer
    Public Prop_ShowLegenda As Boolean
    Public Prop_HeightLegenda As Double
    Public Prop_LegTacche As Integer

    'Punti Rilievo
    Public Prop_pntcolor As Integer 'Colore punti di rilievo
    Public Prop_pntsymb As Integer 'Tipo di simbolo
    Public Prop_pntds As Double 'Spessore linea del simbolo
    Public Prop_pntfs As Single 'Grandezza del simbolo

    'Mesh
    Public Prop_ColorEdge As Integer
    ''' <summary>
    ''' Unlike Prop_ColorEdge, this is not an OLE color: Prop_Refresh writes it raw into row 33
    ''' without FromOle, and PropTest sets it to the plain number 3.
    ''' </summary>
    Public Prop_ColorTri As Integer
    Public Prop_TriPaint As Integer

    'Sezione
    Public Prop_SezTabClr As Integer 'Colore intestazione
    Public Prop_SezSlopeClr As Integer 'Colore pendenze
    Public Prop_SezVertClr As Integer 'Colore vertici (rombi)
    Public Prop_SezFontClr As Integer 'Colore carattere e vertici
    Public Prop_SezFontSize As Double 'Grandezza carattere
    Public Prop_SezDimRow As Double 'Dimensione riga in una tabella
    Public Prop_SezScaleX As Double
    Public Prop_SezScaleY As Double
    Public Prop_SezBaseQ As Double
    Public Prop_SezNome As Boolean
    Public Prop_SezQuota As Boolean
    Public Prop_SezDistP As Boolean
    Public Prop_SezDistPr As Boolean

    ''' <summary>
    ''' The three text fields are loaded and saved with the settings, but Prop_Refresh puts none of
    ''' them into the grid and PropTest does not set them.
    ''' </summary>
    Public Prop_txtText As String
    Public Prop_txtColor As Integer 'Colore carattere
    Public Prop_txtFont As String 'Tipo di carattere


    ''' <summary>
    ''' Each list is one string whose entries are separated by vbLf. Combo2dView stays empty even
    ''' after Init_ValoriCombo runs.
    ''' </summary>
    Public Combo2dView As String = ""
    Public ComboGridMode As String = ""
    Public ComboPntSymb As String = ""
    Public ComboColorTri As String = ""
    Public ComboTriPaint As String = ""
    ''' <summary>
    ''' Rebuilds all five option strings on every call, so calling it again replaces the earlier
    ''' lists rather than appending to them. The entry order is fixed by the order of the Lr calls.
    ''' </summary>
    Public Sub Init_ValoriCombo()

        Combo2dView = ""

        ' ComboGridMode gets five entries, ComboPntSymb four, ComboColorTri six and ComboTriPaint
        ' five.
        ComboGridMode = Lr(50765, 14510) & vbLf & Lr(50766, 10198) & vbLf & Lr(50767, 9818) & vbLf & Lr(50768, 9227) & vbLf & Lr(50769, 9243)
        ComboPntSymb = Lr(50704, 9261) & vbLf & Lr(50705, 11393) & vbLf & Lr(50706, 11417) & vbLf & Lr(50707, 11429)
        ComboColorTri = Lr(50716, 11442) & vbLf & Lr(50717, 11466) & vbLf & Lr(50718, 11132) & vbLf & Lr(50719, 10890) & vbLf & Lr(50720, 10917) & vbLf & Lr(50721, 10936)
        ComboTriPaint = Lr(50724, 10954) & vbLf & Lr(50725, 10976) & vbLf & Lr(50726, 10992) & vbLf & Lr(50727, 10766) & vbLf & Lr(50728, 10797)

    End Sub

    ''' <summary>
    ''' Form_Disegno must be usable before this runs, because the extent is written into its dExt
    ''' and the closing Prop_Refresh writes into its Flex1 grid.
    ''' </summary>
    Public Sub CaricaValoriDefault()
        Dim aSetting As My.MySettings

        aSetting = My.Settings

        Prop_BackColor = aSetting.Ambiente_BackColor
        Prop_SelColor = aSetting.Ambiente_SelColor
        Prop_ShowRuler = aSetting.Ambiente_ShowRuler
        ' The settings name has a double underscore and must match the one used in
        ' SalvaValoriDefault, or load and save would use different settings.
        Prop_DinInfo = aSetting.Ambiente__DinInfo
        Prop_Grip = aSetting.Ambiente_Grip

        'Legenda
        Prop_ScalaEnabled = aSetting.AxLeg_Prop_ScalaEnabled
        Prop_ScalaFont = aSetting.AxLeg_Prop_ScalaFont
        Prop_ScalaFontSize = aSetting.AxLeg_ScalaFontSize
        Prop_ScalaDecimali = aSetting.AxLeg_ScalaDecimali
        Prop_ScalaColor = aSetting.AxLeg_ScalaColor
        Prop_ScalaPasso = aSetting.AxLeg_ScalaPasso
        Prop_ScalaPassoY = aSetting.AxLeg_ScalaPassoY
        Prop_2DView = aSetting.AxLeg_2DView 'nuova leggenda (scala 4D)
        Prop_GridMode = aSetting.AxLeg_GridMode 'nuova leggenda (scala 4D)
        Prop_ShowLegenda = aSetting.AxLeg_ShowLegenda 'nuova leggenda (scala 4D)
        Prop_HeightLegenda = aSetting.AxLeg_HeightLegenda
        Prop_LegTacche = aSetting.AxLeg_LegTacche
        ' The extent is not kept in module fields. It is read straight into the form's dExt, and
        ' SalvaValoriDefault reads it back from there.
        Form_Disegno.dExt.Min.x = aSetting.DExt_MinX
        Form_Disegno.dExt.Min.Y = aSetting.DExt_MinY
        Form_Disegno.dExt.Min.z = aSetting.DExt_MinZ
        Form_Disegno.dExt.Max.x = aSetting.DExt_MaxX
        Form_Disegno.dExt.Max.Y = aSetting.DExt_MaxY
        Form_Disegno.dExt.Max.z = aSetting.DExt_MaxZ

        'Punti rilievo
        Prop_pntcolor = aSetting.PuntiR_pntcolor
        Prop_pntsymb = aSetting.PuntiR_pntsymb
        Prop_pntds = aSetting.PuntiR_pntds
        Prop_pntfs = aSetting.PuntiR_pntfs

        'Mesh
        Prop_ColorEdge = aSetting.Mesh_ColorEdge
        Prop_ColorTri = aSetting.Mesh_ColorTri
        Prop_TriPaint = aSetting.Mesh_TriPaint

        'Sezioni
        Prop_SezTabClr = aSetting.Sezioni_SezTabClr
        Prop_SezSlopeClr = aSetting.Sezioni_SezSlopeClr
        Prop_SezVertClr = aSetting.Sezioni_SezVertClr
        Prop_SezFontClr = aSetting.Sezioni_SezFontClr
        Prop_SezFontSize = aSetting.Sezioni_SezFontSize
        Prop_SezDimRow = aSetting.Sezioni_SezDimRow
        Prop_SezScaleX = aSetting.Sezioni_SezScaleX
        Prop_SezScaleY = aSetting.Sezioni_SezScaleY
        Prop_SezBaseQ = aSetting.Sezioni_SezBaseQ
        Prop_SezNome = aSetting.Sezioni_SezNome
        Prop_SezQuota = aSetting.Sezioni_SezQuota
        Prop_SezDistP = aSetting.Sezioni_SezDistP
        Prop_SezDistPr = aSetting.Sezioni_SezDistPr

        'Text
        Prop_txtText = aSetting.Text_txtText
        Prop_txtColor = aSetting.Text_txtColor
        Prop_txtFont = aSetting.Text_txtFont

        ' Clears only the local reference; the values stay in My.Settings.
        aSetting = Nothing

        'Impostazioni di Default
        Prop_Refresh()
    End Sub
    ''' <summary>
    ''' Mirrors CaricaValoriDefault field for field. It reads the module variables and dExt, not the
    ''' grid cells, so a value edited in the grid is saved only once it has been stored back into
    ''' its variable.
    ''' </summary>
    Public Sub SalvaValoriDefault()

        Dim aSetting As My.MySettings
        aSetting = My.Settings

        aSetting.Ambiente_BackColor = Prop_BackColor
        aSetting.Ambiente_SelColor = Prop_SelColor
        aSetting.Ambiente_ShowRuler = Prop_ShowRuler
        aSetting.Ambiente__DinInfo = Prop_DinInfo
        aSetting.Ambiente_Grip = Prop_Grip

        'Legenda
        aSetting.AxLeg_Prop_ScalaEnabled = Prop_ScalaEnabled
        aSetting.AxLeg_Prop_ScalaFont = Prop_ScalaFont
        aSetting.AxLeg_ScalaFontSize = Prop_ScalaFontSize
        aSetting.AxLeg_ScalaDecimali = Prop_ScalaDecimali
        aSetting.AxLeg_ScalaColor = Prop_ScalaColor
        aSetting.AxLeg_ScalaPasso = Prop_ScalaPasso
        aSetting.AxLeg_ScalaPassoY = Prop_ScalaPassoY
        aSetting.AxLeg_2DView = Prop_2DView 'nuova legenda (scala 4D)
        aSetting.AxLeg_GridMode = Prop_GridMode 'nuova legenda (scala 4D)
        aSetting.AxLeg_ShowLegenda = Prop_ShowLegenda 'nuova legenda (scala 4D)
        aSetting.AxLeg_HeightLegenda = Prop_HeightLegenda
        aSetting.AxLeg_LegTacche = Prop_LegTacche
        aSetting.DExt_MinX = Form_Disegno.dExt.Min.x
        aSetting.DExt_MinY = Form_Disegno.dExt.Min.Y
        aSetting.DExt_MinZ = Form_Disegno.dExt.Min.z
        aSetting.DExt_MaxX = Form_Disegno.dExt.Max.x
        aSetting.DExt_MaxY = Form_Disegno.dExt.Max.Y
        aSetting.DExt_MaxZ = Form_Disegno.dExt.Max.z

        'Punti rilievo
        aSetting.PuntiR_pntcolor = Prop_pntcolor
        aSetting.PuntiR_pntsymb = Prop_pntsymb
        aSetting.PuntiR_pntds = Prop_pntds
        aSetting.PuntiR_pntfs = Prop_pntfs

        'Mesh
        aSetting.Mesh_ColorEdge = Prop_ColorEdge
        aSetting.Mesh_ColorTri = Prop_ColorTri
        aSetting.Mesh_TriPaint = Prop_TriPaint

        'Sezioni
        aSetting.Sezioni_SezTabClr = Prop_SezTabClr
        aSetting.Sezioni_SezSlopeClr = Prop_SezSlopeClr
        aSetting.Sezioni_SezVertClr = Prop_SezVertClr
        aSetting.Sezioni_SezFontClr = Prop_SezFontClr
        aSetting.Sezioni_SezFontSize = Prop_SezFontSize
        aSetting.Sezioni_SezDimRow = Prop_SezDimRow
        aSetting.Sezioni_SezScaleX = Prop_SezScaleX
        aSetting.Sezioni_SezScaleY = Prop_SezScaleY
        aSetting.Sezioni_SezBaseQ = Prop_SezBaseQ
        aSetting.Sezioni_SezNome = Prop_SezNome
        aSetting.Sezioni_SezQuota = Prop_SezQuota
        aSetting.Sezioni_SezDistP = Prop_SezDistP
        aSetting.Sezioni_SezDistPr = Prop_SezDistPr

        'Text
        aSetting.Text_txtText = Prop_txtText
        aSetting.Text_txtColor = Prop_txtColor
        aSetting.Text_txtFont = Prop_txtFont

        ' Persists the user-scoped My.Settings values, so the next CaricaValoriDefault call reads
        ' these values.
        aSetting.Save()

    End Sub
    ''' <summary>
    ''' Writes every value into column 1 of Flex1 at fixed row numbers. Rows 6, 19, 26, 31 and 35
    ''' are left untouched, and the grid is filled up to row 48. Colors go through
    ''' Flex_AssegnaColore after FromOle, booleans through Flex_Check as Checked/Unchecked, and the
    ''' rest are assigned directly, so moving a row in the grid means changing its number here.
    ''' </summary>
    Public Sub Prop_Refresh()
        'Ambiente
        Flex_AssegnaColore(Form_Disegno.Flex1, 1, 1, ColorTranslator.FromOle(Prop_BackColor))
        Flex_AssegnaColore(Form_Disegno.Flex1, 2, 1, ColorTranslator.FromOle(Prop_SelColor))
        ' Each Boolean maps to CheckEnum.Checked when True and to CheckEnum.Unchecked when False.
        Flex_Check(Form_Disegno.Flex1, 3, 1, If(Prop_ShowRuler, CheckEnum.Checked, CheckEnum.Unchecked))
        Flex_Check(Form_Disegno.Flex1, 4, 1, If(Prop_DinInfo, CheckEnum.Checked, CheckEnum.Unchecked))
        Form_Disegno.Flex1(5, 1) = Prop_Grip

        'Legenda
        Flex_Check(Form_Disegno.Flex1, 7, 1, If(Prop_ScalaEnabled, CheckEnum.Checked, CheckEnum.Unchecked))
        Form_Disegno.Flex1(8, 1) = Prop_ScalaFont
        Form_Disegno.Flex1(9, 1) = Prop_ScalaFontSize
        Form_Disegno.Flex1(10, 1) = Prop_ScalaDecimali
        Flex_AssegnaColore(Form_Disegno.Flex1, 11, 1, ColorTranslator.FromOle(Prop_ScalaColor))
        Form_Disegno.Flex1(12, 1) = Prop_ScalaPasso
        Form_Disegno.Flex1(13, 1) = Prop_ScalaPassoY
        Form_Disegno.Flex1(14, 1) = Prop_2DView          'nuova leggenda (scala 4D)
        Form_Disegno.Flex1(15, 1) = Prop_GridMode        'nuova leggenda (scala 4D)
        Flex_Check(Form_Disegno.Flex1, 16, 1, If(Prop_ShowLegenda, CheckEnum.Checked, CheckEnum.Unchecked))  'nuova leggenda (scala 4D)
        Form_Disegno.Flex1(17, 1) = Prop_HeightLegenda   'nuova leggenda (scala 4D)
        Form_Disegno.Flex1(18, 1) = Prop_LegTacche

        'Extension
        With Form_Disegno.dExt
            Form_Disegno.Flex1(20, 1) = .Min.x
            Form_Disegno.Flex1(21, 1) = .Min.Y
            Form_Disegno.Flex1(22, 1) = .Min.z
            Form_Disegno.Flex1(23, 1) = .Max.x
            Form_Disegno.Flex1(24, 1) = .Max.Y
            Form_Disegno.Flex1(25, 1) = .Max.z
        End With


        'Punti rilievo
        Flex_AssegnaColore(Form_Disegno.Flex1, 27, 1, ColorTranslator.FromOle(Prop_pntcolor))
        Form_Disegno.Flex1(28, 1) = Prop_pntsymb
        Form_Disegno.Flex1(29, 1) = Prop_pntds
        Form_Disegno.Flex1(30, 1) = Prop_pntfs

        'Mesh
        Flex_AssegnaColore(Form_Disegno.Flex1, 32, 1, ColorTranslator.FromOle(Prop_ColorEdge))
        ' Prop_ColorTri and Prop_TriPaint are plain codes, so they are assigned directly instead
        ' of going through Flex_AssegnaColore.
        Form_Disegno.Flex1(33, 1) = Prop_ColorTri
        Form_Disegno.Flex1(34, 1) = Prop_TriPaint


        'Sezione
        Flex_AssegnaColore(Form_Disegno.Flex1, 36, 1, ColorTranslator.FromOle(Prop_SezTabClr))
        Flex_AssegnaColore(Form_Disegno.Flex1, 37, 1, ColorTranslator.FromOle(Prop_SezSlopeClr))
        Flex_AssegnaColore(Form_Disegno.Flex1, 38, 1, ColorTranslator.FromOle(Prop_SezVertClr))
        Flex_AssegnaColore(Form_Disegno.Flex1, 39, 1, ColorTranslator.FromOle(Prop_SezFontClr))
        Form_Disegno.Flex1(40, 1) = Prop_SezFontSize
        Form_Disegno.Flex1(41, 1) = Prop_SezDimRow
        Form_Disegno.Flex1(42, 1) = Prop_SezScaleX
        Form_Disegno.Flex1(43, 1) = Prop_SezScaleY
        Form_Disegno.Flex1(44, 1) = Prop_SezBaseQ

        Flex_Check(Form_Disegno.Flex1, 45, 1, If(Prop_SezNome, CheckEnum.Checked, CheckEnum.Unchecked))
        Flex_Check(Form_Disegno.Flex1, 46, 1, If(Prop_SezQuota, CheckEnum.Checked, CheckEnum.Unchecked))
        Flex_Check(Form_Disegno.Flex1, 47, 1, If(Prop_SezDistP, CheckEnum.Checked, CheckEnum.Unchecked))
        Flex_Check(Form_Disegno.Flex1, 48, 1, If(Prop_SezDistPr, CheckEnum.Checked, CheckEnum.Unchecked))

    End Sub
    ''' <summary>
    ''' Only assigns the module variables and dExt. The grid shows these values only after
    ''' Prop_Refresh, and they persist only after SalvaValoriDefault.
    ''' </summary>
    Public Sub PropTest()

        ' ToOle on a non-system color packs it as R + G*256 + B*65536, so white (255,255,255)
        ' gives 16777215.
        Prop_BackColor = ColorTranslator.ToOle(Color.White)
        ' Tomato is (255,99,71), which gives 255 + 99*256 + 71*65536 = 4678655.
        Prop_SelColor = ColorTranslator.ToOle(Color.Tomato)
        Prop_ShowRuler = True
        Prop_DinInfo = False
        Prop_Grip = 3

        Prop_ScalaEnabled = True
        Prop_ScalaFont = "Arial"
        Prop_ScalaFontSize = 8
        ' With zero decimals the scale labels are given no fractional digits.
        Prop_ScalaDecimali = 0
        Prop_ScalaColor = ColorTranslator.ToOle(Color.LightGray)
        Prop_ScalaPasso = 20 '11 apr 2007
        Prop_ScalaPassoY = 20 '11 apr 2007
        Prop_2DView = 0 '13 apr 2007
        Prop_GridMode = 4 '13 apr 2007
        Prop_ShowLegenda = True '13 apr 2007
        Prop_HeightLegenda = 20
        Prop_LegTacche = 20

        ' The extent set here spans 500 by 500 in X and Y and 100 in Z, starting at the origin.
        With Form_Disegno.dExt 'impostare qui le EXT minime, non usare lo stesso nome di variabile
            .Min.x = 0
            .Min.Y = 0
            .Min.z = 0
            .Max.x = 500
            .Max.Y = 500
            .Max.z = 100
        End With

        'Punti rilievo
        Prop_pntcolor = ColorTranslator.ToOle(Color.Blue)
        Prop_pntsymb = 1
        Prop_pntds = 4
        Prop_pntfs = 6

        'Mesh
        Prop_ColorEdge = ColorTranslator.ToOle(Color.GreenYellow)
        ' PropTest gives numeric codes rather than colors for the triangle coloring and painting
        ' modes.
        Prop_ColorTri = 3
        Prop_TriPaint = 2

        'Sezione
        Prop_SezTabClr = ColorTranslator.ToOle(Color.Beige)
        Prop_SezSlopeClr = ColorTranslator.ToOle(Color.Cyan)
        Prop_SezVertClr = ColorTranslator.ToOle(Color.Orange)
        Prop_SezFontClr = ColorTranslator.ToOle(Color.LightBlue)
        Prop_SezFontSize = 1.5
        Prop_SezDimRow = 12
        ' Both section scales start equal at 100, so X and Y are drawn with the same scale factor
        ' unless changed.
        Prop_SezScaleX = 100
        Prop_SezScaleY = 100
        Prop_SezBaseQ = 0

        ' The four section flags are shown as checkboxes in rows 45 to 48 by Prop_Refresh.
        Prop_SezNome = True
        Prop_SezQuota = True
        Prop_SezDistP = True
        Prop_SezDistPr = True
    End Sub

End Module
