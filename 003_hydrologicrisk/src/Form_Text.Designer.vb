#Disable Warning IDE1006 ' Naming Styles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_Text
#Enable Warning IDE1006 ' Naming Styles
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public CommonDialog1Font As System.Windows.Forms.FontDialog
	Public CommonDialog1Color As System.Windows.Forms.ColorDialog
	Public WithEvents _Text3_3 As System.Windows.Forms.TextBox
	Public WithEvents _Text3_2 As System.Windows.Forms.TextBox
	Public WithEvents _Text3_1 As System.Windows.Forms.TextBox
	Public WithEvents _Text3_0 As System.Windows.Forms.TextBox
	Public WithEvents sRot As System.Windows.Forms.TrackBar
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents P As System.Windows.Forms.Panel
	Public WithEvents _Label3_3 As System.Windows.Forms.Label
	Public WithEvents _Label3_2 As System.Windows.Forms.Label
	Public WithEvents _Label3_1 As System.Windows.Forms.Label
	Public WithEvents _Label3_0 As System.Windows.Forms.Label
	Public WithEvents _Image1_3 As System.Windows.Forms.PictureBox
	Public WithEvents _lblFont_3 As System.Windows.Forms.Label
	Public WithEvents _Image1_1 As System.Windows.Forms.PictureBox
	Public WithEvents _lblFont_2 As System.Windows.Forms.Button
	Public WithEvents _lblFont_1 As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _Image1_0 As System.Windows.Forms.PictureBox
	Public WithEvents _lblFont_0 As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _lblFont_4 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Text))
		ToolTip1 = New System.Windows.Forms.ToolTip(components)
		CommonDialog1Font = New System.Windows.Forms.FontDialog()
		CommonDialog1Color = New System.Windows.Forms.ColorDialog()
		_Text3_3 = New System.Windows.Forms.TextBox()
		_Text3_2 = New System.Windows.Forms.TextBox()
		_Text3_1 = New System.Windows.Forms.TextBox()
		_Text3_0 = New System.Windows.Forms.TextBox()
		sRot = New System.Windows.Forms.TrackBar()
		Text2 = New System.Windows.Forms.TextBox()
		Command2 = New System.Windows.Forms.Button()
		Command1 = New System.Windows.Forms.Button()
		Text1 = New System.Windows.Forms.TextBox()
		P = New System.Windows.Forms.Panel()
		_Label3_3 = New System.Windows.Forms.Label()
		_Label3_2 = New System.Windows.Forms.Label()
		_Label3_1 = New System.Windows.Forms.Label()
		_Label3_0 = New System.Windows.Forms.Label()
		_Image1_3 = New System.Windows.Forms.PictureBox()
		_lblFont_3 = New System.Windows.Forms.Label()
		_Image1_1 = New System.Windows.Forms.PictureBox()
		_lblFont_2 = New System.Windows.Forms.Button()
		_lblFont_1 = New System.Windows.Forms.Button()
		Label2 = New System.Windows.Forms.Label()
		_Image1_0 = New System.Windows.Forms.PictureBox()
		_lblFont_0 = New System.Windows.Forms.Button()
		Label1 = New System.Windows.Forms.Label()
		_lblFont_4 = New System.Windows.Forms.Label()
		_Image1_2 = New System.Windows.Forms.PictureBox()
		CType(sRot, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(_Image1_3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(_Image1_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(_Image1_0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(_Image1_2, System.ComponentModel.ISupportInitialize).BeginInit()
		SuspendLayout()
		'
		'_Text3_3
		'
		_Text3_3.AcceptsReturn = True
		_Text3_3.BackColor = System.Drawing.SystemColors.Window
		_Text3_3.Cursor = System.Windows.Forms.Cursors.IBeam
		_Text3_3.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		_Text3_3.ForeColor = System.Drawing.SystemColors.WindowText
		_Text3_3.Location = New System.Drawing.Point(282, 284)
		_Text3_3.MaxLength = 0
		_Text3_3.Name = StringTable.Lookup(27930)
		_Text3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Text3_3.Size = New System.Drawing.Size(52, 22)
		_Text3_3.TabIndex = 20
		_Text3_3.Text = StringTable.Lookup(27717)
		_Text3_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_Text3_2
		'
		_Text3_2.AcceptsReturn = True
		_Text3_2.BackColor = System.Drawing.SystemColors.Window
		_Text3_2.Cursor = System.Windows.Forms.Cursors.IBeam
		_Text3_2.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		_Text3_2.ForeColor = System.Drawing.SystemColors.WindowText
		_Text3_2.Location = New System.Drawing.Point(282, 256)
		_Text3_2.MaxLength = 0
		_Text3_2.Name = StringTable.Lookup(27760)
		_Text3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Text3_2.Size = New System.Drawing.Size(52, 22)
		_Text3_2.TabIndex = 18
		_Text3_2.Text = StringTable.Lookup(27717)
		_Text3_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_Text3_1
		'
		_Text3_1.AcceptsReturn = True
		_Text3_1.BackColor = System.Drawing.SystemColors.Window
		_Text3_1.Cursor = System.Windows.Forms.Cursors.IBeam
		_Text3_1.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		_Text3_1.ForeColor = System.Drawing.SystemColors.WindowText
		_Text3_1.Location = New System.Drawing.Point(72, 284)
		_Text3_1.MaxLength = 0
		_Text3_1.Name = StringTable.Lookup(27553)
		_Text3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Text3_1.Size = New System.Drawing.Size(52, 22)
		_Text3_1.TabIndex = 16
		_Text3_1.Text = StringTable.Lookup(27717)
		_Text3_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_Text3_0
		'
		_Text3_0.AcceptsReturn = True
		_Text3_0.BackColor = System.Drawing.SystemColors.Window
		_Text3_0.Cursor = System.Windows.Forms.Cursors.IBeam
		_Text3_0.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		_Text3_0.ForeColor = System.Drawing.SystemColors.WindowText
		_Text3_0.Location = New System.Drawing.Point(72, 256)
		_Text3_0.MaxLength = 0
		_Text3_0.Name = StringTable.Lookup(27562)
		_Text3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Text3_0.Size = New System.Drawing.Size(52, 22)
		_Text3_0.TabIndex = 14
		_Text3_0.Text = StringTable.Lookup(27717)
		_Text3_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'sRot
		'
		sRot.LargeChange = 30
		sRot.Location = New System.Drawing.Point(581, 61)
		sRot.Maximum = 360
		sRot.Minimum = -360
		sRot.Name = StringTable.Lookup(27244)
		sRot.Size = New System.Drawing.Size(81, 45)
		sRot.TabIndex = 5
		sRot.TickFrequency = 90
		'
		'Text2
		'
		Text2.AcceptsReturn = True
		Text2.BackColor = System.Drawing.SystemColors.Window
		Text2.Cursor = System.Windows.Forms.Cursors.IBeam
		Text2.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		Text2.ForeColor = System.Drawing.SystemColors.WindowText
		Text2.Location = New System.Drawing.Point(523, 63)
		Text2.MaxLength = 0
		Text2.Name = StringTable.Lookup(26749)
		Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Text2.Size = New System.Drawing.Size(52, 22)
		Text2.TabIndex = 4
		Text2.Text = StringTable.Lookup(26749)
		Text2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Command2
		'
		Command2.BackColor = System.Drawing.SystemColors.Control
		Command2.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Command2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Command2.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Command2.Location = New System.Drawing.Point(234, 312)
		Command2.Name = StringTable.Lookup(6031)
		Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Command2.Size = New System.Drawing.Size(100, 23)
		Command2.TabIndex = 2
		Command2.Tag = StringTable.Lookup(5545)
		Command2.Text = StringTable.Lookup(5550)
		Command2.UseVisualStyleBackColor = False
		'
		'Command1
		'
		Command1.BackColor = System.Drawing.SystemColors.Control
		Command1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Command1.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Command1.Location = New System.Drawing.Point(128, 312)
		Command1.Name = StringTable.Lookup(5585)
		Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Command1.Size = New System.Drawing.Size(100, 23)
		Command1.TabIndex = 1
		Command1.Tag = StringTable.Lookup(5608)
		Command1.Text = StringTable.Lookup(5091)
		Command1.UseVisualStyleBackColor = False
		'
		'Text1
		'
		Text1.AcceptsReturn = True
		Text1.BackColor = System.Drawing.SystemColors.Window
		Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Text1.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Text1.Location = New System.Drawing.Point(8, 88)
		Text1.MaxLength = 0
		Text1.Multiline = True
		Text1.Name = StringTable.Lookup(5113)
		Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Text1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Text1.Size = New System.Drawing.Size(326, 133)
		Text1.TabIndex = 0
		Text1.Text = StringTable.Lookup(5113)
		'
		'P
		'
		P.BackColor = System.Drawing.SystemColors.Control
		P.Font = New System.Drawing.Font(StringTable.Lookup(4878), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
		P.ForeColor = System.Drawing.SystemColors.WindowText
		P.Location = New System.Drawing.Point(668, 63)
		P.Name = StringTable.Lookup(4686)
		P.RightToLeft = System.Windows.Forms.RightToLeft.No
		P.Size = New System.Drawing.Size(25, 25)
		P.TabIndex = 6
		'
		'_Label3_3
		'
		_Label3_3.AutoSize = True
		_Label3_3.BackColor = System.Drawing.SystemColors.Control
		_Label3_3.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		_Label3_3.ForeColor = System.Drawing.SystemColors.ControlText
		_Label3_3.Location = New System.Drawing.Point(204, 287)
		_Label3_3.Name = StringTable.Lookup(4692)
		_Label3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label3_3.Size = New System.Drawing.Size(43, 13)
		_Label3_3.TabIndex = 19
		_Label3_3.Tag = StringTable.Lookup(4708)
		_Label3_3.Text = StringTable.Lookup(7595)
		'
		'_Label3_2
		'
		_Label3_2.AutoSize = True
		_Label3_2.BackColor = System.Drawing.SystemColors.Control
		_Label3_2.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		_Label3_2.ForeColor = System.Drawing.SystemColors.ControlText
		_Label3_2.Location = New System.Drawing.Point(204, 259)
		_Label3_2.Name = StringTable.Lookup(7609)
		_Label3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label3_2.Size = New System.Drawing.Size(62, 13)
		_Label3_2.TabIndex = 17
		_Label3_2.Tag = StringTable.Lookup(7432)
		_Label3_2.Text = StringTable.Lookup(7450)
		'
		'_Label3_1
		'
		_Label3_1.AutoSize = True
		_Label3_1.BackColor = System.Drawing.SystemColors.Control
		_Label3_1.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		_Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
		_Label3_1.Location = New System.Drawing.Point(8, 287)
		_Label3_1.Name = StringTable.Lookup(7476)
		_Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label3_1.Size = New System.Drawing.Size(48, 13)
		_Label3_1.TabIndex = 15
		_Label3_1.Tag = StringTable.Lookup(7166)
		_Label3_1.Text = StringTable.Lookup(6916)
		'
		'_Label3_0
		'
		_Label3_0.AutoSize = True
		_Label3_0.BackColor = System.Drawing.SystemColors.Control
		_Label3_0.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		_Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
		_Label3_0.Location = New System.Drawing.Point(8, 259)
		_Label3_0.Name = StringTable.Lookup(1997)
		_Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label3_0.Size = New System.Drawing.Size(38, 13)
		_Label3_0.TabIndex = 13
		_Label3_0.Tag = StringTable.Lookup(1460)
		_Label3_0.Text = StringTable.Lookup(1466)
		'
		'_Image1_3
		'
		_Image1_3.Image = CType(resources.GetObject(StringTable.Lookup(1474)), System.Drawing.Image)
		_Image1_3.Location = New System.Drawing.Point(8, 227)
		_Image1_3.Name = StringTable.Lookup(1497)
		_Image1_3.Size = New System.Drawing.Size(21, 23)
		_Image1_3.TabIndex = 21
		_Image1_3.TabStop = False
		'
		'_lblFont_3
		'
		_lblFont_3.AutoSize = True
		_lblFont_3.BackColor = System.Drawing.Color.Transparent
		_lblFont_3.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		_lblFont_3.ForeColor = System.Drawing.SystemColors.ControlText
		_lblFont_3.Location = New System.Drawing.Point(8, 69)
		_lblFont_3.Name = StringTable.Lookup(1237)
		_lblFont_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblFont_3.Size = New System.Drawing.Size(33, 13)
		_lblFont_3.TabIndex = 11
		_lblFont_3.Tag = StringTable.Lookup(1035)
		_lblFont_3.Text = StringTable.Lookup(1041)
		'
		'_Image1_1
		'
		_Image1_1.Image = CType(resources.GetObject(StringTable.Lookup(3938)), System.Drawing.Image)
		_Image1_1.Location = New System.Drawing.Point(565, 154)
		_Image1_1.Name = StringTable.Lookup(3963)
		_Image1_1.Size = New System.Drawing.Size(16, 16)
		_Image1_1.TabIndex = 23
		_Image1_1.TabStop = False
		'
		'_lblFont_2
		'
		_lblFont_2.AutoSize = True
		_lblFont_2.BackColor = System.Drawing.Color.Transparent
		_lblFont_2.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		_lblFont_2.ForeColor = System.Drawing.SystemColors.ControlText
		_lblFont_2.Image = CType(resources.GetObject(StringTable.Lookup(3725)), System.Drawing.Image)
		_lblFont_2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		_lblFont_2.Location = New System.Drawing.Point(367, 61)
		_lblFont_2.Name = StringTable.Lookup(3742)
		_lblFont_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblFont_2.Size = New System.Drawing.Size(150, 23)
		_lblFont_2.TabIndex = 10
		_lblFont_2.Tag = StringTable.Lookup(3753)
		_lblFont_2.Text = StringTable.Lookup(3795)
		_lblFont_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		_lblFont_2.UseVisualStyleBackColor = False
		'
		'_lblFont_1
		'
		_lblFont_1.AutoSize = True
		_lblFont_1.BackColor = System.Drawing.Color.Transparent
		_lblFont_1.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		_lblFont_1.ForeColor = System.Drawing.SystemColors.ControlText
		_lblFont_1.Image = CType(resources.GetObject(StringTable.Lookup(3825)), System.Drawing.Image)
		_lblFont_1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		_lblFont_1.Location = New System.Drawing.Point(8, 38)
		_lblFont_1.Name = StringTable.Lookup(3588)
		_lblFont_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblFont_1.Size = New System.Drawing.Size(150, 23)
		_lblFont_1.TabIndex = 9
		_lblFont_1.Tag = StringTable.Lookup(3599)
		_lblFont_1.Text = StringTable.Lookup(3099)
		_lblFont_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		_lblFont_1.UseVisualStyleBackColor = False
		'
		'Label2
		'
		Label2.AutoSize = True
		Label2.BackColor = System.Drawing.SystemColors.Control
		Label2.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Label2.Location = New System.Drawing.Point(164, 9)
		Label2.Name = StringTable.Lookup(3193)
		Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label2.Size = New System.Drawing.Size(40, 13)
		Label2.TabIndex = 8
		Label2.Text = StringTable.Lookup(3193)
		'
		'_Image1_0
		'
		_Image1_0.Image = CType(resources.GetObject(StringTable.Lookup(2964)), System.Drawing.Image)
		_Image1_0.Location = New System.Drawing.Point(565, 132)
		_Image1_0.Name = StringTable.Lookup(2770)
		_Image1_0.Size = New System.Drawing.Size(16, 16)
		_Image1_0.TabIndex = 24
		_Image1_0.TabStop = False
		'
		'_lblFont_0
		'
		_lblFont_0.AutoSize = True
		_lblFont_0.BackColor = System.Drawing.Color.Transparent
		_lblFont_0.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		_lblFont_0.ForeColor = System.Drawing.SystemColors.ControlText
		_lblFont_0.Image = CType(resources.GetObject(StringTable.Lookup(2451)), System.Drawing.Image)
		_lblFont_0.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		_lblFont_0.Location = New System.Drawing.Point(8, 9)
		_lblFont_0.Name = StringTable.Lookup(2476)
		_lblFont_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblFont_0.Size = New System.Drawing.Size(150, 23)
		_lblFont_0.TabIndex = 7
		_lblFont_0.Tag = StringTable.Lookup(2529)
		_lblFont_0.Text = StringTable.Lookup(13828)
		_lblFont_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		_lblFont_0.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Label1.BackColor = System.Drawing.SystemColors.Window
		Label1.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		Label1.ForeColor = System.Drawing.SystemColors.WindowText
		Label1.Location = New System.Drawing.Point(164, 41)
		Label1.Name = StringTable.Lookup(13852)
		Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label1.Size = New System.Drawing.Size(170, 16)
		Label1.TabIndex = 3
		Label1.Text = StringTable.Lookup(13852)
		Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'_lblFont_4
		'
		_lblFont_4.AutoSize = True
		_lblFont_4.BackColor = System.Drawing.Color.Transparent
		_lblFont_4.Font = New System.Drawing.Font(StringTable.Lookup(28156), 8.0!)
		_lblFont_4.ForeColor = System.Drawing.SystemColors.ControlText
		_lblFont_4.Location = New System.Drawing.Point(35, 232)
		_lblFont_4.Name = StringTable.Lookup(13865)
		_lblFont_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblFont_4.Size = New System.Drawing.Size(115, 13)
		_lblFont_4.TabIndex = 12
		_lblFont_4.Tag = StringTable.Lookup(13909)
		_lblFont_4.Text = StringTable.Lookup(13752)
		'
		'_Image1_2
		'
		_Image1_2.Image = CType(resources.GetObject(StringTable.Lookup(13773)), System.Drawing.Image)
		_Image1_2.Location = New System.Drawing.Point(565, 176)
		_Image1_2.Name = StringTable.Lookup(13807)
		_Image1_2.Size = New System.Drawing.Size(16, 16)
		_Image1_2.TabIndex = 22
		_Image1_2.TabStop = False
		'
		'Form_Text
		'
		AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		BackColor = System.Drawing.SystemColors.Control
		CancelButton = Command2
		ClientSize = New System.Drawing.Size(344, 342)
		Controls.Add(_Text3_3)
		Controls.Add(_Text3_2)
		Controls.Add(_Text3_1)
		Controls.Add(_Text3_0)
		Controls.Add(sRot)
		Controls.Add(Text2)
		Controls.Add(Command2)
		Controls.Add(Command1)
		Controls.Add(Text1)
		Controls.Add(P)
		Controls.Add(_Label3_3)
		Controls.Add(_Label3_2)
		Controls.Add(_Label3_1)
		Controls.Add(_Label3_0)
		Controls.Add(_Image1_3)
		Controls.Add(_lblFont_3)
		Controls.Add(_Image1_2)
		Controls.Add(_Image1_1)
		Controls.Add(_lblFont_2)
		Controls.Add(_lblFont_1)
		Controls.Add(Label2)
		Controls.Add(_Image1_0)
		Controls.Add(_lblFont_0)
		Controls.Add(Label1)
		Controls.Add(_lblFont_4)
		Font = New System.Drawing.Font(StringTable.Lookup(4878), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
		FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Location = New System.Drawing.Point(3, 21)
		MaximizeBox = False
		MinimizeBox = False
		Name = StringTable.Lookup(13630)
		Padding = New System.Windows.Forms.Padding(5)
		RightToLeft = System.Windows.Forms.RightToLeft.No
		ShowIcon = False
		ShowInTaskbar = False
		StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Tag = StringTable.Lookup(13654)
		Text = StringTable.Lookup(13099)
		CType(sRot, System.ComponentModel.ISupportInitialize).EndInit()
		CType(_Image1_3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(_Image1_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(_Image1_0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(_Image1_2, System.ComponentModel.ISupportInitialize).EndInit()
		ResumeLayout(False)
		PerformLayout()
	End Sub
	Public WithEvents _Image1_2 As System.Windows.Forms.PictureBox
#End Region
End Class
