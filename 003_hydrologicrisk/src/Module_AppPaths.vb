Option Explicit On

Imports System.IO

Module Module_AppPaths

    '---------------------------------------------------------------------------
    '  Read/write split pour permettere l'installazione in Program Files (RO).
    '
    '   - InstallDir : cartella del programma (read-only). Contiene gli
    '     asset forniti col pacchetto.
    '   - UserDataDir: %LocalAppData%\...\hydrologicrisk\. Cartella scrivibile
    '     dell'utente: contiene default.ini, project.ini, log ed eventuali
    '     copie editabili degli asset.
    '   - TempDir    : %LocalAppData%\...\hydrologicrisk\Temp\ (cartella di
    '     lavoro temporanea).
    '
    '  Strategia ReadPath: leggi da UserDataDir se presente, altrimenti
    '  ripiega su InstallDir. Cosi' l'utente vede le sue modifiche dove
    '  esistono, ma ha sempre un fallback ai default shippati.
    '
    '  Strategia WritePath: scrivi sempre in UserDataDir.
    '
    '  MigrateUserFiles: al primo avvio dopo un'installazione, copia i file
    '  utente (default.ini, project.ini, log) dalla cartella di installazione
    '  precedente alla nuova UserDataDir, cosi' l'utente non perde le sue
    '  configurazioni.
    '---------------------------------------------------------------------------

    Public ReadOnly Property UserDataDir As String
        Get
            ' Built once, then cached. CreateDirectory does nothing if the folder exists, so
            ' callers always get an existing folder.
            If _userDataDir Is Nothing Then
                _userDataDir = Path.Combine(
                    Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData),
                    "Contoso", "hydrologicrisk")
                Directory.CreateDirectory(_userDataDir)
            End If
            Return _userDataDir
        End Get
    End Property

    Private _userDataDir As String

    Public ReadOnly Property TempDir As String
        Get
            Dim tempFolder = Path.Combine(UserDataDir, "Temp")
            Directory.CreateDirectory(tempFolder)
            ' The trailing separator lets callers append a file name directly.
            Return tempFolder & Path.DirectorySeparatorChar
        End Get
    End Property

    Private ReadOnly Property InstallDir As String
        Get
            Return My.Application.Info.DirectoryPath
        End Get
    End Property

    ''' <summary>
    ''' Ritorna il path da cui leggere un asset. Preferisce UserDataDir
    ''' (per accogliere eventuali copie editabili dell'utente), fallback su
    ''' InstallDir per gli asset shippati col pacchetto.
    ''' </summary>
    Public Function ReadPath(fileName As String) As String
        Dim inUserData As String = Path.Combine(UserDataDir, fileName)
        ' Only existence is checked, so a user copy always wins. The InstallDir path is returned
        ' without checking that it exists.
        If File.Exists(inUserData) Then Return inUserData
        Return Path.Combine(InstallDir, fileName)
    End Function

    ''' <summary>
    ''' Ritorna il path in cui scrivere un asset utente. Sempre UserDataDir
    ''' (cartella scrivibile per-utente, niente privilegi admin richiesti).
    ''' </summary>
    Public Function WritePath(fileName As String) As String
        Return Path.Combine(UserDataDir, fileName)
    End Function

    ''' <summary>
    ''' Migrazione automatica dei file di configurazione utente alla nuova
    ''' UserDataDir. Idempotente: dopo il primo avvio scrive un marker e
    ''' successivamente esce subito. File esistenti in UserDataDir non vengono
    ''' sovrascritti, in modo da rispettare eventuali scelte fatte a mano.
    ''' Sorgente: la cartella sibling di InstallDir con lo stesso prefisso
    ''' modificata piu' di recente, altrimenti InstallDir stessa.
    ''' </summary>
    Public Sub MigrateUserFiles()
        Try
            ' Changing this marker name makes every user run the migration again.
            Dim markerPath = Path.Combine(UserDataDir, ".migrated_v2")
            If File.Exists(markerPath) Then Exit Sub

            Dim legacySource As String = MostRecentLegacySource()
            Dim userFiles As String() = {"default.ini", "project.ini", "logfile.txt"}
            For Each fileName In userFiles
                Try
                    Dim src = Path.Combine(legacySource, fileName)
                    Dim dst = Path.Combine(UserDataDir, fileName)
                    ' Files already in UserDataDir are never replaced. If one appears between the
                    ' check and the copy, Copy throws and the inner Catch skips just that file.
                    If File.Exists(src) AndAlso Not File.Exists(dst) Then
                        File.Copy(src, dst, overwrite:=False)
                    End If
                Catch
                End Try
            Next

            ' The marker is written even when single copies failed, so those files are not
            ' retried. If writing the marker fails, the whole migration runs again at next start.
            File.WriteAllText(markerPath, DateTime.UtcNow.ToString("o"))
        Catch
        End Try
    End Sub

    Private Function MostRecentLegacySource() As String
        Try
            ' The trailing separator is trimmed so GetDirectoryName returns the parent.
            ' "C:\Apps\App\" gives parent "C:\Apps" and leaf "App".
            Dim installRoot As String = InstallDir.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
            Dim parentFolder As String = Path.GetDirectoryName(installRoot)
            Dim installLeaf As String = Path.GetFileName(installRoot)
            If parentFolder IsNot Nothing Then
                ' The pattern leaf & "*" also matches the current install folder. Leaf "App"
                ' matches "App", "App_2" and "App2", but not "MyApp". The current install folder
                ' is skipped, so only a previous install can be picked.
                Dim siblings() As String = Directory.GetDirectories(parentFolder, installLeaf & "*")
                Dim bestCandidate As String = Nothing
                Dim bestTime As DateTime = DateTime.MinValue
                For Each sibling In siblings
                    Dim folderTime As DateTime = Directory.GetLastWriteTimeUtc(sibling)
                    ' A strict comparison, so on equal times the first folder enumerated is kept.
                    If folderTime > bestTime AndAlso
                        Not String.Equals(Path.GetFileName(sibling), installLeaf, StringComparison.OrdinalIgnoreCase) Then
                        bestTime = folderTime
                        bestCandidate = sibling
                    End If
                Next
                If bestCandidate IsNot Nothing Then Return bestCandidate
            End If
        Catch
        End Try
        ' Reached on any error, on a drive-root install (no parent), or when nothing matches.
        Return InstallDir
    End Function

End Module
