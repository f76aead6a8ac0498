' Stand-in for the maker's VB6 migration helpers (VB6Replacer of its utility library, namespace
' Geostru.Utility): each member hands on to Microsoft.VisualBasic, System.IO or System.Drawing.
' VB6Replacer is a class, not a module, so that its Format and Left do not clash with
' Microsoft.VisualBasic's where Geostru.Utility is imported; VB6Replacer_Module holds the helpers
' the callers name without qualifier.
Namespace Geostru.Utility
    Public NotInheritable Class VB6Replacer
        Private Sub New()
        End Sub

        Public Shared Function Format(expression As Object, Optional style As String = "") As String
            Return Strings.Format(expression, style)
        End Function

        Public Shared Function Left(s As String, length As Integer) As String
            Return Strings.Left(s, length)
        End Function

        Public Shared Function FileExists(path As String) As Boolean
            Return Not String.IsNullOrEmpty(path) AndAlso IO.File.Exists(path)
        End Function

        ' A font that is Nothing (a tree node's own font before it is set) starts from the default font.
        Private Shared Function WithStyle(font As Font, style As FontStyle, value As Boolean) As Font
            Dim f As Font = If(font, Control.DefaultFont)
            Return New Font(f, If(value, f.Style Or style, f.Style And Not style))
        End Function

        Public Shared Function FontChangeBold(font As Font, bold As Boolean) As Font
            Return WithStyle(font, FontStyle.Bold, bold)
        End Function

        Public Shared Function FontChangeUnderline(font As Font, underline As Boolean) As Font
            Return WithStyle(font, FontStyle.Underline, underline)
        End Function

        Public Shared Function FontChangeName(font As Font, name As String) As Font
            Dim f As Font = If(font, Control.DefaultFont)
            Return New Font(name, f.Size, f.Style, f.Unit)
        End Function

        Public Shared Function FontChangeSize(font As Font, size As Single) As Font
            Dim f As Font = If(font, Control.DefaultFont)
            Return New Font(f.FontFamily, size, f.Style, f.Unit)
        End Function

        ' 1440 twips to the inch, at the screen's resolution.
        Public Shared Function PixelsToTwipsX(pixels As Integer) As Single
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return pixels * 1440.0F / g.DpiX
            End Using
        End Function

        Public Shared Function PixelsToTwipsY(pixels As Integer) As Single
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return pixels * 1440.0F / g.DpiY
            End Using
        End Function

        ' The destination becomes a copy of the source (Nothing stays Nothing).
        Public Shared Sub CopyArray(Of T)(source As T(), ByRef destination As T())
            destination = If(source Is Nothing, Nothing, DirectCast(source.Clone(), T()))
        End Sub
    End Class

    Public Module VB6Replacer_Module
        Public Function FileExists(path As String) As Boolean
            Return VB6Replacer.FileExists(path)
        End Function

        Public Function FontChangeBold(font As Font, bold As Boolean) As Font
            Return VB6Replacer.FontChangeBold(font, bold)
        End Function

        Public Function FontChangeUnderline(font As Font, underline As Boolean) As Font
            Return VB6Replacer.FontChangeUnderline(font, underline)
        End Function

        Public Function FontChangeName(font As Font, name As String) As Font
            Return VB6Replacer.FontChangeName(font, name)
        End Function

        Public Function FontChangeSize(font As Font, size As Single) As Font
            Return VB6Replacer.FontChangeSize(font, size)
        End Function
    End Module
End Namespace
