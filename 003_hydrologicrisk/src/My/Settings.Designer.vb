Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.14.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("16777215")>  _
        Public Property Ambiente_BackColor() As Integer
            Get
                Return CType(Me("Ambiente_BackColor"),Integer)
            End Get
            Set
                Me("Ambiente_BackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7192208")>  _
        Public Property Ambiente_SelColor() As Integer
            Get
                Return CType(Me("Ambiente_SelColor"),Integer)
            End Get
            Set
                Me("Ambiente_SelColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Ambiente_ShowRuler() As Boolean
            Get
                Return CType(Me("Ambiente_ShowRuler"),Boolean)
            End Get
            Set
                Me("Ambiente_ShowRuler") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Ambiente__DinInfo() As Boolean
            Get
                Return CType(Me("Ambiente__DinInfo"),Boolean)
            End Get
            Set
                Me("Ambiente__DinInfo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AxLeg_Prop_ScalaEnabled() As Boolean
            Get
                Return CType(Me("AxLeg_Prop_ScalaEnabled"),Boolean)
            End Get
            Set
                Me("AxLeg_Prop_ScalaEnabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Segoe UI")>  _
        Public Property AxLeg_Prop_ScalaFont() As String
            Get
                Return CType(Me("AxLeg_Prop_ScalaFont"),String)
            End Get
            Set
                Me("AxLeg_Prop_ScalaFont") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property AxLeg_ScalaFontSize() As Single
            Get
                Return CType(Me("AxLeg_ScalaFontSize"),Single)
            End Get
            Set
                Me("AxLeg_ScalaFontSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property AxLeg_ScalaDecimali() As Integer
            Get
                Return CType(Me("AxLeg_ScalaDecimali"),Integer)
            End Get
            Set
                Me("AxLeg_ScalaDecimali") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property AxLeg_ScalaColor() As Integer
            Get
                Return CType(Me("AxLeg_ScalaColor"),Integer)
            End Get
            Set
                Me("AxLeg_ScalaColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property AxLeg_ScalaPasso() As Double
            Get
                Return CType(Me("AxLeg_ScalaPasso"),Double)
            End Get
            Set
                Me("AxLeg_ScalaPasso") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property AxLeg_ScalaPassoY() As Double
            Get
                Return CType(Me("AxLeg_ScalaPassoY"),Double)
            End Get
            Set
                Me("AxLeg_ScalaPassoY") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property AxLeg_2DView() As Integer
            Get
                Return CType(Me("AxLeg_2DView"),Integer)
            End Get
            Set
                Me("AxLeg_2DView") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property AxLeg_GridMode() As Integer
            Get
                Return CType(Me("AxLeg_GridMode"),Integer)
            End Get
            Set
                Me("AxLeg_GridMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AxLeg_ShowLegenda() As Boolean
            Get
                Return CType(Me("AxLeg_ShowLegenda"),Boolean)
            End Get
            Set
                Me("AxLeg_ShowLegenda") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property AxLeg_HeightLegenda() As Double
            Get
                Return CType(Me("AxLeg_HeightLegenda"),Double)
            End Get
            Set
                Me("AxLeg_HeightLegenda") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property AxLeg_LegTacche() As Integer
            Get
                Return CType(Me("AxLeg_LegTacche"),Integer)
            End Get
            Set
                Me("AxLeg_LegTacche") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8222060")>  _
        Public Property PuntiR_pntcolor() As Integer
            Get
                Return CType(Me("PuntiR_pntcolor"),Integer)
            End Get
            Set
                Me("PuntiR_pntcolor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property PuntiR_pntsymb() As Integer
            Get
                Return CType(Me("PuntiR_pntsymb"),Integer)
            End Get
            Set
                Me("PuntiR_pntsymb") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property PuntiR_pntds() As Double
            Get
                Return CType(Me("PuntiR_pntds"),Double)
            End Get
            Set
                Me("PuntiR_pntds") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public Property PuntiR_pntfs() As Single
            Get
                Return CType(Me("PuntiR_pntfs"),Single)
            End Get
            Set
                Me("PuntiR_pntfs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("14341326")>  _
        Public Property Mesh_ColorEdge() As Integer
            Get
                Return CType(Me("Mesh_ColorEdge"),Integer)
            End Get
            Set
                Me("Mesh_ColorEdge") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property Mesh_ColorTri() As Integer
            Get
                Return CType(Me("Mesh_ColorTri"),Integer)
            End Get
            Set
                Me("Mesh_ColorTri") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property Mesh_TriPaint() As Integer
            Get
                Return CType(Me("Mesh_TriPaint"),Integer)
            End Get
            Set
                Me("Mesh_TriPaint") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4883705")>  _
        Public Property Sezioni_SezTabClr() As Integer
            Get
                Return CType(Me("Sezioni_SezTabClr"),Integer)
            End Get
            Set
                Me("Sezioni_SezTabClr") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("9153091")>  _
        Public Property Sezioni_SezSlopeClr() As Integer
            Get
                Return CType(Me("Sezioni_SezSlopeClr"),Integer)
            End Get
            Set
                Me("Sezioni_SezSlopeClr") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4473337")>  _
        Public Property Sezioni_SezVertClr() As Integer
            Get
                Return CType(Me("Sezioni_SezVertClr"),Integer)
            End Get
            Set
                Me("Sezioni_SezVertClr") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10583335")>  _
        Public Property Sezioni_SezFontClr() As Integer
            Get
                Return CType(Me("Sezioni_SezFontClr"),Integer)
            End Get
            Set
                Me("Sezioni_SezFontClr") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1.5")>  _
        Public Property Sezioni_SezFontSize() As Double
            Get
                Return CType(Me("Sezioni_SezFontSize"),Double)
            End Get
            Set
                Me("Sezioni_SezFontSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property Sezioni_SezDimRow() As Double
            Get
                Return CType(Me("Sezioni_SezDimRow"),Double)
            End Get
            Set
                Me("Sezioni_SezDimRow") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property Sezioni_SezScaleX() As Double
            Get
                Return CType(Me("Sezioni_SezScaleX"),Double)
            End Get
            Set
                Me("Sezioni_SezScaleX") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property Sezioni_SezScaleY() As Double
            Get
                Return CType(Me("Sezioni_SezScaleY"),Double)
            End Get
            Set
                Me("Sezioni_SezScaleY") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Sezioni_SezBaseQ() As Double
            Get
                Return CType(Me("Sezioni_SezBaseQ"),Double)
            End Get
            Set
                Me("Sezioni_SezBaseQ") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Sezioni_SezNome() As Boolean
            Get
                Return CType(Me("Sezioni_SezNome"),Boolean)
            End Get
            Set
                Me("Sezioni_SezNome") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Sezioni_SezQuota() As Boolean
            Get
                Return CType(Me("Sezioni_SezQuota"),Boolean)
            End Get
            Set
                Me("Sezioni_SezQuota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Sezioni_SezDistP() As Boolean
            Get
                Return CType(Me("Sezioni_SezDistP"),Boolean)
            End Get
            Set
                Me("Sezioni_SezDistP") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Sezioni_SezDistPr() As Boolean
            Get
                Return CType(Me("Sezioni_SezDistPr"),Boolean)
            End Get
            Set
                Me("Sezioni_SezDistPr") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Text_txtText() As String
            Get
                Return CType(Me("Text_txtText"),String)
            End Get
            Set
                Me("Text_txtText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Text_txtColor() As Integer
            Get
                Return CType(Me("Text_txtColor"),Integer)
            End Get
            Set
                Me("Text_txtColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Text_txtFont() As String
            Get
                Return CType(Me("Text_txtFont"),String)
            End Get
            Set
                Me("Text_txtFont") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property Ambiente_Grip() As Double
            Get
                Return CType(Me("Ambiente_Grip"),Double)
            End Get
            Set
                Me("Ambiente_Grip") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property DExt_MinX() As Double
            Get
                Return CType(Me("DExt_MinX"),Double)
            End Get
            Set
                Me("DExt_MinX") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property DExt_MinY() As Double
            Get
                Return CType(Me("DExt_MinY"),Double)
            End Get
            Set
                Me("DExt_MinY") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property DExt_MinZ() As Double
            Get
                Return CType(Me("DExt_MinZ"),Double)
            End Get
            Set
                Me("DExt_MinZ") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("500")>  _
        Public Property DExt_MaxX() As Double
            Get
                Return CType(Me("DExt_MaxX"),Double)
            End Get
            Set
                Me("DExt_MaxX") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("500")>  _
        Public Property DExt_MaxY() As Double
            Get
                Return CType(Me("DExt_MaxY"),Double)
            End Get
            Set
                Me("DExt_MaxY") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property DExt_MaxZ() As Double
            Get
                Return CType(Me("DExt_MaxZ"),Double)
            End Get
            Set
                Me("DExt_MaxZ") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Recenti() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("Recenti"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("Recenti") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.hydrologicrisk.My.MySettings
            Get
                Return Global.hydrologicrisk.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
