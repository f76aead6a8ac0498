Namespace My

    ''' <summary>
    ''' The library's user settings (precision, iterations, eta and return-period limits, shown decimals), written
    ''' by hand because the SDK build does not generate them for Visual Basic. All are user-scoped, since the
    ''' Settings and Decimali dialogs save and reset them; a library hosted by an exe reads its defaults from
    ''' the DefaultSettingValue attributes.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.0001")>
        Public Property approx() As Double
            Get
                Return CType(Me("approx"), Double)
            End Get
            Set(ByVal value As Double)
                Me("approx") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("10000")>
        Public Property nbMaxIter() As Integer
            Get
                Return CType(Me("nbMaxIter"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("nbMaxIter") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")>
        Public Property etaMax() As Double
            Get
                Return CType(Me("etaMax"), Double)
            End Get
            Set(ByVal value As Double)
                Me("etaMax") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1.001")>
        Public Property Tmin() As Double
            Get
                Return CType(Me("Tmin"), Double)
            End Get
            Set(ByVal value As Double)
                Me("Tmin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100000")>
        Public Property Tmax() As Double
            Get
                Return CType(Me("Tmax"), Double)
            End Get
            Set(ByVal value As Double)
                Me("Tmax") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("2")>
        Public Property nbDecMin() As Integer
            Get
                Return CType(Me("nbDecMin"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("nbDecMin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("2")>
        Public Property nbDecMax() As Integer
            Get
                Return CType(Me("nbDecMax"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("nbDecMax") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("2")>
        Public Property nbDecDato() As Integer
            Get
                Return CType(Me("nbDecDato"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("nbDecDato") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("3")>
        Public Property nbDecMedia() As Integer
            Get
                Return CType(Me("nbDecMedia"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("nbDecMedia") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("3")>
        Public Property nbDecDevStd() As Integer
            Get
                Return CType(Me("nbDecDevStd"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("nbDecDevStd") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("3")>
        Public Property nbDecCoeffVariazione() As Integer
            Get
                Return CType(Me("nbDecCoeffVariazione"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("nbDecCoeffVariazione") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("3")>
        Public Property nbDecAsimmetria() As Integer
            Get
                Return CType(Me("nbDecAsimmetria"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("nbDecAsimmetria") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("4")>
        Public Property nbDecParGumbel() As Integer
            Get
                Return CType(Me("nbDecParGumbel"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("nbDecParGumbel") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("4")>
        Public Property nbDecParTcev() As Integer
            Get
                Return CType(Me("nbDecParTcev"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("nbDecParTcev") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("2")>
        Public Property nbDecT() As Integer
            Get
                Return CType(Me("nbDecT"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("nbDecT") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("2")>
        Public Property nbDecX() As Integer
            Get
                Return CType(Me("nbDecX"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("nbDecX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("3")>
        Public Property nbDecKT() As Integer
            Get
                Return CType(Me("nbDecKT"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("nbDecKT") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.TCEV.My.MySettings
            Get
                Return Global.TCEV.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
