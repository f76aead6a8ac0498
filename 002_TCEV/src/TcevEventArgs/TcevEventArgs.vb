' Defines the data carried by the estimation code's events: progress, a completed estimate, a
' completed Gumbel fit, a failure, and the outcome of a numeric solve. ComClass exposes each class
' to COM. Their values cannot change once built, because the private fields are set only in the
' constructors and read back through read-only properties. The two description properties store no
' text; they convert the stored status to a string through Tcev.DescrizioneStatoSoluzione each
' time they are read.
Namespace TcevEventArgs
<ComClass(ProgressEventArgs.ClassId, ProgressEventArgs.InterfaceId, ProgressEventArgs.EventsId)>
Public Class ProgressEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' These three GUIDs fix the COM identity of the class, its default interface and its event
    ''' interface. Changing any of them makes already registered COM clients see a different type.
    ''' </summary>
    Public Const ClassId As String = "6c46cffb-4524-4a91-9f46-a9dfdd4d4361"
    Public Const InterfaceId As String = "167237ef-c689-4b8b-a669-98b524ec758f"
    Public Const EventsId As String = "7ed4f7ad-e686-4785-a3c0-ca8e5dcccde5"

    ' Campi Privati
    Private _percentuale As Integer

    ''' <summary>
    ''' Percentuale di avanzamento (0..100)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Percentuale() As Integer
        Get
            Percentuale = _percentuale
        End Get
    End Property

    ''' <summary>
    ''' COM clients need a parameterless constructor to create the object; this one leaves
    ''' Percentuale at 0.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' perc is stored as given; nothing here holds it to the 0..100 range named in the property
    ''' summary.
    ''' </summary>
    Public Sub New(ByVal perc As Integer)
        _percentuale = perc
    End Sub
End Class

<ComClass(StimaCompletataEventArgs.ClassId, StimaCompletataEventArgs.InterfaceId, StimaCompletataEventArgs.EventsId)>
Public Class StimaCompletataEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' These GUIDs play the same three roles as those of ProgressEventArgs, and they differ from
    ''' every other class's set so that no two COM types clash.
    ''' </summary>
    Public Const ClassId As String = "a2827dc3-2b48-403e-bbb1-a44eaa09a69d"
    Public Const InterfaceId As String = "b5ad6eb3-9147-4130-b7c8-1fcf5787750b"
    Public Const EventsId As String = "52cc003e-945e-4088-af80-0a2d26033cd5"

    ' Campi Privati
    Private _Ls As Double
    Private _Ts As Double
    Private _L1 As Double
    Private _T1 As Double
    Private _L2 As Double
    Private _T2 As Double
    Private _tipo As Enums.TipoFunzione

    Public ReadOnly Property Ls() As Double
        Get
            Ls = _Ls
        End Get
    End Property
    Public ReadOnly Property Ts() As Double
        Get
            Ts = _Ts
        End Get
    End Property
    Public ReadOnly Property L1() As Double
        Get
            L1 = _L1
        End Get
    End Property
    Public ReadOnly Property T1() As Double
        Get
            T1 = _T1
        End Get
    End Property
    Public ReadOnly Property L2() As Double
        Get
            L2 = _L2
        End Get
    End Property
    Public ReadOnly Property T2() As Double
        Get
            T2 = _T2
        End Get
    End Property
    Public ReadOnly Property Tipo() As Enums.TipoFunzione
        Get
            Tipo = _tipo
        End Get
    End Property


    ''' <summary>
    ''' The parameterless form used by COM leaves all six values at 0 and Tipo at the enum's zero
    ''' value.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' tipo comes first, then the pairs (ls, ts), (l1, t1), (l2, t2). All six are Double, so a call
    ''' that swaps two pairs still compiles and silently stores the wrong values.
    ''' </summary>
    Public Sub New(tipo As Enums.TipoFunzione, ByVal ls As Double, ByVal ts As Double, ByVal l1 As Double, ByVal t1 As Double, ByVal l2 As Double, ByVal t2 As Double)
        MyBase.New()
        _Ls = ls
        _Ts = ts
        _L1 = l1
        _T1 = t1
        _L2 = l2
        _T2 = t2
        _tipo = tipo
    End Sub

End Class

''' <summary>
''' This class has the same GUID roles and the same COM creation rule as the classes above.
''' </summary>
<ComClass(StimaGumbelCompletataEventArgs.ClassId, StimaGumbelCompletataEventArgs.InterfaceId, StimaGumbelCompletataEventArgs.EventsId)>
Public Class StimaGumbelCompletataEventArgs
    Inherits EventArgs

    Public Const ClassId As String = "62349a25-ba3d-4644-a330-f1bd1caacd3f"
    Public Const InterfaceId As String = "bd226335-4289-4249-a2a5-3e08b5ca7268"
    Public Const EventsId As String = "10b1a38b-a1c7-4e3d-901f-0177fd865542"

    Private _alfa As Double
    Private _epsilon As Double

    Public ReadOnly Property Alfa() As Double
        Get
            Alfa = _alfa
        End Get
    End Property

    Public ReadOnly Property Epsilon() As Double
        Get
            Epsilon = _epsilon
        End Get
    End Property


    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' alfa and epsilon are both Double, so the compiler will not catch them passed in the wrong
    ''' order.
    ''' </summary>
    Public Sub New(ByVal alfa As Double, ByVal epsilon As Double)
        MyBase.New()
        _alfa = alfa
        _epsilon = epsilon
    End Sub
End Class

<ComClass(StimaFallitaEventArgs.ClassId, StimaFallitaEventArgs.InterfaceId, StimaFallitaEventArgs.EventsId)>
Public Class StimaFallitaEventArgs
    Inherits EventArgs

    Public Const ClassId As String = "2766ba6c-1f9c-460a-8095-0897872de55b"
    Public Const InterfaceId As String = "9c8fb271-2e82-4deb-8f3e-53007aa8a7e2"
    Public Const EventsId As String = "61640412-ce77-43c4-b492-0cfdcb40eae0"

    Private _motivo As Enums.StatoSoluzione


    Public ReadOnly Property Motivo() As Enums.StatoSoluzione
        Get
            Motivo = _motivo
        End Get
    End Property

    ''' <summary>
    ''' The text is produced from _motivo on every read, so it reflects whatever
    ''' Tcev.DescrizioneStatoSoluzione returns at that moment, not a string captured when the event
    ''' was raised.
    ''' </summary>
    Public ReadOnly Property DescrizioneMotivo() As String
        Get
            DescrizioneMotivo = Tcev.DescrizioneStatoSoluzione(_motivo)
        End Get
    End Property


    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Built without an argument, Motivo stays at the enum's zero value and DescrizioneMotivo
    ''' describes that value.
    ''' </summary>
    Public Sub New(ByVal motivo As Enums.StatoSoluzione)
        MyBase.New()
        _motivo = motivo
    End Sub
End Class

<ComClass(SoluzioneNumericaEventArgs.ClassId, SoluzioneNumericaEventArgs.InterfaceId, SoluzioneNumericaEventArgs.EventsId)>
Public Class SoluzioneNumericaEventArgs
    Inherits EventArgs

    Public Const ClassId As String = "0fd0bdfa-5d97-4f6e-9ac4-199416607e69"
    Public Const InterfaceId As String = "391590bc-999f-49f0-a236-141b8306bee8"
    Public Const EventsId As String = "9baae207-20a4-4d99-9530-c229cf793a23"

    ' Campi Privati
    Private _tipoFunzione As Enums.TipoFunzione
    Private _approssimazione As Double
    Private _iterazioni As Integer
    ''' <summary>
    ''' SoluzioneRaggiunta and StatoRicerca are stored independently; the constructor does not check
    ''' that they agree.
    ''' </summary>
    Private _soluzioneRaggiunta As Boolean
    Private _statoRicerca As Enums.StatoSoluzione
    Private _valore As Double
    Private _messaggio As String

    Public ReadOnly Property TipoFunzione() As Enums.TipoFunzione
        Get
            TipoFunzione = _tipoFunzione
        End Get
    End Property
    Public ReadOnly Property Approssimazione() As Double
        Get
            Approssimazione = _approssimazione
        End Get
    End Property
    Public ReadOnly Property Iterazioni() As Integer
        Get
            Iterazioni = _iterazioni
        End Get
    End Property
    Public ReadOnly Property SoluzioneRaggiunta() As Boolean
        Get
            SoluzioneRaggiunta = _soluzioneRaggiunta
        End Get
    End Property
    Public ReadOnly Property StatoRicerca() As Enums.StatoSoluzione
        Get
            StatoRicerca = _statoRicerca
        End Get
    End Property
    ''' <summary>
    ''' Like DescrizioneMotivo, this text is recomputed from _statoRicerca on each read.
    ''' </summary>
    Public ReadOnly Property DescrizioneStatoRicerca() As String
        Get
            DescrizioneStatoRicerca = Tcev.DescrizioneStatoSoluzione(_statoRicerca)
        End Get
    End Property
    Public ReadOnly Property Valore() As Double
        Get
            Valore = _valore
        End Get
    End Property
    Public ReadOnly Property Messaggio() As String
        Get
            Messaggio = _messaggio
        End Get
    End Property


    ''' <summary>
    ''' This constructor leaves Messaggio as Nothing and the numeric fields at 0, so a handler
    ''' reading Messaggio from a COM-created instance must allow for a null string.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Values are stored in the order given. approssimazione and valore are both Double and
    ''' iterazioni is an Integer, so an exchange of approssimazione and valore at a call site
    ''' compiles unnoticed.
    ''' </summary>
    Public Sub New(ByVal tipoFunzione As Enums.TipoFunzione, ByVal approssimazione As Double, ByVal iterazioni As Integer, ByVal soluzioneRaggiunta As Boolean, ByVal statoRicerca As Enums.StatoSoluzione, ByVal valore As Double, ByVal messaggio As String)
        MyBase.New()
        _tipoFunzione = tipoFunzione
        _approssimazione = approssimazione
        _iterazioni = iterazioni
        _soluzioneRaggiunta = soluzioneRaggiunta
        _statoRicerca = statoRicerca
        _valore = valore
        _messaggio = messaggio
    End Sub
End Class
End Namespace
