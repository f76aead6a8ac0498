' Stand-in for the maker's licence library (namespace DormetoLicenseWP: module ClassRegistrazione and
' class Class_WPActivation). It holds no licence and accepts no key: the check always reports the
' program as not registered, so it runs in its trial state; the activation window says activation is
' not available; the About window shows the program's name and version.
Namespace DormetoLicenseWP
    Public Class Class_WPActivation
        Friend Sub New()
        End Sub

        ' stato 0: not registered. No key, system or faulty-registration state is ever found.
        Public Sub CheckUpdateUserCor(user As String, ByRef stato As Short, ByRef sistema As Boolean, ByRef errata As Boolean)
            stato = 0
            sistema = False
            errata = False
        End Sub

        ' No activation, so no end date. Nothing here sets one; a test may, to work behind the service check.
        Friend ExpirationDate As Object

        Public ReadOnly Property ExpirationDateReturnedActivation As Object
            Get
                Return ExpirationDate
            End Get
        End Property

        ' No activation, so no password.
        Public ReadOnly Property PasswordEncry As String
            Get
                Return String.Empty
            End Get
        End Property
    End Class

    Public Module ClassRegistrazione
        Private ReadOnly _licence As New Class_WPActivation

        Public ReadOnly Property LicenzaGPA_WP As Class_WPActivation
            Get
                Return _licence
            End Get
        End Property

        Private Function Registered() As Boolean
            Dim stato As Short
            _licence.CheckUpdateUserCor("", stato, False, False)
            Return stato <> 0
        End Function

        ' True while the program runs as a trial (always, here).
        Public Function VersioneDiprovaGPA_WP(s As String) As Boolean
            Return Not Registered()
        End Function

        ' Not modal, so that the program's start goes on behind it.
        Public Sub MostraFinestraAttivazioneGPA_WP(language As String)
            Dim f As New Form With {.Text = ProgramName(), .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen,
                                    .ClientSize = New Size(420, 130), .MinimizeBox = False, .MaximizeBox = False, .TopMost = True}
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(325, 90)}
            AddHandler ok.Click, Sub() f.Close()
            f.Controls.Add(New Label With {.Location = New Point(12, 12), .Size = New Size(396, 70),
                                           .Text = "Activation is not available in this build." & vbCrLf & "The program runs as a trial version."})
            f.Controls.Add(ok)
            f.AcceptButton = ok
            AddHandler f.FormClosed, Sub() f.Dispose()
            f.Show()
        End Sub

        Public Sub MostraAbout()
            MessageBox.Show(ProgramName() & vbCrLf & "Version " & Application.ProductVersion & vbCrLf & "Trial version (not registered)",
                            ProgramName(), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

        Private Function ProgramName() As String
            Return Application.ProductName
        End Function
    End Module
End Namespace
