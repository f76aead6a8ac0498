<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_OpzioniDisegno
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
	Public WithEvents _Commandg_0 As System.Windows.Forms.Button
	Public WithEvents _Commandg_1 As System.Windows.Forms.Button
	Public WithEvents TxtNomisezioni As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents TxtSpaste As System.Windows.Forms.TextBox
	Public WithEvents CmbStileLinea2 As System.Windows.Forms.ComboBox
	Public WithEvents _cColor_3 As System.Windows.Forms.Button
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents _cColor_2 As System.Windows.Forms.Button
	Public WithEvents CmbStileLinea1 As System.Windows.Forms.ComboBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Picture2 As System.Windows.Forms.Panel
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents _cColor_4 As System.Windows.Forms.Button
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents TxtSpBacino As System.Windows.Forms.TextBox
	Public WithEvents _cColor_0 As System.Windows.Forms.Button
	Public WithEvents _cColor_1 As System.Windows.Forms.Button
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents _ChkO_1 As System.Windows.Forms.CheckBox
	Public WithEvents _ChkO_2 As System.Windows.Forms.CheckBox
	Public WithEvents _ChkO_3 As System.Windows.Forms.CheckBox
	Public WithEvents _ChkO_4 As System.Windows.Forms.CheckBox
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents _ChkI_1 As System.Windows.Forms.CheckBox
	Public WithEvents _ChkI_2 As System.Windows.Forms.CheckBox
	Public WithEvents _ChkI_3 As System.Windows.Forms.CheckBox
	Public WithEvents _ChkI_4 As System.Windows.Forms.CheckBox
	Public WithEvents _ChkI_5 As System.Windows.Forms.CheckBox
	Public WithEvents _ChkI_6 As System.Windows.Forms.CheckBox
	Public WithEvents _ChkI_7 As System.Windows.Forms.CheckBox
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents SSTab1 As System.Windows.Forms.TabControl
	Public WithEvents ImageList1 As System.Windows.Forms.ImageList
	Public CommonDialog1Color As System.Windows.Forms.ColorDialog
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_OpzioniDisegno))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._Commandg_0 = New System.Windows.Forms.Button()
        Me._Commandg_1 = New System.Windows.Forms.Button()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.TxtNomisezioni = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Picture2 = New System.Windows.Forms.Panel()
        Me.TxtSpaste = New System.Windows.Forms.TextBox()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.CmbStileLinea2 = New System.Windows.Forms.ComboBox()
        Me._cColor_3 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me._cColor_2 = New System.Windows.Forms.Button()
        Me.CmbStileLinea1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me._cColor_4 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtSpBacino = New System.Windows.Forms.TextBox()
        Me._cColor_0 = New System.Windows.Forms.Button()
        Me._cColor_1 = New System.Windows.Forms.Button()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me._ChkO_1 = New System.Windows.Forms.CheckBox()
        Me._ChkO_2 = New System.Windows.Forms.CheckBox()
        Me._ChkO_3 = New System.Windows.Forms.CheckBox()
        Me._ChkO_4 = New System.Windows.Forms.CheckBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me._ChkI_1 = New System.Windows.Forms.CheckBox()
        Me._ChkI_2 = New System.Windows.Forms.CheckBox()
        Me._ChkI_3 = New System.Windows.Forms.CheckBox()
        Me._ChkI_4 = New System.Windows.Forms.CheckBox()
        Me._ChkI_5 = New System.Windows.Forms.CheckBox()
        Me._ChkI_6 = New System.Windows.Forms.CheckBox()
        Me._ChkI_7 = New System.Windows.Forms.CheckBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.CommonDialog1Color = New System.Windows.Forms.ColorDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Picture2.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Commandg_0
        '
        Me._Commandg_0.BackColor = System.Drawing.SystemColors.Control
        Me._Commandg_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Commandg_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._Commandg_0.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._Commandg_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Commandg_0.Location = New System.Drawing.Point(249, 536)
        Me._Commandg_0.Name = aq.gk(16997)
        Me._Commandg_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Commandg_0.Size = New System.Drawing.Size(100, 23)
        Me._Commandg_0.TabIndex = 46
        Me._Commandg_0.Tag = aq.gk(17014)
        Me._Commandg_0.Text = aq.gk(16783)
        Me._Commandg_0.UseVisualStyleBackColor = False
        '
        '_Commandg_1
        '
        Me._Commandg_1.BackColor = System.Drawing.SystemColors.Control
        Me._Commandg_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Commandg_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._Commandg_1.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._Commandg_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Commandg_1.Location = New System.Drawing.Point(147, 536)
        Me._Commandg_1.Name = aq.gk(16805)
        Me._Commandg_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Commandg_1.Size = New System.Drawing.Size(100, 23)
        Me._Commandg_1.TabIndex = 45
        Me._Commandg_1.Tag = aq.gk(16477)
        Me._Commandg_1.Text = aq.gk(20364)
        Me._Commandg_1.UseVisualStyleBackColor = False
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(12, 12)
        Me.SSTab1.Name = aq.gk(20445)
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(341, 518)
        Me.SSTab1.TabIndex = 0
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame7)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame3)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame2)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = aq.gk(20467)
        Me._SSTab1_TabPage0.Padding = New System.Windows.Forms.Padding(5)
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(333, 492)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Tag = aq.gk(20228)
        Me._SSTab1_TabPage0.Text = aq.gk(20234)
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.TxtNomisezioni)
        Me.Frame7.Controls.Add(Me.Label9)
        Me.Frame7.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(8, 435)
        Me.Frame7.Name = aq.gk(20274)
        Me.Frame7.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(316, 51)
        Me.Frame7.TabIndex = 16
        Me.Frame7.TabStop = False
        Me.Frame7.Tag = aq.gk(18623)
        Me.Frame7.Text = aq.gk(18636)
        '
        'TxtNomisezioni
        '
        Me.TxtNomisezioni.AcceptsReturn = True
        Me.TxtNomisezioni.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNomisezioni.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNomisezioni.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.TxtNomisezioni.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNomisezioni.Location = New System.Drawing.Point(143, 22)
        Me.TxtNomisezioni.MaxLength = 0
        Me.TxtNomisezioni.Name = aq.gk(18670)
        Me.TxtNomisezioni.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNomisezioni.Size = New System.Drawing.Size(106, 22)
        Me.TxtNomisezioni.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font(aq.gk(30132), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 25)
        Me.Label9.Name = aq.gk(30158)
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(72, 14)
        Me.Label9.TabIndex = 17
        Me.Label9.Tag = aq.gk(30204)
        Me.Label9.Text = aq.gk(29982)
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Picture2)
        Me.Frame3.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 209)
        Me.Frame3.Name = aq.gk(29829)
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(318, 220)
        Me.Frame3.TabIndex = 18
        Me.Frame3.TabStop = False
        Me.Frame3.Tag = aq.gk(29870)
        Me.Frame3.Text = aq.gk(29905)
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.Picture2.Controls.Add(Me.TxtSpaste)
        Me.Picture2.Controls.Add(Me.Frame8)
        Me.Picture2.Controls.Add(Me.Frame4)
        Me.Picture2.Controls.Add(Me.Label11)
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Font = New System.Drawing.Font(aq.gk(30132), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture2.Location = New System.Drawing.Point(5, 15)
        Me.Picture2.Name = aq.gk(28922)
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(306, 199)
        Me.Picture2.TabIndex = 32
        Me.Picture2.TabStop = True
        '
        'TxtSpaste
        '
        Me.TxtSpaste.AcceptsReturn = True
        Me.TxtSpaste.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSpaste.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSpaste.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.TxtSpaste.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSpaste.Location = New System.Drawing.Point(169, 168)
        Me.TxtSpaste.MaxLength = 0
        Me.TxtSpaste.Name = aq.gk(28683)
        Me.TxtSpaste.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSpaste.Size = New System.Drawing.Size(75, 22)
        Me.TxtSpaste.TabIndex = 43
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.CmbStileLinea2)
        Me.Frame8.Controls.Add(Me._cColor_3)
        Me.Frame8.Controls.Add(Me.Label6)
        Me.Frame8.Controls.Add(Me.Label7)
        Me.Frame8.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(3, 83)
        Me.Frame8.Name = aq.gk(28693)
        Me.Frame8.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(300, 76)
        Me.Frame8.TabIndex = 38
        Me.Frame8.TabStop = False
        Me.Frame8.Tag = aq.gk(28724)
        Me.Frame8.Text = aq.gk(28750)
        '
        'CmbStileLinea2
        '
        Me.CmbStileLinea2.BackColor = System.Drawing.SystemColors.Window
        Me.CmbStileLinea2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbStileLinea2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbStileLinea2.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.CmbStileLinea2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbStileLinea2.Location = New System.Drawing.Point(102, 23)
        Me.CmbStileLinea2.Name = aq.gk(32715)
        Me.CmbStileLinea2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbStileLinea2.Size = New System.Drawing.Size(160, 21)
        Me.CmbStileLinea2.TabIndex = 40
        '
        '_cColor_3
        '
        Me._cColor_3.BackColor = System.Drawing.SystemColors.Control
        Me._cColor_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cColor_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cColor_3.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._cColor_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cColor_3.Location = New System.Drawing.Point(102, 50)
        Me._cColor_3.Name = aq.gk(25688)
        Me._cColor_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cColor_3.Size = New System.Drawing.Size(25, 20)
        Me._cColor_3.TabIndex = 39
        Me._cColor_3.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 26)
        Me.Label6.Name = aq.gk(25713)
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 42
        Me.Label6.Tag = aq.gk(25473)
        Me.Label6.Text = aq.gk(25503)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 54)
        Me.Label7.Name = aq.gk(25524)
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(44, 13)
        Me.Label7.TabIndex = 41
        Me.Label7.Tag = aq.gk(28455)
        Me.Label7.Text = aq.gk(5917)
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me._cColor_2)
        Me.Frame4.Controls.Add(Me.CmbStileLinea1)
        Me.Frame4.Controls.Add(Me.Label4)
        Me.Frame4.Controls.Add(Me.Label5)
        Me.Frame4.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(3, 3)
        Me.Frame4.Name = aq.gk(5843)
        Me.Frame4.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(297, 76)
        Me.Frame4.TabIndex = 33
        Me.Frame4.TabStop = False
        Me.Frame4.Tag = aq.gk(5641)
        Me.Frame4.Text = aq.gk(5659)
        '
        '_cColor_2
        '
        Me._cColor_2.BackColor = System.Drawing.SystemColors.Control
        Me._cColor_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cColor_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cColor_2.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._cColor_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cColor_2.Location = New System.Drawing.Point(102, 50)
        Me._cColor_2.Name = aq.gk(5431)
        Me._cColor_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cColor_2.Size = New System.Drawing.Size(25, 20)
        Me._cColor_2.TabIndex = 35
        Me._cColor_2.UseVisualStyleBackColor = False
        '
        'CmbStileLinea1
        '
        Me.CmbStileLinea1.BackColor = System.Drawing.SystemColors.Window
        Me.CmbStileLinea1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbStileLinea1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbStileLinea1.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.CmbStileLinea1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbStileLinea1.Location = New System.Drawing.Point(102, 23)
        Me.CmbStileLinea1.Name = aq.gk(5453)
        Me.CmbStileLinea1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbStileLinea1.Size = New System.Drawing.Size(160, 21)
        Me.CmbStileLinea1.TabIndex = 34
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 54)
        Me.Label4.Name = aq.gk(4630)
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 37
        Me.Label4.Tag = aq.gk(28455)
        Me.Label4.Text = aq.gk(4648)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 26)
        Me.Label5.Name = aq.gk(4208)
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Tag = aq.gk(8083)
        Me.Label5.Text = aq.gk(25503)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(5, 171)
        Me.Label11.Name = aq.gk(8137)
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(112, 13)
        Me.Label11.TabIndex = 44
        Me.Label11.Tag = aq.gk(8147)
        Me.Label11.Text = aq.gk(8176)
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Picture1)
        Me.Frame2.Controls.Add(Me.TxtSpBacino)
        Me.Frame2.Controls.Add(Me._cColor_0)
        Me.Frame2.Controls.Add(Me._cColor_1)
        Me.Frame2.Controls.Add(Me.Check1)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 8)
        Me.Frame2.Name = aq.gk(7830)
        Me.Frame2.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(318, 195)
        Me.Frame2.TabIndex = 20
        Me.Frame2.TabStop = False
        Me.Frame2.Tag = aq.gk(7849)
        Me.Frame2.Text = aq.gk(7890)
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.Controls.Add(Me.Frame1)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(8, 132)
        Me.Picture1.Name = aq.gk(7557)
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(300, 55)
        Me.Picture1.TabIndex = 28
        Me.Picture1.TabStop = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._cColor_4)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Font = New System.Drawing.Font(aq.gk(30132), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(5, 3)
        Me.Frame1.Name = aq.gk(7586)
        Me.Frame1.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(292, 48)
        Me.Frame1.TabIndex = 29
        Me.Frame1.TabStop = False
        Me.Frame1.Tag = aq.gk(7603)
        Me.Frame1.Text = aq.gk(7619)
        '
        '_cColor_4
        '
        Me._cColor_4.BackColor = System.Drawing.SystemColors.Control
        Me._cColor_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cColor_4.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._cColor_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cColor_4.Location = New System.Drawing.Point(161, 21)
        Me._cColor_4.Name = aq.gk(7635)
        Me._cColor_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cColor_4.Size = New System.Drawing.Size(25, 20)
        Me._cColor_4.TabIndex = 30
        Me._cColor_4.Text = aq.gk(7676)
        Me._cColor_4.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 25)
        Me.Label8.Name = aq.gk(7149)
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Tag = aq.gk(28455)
        Me.Label8.Text = aq.gk(4648)
        '
        'TxtSpBacino
        '
        Me.TxtSpBacino.AcceptsReturn = True
        Me.TxtSpBacino.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSpBacino.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSpBacino.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.TxtSpBacino.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSpBacino.Location = New System.Drawing.Point(174, 98)
        Me.TxtSpBacino.MaxLength = 0
        Me.TxtSpBacino.Name = aq.gk(6925)
        Me.TxtSpBacino.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSpBacino.Size = New System.Drawing.Size(52, 22)
        Me.TxtSpBacino.TabIndex = 24
        '
        '_cColor_0
        '
        Me._cColor_0.BackColor = System.Drawing.SystemColors.Control
        Me._cColor_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cColor_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cColor_0.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._cColor_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cColor_0.Location = New System.Drawing.Point(174, 72)
        Me._cColor_0.Name = aq.gk(6947)
        Me._cColor_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cColor_0.Size = New System.Drawing.Size(25, 20)
        Me._cColor_0.TabIndex = 23
        Me._cColor_0.UseVisualStyleBackColor = False
        '
        '_cColor_1
        '
        Me._cColor_1.BackColor = System.Drawing.SystemColors.Control
        Me._cColor_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cColor_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cColor_1.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._cColor_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cColor_1.Location = New System.Drawing.Point(174, 46)
        Me._cColor_1.Name = aq.gk(6967)
        Me._cColor_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cColor_1.Size = New System.Drawing.Size(25, 20)
        Me._cColor_1.TabIndex = 22
        Me._cColor_1.UseVisualStyleBackColor = False
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(8, 23)
        Me.Check1.Name = aq.gk(6987)
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(132, 17)
        Me.Check1.TabIndex = 21
        Me.Check1.Tag = aq.gk(7004)
        Me.Check1.Text = aq.gk(7018)
        Me.Check1.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 101)
        Me.Label10.Name = aq.gk(6787)
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(88, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Tag = aq.gk(6812)
        Me.Label10.Text = aq.gk(6826)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 76)
        Me.Label2.Name = aq.gk(2720)
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Tag = aq.gk(2750)
        Me.Label2.Text = aq.gk(2780)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 50)
        Me.Label3.Name = aq.gk(2799)
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Tag = aq.gk(2568)
        Me.Label3.Text = aq.gk(2580)
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame6)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame5)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = aq.gk(2595)
        Me._SSTab1_TabPage1.Padding = New System.Windows.Forms.Padding(5)
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(333, 492)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Tag = aq.gk(2620)
        Me._SSTab1_TabPage1.Text = aq.gk(2640)
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me._ChkO_1)
        Me.Frame6.Controls.Add(Me._ChkO_2)
        Me.Frame6.Controls.Add(Me._ChkO_3)
        Me.Frame6.Controls.Add(Me._ChkO_4)
        Me.Frame6.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(8, 209)
        Me.Frame6.Name = aq.gk(2683)
        Me.Frame6.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(317, 121)
        Me.Frame6.TabIndex = 2
        Me.Frame6.TabStop = False
        Me.Frame6.Tag = aq.gk(13395)
        Me.Frame6.Text = aq.gk(13429)
        '
        '_ChkO_1
        '
        Me._ChkO_1.AutoSize = True
        Me._ChkO_1.BackColor = System.Drawing.SystemColors.Control
        Me._ChkO_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkO_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._ChkO_1.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._ChkO_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ChkO_1.Location = New System.Drawing.Point(8, 23)
        Me._ChkO_1.Name = aq.gk(13209)
        Me._ChkO_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkO_1.Size = New System.Drawing.Size(158, 18)
        Me._ChkO_1.TabIndex = 10
        Me._ChkO_1.Tag = aq.gk(13256)
        Me._ChkO_1.Text = aq.gk(13266)
        Me._ChkO_1.UseVisualStyleBackColor = False
        '
        '_ChkO_2
        '
        Me._ChkO_2.AutoSize = True
        Me._ChkO_2.BackColor = System.Drawing.SystemColors.Control
        Me._ChkO_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkO_2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._ChkO_2.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._ChkO_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ChkO_2.Location = New System.Drawing.Point(8, 47)
        Me._ChkO_2.Name = aq.gk(13307)
        Me._ChkO_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkO_2.Size = New System.Drawing.Size(199, 18)
        Me._ChkO_2.TabIndex = 11
        Me._ChkO_2.Tag = aq.gk(13059)
        Me._ChkO_2.Text = aq.gk(13065)
        Me._ChkO_2.UseVisualStyleBackColor = False
        '
        '_ChkO_3
        '
        Me._ChkO_3.AutoSize = True
        Me._ChkO_3.BackColor = System.Drawing.SystemColors.Control
        Me._ChkO_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkO_3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._ChkO_3.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._ChkO_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ChkO_3.Location = New System.Drawing.Point(8, 71)
        Me._ChkO_3.Name = aq.gk(13120)
        Me._ChkO_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkO_3.Size = New System.Drawing.Size(207, 18)
        Me._ChkO_3.TabIndex = 12
        Me._ChkO_3.Tag = aq.gk(13145)
        Me._ChkO_3.Text = aq.gk(13159)
        Me._ChkO_3.UseVisualStyleBackColor = False
        '
        '_ChkO_4
        '
        Me._ChkO_4.AutoSize = True
        Me._ChkO_4.BackColor = System.Drawing.SystemColors.Control
        Me._ChkO_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkO_4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._ChkO_4.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._ChkO_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ChkO_4.Location = New System.Drawing.Point(8, 95)
        Me._ChkO_4.Name = aq.gk(12987)
        Me._ChkO_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkO_4.Size = New System.Drawing.Size(169, 18)
        Me._ChkO_4.TabIndex = 13
        Me._ChkO_4.Tag = aq.gk(12995)
        Me._ChkO_4.Text = aq.gk(13001)
        Me._ChkO_4.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me._ChkI_1)
        Me.Frame5.Controls.Add(Me._ChkI_2)
        Me.Frame5.Controls.Add(Me._ChkI_3)
        Me.Frame5.Controls.Add(Me._ChkI_4)
        Me.Frame5.Controls.Add(Me._ChkI_5)
        Me.Frame5.Controls.Add(Me._ChkI_6)
        Me.Frame5.Controls.Add(Me._ChkI_7)
        Me.Frame5.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 8)
        Me.Frame5.Name = aq.gk(12806)
        Me.Frame5.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(317, 195)
        Me.Frame5.TabIndex = 1
        Me.Frame5.TabStop = False
        Me.Frame5.Tag = aq.gk(12839)
        Me.Frame5.Text = aq.gk(12646)
        '
        '_ChkI_1
        '
        Me._ChkI_1.AutoSize = True
        Me._ChkI_1.BackColor = System.Drawing.SystemColors.Control
        Me._ChkI_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkI_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._ChkI_1.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._ChkI_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ChkI_1.Location = New System.Drawing.Point(8, 23)
        Me._ChkI_1.Name = aq.gk(10047)
        Me._ChkI_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkI_1.Size = New System.Drawing.Size(98, 18)
        Me._ChkI_1.TabIndex = 3
        Me._ChkI_1.Tag = aq.gk(9863)
        Me._ChkI_1.Text = aq.gk(9144)
        Me._ChkI_1.UseVisualStyleBackColor = False
        '
        '_ChkI_2
        '
        Me._ChkI_2.AutoSize = True
        Me._ChkI_2.BackColor = System.Drawing.SystemColors.Control
        Me._ChkI_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkI_2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._ChkI_2.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._ChkI_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ChkI_2.Location = New System.Drawing.Point(8, 46)
        Me._ChkI_2.Name = aq.gk(9158)
        Me._ChkI_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkI_2.Size = New System.Drawing.Size(154, 18)
        Me._ChkI_2.TabIndex = 4
        Me._ChkI_2.Tag = aq.gk(9166)
        Me._ChkI_2.Text = aq.gk(9181)
        Me._ChkI_2.UseVisualStyleBackColor = False
        '
        '_ChkI_3
        '
        Me._ChkI_3.AutoSize = True
        Me._ChkI_3.BackColor = System.Drawing.SystemColors.Control
        Me._ChkI_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkI_3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._ChkI_3.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._ChkI_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ChkI_3.Location = New System.Drawing.Point(8, 69)
        Me._ChkI_3.Name = aq.gk(9062)
        Me._ChkI_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkI_3.Size = New System.Drawing.Size(148, 18)
        Me._ChkI_3.TabIndex = 5
        Me._ChkI_3.Tag = aq.gk(12096)
        Me._ChkI_3.Text = aq.gk(12020)
        Me._ChkI_3.UseVisualStyleBackColor = False
        '
        '_ChkI_4
        '
        Me._ChkI_4.AutoSize = True
        Me._ChkI_4.BackColor = System.Drawing.SystemColors.Control
        Me._ChkI_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkI_4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._ChkI_4.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._ChkI_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ChkI_4.Location = New System.Drawing.Point(8, 93)
        Me._ChkI_4.Name = aq.gk(11803)
        Me._ChkI_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkI_4.Size = New System.Drawing.Size(297, 18)
        Me._ChkI_4.TabIndex = 6
        Me._ChkI_4.Tag = aq.gk(11832)
        Me._ChkI_4.Text = aq.gk(11169)
        Me._ChkI_4.UseVisualStyleBackColor = False
        '
        '_ChkI_5
        '
        Me._ChkI_5.AutoSize = True
        Me._ChkI_5.BackColor = System.Drawing.SystemColors.Control
        Me._ChkI_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkI_5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._ChkI_5.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._ChkI_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ChkI_5.Location = New System.Drawing.Point(8, 117)
        Me._ChkI_5.Name = aq.gk(11235)
        Me._ChkI_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkI_5.Size = New System.Drawing.Size(131, 18)
        Me._ChkI_5.TabIndex = 7
        Me._ChkI_5.Tag = aq.gk(11246)
        Me._ChkI_5.Text = aq.gk(11252)
        Me._ChkI_5.UseVisualStyleBackColor = False
        '
        '_ChkI_6
        '
        Me._ChkI_6.AutoSize = True
        Me._ChkI_6.BackColor = System.Drawing.SystemColors.Control
        Me._ChkI_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkI_6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._ChkI_6.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._ChkI_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ChkI_6.Location = New System.Drawing.Point(8, 141)
        Me._ChkI_6.Name = aq.gk(11024)
        Me._ChkI_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkI_6.Size = New System.Drawing.Size(168, 18)
        Me._ChkI_6.TabIndex = 8
        Me._ChkI_6.Tag = aq.gk(11034)
        Me._ChkI_6.Text = aq.gk(11063)
        Me._ChkI_6.UseVisualStyleBackColor = False
        '
        '_ChkI_7
        '
        Me._ChkI_7.AutoSize = True
        Me._ChkI_7.BackColor = System.Drawing.SystemColors.Control
        Me._ChkI_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkI_7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._ChkI_7.Font = New System.Drawing.Font(aq.gk(16897), 8.0!)
        Me._ChkI_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ChkI_7.Location = New System.Drawing.Point(8, 165)
        Me._ChkI_7.Name = aq.gk(11098)
        Me._ChkI_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkI_7.Size = New System.Drawing.Size(173, 18)
        Me._ChkI_7.TabIndex = 9
        Me._ChkI_7.Tag = aq.gk(11126)
        Me._ChkI_7.Text = aq.gk(54782)
        Me._ChkI_7.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.Images.AddStrip(CType(resources.GetObject(aq.gk(55875)), System.Drawing.Image))
        Me.ImageList1.TransparentColor = System.Drawing.Color.Red
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font(aq.gk(30132), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(570, 229)
        Me.Label1.Name = aq.gk(52077)
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(86, 14)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = aq.gk(51264)
        '
        'Form_OpzioniDisegno
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(358, 566)
        Me.Controls.Add(Me._Commandg_0)
        Me.Controls.Add(Me._Commandg_1)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font(aq.gk(51302), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = aq.gk(63382)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = aq.gk(20228)
        Me.Text = aq.gk(20234)
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Picture1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
