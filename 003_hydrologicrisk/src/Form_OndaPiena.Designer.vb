<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form_OndaPiena
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		TopLevel = False
		MDIForm1.Show()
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
	Public WithEvents mnugrafico As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnmm As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuformato As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Mnuesci As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnufile As System.Windows.Forms.ContextMenuStrip
	Public WithEvents mnucopy As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnumodifica As System.Windows.Forms.ContextMenuStrip
	Public WithEvents MSChart1 As System.Windows.Forms.DataVisualization.Charting.Chart
	Public WithEvents PGraphics As System.Windows.Forms.Panel
	Public WithEvents SSCommand1 As System.Windows.Forms.Button
	Public WithEvents SSCommand2 As System.Windows.Forms.Button
	Public WithEvents PicE As System.Windows.Forms.Panel
	Public WithEvents CmbTR As System.Windows.Forms.ComboBox
	Public WithEvents FG2 As C1.Win.FlexGrid.C1FlexGrid
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents PicW As System.Windows.Forms.Panel
	Public WithEvents TxtInfo As System.Windows.Forms.TextBox
	Public WithEvents TXTN As System.Windows.Forms.TextBox
	Public WithEvents TXTK As System.Windows.Forms.TextBox
	Public WithEvents CmpParametri As System.Windows.Forms.ComboBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents TxtTmax As System.Windows.Forms.TextBox
	Public WithEvents TxtPasso As System.Windows.Forms.TextBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Picture2 As System.Windows.Forms.Panel
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents TxtSEZTC As System.Windows.Forms.TextBox
	Public WithEvents TxtSEZA As System.Windows.Forms.TextBox
	Public WithEvents TxtSEZCD As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents LblSezione As System.Windows.Forms.GroupBox
	Public WithEvents TxtLeggeA As System.Windows.Forms.TextBox
	Public WithEvents TxtLeggeN As System.Windows.Forms.TextBox
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Framelegge As System.Windows.Forms.GroupBox
	Public WithEvents PicH As System.Windows.Forms.Panel
	Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents Tx As TXTextControl.TextControl
	Public WithEvents PicTX As System.Windows.Forms.Panel
	Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents SSTab1 As System.Windows.Forms.TabControl
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public WithEvents ImageList1 As System.Windows.Forms.ImageList
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_OndaPiena))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnufile = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnugrafico = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnmm = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuformato = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnuesci = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumodifica = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnucopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PicH = New System.Windows.Forms.Panel()
        Me.TxtInfo = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Picture2 = New System.Windows.Forms.Panel()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.TXTN = New System.Windows.Forms.TextBox()
        Me.TXTK = New System.Windows.Forms.TextBox()
        Me.CmpParametri = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.TxtTmax = New System.Windows.Forms.TextBox()
        Me.TxtPasso = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblSezione = New System.Windows.Forms.GroupBox()
        Me.TxtSEZTC = New System.Windows.Forms.TextBox()
        Me.TxtSEZA = New System.Windows.Forms.TextBox()
        Me.TxtSEZCD = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Framelegge = New System.Windows.Forms.GroupBox()
        Me.TxtLeggeA = New System.Windows.Forms.TextBox()
        Me.TxtLeggeN = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PicW = New System.Windows.Forms.Panel()
        Me.PicE = New System.Windows.Forms.Panel()
        Me.SSCommand1 = New System.Windows.Forms.Button()
        Me.SSCommand2 = New System.Windows.Forms.Button()
        Me.CmbTR = New System.Windows.Forms.ComboBox()
        Me.FG2 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PGraphics = New System.Windows.Forms.Panel()
        Me.MSChart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.PicTX = New System.Windows.Forms.Panel()
        Me.Tx = New TXTextControl.TextControl()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.mnufile.SuspendLayout()
        Me.mnumodifica.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PicH.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Picture2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.LblSezione.SuspendLayout()
        Me.Framelegge.SuspendLayout()
        Me.PicW.SuspendLayout()
        Me.PicE.SuspendLayout()
        CType(Me.FG2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PGraphics.SuspendLayout()
        CType(Me.MSChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.PicTX.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnufile
        '
        Me.mnufile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnugrafico, Me.mnmm, Me.mnuformato, Me.Mnuesci})
        Me.mnufile.Name = "mnufile"
        Me.mnufile.Size = New System.Drawing.Size(152, 76)
        Me.mnufile.Tag = "1000"
        Me.mnufile.Text = "ARCHIVIO"
        '
        'mnugrafico
        '
        Me.mnugrafico.Name = "mnugrafico"
        Me.mnugrafico.Size = New System.Drawing.Size(151, 22)
        Me.mnugrafico.Tag = "51494"
        Me.mnugrafico.Text = "Copia Grafico"
        '
        'mnmm
        '
        Me.mnmm.Name = "mnmm"
        Me.mnmm.Size = New System.Drawing.Size(148, 6)
        '
        'mnuformato
        '
        Me.mnuformato.Name = "mnuformato"
        Me.mnuformato.Size = New System.Drawing.Size(151, 22)
        Me.mnuformato.Tag = "1001"
        Me.mnuformato.Text = "Formato"
        '
        'Mnuesci
        '
        Me.Mnuesci.Name = "Mnuesci"
        Me.Mnuesci.Size = New System.Drawing.Size(151, 22)
        Me.Mnuesci.Tag = "999"
        Me.Mnuesci.Text = "Esci"
        '
        'mnumodifica
        '
        Me.mnumodifica.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucopy})
        Me.mnumodifica.Name = "mnumodifica"
        Me.mnumodifica.Size = New System.Drawing.Size(103, 26)
        Me.mnumodifica.Text = "MODIFICA"
        '
        'mnucopy
        '
        Me.mnucopy.Name = "mnucopy"
        Me.mnucopy.Size = New System.Drawing.Size(102, 22)
        Me.mnucopy.Tag = "28606"
        Me.mnucopy.Text = "Copia"
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(8, 8)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(1438, 601)
        Me.SSTab1.TabIndex = 1
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.TableLayoutPanel1)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Padding = New System.Windows.Forms.Padding(5)
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(1430, 575)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Tag = "54776"
        Me._SSTab1_TabPage0.Text = "Input DATI"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.PicH, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PicW, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PGraphics, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1420, 565)
        Me.TableLayoutPanel1.TabIndex = 11
        '
        'PicH
        '
        Me.PicH.AutoScroll = True
        Me.PicH.BackColor = System.Drawing.SystemColors.Control
        Me.PicH.Controls.Add(Me.TxtInfo)
        Me.PicH.Controls.Add(Me.Frame1)
        Me.PicH.Controls.Add(Me.LblSezione)
        Me.PicH.Controls.Add(Me.Framelegge)
        Me.PicH.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicH.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicH.Font = New System.Drawing.Font("MS Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PicH.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicH.Location = New System.Drawing.Point(3, 367)
        Me.PicH.Name = "PicH"
        Me.PicH.Padding = New System.Windows.Forms.Padding(5)
        Me.PicH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicH.Size = New System.Drawing.Size(1207, 195)
        Me.PicH.TabIndex = 10
        Me.PicH.TabStop = True
        '
        'TxtInfo
        '
        Me.TxtInfo.AcceptsReturn = True
        Me.TxtInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtInfo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInfo.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TxtInfo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInfo.Location = New System.Drawing.Point(511, 128)
        Me.TxtInfo.MaxLength = 0
        Me.TxtInfo.Multiline = True
        Me.TxtInfo.Name = "TxtInfo"
        Me.TxtInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtInfo.Size = New System.Drawing.Size(349, 56)
        Me.TxtInfo.TabIndex = 27
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Picture2)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(497, 114)
        Me.Frame1.TabIndex = 24
        Me.Frame1.TabStop = False
        Me.Frame1.Tag = "6257"
        Me.Frame1.Text = "Parametri"
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.Picture2.Controls.Add(Me.Frame3)
        Me.Picture2.Controls.Add(Me.Frame2)
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture2.Font = New System.Drawing.Font("MS Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture2.Location = New System.Drawing.Point(0, 15)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(497, 99)
        Me.Picture2.TabIndex = 28
        Me.Picture2.TabStop = True
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.TXTN)
        Me.Frame3.Controls.Add(Me.TXTK)
        Me.Frame3.Controls.Add(Me.CmpParametri)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(271, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(221, 80)
        Me.Frame3.TabIndex = 36
        Me.Frame3.TabStop = False
        Me.Frame3.Tag = "6317"
        Me.Frame3.Text = "Modello"
        '
        'TXTN
        '
        Me.TXTN.AcceptsReturn = True
        Me.TXTN.BackColor = System.Drawing.SystemColors.Window
        Me.TXTN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTN.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TXTN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTN.Location = New System.Drawing.Point(161, 45)
        Me.TXTN.MaxLength = 0
        Me.TXTN.Name = "TXTN"
        Me.TXTN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTN.Size = New System.Drawing.Size(52, 22)
        Me.TXTN.TabIndex = 39
        '
        'TXTK
        '
        Me.TXTK.AcceptsReturn = True
        Me.TXTK.BackColor = System.Drawing.SystemColors.Window
        Me.TXTK.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTK.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TXTK.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTK.Location = New System.Drawing.Point(161, 17)
        Me.TXTK.MaxLength = 0
        Me.TXTK.Name = "TXTK"
        Me.TXTK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTK.Size = New System.Drawing.Size(52, 22)
        Me.TXTK.TabIndex = 38
        '
        'CmpParametri
        '
        Me.CmpParametri.BackColor = System.Drawing.SystemColors.Window
        Me.CmpParametri.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmpParametri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmpParametri.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CmpParametri.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmpParametri.Items.AddRange(New Object() {"Nash", "Sparr+Cen"})
        Me.CmpParametri.Location = New System.Drawing.Point(8, 18)
        Me.CmpParametri.Name = "CmpParametri"
        Me.CmpParametri.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmpParametri.Size = New System.Drawing.Size(121, 21)
        Me.CmpParametri.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(144, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(11, 11)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "="
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(144, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(11, 11)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "="
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.TxtTmax)
        Me.Frame2.Controls.Add(Me.TxtPasso)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(3, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(262, 80)
        Me.Frame2.TabIndex = 29
        Me.Frame2.TabStop = False
        '
        'TxtTmax
        '
        Me.TxtTmax.AcceptsReturn = True
        Me.TxtTmax.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTmax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTmax.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TxtTmax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTmax.Location = New System.Drawing.Point(115, 46)
        Me.TxtTmax.MaxLength = 0
        Me.TxtTmax.Name = "TxtTmax"
        Me.TxtTmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTmax.Size = New System.Drawing.Size(52, 22)
        Me.TxtTmax.TabIndex = 31
        '
        'TxtPasso
        '
        Me.TxtPasso.AcceptsReturn = True
        Me.TxtPasso.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPasso.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPasso.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TxtPasso.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPasso.Location = New System.Drawing.Point(115, 18)
        Me.TxtPasso.MaxLength = 0
        Me.TxtPasso.Name = "TxtPasso"
        Me.TxtPasso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPasso.Size = New System.Drawing.Size(52, 22)
        Me.TxtPasso.TabIndex = 30
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(173, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(24, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "[hh]"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 34
        Me.Label5.Tag = "5816"
        Me.Label5.Text = "Tempo Max"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(173, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "[hh]"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Tag = "5755"
        Me.Label3.Text = "Passo Calcolo"
        '
        'LblSezione
        '
        Me.LblSezione.BackColor = System.Drawing.SystemColors.Control
        Me.LblSezione.Controls.Add(Me.TxtSEZTC)
        Me.LblSezione.Controls.Add(Me.TxtSEZA)
        Me.LblSezione.Controls.Add(Me.TxtSEZCD)
        Me.LblSezione.Controls.Add(Me.Label9)
        Me.LblSezione.Controls.Add(Me.Label10)
        Me.LblSezione.Controls.Add(Me.Label11)
        Me.LblSezione.Controls.Add(Me.Label12)
        Me.LblSezione.Controls.Add(Me.Label14)
        Me.LblSezione.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.LblSezione.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSezione.Location = New System.Drawing.Point(511, 8)
        Me.LblSezione.Name = "LblSezione"
        Me.LblSezione.Padding = New System.Windows.Forms.Padding(5)
        Me.LblSezione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSezione.Size = New System.Drawing.Size(349, 114)
        Me.LblSezione.TabIndex = 15
        Me.LblSezione.TabStop = False
        Me.LblSezione.Tag = "29429"
        Me.LblSezione.Text = "Sezione chiusura"
        '
        'TxtSEZTC
        '
        Me.TxtSEZTC.AcceptsReturn = True
        Me.TxtSEZTC.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSEZTC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSEZTC.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TxtSEZTC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSEZTC.Location = New System.Drawing.Point(257, 51)
        Me.TxtSEZTC.MaxLength = 0
        Me.TxtSEZTC.Name = "TxtSEZTC"
        Me.TxtSEZTC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSEZTC.Size = New System.Drawing.Size(52, 22)
        Me.TxtSEZTC.TabIndex = 18
        '
        'TxtSEZA
        '
        Me.TxtSEZA.AcceptsReturn = True
        Me.TxtSEZA.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSEZA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSEZA.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TxtSEZA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSEZA.Location = New System.Drawing.Point(257, 23)
        Me.TxtSEZA.MaxLength = 0
        Me.TxtSEZA.Name = "TxtSEZA"
        Me.TxtSEZA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSEZA.Size = New System.Drawing.Size(52, 22)
        Me.TxtSEZA.TabIndex = 17
        '
        'TxtSEZCD
        '
        Me.TxtSEZCD.AcceptsReturn = True
        Me.TxtSEZCD.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSEZCD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSEZCD.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TxtSEZCD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSEZCD.Location = New System.Drawing.Point(257, 79)
        Me.TxtSEZCD.MaxLength = 0
        Me.TxtSEZCD.Name = "TxtSEZCD"
        Me.TxtSEZCD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSEZCD.Size = New System.Drawing.Size(52, 22)
        Me.TxtSEZCD.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(119, 13)
        Me.Label9.TabIndex = 23
        Me.Label9.Tag = "12982"
        Me.Label9.Text = "Tempo conc. (Tc) [min]"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(132, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Tag = "5039"
        Me.Label10.Text = "Area del bacino    (A)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("MS Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(315, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(26, 14)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "[Km2]"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(315, 54)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(26, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "[min]"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 82)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(116, 13)
        Me.Label14.TabIndex = 19
        Me.Label14.Tag = "5823"
        Me.Label14.Text = "Coeff. efficacia (Cd)"
        '
        'Framelegge
        '
        Me.Framelegge.BackColor = System.Drawing.SystemColors.Control
        Me.Framelegge.Controls.Add(Me.TxtLeggeA)
        Me.Framelegge.Controls.Add(Me.TxtLeggeN)
        Me.Framelegge.Controls.Add(Me.Label13)
        Me.Framelegge.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Framelegge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Framelegge.Location = New System.Drawing.Point(8, 128)
        Me.Framelegge.Name = "Framelegge"
        Me.Framelegge.Padding = New System.Windows.Forms.Padding(5)
        Me.Framelegge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Framelegge.Size = New System.Drawing.Size(497, 56)
        Me.Framelegge.TabIndex = 11
        Me.Framelegge.TabStop = False
        Me.Framelegge.Tag = "6137"
        Me.Framelegge.Text = "Formula di Curva intensità-durata-frequenza"
        '
        'TxtLeggeA
        '
        Me.TxtLeggeA.AcceptsReturn = True
        Me.TxtLeggeA.BackColor = System.Drawing.SystemColors.Window
        Me.TxtLeggeA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtLeggeA.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TxtLeggeA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtLeggeA.Location = New System.Drawing.Point(168, 23)
        Me.TxtLeggeA.MaxLength = 0
        Me.TxtLeggeA.Name = "TxtLeggeA"
        Me.TxtLeggeA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtLeggeA.Size = New System.Drawing.Size(52, 22)
        Me.TxtLeggeA.TabIndex = 13
        '
        'TxtLeggeN
        '
        Me.TxtLeggeN.AcceptsReturn = True
        Me.TxtLeggeN.BackColor = System.Drawing.SystemColors.Window
        Me.TxtLeggeN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtLeggeN.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TxtLeggeN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtLeggeN.Location = New System.Drawing.Point(226, 23)
        Me.TxtLeggeN.MaxLength = 0
        Me.TxtLeggeN.Name = "TxtLeggeN"
        Me.TxtLeggeN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtLeggeN.Size = New System.Drawing.Size(52, 22)
        Me.TxtLeggeN.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(106, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Tag = "11325"
        Me.Label13.Text = "i = a*T^n  oppure"
        '
        'PicW
        '
        Me.PicW.BackColor = System.Drawing.SystemColors.Control
        Me.PicW.Controls.Add(Me.PicE)
        Me.PicW.Controls.Add(Me.CmbTR)
        Me.PicW.Controls.Add(Me.FG2)
        Me.PicW.Controls.Add(Me.Label7)
        Me.PicW.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicW.Font = New System.Drawing.Font("MS Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PicW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PicW.Location = New System.Drawing.Point(1216, 3)
        Me.PicW.Name = "PicW"
        Me.PicW.Padding = New System.Windows.Forms.Padding(5)
        Me.PicW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TableLayoutPanel1.SetRowSpan(Me.PicW, 2)
        Me.PicW.Size = New System.Drawing.Size(201, 559)
        Me.PicW.TabIndex = 4
        Me.PicW.TabStop = True
        '
        'PicE
        '
        Me.PicE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PicE.BackColor = System.Drawing.SystemColors.Control
        Me.PicE.Controls.Add(Me.SSCommand1)
        Me.PicE.Controls.Add(Me.SSCommand2)
        Me.PicE.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicE.Font = New System.Drawing.Font("MS Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PicE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicE.Location = New System.Drawing.Point(8, 513)
        Me.PicE.Name = "PicE"
        Me.PicE.Padding = New System.Windows.Forms.Padding(5)
        Me.PicE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicE.Size = New System.Drawing.Size(195, 46)
        Me.PicE.TabIndex = 6
        Me.PicE.TabStop = True
        '
        'SSCommand1
        '
        Me.SSCommand1.BackColor = System.Drawing.SystemColors.Control
        Me.SSCommand1.Cursor = System.Windows.Forms.Cursors.Default
        Me.SSCommand1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SSCommand1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.SSCommand1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SSCommand1.Location = New System.Drawing.Point(8, 10)
        Me.SSCommand1.Name = "SSCommand1"
        Me.SSCommand1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SSCommand1.Size = New System.Drawing.Size(100, 23)
        Me.SSCommand1.TabIndex = 42
        Me.SSCommand1.Tag = "7542"
        Me.SSCommand1.Text = "Calcola"
        Me.SSCommand1.UseVisualStyleBackColor = False
        '
        'SSCommand2
        '
        Me.SSCommand2.Image = My.Resources.Resources.Cancel
        Me.SSCommand2.Location = New System.Drawing.Point(158, 8)
        Me.SSCommand2.Name = "SSCommand2"
        Me.SSCommand2.Size = New System.Drawing.Size(29, 29)
        Me.SSCommand2.TabIndex = 7
        '
        'CmbTR
        '
        Me.CmbTR.BackColor = System.Drawing.SystemColors.Window
        Me.CmbTR.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbTR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTR.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CmbTR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbTR.Location = New System.Drawing.Point(8, 25)
        Me.CmbTR.Name = "CmbTR"
        Me.CmbTR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTR.Size = New System.Drawing.Size(185, 21)
        Me.CmbTR.TabIndex = 5
        '
        'FG2
        '
        Me.FG2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FG2.ColumnInfo = "0,0,0,0,0,0,Columns:"
        Me.FG2.Location = New System.Drawing.Point(8, 52)
        Me.FG2.Name = "FG2"
        Me.FG2.Rows.DefaultSize = 19
        Me.FG2.Size = New System.Drawing.Size(185, 455)
        Me.FG2.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(93, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Tag = "7737"
        Me.Label7.Text = "Periodo di ritorno"
        '
        'PGraphics
        '
        Me.PGraphics.BackColor = System.Drawing.SystemColors.Window
        Me.PGraphics.Controls.Add(Me.MSChart1)
        Me.PGraphics.Cursor = System.Windows.Forms.Cursors.Default
        Me.PGraphics.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PGraphics.Font = New System.Drawing.Font("MS Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PGraphics.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PGraphics.Location = New System.Drawing.Point(3, 3)
        Me.PGraphics.Name = "PGraphics"
        Me.PGraphics.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PGraphics.Size = New System.Drawing.Size(1207, 358)
        Me.PGraphics.TabIndex = 2
        Me.PGraphics.TabStop = True
        '
        'MSChart1
        '
        Me.MSChart1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MSChart1.Location = New System.Drawing.Point(0, 0)
        Me.MSChart1.Name = "MSChart1"
        Me.MSChart1.Size = New System.Drawing.Size(1207, 358)
        Me.MSChart1.TabIndex = 3
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.PicTX)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(1430, 575)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Tag = "55330"
        Me._SSTab1_TabPage1.Text = "Output RISULTATI "
        '
        'PicTX
        '
        Me.PicTX.BackColor = System.Drawing.SystemColors.Control
        Me.PicTX.Controls.Add(Me.Tx)
        Me.PicTX.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicTX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicTX.Font = New System.Drawing.Font("MS Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PicTX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicTX.Location = New System.Drawing.Point(0, 0)
        Me.PicTX.Name = "PicTX"
        Me.PicTX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicTX.Size = New System.Drawing.Size(1430, 575)
        Me.PicTX.TabIndex = 25
        Me.PicTX.TabStop = True
        Me.PicTX.Visible = False
        '
        'Tx
        '
        Me.Tx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tx.Font = New System.Drawing.Font("MS Sans Serif", 10.0!)
        Me.Tx.Location = New System.Drawing.Point(0, 0)
        Me.Tx.Name = "Tx"
        Me.Tx.PageMargins.Bottom = 79.0R
        Me.Tx.PageMargins.Left = 79.0R
        Me.Tx.PageMargins.Right = 79.0R
        Me.Tx.PageMargins.Top = 79.0R
        Me.Tx.Size = New System.Drawing.Size(1430, 575)
        Me.Tx.TabIndex = 26
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("MS Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(1060, 837)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(431, 361)
        Me.Picture1.TabIndex = 0
        Me.Picture1.TabStop = False
        Me.Picture1.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.Images.AddStrip(CType(resources.GetObject("ImageList1.ImageStream"), System.Drawing.Image))
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "Copy.bmp")
        Me.ImageList1.Images.SetKeyName(2, "Paste.bmp")
        '
        'Form_OndaPiena
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1643, 617)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Picture1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("MS Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 50)
        Me.Name = "Form_OndaPiena"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "2001"
        Me.Text = "Idrogramma triangolare "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnufile.ResumeLayout(False)
        Me.mnumodifica.ResumeLayout(False)
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PicH.ResumeLayout(False)
        Me.PicH.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Picture2.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.LblSezione.ResumeLayout(False)
        Me.LblSezione.PerformLayout()
        Me.Framelegge.ResumeLayout(False)
        Me.Framelegge.PerformLayout()
        Me.PicW.ResumeLayout(False)
        Me.PicW.PerformLayout()
        Me.PicE.ResumeLayout(False)
        CType(Me.FG2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PGraphics.ResumeLayout(False)
        CType(Me.MSChart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.PicTX.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
