' Moves point lists between the shared Bacino array and C1FlexGrid tables in both directions. Each
' Load routine blanks the grid's data area, scrolls to the top and grows the row count if needed.
' It then writes one point per row: a 1-based index in column 1, x, y and z formatted with a
' string from aq.gk in columns 2 to 4, and t in column 5. Each Save routine reads rows back until
' the first row whose column 1 evaluates to zero, resizes the target array to that count and
' copies rows 1 to N into elements 1 to N, leaving element 0 unwritten. The last two routines pass
' the grid to printing and to the shared copy helper.
#Region "Imports"
Imports C1.Win.FlexGrid

#End Region

Module Module_Flex

    ''' <summary>
    ''' Fills the grid from Bacino(j).VQCoord, the counterpart of Save_VerticiQuotati.
    ''' </summary>
    Public Sub Load_VerticiQuotati(ByRef FG2 As C1FlexGrid, ByRef j As Short)
        ' Passes an empty string over rows 1 to Rows.Count-1 and columns 1 to Cols.Count-1, so row
        ' 0 and column 0 are left as they are.
        Flex_LetCellText(FG2, 1, 1, FG2.Rows.Count - 1, FG2.Cols.Count - 1, "")
        FG2.TopRow = 1
        With Bacino(j)

            ' Grows the grid only when it has too few rows, adding 10 spare rows for typing new
            ' points. With UBound 25 and 20 rows the grid becomes 35 rows, while 26 rows already
            ' hold indexes 1 to 25 below row 0.
            If FG2.Rows.Count <= UBound(.VQCoord) Then
                FG2.Rows.Count = UBound(.VQCoord) + 10
            End If
            For i As Short = 1 To UBound(.VQCoord)
                FG2(i, 1) = CStr(i)
                ' The same aq.gk format string is used for x, y and z, but t is copied without
                ' formatting.
                FG2(i, 2) = VB6Replacer.Format(.VQCoord(i).x, aq.gk(774))
                FG2(i, 3) = VB6Replacer.Format(.VQCoord(i).Y, aq.gk(774))
                FG2(i, 4) = VB6Replacer.Format(.VQCoord(i).z, aq.gk(774))
                FG2(i, 5) = .VQCoord(i).t
            Next
        End With

    End Sub

    ''' <summary>
    ''' Reads the grid back into the closing-section outline SezioniChiusura(jk) of basin j.
    ''' </summary>
    Public Sub Save_VerticiSottoBacino(ByRef FG2 As C1FlexGrid, ByRef j As Short, ByRef jk As Short)
        Dim i As Short, N As Short
        ' N defaults to every data row, for the case where no row has a zero index.
        N = FG2.Rows.Count - 1
        For i = 1 To FG2.Rows.Count - 1
            ' The list ends at the first row whose index evaluates to zero, including an empty
            ' cell. With indexes in rows 1 to 3 and row 4 blank, N is 3, and a blank row 1 gives N
            ' = 0 and copies nothing.
            If Val(FG2(i, 1)) = 0 Then
                N = i - 1
                Exit For
            End If
        Next
        ' Preserve keeps element 0 and drops elements past N. Elements 1 to N are all overwritten
        ' below.
        ReDim Preserve Bacino(j).SezioniChiusura(jk).CoordinateBacino(N)
        With Bacino(j).SezioniChiusura(jk)
            For i = 1 To N
                .CoordinateBacino(i).x = ValR(FG2(i, 2))
                .CoordinateBacino(i).Y = ValR(FG2(i, 3))
                .CoordinateBacino(i).z = ValR(FG2(i, 4))
                ' Unlike the other Save routines, t is converted with ValR here.
                .CoordinateBacino(i).t = ValR(FG2(i, 5))
            Next

        End With

    End Sub

    Public Sub Load_VerticiSottoBacino(ByRef FG2 As C1FlexGrid, ByRef j As Short, ByRef jk As Short)
        Dim i As Short
        Flex_LetCellText(FG2, 1, 1, FG2.Rows.Count - 1, FG2.Cols.Count - 1, "")
        FG2.TopRow = 1
        ' With jk at 0 or below the grid is only blanked and no section is read.
        If jk > 0 Then

            With Bacino(j).SezioniChiusura(jk)
                ' Uses the same growth rule as Load_VerticiQuotati, applied to CoordinateBacino.
                If FG2.Rows.Count <= UBound(.CoordinateBacino) Then
                    FG2.Rows.Count = UBound(.CoordinateBacino) + 10
                End If
                For i = 1 To UBound(.CoordinateBacino)
                    FG2(i, 1) = CStr(i)
                    FG2(i, 2) = VB6Replacer.Format(.CoordinateBacino(i).x, aq.gk(794))
                    FG2(i, 3) = VB6Replacer.Format(.CoordinateBacino(i).Y, aq.gk(794))
                    FG2(i, 4) = VB6Replacer.Format(.CoordinateBacino(i).z, aq.gk(794))
                    FG2(i, 5) = .CoordinateBacino(i).t
                Next

            End With
        End If
    End Sub

    Public Sub Load_VerticiBacino(ByRef FG2 As C1FlexGrid, ByRef j As Short)
        Flex_LetCellText(FG2, 1, 1, FG2.Rows.Count - 1, FG2.Cols.Count - 1, "")
        FG2.TopRow = 1
        With Bacino(j)
            If FG2.Rows.Count <= UBound(.Mcoord) Then
                FG2.Rows.Count = UBound(.Mcoord) + 10
            End If
            For i As Short = 1 To UBound(.Mcoord)
                FG2(i, 1) = CStr(i)
                FG2(i, 2) = VB6Replacer.Format(.Mcoord(i).x, aq.gk(828))
                FG2(i, 3) = VB6Replacer.Format(.Mcoord(i).Y, aq.gk(828))
                FG2(i, 4) = VB6Replacer.Format(.Mcoord(i).z, aq.gk(828))
                FG2(i, 5) = .Mcoord(i).t
            Next

        End With

    End Sub

    Public Sub Load_AstaPrincipale(ByRef FG2 As C1FlexGrid, ByRef j As Short)
        Flex_LetCellText(FG2, 1, 1, FG2.Rows.Count - 1, FG2.Cols.Count - 1, "")
        FG2.TopRow = 1
        With Bacino(j)
            If FG2.Rows.Count <= UBound(.ACoord) Then
                FG2.Rows.Count = UBound(.ACoord) + 10
            End If
            For i As Short = 1 To UBound(.ACoord)
                FG2(i, 1) = CStr(i)
                FG2(i, 2) = VB6Replacer.Format(.ACoord(i).x, aq.gk(478))
                FG2(i, 3) = VB6Replacer.Format(.ACoord(i).Y, aq.gk(478))
                FG2(i, 4) = VB6Replacer.Format(.ACoord(i).z, aq.gk(478))
                FG2(i, 5) = .ACoord(i).t
            Next

        End With

    End Sub

    Public Sub Load_AstaSecondaria(ByRef FG2 As C1FlexGrid, ByRef NrBacino As Short, ByRef NrAsta As Short)
        Flex_LetCellText(FG2, 1, 1, FG2.Rows.Count - 1, FG2.Cols.Count - 1, "")
        FG2.TopRow = 1
        ' NrAsta picks one secondary channel of basin NrBacino, and its own Mcoord list fills the
        ' grid.
        With Bacino(NrBacino).AsteSecondarieCoord(NrAsta)
            If FG2.Rows.Count <= UBound(.Mcoord) Then
                FG2.Rows.Count = UBound(.Mcoord) + 10
            End If
            For i As Short = 1 To UBound(.Mcoord)
                FG2(i, 1) = CStr(i)
                FG2(i, 2) = VB6Replacer.Format(.Mcoord(i).x, aq.gk(496))
                FG2(i, 3) = VB6Replacer.Format(.Mcoord(i).Y, aq.gk(496))
                FG2(i, 4) = VB6Replacer.Format(.Mcoord(i).z, aq.gk(496))
                FG2(i, 5) = .Mcoord(i).t
            Next

        End With

    End Sub

    Public Sub Save_VerticiQuotati(ByRef FG2 As C1FlexGrid, ByRef j As Short)
        Dim i As Short, N As Short
        N = FG2.Rows.Count - 1
        For i = 1 To FG2.Rows.Count - 1
            If Val(FG2(i, 1)) = 0 Then
                N = i - 1
                Exit For
            End If
        Next
        ' A plain ReDim clears the old list before the grid rows are copied in.
        ReDim Bacino(j).VQCoord(N)
        For i = 1 To N
            Bacino(j).VQCoord(i).x = ValR(FG2(i, 2))
            Bacino(j).VQCoord(i).Y = ValR(FG2(i, 3))
            Bacino(j).VQCoord(i).z = ValR(FG2(i, 4))
            ' The raw cell value is stored in t without the ValR conversion used for x, y and z.
            Bacino(j).VQCoord(i).t = (FG2(i, 5))
        Next

    End Sub

    Public Sub Save_VerticiBacino(ByRef FG2 As C1FlexGrid, ByRef j As Short)
        Dim i As Short, N As Short
        N = FG2.Rows.Count - 1
        For i = 1 To FG2.Rows.Count - 1
            If Val(FG2(i, 1)) = 0 Then
                N = i - 1
                Exit For
            End If
        Next
        ' The same pattern as Save_VerticiQuotati, applied to the basin outline Mcoord.
        ReDim Bacino(j).Mcoord(N)
        For i = 1 To N
            Bacino(j).Mcoord(i).x = ValR(FG2(i, 2))
            Bacino(j).Mcoord(i).Y = ValR(FG2(i, 3))
            Bacino(j).Mcoord(i).z = ValR(FG2(i, 4))
            Bacino(j).Mcoord(i).t = (FG2(i, 5))
        Next

    End Sub

    Public Sub Save_AstaPrincipale(ByRef FG2 As C1FlexGrid, ByRef j As Short)
        Dim i As Short, N As Short
        N = FG2.Rows.Count - 1
        For i = 1 To FG2.Rows.Count - 1
            If Val(FG2(i, 1)) = 0 Then
                N = i - 1
                Exit For
            End If
        Next
        ' The same pattern, applied to the main channel list ACoord.
        ReDim Bacino(j).ACoord(N)
        For i = 1 To N
            Bacino(j).ACoord(i).x = ValR(FG2(i, 2))
            Bacino(j).ACoord(i).Y = ValR(FG2(i, 3))
            Bacino(j).ACoord(i).z = ValR(FG2(i, 4))
            Bacino(j).ACoord(i).t = (FG2(i, 5))
        Next

    End Sub

    Public Sub Save_AstaSecondaria(ByRef FG2 As C1FlexGrid, ByRef NrBacino As Short, ByRef NrAsta As Short)
        Dim i As Short, N As Short
        N = FG2.Rows.Count - 1
        For i = 1 To FG2.Rows.Count - 1
            If Val(FG2(i, 1)) = 0 Then
                N = i - 1
                Exit For
            End If
        Next

        ' Only the chosen channel's Mcoord is resized, so the other channels keep their points.
        ReDim Bacino(NrBacino).AsteSecondarieCoord(NrAsta).Mcoord(N)
        With Bacino(NrBacino).AsteSecondarieCoord(NrAsta)
            For i = 1 To N
                .Mcoord(i).x = ValR(FG2(i, 2))
                .Mcoord(i).Y = ValR(FG2(i, 3))
                .Mcoord(i).z = ValR(FG2(i, 4))
                .Mcoord(i).t = (FG2(i, 5))
            Next
        End With
    End Sub

    Public Sub PrintSelection(ByRef Fg As C1FlexGrid, ByRef Row1 As Integer, ByRef col1 As Integer, ByRef Row2 As Integer, ByRef col2 As Integer)
        ' Calls C1FlexGrid.PrintGrid with an empty document name and shows the page setup dialog
        ' before printing.
        Fg.PrintGrid("", PrintGridFlags.ShowPageSetupDialog)
    End Sub

    Public Sub Copy_Grid(ByRef FG2 As C1FlexGrid, ByRef num As Short)

        ' Passes the copy operation and False to the shared copy, paste and select helper.
        Call Flex_Copia_Incolla_Seleziona(FG2, OPERAZIONEFLEX.FLxCOPIA, False)

    End Sub
End Module
