' Stand-in for the maker's translation library (Geostru.Translation.ClassTranslate). It holds no
' translation table: Lr gives back the text it is passed, or the id's digits when that is empty, and
' forms keep their own texts. The language list holds the one language the stand-in has.

Namespace Geostru.Translation
    Public Class ClassTranslate
        Private Shared _instance As ClassTranslate
        Private Shared ReadOnly Languages As String() = {"Italiano"}

        Private Sub New()
        End Sub

        ' The one instance.
        Public Shared Function Translate() As ClassTranslate
            If _instance Is Nothing Then _instance = New ClassTranslate
            Return _instance
        End Function

        Public Property CurrentLanguage As String = Languages(0)

        Public Function Lr(id As Integer, Optional s As String = "") As String
            Return If(String.IsNullOrEmpty(s), id.ToString(CultureInfo.InvariantCulture), s)
        End Function

        ' With no table there is nothing to replace: the form keeps its own texts.
        Public Sub translateForm(f As Form)
        End Sub

        ' Lists the languages and makes the one chosen current.
        Public Sub showFormSelectLanguage()
            Using dlg As New Form With {.Text = "Language", .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen,
                                        .ClientSize = New Size(260, 200), .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False},
                  list As New ListBox With {.Location = New Point(10, 10), .Size = New Size(240, 140)},
                  ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(94, 160)},
                  cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(175, 160)}
                list.Items.AddRange(Languages)
                list.SelectedItem = If(Array.IndexOf(Languages, CurrentLanguage) >= 0, CurrentLanguage, Languages(0))
                dlg.Controls.AddRange({list, ok, cancel})
                dlg.AcceptButton = ok : dlg.CancelButton = cancel
                If dlg.ShowDialog() = DialogResult.OK AndAlso list.SelectedItem IsNot Nothing Then CurrentLanguage = CStr(list.SelectedItem)
            End Using
        End Sub
    End Class
End Namespace
