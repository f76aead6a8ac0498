Namespace My.Resources

    ''' <summary>
    ''' Typed access to My Project/Resources.resx (strings, icon and images of the library), written by hand
    ''' because the SDK build does not generate it for Visual Basic.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("TCEV.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property TitoloFinestra() As String
            Get
                Return ResourceManager.GetString("TitoloFinestra", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErroreIterazione() As String
            Get
                Return ResourceManager.GetString("ErroreIterazione", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ParametriNonValidi() As String
            Get
                Return ResourceManager.GetString("ParametriNonValidi", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ParametriTcevNonStimati() As String
            Get
                Return ResourceManager.GetString("ParametriTcevNonStimati", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SerieMancante() As String
            Get
                Return ResourceManager.GetString("SerieMancante", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TempoDiRitornoNonValido() As String
            Get
                Return ResourceManager.GetString("TempoDiRitornoNonValido", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IterazioneInEsecuzione() As String
            Get
                Return ResourceManager.GetString("IterazioneInEsecuzione", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RaggiunteMaxIterazioni() As String
            Get
                Return ResourceManager.GetString("RaggiunteMaxIterazioni", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IterazioneAnnullata() As String
            Get
                Return ResourceManager.GetString("IterazioneAnnullata", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SoluzioneRaggiunta() As String
            Get
                Return ResourceManager.GetString("SoluzioneRaggiunta", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property icon() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("icon", resourceCulture), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property play_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("play_32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stop_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stop_32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property reset_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("reset_32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help_32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property triangle_red_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("triangle_red_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property triangle_green_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("triangle_green_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property triangle_yellow_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("triangle_yellow_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property green_24() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("green_24", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property red_24() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("red_24", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property yellow_24() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("yellow_24", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property settings_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("settings_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property edit_48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit_48", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property table_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("table_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property table_48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("table_48", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sort_ascending_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sort_ascending_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sort_descending_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sort_descending_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property edit_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property check_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("check_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property elab() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("elab", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property calcoli_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("calcoli_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blue_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blue_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
