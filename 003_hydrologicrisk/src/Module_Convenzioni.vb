' Shows a modal reminder dialog about the interpretive assumptions unless a per-user registry flag
' says to hide it. It also offers a link that opens the help file at a fixed topic.
' ShowReminderIfEnabled checks the flag, builds the dialog entirely in code, waits for it to close
' and stores the flag when the checkbox is ticked. OnApriConvenzioni is wired to the link's click
' event while the dialog is open. Every failure is swallowed, so the reminder never raises an
' error to its caller.
Imports System.Drawing
Imports System.Windows.Forms

Friend Module Module_Convenzioni
    ' Chiavi std SaveSetting / GetSetting (PC stessa macchina e utente condivisione binari)
    Private Const FLAG_SECTION As String = "Settings"
    Private Const FLAG_KEY As String = "HideConvenzioni"

    Public Sub ShowReminderIfEnabled(owner As IWin32Window)
        ' Flag registro: se l'utente ha già spuntato "Non mostrare piu'", saltiamo.
        Try
            ' Only the exact stored value "1" hides the dialog. With no stored value the default
            ' "0" lets it show, and a registry read error also falls through to showing it.
            If GetSetting(ClassPub.SW_R, "Settings", "HideConvenzioni", "0") = "1" Then Exit Sub
        Catch
        End Try

        Try
            Using frm As New Form
                frm.Text = "Suggerimento"
                frm.FormBorderStyle = FormBorderStyle.FixedDialog
                frm.StartPosition = FormStartPosition.CenterParent
                frm.MinimizeBox = False
                frm.MaximizeBox = False
                frm.ShowInTaskbar = False
                frm.AutoScaleMode = AutoScaleMode.Font
                ' The form and the panel both grow and shrink to fit their content, so no explicit
                ' size is set and the width follows the widest control.
                frm.AutoSize = True
                frm.AutoSizeMode = AutoSizeMode.GrowAndShrink
                frm.Padding = New Padding(14)

                ' Icona form (se file convenzioni.ico e' presente accanto all'exe).
                Try
                    Dim icoPath As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "convenzioni.ico")
                    If System.IO.File.Exists(icoPath) Then frm.Icon = New Icon(icoPath)
                Catch
                End Try

                ' Larghezza massima (puramente cosmetica; la massima riga di testo determina la larghezza effettiva)
                Dim maxWidth As Integer = 460

                ' A single-column panel adds one new row per control, so the five controls below
                ' stack vertically in the order they are added.
                Dim tlp As New TableLayoutPanel()
                tlp.ColumnCount = 1
                tlp.AutoSize = True
                tlp.AutoSizeMode = AutoSizeMode.GrowAndShrink
                tlp.Dock = DockStyle.Fill
                tlp.GrowStyle = TableLayoutPanelGrowStyle.AddRows

                Dim lblTitolo As New Label()
                lblTitolo.Text = Utility.Lr(60032, "Le Ipotesi interpretative")
                lblTitolo.Font = New Drawing.Font(frm.Font.FontFamily, frm.Font.Size + 1, FontStyle.Bold)
                lblTitolo.AutoSize = True
                ' A height of 0 in MaximumSize means no height limit, so the label wraps at 460
                ' pixels and grows downward as needed.
                lblTitolo.MaximumSize = New Size(maxWidth, 0)
                lblTitolo.Margin = New Padding(3, 3, 3, 10)

                Dim lblCorpo As New Label()
                lblCorpo.Text = Utility.Lr(60036, "Si raccomanda di valutare attentamente otticamente la  possibilita' che le aree di verifica e/o progetto siano oggetto di esondazioni. Esaminare sempre bene le ipotesi assunte.")
                lblCorpo.AutoSize = True
                lblCorpo.MaximumSize = New Size(maxWidth, 0)
                lblCorpo.Margin = New Padding(3, 0, 3, 10)

                Dim lnkManuale As New LinkLabel()
                lnkManuale.Text = Utility.Lr(60037, "Leggi ipotesi interpretative")
                lnkManuale.AutoSize = True
                lnkManuale.MaximumSize = New Size(maxWidth, 0)
                lnkManuale.Margin = New Padding(3, 0, 3, 12)
                ' The handler receives the LinkLabel as sender, and OnApriConvenzioni uses it as
                ' the parent of the help window.
                AddHandler lnkManuale.LinkClicked, AddressOf OnApriConvenzioni

                Dim chkNoMostra As New CheckBox()
                chkNoMostra.Text = Utility.Lr(60038, "Non mostrare piu' il here al reminder.")
                chkNoMostra.AutoSize = True
                chkNoMostra.Margin = New Padding(3, 0, 3, 10)

                Dim btnOK As New Button()
                btnOK.Text = "OK"
                ' Setting DialogResult makes the button close the modal dialog without a Click
                ' handler, and AcceptButton below also binds it to Enter.
                btnOK.DialogResult = DialogResult.OK
                btnOK.AutoSize = True
                btnOK.MinimumSize = New Size(88, 28)
                btnOK.Anchor = AnchorStyles.Right
                btnOK.Margin = New Padding(3, 4, 3, 3)

                tlp.Controls.Add(lblTitolo)
                tlp.Controls.Add(lblCorpo)
                tlp.Controls.Add(lnkManuale)
                tlp.Controls.Add(chkNoMostra)
                tlp.Controls.Add(btnOK)

                frm.Controls.Add(tlp)
                frm.AcceptButton = btnOK

                frm.ShowDialog(owner)

                ' The checkbox is read after ShowDialog returns, whichever way the dialog was
                ' closed (OK, Enter or the close box). It is read inside Using, before the form
                ' and its controls are disposed.
                If chkNoMostra.Checked Then
                    Try
                        SaveSetting(ClassPub.SW_R, "Settings", "HideConvenzioni", "1")
                    Catch
                    End Try
                End If
            End Using
        Catch
        End Try
    End Sub

    Private Sub OnApriConvenzioni(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try
            Dim pdfPath As String = ClassPub.HelpFile
            If String.IsNullOrEmpty(pdfPath) Then
                pdfPath = "hydrologicrisk.chm"
            End If
            ' For example "manuale" becomes "manuale.chm", while a path already ending in ".chm"
            ' is left unchanged.
            If Not pdfPath.EndsWith(".chm") Then pdfPath &= ".chm"

            Const topic As String = "Piene storiche Termini di Convenzione"

            ' The HTML Help viewer opens the file at the topic page (topic.html).
            ' Errors are ignored, so a failed open does nothing visible.
            Help.ShowHelp(TryCast(sender, Control), pdfPath, HelpNavigator.Topic, topic & ".html")
        Catch
        End Try
    End Sub

End Module
