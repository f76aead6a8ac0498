' Thin wrappers that send report output (bookmarks, tab stops, tables, text, headers and footers)
' to the report object cStampa, built on TX Text Control. Most routines only reshape their
' arguments into the form the cStampa methods take before passing them on. AggiungiHeaderFooter is
' the exception: it works directly on the control that its cStampa parameter returns, and it must
' run before the header and footer items it fetches can exist.
Imports TXTextControl

Module Module_ReportPub

    'STANDARD FOR GEOBASE MODULE:
    Public Const reportBorderThickness As Short = 1
    ''' <summary>
    ''' Alignment codes passed as the alignment argument of cStampa.Write; StampaF uses
    ''' vbLeftJustify as its default.
    ''' </summary>
    Public Const vbLeftJustify = 1, vbCenter = 3
    ''' <summary>
    ''' Light grey, with R, G and B all 220.
    ''' </summary>
    Public reportHeaderColor As Color = Color.FromArgb(220, 220, 220)

    Public Sub InsertBookMark(ByRef TXTextControl1 As TXTextControl.TextControl, ByRef TextBookMark As String, Optional ByVal indent As Integer = 0)
        ' Only the bookmark text and indent are used; the True flag is passed through unchanged.
        cStampa.InsertBookMark(TextBookMark, indent, True)
    End Sub

    Public Sub Manage_TabTx(ByRef Objsr As Object, ByRef ArrTab As Single(,))
        Dim i As Integer
        ' Both arrays start at index 0, but the loop fills them from 1, so slot 0 keeps its
        ' default of 0.
        Dim tabs(0 To UBound(ArrTab)) As Double
        Dim tabtype(0 To UBound(ArrTab)) As TXTextControl.TabType

        'STANDARD FOR GEOBASE MODULE:
        For i = 1 To UBound(ArrTab)
            ' Column 1 of each ArrTab row gives the tab position and column 2 its tab type, so a
            ' 3-row table (rows 1 to 3) sets three tab stops.
            tabs(i) = ArrTab(i, 1)
            tabtype(i) = ArrTab(i, 2)
        Next i

        cStampa.setTabs(tabs, tabtype)
        Exit Sub
    End Sub

    Public Sub TxInserisciTabella(ByVal Tx As TXTextControl.TextControl, ByVal M As String(,), ByVal ColoreIntestazione1 As Integer, ByVal bordo As Short, Optional ByRef tableID As Integer = Nothing, Optional ByVal AllLeft As Boolean = False)
        ' Row and column bounds are read as 1-based: row 0 and column 0 of M are never given an
        ' alignment.
        Dim nR = UBound(M, 1)
        Dim nC = UBound(M, 2)

        ' Allineamenti
        Dim Align(nR, nC) As Geostru.Report.ClassPrintReport.EnumAlign
        ' Settaggi del colore
        Dim colore1 As Color
        Dim i, k As Integer

        Try
            colore1 = Color.FromArgb(ColoreIntestazione1)
        Catch ex As Exception
            colore1 = Color.White
        End Try
        ' Only R, G and B are checked, so 0 (or any value with black RGB) becomes a white heading
        ' rather than black.
        If colore1.R = 0 AndAlso colore1.G = 0 AndAlso colore1.B = 0 Then colore1 = Color.White

        If AllLeft Then
            ' Tutte le righe allineate a sinistra
            For i = 1 To nR
                For k = 1 To nC
                    Align(i, k) = Geostru.Report.ClassPrintReport.EnumAlign.align_left
                Next k
            Next i
        Else
            ' Gli header sono centrati, le altre righe allineate a destra
            For i = 1 To nR
                For k = 1 To nC
                    ' Row 1 is treated as the heading row; with AllLeft it is left-aligned like
                    ' the others.
                    If i = 1 Then
                        Align(i, k) = Geostru.Report.ClassPrintReport.EnumAlign.align_center  'heading
                    Else
                        Align(i, k) = Geostru.Report.ClassPrintReport.EnumAlign.align_right   'righe normali
                    End If
                Next k
            Next i
        End If

        Try
            If Not M Is Nothing Then
                ' A nonzero bordo turns borders on; the header colour fills row 1, and tableID is
                ' passed on ByRef to PrintMatrix2.
                cStampa.PrintMatrix2(M, Align, colore1, Color.Black, Color.White, Color.Black, bordo <> 0, tableID)
            End If
        Catch ex As Exception
        End Try
    End Sub

    '!!! Dovria essere uno standard
    Public Sub AggiungiHeaderFooter(cStampa As Geostru.Report.ClassPrintReport, ByVal d1 As String, ByVal d2 As String)

        ' All four kinds are added before GetItem is called, so each fetch below finds an item.
        cStampa.getTxTextControl.HeadersAndFooters.Add(HeaderFooterType.Header)
        cStampa.getTxTextControl.HeadersAndFooters.Add(HeaderFooterType.Footer)
        cStampa.getTxTextControl.HeadersAndFooters.Add(HeaderFooterType.FirstPageHeader)
        cStampa.getTxTextControl.HeadersAndFooters.Add(HeaderFooterType.FirstPageFooter)

        Dim iHeader = cStampa.getTxTextControl.HeadersAndFooters.GetItem(HeaderFooterType.Header)
        Dim iFooter = cStampa.getTxTextControl.HeadersAndFooters.GetItem(HeaderFooterType.Footer)
        Dim iFirstHeader = cStampa.getTxTextControl.HeadersAndFooters.GetItem(HeaderFooterType.FirstPageHeader)
        Dim iFirstFooter = cStampa.getTxTextControl.HeadersAndFooters.GetItem(HeaderFooterType.FirstPageFooter)

        iHeader.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Right
        ' aggiungiamo una tabella
        Dim t = iHeader.Tables
        t.Add(1, 1)
        t.GridLines = False
        ' disegnamo una linea sotto
        Dim c = CType(t, TXTextControl.TableBaseCollection).GetItem(0).Cells.GetItem(1, 1)
        c.Text = d1
        c.CellFormat.BottomBorderWidth = 1

        Dim t2 = iFirstHeader.Tables
        t2.Add(2, 1)
        t2.GridLines = False
        Dim c11 = CType(t2, TXTextControl.TableBaseCollection).GetItem(0).Cells.GetItem(1, 1)
        c11.Text = d2
        c11.CellFormat.TopBorderWidth = 1
        ' The caret goes to the end of the first-page header text so the new text is appended
        ' there.
        iFirstHeader.Selection.Start = iFirstHeader.Selection.Text.Length
        iFirstHeader.Selection.Text = aq.gk(9855)
        ' Stepping back 5 characters from the end puts the selection inside the text just added,
        ' so it is centred.
        iFirstHeader.Selection.Start = iFirstHeader.Selection.Text.Length - 5
        iFirstHeader.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center

        ' definire il numero di pagina
        Dim p = New TXTextControl.PageNumberField(1, 3)
        p.Editable = False
        p.DoubledInputPosition = True
        iFirstHeader.PageNumberFields.Add(p)
        ' Both footers are set to empty text, so they exist but show nothing.
        iFooter.Selection.Text = ""

        iFirstFooter.Selection.Text = ""

    End Sub

    Public Sub StampaF(ByRef tx As TXTextControl.TextControl,
                       ByRef x As String,
                       ByRef Jbold As Boolean,
                       Optional ByRef boh As Integer = Nothing,
                       Optional ByVal allineamento As Integer = vbLeftJustify)
        Dim jStampa As Boolean = False

        If Not x Is Nothing Then
            ' Nothing is written when x is Nothing; text is black with the given bold flag and
            ' alignment.
            cStampa.Write(x, allineamento, Jbold, jStampa, "", System.Drawing.Color.Black, 0)
        End If


    End Sub

End Module
