' Edits drawing options held in Setup_Renamed through a dialog. Load fills the line-style combos,
' then Load_Opz copies colors, check states, the section prefix and thicknesses from the setup
' into the controls. Button 1 first runs Save_Opz to write the controls back; either button then
' writes the configuration through Form_Disegno.Salva_Config and closes. Choice must be set before
' the form loads to pick the starting tab, and colors move as OLE integers converted by
' ColorTranslator in both directions.
Imports Dormeto
Partial Friend Class Form_OpzioniDisegno
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Two entries keyed 1 and 2, each holding three values whose last element repeats the key.
    ''' </summary>
    Private ImgCmb As Dictionary(Of Int32, Object())
    ''' <summary>
    ''' Set by Load_Opz to 1 when the setup's vertex style is 1 and to 2 for any other value;
    ''' Save_Opz stores it back unchanged.
    ''' </summary>
    Private ImgCmb_SelectedItem As Int32
#Disable Warning BC42024 ' In questo caso non occorre che la variabile sia utilizzata in quanto inizializzata da proprietà
    Private VVV As Short
#Enable Warning BC42024 ' In questo caso non occorre che la variabile sia utilizzata in quanto inizializzata da proprietà

    Private Sub Commandg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Commandg_1.Click, _Commandg_0.Click
        ' Any sender other than _Commandg_0 is treated as button 1.
        Dim Index As Short = CShort(If(eventSender Is _Commandg_0, 0, 1))
        If Index = 1 Then
            ' Runs before Salva_Config so the written configuration includes the dialog's values;
            ' with button 0 the setup is written as it already stands.
            Call Save_Opz(1)
        End If

        Form_Disegno.Salva_Config(WritePath(aq.gk(62823)))
        Me.Close()
    End Sub

    Private Sub FRM_OPZIONI_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        ' Only 0 or 1 selects a tab; any other value leaves the designer's default tab.
        If VVV = 0 Or VVV = 1 Then SSTab1.SelectedIndex = VVV

        TranslateForm(Me)

        ImgCmb = New Dictionary(Of Int32, Object())
        ImgCmb.Add(1, {aq.gk(62566), Lr(50616, ""), 1})
        ImgCmb.Add(2, {aq.gk(62569), aq.gk(62350), 2})
        ImgCmb_SelectedItem = 1

        With CmbStileLinea1
            .Items.Clear()
            .Items.Add(Lr(50520, ""))
            .Items.Add(Lr(50521, ""))
            .Items.Add(Lr(50522, ""))
            .Items.Add(Lr(50523, ""))
            .Items.Add(Lr(50524, ""))
        End With

        With CmbStileLinea2
            .Items.Clear()
            .Items.Add(Lr(50520, ""))
            .Items.Add(Lr(50521, ""))
            .Items.Add(Lr(50522, ""))
            .Items.Add(Lr(50523, ""))
            .Items.Add(Lr(50524, ""))
        End With

        ' Must follow the combo fills: a SelectedIndex from the setup is only valid once the five
        ' items exist.
        Call Load_Opz(1)
    End Sub


    Sub Load_Opz(ByRef j As Short)
        ' A failing assignment, such as a stored line style outside 0 to 4, is skipped and the
        ' control keeps its previous value.
        On Error Resume Next
        _cColor_0.BackColor = ColorTranslator.FromOle(Setup_Renamed.ColoreBordo)
        _cColor_1.BackColor = ColorTranslator.FromOle(Setup_Renamed.ColoreInterno)
        Check1.CheckState = Setup_Renamed.Riempimento

        ' An empty prefix is replaced with the default in the setup itself, so the change persists
        ' even if the dialog closes without Save_Opz.
        If Len(Setup_Renamed.PrefissoSezioni) = 0 Then Setup_Renamed.PrefissoSezioni = aq.gk(62367)
        TxtNomisezioni.Text = Setup_Renamed.PrefissoSezioni

        If Setup_Renamed.StileVerticiQuotati = 1 Then
            ImgCmb_SelectedItem = 1
        Else
            ImgCmb_SelectedItem = 2
        End If

        _cColor_4.BackColor = ColorTranslator.FromOle(Setup_Renamed.ColoreVerticiQuotati)
        CmbStileLinea1.SelectedIndex = Setup_Renamed.StilelineaAstePrincipali
        _cColor_2.BackColor = ColorTranslator.FromOle(Setup_Renamed.ColoreAstePrincipali)
        CmbStileLinea2.SelectedIndex = Setup_Renamed.StilelineaAsteSecondartie
        _cColor_3.BackColor = ColorTranslator.FromOle(Setup_Renamed.ColoreAsteSecondarie)

        _ChkI_1.CheckState = Setup_Renamed.RTF_I(1)
        _ChkI_2.CheckState = Setup_Renamed.RTF_I(2)
        _ChkI_3.CheckState = Setup_Renamed.RTF_I(3)
        _ChkI_4.CheckState = Setup_Renamed.RTF_I(4)
        _ChkI_5.CheckState = Setup_Renamed.RTF_I(5)
        _ChkI_6.CheckState = Setup_Renamed.RTF_I(6)
        _ChkI_7.CheckState = Setup_Renamed.RTF_I(7)

        _ChkO_1.CheckState = Setup_Renamed.RTF_O(1)
        _ChkO_2.CheckState = Setup_Renamed.RTF_O(2)
        _ChkO_3.CheckState = Setup_Renamed.RTF_O(3)
        _ChkO_4.CheckState = Setup_Renamed.RTF_O(4)

        TxtSpBacino.Text = Setup_Renamed.SpessoreContornoBacino
        TxtSpaste.Text = Setup_Renamed.SpessoreAste
    End Sub

    ''' <summary>
    ''' Stores the dialog's values into the drawing setup, the mirror of Load_Opz.
    ''' </summary>
    Sub Save_Opz(ByRef j As Short)
        Setup_Renamed.ColoreBordo = ColorTranslator.ToOle(_cColor_0.BackColor)
        Setup_Renamed.ColoreInterno = ColorTranslator.ToOle(_cColor_1.BackColor)
        Setup_Renamed.Riempimento = Check1.CheckState
        Setup_Renamed.PrefissoSezioni = TxtNomisezioni.Text
        Setup_Renamed.StileVerticiQuotati = ImgCmb_SelectedItem
        Setup_Renamed.ColoreVerticiQuotati = ColorTranslator.ToOle(_cColor_4.BackColor)
        Setup_Renamed.StilelineaAstePrincipali = CmbStileLinea1.SelectedIndex
        Setup_Renamed.ColoreAstePrincipali = ColorTranslator.ToOle(_cColor_2.BackColor)
        Setup_Renamed.StilelineaAsteSecondartie = CmbStileLinea2.SelectedIndex
        Setup_Renamed.ColoreAsteSecondarie = ColorTranslator.ToOle(_cColor_3.BackColor)
        ' Index 0 is left empty so each array position matches the one-based RTF_I and RTF_O
        ' indices 1 to 7 and 1 to 4.
        Dim ChkI() As CheckBox = {Nothing, _ChkI_1, _ChkI_2, _ChkI_3, _ChkI_4, _ChkI_5, _ChkI_6, _ChkI_7}
        Dim ChkO() As CheckBox = {Nothing, _ChkO_1, _ChkO_2, _ChkO_3, _ChkO_4}
        For n As Integer = 1 To 7
            Setup_Renamed.RTF_I(n) = ChkI(n).CheckState
        Next
        For n As Integer = 1 To 4
            Setup_Renamed.RTF_O(n) = ChkO(n).CheckState
        Next
        ' The thickness text boxes are converted through ValR rather than assigned directly as in
        ' Load_Opz.
        Setup_Renamed.SpessoreContornoBacino = ValR(TxtSpBacino.Text)
        Setup_Renamed.SpessoreAste = ValR(TxtSpaste.Text)
    End Sub

    Private Sub cColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cColor_3.Click, _cColor_2.Click, _cColor_1.Click, _cColor_4.Click, _cColor_0.Click

        Using CommonDialog1Color As New ColorDialog
            With CommonDialog1Color
                ' The dialog opens on the clicked button's current color; cancelling leaves that
                ' color unchanged.
                .Color = CType(eventSender, Button).BackColor
                If .ShowDialog = Windows.Forms.DialogResult.OK Then CType(eventSender, Button).BackColor = .Color
            End With
        End Using


    End Sub


    Private Sub Frame5_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Frame5.DoubleClick
        ' The first box's state is copied onto the other six, so a double-click on the frame sets
        ' all seven alike.
        _ChkI_1.CheckState = _ChkI_1.CheckState
        _ChkI_2.CheckState = _ChkI_1.CheckState
        _ChkI_3.CheckState = _ChkI_1.CheckState
        _ChkI_4.CheckState = _ChkI_1.CheckState
        _ChkI_5.CheckState = _ChkI_1.CheckState
        _ChkI_6.CheckState = _ChkI_1.CheckState
        _ChkI_7.CheckState = _ChkI_1.CheckState
    End Sub


    ''' <summary>
    ''' Write-only; the stored value is read once, in the Load handler.
    ''' </summary>
    Public WriteOnly Property Choice() As Short
        Set(ByVal Value As Short)
            VVV = Value
        End Set
    End Property

End Class
