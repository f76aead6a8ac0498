<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_DatiGenerali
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
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Cmdcancel As System.Windows.Forms.Button
	Public WithEvents _Commandg_1 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents _Optc_5 As System.Windows.Forms.RadioButton
	Public WithEvents _Optc_4 As System.Windows.Forms.RadioButton
	Public WithEvents _Optc_3 As System.Windows.Forms.RadioButton
	Public WithEvents _Optc_2 As System.Windows.Forms.RadioButton
	Public WithEvents _Optc_1 As System.Windows.Forms.RadioButton
	Public WithEvents Picture3 As System.Windows.Forms.Panel
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _OpAlt_1 As System.Windows.Forms.RadioButton
	Public WithEvents _OpAlt_2 As System.Windows.Forms.RadioButton
	Public WithEvents Picture4 As System.Windows.Forms.Panel
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents _OptMqp_0 As System.Windows.Forms.RadioButton
	Public WithEvents _OptMqp_1 As System.Windows.Forms.RadioButton
	Public WithEvents PushButton1 As System.Windows.Forms.Button
	Public WithEvents Picture5 As System.Windows.Forms.Panel
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents Fg2 As C1.Win.FlexGrid.C1FlexGrid
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents Picture2 As System.Windows.Forms.Panel
	Public CmdColorColor As System.Windows.Forms.ColorDialog
	Public WithEvents Txtnote As System.Windows.Forms.TextBox
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents _Text1_8 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_0 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_9 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_7 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_6 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_5 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_4 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_3 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_1 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_2 As System.Windows.Forms.TextBox
	Public WithEvents _LblD_9 As System.Windows.Forms.Label
	Public WithEvents _LblD_11 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents _LblD_12 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents _LblD_17 As System.Windows.Forms.Label
	Public WithEvents _LblD_16 As System.Windows.Forms.Label
	Public WithEvents _LblD_0 As System.Windows.Forms.Label
	Public WithEvents _LblD_8 As System.Windows.Forms.Label
	Public WithEvents _LblD_10 As System.Windows.Forms.Label
	Public WithEvents _LblD_13 As System.Windows.Forms.Label
	Public WithEvents _LblD_14 As System.Windows.Forms.Label
	Public WithEvents _LblD_15 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_DatiGenerali))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Command1 = New System.Windows.Forms.Button
		Me.Cmdcancel = New System.Windows.Forms.Button
		Me._Commandg_1 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me.Picture2 = New System.Windows.Forms.Panel
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Picture3 = New System.Windows.Forms.Panel
		Me._Optc_5 = New System.Windows.Forms.RadioButton
		Me._Optc_4 = New System.Windows.Forms.RadioButton
		Me._Optc_3 = New System.Windows.Forms.RadioButton
		Me._Optc_2 = New System.Windows.Forms.RadioButton
		Me._Optc_1 = New System.Windows.Forms.RadioButton
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me.Picture4 = New System.Windows.Forms.Panel
		Me._OpAlt_1 = New System.Windows.Forms.RadioButton
		Me._OpAlt_2 = New System.Windows.Forms.RadioButton
		Me.Frame6 = New System.Windows.Forms.GroupBox
		Me.Picture5 = New System.Windows.Forms.Panel
		Me._OptMqp_0 = New System.Windows.Forms.RadioButton
		Me._OptMqp_1 = New System.Windows.Forms.RadioButton
		Me.PushButton1 = New System.Windows.Forms.Button
		Me.Frame7 = New System.Windows.Forms.GroupBox
		Me.Fg2 = New C1.Win.FlexGrid.C1FlexGrid
		Me.CmdColorColor = New System.Windows.Forms.ColorDialog
		Me.Picture1 = New System.Windows.Forms.Panel
		Me.Txtnote = New System.Windows.Forms.TextBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me._Text1_8 = New System.Windows.Forms.TextBox
		Me._Text1_0 = New System.Windows.Forms.TextBox
		Me._Text1_9 = New System.Windows.Forms.TextBox
		Me._Text1_7 = New System.Windows.Forms.TextBox
		Me._Text1_6 = New System.Windows.Forms.TextBox
		Me._Text1_5 = New System.Windows.Forms.TextBox
		Me._Text1_4 = New System.Windows.Forms.TextBox
		Me._Text1_3 = New System.Windows.Forms.TextBox
		Me._Text1_1 = New System.Windows.Forms.TextBox
		Me._Text1_2 = New System.Windows.Forms.TextBox
		Me._LblD_9 = New System.Windows.Forms.Label
		Me._LblD_11 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me._LblD_12 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me._LblD_17 = New System.Windows.Forms.Label
		Me._LblD_16 = New System.Windows.Forms.Label
		Me._LblD_0 = New System.Windows.Forms.Label
		Me._LblD_8 = New System.Windows.Forms.Label
		Me._LblD_10 = New System.Windows.Forms.Label
		Me._LblD_13 = New System.Windows.Forms.Label
		Me._LblD_14 = New System.Windows.Forms.Label
		Me._LblD_15 = New System.Windows.Forms.Label
		Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController
		Me.Picture2.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Picture3.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Picture4.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.Picture5.SuspendLayout()
		Me.Frame7.SuspendLayout()
		CType(Me.Fg2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Command1.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(663, 475)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(100, 23)
		Me.Command1.TabIndex = 56
		Me.Command1.Text = "?"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'Cmdcancel
		'
		Me.Cmdcancel.BackColor = System.Drawing.SystemColors.Control
		Me.Cmdcancel.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Cmdcancel.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Cmdcancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cmdcancel.Location = New System.Drawing.Point(557, 475)
		Me.Cmdcancel.Name = "Cmdcancel"
		Me.Cmdcancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cmdcancel.Size = New System.Drawing.Size(100, 23)
		Me.Cmdcancel.TabIndex = 52
		Me.Cmdcancel.Tag = "CmdIter"
		Me.Cmdcancel.Text = "Annulla"
		Me.Cmdcancel.UseVisualStyleBackColor = False
		'
		'_Commandg_1
		'
		Me._Commandg_1.BackColor = System.Drawing.SystemColors.Control
		Me._Commandg_1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me._Commandg_1.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Commandg_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Commandg_1.Location = New System.Drawing.Point(451, 475)
		Me._Commandg_1.Name = "_Commandg_1"
		Me._Commandg_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Commandg_1.Size = New System.Drawing.Size(100, 23)
		Me._Commandg_1.TabIndex = 51
		Me._Commandg_1.Tag = "CmdIter"
		Me._Commandg_1.Text = "Ok"
		Me._Commandg_1.UseVisualStyleBackColor = False
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.SystemColors.Control
		Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Command2.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(12, 475)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(100, 23)
		Me.Command2.TabIndex = 50
		Me.Command2.Tag = "CmdIter"
		Me.Command2.Text = "Stampa"
		Me.Command2.UseVisualStyleBackColor = False
		'
		'Picture2
		'
		Me.Picture2.BackColor = System.Drawing.SystemColors.Control
		Me.Picture2.Controls.Add(Me.Frame2)
		Me.Picture2.Controls.Add(Me.Frame4)
		Me.Picture2.Controls.Add(Me.Frame6)
		Me.Picture2.Controls.Add(Me.Frame7)
		Me.Picture2.Font = New System.Drawing.Font(Utility.K(), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture2.Location = New System.Drawing.Point(450, 77)
		Me.Picture2.Name = "Picture2"
		Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture2.Size = New System.Drawing.Size(313, 392)
		Me.Picture2.TabIndex = 34
		Me.Picture2.TabStop = True
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Picture3)
		Me.Frame2.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(4, 4)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(299, 105)
		Me.Frame2.TabIndex = 39
		Me.Frame2.TabStop = False
		Me.Frame2.Tag = "datimeteo"
		Me.Frame2.Text = "Metodo  di propagazione ?"
		'
		'Picture3
		'
		Me.Picture3.BackColor = System.Drawing.SystemColors.Control
		Me.Picture3.Controls.Add(Me._Optc_5)
		Me.Picture3.Controls.Add(Me._Optc_4)
		Me.Picture3.Controls.Add(Me._Optc_3)
		Me.Picture3.Controls.Add(Me._Optc_2)
		Me.Picture3.Controls.Add(Me._Optc_1)
		Me.Picture3.Font = New System.Drawing.Font(Utility.K(), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture3.Location = New System.Drawing.Point(5, 15)
		Me.Picture3.Name = "Picture3"
		Me.Picture3.Padding = New System.Windows.Forms.Padding(5)
		Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture3.Size = New System.Drawing.Size(291, 86)
		Me.Picture3.TabIndex = 40
		Me.Picture3.TabStop = True
		'
		'_Optc_5
		'
		Me._Optc_5.AutoSize = True
		Me._Optc_5.BackColor = System.Drawing.SystemColors.Control
		Me._Optc_5.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me._Optc_5.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Optc_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Optc_5.Location = New System.Drawing.Point(182, 56)
		Me._Optc_5.Name = "_Optc_5"
		Me._Optc_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optc_5.Size = New System.Drawing.Size(66, 18)
		Me._Optc_5.TabIndex = 54
		Me._Optc_5.TabStop = True
		Me._Optc_5.Text = "Margine"
		Me._Optc_5.UseVisualStyleBackColor = False
		'
		'_Optc_4
		'
		Me._Optc_4.AutoSize = True
		Me._Optc_4.BackColor = System.Drawing.SystemColors.Control
		Me._Optc_4.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me._Optc_4.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Optc_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Optc_4.Location = New System.Drawing.Point(99, 56)
		Me._Optc_4.Name = "_Optc_4"
		Me._Optc_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optc_4.Size = New System.Drawing.Size(66, 18)
		Me._Optc_4.TabIndex = 53
		Me._Optc_4.TabStop = True
		Me._Optc_4.Text = "Giandotti"
		Me._Optc_4.UseVisualStyleBackColor = False
		'
		'_Optc_3
		'
		Me._Optc_3.AutoSize = True
		Me._Optc_3.BackColor = System.Drawing.SystemColors.Control
		Me._Optc_3.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me._Optc_3.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Optc_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Optc_3.Location = New System.Drawing.Point(11, 56)
		Me._Optc_3.Name = "_Optc_3"
		Me._Optc_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optc_3.Size = New System.Drawing.Size(76, 18)
		Me._Optc_3.TabIndex = 43
		Me._Optc_3.TabStop = True
		Me._Optc_3.Tag = "CmdIter"
		Me._Optc_3.Text = "California"
		Me._Optc_3.UseVisualStyleBackColor = False
		'
		'_Optc_2
		'
		Me._Optc_2.AutoSize = True
		Me._Optc_2.BackColor = System.Drawing.SystemColors.Control
		Me._Optc_2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me._Optc_2.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Optc_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Optc_2.Location = New System.Drawing.Point(8, 32)
		Me._Optc_2.Name = "_Optc_2"
		Me._Optc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optc_2.Size = New System.Drawing.Size(180, 18)
		Me._Optc_2.TabIndex = 42
		Me._Optc_2.TabStop = True
		Me._Optc_2.Tag = "Nothing"
		Me._Optc_2.Text = "Formula di Puglia-Basilicata"
		Me._Optc_2.UseVisualStyleBackColor = False
		'
		'_Optc_1
		'
		Me._Optc_1.AutoSize = True
		Me._Optc_1.BackColor = System.Drawing.SystemColors.Control
		Me._Optc_1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me._Optc_1.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Optc_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Optc_1.Location = New System.Drawing.Point(8, 8)
		Me._Optc_1.Name = "_Optc_1"
		Me._Optc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optc_1.Size = New System.Drawing.Size(116, 18)
		Me._Optc_1.TabIndex = 41
		Me._Optc_1.TabStop = True
		Me._Optc_1.Tag = "Ezechici"
		Me._Optc_1.Text = "Formula di Ezechici"
		Me._Optc_1.UseVisualStyleBackColor = False
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.Picture4)
		Me.Frame4.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(9, 115)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(294, 52)
		Me.Frame4.TabIndex = 38
		Me.Frame4.TabStop = False
		Me.Frame4.Tag = "datimeteo"
		Me.Frame4.Text = "Altezze Ietometriche"
		'
		'Picture4
		'
		Me.Picture4.BackColor = System.Drawing.SystemColors.Control
		Me.Picture4.Controls.Add(Me._OpAlt_1)
		Me.Picture4.Controls.Add(Me._OpAlt_2)
		Me.Picture4.Font = New System.Drawing.Font(Utility.K(), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture4.Location = New System.Drawing.Point(5, 16)
		Me.Picture4.Name = "Picture4"
		Me.Picture4.Padding = New System.Windows.Forms.Padding(5)
		Me.Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture4.Size = New System.Drawing.Size(286, 33)
		Me.Picture4.TabIndex = 44
		Me.Picture4.TabStop = True
		'
		'_OpAlt_1
		'
		Me._OpAlt_1.AutoSize = True
		Me._OpAlt_1.BackColor = System.Drawing.SystemColors.Control
		Me._OpAlt_1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me._OpAlt_1.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._OpAlt_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OpAlt_1.Location = New System.Drawing.Point(8, 8)
		Me._OpAlt_1.Name = "_OpAlt_1"
		Me._OpAlt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OpAlt_1.Size = New System.Drawing.Size(97, 18)
		Me._OpAlt_1.TabIndex = 46
		Me._OpAlt_1.TabStop = True
		Me._OpAlt_1.Tag = "Opzioni calcolo"
		Me._OpAlt_1.Text = "A.R.S. Puglia"
		Me._OpAlt_1.UseVisualStyleBackColor = False
		'
		'_OpAlt_2
		'
		Me._OpAlt_2.AutoSize = True
		Me._OpAlt_2.BackColor = System.Drawing.SystemColors.Control
		Me._OpAlt_2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me._OpAlt_2.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._OpAlt_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OpAlt_2.Location = New System.Drawing.Point(138, 8)
		Me._OpAlt_2.Name = "_OpAlt_2"
		Me._OpAlt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OpAlt_2.Size = New System.Drawing.Size(120, 18)
		Me._OpAlt_2.TabIndex = 45
		Me._OpAlt_2.TabStop = True
		Me._OpAlt_2.Tag = "Carta Ietometrica"
		Me._OpAlt_2.Text = "Carta Ietometrica"
		Me._OpAlt_2.UseVisualStyleBackColor = False
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(Me.Picture5)
		Me.Frame6.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Location = New System.Drawing.Point(9, 173)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame6.Size = New System.Drawing.Size(294, 58)
		Me.Frame6.TabIndex = 37
		Me.Frame6.TabStop = False
		Me.Frame6.Tag = "datimeteo"
		Me.Frame6.Text = "Metodo di Calcolo Portata piena:"
		'
		'Picture5
		'
		Me.Picture5.BackColor = System.Drawing.SystemColors.Control
		Me.Picture5.Controls.Add(Me._OptMqp_0)
		Me.Picture5.Controls.Add(Me._OptMqp_1)
		Me.Picture5.Controls.Add(Me.PushButton1)
		Me.Picture5.Font = New System.Drawing.Font(Utility.K(), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture5.Location = New System.Drawing.Point(5, 15)
		Me.Picture5.Name = "Picture5"
		Me.Picture5.Padding = New System.Windows.Forms.Padding(5)
		Me.Picture5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture5.Size = New System.Drawing.Size(286, 37)
		Me.Picture5.TabIndex = 47
		Me.Picture5.TabStop = True
		'
		'_OptMqp_0
		'
		Me._OptMqp_0.AutoSize = True
		Me._OptMqp_0.BackColor = System.Drawing.SystemColors.Control
		Me._OptMqp_0.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me._OptMqp_0.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._OptMqp_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptMqp_0.Location = New System.Drawing.Point(8, 8)
		Me._OptMqp_0.Name = "_OptMqp_0"
		Me._OptMqp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptMqp_0.Size = New System.Drawing.Size(81, 18)
		Me._OptMqp_0.TabIndex = 49
		Me._OptMqp_0.TabStop = True
		Me._OptMqp_0.Tag = "Creager"
		Me._OptMqp_0.Text = "Metodo I.P."
		Me._OptMqp_0.UseVisualStyleBackColor = False
		'
		'_OptMqp_1
		'
		Me._OptMqp_1.AutoSize = True
		Me._OptMqp_1.BackColor = System.Drawing.SystemColors.Control
		Me._OptMqp_1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me._OptMqp_1.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._OptMqp_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptMqp_1.Location = New System.Drawing.Point(107, 8)
		Me._OptMqp_1.Name = "_OptMqp_1"
		Me._OptMqp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptMqp_1.Size = New System.Drawing.Size(55, 18)
		Me._OptMqp_1.TabIndex = 48
		Me._OptMqp_1.TabStop = True
		Me._OptMqp_1.Tag = "Gumbel"
		Me._OptMqp_1.Text = "T.C.E.V."
		Me._OptMqp_1.UseVisualStyleBackColor = False
		'
		'PushButton1
		'
		Me.PushButton1.BackColor = System.Drawing.SystemColors.Control
		Me.PushButton1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.PushButton1.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.PushButton1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PushButton1.Location = New System.Drawing.Point(221, 8)
		Me.PushButton1.Name = "PushButton1"
		Me.PushButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PushButton1.Size = New System.Drawing.Size(52, 23)
		Me.PushButton1.TabIndex = 55
		Me.PushButton1.Tag = "#TCEVMETHOD#"
		Me.PushButton1.Text = "TCEV"
		Me.PushButton1.UseVisualStyleBackColor = False
		Me.PushButton1.Visible = False
		'
		'Frame7
		'
		Me.Frame7.BackColor = System.Drawing.SystemColors.Control
		Me.Frame7.Controls.Add(Me.Fg2)
		Me.Frame7.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame7.Location = New System.Drawing.Point(9, 237)
		Me.Frame7.Name = "Frame7"
		Me.Frame7.Padding = New System.Windows.Forms.Padding(5)
		Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame7.Size = New System.Drawing.Size(294, 152)
		Me.Frame7.TabIndex = 35
		Me.Frame7.TabStop = False
		Me.Frame7.Tag = "datimeteo"
		Me.Frame7.Text = "Altezze Pluviometriche"
		'
		'Fg2
		'
		Me.Fg2.BackColor = System.Drawing.Color.White
		Me.Fg2.ColumnInfo = "10,0,0,0,0,85,Columns:2{Width:60;Caption:""XTR"";}		3{Width:120;}		"
		Me.Fg2.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Fg2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
		Me.Fg2.Location = New System.Drawing.Point(8, 23)
		Me.Fg2.Name = "Fg2"
		Me.Fg2.Rows.DefaultSize = 21
		Me.Fg2.Size = New System.Drawing.Size(278, 121)
		Me.Fg2.StyleInfo = resources.GetString("Fg2.StyleInfo")
		Me.Fg2.TabIndex = 36
		Me.C1ThemeController1.SetTheme(Me.Fg2, "Office2007Black")
		Me.Fg2.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.Controls.Add(Me.Txtnote)
		Me.Picture1.Font = New System.Drawing.Font(Utility.K(), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(793, 71)
		Me.Picture1.TabIndex = 32
		Me.Picture1.TabStop = True
		'
		'Txtnote
		'
		Me.Txtnote.AcceptsReturn = True
		Me.Txtnote.BackColor = System.Drawing.SystemColors.Window
		Me.Txtnote.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Txtnote.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Txtnote.Enabled = False
		Me.Txtnote.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Txtnote.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Txtnote.Location = New System.Drawing.Point(20, 10)
		Me.Txtnote.MaxLength = 0
		Me.Txtnote.Multiline = True
		Me.Txtnote.Name = "Txtnote"
		Me.Txtnote.ReadOnly = True
		Me.Txtnote.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Txtnote.Size = New System.Drawing.Size(733, 50)
		Me.Txtnote.TabIndex = 33
		Me.Txtnote.Tag = "Help"
		Me.Txtnote.Text = "Help"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Combo1)
		Me.Frame1.Controls.Add(Me._Text1_8)
		Me.Frame1.Controls.Add(Me._Text1_0)
		Me.Frame1.Controls.Add(Me._Text1_9)
		Me.Frame1.Controls.Add(Me._Text1_7)
		Me.Frame1.Controls.Add(Me._Text1_6)
		Me.Frame1.Controls.Add(Me._Text1_5)
		Me.Frame1.Controls.Add(Me._Text1_4)
		Me.Frame1.Controls.Add(Me._Text1_3)
		Me.Frame1.Controls.Add(Me._Text1_1)
		Me.Frame1.Controls.Add(Me._Text1_2)
		Me.Frame1.Controls.Add(Me._LblD_9)
		Me.Frame1.Controls.Add(Me._LblD_11)
		Me.Frame1.Controls.Add(Me.Label16)
		Me.Frame1.Controls.Add(Me._LblD_12)
		Me.Frame1.Controls.Add(Me.Label9)
		Me.Frame1.Controls.Add(Me.Label17)
		Me.Frame1.Controls.Add(Me.Label15)
		Me.Frame1.Controls.Add(Me.Label14)
		Me.Frame1.Controls.Add(Me.Label13)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me._LblD_17)
		Me.Frame1.Controls.Add(Me._LblD_16)
		Me.Frame1.Controls.Add(Me._LblD_0)
		Me.Frame1.Controls.Add(Me._LblD_8)
		Me.Frame1.Controls.Add(Me._LblD_10)
		Me.Frame1.Controls.Add(Me._LblD_13)
		Me.Frame1.Controls.Add(Me._LblD_14)
		Me.Frame1.Controls.Add(Me._LblD_15)
		Me.Frame1.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(12, 77)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(5)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(432, 392)
		Me.Frame1.TabIndex = 11
		Me.Frame1.TabStop = False
		Me.Frame1.Tag = "datimeteo"
		Me.Frame1.Text = "Dati generali Bacino"
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.SystemColors.Window
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Combo1.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Items.AddRange(New Object() {Utility.Lr(22482), Utility.Lr(5504)})
		Me.Combo1.Location = New System.Drawing.Point(220, 136)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(150, 21)
		Me.Combo1.TabIndex = 2
		'
		'_Text1_8
		'
		Me._Text1_8.AcceptsReturn = True
		Me._Text1_8.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_8.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Text1_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Text1_8.Location = New System.Drawing.Point(318, 191)
		Me._Text1_8.MaxLength = 0
		Me._Text1_8.Name = "_Text1_8"
		Me._Text1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_8.Size = New System.Drawing.Size(52, 22)
		Me._Text1_8.TabIndex = 4
		Me._Text1_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_Text1_0
		'
		Me._Text1_0.AcceptsReturn = True
		Me._Text1_0.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_0.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Text1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Text1_0.Location = New System.Drawing.Point(318, 219)
		Me._Text1_0.MaxLength = 0
		Me._Text1_0.Name = "_Text1_0"
		Me._Text1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_0.Size = New System.Drawing.Size(52, 22)
		Me._Text1_0.TabIndex = 5
		Me._Text1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_Text1_9
		'
		Me._Text1_9.AcceptsReturn = True
		Me._Text1_9.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_9.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Text1_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Text1_9.Location = New System.Drawing.Point(318, 359)
		Me._Text1_9.MaxLength = 0
		Me._Text1_9.Name = "_Text1_9"
		Me._Text1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_9.Size = New System.Drawing.Size(52, 22)
		Me._Text1_9.TabIndex = 10
		Me._Text1_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_Text1_7
		'
		Me._Text1_7.AcceptsReturn = True
		Me._Text1_7.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_7.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Text1_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Text1_7.Location = New System.Drawing.Point(318, 331)
		Me._Text1_7.MaxLength = 0
		Me._Text1_7.Name = "_Text1_7"
		Me._Text1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_7.Size = New System.Drawing.Size(52, 22)
		Me._Text1_7.TabIndex = 9
		Me._Text1_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_Text1_6
		'
		Me._Text1_6.AcceptsReturn = True
		Me._Text1_6.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_6.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Text1_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Text1_6.Location = New System.Drawing.Point(318, 303)
		Me._Text1_6.MaxLength = 0
		Me._Text1_6.Name = "_Text1_6"
		Me._Text1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_6.Size = New System.Drawing.Size(52, 22)
		Me._Text1_6.TabIndex = 8
		Me._Text1_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_Text1_5
		'
		Me._Text1_5.AcceptsReturn = True
		Me._Text1_5.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_5.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Text1_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Text1_5.Location = New System.Drawing.Point(318, 275)
		Me._Text1_5.MaxLength = 0
		Me._Text1_5.Name = "_Text1_5"
		Me._Text1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_5.Size = New System.Drawing.Size(52, 22)
		Me._Text1_5.TabIndex = 7
		Me._Text1_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_Text1_4
		'
		Me._Text1_4.AcceptsReturn = True
		Me._Text1_4.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_4.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Text1_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Text1_4.Location = New System.Drawing.Point(318, 247)
		Me._Text1_4.MaxLength = 0
		Me._Text1_4.Name = "_Text1_4"
		Me._Text1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_4.Size = New System.Drawing.Size(52, 22)
		Me._Text1_4.TabIndex = 6
		Me._Text1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_Text1_3
		'
		Me._Text1_3.AcceptsReturn = True
		Me._Text1_3.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_3.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Text1_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Text1_3.Location = New System.Drawing.Point(318, 163)
		Me._Text1_3.MaxLength = 0
		Me._Text1_3.Name = "_Text1_3"
		Me._Text1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_3.Size = New System.Drawing.Size(52, 22)
		Me._Text1_3.TabIndex = 3
		Me._Text1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_Text1_1
		'
		Me._Text1_1.AcceptsReturn = True
		Me._Text1_1.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_1.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Text1_1.Location = New System.Drawing.Point(114, 23)
		Me._Text1_1.MaxLength = 0
		Me._Text1_1.Multiline = True
		Me._Text1_1.Name = "_Text1_1"
		Me._Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_1.Size = New System.Drawing.Size(302, 79)
		Me._Text1_1.TabIndex = 0
		'
		'_Text1_2
		'
		Me._Text1_2.AcceptsReturn = True
		Me._Text1_2.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_2.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._Text1_2.ForeColor = System.Drawing.Color.Red
		Me._Text1_2.Location = New System.Drawing.Point(220, 108)
		Me._Text1_2.MaxLength = 0
		Me._Text1_2.Name = "_Text1_2"
		Me._Text1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_2.Size = New System.Drawing.Size(150, 22)
		Me._Text1_2.TabIndex = 1
		'
		'_LblD_9
		'
		Me._LblD_9.AutoSize = True
		Me._LblD_9.BackColor = System.Drawing.SystemColors.Control
		Me._LblD_9.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._LblD_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblD_9.Location = New System.Drawing.Point(8, 139)
		Me._LblD_9.Name = "_LblD_9"
		Me._LblD_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblD_9.Size = New System.Drawing.Size(102, 13)
		Me._LblD_9.TabIndex = 30
		Me._LblD_9.Tag = "NO"
		Me._LblD_9.Text = "Bacino Montano:"
		'
		'_LblD_11
		'
		Me._LblD_11.AutoSize = True
		Me._LblD_11.BackColor = System.Drawing.SystemColors.Control
		Me._LblD_11.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._LblD_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblD_11.Location = New System.Drawing.Point(8, 194)
		Me._LblD_11.Name = "_LblD_11"
		Me._LblD_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblD_11.Size = New System.Drawing.Size(79, 13)
		Me._LblD_11.TabIndex = 29
		Me._LblD_11.Tag = "NO"
		Me._LblD_11.Text = "Giorni Piovosi:"
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(376, 194)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(40, 13)
		Me.Label16.TabIndex = 28
		Me.Label16.Tag = "CMPermeabilita"
		Me.Label16.Text = "giorni"
		'
		'_LblD_12
		'
		Me._LblD_12.AutoSize = True
		Me._LblD_12.BackColor = System.Drawing.SystemColors.Control
		Me._LblD_12.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._LblD_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblD_12.Location = New System.Drawing.Point(8, 222)
		Me._LblD_12.Name = "_LblD_12"
		Me._LblD_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblD_12.Size = New System.Drawing.Size(123, 13)
		Me._LblD_12.TabIndex = 27
		Me._LblD_12.Tag = "NO"
		Me._LblD_12.Text = "Pioggia critica 24 ore :"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(376, 222)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(25, 13)
		Me.Label9.TabIndex = 26
		Me.Label9.Text = "m.m."
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(376, 334)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(33, 13)
		Me.Label17.TabIndex = 25
		Me.Label17.Text = "gg/ha"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(376, 362)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(25, 13)
		Me.Label15.TabIndex = 24
		Me.Label15.Text = "m.m."
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(376, 278)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(18, 13)
		Me.Label14.TabIndex = 23
		Me.Label14.Text = "°C"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(376, 250)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(18, 13)
		Me.Label13.TabIndex = 22
		Me.Label13.Text = "°C"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(376, 306)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(33, 13)
		Me.Label4.TabIndex = 21
		Me.Label4.Text = "gg/ha"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(376, 166)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(16, 13)
		Me.Label3.TabIndex = 20
		Me.Label3.Text = "%"
		'
		'_LblD_17
		'
		Me._LblD_17.AutoSize = True
		Me._LblD_17.BackColor = System.Drawing.SystemColors.Control
		Me._LblD_17.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._LblD_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblD_17.Location = New System.Drawing.Point(8, 362)
		Me._LblD_17.Name = "_LblD_17"
		Me._LblD_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblD_17.Size = New System.Drawing.Size(120, 13)
		Me._LblD_17.TabIndex = 19
		Me._LblD_17.Tag = "NO"
		Me._LblD_17.Text = "Pioggia massima 24 ore:"
		'
		'_LblD_16
		'
		Me._LblD_16.AutoSize = True
		Me._LblD_16.BackColor = System.Drawing.SystemColors.Control
		Me._LblD_16.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._LblD_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblD_16.Location = New System.Drawing.Point(8, 334)
		Me._LblD_16.Name = "_LblD_16"
		Me._LblD_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblD_16.Size = New System.Drawing.Size(166, 13)
		Me._LblD_16.TabIndex = 18
		Me._LblD_16.Tag = "NO"
		Me._LblD_16.Text = "Permeabilita'  Media Superfic.:"
		'
		'_LblD_0
		'
		Me._LblD_0.AutoSize = True
		Me._LblD_0.BackColor = System.Drawing.SystemColors.Control
		Me._LblD_0.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._LblD_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblD_0.Location = New System.Drawing.Point(8, 26)
		Me._LblD_0.Name = "_LblD_0"
		Me._LblD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblD_0.Size = New System.Drawing.Size(66, 13)
		Me._LblD_0.TabIndex = 17
		Me._LblD_0.Tag = "descrizione_lavoro"
		Me._LblD_0.Text = "Progetto :"
		'
		'_LblD_8
		'
		Me._LblD_8.AutoSize = True
		Me._LblD_8.BackColor = System.Drawing.SystemColors.Control
		Me._LblD_8.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._LblD_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblD_8.Location = New System.Drawing.Point(8, 111)
		Me._LblD_8.Name = "_LblD_8"
		Me._LblD_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblD_8.Size = New System.Drawing.Size(75, 13)
		Me._LblD_8.TabIndex = 16
		Me._LblD_8.Tag = "NO"
		Me._LblD_8.Text = "Bacino Chiuso:"
		'
		'_LblD_10
		'
		Me._LblD_10.AutoSize = True
		Me._LblD_10.BackColor = System.Drawing.SystemColors.Control
		Me._LblD_10.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._LblD_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblD_10.Location = New System.Drawing.Point(8, 166)
		Me._LblD_10.Name = "_LblD_10"
		Me._LblD_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblD_10.Size = New System.Drawing.Size(169, 13)
		Me._LblD_10.TabIndex = 15
		Me._LblD_10.Tag = "CMPermeabilita"
		Me._LblD_10.Text = "Porzione permeabile dei terreni:"
		'
		'_LblD_13
		'
		Me._LblD_13.AutoSize = True
		Me._LblD_13.BackColor = System.Drawing.SystemColors.Control
		Me._LblD_13.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._LblD_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblD_13.Location = New System.Drawing.Point(8, 250)
		Me._LblD_13.Name = "_LblD_13"
		Me._LblD_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblD_13.Size = New System.Drawing.Size(140, 13)
		Me._LblD_13.TabIndex = 14
		Me._LblD_13.Tag = "NO"
		Me._LblD_13.Text = "Temperatura media annua:"
		'
		'_LblD_14
		'
		Me._LblD_14.AutoSize = True
		Me._LblD_14.BackColor = System.Drawing.SystemColors.Control
		Me._LblD_14.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._LblD_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblD_14.Location = New System.Drawing.Point(8, 278)
		Me._LblD_14.Name = "_LblD_14"
		Me._LblD_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblD_14.Size = New System.Drawing.Size(164, 13)
		Me._LblD_14.TabIndex = 13
		Me._LblD_14.Tag = "NO"
		Me._LblD_14.Text = "Temp. media min-max  mensile:"
		'
		'_LblD_15
		'
		Me._LblD_15.AutoSize = True
		Me._LblD_15.BackColor = System.Drawing.SystemColors.Control
		Me._LblD_15.Font = New System.Drawing.Font(Utility.L(), 8.0!)
		Me._LblD_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblD_15.Location = New System.Drawing.Point(8, 306)
		Me._LblD_15.Name = "_LblD_15"
		Me._LblD_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblD_15.Size = New System.Drawing.Size(144, 13)
		Me._LblD_15.TabIndex = 12
		Me._LblD_15.Tag = "NO"
		Me._LblD_15.Text = "Permeabilita media terreni:"
		'
		'Form_DatiGenerali
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(783, 514)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Cmdcancel)
		Me.Controls.Add(Me._Commandg_1)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.Picture2)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.Frame1)
		Me.Font = New System.Drawing.Font(Utility.K(), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(174, 110)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form_DatiGenerali"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Tag = "CenTreInfo_Char"
		Me.Text = "Dati generali"
		Me.Picture2.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.Picture3.ResumeLayout(False)
		Me.Picture3.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.Picture4.ResumeLayout(False)
		Me.Picture4.PerformLayout()
		Me.Frame6.ResumeLayout(False)
		Me.Picture5.ResumeLayout(False)
		Me.Picture5.PerformLayout()
		Me.Frame7.ResumeLayout(False)
		CType(Me.Fg2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
#End Region 
End Class
