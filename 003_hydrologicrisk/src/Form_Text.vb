' An editing dialog for one text object. SetObj must run before the form is used: it stores the
' object and copies its text, colour, font, rotation and position into the controls. OK writes the
' controls back into that same object and closes; Cancel closes without writing. The rotation
' angle is kept in Text2 and sRot, which update each other, and panel P repaints a wedge of that
' angle as a preview.
Option Strict Off
Option Explicit On

#Disable Warning IDE1006 ' Naming Styles
Partial Friend Class Form_Text
#Enable Warning IDE1006 ' Naming Styles
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Set only by SetObj. Command1_Click writes into this reference, so edits reach the caller's
	''' object.
	''' </summary>
	Private obj As cObj_Class

	''' <summary>
	''' Resets the option labels to black (QBColor 0). It runs whenever the mouse moves over the
	''' form itself.
	''' </summary>
	Public Sub SetForeColorOff()
		_lblFont_0.ForeColor = Drawing.ColorTranslator.FromOle(QBColor(0))
		_lblFont_1.ForeColor = Drawing.ColorTranslator.FromOle(QBColor(0))
		_lblFont_2.ForeColor = Drawing.ColorTranslator.FromOle(QBColor(0))
		_lblFont_3.ForeColor = Drawing.ColorTranslator.FromOle(QBColor(0))
	End Sub
	Public Sub SetObj(ByRef o As cObj_Class)
		On Error Resume Next
		obj = o
		With o
			Text1.Text = .Text
			Text1.ForeColor = Drawing.ColorTranslator.FromOle(.Color)
			Label1.BackColor = Drawing.ColorTranslator.FromOle(.Color)
			' An empty font name is replaced in the object itself, so the object changes even if
			' the dialog is later cancelled.
			If String.IsNullOrEmpty(.FontName) Then
				.FontName = "Tahoma"
			End If
			Label2.Text = .FontName & " " & CStr(.FontSize)
			Label2.Font = FontChangeName(Label2.Font, .FontName)
			Text1.Font = FontChangeName(Text1.Font, .FontName)
			Text1.Font = FontChangeSize(Text1.Font, .FontSize)
			' Here FillColor holds the rotation angle. Setting Text2 raises Text2_TextChanged,
			' which also sets sRot and repaints P.
			Text2.Text = .FillColor
			sRot.Value = .FillColor
			_Text3_0.Text = Fmt(.XPos, 2)
			_Text3_1.Text = Fmt(.YPos, 2)
			_Text3_2.Text = Fmt(.Width, 2)
			_Text3_3.Text = Fmt(.Height, 2)
		End With
	End Sub

	Private Sub P_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles P.Paint
		Dim x As Cad_cMath
		Dim t As Single
		Dim hs, vs As Double
		Dim re As Single
		x = New Cad_cMath
		t = P.ClientRectangle.Width * 0.4
		hs = P.ClientRectangle.Width * 0.5
		vs = P.ClientRectangle.Height * 0.5
		' The angle is negated because FillPie sweeps clockwise for positive angles. For example,
		' 30 draws a wedge rising 30 degrees above the right-hand line. Non-numeric text gives 0,
		' which draws no wedge.
		re = -Val(Text2.Text)
		With e.Graphics
			.FillEllipse(Brushes.LightBlue, P.DisplayRectangle)
			With P.DisplayRectangle
				' This horizontal line from the centre to the right edge marks zero degrees.
				e.Graphics.DrawLine(Pens.RoyalBlue, CInt((.Right - .Left) / 2), CInt((.Bottom - .Top) / 2), .Right, CInt((.Bottom - .Top) / 2))
				e.Graphics.FillPie(Brushes.RoyalBlue, P.DisplayRectangle, 0, re)
			End With
		End With
	End Sub
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Text containing a double quote (34) or a single quote (39) is refused, and the object is
		' left untouched.
		If InStr(Text1.Text, ChrW(34)) > 0 Or InStr(Text1.Text, ChrW(39)) > 0 Then
			MsgBox(Lr(50423, ""), MsgBoxStyle.ApplicationModal, Nothing)
			Exit Sub
		End If
		With obj
			.Text = Text1.Text
			.FontName = Text1.Font.Name
			.FontSize = Text1.Font.SizeInPoints
			.Color = Drawing.ColorTranslator.ToOle(Text1.ForeColor)
			.FillColor = Val(Text2.Text)
			.XPos = ValR(_Text3_0.Text)
			.YPos = ValR(_Text3_1.Text)
			.Width = ValR(_Text3_2.Text)
			.Height = ValR(_Text3_3.Text)
		End With
		Me.Close()
	End Sub

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Me.Close()
	End Sub

	Private Sub FText_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.DoubleBuffered = True
		TranslateForm(Me)
		Label1.Text = ""
	End Sub


	Private Sub FText_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
		SetForeColorOff()
	End Sub

	''' <summary>
	''' One handler serves three labels: the font dialog, the colour dialog, and moving focus to the
	''' angle box.
	''' </summary>
	Private Sub lblFont_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _lblFont_0.Click, _lblFont_1.Click, _lblFont_2.Click
		If eventSender Is _lblFont_0 Then
			Using o As New FontDialog
				With o
					.Font = New Font(Label2.Font.Name, Label2.Font.SizeInPoints)
					If .ShowDialog = DialogResult.OK Then
						Label2.Text = .Font.Name & "  " & .Font.Size
						Text1.Font = New Font(.Font.Name, .Font.Size)
					End If
				End With
			End Using
		ElseIf eventSender Is _lblFont_1 Then
			Using o As New ColorDialog
				With o
					.Color = Text1.ForeColor
					If .ShowDialog = DialogResult.OK Then
						Text1.ForeColor = .Color
						Label1.BackColor = .Color
					End If
				End With
			End Using
		ElseIf eventSender Is _lblFont_2 Then
			Text2.Focus()
		End If
	End Sub

	Private Sub sRot_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles sRot.Click
		Text2.Text = CStr(sRot.Value)
	End Sub
	Private Sub sRot_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles sRot.Scroll
		' Reuses the click handler so that dragging keeps Text2, and through it the preview, in
		' step.
		sRot_ClickEvent(sRot, New System.EventArgs())
		System.Windows.Forms.Application.DoEvents()
	End Sub
	Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
		' Errors are suppressed, so a value sRot cannot accept leaves sRot as it was while P still
		' repaints.
		On Error Resume Next
		sRot.Value = Val(Text2.Text)
		P.Refresh()
	End Sub
	Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
		' Selects the whole entry so typing replaces it; 1000 is longer than any angle entry.
		Text2.SelectionStart = 0
		Text2.SelectionLength = 1000
	End Sub
End Class
