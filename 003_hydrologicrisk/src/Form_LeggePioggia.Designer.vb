<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Form_LeggePioggia
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		AddHandler Fg2.KeyDown, AddressOf Fg2_KeyDownEvent
		AddHandler ChKX.CheckStateChanged, AddressOf ChKX_CheckStateChanged
		AddHandler ChKY.CheckStateChanged, AddressOf ChKY_CheckStateChanged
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
	Public WithEvents mnuincolla As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnucopy As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnu88 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnucancella As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuesporta As System.Windows.Forms.ContextMenuStrip
	Public WithEvents mnucopiag As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnucopiaf As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuesportaG As System.Windows.Forms.ContextMenuStrip
	Public WithEvents Cmdcancl As System.Windows.Forms.Button
	Public WithEvents CmdOk As System.Windows.Forms.Button
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents fg22 As C1.Win.FlexGrid.C1FlexGrid
	Public WithEvents Fg4 As C1.Win.FlexGrid.C1FlexGrid
	Public WithEvents Fg3 As C1.Win.FlexGrid.C1FlexGrid
	Public WithEvents Fg2 As C1.Win.FlexGrid.C1FlexGrid
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents LblInfo As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents SSCommand2 As System.Windows.Forms.Button
	Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents MSChart1 As System.Windows.Forms.DataVisualization.Charting.Chart
	Public WithEvents PGraphics As System.Windows.Forms.Panel
	Public WithEvents ChKX As System.Windows.Forms.CheckBox
	Public WithEvents ChKY As System.Windows.Forms.CheckBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents Tx As TXTextControl.TextControl
	Public WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents SSTab1 As System.Windows.Forms.TabControl
	Public WithEvents CmdStampa As System.Windows.Forms.Button
	Public WithEvents SSCommand1 As System.Windows.Forms.Button
	Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_LeggePioggia))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuesporta = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuincolla = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu88 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnucancella = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuesportaG = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnucopiag = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucopiaf = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cmdcancl = New System.Windows.Forms.Button()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.fg22 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.Fg4 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.Fg3 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.Fg2 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SSCommand2 = New System.Windows.Forms.Button()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.PGraphics = New System.Windows.Forms.Panel()
        Me.MSChart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.ChKX = New System.Windows.Forms.CheckBox()
        Me.ChKY = New System.Windows.Forms.CheckBox()
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Tx = New TXTextControl.TextControl()
        Me.CmdStampa = New System.Windows.Forms.Button()
        Me.SSCommand1 = New System.Windows.Forms.Button()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.mnuesporta.SuspendLayout()
        Me.mnuesportaG.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        CType(Me.fg22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fg4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fg3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.PGraphics.SuspendLayout()
        CType(Me.MSChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuesporta
        '
        Me.mnuesporta.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuincolla, Me.mnucopy, Me.mnu88, Me.mnucancella})
        Me.mnuesporta.Name = "mnuesporta"
        Me.mnuesporta.Size = New System.Drawing.Size(152, 76)
        Me.mnuesporta.Tag = "0"
        Me.mnuesporta.Text = "Menu"
        '
        'mnuincolla
        '
        Me.mnuincolla.Name = "mnuincolla"
        Me.mnuincolla.Size = New System.Drawing.Size(151, 22)
        Me.mnuincolla.Tag = "49925"
        Me.mnuincolla.Text = "Incolla"
        '
        'mnucopy
        '
        Me.mnucopy.Name = "mnucopy"
        Me.mnucopy.Size = New System.Drawing.Size(151, 22)
        Me.mnucopy.Tag = "28961"
        Me.mnucopy.Text = "Copia"
        '
        'mnu88
        '
        Me.mnu88.Name = "mnu88"
        Me.mnu88.Size = New System.Drawing.Size(148, 6)
        '
        'mnucancella
        '
        Me.mnucancella.Name = "mnucancella"
        Me.mnucancella.Size = New System.Drawing.Size(151, 22)
        Me.mnucancella.Tag = "49926"
        Me.mnucancella.Text = "Cancella"
        '
        'mnuesportaG
        '
        Me.mnuesportaG.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucopiag, Me.mnucopiaf})
        Me.mnuesportaG.Name = "mnuesportaG"
        Me.mnuesportaG.Size = New System.Drawing.Size(163, 48)
        Me.mnuesportaG.Tag = "G"
        Me.mnuesportaG.Text = "Menu"
        '
        'mnucopiag
        '
        Me.mnucopiag.Name = "mnucopiag"
        Me.mnucopiag.Size = New System.Drawing.Size(162, 22)
        Me.mnucopiag.Tag = "49927"
        Me.mnucopiag.Text = "Copia Grafico"
        '
        'mnucopiaf
        '
        Me.mnucopiaf.Name = "mnucopiaf"
        Me.mnucopiaf.Size = New System.Drawing.Size(162, 22)
        Me.mnucopiaf.Tag = "24205"
        Me.mnucopiaf.Text = "Copia Foglio"
        '
        'Cmdcancl
        '
        Me.Cmdcancl.BackColor = System.Drawing.SystemColors.Control
        Me.Cmdcancl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmdcancl.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.Cmdcancl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmdcancl.Location = New System.Drawing.Point(784, 658)
        Me.Cmdcancl.Name = "Cmdcancl"
        Me.Cmdcancl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmdcancl.Size = New System.Drawing.Size(100, 23)
        Me.Cmdcancl.TabIndex = 22
        Me.Cmdcancl.Tag = "479"
        Me.Cmdcancl.Text = "Annulla"
        Me.Cmdcancl.UseVisualStyleBackColor = False
        '
        'CmdOk
        '
        Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdOk.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOk.Location = New System.Drawing.Point(678, 658)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOk.Size = New System.Drawing.Size(100, 23)
        Me.CmdOk.TabIndex = 21
        Me.CmdOk.Tag = "105"
        Me.CmdOk.Text = "Ok"
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(8, 8)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 2
        Me.SSTab1.Size = New System.Drawing.Size(880, 644)
        Me.SSTab1.TabIndex = 1
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.Label4)
        Me._SSTab1_TabPage0.Controls.Add(Me.Label5)
        Me._SSTab1_TabPage0.Controls.Add(Me.Label6)
        Me._SSTab1_TabPage0.Controls.Add(Me.fg22)
        Me._SSTab1_TabPage0.Controls.Add(Me.Fg4)
        Me._SSTab1_TabPage0.Controls.Add(Me.Fg3)
        Me._SSTab1_TabPage0.Controls.Add(Me.Fg2)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame1)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame3)
        Me._SSTab1_TabPage0.Controls.Add(Me.Picture1)
        Me._SSTab1_TabPage0.Controls.Add(Me.SSCommand2)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Padding = New System.Windows.Forms.Padding(5)
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(872, 618)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Tag = "0"
        Me._SSTab1_TabPage0.Text = "Dati"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.LightGray
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(397, 17)
        Me.Label4.TabIndex = 23
        Me.Label4.Tag = "Dati storici"
        Me.Label4.Text = "Dati storici"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.LightGray
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(411, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(453, 17)
        Me.Label5.TabIndex = 24
        Me.Label5.Tag = "Legge di pioggia"
        Me.Label5.Text = "Legge di pioggia"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightGray
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(411, 213)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(453, 17)
        Me.Label6.TabIndex = 25
        Me.Label6.Tag = "Ietogramma"
        Me.Label6.Text = "Label6"
        '
        'fg22
        '
        Me.fg22.BackColor = System.Drawing.Color.White
        Me.fg22.ColumnInfo = resources.GetString("fg22.ColumnInfo")
        Me.fg22.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.fg22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.fg22.Location = New System.Drawing.Point(8, 425)
        Me.fg22.Name = "fg22"
        Me.fg22.Rows.DefaultSize = 21
        Me.fg22.Size = New System.Drawing.Size(397, 182)
        Me.fg22.StyleInfo = resources.GetString("fg22.StyleInfo")
        Me.fg22.TabIndex = 8
        Me.C1ThemeController1.SetTheme(Me.fg22, "(none)")
        Me.fg22.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'Fg4
        '
        Me.Fg4.BackColor = System.Drawing.Color.White
        Me.Fg4.ColumnInfo = resources.GetString("Fg4.ColumnInfo")
        Me.Fg4.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.Fg4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Fg4.Location = New System.Drawing.Point(411, 234)
        Me.Fg4.Name = "Fg4"
        Me.Fg4.Rows.DefaultSize = 21
        Me.Fg4.Size = New System.Drawing.Size(453, 185)
        Me.Fg4.StyleInfo = resources.GetString("Fg4.StyleInfo")
        Me.Fg4.TabIndex = 7
        Me.C1ThemeController1.SetTheme(Me.Fg4, "(none)")
        Me.Fg4.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'Fg3
        '
        Me.Fg3.BackColor = System.Drawing.Color.White
        Me.Fg3.ColumnInfo = resources.GetString("Fg3.ColumnInfo")
        Me.Fg3.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.Fg3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Fg3.Location = New System.Drawing.Point(411, 25)
        Me.Fg3.Name = "Fg3"
        Me.Fg3.Rows.DefaultSize = 21
        Me.Fg3.Size = New System.Drawing.Size(453, 185)
        Me.Fg3.StyleInfo = resources.GetString("Fg3.StyleInfo")
        Me.Fg3.TabIndex = 6
        Me.C1ThemeController1.SetTheme(Me.Fg3, "(none)")
        Me.Fg3.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'Fg2
        '
        Me.Fg2.BackColor = System.Drawing.Color.White
        Me.Fg2.ColumnInfo = resources.GetString("Fg2.ColumnInfo")
        Me.Fg2.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.Fg2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Fg2.Location = New System.Drawing.Point(8, 25)
        Me.Fg2.Name = "Fg2"
        Me.Fg2.Rows.Count = 500
        Me.Fg2.Rows.DefaultSize = 21
        Me.Fg2.Size = New System.Drawing.Size(397, 394)
        Me.Fg2.StyleInfo = resources.GetString("Fg2.StyleInfo")
        Me.Fg2.TabIndex = 5
        Me.C1ThemeController1.SetTheme(Me.Fg2, "(none)")
        Me.Fg2.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(411, 425)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(453, 41)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(155, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Label2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(35, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Tag = "Portata volume di piena"
        Me.Label1.Text = "Portata volume di piena"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.LblInfo)
        Me.Frame3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Frame3.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(411, 472)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(453, 76)
        Me.Frame3.TabIndex = 16
        Me.Frame3.TabStop = False
        Me.Frame3.Tag = "0"
        Me.Frame3.Text = "Widget"
        '
        'LblInfo
        '
        Me.LblInfo.BackColor = System.Drawing.SystemColors.Control
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblInfo.Location = New System.Drawing.Point(15, 20)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblInfo.Size = New System.Drawing.Size(356, 41)
        Me.LblInfo.TabIndex = 17
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(414, 554)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(344, 41)
        Me.Picture1.TabIndex = 18
        Me.Picture1.TabStop = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(323, 31)
        Me.Label3.TabIndex = 19
        Me.Label3.Tag = "Per disegnare il ietogramma modificare l'ultimo valore della sequenza di valori"
        Me.Label3.Text = "Per disegnare il ietogramma modificare l'ultimo valore della sequenza di valori"
        '
        'SSCommand2
        '
        Me.SSCommand2.BackColor = System.Drawing.SystemColors.Control
        Me.SSCommand2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SSCommand2.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.SSCommand2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SSCommand2.Location = New System.Drawing.Point(764, 554)
        Me.SSCommand2.Name = "SSCommand2"
        Me.SSCommand2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SSCommand2.Size = New System.Drawing.Size(100, 23)
        Me.SSCommand2.TabIndex = 20
        Me.SSCommand2.Tag = "105"
        Me.SSCommand2.Text = "Calcola"
        Me.SSCommand2.UseVisualStyleBackColor = False
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.PGraphics)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame2)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(872, 618)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Tag = "123"
        Me._SSTab1_TabPage1.Text = "Grafico"
        '
        'PGraphics
        '
        Me.PGraphics.BackColor = System.Drawing.SystemColors.Window
        Me.PGraphics.Controls.Add(Me.MSChart1)
        Me.PGraphics.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PGraphics.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PGraphics.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PGraphics.Location = New System.Drawing.Point(0, 0)
        Me.PGraphics.Name = "PGraphics"
        Me.PGraphics.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PGraphics.Size = New System.Drawing.Size(872, 618)
        Me.PGraphics.TabIndex = 9
        Me.PGraphics.TabStop = True
        '
        'MSChart1
        '
        Me.MSChart1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MSChart1.Location = New System.Drawing.Point(0, 0)
        Me.MSChart1.Name = "MSChart1"
        Me.MSChart1.Size = New System.Drawing.Size(872, 618)
        Me.MSChart1.TabIndex = 10
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.ChKX)
        Me.Frame2.Controls.Add(Me.ChKY)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Frame2.Location = New System.Drawing.Point(0, 572)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(291, 46)
        Me.Frame2.TabIndex = 12
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Scala"
        '
        'ChKX
        '
        Me.ChKX.BackColor = System.Drawing.SystemColors.Control
        Me.ChKX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChKX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChKX.Location = New System.Drawing.Point(20, 20)
        Me.ChKX.Name = "ChKX"
        Me.ChKX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChKX.Size = New System.Drawing.Size(131, 16)
        Me.ChKX.TabIndex = 14
        Me.ChKX.Text = "Log X"
        Me.ChKX.UseVisualStyleBackColor = False
        '
        'ChKY
        '
        Me.ChKY.BackColor = System.Drawing.SystemColors.Control
        Me.ChKY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChKY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChKY.Location = New System.Drawing.Point(155, 20)
        Me.ChKY.Name = "ChKY"
        Me.ChKY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChKY.Size = New System.Drawing.Size(131, 16)
        Me.ChKY.TabIndex = 13
        Me.ChKY.Text = "Log Y"
        Me.ChKY.UseVisualStyleBackColor = False
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.Controls.Add(Me.Tx)
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(872, 618)
        Me._SSTab1_TabPage2.TabIndex = 2
        Me._SSTab1_TabPage2.Tag = "60"
        Me._SSTab1_TabPage2.Text = "Relazione"
        '
        'Tx
        '
        Me.Tx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tx.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Tx.FormattingPrinter = Nothing
        Me.Tx.Location = New System.Drawing.Point(0, 0)
        Me.Tx.Name = "Tx"
        Me.Tx.PageMargins.Bottom = 79.03
        Me.Tx.PageMargins.Left = 79.03
        Me.Tx.PageMargins.Right = 79.03
        Me.Tx.PageMargins.Top = 79.03
        Me.Tx.Size = New System.Drawing.Size(872, 618)
        Me.Tx.TabIndex = 11
        Me.Tx.UserNames = Nothing
        '
        'CmdStampa
        '
        Me.CmdStampa.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdStampa.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.CmdStampa.Location = New System.Drawing.Point(17, 658)
        Me.CmdStampa.Name = "CmdStampa"
        Me.CmdStampa.Size = New System.Drawing.Size(100, 23)
        Me.CmdStampa.TabIndex = 0
        Me.CmdStampa.Visible = False
        '
        'SSCommand1
        '
        Me.SSCommand1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SSCommand1.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.SSCommand1.Location = New System.Drawing.Point(118, 658)
        Me.SSCommand1.Name = "SSCommand1"
        Me.SSCommand1.Size = New System.Drawing.Size(100, 23)
        Me.SSCommand1.TabIndex = 15
        Me.SSCommand1.Visible = False
        '
        'Form_LeggePioggia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(892, 689)
        Me.Controls.Add(Me.Cmdcancl)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.CmdStampa)
        Me.Controls.Add(Me.SSCommand1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(10, 36)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_LeggePioggia"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "122"
        Me.Text = "Legge di pioggia"
        Me.mnuesporta.ResumeLayout(False)
        Me.mnuesportaG.ResumeLayout(False)
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.fg22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fg4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fg3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Picture1.ResumeLayout(False)
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.PGraphics.ResumeLayout(False)
        CType(Me.MSChart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me._SSTab1_TabPage2.ResumeLayout(False)
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
