' Stand-in for the maker's maintenance library (namespace DormetoMaintenance: Maintenance and
' MaintenanceInfoBar) and for Module_ServiceExpiry, the check that gates the online services. No
' notice bar is shown; a maintenance period has expired once its end date is past, and the services
' are allowed only while the licence's activation has an end date still to come (none here: refused).
Namespace DormetoMaintenance
    Public Class MaintenanceInfoBar
        Inherits UserControl
    End Class

    Public Class Maintenance
        Private Sub New()
        End Sub

        Public Shared Function ShouldShow(productId As String, endDate As Date) As Boolean
            Return False
        End Function

        Public Shared Function CreateInfoBar(productId As String, endDate As Date) As Control
            Return New MaintenanceInfoBar With {.Visible = False}
        End Function

        Public Shared Function IsExpired(featureId As String, endDate As Date) As Boolean
            Return endDate < Date.Today
        End Function

        Public Shared Sub ShowExpiredFeatureMessage(owner As IWin32Window, endDate As Date)
            MessageBox.Show(owner, If(endDate = Date.MinValue, "There is no maintenance period.", "The maintenance period ended on " & endDate.ToShortDateString() & ".") &
                            vbCrLf & "This feature is not available.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub
    End Class
End Namespace

Namespace Geostru.Utility
    Public Module Module_ServiceExpiry
        Public Function IsServiceAllowed() As Boolean
            Dim endDate = DormetoLicenseWP.ClassRegistrazione.LicenzaGPA_WP.ExpirationDateReturnedActivation
            Return endDate IsNot Nothing AndAlso Not DormetoMaintenance.Maintenance.IsExpired("", CDate(endDate))
        End Function

        Public Sub ShowServiceBlockedMessage(softwareName As String)
            MessageBox.Show(softwareName & ": the online services are not available (no active service period).",
                            Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub
    End Module
End Namespace
