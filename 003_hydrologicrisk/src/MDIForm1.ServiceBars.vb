' Adds two optional info bars at the top of the main window, and a check that blocks web services
' once maintenance has expired. On Load, each bar routine removes and disposes any bar of its own
' type, asks its library whether to show one for the product id, then docks the new bar just under
' the ribbon. Typing a keyword in TXTINFO and pressing Enter clears the promo flag and shows the
' promo bar again. The maintenance bar and ServiziWebBloccati read the expiry date from the
' registration licence; a missing licence or a bad date means no bar and no block. Every routine
' swallows exceptions.
Partial Friend Class MDIForm1
    Inherits System.Windows.Forms.Form

    Private Sub DormetoAI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MostraBarraDormetoAI()
    End Sub

    Private Sub MostraBarraDormetoAI()
        Try
            ' Walking backward keeps the indices valid while removing, so calling this again
            ' replaces the bar instead of stacking a second one.
            For i As Integer = Me.Controls.Count - 1 To 0 Step -1
                If TypeOf Me.Controls(i) Is DormetoAI.AIPromoInfoBar Then
                    Dim barra As Control = Me.Controls(i)
                    Me.Controls.Remove(barra)
                    barra.Dispose()
                End If
            Next

            Const PRODUCT_ID As String = "HYDROLOGICRISK"

            If Not DormetoAI.Promo.ShouldShow(PRODUCT_ID) Then
                Exit Sub
            End If

            Dim infoBar As Control = DormetoAI.Promo.CreateInfoBar(PRODUCT_ID)

            infoBar.Dock = DockStyle.Top
            Me.Controls.Add(infoBar)
            ' Docking follows reverse z-order, so the ribbon, sent to the last index, docks first
            ' and stays topmost; the bar at Count-2 docks right below it. With 6 controls, the
            ' ribbon ends at index 5 and the bar at 4.
            Me.C1Ribbon1.SendToBack()
            Me.Controls.SetChildIndex(infoBar, Me.Controls.Count - 2)
        Catch
        End Try
    End Sub

    Private Sub DormetoAI_TxtInfoKeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTINFO.KeyPress
        Try
            ' Only Enter (character 13) triggers the check; trimming and upper-casing let either
            ' keyword match in any case.
            If e.KeyChar = Chr(13) Then
                Dim testo As String = Me.TXTINFO.Text.Trim.ToUpperInvariant()
                If testo = "DORMETOAI" OrElse testo = "DORMETO.AI" Then
                    ' The flag is reset before MostraBarraDormetoAI runs, because that method
                    ' consults ShouldShow for the same product id.
                    DormetoAI.Promo.ResetFlag("HYDROLOGICRISK")
                    MostraBarraDormetoAI()
                    Me.TXTINFO.Text = ""
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub DormetoMaint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MostraBarraManutenzione()
    End Sub

    Private Sub MostraBarraManutenzione()
        Try
            For i As Integer = Me.Controls.Count - 1 To 0 Step -1
                If TypeOf Me.Controls(i) Is DormetoMaintenance.MaintenanceInfoBar Then
                    Dim barra As Control = Me.Controls(i)
                    Me.Controls.Remove(barra)
                    barra.Dispose()
                End If
            Next

            Dim lic As DormetoLicenseWP.Class_WPActivation = ClassRegistrazione.LicenzaGPA_WP

            If lic Is Nothing Then Exit Sub

            Dim dataFineManutenzione As DateTime
            ' A value that cannot convert to DateTime ends the routine quietly, so no bar appears.
            Try
                dataFineManutenzione = CType(lic.ExpirationDateReturnedActivation, DateTime)
            Catch
                Exit Sub
            End Try

            Const PRODUCT_ID As String = "HYDROLOGICRISK"

            If Not DormetoMaintenance.Maintenance.ShouldShow(PRODUCT_ID, dataFineManutenzione) Then
                Exit Sub
            End If

            Dim infoBar As Control = DormetoMaintenance.Maintenance.CreateInfoBar(PRODUCT_ID, dataFineManutenzione)

            infoBar.Dock = DockStyle.Top
            Me.Controls.Add(infoBar)
            Me.C1Ribbon1.SendToBack()
            ' When both bars exist, the one added later ends up directly under the ribbon, and the
            ' earlier one sits below it.
            Me.Controls.SetChildIndex(infoBar, Me.Controls.Count - 2)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the library reports the product expired for the licence date, after
    ''' showing its expired-feature message over this form. A missing licence, a bad date or any
    ''' exception returns False, so failures never block.
    ''' </summary>
    Friend Function ServiziWebBloccati() As Boolean
        Try
            Dim lic As DormetoLicenseWP.Class_WPActivation = ClassRegistrazione.LicenzaGPA_WP
            If lic Is Nothing Then Return False

            Dim dataFineManutenzione As DateTime
            Try
                dataFineManutenzione = CType(lic.ExpirationDateReturnedActivation, DateTime)
            Catch
                Return False
            End Try

            Const FEATURE_ID As String = "HYDROLOGICRISK"
            If DormetoMaintenance.Maintenance.IsExpired(FEATURE_ID, dataFineManutenzione) Then
                DormetoMaintenance.Maintenance.ShowExpiredFeatureMessage(Me, dataFineManutenzione)
                Return True
            End If

            Return False
        Catch
            Return False
        End Try
    End Function


    Private ex As Boolean
    Private Sub MDIForm1_Activated(eventSender As Object, eventArgs As EventArgs) Handles Me.Activated
        If ex = False Then

            ex = True
        End If
    End Sub

End Class
