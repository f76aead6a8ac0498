' Maps free text typed in the status bar to a command keyword and launches a program found through
' a settings lookup. BarraStato_TxtInfo_Change returns the keyword of the first recognised
' substring, and BarraStato_ExcuteProgramm reads a path for a program name and starts it with
' Shell.
Imports System.IO
Imports System.Net.Mail

Module Module_BarraStatoTexInfo


    Public User_CommandY, User_CommandX, User_CommandR, SpessoreLinee As Single

    Public Function BarraStato_TxtInfo_KeyPress(ByRef A As String) As String

    End Function


    Public Function BarraStato_ExcuteProgramm(ByRef A As String) As Int16
        On Error Resume Next

        Dim rev As Object
        Dim percorso As String
        Dim sub_key As String

        ' The program name is trimmed and uppercased, so " notepad.exe" becomes the key ending in
        ' "App Paths\NOTEPAD.EXE".
        sub_key = "Software\Microsoft\Windows\CurrentVersion\App Paths\" & UCase(Trim(A))
        percorso = GetSetting(sub_key, "", "", "")


        If rev.IsDir_FileDir(percorso) Then
            ' The program opens in a normal window that takes focus.
            Shell(percorso, AppWinStyle.NormalFocus)
            rev = 1
        End If

    End Function

    Public Function BarraStato_TxtInfo_Change(ByRef A As String)
        On Error Resume Next

        ' A is passed ByRef, so the caller's string is lowercased too, and every match below
        ' ignores case.
        A = LCase(A)
        ' Checks run in this order and the first substring found wins, so "open and save" returns
        ' "OPEN".
        If InStr(A, "exit") Then
            BarraStato_TxtInfo_Change = "EXIT"
            Exit Function
        End If

        If InStr(A, "open") Then
            BarraStato_TxtInfo_Change = "OPEN"
            Exit Function
        End If

        If InStr(A, "save") Then
            BarraStato_TxtInfo_Change = "SAVE"
            Exit Function
        End If
        If InStr(A, "print") Then
            BarraStato_TxtInfo_Change = "PRINT"
            Exit Function
        End If
        If InStr(A, "pdftxt") Then
            BarraStato_TxtInfo_Change = "PDFTXT"
            Exit Function
        End If

        ' "owp" exits with no value assigned and skips the later checks, so "new owp" yields no
        ' command.
        If InStr(A, "owp") Then
            Exit Function
        End If

        If InStr(A, "new") Then
            BarraStato_TxtInfo_Change = "NEW"
            Exit Function
        End If

        If InStr(A, "goto") Then
            BarraStato_TxtInfo_Change = "GOTO"
            Exit Function
        End If

        If InStr(A, "property") Then
            BarraStato_TxtInfo_Change = "PROPERTY"
            Exit Function
        End If

        If InStr(A, "delta") Then
            BarraStato_TxtInfo_Change = "DELTA"
            Exit Function
        End If

        If InStr(A, "delta") Then
            BarraStato_TxtInfo_Change = "DELTA"
            Exit Function
        End If

        If InStr(A, "traveller") Then
            BarraStato_TxtInfo_Change = "Traveller"
            Exit Function
        End If

        If InStr(A, "calculator") Then
            BarraStato_TxtInfo_Change = "Calculator"
            Exit Function
        End If

        ' The last three results are mixed case, unlike the others, and text matching nothing
        ' returns no value.
        If InStr(A, "file explorer") Then
            BarraStato_TxtInfo_Change = "File"
            Exit Function
        End If
    End Function
End Module
