' Dialog that lists the installed font families in a combo box, preselects the one named by Font,
' with Arial as the default, and writes the picked name back into Font. The caller reads Font
' after the OK or Cancel buttons set DialogResult.
Imports System.Drawing.Text
Public Class Form_FontNameChooser

    ''' <summary>
    ''' Font is both the input name and the chosen result.
    ''' </summary>
    Public Font As String


    Private Sub Form_FontNameChooser_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        If String.IsNullOrEmpty(Font) Then Font = "Arial"

        CaricaFont()

    End Sub

    Private Sub CaricaFont()

        Using fontCollection As New InstalledFontCollection()
            Dim fonts As FontFamily() = fontCollection.Families

            For i As Integer = 0 To fonts.Length - 1
                CB_Fonts.Items.Add(fonts(i).Name)
                ' i matches the combo index only while the list starts empty and items are added
                ' in this order.
                If fonts(i).Name = Font Then CB_Fonts.SelectedIndex = i
                ' Each family is disposed once its name has been read.
                fonts(i).Dispose()
            Next
        End Using

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub B_Annulla_Click(sender As Object, e As EventArgs) Handles B_Annulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub CB_Fonts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Fonts.SelectedIndexChanged
        ' This also runs when loading sets SelectedIndex, which stores the same name again.
        Font = CB_Fonts.Items(CB_Fonts.SelectedIndex)
    End Sub

End Class
