''' <summary>
''' The library's shortest example: it opens the TCEV window as the program does (New Main, CreaInterfacciaCom).
''' </summary>
Module TcevExample
    <STAThread>
    Sub Main()
        Dim finestra As New TCEV.Main()
        finestra.CreaInterfacciaCom()
    End Sub
End Module
