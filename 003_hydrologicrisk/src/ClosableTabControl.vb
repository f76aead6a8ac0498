Imports System.Drawing.Drawing2D

Public Class ClosableTabControl
    Inherits TabControl

#Region "Public Events"

    Public Event TabClosed(ByRef sender As ClosableTabControl, ByRef tab As TabPage)

#End Region

#Region "Public Properties"

    Public Property CloseButtonGap() As Integer = 2
    Public Property CloseButtonColor() As Color = Color.Tomato
    Public Property DefaultTabColor() As Color = Color.FromKnownColor(KnownColor.Control)
    Public Property SelectedTabColor() As Color = Color.FromKnownColor(KnownColor.ControlLightLight)

#End Region

    Public Sub New()

        ' Owner drawing is needed for Me_DrawItem to run; the fixed 150-pixel width leaves room
        ' for the text and the close button.
        Me.DrawMode = TabDrawMode.OwnerDrawFixed
        Me.SizeMode = TabSizeMode.Fixed
        Me.ItemSize = New Size(150, Me.ItemSize.Height)

    End Sub

    ''' <summary>
    ''' Tab 0 always holds the main form and never gets a close button; any other pages are removed
    ''' first.
    ''' </summary>
    Public Sub Initialize(ByVal f As Form)

        'add at least one tabpage and one form to this tabcontrol
        If Me.TabPages.Count = 0 Then
            Me.TabPages.Add(New TabPage)
        ElseIf Me.TabPages.Count > 1 Then
            While Me.TabPages.Count > 1
                Me.TabPages.RemoveAt(Me.TabPages.Count - 1)
            End While
        End If

        Me.TabPages(0).Controls.Clear()
        Me.TabPages(0).Controls.Add(f)

        FormOperations(f, Me.TabPages(0))

    End Sub

    Public Sub ShowForm(ByVal f As Form)

        'add form/tabpage
        For i As Integer = 1 To Me.TabPages.Count - 1
            If Me.TabPages(i).Controls.Count > 0 AndAlso Me.TabPages(i).Controls(0) Is f Then
                Me.SelectedIndex = i
                Exit Sub
            End If
        Next
        Me.TabPages.Add(New TabPage)
        Me.TabPages(Me.TabPages.Count - 1).Controls.Add(f)
        FormOperations(f, Me.TabPages(Me.TabPages.Count - 1))
        Me.SelectedIndex = Me.TabPages.Count - 1

    End Sub

    Private Sub FormOperations(ByRef f As Form, ByVal tabPage As TabPage)

        'asign the form to the tabpage
        f.Parent = tabPage

        'set desired form attributes
        f.WindowState = FormWindowState.Normal
        f.FormBorderStyle = FormBorderStyle.None
        f.Size = New Size(f.Parent.Width - f.Parent.Padding.Horizontal - f.Parent.Margin.Horizontal, f.Parent.Height - f.Parent.Padding.Vertical - f.Parent.Margin.Vertical)
        f.Dock = DockStyle.Fill

        'show form
        f.Show()

        'Set the tabpage text to the form text.
        tabPage.Text = f.Text

        AddHandler f.TextChanged, AddressOf FormTextChanged

    End Sub

    'Just updating the tabpage text with any form text that changes.
    'This is added to each form opened in the tabcontrol by the showform function
    Private Sub FormTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Every page must hold its form as Controls(0); an empty page here throws.
        For Each tabpage As TabPage In Me.TabPages
            If tabpage.Controls(0) Is sender AndAlso tabpage.Text <> tabpage.Controls(0).Text Then
                tabpage.Text = tabpage.Controls(0).Text
            End If
        Next
    End Sub

    Private Sub Me_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Me.DrawItem

        'this is all just for drawing the tabs and close buttons.
        Try
            Dim tp As TabPage = Me.TabPages(e.Index)
            Dim r As Rectangle = Me.GetTabRect(e.Index)
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                Using br As New SolidBrush(Me.SelectedTabColor)
                    br.Color = Me.SelectedTabColor
                    ' The selected tab is painted 2 pixels larger on each side to cover its
                    ' border, then r is restored for the text.
                    r.Inflate(2, 2)
                    e.Graphics.FillRectangle(br, r)
                    r.Inflate(-2, -2)
                End Using
            End If
            Using sf As New StringFormat
                sf.Alignment = StringAlignment.Near
                sf.LineAlignment = StringAlignment.Center
                Using br As New SolidBrush(tp.ForeColor)
                    ' Text is clipped to the space left of the close button.
                    e.Graphics.DrawString(Me.GetText(tp.Text, Me.ItemToCloseBounds(r).Left - r.Left, e.Graphics, e.Font), e.Font, br, r, sf)
                End Using
            End Using

            ' Tab 0 gets no close button, matching Me_MouseDown.
            If e.Index <> 0 Then
                r = Me.ItemToCloseBounds(r)
                Using br As New SolidBrush(Me.CloseButtonColor)
                    e.Graphics.FillRectangle(br, r)
                End Using
                r.Inflate(-2, -2)
                Using pn As Pen = New Pen(Color.White, 1.75)
                    ' The X is inset by a third of the button width on each side.
                    e.Graphics.DrawLine(pn, r.Left + r.Width \ 3, r.Top, r.Right - r.Width \ 3, r.Bottom)
                    e.Graphics.DrawLine(pn, r.Left + r.Width \ 3, r.Bottom, r.Right - r.Width \ 3, r.Top)
                End Using
            End If



        Catch ex As Exception

            Throw New Exception(ex.Message)

        End Try

    End Sub

    Private Function GetText(ByVal text As String, w As Integer, gr As Graphics, f As Font) As String
        If text.Length = 0 OrElse gr.MeasureString(text, f).Width <= w Then
            GetText = text
            Exit Function
        ElseIf w = 0 Then
            GetText = ""
            Exit Function
        End If
        Dim s As String = text
        If s.Contains(System.Environment.NewLine) Then s = text.Replace(System.Environment.NewLine, gk(22343))
        ' Characters are cut from the end until text plus suffix fits; it stops at one character,
        ' so the result can still be wider than w.
        Do While gr.MeasureString(s + gk(22188), f).Width > w
            If s.Length = 1 Then Exit Do
            s = s.Substring(0, s.Length - 1)
        Loop
        GetText = s + gk(22188)
    End Function

    'if the close button was clicked, close the form in that tabpage
    Private Sub Me_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Only the selected tab's button is tested, and tab 0 is never closed from here.
        If Me.SelectedIndex <> 0 Then
            Dim r As Rectangle = Me.GetTabRect(Me.SelectedIndex)
            If Me.ItemToCloseBounds(r).Contains(e.Location) Then CloseForm(Me.SelectedIndex)
        End If
    End Sub

    'method for closing a form without the X button
    Public Sub CloseForm(ByVal index As Integer)

        Dim f As Form
        If Me.TabPages(index).Controls.Count > 0 Then
            f = Me.TabPages(index).Controls(0)
        End If
        If f IsNot Nothing Then f.Close()

        'if the form is not closed, exit the method
        'I have not been able to figure out how or if there is a way to cancel form.Close()
        'I use this method:
        If f IsNot Nothing AndAlso f.IsHandleCreated Then
            Exit Sub
        End If
        ' Raised before removal so handlers can still read the page.
        RaiseEvent TabClosed(Me, Me.TabPages(index))

        Me.TabPages.Remove(Me.TabPages(index))
    End Sub

    'method for closing a form without the X button given the form reference
    Public Sub CloseForm(ByVal f As Form)
        ' Starts at 0, so unlike a mouse click this can close the form in tab 0.
        For i As Integer = 0 To Me.TabPages.Count - 1
            If Me.TabPages(i).Controls.Count > 0 AndAlso Me.TabPages(i).Controls(0) Is f Then
                Me.CloseForm(i)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' For r = (0, 0, 150, 20) and a gap of 2: x = 126, y = 2, width 22, height 16, so the button
    ''' is r.Height + gap wide and r.Height - 2 * gap tall.
    ''' </summary>
    Private Function ItemToCloseBounds(ByVal r As Rectangle) As Rectangle

        'This func returns a rectangle for the X button
        'for any given rectangle. We simply resize the given
        'rectangle to the size of the X button and move it to
        'the upper right hand side of the rectangle.

        Dim _x As Integer = r.Right - CloseButtonGap - r.Height - CloseButtonGap
        Dim _y As Integer = r.Top + CloseButtonGap
        Dim _w As Integer = r.Right - CloseButtonGap - _x
        Dim _h As Integer = r.Bottom - CloseButtonGap - _y
        Return New Rectangle(_x, _y, _w, _h)

    End Function

End Class
