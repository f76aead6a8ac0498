' Stand-in for the ComponentOne theme controller (C1.Win.Themes.C1ThemeController), which cannot be
' had here. No theme is applied: the controls keep their own look.

Namespace C1.Win.Themes

    Public Class C1ThemeController
        Inherits Component
        Implements ISupportInitialize

        Public Sub SetTheme(c As Control, themeName As String)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
