Imports C1.Win.FlexGrid

''' <summary>
''' Grid helpers over C1FlexGrid: text, check boxes, colours and bold type of a cell or of the
''' block r1..r2 x c1..c2, and copy, paste and clear through the clipboard (tab-separated text).
''' </summary>
Module Module_FlexC1

    Public Enum OPERAZIONEFLEX
        FLxCOPIA
        flxINCOLLA
        flxCANCELLATUTTO
    End Enum

    Public Sub Flex_LetCellText(ByVal fg As C1FlexGrid, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer, ByVal text As String)
        For r As Integer = r1 To r2
            For c As Integer = c1 To c2
                fg(r, c) = text
            Next
        Next
    End Sub

    Public Sub Flex_LetCellChecked(ByVal fg As C1FlexGrid, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer, ByVal value As CheckEnum)
        For r As Integer = r1 To r2
            For c As Integer = c1 To c2
                fg.SetCellCheck(r, c, value)
            Next
        Next
    End Sub

    Public Sub Flex_LetCellGrassetto(ByVal fg As C1FlexGrid, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer, ByVal grassetto As Boolean)
        fg.GetCellRange(r1, c1, r2, c2).StyleNew.Font = New Font(fg.Font, If(grassetto, FontStyle.Bold, FontStyle.Regular))
    End Sub

    Public Sub Flex_LetCellBackColor(ByVal fg As C1FlexGrid, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer, ByVal colore As Color)
        fg.GetCellRange(r1, c1, r2, c2).StyleNew.BackColor = colore
    End Sub

    Public Sub Flex_Check(ByVal fg As C1FlexGrid, ByVal r As Integer, ByVal c As Integer, ByVal value As CheckEnum)
        fg.SetCellCheck(r, c, value)
    End Sub

    Public Function Flex_GetCheck(ByVal fg As C1FlexGrid, ByVal r As Integer, ByVal c As Integer) As CheckEnum
        Return fg.GetCellCheck(r, c)
    End Function

    ''' <summary>
    ''' A colour cell shows its colour as background.
    ''' </summary>
    Public Sub Flex_AssegnaColore(ByVal fg As C1FlexGrid, ByVal r As Integer, ByVal c As Integer, ByVal colore As Color)
        fg.GetCellRange(r, c).StyleNew.BackColor = colore
    End Sub

    Public Sub Flex_AssegnaForeColor(ByVal fg As C1FlexGrid, ByVal r As Integer, ByVal c As Integer, ByVal colore As Color)
        fg.GetCellRange(r, c).StyleNew.ForeColor = colore
    End Sub

    ''' <summary>
    ''' The background of the cell, white when the cell has no style of its own.
    ''' </summary>
    Public Function Flex_Get_Colore(ByVal fg As C1FlexGrid, ByVal r As Integer, ByVal c As Integer) As Color
        Dim cs As CellStyle = fg.GetCellStyle(r, c)
        If cs Is Nothing Then Return Color.White
        Return cs.BackColor
    End Function

    Public Sub Flex_Grassetto(ByVal fg As C1FlexGrid, ByVal r As Integer, ByVal c As Integer, ByVal grassetto As Boolean)
        Flex_LetCellGrassetto(fg, r, c, r, c, grassetto)
    End Sub

    ''' <summary>
    ''' Copy puts the selected block (the whole data area when tutto is True) on the clipboard as
    ''' tab-separated rows; paste writes the clipboard text from the current cell on, adding rows
    ''' as needed; clear empties every data cell.
    ''' </summary>
    Public Sub Flex_Copia_Incolla_Seleziona(ByVal fg As C1FlexGrid, ByVal operazione As OPERAZIONEFLEX, Optional ByVal tutto As Boolean = False)
        Dim r1 As Integer = Math.Min(fg.Row, fg.RowSel), r2 As Integer = Math.Max(fg.Row, fg.RowSel)
        Dim c1 As Integer = Math.Min(fg.Col, fg.ColSel), c2 As Integer = Math.Max(fg.Col, fg.ColSel)
        Select Case operazione
            Case OPERAZIONEFLEX.FLxCOPIA
                If tutto Then
                    r1 = fg.Rows.Fixed : r2 = fg.Rows.Count - 1
                    c1 = fg.Cols.Fixed : c2 = fg.Cols.Count - 1
                End If
                If r1 < 0 Or c1 < 0 Then Exit Sub
                Dim sb As New System.Text.StringBuilder
                For r As Integer = r1 To r2
                    For c As Integer = c1 To c2
                        If c > c1 Then sb.Append(vbTab)
                        sb.Append(CStr(If(fg(r, c), "")))
                    Next
                    sb.Append(vbCrLf)
                Next
                Clipboard.SetText(sb.ToString)
            Case OPERAZIONEFLEX.flxINCOLLA
                If Not Clipboard.ContainsText Then Exit Sub
                If r1 < fg.Rows.Fixed Then r1 = fg.Rows.Fixed
                If c1 < fg.Cols.Fixed Then c1 = fg.Cols.Fixed
                Dim righe() As String = Clipboard.GetText.Replace(vbCrLf, vbLf).TrimEnd(vbLf.ToCharArray).Split(vbLf.ToCharArray)
                For i As Integer = 0 To righe.Length - 1
                    If r1 + i >= fg.Rows.Count Then fg.Rows.Count = r1 + i + 1
                    Dim celle() As String = righe(i).Split(vbTab.ToCharArray)
                    For j As Integer = 0 To celle.Length - 1
                        If c1 + j < fg.Cols.Count Then fg(r1 + i, c1 + j) = celle(j)
                    Next
                Next
            Case OPERAZIONEFLEX.flxCANCELLATUTTO
                Flex_LetCellText(fg, fg.Rows.Fixed, fg.Cols.Fixed, fg.Rows.Count - 1, fg.Cols.Count - 1, "")
        End Select
    End Sub
End Module
