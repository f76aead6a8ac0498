' Shows a tree of the project, its GIS summary, the basin and each closing section, and lets the
' user view and edit the measures stored in Bacino(1).SezioniChiusura. On load the form builds the
' tree with RinfrescaAlbero and simulates a click on the basin node. Trv_NodeClick maps the
' clicked node to a section index, and Load_Text fills the text boxes from that section,
' converting metres to kilometres. When any box loses focus, Text1_Leave reads the index back from
' the selected node's key and writes every box into the same section, scaling kilometres back to
' metres. The lock button toggles the shared DatiBloccati flag and its caption.
Partial Friend Class Form_Sintesi
	Inherits System.Windows.Forms.Form

    Private DislivelloMedioBacino As Single
    Private NomeBacino As String
    Private AreaBacino As Single
    Private PerimetroBacino As Single
    Private LunghezzaAsta As Single
    Private Altitudinemedia As Single
    Private PendenzaMediaFiume As Single
    Private Area As Single
    Private Xg As Single
    Private Yg As Single

    Private Sub CmdBlocca_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdBlocca.Click
        ' Flips the shared lock flag; the caption then shows the text for the new state, the same
        ' choice the Load handler makes when the form opens.
        DatiBloccati = Not DatiBloccati
        If DatiBloccati Then
            CmdBlocca.Text = Lr(50594, "")
        Else
            CmdBlocca.Text = Lr(50595, "")
        End If
    End Sub

    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmdok.Click
        Me.Close()
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' This handler can only run in the debug build, since the Load handler hides this button
        ' otherwise.
        Me.WindowState = FormWindowState.Maximized
        Stampa_Idrografica(Tx)
    End Sub

    Private Sub FRM_SINTESI_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        L_Avviso.Visible = False
        If VERSION = T_Version.T_DEBUG Then
            Command1.Visible = True
        Else
            Command1.Visible = False
        End If

        TranslateForm(Me)
        ' Section 0 stands for the whole basin, so it takes the basin's name before the tree is
        ' built.
        Bacino(1).SezioniChiusura(0).Nome = Bacino(1).DatiGen.NomeBacino

        If DatiBloccati Then
            CmdBlocca.Text = Lr(50594, "")
        Else
            CmdBlocca.Text = Lr(50595, "")
        End If

        RinfrescaAlbero()

        ' Three nodes must exist before the root, "sintesi" and "bacino" levels can be indexed.
        ' The "bacino" node loads the whole basin.
        If Trv.GetNodeCount(True) >= 3 Then
            ' Setting SelectedNode does not raise NodeMouseClick, so the handler is called
            ' directly to fill the boxes for the basin.
            Trv.SelectedNode = Trv.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0)
            Dim node As TreeNode = Trv.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0)
            Trv_NodeClick(Trv, New TreeNodeMouseClickEventArgs(node, MouseButtons.None, 0, 0, 0))
        End If
        ' The author text is appended to the label's existing caption each time the form loads.
        Me._Lbl1_2.Text = Me._Lbl1_2.Text + Autore_TC()
    End Sub

    Public Sub RinfrescaAlbero()

        With Trv
            ' Rebuilds the tree from scratch, so it can be called again after the sections change.
            .Nodes.Clear()
            With .Nodes.Add("Progetto", My.Application.Info.Title)
                .NodeFont = FontChangeBold(.NodeFont, True)
            End With

            ' Nodes.Find searches the whole tree and returns an array; its first element is the
            ' node just added.
            .Nodes.Find("Progetto", True)(0).Nodes.Add("sintesi", Lr(50193, "") & " GIS")
            ' An empty basin name is replaced with a default in the basin data itself, not only in
            ' the tree.
            If (Len(Bacino(1).DatiGen.NomeBacino) = 0) Then
                Bacino(1).DatiGen.NomeBacino = Lr(50193, "") & " analizzato"
            End If
            .Nodes.Find("sintesi", True)(0).Nodes.Add("bacino", Bacino(1).DatiGen.NomeBacino)

            Dim stringa As String

            ' Index 0 is the whole basin and already has the bacino node, so sections start at 1.
            ' Each key is the index plus Sc: section 3 becomes 3Sc, which Val later turns back
            ' into 3.
            For i As Int16 = 1 To UBound(Bacino(1).SezioniChiusura)
                stringa = CStr(i) + "Sc"
                'Aggiunge le sezioni di chiusura dei bacini 
                .Nodes.Find("sintesi", True)(0).Nodes.Add(stringa, "Sezione (" + Bacino(1).SezioniChiusura(i).Nome + ")")
            Next

            .ExpandAll()
        End With
    End Sub


	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Text1_9.Leave, _Text1_10.Leave, _Text1_1.Leave, _Text1_12.Leave, _Text1_13.Leave, _Text1_11.Leave, _Text1_8.Leave, _Text1_7.Leave, _Text1_6.Leave, _Text1_5.Leave, _Text1_4.Leave, _Text1_16.Leave, _Text1_15.Leave, _Text1_14.Leave, _Text1_2.Leave, _Text1_3.Leave, _Text1_0.Leave
        ' Any statement that fails is skipped, and execution moves on to the next one.
        On Error Resume Next
        Dim i As Short
        ' Only the nodes that Trv_NodeClick loads, the basin and the sections, are written back.
        If Trv.SelectedNode.Name <> "bacino" And Microsoft.VisualBasic.Right(Trv.SelectedNode.Name, 2) <> "Sc" Then Exit Sub
        ' Val reads the leading digits of the key: 3Sc gives 3, and bacino gives 0, the whole
        ' basin.
        i = CShort(Val(Trv.SelectedNode.Name))

        With Bacino(1).SezioniChiusura(i)

            ' The boxes show kilometres and square kilometres, while the section stores metres and
            ' square metres. For example, 12.5 km² is stored as 12,500,000.
            .AreaBacino = ValR(_Text1_1.Text) * 1000000
            .LunghezzaAstaPrincipale = ValR(_Text1_2.Text) * 1000
            .AltitudinemediaBacino = ValR(_Text1_3.Text)
            .Pendenza_MediaFiume = ValR(_Text1_4.Text)
            .PerimetroBacino = ValR(_Text1_5.Text) * 1000
            .BaricentroBacino.x = ValR(_Text1_7.Text) * 1000
            .BaricentroBacino.Y = ValR(_Text1_3.Text) * 1000
            .PendenzaBacino = ValR(_Text1_9.Text)
            .AltitudineMaxBacino = ValR(_Text1_11.Text)
            .AltitudinemediaBacino = ValR(_Text1_6.Text)
            .AltitudineMinBacino = ValR(_Text1_13.Text)
            .FattoreFormaBacino = ValR(_Text1_14.Text)
            .DensitaDrenaggioBacino = ValR(_Text1_15.Text)
            .MassimoOrdineBacino = ValR(_Text1_16.Text)

            .LarghezzaBacinoMax = ValR(_Text1_12.Text)

            .QuotaSezioneChiusura = ValR(_Text1_8.Text)
            .Pendenza_MediaFiume = ValR(_Text1_4.Text)
            .Tc = ValR(_Text1_10.Text)
        End With

    End Sub

    Private Sub Trv_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Trv.NodeMouseClick
        Dim i As Short
        Dim nodex As TreeNode = eventArgs.Node
        ' The name box shows the clicked node's text even for nodes that load no data.
        _Text1_0.Text = nodex.Text
        i = -1
        ' The basin node shows the whole basin (section 0), which Text1_Leave writes back to.
        If nodex.Name = "bacino" Then
            i = 0
        Else
            ' Section nodes are keyed "<n>Sc". Other nodes leave i at -1 and only change the
            ' name box.
            If Microsoft.VisualBasic.Right(nodex.Name, 2) = "Sc" Then
                i = CShort(Val(nodex.Name))
            End If

        End If

        ' Load_Text runs only for the basin node and the section nodes.
        If i <> -1 Then Load_Text(i)
    End Sub

    Public Sub Load_Text(ByRef jk As Short)
        ' Two decimals with thousands grouping, used for most of the boxes.
        Dim f1 As String = "##,##0.00"

        With Bacino(1).SezioniChiusura(jk)
            ' Divides by the same factors that Text1_Leave multiplies by, so a round trip keeps
            ' the stored units.
            _Text1_1.Text = VB6Replacer.Format(.AreaBacino / 1000000, "")
            _Text1_5.Text = VB6Replacer.Format(.PerimetroBacino / 1000, f1)
            _Text1_7.Text = VB6Replacer.Format(.BaricentroBacino.x / 1000, f1)
            _Text1_3.Text = VB6Replacer.Format(.BaricentroBacino.Y / 1000, f1)

            _Text1_11.Text = VB6Replacer.Format(.AltitudineMaxBacino, f1)
            _Text1_6.Text = VB6Replacer.Format(.AltitudinemediaBacino, f1)
            _Text1_13.Text = VB6Replacer.Format(.AltitudineMinBacino, f1)
            _Text1_12.Text = VB6Replacer.Format(.LarghezzaBacinoMax, f1)

            _Text1_9.Text = VB6Replacer.Format(.PendenzaBacino, f1)
            ' These three values are shown without the two-decimal format.
            _Text1_14.Text = CStr(.FattoreFormaBacino)
            _Text1_15.Text = CStr(.DensitaDrenaggioBacino)
            _Text1_16.Text = CStr(.MassimoOrdineBacino)

            _Text1_8.Text = VB6Replacer.Format(.QuotaSezioneChiusura, f1)
            _Text1_2.Text = VB6Replacer.Format(.LunghezzaAstaPrincipale / 1000, f1)

            _Text1_4.Text = VB6Replacer.Format(.Pendenza_MediaFiume, f1)
            _Text1_10.Text = VB6Replacer.Format(.Tc, f1)

        End With
        ' The warning label appears when the stored mean river slope is negative.
        L_Avviso.Visible = (Bacino(1).SezioniChiusura(jk).Pendenza_MediaFiume < 0)
    End Sub

End Class
