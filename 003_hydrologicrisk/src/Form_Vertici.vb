' Edits the coordinate lists of Bacino(1) in the grid FG2, picking which list from the tree Trv.
' RinfrescaAlbero builds one tree node per list from the Bacino(1) arrays. Clicking a node
' (Trv_NodeClick) first writes the grid back through Salva_FG2, using the key held in FG2.Tag. It
' then stores the new node's name in FG2.Tag and loads that list into the grid. FG2.Tag is the
' shared state that ties the grid to its destination, so clearing it stops any write-back. Closing
' with _Commandg_3 saves the grid, while Cmdcancel closes without saving.
#Region "Imports"

Imports System.Windows.Forms
#End Region
Friend Class Form_Vertici
    Inherits System.Windows.Forms.Form
    Private Xg As Double
    Private Area As Double
    Private Yg As Double
    ''' <summary>
    ''' Last node clicked in Trv, set by Trv_NodeClick; the context-menu handlers act on it, and
    ''' mnueliminabacino clears it because the rebuilt tree no longer holds that node.
    ''' </summary>
    Private nodocorrente As TreeNode


    ''' <summary>
    ''' Declared 0 to 7, but only entries 1 to 7 are filled (in Load); each is the help text shown
    ''' in Lblinfo for one kind of node.
    ''' </summary>
    Private Note(7) As String

    Private Sub Calcola_Area()
        MsgBox(Lr(50392, ""), MsgBoxStyle.Information, Nothing)

    End Sub

    Private Sub cColor_Click(ByRef Index As Short)

    End Sub

    Private Sub Cmdcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmdcancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This button is visible only when VERSION is T_DEBUG, as set in Load.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
        Me.WindowState = FormWindowState.Maximized

        Stampa_Coordinate(Tx)
    End Sub

    ''' <summary>
    ''' Writes the grid to its current target before closing; Cmdcancel closes without this step, so
    ''' grid edits made since the last node click are lost there.
    ''' </summary>
    Private Sub Commandg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Commandg_3.Click
        Salva_FG2()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Dispatches on the key in FG2.Tag, and every target is Bacino(1). Indexed keys are matched on
    ''' their last three characters, and Val reads the leading number: "3.ass" gives 3, so secondary
    ''' channel 3 is written. An empty Tag, or one with any other suffix, writes nothing.
    ''' </summary>
    Public Sub Salva_FG2()
        If Len(FG2.Tag) = 0 Then Exit Sub
        If FG2.Tag = "ivb" Then
            Save_VerticiBacino(FG2, 1)
        ElseIf FG2.Tag = "vbq" Then
            Save_VerticiQuotati(FG2, 1)
        ElseIf FG2.Tag = "asp" Then
            Save_AstaPrincipale(FG2, 1)
        ElseIf Strings.Right(FG2.Tag, 3) = "ass" Then
            Save_AstaSecondaria(FG2, 1, Val(FG2.Tag))
        ElseIf Strings.Right(FG2.Tag, 3) = "sz1" Then
            Save_LineaSezione(FG2, 1, Val(FG2.Tag))
        ElseIf Strings.Right(FG2.Tag, 3) = "sbi" Then
            Save_VerticiSottoBacino(FG2, 1, Val(FG2.Tag))
        End If

    End Sub

    Private Sub Fg2_AfterEdit(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles FG2.AfterEdit
        ' An edited row with no number in column 1 gets one more than the row above, e.g. 5 under
        ' a row holding 4.
        If String.IsNullOrEmpty(FG2(FG2.Row, 1)) Then
            FG2(FG2.Row, 1) = Val(FG2(FG2.Row - 1, 1)) + 1
        End If
    End Sub

    Private Sub Fg2_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles FG2.KeyDown
        ' Errors in any step are skipped and the handler carries on with the next statement.
        On Error Resume Next
        Dim i, j, k, m As Short

        ' With no target in Tag, or a key ending in "drf", the grid keys are left to the grid's
        ' default handling.
        If Len(FG2.Tag) = 0 Or Strings.Right(FG2.Tag, 3) = "drf" Then Exit Sub


        Select Case eventArgs.KeyCode() 'Analizza i vari tasti schiacciabili
            ' Enter moves down one row and copies the current cell into it, so pressing Enter
            ' repeatedly fills a column with one value.
            Case 13
                If FG2.Row < FG2.Rows.Count() Then
                    FG2.Row = FG2.Row + 1 'Autoincrementa sempre la riga
                    FG2(FG2.Row, FG2.Col) = FG2(FG2.Row - 1, FG2.Col)
                End If
            Case 46 'del()
                ' When the selection spans several columns, the selected rows are removed; with
                ' one column selected, only the current cell is cleared.
                If FG2.ColSel <> FG2.Col Then
                    ' k becomes the last filled row, the one just before the first empty column-1
                    ' cell; if no empty cell is found, k stays 0 and no row moves.
                    For j = 1 To FG2.Rows.Count()
                        If FG2(j, 1) = "" Then
                            k = j - 1
                            Exit For
                        End If
                    Next
                    ' Example: rows 1 to 10 filled and rows 3 to 4 selected gives i = 2 and k =
                    ' 10. Rows 3 to 10 take the values of rows 5 to 12, the last two of which are
                    ' empty. Rows 1 to 8 are then renumbered.
                    i = FG2.RowSel - FG2.Row + 1
                    For m = FG2.Row To k
                        For j = 1 To (FG2.Cols.Count - 1)
                            FG2(m, j) = FG2(m + i, j)
                        Next
                    Next
                    For m = 1 To k
                        If FG2(m, 1) <> "" Then
                            FG2(m, 1) = m
                        End If
                    Next


                Else
                    FG2(FG2.Row, FG2.Col) = ""
                End If
            Case 45 'ins()
                ' Insert opens RowSel - Row + 1 blank rows at the current row, after the same scan
                ' for the last filled row k.
                For j = 1 To FG2.Rows.Count()
                    If FG2(j, 1) = "" Then
                        k = j - 1
                        Exit For
                    End If
                Next
                i = FG2.RowSel - FG2.Row + 1
                ' Rows move bottom-up so no row is overwritten before it is copied. Example: 10
                ' filled rows with rows 3 to 4 selected sends rows 10 to 3 to rows 12 to 5.
                For m = k To FG2.Row Step -1
                    For j = 1 To (FG2.Cols.Count - 1)
                        FG2(m + i, j) = FG2(m, j)
                    Next
                Next
                For m = FG2.Row To FG2.RowSel()
                    For j = 1 To (FG2.Cols.Count - 1)
                        FG2(m, j) = ""
                    Next
                Next
                ' The blank rows are numbered too (1 to k + i, here 1 to 12), so the next scan for
                ' the first empty column-1 cell still counts them as filled.
                For j = 1 To k + i
                    FG2(j, 1) = j
                Next
        End Select

    End Sub

    Private Sub Fg2_MouseUpEvent(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles FG2.MouseUp

        Dim RR, CC As Short

        If eventArgs.Button = MouseButtons.Right Then
            ' CC becomes the first row whose column 1 reads as 0, whether empty or text. Export
            ' and print are enabled only when row 1 holds a non-zero number; if no such row
            ' exists, CC stays 0 and both are disabled.
            For RR = 1 To FG2.Rows.Count - 1
                If Val(FG2(RR, 1)) = 0 Then
                    CC = RR
                    Exit For
                End If
            Next

            Mnuexcel.Enabled = (CC > 1)
            Mnustampa.Enabled = (CC > 1)

            ' Paste is offered only when the clipboard holds text.
            mnuincolla.Enabled = Len(My.Computer.Clipboard.GetText) > 0

            mnuesporta.Show(Control.MousePosition)
        End If
    End Sub

    Private Sub FRM_VERTICI_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        ' Runs on every activation, so the grid is re-sized and its headers rewritten each time
        ' the form gets focus. Columns 2 to 4 hold X, Y and Z, and column 5 holds a note.
        FG2.Cols.Count = 6
        FG2.Rows.Count = 10000
        SetFGridProperties(FG2, True)

        FG2(0, 1) = Lr(30010, "")
        FG2(0, 2) = "X (m)"
        FG2(0, 3) = "Y (m)"
        FG2(0, 4) = "Z (m)"
        FG2(0, 5) = Lr(50538, "")

        SetFGridColWidth(FG2, False, 5, False, True, 0)

        mnuesporta.Visible = False
        mnubacino.Visible = False
        mnunuastes.Visible = False

    End Sub

    Private Sub FRM_VERTICI_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load

        Mnuexcel.Visible = False

        TranslateForm(Me)
        Translate_ContextMenu(mnuesporta)
        Translate_ContextMenu(mnunuastes)

        ' cmdSearch is shown only in debug builds.
        If VERSION = T_Version.T_DEBUG Then
            cmdSearch.Visible = True
        Else
            cmdSearch.Visible = False
        End If

        Note(1) = Lr(50566, "") & "Point of connection (identification of a corresponding reach);" & Lr(50567, "")
        Note(2) = Lr(50568, "") & "First crsoss section; reference section of the basin."
        Note(3) = Lr(50569, "")
        Note(4) = Lr(50570, "")
        Note(5) = Lr(50571, "")
        Note(6) = Lr(50572, "")
        Note(7) = Lr(50573, "")

        LblinfoC.Text = Lr(50574, "")
        Lblinfo.Text = Note(1)
        ' The tree is built here once; later changes rebuild it through the menu handlers.
        RinfrescaAlbero(Trv)
        SSPanel2.Text = Lr(50306, " ")

    End Sub

    Public Sub mnucopia_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnucopia.Click
        Copy_Grid(FG2, 0)
    End Sub

    Public Sub mnuelimina_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuelimina.Click
        Dim i As Object

        ' Val reads the leading number of the node name, so "2.ass" gives 2; a name with no
        ' leading number gives 0 and nothing is removed.
        i = Val(nodocorrente.Name)

        If i = 0 Then Exit Sub

        ' Later channels shift down one place and the array shrinks by one. Example: with channels
        ' 1 to 4, deleting 2 moves 3 to 2 and 4 to 3, leaving UBound 3.
        For k As Object = i To UBound(Bacino(1).AsteSecondarieCoord) - 1
            Bacino(1).AsteSecondarieCoord(k) = Bacino(1).AsteSecondarieCoord(k + 1)
        Next
        ReDim Preserve Bacino(1).AsteSecondarieCoord(UBound(Bacino(1).AsteSecondarieCoord) - 1)
        ' As in EliminaNodo, a grid that held the deleted channel is emptied, so Salva_FG2 does
        ' not write it back.
        If FG2.Tag = nodocorrente.Name Then
            FG2.Tag = ""
            Flex_LetCellText(FG2, 1, 1, FG2.Rows.Count - 1, FG2.Cols.Count - 1, "")
        End If
        RinfrescaAlbero(Trv)

    End Sub

    Public Sub mnuexcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnuexcel.Click


        WritePath(My.Application.Info.Title & "Verifica")

    End Sub

    Public Sub mnuincolla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuincolla.Click
        Dim nododadis As TreeNode
        ' Pasting needs a selected node, because the grid's target is only saved through the node
        ' click below.
        If nodocorrente Is Nothing Then
            MsgBox(Lr(50424, ""), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If

        Flex_Copia_Incolla_Seleziona(FG2, OPERAZIONEFLEX.flxINCOLLA, False)
        nododadis = nodocorrente
        ' Replaying the click on the same node runs Salva_FG2 with the current Tag, then reloads
        ' the grid from Bacino(1), so the pasted values are stored and shown as they were saved.
        Trv_NodeClick(Trv, New TreeNodeMouseClickEventArgs(nododadis, MouseButtons.None, 0, 0, 0))

    End Sub

    Public Sub mnunuovaasta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnunuovaasta.Click
        Dim i As Short

        ' Appends one secondary channel, keeping the existing ones. Example: UBound 3 becomes 4,
        ' and the rebuilt tree gains node "4.ass".
        i = UBound(Bacino(1).AsteSecondarieCoord) + 1
        ReDim Preserve Bacino(1).AsteSecondarieCoord(i)
        ' The new channel gets its own Mcoord array before any Load or Save reads it.
        ReDim Preserve Bacino(1).AsteSecondarieCoord(i).Mcoord(0)
        RinfrescaAlbero(Trv)

    End Sub

    Public Sub Mnustampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnustampa.Click
        PrintSelection(FG2, 1, 0, FG2.Rows.Count, FG2.Cols.Count - 1)
    End Sub

    ''' <summary>
    ''' Deletes what NodeX stands for: the outline, the spot heights, the main channel or a
    ''' sub-basin outline is emptied, a secondary channel leaves the list. The grid is emptied when
    ''' it held that item, so Salva_FG2 does not write it back, and the tree is rebuilt.
    ''' </summary>
    Public Sub EliminaNodo(ByRef Tv As TreeView, ByRef NodeX As TreeNode)
        If NodeX Is Nothing Then Exit Sub
        ' For fixed names Val gives 0; for indexed names the Case lines below rebuild the key from
        ' i, so "2.ass" matches only i & ".ass".
        Dim i As Short = Val(NodeX.Name)
        Select Case NodeX.Name
            Case "ivb" : ReDim Bacino(1).Mcoord(0)
            Case "vbq" : ReDim Bacino(1).VQCoord(0)
            Case "asp" : ReDim Bacino(1).ACoord(0)
            Case i & ".ass"
                For k As Short = i To UBound(Bacino(1).AsteSecondarieCoord) - 1
                    Bacino(1).AsteSecondarieCoord(k) = Bacino(1).AsteSecondarieCoord(k + 1)
                Next
                ReDim Preserve Bacino(1).AsteSecondarieCoord(UBound(Bacino(1).AsteSecondarieCoord) - 1)
            ' Only the sub-basin outline is reset; closing section i itself stays, so its "i.sz1"
            ' and "i.sbi" nodes remain.
            Case i & ".sbi" : ReDim Bacino(1).SezioniChiusura(i).CoordinateBacino(0)
            ' Project, group and section-line nodes cannot be deleted; the grid and the tree are
            ' left as they were.
            Case Else : Exit Sub
        End Select
        If FG2.Tag = NodeX.Name Then
            FG2.Tag = ""
            Flex_LetCellText(FG2, 1, 1, FG2.Rows.Count - 1, FG2.Cols.Count - 1, "")
        End If
        RinfrescaAlbero(Tv)
    End Sub

    Private Sub mnueliminabacino_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnueliminabacino.Click
        EliminaNodo(Trv, nodocorrente)
        nodocorrente = Nothing
    End Sub

    ''' <summary>
    ''' A new basin starts from an empty outline, loaded in the grid for input.
    ''' </summary>
    Private Sub mnunuovobacino_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnunuovobacino.Click
        ' "ivb" is always created by RinfrescaAlbero, and it is looked up again after the delete
        ' because the rebuild replaces every node object.
        EliminaNodo(Trv, Trv.Nodes.Find("ivb", True)(0))
        Trv_NodeClick(Trv, New TreeNodeMouseClickEventArgs(Trv.Nodes.Find("ivb", True)(0), MouseButtons.None, 0, 0, 0))
    End Sub

    Public Sub Save_Opz(ByRef j As Short)

    End Sub

    Public Sub Load_Opz(ByRef j As Short)

    End Sub

    ''' <summary>
    ''' Node names are the keys that Trv_NodeClick and Salva_FG2 dispatch on. Indexed nodes are
    ''' "i.ass", "i.sz1" and "i.sbi".
    ''' </summary>
    Public Sub RinfrescaAlbero(ByRef Tv As TreeView)

        Dim Nodename As String
        Dim i As Short

        ' Tree layout: prj, then con, then ivb, vbq, asp and ass, with the i.ass nodes under ass.
        ' Next come szc with i.sz1 nodes and szd with i.sbi nodes. Find with searchAllChildren
        ' True looks nodes up by key at any depth.
        With Trv
            .Nodes.Clear()
            .Nodes.Add("prj", My.Application.Info.Title)
            .Nodes.Find("prj", True)(0).Nodes.Add("con", Lr(50193, "") & ":XYZ")
            .Nodes.Find("con", True)(0).Nodes.Add("ivb", Lr(50539, ""))
            .Nodes.Find("con", True)(0).Nodes.Add("vbq", Lr(50782, ""))
            .Nodes.Find("con", True)(0).Nodes.Add("asp", Lr(21010, ""))
            .Nodes.Find("con", True)(0).Nodes.Add("ass", Lr(50537, ""))


            ' Indexes start at 1, so element 0 of AsteSecondarieCoord and of SezioniChiusura never
            ' gets a node.
            For i = 1 To UBound(Bacino(1).AsteSecondarieCoord)

                Nodename = i & ".ass"
                .Nodes.Find("ass", True)(0).Nodes.Add(Nodename, Lr(50575, "") & "  Segment " & i)
            Next

            .Nodes.Find("con", True)(0).Nodes.Add("szc", Lr(50576, ""))

            For i = 1 To UBound(Bacino(1).SezioniChiusura)

                Nodename = i & ".sz1"
                .Nodes.Find("szc", True)(0).Nodes.Add(Nodename, Bacino(1).SezioniChiusura(i).Nome)
            Next

            .Nodes.Find("con", True)(0).Nodes.Add("szd", Lr(50577, ""))

            ' Each closing section yields two nodes with the same index: its section line under
            ' szc and its sub-basin outline under szd.
            For i = 1 To UBound(Bacino(1).SezioniChiusura)

                Nodename = i & ".sbi"
                .Nodes.Find("szd", True)(0).Nodes.Add(Nodename, Bacino(1).SezioniChiusura(i).Nome)
            Next


            .ExpandAll()

        End With

    End Sub

    Private Sub Trv_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Trv.MouseUp
        ' Dividing by &H100000 maps MouseButtons.Left to 1 and Right to 2, so the test below picks
        ' right-clicks only.
        Dim Shift As Short = eventArgs.Button \ &H100000

        If Shift = System.Windows.Forms.MouseButtons.Right \ &H100000 Then

            If nodocorrente Is Nothing Then
                mnuesporta.Show(Control.MousePosition)
            Else

                ' Channel nodes get the add/delete-channel menu, the basin outline gets no menu,
                ' and any other node, or none at all, gets the export menu.
                If Strings.Right(nodocorrente.Name, 3) = "ass" Or nodocorrente.Name = "asp" Then
                    mnunuastes.Show(Control.MousePosition)
                ElseIf nodocorrente.Name <> "ivb" Then
                    mnuesporta.Show(Control.MousePosition)
                End If
            End If
        End If

    End Sub


    Private Sub Trv_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Trv.NodeMouseClick

        Dim r As TreeNode
        r = eventArgs.Node
        ' Errors in any step are skipped and the handler carries on with the next statement.
        On Error Resume Next
        SSPanel2.Text = Lr(11625, "") & r.Text
        nodocorrente = r

        FG2.Select()
        Select Case r.Name
            Case "ivb"

                ' The save comes before Tag changes, so the grid is written to the list it came
                ' from; swapping the two steps would write the old grid into the new node's list.
                Salva_FG2()
                FG2.Tag = r.Name
                Load_VerticiBacino(FG2, 1)
                LblinfoC.Text = Lr(11625, "") & r.Text
                Lblinfo.Text = Note(1)
                '-------------------------------
            Case "vbq"
                Salva_FG2()

                FG2.Tag = r.Name
                Load_VerticiQuotati(FG2, 1)
                LblinfoC.Text = Lr(11625, "") & r.Text
                Lblinfo.Text = Note(5)

                '-------------------------------
            Case "asp"

                Salva_FG2()
                FG2.Tag = r.Name
                Load_AstaPrincipale(FG2, 1)
                LblinfoC.Text = Lr(11625, "") & r.Text
                Lblinfo.Text = Note(2)

            Case Else
                If Strings.Right(r.Name, 3) = "ass" Then

                    Salva_FG2()
                    FG2.Tag = r.Name
                    Load_AstaSecondaria(FG2, 1, Val(r.Name))
                    LblinfoC.Text = Lr(11625, "") & r.Text
                    Lblinfo.Text = Note(3)
                    '-------------------------------
                ElseIf Strings.Right(r.Name, 3) = "sz1" Then 'sez di chiusura #aaa.sz1

                    Salva_FG2()
                    FG2.Tag = r.Name
                    Load_LineaSezione(FG2, 1, Val(r.Name))
                    LblinfoC.Text = Lr(11625, "") & r.Text
                    Lblinfo.Text = Note(6)
                    '-------------------------------
                ElseIf Strings.Right(r.Name, 3) = "sbi" Then 'sez di chiusura #aaa.sbi
                    Salva_FG2()
                    FG2.Tag = r.Name
                    'Caso vertici sotto bacino
                    Load_VerticiSottoBacino(FG2, 1, Val(r.Name))
                    LblinfoC.Text = Lr(11625, "") & r.Text
                    Lblinfo.Text = Note(7)

                    '-------------------------------
                Else
                    ' Tag is cleared before the grid is blanked, so the next Salva_FG2 writes
                    ' nothing for a group or project node.
                    FG2.Tag = ""
                    LblinfoC.Text = Lr(54826, "") & Lr(50565, "")
                    Lblinfo.Text = Note(4)
                    Flex_LetCellText(FG2, 1, 1, FG2.Rows.Count - 1, FG2.Cols.Count - 1, "")
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Grid rows 1, 2 and 3 map to points P1, Pm and P2 of closing section jr of Bacino(j), with
    ''' columns 2 to 4 as X, Y and Z. Rows below 3 are ignored, and Salva_FG2 passes j = 1 and jr =
    ''' Val(Tag).
    ''' </summary>
    Public Sub Save_LineaSezione(ByRef FG2 As C1.Win.FlexGrid.C1FlexGrid, ByRef j As Short, ByRef jr As Short)
        'Carica le coordinate da FG2 a Matrice dei vertici(j)
        'Input J= posizione nel vettore delle coordinate dei vertici

        With Bacino(j)
            Dim ir As Short
            ir = 1
            '-------------------------

            .SezioniChiusura(jr).P1.X = ValR(FG2.Item(ir, 2))
            .SezioniChiusura(jr).P1.Y = ValR(FG2.Item(ir, 3))
            .SezioniChiusura(jr).P1.Z = ValR(FG2.Item(ir, 4))

            ir = 2
            .SezioniChiusura(jr).Pm.X = ValR(FG2.Item(ir, 2))
            .SezioniChiusura(jr).Pm.Y = ValR(FG2.Item(ir, 3))
            .SezioniChiusura(jr).Pm.Z = ValR(FG2.Item(ir, 4))

            ir = 3
            .SezioniChiusura(jr).P2.X = ValR(FG2.Item(ir, 2))
            .SezioniChiusura(jr).P2.Y = ValR(FG2.Item(ir, 3))
            .SezioniChiusura(jr).P2.Z = ValR(FG2.Item(ir, 4))

        End With
    End Sub


    Public Sub Load_LineaSezione(ByRef FG2 As C1.Win.FlexGrid.C1FlexGrid, ByRef j As Short, ByRef jr As Short)
        Dim ir As Short
        '-----
        Flex_LetCellText(FG2, 1, 1, FG2.Rows.Count - 1, FG2.Cols.Count - 1, "")

        With Bacino(j)

            ir = 1
            ' Column 1 holds text labels rather than numbers, so Val reads 0 on row 1 and the
            ' right-click menu keeps export and print disabled for this list.
            FG2.Item(ir, 1) = "Initial Point"
            FG2.Item(ir, 2) = VB6Replacer.Format(.SezioniChiusura(jr).P1.X, File_Type.RealNumberFormat)
            FG2.Item(ir, 3) = VB6Replacer.Format(.SezioniChiusura(jr).P1.Y, File_Type.RealNumberFormat)
            FG2.Item(ir, 4) = VB6Replacer.Format(.SezioniChiusura(jr).P1.Z, File_Type.RealNumberFormat)
            FG2.Item(ir, 5) = "Initial point of the section"

            ir = 2
            FG2.Item(ir, 1) = "Bottom Median Point"
            FG2.Item(ir, 2) = VB6Replacer.Format(.SezioniChiusura(jr).Pm.X, File_Type.RealNumberFormat)
            FG2.Item(ir, 3) = VB6Replacer.Format(.SezioniChiusura(jr).Pm.Y, File_Type.RealNumberFormat)
            FG2.Item(ir, 4) = VB6Replacer.Format(.SezioniChiusura(jr).Pm.Z, File_Type.RealNumberFormat)
            FG2.Item(ir, 5) = "Bottom Median Point"

            ir = 3
            FG2.Item(ir, 1) = "End point"
            FG2.Item(ir, 2) = VB6Replacer.Format(.SezioniChiusura(jr).P2.X, File_Type.RealNumberFormat)
            FG2.Item(ir, 3) = VB6Replacer.Format(.SezioniChiusura(jr).P2.Y, File_Type.RealNumberFormat)
            FG2.Item(ir, 4) = VB6Replacer.Format(.SezioniChiusura(jr).P2.Z, File_Type.RealNumberFormat)
            FG2.Item(ir, 5) = "End point of the section"

        End With
    End Sub

End Class
