' Provides the drawing form's menu-driven actions: choosing the mouse cursor for the active tool,
' reopening a recent file, copying the canvas image, importing data, shifting coordinates and
' reversing the order of the main channel's points, plus handlers for grid editing and the context
' menu. The current tool is read from STool and compared against STATOPULSANTI values. Bacino(1)
' holds the point arrays that the coordinate routines change in place. After each change the view
' is refreshed, through ZoomTutto when the extents change or Redraw1 when only point order
' changes.
#Region "Imports"

Imports Geostru.xDirectCad
Imports System.ComponentModel

Imports System.Windows.Forms
Imports System.Runtime.InteropServices


#End Region

Partial Friend Class Form_Disegno
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"

    ''' <summary>
    ''' A selection record with an object name, a collection name and two integer indexes.
    ''' </summary>
    Private Structure sel_type
        Dim obj As String
        Dim coll As String
        Dim idxc As Integer
        Dim idx As Integer
    End Structure


    ''' <summary>
    ''' A key and value pair whose value can hold any object.
    ''' </summary>
    Friend Structure local_stream_type
        Dim key As String
        Dim value As Object
    End Structure

    ''' <summary>
    ''' The editing and view tools; STool holds one of these values and Cursor_Choice reads it.
    ''' </summary>
    Enum STATOPULSANTI
        TSELECT
        ModificaVerticeBacino
        CalcellaVerticeBacino
        TagliaVerticebacino
        Inserisciverticibacino
        ModificaVerticeAstaPrincipale
        CalcellaVerticeAstaPrincipale
        InsericiVerticeAstaPrincipale
        TagliaVerticeAstaPrincipale
        ModificaVerticeAstaSecondaria
        CalcellaVerticeAstaSecondaria
        InsericiVerticeAstaSecondaria
        TagliaVerticeAstaSecondaria
        AggiuntaVerticiQuotatiBacino
        CalcellaVerticeQuotato
        InserisciSezioneChiusura
        CancellaSezioneChiusura
        MisuraDistanza
        TPAN
        TZDIN
        TZWIN
        TTEXT
        TRECT
        T_RESIZETEXT
        TMOVE
        TMOVENODE
        ModificaVerticeQuotato
        CalibraRaster
        ModificaSezioneChiusura
    End Enum


#End Region


#Region "Procedure Menu-> GUI"


    ''' <summary>
    ''' Una procedura che gestisce il cursore del mouse in base al tipo di strumento attivo
    ''' </summary>
    Public Sub Cursor_Choice()

        Dim i As Integer
        ' Tools with no case of their own, such as the vertex edit tools, fall to Case Else and
        ' get the same cross cursor as TSELECT.
        Select Case STool
            Case STATOPULSANTI.TSELECT
                P.Cursor = Cursors.Cross
            Case STATOPULSANTI.TZWIN
                i = 12  'Cursore "piccola lente +"
                Call SetCursor(i)
            Case STATOPULSANTI.TZDIN
                i = 4   'Cursore "grande lente +"
                Call SetCursor(i)
            Case STATOPULSANTI.TPAN
                i = 9   'Cursore Manina aperta "Pan" 
                Call SetCursor(i)
            Case STATOPULSANTI.TTEXT
                i = 11  'Cursore Mano con matita 
                Call SetCursor(i)
            ' All three cut-vertex tools share one cursor whether they act on the basin, the main
            ' channel or a secondary channel.
            Case STATOPULSANTI.TagliaVerticebacino, STATOPULSANTI.TagliaVerticeAstaPrincipale, STATOPULSANTI.TagliaVerticeAstaSecondaria 'Cursore mano con taglierina
                i = 16  'Cursore Mano con taglierina
                Call SetCursor(i)
            Case STATOPULSANTI.MisuraDistanza
                i = 17
                Call SetCursor(i)
            Case Else
                P.Cursor = Cursors.Cross
        End Select

    End Sub


    ''' <summary>
    ''' Apre un file aperto di recente
    ''' </summary>
    ''' <param name="F">Contiene il nome del file da aprire</param>
    Public Sub Mnu_Recent_File(ByRef F As String)

        ' A missing file does nothing, so the current drawing and the file list stay as they are.
        If FileExists(F) Then
            ' IsLoading stays True only while Legge_Dati runs and is cleared right after it.
            IsLoading = True
            NomeFile = F
            Call Legge_Dati(NomeFile)
            IsLoading = False

            Call SetupDTMExtents()

            ' The sub-basin view goes back to 0 because the newly loaded data replaces what was
            ' shown.
            SottoBacinoVista = 0

            ' The whole File1 list is cleared from index 0 to the last item before Put_FileTemp
            ' fills it again.
            Call DeleteFileListBox(hydrologicrisk.MDIForm1.File1, 0, hydrologicrisk.MDIForm1.File1.Items.Count - 1)
            Call Put_FileTemp(hydrologicrisk.MDIForm1.File1)

            Call ZoomTutto()

        End If

    End Sub

    Public Sub Mnu_Copia()
        Utility.CopiaCanvasImage(P, My.Application.Info.Title, System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath))
    End Sub
    Public Sub Mnu_Importa_Dati()
        Form_ImportaDati.ShowDialog()
        Form_ImportaDati.Dispose()

    End Sub

    Public Sub Trasla_Coordinate()

        Dim DXX
        Dim DYY
        Dim Inputt As String

        Dim i As Short

        MsgBox(Lr(50631, ""), MsgBoxStyle.ApplicationModal, Nothing)

        Inputt = InputBox(Lr(50632, ""), My.Application.Info.Title, "0")
        DXX = ValR(Inputt)

        Inputt = InputBox(Lr(50633, ""), My.Application.Info.Title, "0")
        DYY = ValR(Inputt)
        ' Zero on both axes returns before any point moves or the view is redrawn.
        If DXX = 0 And DYY = 0 Then Exit Sub

        ' The same DXX and DYY are added to all three point arrays of Bacino(1), starting at index
        ' 1, so the shapes keep their relative positions.
        With Bacino(1)
            For i = 1 To UBound(.Mcoord)
                .Mcoord(i).x = .Mcoord(i).x + DXX
                .Mcoord(i).Y = .Mcoord(i).Y + DYY
            Next
            For i = 1 To UBound(.ACoord)
                .ACoord(i).x = .ACoord(i).x + DXX
                .ACoord(i).Y = .ACoord(i).Y + DYY
            Next

            For i = 1 To UBound(.VQCoord)
                .VQCoord(i).x = .VQCoord(i).x + DXX
                .VQCoord(i).Y = .VQCoord(i).Y + DYY
            Next

        End With
        ' Refits the view because every coordinate has moved.
        ZoomTutto()

    End Sub
    Public Sub InvertiNumerazioneasta()
        Dim is1, is2 As Short
        Dim T() As Coord
        Dim Tnew() As Coord

        ' Put_FileTemp runs before the points are reordered.
        Call Put_FileTemp(hydrologicrisk.MDIForm1.File1)
        Call CopyArrayNET(Bacino(1).ACoord, T)
        ' Tnew starts as a copy of T so it has the same size and index 0 is left as it was.
        Call CopyArrayNET(T, Tnew)

        ' Walks is1 down from the top index while is2 counts up from 1. With UBound 3,
        ' Tnew(3)=T(1), Tnew(2)=T(2) and Tnew(1)=T(3), so the numbering is reversed.
        For is1 = UBound(T) To 1 Step -1
            is2 = is2 + 1
            Tnew(is1) = T(is2)
        Next

        Call CopyArrayNET(Tnew, Bacino(1).ACoord)

        Call Redraw1()


    End Sub




#End Region


    Private Sub Flex1_SetupEditor(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles Flex1.SetupEditor

        If Flex1.Editor IsNot Nothing Then

            If TypeOf Flex1.Editor Is ComboBox Then

                Dim Cmb As ComboBox = Flex1.Editor

                If Cmb IsNot Nothing Then
                    ' The drop-down list style lets the user pick only from the listed values and
                    ' not type free text.
                    Cmb.DropDownStyle = ComboBoxStyle.DropDownList
                    ' IntegralHeight is turned off so the fixed DropDownHeight of 120 pixels is
                    ' used for the list.
                    Cmb.IntegralHeight = False
                    Cmb.DropDownHeight = 120
                End If

            End If

        End If

    End Sub

    Private Sub Flex1_Resize(sender As Object, e As EventArgs) Handles Flex1.Resize

        SetFGridColWidth(Flex1, True, 1, True, True, 0)

    End Sub

    Private Sub P_MouseWheel(sender As Object, e As MouseEventArgs) Handles P.MouseWheel
        Redraw1()
    End Sub

    Private Sub Flex1_MouseUp(sender As Object, e As MouseEventArgs) Handles Flex1.MouseUp
        ' Only the right button opens the context menu, shown at the current screen position of
        ' the mouse.
        If e.Button = MouseButtons.Right Then
            ContextMenuStrip1.Show(MousePosition)
        End If
    End Sub

    Private Sub TSMI_CaricaPropDefault_Click(sender As Object, e As EventArgs) Handles TSMI_CaricaPropDefault.Click
        CaricaValoriDefault()
    End Sub

    Private Sub TSMI_SalvaPropDefault_Click(sender As Object, e As EventArgs) Handles TSMI_SalvaPropDefault.Click
        SalvaValoriDefault()
    End Sub

    Private Sub FRM_Disegno_Resize(eventSender As Object, eventArgs As EventArgs) Handles Me.Resize

    End Sub
End Class
