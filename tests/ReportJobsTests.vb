Imports hydrologicrisk

' Report, language, help, registration and status-bar jobs (issue 13), reached as the program joins
' them: a ribbon item carrying the command number goes through Form_Disegno.DoActionX.
<Collection("Program")>
Public Class ReportJobsTests
    Private ReadOnly forms As hydrologicrisk.My.MyProject.MyForms = hydrologicrisk.My.MyProject.Forms

    Private Sub Cmd(n As Integer)
        forms.Form_Disegno.DoActionX(New C1.Win.Ribbon.RibbonButton() With {.Tag = n}, EventArgs.Empty)
    End Sub

    ' Runs the main window around a job; the window and the forms it left open are closed after.
    Private Sub InMainWindow(job As Action)
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        Dim mdi = forms.MDIForm1
        Try
            mdi.Show()
            Application.DoEvents()
            job()
        Finally
            For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot mdi AndAlso Not before.Contains(x) AndAlso x.MdiParent Is Nothing AndAlso Not x.TopLevel = False).ToList()
                f.Close()
            Next
            Da_Salvare = False
            mdi.Close()
            For i = 1 To 20
                Application.DoEvents()
                Threading.Thread.Sleep(25)
            Next
        End Try
    End Sub

    ' Runs an action that may open modal windows: each new window's caption is recorded and the window
    ' is answered with the given result (message boxes: No/OK; other dialogs: their own handler).
    Private Function Dialogs(action As Action, Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim seen As New List(Of String), known = Application.OpenForms.Cast(Of Form).ToList()
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso Not known.Contains(x)).ToList()
                                   known.Add(f)
                                   seen.Add(f.Text)
                                   If answer Is Nothing OrElse Not answer(f) Then f.DialogResult = DialogResult.No
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    Private Shared Function C(x As Double, y As Double, z As Double) As Module_Grafica.Coord
        Return New Module_Grafica.Coord With {.x = x, .Y = y, .z = z}
    End Function

    ' A basin 1995 x 995 m with spot heights, a main channel and one closing section at x = 1500,
    ' inserted and measured by the program's own modules (morphometry of the whole basin: Calcolo).
    Private Sub FillBasin()
        Terrain.TerrModule.LicKey = Terrain.ad.bw(20348)
        With Bacino(1)
            .DatiGen.DescrizioneLavoro = "Job T" : .DatiGen.Pioggia_Media_Annua = 900
            ReDim .DatiGen.tr(2)
            .DatiGen.tr(1).Valore = 50 : .DatiGen.tr(2).Valore = 100
            .Mcoord = {C(0, 0, 0), C(5, 5, 100), C(2000, 5, 140), C(2000, 1000, 160), C(5, 1000, 120)}
            .VQCoord = {C(0, 0, 0), C(700, 700, 124), C(1300, 300, 136), C(400, 200, 123)}
            .ACoord = {C(0, 0, 0), C(1900, 500, 140), C(1000, 480, 120), C(100, 500, 102)}
        End With
        Dim dis(2) As Module_Grafica.Coord, x, y, z As Double, slope As Single, seg As String = ""
        dis(1) = C(1500, -50, 0) : dis(2) = C(1500, 1050, 0)
        IntersezioneAstaSezione(dis(1), dis(2), x, y, z, slope, seg)
        Dim n = SezioneChiusura_Ins2(dis, CSng(x), CSng(y), CSng(z), slope, seg)
        Module_Calculation.Calcolo(1, 0)
        For s = 0 To n
            With Bacino(1).SezioniChiusura(s)
                ReDim .QRazionale(2)
                ReDim .Sezione.Qverifica(2)
                For j = 1 To 2
                    .QRazionale(j).tr = Bacino(1).DatiGen.tr(j).Valore
                    .QRazionale(j).QPiena = 20 * j + s
                    .Sezione.Qverifica(j).tr = .QRazionale(j).tr
                    .Sezione.Qverifica(j).QAssegnata = 20 * j + s
                    .Sezione.Qverifica(j).Verifica = If(j = 2, "Critical", "OK")
                Next
            End With
        Next
        ' The section's points and wetted contour, as the section editor stores them.
        Bacino(1).SezioniChiusura(n).Sezione.Coordinate = {C(0, 0, 0), C(0, 10, 0), C(10, 1, 0), C(20, 1, 0), C(30, 10, 0)}
        Bacino(1).SezioniChiusura(n).Sezione.CoordinateContornoWet = {C(0, 0, 0), C(10, 1, 0), C(20, 1, 0)}
    End Sub

    Private Sub ChooseSections(general As Short, others As Short)
        For i = 1 To 7 : Setup_Renamed.RTF_I(i) = general : Next
        For i = 1 To 4 : Setup_Renamed.RTF_O(i) = others : Next
    End Sub

    Private Function ReportText() As String
        Return Module_Report.cStampa.getTxTextControl().Text
    End Function

    ' Job 20010: the sections chosen print what the jobs computed, each under a bookmark of the index.
    <Fact>
    Public Sub FullReportPrintsTheComputedSections()
        InMainWindow(Sub()
                         FillBasin()
                         ChooseSections(1, 1)
                         ' A shape factor of the whole basin only; the section's critical velocity.
                         Bacino(1).SezioniChiusura(0).FattoreFormaBacino = 1.5
                         Bacino(1).SezioniChiusura(1).Sezione.MotoUniforme.Vm = 2.5 : Bacino(1).SezioniChiusura(1).Sezione.MotoUniforme.Vcrit = 3.75
                         Cmd(20010)
                         Dim text = ReportText(), s0 = Bacino(1).SezioniChiusura(0)
                         Assert.Single(System.Text.RegularExpressions.Regex.Matches(text, "502871\.5"))
                         Assert.Contains(vbTab & "503573.75", text)
                         Assert.Equal(1985025, s0.AreaBacino, 0)
                         Assert.Contains(": 50080: Job T", text)
                         Assert.Contains("502812.0 km²", text)
                         Assert.Contains("50336" & Format(s0.QuotaSezioneChiusura, "#,##0.0") & " m", text)
                         Assert.Contains("500.0021.001000.0041.00", text)
                         Assert.Contains(vbTab & "100" & vbTab & "41.000" & vbTab & "60033", text)
                         Assert.Contains(vbTab & "50" & vbTab & "21.000" & vbTab & "60034", text)
                         Dim index = text.Substring(text.LastIndexOf("50244") - 200)
                         Assert.Contains("50333", index)
                         Assert.Contains("50348", index)
                         Assert.True(Application.OpenForms.Cast(Of Form).Any(Function(f) f.Controls.OfType(Of SplitContainer).Any()))
                     End Sub)
    End Sub

    ' The report's rules: the optional header file comes first; a section left out, a balance whose
    ' totals are equal, a runoff coefficient never computed and rain data never given print nothing;
    ' the TCEV method prints the TCEV tables (the whole series) and the permanent-flow method its own
    ' check table.
    <Fact>
    Public Sub ReportFollowsOptionsDataAndMethods()
        Dim header = Path.Combine(hydrologicrisk.My.MyProject.Application.Info.DirectoryPath, "settings", "Intestazione.rtf")
        InMainWindow(Sub()
                         FillBasin()
                         Try
                             Directory.CreateDirectory(Path.GetDirectoryName(header))
                             File.WriteAllText(header, "{\rtf1\ansi {\b Studio T}\par}")
                             ChooseSections(0, 0)
                             Cmd(20010)
                             Dim text = ReportText()
                             Assert.StartsWith("Studio T", text)
                             Assert.DoesNotContain("50080", text)
                             Assert.DoesNotContain("50333", text)
                         Finally
                             File.Delete(header)
                         End Try
                         ChooseSections(1, 1)
                         Bacino(1).DatiGen.MetodoPortataPiena = 1
                         TcevNew(0).SerieStorica.x = {0, 11.5, 22.5}
                         Bacino(1).DatiGen.MetodoVerificaIdraulica = 1
                         Cmd(20010)
                         Dim text2 = ReportText()
                         Assert.DoesNotContain("Studio T", text2)
                         Assert.DoesNotContain("50031", text2)
                         Assert.DoesNotContain("50039", text2)
                         Assert.DoesNotContain("50540", text2)
                         Assert.Contains("Livello 0", text2)
                         Assert.Contains("1" & vbTab & "11.5" & vbCrLf & "2" & vbTab & "22.5", text2)
                         Assert.Contains("50341", text2)
                         Assert.DoesNotContain("50348", text2)
                         Assert.Contains("50359", text2)
                         Assert.DoesNotContain("50350", text2)
                     End Sub)
    End Sub

    ' Job 30042 behind the service check: the language window comes up, and a changed language brings
    ' the restart offer (answered No). Before the check passes, only the blocked-service message shows.
    <Fact>
    Public Sub LanguageWindowAndRestartOfferBehindTheServiceCheck()
        Dim translate = Geostru.Translation.ClassTranslate.Translate()
        Dim licence = DormetoLicenseWP.ClassRegistrazione.LicenzaGPA_WP
        InMainWindow(Sub()
                         Try
                             licence.ExpirationDate = Date.Today.AddDays(-1)
                             Dim blocked = Dialogs(Sub() Cmd(30042))
                             Assert.Single(blocked)
                             licence.ExpirationDate = Date.Today.AddDays(30)
                             Dim seen = Dialogs(Sub() Cmd(30042),
                                                Function(f)
                                                    If f.Controls.OfType(Of ListBox).Any() Then
                                                        translate.CurrentLanguage = "English"
                                                        f.DialogResult = DialogResult.Cancel
                                                        Return True
                                                    End If
                                                    Return False
                                                End Function)
                             Assert.Equal({"Language", "English"}, seen)
                         Finally
                             licence.ExpirationDate = Nothing
                             translate.CurrentLanguage = "Italiano"
                         End Try
                     End Sub)
    End Sub

    ' Jobs 7010, 50637, 50657, 50001: the help file and the web addresses go to the system's opener
    ' (here a local script found first on PATH, which records what it gets and takes its time), and
    ' the program does not wait for it; a missing help file is said, and nothing is started.
    <Fact>
    Public Sub HelpAndWebLinksStartTheOpenerWithoutWaiting()
        Dim bin = Path.Combine(Path.GetTempPath(), "ReportJobsTests_bin"), opened = Path.Combine(bin, "opened.txt")
        Directory.CreateDirectory(bin)
        File.Delete(opened)
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & opened & """" & vbLf & "sleep 5" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Try
            InMainWindow(Sub()
                             File.Delete(Geostru.Utility.ClassPub.HelpFile)
                             Assert.Equal({"9476"}, Dialogs(Sub() Cmd(7010)))
                             File.WriteAllText(Geostru.Utility.ClassPub.HelpFile, "help")
                             Dim watch = Stopwatch.StartNew()
                             Assert.Empty(Dialogs(Sub()
                                                      Cmd(7010) : Cmd(50637) : Cmd(50657) : Cmd(50001)
                                                  End Sub))
                             Assert.True(watch.ElapsedMilliseconds < 3000)
                             While watch.ElapsedMilliseconds < 4000 AndAlso (Not File.Exists(opened) OrElse File.ReadAllLines(opened).Length < 4)
                                 Threading.Thread.Sleep(50)
                             End While
                             Assert.Equal({Geostru.Utility.ClassPub.HelpFile, "about:blank", "https://www.product.example/link-a", "https://www.product.example/link-b"},
                                          File.ReadAllLines(opened).OrderBy(Function(s) s, StringComparer.Ordinal))
                         End Sub)
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
            File.Delete(Geostru.Utility.ClassPub.HelpFile)
        End Try
    End Sub

    ' Jobs 7020, 7030, 50656: the activation window, the About window, and
    ' an update check that finds nothing, so no message comes and the warning pane stays hidden.
    <Fact>
    Public Sub RegistrationAboutAndUpdateCheck()
        InMainWindow(Sub()
                         Dim open = Application.OpenForms.Count
                         Cmd(7020)
                         Assert.Equal(open + 1, Application.OpenForms.Count)
                         Assert.Single(Dialogs(Sub() Cmd(7030)))
                         Assert.Empty(Dialogs(Sub()
                                                  Cmd(50656)
                                                  For i = 1 To 10
                                                      Application.DoEvents()
                                                      Threading.Thread.Sleep(30)
                                                  Next
                                              End Sub))
                         Assert.False(forms.MDIForm1.PaneInformazioniVersioneWarning.Visible)
                     End Sub)
    End Sub

    Private Shared Sub Raise(c As Control, name As String, e As EventArgs)
        GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ' Status bar: the coordinate box follows the mouse over the drawing; 109 switches the outline's
    ' labels between vertex numbers and heights; 108 snaps a new channel vertex to the spot height
    ' under the mouse (its z), while without it the vertex gets the last height (0).
    <Fact>
    Public Sub StatusBarCoordinatesHeightsAndSnapToNode()
        InMainWindow(Sub()
                         FillBasin()
                         Dim fd = forms.Form_Disegno, p = fd.P, cad = p.ActiveDocument
                         fd.Init_Tools() : fd.SetupDTMExtents() : fd.ZoomTutto()
                         Dim click = Sub()
                                         Dim e As New MouseEventArgs(MouseButtons.Left, 1, CInt(cad.xToPix(700)), CInt(cad.yToPix(700)), 0)
                                         Raise(p, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, e.X, e.Y, 0))
                                         Raise(p, "OnMouseDown", e)
                                         Raise(p, "OnMouseUp", e)
                                     End Sub
                         Raise(p, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, CInt(cad.xToPix(700)), CInt(cad.yToPix(700)), 0))
                         Dim coords = forms.MDIForm1.TXTCOORD.Text.Split(" "c)
                         Assert.InRange(Val(coords(1)), 695, 705)
                         Assert.InRange(Val(coords(3)), 695, 705)
                         Dim quote = VISTAQUOTE
                         Cmd(109)
                         Assert.NotEqual(quote, VISTAQUOTE)
                         Cmd(109)
                         forms.MDIForm1.RCB_InputVertici.SelectedIndex = 1
                         Cmd(4140)
                         Assert.False(SNAPNODO)
                         Cmd(108)
                         click()
                         Assert.Equal(124, Bacino(1).ACoord(4).z)
                         Cmd(108)
                         click()
                         Assert.Equal(0, Bacino(1).ACoord(5).z)
                     End Sub)
    End Sub

    ' Status bar info box: a keyword typed in it is recognised ("open" becomes OPEN), and a typed
    ' command (here the folder command, as its look-up returns it) runs on Enter: asked whether to
    ' open the folder (No), the box shows the program's folder; the promotion keyword clears the box.
    <Fact>
    Public Sub InfoBoxRecognisesKeywordsAndRunsTypedCommands()
        InMainWindow(Sub()
                         Dim mdi = forms.MDIForm1
                         Dim box = AllControls(mdi.C1StatusBar1).OfType(Of TextBox).Single()
                         box.Text = "please open"
                         Assert.Equal("OPEN", mdi.TXTINFO.Text)
                         box.Text = Utility.Lr(91901)
                         Dim seen = Dialogs(Sub() Raise(box, "OnKeyPress", New KeyPressEventArgs(ChrW(13))))
                         Assert.Equal({"91530"}, seen)
                         Assert.Equal("91860" & Application.StartupPath, mdi.TXTINFO.Text)
                         box.Text = "dormetoai"
                         Raise(box, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                         Assert.Equal("", mdi.TXTINFO.Text)
                     End Sub)
    End Sub

    Private Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function
End Class
