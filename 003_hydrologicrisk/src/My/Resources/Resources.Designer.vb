Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(EncodedStrings.Decode(22492), GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _71576_warning_icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(21125), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property aggiornamentoDisponibile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(23350), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property aggiornamentoNegato() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(22892), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Annulla() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(22673), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Apri() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(22689), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ApriCartellaPrincipale() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(22706), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BitmapsJpg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(22729), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Cancel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(22740), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLViewDialogHelpID() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(22752), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ControlPropertyDisplayTextFieldName() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(22771), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Copy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(22559), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Crop_2bmp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(22576), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DeclineInvitation() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(22591), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Dfx() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(22623), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property distanza() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(17630), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DistributeAllLinesParagraph() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(17419), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DropCapOptionsDialog() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(17483), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property FileNew() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(19054), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property FontSizeIncreaseWord() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(19062), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property formula() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(18827), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property gdbico__4_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(18835), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property GlueToggle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(18846), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property GroupTasksOptions() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(18883), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(18932), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_agg__vertici_quot() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(18935), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_analisi_idrol__morfol() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(18706), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_bil__idrol__bacino() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(18741), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_blocca_dati() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(18763), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_calibra_imm__raster() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(18794), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_canc__sez__chiusura() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(18561), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_coeff__defl__KENNESSEY() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(18584), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_dati_generali() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(29318), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_escl__punti_triangolazione() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(29335), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_gen__aut__sez__chiusura() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(29365), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_imp__imm__raster() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(29392), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_importa_file_dati() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(28791), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_input_numerico() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(32674), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_legge_pioggia() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(32698), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_mappa_esondazione() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(32613), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_modif__vert__quotati() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(32387), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_opz__calcolo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(32466), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_opz__elabor__testi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(32023), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_opzioni_grafica() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(32058), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_ordina_sez__flusso_contrario() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(32085), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_port__massima_piena_met__empirici() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(32117), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_port__max_piena_met__analit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(31782), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_ricalcola_quota_sez() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(31828), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_triangolazione() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(30771), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_verif__idraulica_moto_permanente() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(30813), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_verif__idraulica_moto_uniforme() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(26497), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HR_visualizza_sez__alveo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(26537), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property importa_autocad() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(26304), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property InserisciSezione() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(26333), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property LanguageCommands32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(25978), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property leftbuttoniconcolor_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(25068), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property link() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(24855), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MeetingsToolAppointmentTimeZones() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(24869), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ObjectsAlignBottom() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(24908), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property oldGreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(24927), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property oldGrey() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(24936), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property oldRed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(24641), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OutlineSubtasksHide1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(28105), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OutlineSubtasksShow_mod() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(28126), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OutlineSubtasksShow1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(27909), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OutOfDateInvitation() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(27371), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Registrazione() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(27094), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rete_idrografica() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(27108), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Ridisegna() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(27134), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Ripeti() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(26742), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property row_1_col_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(6019), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property row_1_col_50() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(6040), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property row_1_col_61() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(6064), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property row_1_col_68() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(6081), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property row_1_col_78() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(5904), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property row_1_col_94() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(5418), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Salva() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(4894), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Salva_col_nome() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(4517), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Selezione() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(4532), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sezione_sposta() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(4542), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ShapeSheetShowFormulas() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(4557), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SizeAndPositionWindow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(4580), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Stampa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(4602), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Testo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(4353), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ticket() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(4359), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Updates() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(4373), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Zoom_finestra() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(4154), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Zoom_precedente() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(4168), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Zoom_tutto() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(4184), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomExt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(7538), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomIn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(7297), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomOut() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(EncodedStrings.Decode(1867), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
