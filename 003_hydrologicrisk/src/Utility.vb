' Shared user-interface helpers for the program's forms. They translate ribbon, status bar, menu
' and context-menu texts through Lr, with each control's Tag holding a numeric text id, and they
' wire one command handler to every ribbon item. They also size FlexGrid columns, export or copy a
' canvas view as an image, and show tray notifications. The ribbon helpers all walk the same tree
' of tabs, contextual tab groups and the three application-menu panes, then hand each item
' collection to a per-item routine. EsportaCanvasImage asks DoubleDialog for a pixel size first,
' then a save dialog for the path and format, and the NotifyIcon helpers rely on
' ReleaseNotifyIconOnClose to dispose each icon they create.
Imports C1.Win.Ribbon
Imports Geostru.xDirectCad
Imports Geostru.xDirectCad.GeoStruCad.Dxf.Entities
Imports Geostru.xDirectCad.GeoStruCad.Objects
Imports Geostru.xDirectCad.GeoStruCad.Utility
Imports C1.Win.FlexGrid
Imports System.Security.Cryptography
Imports System.IO
Imports System.Drawing.Imaging
Imports Geostru.Translation
Imports System.Data.Common

Partial Module Utility
#Region "CRYPT"

    Public Const XtremeSuiteControls_CheckBoxValue_xtpChecked As CheckState = CheckState.Checked
    Public Const XtremeSuiteControls_CheckBoxValue_xtpUnchecked As CheckState = CheckState.Unchecked
    Public AnimazioneAnalisi As Boolean
    Public Const FILTRO_IMMAGINI =
                           "Image files (*.bmp, *.jpg, *png)|*.bmp;*.jpg;*.png"   'Image
    Public InitStrutturePiezometricaInCorso As Boolean = False
    ''' <summary>
    ''' A combo box entry that pairs display text with a Short value. Get_ItemData casts items back
    ''' to this structure, so it only works on combos filled with ItemData values.
    ''' </summary>
    Public Structure ItemData
        Public Property Text As String
        Public Property Value As Short
    End Structure

    ''' <summary>
    ''' The result is read from ClassRegistrazione.LicenzaGPA_WP.PasswordEncry, and it is the same
    ''' whatever source is passed.
    ''' </summary>
    Friend Function GetEncryptionPassword(ByVal source As String) As String
        Return ClassRegistrazione.LicenzaGPA_WP.PasswordEncry
    End Function


#End Region


    ''' <summary>
    ''' Strips both the folder and the extension, for example "C:\app\prog.exe" gives "prog".
    ''' </summary>
    Public Function GB_EstraiNomeFile(nomeFileEXE As String) As String

        Return Path.GetFileNameWithoutExtension(nomeFileEXE)
    End Function
    ''' <summary>
    ''' The answer depends only on VersioneDiprovaGPA_WP(""), so it is True exactly when that check
    ''' does not report a trial, and it is the same for every l.
    ''' </summary>
    Public Function ClassRegistrazione_FunzioneAbilitata(l As String) As Boolean
        Return Not ClassRegistrazione.VersioneDiprovaGPA_WP("")
    End Function

    ''' <summary>
    ''' Blocks the calling thread until the started program exits. UseShellExecute lets documents
    ''' open in their associated application as well as running executables.
    ''' </summary>
    Public Sub ShellandWait(ProcessPath As String)
        Try
            Dim Instance As New Process
            With Instance.StartInfo
                .FileName = ProcessPath
                .WindowStyle = ProcessWindowStyle.Normal
                .UseShellExecute = True
            End With

            ' Start returns False when no new process was started, and in that case nothing is
            ' awaited.
            If Instance.Start() Then Instance.WaitForExit()
            Instance.Close()
        Catch
            ' Any failure to start shows a message with the path appended, and nothing is thrown
            ' to the caller.
            MessageBox.Show(aq.gk(9618) & ProcessPath, aq.gk(9476))
        End Try
    End Sub

    ''' <summary>
    ''' Opens a document or web address with the system's opener and does not wait for it. On Mono the
    ''' shell start waits for xdg-open and fails for what is not a program, so xdg-open is started itself.
    ''' A failed start shows the same message as ShellandWait.
    ''' </summary>
    Public Sub ApriConShell(ByVal Target As String)
        Try
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                ' The quotes keep a path that contains spaces as a single argument to xdg-open.
                Process.Start(New ProcessStartInfo("xdg-open", """" & Target & """") With {.UseShellExecute = False})
            Else
                Process.Start(New ProcessStartInfo(Target) With {.UseShellExecute = True})
            End If
        Catch
            MessageBox.Show(aq.gk(9618) & Target, aq.gk(9476))
        End Try
    End Sub


#Region "TRADUZIONI"

    ''' <summary>
    ''' The text lookup used by every translation helper below. Controls carry their numeric text id
    ''' in Tag and their current text serves as the fallback.
    ''' </summary>
    Public Function Lr(ByRef Id As Object, Optional ByRef s As String = "") As String
        ' With no id, or a tag that is not a whole number (such as a list "18,21"), the fallback
        ' text comes back unchanged.
        If (Id Is Nothing OrElse String.IsNullOrWhiteSpace(Id)) OrElse Not Integer.TryParse(CStr(Id), 0) Then
            Return s
        End If

        ' A tag such as "42" is passed on as 42, with s as the fallback text for the translation
        ' service.
        Return ClassTranslate.Translate().Lr(CInt(Id), s)
    End Function

#End Region
    Public ReadOnly Property H_TESTI_PIXELFIXED As Single
        Get
            Return 10
        End Get
    End Property
    ''' <summary>
    ''' Copies LargeImage into SmallImage for the buttons and toggle buttons of every tab,
    ''' contextual tab and application-menu pane, so items drawn at small size show the large
    ''' picture. With setTooltip, each of them also gets its own text as a tooltip.
    ''' </summary>
    Public Sub Set32IconRibbon(ByRef ribbon As C1.Win.Ribbon.C1Ribbon, Optional setTooltip As Boolean = False)

        For Each t As RibbonTab In ribbon.Tabs
            For Each g As C1.Win.Ribbon.RibbonGroup In t.Groups
                Sett32IconItem(g.Items, setTooltip)
            Next
        Next
        For Each c As RibbonContextualTabGroup In ribbon.ContextualTabGroups
            For Each t As RibbonTab In c.Tabs
                For Each g As C1.Win.Ribbon.RibbonGroup In t.Groups
                    Sett32IconItem(g.Items, setTooltip)
                Next
            Next
        Next

        Sett32IconItem(ribbon.ApplicationMenu.LeftPaneItems, setTooltip)
        Sett32IconItem(ribbon.ApplicationMenu.RightPaneItems, setTooltip)
        Sett32IconItem(ribbon.ApplicationMenu.BottomPaneItems, setTooltip)
    End Sub
    ''' <summary>
    ''' Works on one level only, so items nested inside menus or split buttons are left unchanged.
    ''' </summary>
    Private Sub Sett32IconItem(Items As RibbonItemCollection, Optional setTooltip As Boolean = False)
        For Each item As C1.Win.Ribbon.RibbonItem In Items
            ' This is an exact type test, so classes derived from these item types do not match,
            ' unlike the TypeOf checks in AddItemHandler.
            If item.GetType Is GetType(RibbonToggleButton) Then
                DirectCast(item, RibbonToggleButton).SmallImage = DirectCast(item, RibbonToggleButton).LargeImage
                If setTooltip Then
                    DirectCast(item, RibbonToggleButton).ToolTip = DirectCast(item, RibbonToggleButton).Text
                End If
            ElseIf item.GetType Is GetType(RibbonButton) Then
                DirectCast(item, RibbonButton).SmallImage = DirectCast(item, RibbonButton).LargeImage
                If setTooltip Then
                    DirectCast(item, RibbonButton).ToolTip = DirectCast(item, RibbonButton).Text
                End If
            End If
        Next
    End Sub


    'TRADUZIONI
    Public Sub AddStatusBarHandler(ByRef ribbon As C1StatusBar, ExecuteRibbon As EventHandler)
        AddItemHandler(ribbon.LeftPaneItems, ExecuteRibbon)
        AddItemHandler(ribbon.RightPaneItems, ExecuteRibbon)
    End Sub
    ''' <summary>
    ''' Call this once per ribbon, because each call adds another subscription and the handler would
    ''' then run once per subscription for every click.
    ''' </summary>
    Public Sub AddRibbonHandler(ByRef ribbon As C1.Win.Ribbon.C1Ribbon,
                               ExecuteRibbon As EventHandler)

        For Each t As RibbonTab In ribbon.Tabs
            For Each g As C1.Win.Ribbon.RibbonGroup In t.Groups
                AddItemHandler(g.Items, ExecuteRibbon)
            Next
        Next
        For Each c As RibbonContextualTabGroup In ribbon.ContextualTabGroups
            For Each t As RibbonTab In c.Tabs
                For Each g As C1.Win.Ribbon.RibbonGroup In t.Groups
                    AddItemHandler(g.Items, ExecuteRibbon)
                Next
            Next
        Next
        AddItemHandler(ribbon.ApplicationMenu.LeftPaneItems, ExecuteRibbon)
        AddItemHandler(ribbon.ApplicationMenu.RightPaneItems, ExecuteRibbon)
        AddItemHandler(ribbon.ApplicationMenu.BottomPaneItems, ExecuteRibbon)
    End Sub
    ''' <summary>
    ''' Joins each command item of the collection to the handler: combo boxes by their selection,
    ''' buttons, toggles, check boxes and list items by Click, split buttons with their sub-items
    ''' and menus through theirs. The handler finds the command number in the item's Tag.
    ''' </summary>
    Public Sub AddItemHandler(ByVal Items As RibbonItemCollection, ByVal ExecuteRibbon As EventHandler)
        For Each item As C1.Win.Ribbon.RibbonItem In Items
            ' Menus and split buttons are tested before the plain button case so that their
            ' sub-items are walked as well. Only a split button also answers its own Click.
            If TypeOf item Is RibbonComboBox Then
                AddHandler DirectCast(item, RibbonComboBox).SelectedIndexChanged, ExecuteRibbon
            ElseIf TypeOf item Is RibbonMenu Then
                AddItemHandler(DirectCast(item, RibbonMenu).Items, ExecuteRibbon)
            ElseIf TypeOf item Is RibbonSplitButton Then
                AddHandler item.Click, ExecuteRibbon
                AddItemHandler(DirectCast(item, RibbonSplitButton).Items, ExecuteRibbon)
            ElseIf TypeOf item Is RibbonButton OrElse TypeOf item Is RibbonToggleButton OrElse
                   TypeOf item Is RibbonCheckBox OrElse TypeOf item Is RibbonListItem Then
                AddHandler item.Click, ExecuteRibbon
            End If
        Next
    End Sub
    Public Sub SetStatusBarTextByLanguage(ByRef ribbon As C1StatusBar)
        SetItemTextByLanguage(ribbon.RightPaneItems)
        SetItemTextByLanguage(ribbon.LeftPaneItems)
    End Sub
    ''' <summary>
    ''' Tab captions are translated and then upper-cased. A normal tab passes its Tag even when it
    ''' is Nothing, and Lr then returns the original caption, so "Home" with no tag becomes "HOME".
    ''' Groups with an empty tag keep their caption, but their items are still translated.
    ''' </summary>
    Public Sub SetRibbonTextByLanguage(ByRef ribbon As C1Ribbon)
        For Each tab As RibbonTab In ribbon.Tabs
            tab.Text = Lr(tab.Tag, tab.Text).ToUpper
            For Each group As RibbonGroup In tab.Groups
                If Not group.Tag Is Nothing AndAlso
                    group.Tag.ToString <> "" Then
                    group.Text = Lr(group.Tag, group.Text)
                End If
                SetItemTextByLanguage(group.Items)
            Next
        Next
        For Each contextTab As RibbonContextualTabGroup In ribbon.ContextualTabGroups
            ' Contextual groups and their tabs are touched only when they have a Tag, so untagged
            ' ones keep their original case.
            If Not contextTab.Tag Is Nothing Then
                contextTab.Text = Lr(contextTab.Tag, contextTab.Text).ToUpper
            End If

            For Each tab As RibbonTab In contextTab.Tabs
                If Not tab.Tag Is Nothing Then
                    tab.Text = Lr(tab.Tag, tab.Text).ToUpper
                End If

                For Each group As RibbonGroup In tab.Groups
                    If Not group.Tag Is Nothing AndAlso
                    group.Tag.ToString <> "" Then
                        group.Text = Lr(group.Tag, group.Text)
                    End If
                    SetItemTextByLanguage(group.Items)
                Next
            Next
        Next
        SetItemTextByLanguage(ribbon.ApplicationMenu.LeftPaneItems)
        SetItemTextByLanguage(ribbon.ApplicationMenu.RightPaneItems)
        SetItemTextByLanguage(ribbon.ApplicationMenu.BottomPaneItems)
    End Sub
    ''' <summary>
    ''' Matches exact item types and recurses into split buttons and menus. A combo box gets its
    ''' Label translated rather than its Text, and any other item type is left as it is.
    ''' </summary>
    Private Sub SetItemTextByLanguage(ByRef Items As RibbonItemCollection)
        For Each item As C1.Win.Ribbon.RibbonItem In Items
            If item.GetType Is GetType(RibbonToggleButton) Then
                Dim i As RibbonToggleButton = item
                i.Text = Lr(item.Tag, i.Text)
            ElseIf item.GetType Is GetType(RibbonButton) Then
                Dim b As RibbonButton = item
                b.Text = Lr(item.Tag, b.Text)
            ElseIf item.GetType Is GetType(RibbonTextBox) Then
                Dim tb As RibbonTextBox = item
                tb.Text = Lr(item.Tag, tb.Text)
            ElseIf item.GetType Is GetType(RibbonCheckBox) Then
                Dim Ribchk As RibbonCheckBox = item
                Ribchk.Text = Lr(item.Tag, Ribchk.Text)
            ElseIf item.GetType Is GetType(RibbonNumericBox) Then
                Dim nm As RibbonNumericBox = item
                nm.Text = Lr(item.Tag, nm.Text)
            ElseIf item.GetType Is GetType(RibbonSplitButton) Then
                Dim sb As RibbonSplitButton = item
                sb.Text = Lr(item.Tag, sb.Text)
                SetItemTextByLanguage(sb.Items)
            ElseIf item.GetType Is GetType(RibbonMenu) Then
                Dim ms As RibbonMenu = item
                ms.Text = Lr(item.Tag, ms.Text)
                SetItemTextByLanguage(ms.Items)
            ElseIf item.GetType Is GetType(RibbonComboBox) Then
                Dim cmb As RibbonComboBox = item
                cmb.Label = Lr(item.Tag, cmb.Label)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Applies the common grid look: no column dragging or sorting, a light 3D border, a centred
    ''' header row, word wrap in the Normal style, and buttons shown only while a cell is being
    ''' edited.
    ''' </summary>
    Public Sub SetFGridProperties(fg As C1.Win.FlexGrid.C1FlexGrid, Optional autoLastW As Boolean = False)
        fg.AllowDragging = AllowDraggingEnum.None
        fg.AllowSorting = AllowSortingEnum.None
        If fg.BorderStyle <> C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D Then
            fg.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        End If
        fg.Rows(0).TextAlign = TextAlignEnum.CenterTop
        fg.Styles("Normal").WordWrap = True
        ' The last column only gains ExtendLastCol when asked; a False here does not reset a value
        ' set earlier.
        If autoLastW Then fg.ExtendLastCol = True
        fg.ShowButtons = ShowButtonsEnum.WhenEditing
        fg.Font = New Font(aq.gk(9488), 8.0F)
    End Sub

    ''' <summary>
    ''' Spreads fg.Width evenly over the columns. colNumber counts the data columns without the
    ''' first one, and any visible scroll bar reserves 20 pixels. Widths are floored, so a leftover
    ''' of a few pixels stays at the right edge.
    ''' </summary>
    Public Sub SetFGridColWidth(fg As C1.Win.FlexGrid.C1FlexGrid,
                                firstVisible As Boolean,
                                colNumber As Integer,
                                Optional firstSameWidth As Boolean = False,
                                Optional autoSizeFirstRow As Boolean = True,
                                Optional firstColWidth As Integer = 0)

        Dim colWidth As Integer
        Dim verticalScrollBarWidth As Integer
        Dim firstColW As Integer = 0
        If firstVisible Then

            If firstSameWidth Then

                ' Example: with Width 421, scroll bars shown and colNumber 4, the result is
                ' Floor((421 - 1 - 20) / 5) = 80 for every column, the first one included.
                verticalScrollBarWidth = If(fg.ScrollBarsVisible <> 0, 20, 0)

                colWidth = Math.Floor((fg.Width - 1 - verticalScrollBarWidth) / (colNumber + 1))

                For i As Integer = 0 To fg.Cols.Count - 1
                    fg.Cols(i).Width = colWidth
                Next
                ' Jumps over the per-column pass below so the uniform widths are not overwritten.
                GoTo fine

            Else
                ' Without an explicit width, a visible first column gets 23 pixels. A hidden first
                ' column keeps firstColW at 0, which collapses it.
                firstColW = If(firstColWidth > 0, firstColWidth, 23)

            End If
        End If

        fg.Cols(0).Width = firstColW

        verticalScrollBarWidth = If(fg.ScrollBarsVisible <> 0, 20, 0)

        ' Example: with Width 424, a first column of 23, scroll bars shown and colNumber 4, this
        ' gives Floor((424 - 23 - 20 - 1) / 4) = 95. In this branch colNumber must be above zero.
        colWidth = Math.Floor((fg.Width - firstColW - verticalScrollBarWidth - 1) / colNumber)

        For i As Integer = 1 To fg.Cols.Count - 1
            fg.Cols(i).Width = colWidth
        Next

fine:
        ' Lets the header grow taller for wrapped text, which relies on the WordWrap set in
        ' SetFGridProperties.
        If autoSizeFirstRow Then fg.AutoSizeRow(0)

    End Sub


    Friend Sub TranslateForm(v As Form)
        ClassTranslate.Translate.translateForm(v)
    End Sub

    ''' <summary>
    ''' Translates each item and then turns marker items into separators. Items are first collected
    ''' in related_item and replaced after the loop, because changing cMS.Items inside its own For
    ''' Each would throw.
    ''' </summary>
    Friend Sub Translate_ContextMenu(cMS As ContextMenuStrip)
        Dim related_sep As String = "Visualizza tutto i Trattamenti"
        Dim related_item As ToolStripItem() = New ToolStripItem(-1) {}
        Dim item_id As Integer = 0
        For Each cme As ToolStripItem In cMS.Items
            ' Tag is an Object, and a Tag of Nothing compares equal to "", so untagged items take
            ' the branch below.
            If cme.Tag <> "" Then
                cme.Text = Lr(cme.Tag, cme.Text)
            Else
                ' For untagged items, a leading number is used as the id, for example "12 Copia"
                ' looks up id 12 with the whole text as the fallback.
                Dim arr() As String = cme.Text.Split(" ")
                If arr.Length > 0 Then
                    If Not String.IsNullOrWhiteSpace(arr(0)) Then
                        If Integer.TryParse(arr(0), item_id) Then
                            cme.Text = Lr(item_id, cme.Text)
                        End If
                    End If
                End If
            End If
            ' An item is marked when its trimmed text is any substring of related_sep, and that
            ' includes an empty text.
            If related_sep.Contains(cme.Text.Trim) Then
                ' The array grows by one slot for each match, and the new item goes into the last
                ' slot.
                ReDim Preserve related_item(related_item.Length)
                related_item(UBound(related_item)) = cme
            End If
        Next
        If related_item.Length > 0 Then
            Dim i As Integer
            For Each itm As ToolStripItem In related_item
                i = cMS.Items.IndexOf(itm)
                cMS.Items.Remove(itm)
                ' The separator is inserted at the index the removed item had, so the menu keeps
                ' its order.
                cMS.Items.Insert(i, New ToolStripSeparator)
            Next
        End If
    End Sub 'Translate_ContextMenu

    ''' <summary>
    ''' Every top-level item must be a ToolStripMenuItem or the loop variable cast fails. Only the
    ''' first level of drop-down items is translated, because Translate_MenuItems does not descend
    ''' further.
    ''' </summary>
    Friend Sub Translate_MenuStrip(cMS As MenuStrip)
        For Each tsm As ToolStripMenuItem In cMS.Items
            tsm.Text = Lr(tsm.Tag, tsm.Text)
            Translate_MenuItems(tsm.DropDownItems)
        Next
    End Sub

    Private Sub Translate_MenuItems(menuItems As ToolStripItemCollection)
        ' Every kind of item, separators included, is run through Lr.
        For Each tsm As ToolStripItem In menuItems
            tsm.Text = Lr(tsm.Tag, tsm.Text)
        Next
    End Sub 'Translate_MenuItems

#Region "SHOW CADENZ"
    Friend Function DisegnaPunto(ByVal CAD As Geostru.xDirectCad.GeoStruCad.DirectCAD, x As Single, y As Single, colore As Color) As GCadPoint
        Return CAD.dwPoint(x, y, colore, 5.0F, GCadPoint.ShapeAspect.point, True)
    End Function

    ''' <summary>
    ''' The item at index must be an ItemData, otherwise the CType fails.
    ''' </summary>
    Public Function Get_ItemData(cmb As ComboBox, index As Short) As Short
        Return CType(cmb.Items(index), ItemData).Value
    End Function

    ''' <summary>
    ''' Stops at once when the service is not allowed. Otherwise it lets the user pick a language
    ''' and compares the language before and after the choice. Only when it changed does it pick a
    ''' message for the new language, with a default for any other, and offer a restart; the caption
    ''' shows the language value itself.
    ''' </summary>
    Public Sub CambiaLingua(ByRef holder As Form, softwareName As String)
        If Not Module_ServiceExpiry.IsServiceAllowed Then
            Module_ServiceExpiry.ShowServiceBlockedMessage("geotecnici Studio")
            Exit Sub
        End If
        Dim oldLanguage As String = ClassTranslate.Translate().CurrentLanguage
        ClassTranslate.Translate().showFormSelectLanguage()
        Dim newlanguage As String = ClassTranslate.Translate().CurrentLanguage
        If (ClassTranslate.Translate().CurrentLanguage <> oldLanguage) Then
            Dim msg = ""
            Select Case ClassTranslate.Translate().CurrentLanguage

                Case aq.gk(9532)
                    msg = aq.gk(9295) & softwareName & aq.gk(9172)
                Case aq.gk(9543)
                    msg = aq.gk(9206) & softwareName & aq.gk(9070)
                Case aq.gk(9546)
                    msg = aq.gk(9076) & softwareName & aq.gk(8909)
                Case aq.gk(9240)
                    msg = aq.gk(8911) & softwareName & aq.gk(8775)
                Case Else
                    msg = aq.gk(8783) & softwareName & aq.gk(8628)
            End Select

            If (MessageBox.Show(holder, msg, ClassTranslate.Translate().CurrentLanguage,
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes) Then
                ' Restarting is left to the user, so choosing No keeps the running session in the
                ' old language.
                Application.Restart()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True only after a file has been written. Cancelling either the size dialog or the
    ''' save dialog returns False.
    ''' </summary>
    Public Function EsportaCanvasImage(ByRef c As Geostru.xDirectCad.Canvas, fileName As String, Optional defImgFormat As System.Drawing.Imaging.ImageFormat = Nothing) As Boolean
        Using dd As New DoubleDialog

            If dd.ShowDialog(c.ParentForm) <> DialogResult.OK Then Return False

            Using saveFileDialog1 As New SaveFileDialog()
                saveFileDialog1.Filter = aq.gk(8634)


                ' FilterIndex counts from 1. The indexes set here and the ones read in the Select
                ' below must both follow the order of the entries in the filter string.
                If defImgFormat IsNot Nothing Then
                    ' Is compares references, so only the shared ImageFormat instances match, and
                    ' any other format selects the first filter.
                    If defImgFormat Is System.Drawing.Imaging.ImageFormat.Jpeg Then
                        saveFileDialog1.FilterIndex = 2
                    ElseIf defImgFormat Is System.Drawing.Imaging.ImageFormat.Png Then
                        saveFileDialog1.FilterIndex = 3
                    ElseIf defImgFormat Is System.Drawing.Imaging.ImageFormat.Tiff Then
                        saveFileDialog1.FilterIndex = 4
                    ElseIf defImgFormat Is System.Drawing.Imaging.ImageFormat.Emf Then
                        saveFileDialog1.FilterIndex = 5
                    Else
                        saveFileDialog1.FilterIndex = 1
                    End If
                End If

                If Not String.IsNullOrEmpty(fileName) Then
                    saveFileDialog1.FileName = fileName
                End If

                If saveFileDialog1.ShowDialog(c.ParentForm) = DialogResult.OK Then
                    Dim imgF As System.Drawing.Imaging.ImageFormat

                    Select Case saveFileDialog1.FilterIndex
                        Case 2
                            imgF = System.Drawing.Imaging.ImageFormat.Jpeg
                        Case 3
                            imgF = System.Drawing.Imaging.ImageFormat.Png
                        Case 4
                            imgF = System.Drawing.Imaging.ImageFormat.Tiff
                        Case 5
                            imgF = System.Drawing.Imaging.ImageFormat.Emf
                        ' The first filter, and any index not listed, saves as BMP.
                        Case Else
                            imgF = System.Drawing.Imaging.ImageFormat.Bmp
                    End Select

                    ' The view is rendered at the size typed in DoubleDialog, and the bitmap is
                    ' disposed as soon as it has been saved.
                    Using bmp As Image = c.GetBitmapCurrentView(dd.W, dd.H)
                        bmp.Save(saveFileDialog1.FileName, imgF)
                    End Using
                    Return True
                End If

            End Using

        End Using
        Return False
    End Function
    ''' <summary>
    ''' Puts a 1920 by 1080 render of the current view on the clipboard, clearing the clipboard
    ''' first. It then shows a tray balloon for 2000 ms and leaves disposal of the icon to
    ''' ReleaseNotifyIconOnClose.
    ''' </summary>
    Public Sub CopiaCanvasImage(ByRef c As Geostru.xDirectCad.Canvas, softwareName As String, nIco As Icon)

        Dim notifyIcon As New NotifyIcon()
        ReleaseNotifyIconOnClose(notifyIcon)
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(c.GetBitmapCurrentView(1920, 1080))
        notifyIcon.Icon = nIco
        notifyIcon.Visible = True

        notifyIcon.BalloonTipTitle = softwareName
        notifyIcon.BalloonTipText = aq.gk(8504)
        notifyIcon.BalloonTipIcon = ToolTipIcon.Info
        notifyIcon.Text = softwareName & aq.gk(8204)
        notifyIcon.ShowBalloonTip(2000)
    End Sub

    ''' <summary>
    ''' Shows a one-off tray balloon for 2000 ms, and the icon goes away when the balloon is closed
    ''' or clicked, or when the application exits.
    ''' </summary>
    Public Sub Notify(title As String, nIco As Icon, message As String)
        Dim notifyIcon As New NotifyIcon()
        ReleaseNotifyIconOnClose(notifyIcon)
        notifyIcon.Icon = nIco
        notifyIcon.Visible = True
        notifyIcon.BalloonTipTitle = title
        notifyIcon.BalloonTipText = message
        notifyIcon.BalloonTipIcon = ToolTipIcon.Info
        notifyIcon.Text = title
        notifyIcon.ShowBalloonTip(2000)
    End Sub

    ''' <summary>
    ''' The icon is disposed on whichever comes first: the balloon closing, the balloon being
    ''' clicked, or the application exiting.
    ''' </summary>
    Private Sub ReleaseNotifyIconOnClose(icon As NotifyIcon)
        ' Declared before it is assigned so the lambda can refer to itself in RemoveHandler.
        Dim release As EventHandler = Nothing
        release = Sub(sender As Object, e As EventArgs)
                      ' Removing the handler from the static ApplicationExit event stops that
                      ' event from keeping the icon referenced after disposal.
                      RemoveHandler Application.ApplicationExit, release
                      icon.Dispose()
                  End Sub
        AddHandler icon.BalloonTipClosed, release
        AddHandler icon.BalloonTipClicked, release
        AddHandler Application.ApplicationExit, release
    End Sub

    ''' <summary>
    ''' Converts a mouse pixel position into the active document's drawing coordinate, and the Y
    ''' version below does the same for the other axis.
    ''' </summary>
    Public Function GetCadTransposedMouseX(vd As Canvas, eventArgs As MouseEventArgs) As Double
        Return vd.ActiveDocument.xPixToPt(eventArgs.X)
    End Function

    Public Function GetCadTransposedMouseY(vd As Canvas, eventArgs As MouseEventArgs) As Double
        Return vd.ActiveDocument.yPixToPt(eventArgs.Y)
    End Function

    ''' <summary>
    ''' Rotates each point about centro by radianti, counter-clockwise in standard axes. Example:
    ''' the point (2,1) about (1,1) by π/2 is shifted to (1,0), rotates to (0,1) and is shifted back
    ''' to (1,2). An empty array gives an empty result, since UBound is -1.
    ''' </summary>
    Public Function RotazioneIsometrica(punti As GCadPoint(), centro As PointF, radianti As Single) As PointF()
        Dim traslato As PointF
        Dim result(UBound(punti)) As PointF
        For i As Integer = 0 To UBound(punti)
            traslato = New PointF With {
                .X = punti(i).x - centro.X,
                .Y = punti(i).y - centro.Y
                }

            result(i) = New PointF With {
                .X = traslato.X * Math.Cos(radianti) - traslato.Y * Math.Sin(radianti),
                .Y = traslato.X * Math.Sin(radianti) + traslato.Y * Math.Cos(radianti)
            }

            result(i).X += centro.X
            result(i).Y += centro.Y

        Next
        Return result
    End Function
#End Region


    ''' <summary>
    ''' Rounds up to a multiple of 10, for example 23 gives 30, 30 stays 30, and -23 gives -20.
    ''' </summary>
    Public Function Nearest10(i As Double) As Double
        Return Math.Ceiling(i / 10) * 10
    End Function

End Module
