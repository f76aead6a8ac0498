Partial Class Form_Disegno
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Disegno))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mmfg2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuincolla = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucopia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucalcella = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucanvas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuelimina = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnummc = New System.Windows.Forms.ToolStripSeparator()
        Me.mnutriangolazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumm = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuareab = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu22 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnunascondiTriangolazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnupp = New System.Windows.Forms.ToolStripSeparator()
        Me.MostraNumerazioneVertici = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuobj = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnutext = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusezione = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuinvertidirezionesezione = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pinfo = New System.Windows.Forms.TabControl()
        Me._Pinfo_TabPage0 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Flex1 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.L_PropInfo = New System.Windows.Forms.Label()
        Me._Pinfo_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Frame1 = New System.Windows.Forms.Panel()
        Me._Text1_1 = New System.Windows.Forms.TextBox()
        Me.Fg2 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SSPanel3 = New System.Windows.Forms.Label()
        Me.FrmSez = New System.Windows.Forms.Panel()
        Me._Text11_10 = New System.Windows.Forms.TextBox()
        Me._Text11_9 = New System.Windows.Forms.TextBox()
        Me.ChkSottobacini = New System.Windows.Forms.CheckBox()
        Me._Text11_0 = New System.Windows.Forms.TextBox()
        Me.CmbChiusura = New System.Windows.Forms.ComboBox()
        Me._Text11_1 = New System.Windows.Forms.TextBox()
        Me._Text11_7 = New System.Windows.Forms.TextBox()
        Me._Text11_5 = New System.Windows.Forms.TextBox()
        Me._Text11_8 = New System.Windows.Forms.TextBox()
        Me._Text11_2 = New System.Windows.Forms.TextBox()
        Me._Text11_3 = New System.Windows.Forms.TextBox()
        Me._Text11_6 = New System.Windows.Forms.TextBox()
        Me._Text11_4 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._Lbl1_2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._Lbl1_1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblQS = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._Lbl1_0 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me._Lbl1_54 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me._Lbl1_10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me._Lbl1_11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me._Lbl1_20 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._Lbl1_32 = New System.Windows.Forms.Label()
        Me._Lbl1_34 = New System.Windows.Forms.Label()
        Me._Lbl1_4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me._Pinfo_TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxTemporitornoSez = New System.Windows.Forms.ComboBox()
        Me.ListViewSezioni = New System.Windows.Forms.ListView()
        Me._Pinfo_TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.ChkSpline = New System.Windows.Forms.CheckBox()
        Me.ChkVistaEsondazione = New System.Windows.Forms.CheckBox()
        Me.ChkAreaPiena = New System.Windows.Forms.CheckBox()
        Me.CmbTempoRitorno = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.FgColor = New C1.Win.FlexGrid.C1FlexGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmdColorColor = New System.Windows.Forms.ColorDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.CommonDialog1Font = New System.Windows.Forms.FontDialog()
        Me.CommonDialog1Color = New System.Windows.Forms.ColorDialog()
        Me.P = New Geostru.xDirectCad.Canvas()
        Me.VS = New System.Windows.Forms.VScrollBar()
        Me.HS = New System.Windows.Forms.HScrollBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_CaricaPropDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_SalvaPropDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.mmfg2.SuspendLayout
        Me.mnucanvas.SuspendLayout
        Me.mnuobj.SuspendLayout
        Me.mnusezione.SuspendLayout
        Me.Pinfo.SuspendLayout
        Me._Pinfo_TabPage0.SuspendLayout
        Me.TableLayoutPanel2.SuspendLayout
        CType(Me.Flex1,System.ComponentModel.ISupportInitialize).BeginInit
        Me._Pinfo_TabPage1.SuspendLayout
        Me.Frame1.SuspendLayout
        CType(Me.Fg2,System.ComponentModel.ISupportInitialize).BeginInit
        Me.FrmSez.SuspendLayout
        Me._Pinfo_TabPage2.SuspendLayout
        Me.TableLayoutPanel3.SuspendLayout
        Me._Pinfo_TabPage3.SuspendLayout
        Me.TableLayoutPanel4.SuspendLayout
        Me.Frame3.SuspendLayout
        CType(Me.FgColor,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TableLayoutPanel1.SuspendLayout
        Me.Panel1.SuspendLayout
        Me.ContextMenuStrip1.SuspendLayout
        CType(Me.C1ThemeController1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'mmfg2
        '
        Me.mmfg2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuincolla, Me.mnucopia, Me.mnucalcella})
        Me.mmfg2.Name = "mmfg2"
        Me.mmfg2.Size = New System.Drawing.Size(149, 70)
        Me.mmfg2.Tag = "14"
        Me.mmfg2.Text = "Fg2"
        '
        'mnuincolla
        '
        Me.mnuincolla.Name = "mnuincolla"
        Me.mnuincolla.Size = New System.Drawing.Size(148, 22)
        Me.mnuincolla.Tag = "18,21"
        Me.mnuincolla.Text = "Incolla    CTRL+v"
        '
        'mnucopia
        '
        Me.mnucopia.Name = "mnucopia"
        Me.mnucopia.Size = New System.Drawing.Size(148, 22)
        Me.mnucopia.Tag = "25,25"
        Me.mnucopia.Text = "Copia      CTRL+c"
        '
        'mnucalcella
        '
        Me.mnucalcella.Name = "mnucalcella"
        Me.mnucalcella.Size = New System.Drawing.Size(148, 22)
        Me.mnucalcella.Tag = "11,38,21,21"
        Me.mnucalcella.Text = "Calcola cella"
        '
        'mnucanvas
        '
        Me.mnucanvas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuelimina, Me.mnummc, Me.mnutriangolazione, Me.mnumm, Me.mnuareab, Me.mnu22, Me.mnunascondiTriangolazione, Me.mnupp, Me.MostraNumerazioneVertici})
        Me.mnucanvas.Name = "mnucanvas"
        Me.mnucanvas.Size = New System.Drawing.Size(219, 138)
        Me.mnucanvas.Text = "Proprietà"
        '
        'mnuelimina
        '
        Me.mnuelimina.Name = "mnuelimina"
        Me.mnuelimina.Size = New System.Drawing.Size(218, 22)
        Me.mnuelimina.Tag = "15,15,15"
        Me.mnuelimina.Text = "Elimina    CANC"
        '
        'mnummc
        '
        Me.mnummc.Name = "mnummc"
        Me.mnummc.Size = New System.Drawing.Size(215, 6)
        '
        'mnutriangolazione
        '
        Me.mnutriangolazione.Name = "mnutriangolazione"
        Me.mnutriangolazione.Size = New System.Drawing.Size(218, 22)
        Me.mnutriangolazione.Tag = "33"
        Me.mnutriangolazione.Text = "Visualizza triangolazione"
        '
        'mnumm
        '
        Me.mnumm.Name = "mnumm"
        Me.mnumm.Size = New System.Drawing.Size(215, 6)
        '
        'mnuareab
        '
        Me.mnuareab.Name = "mnuareab"
        Me.mnuareab.Size = New System.Drawing.Size(218, 22)
        Me.mnuareab.Tag = "18,216,15"
        Me.mnuareab.Text = "Visualizza area allagada"
        '
        'mnu22
        '
        Me.mnu22.Name = "mnu22"
        Me.mnu22.Size = New System.Drawing.Size(215, 6)
        '
        'mnunascondiTriangolazione
        '
        Me.mnunascondiTriangolazione.Name = "mnunascondiTriangolazione"
        Me.mnunascondiTriangolazione.Size = New System.Drawing.Size(218, 22)
        Me.mnunascondiTriangolazione.Tag = "32,208,201"
        Me.mnunascondiTriangolazione.Text = "Nascondi triangolazione"
        '
        'mnupp
        '
        Me.mnupp.Name = "mnupp"
        Me.mnupp.Size = New System.Drawing.Size(215, 6)
        '
        'MostraNumerazioneVertici
        '
        Me.MostraNumerazioneVertici.Name = "MostraNumerazioneVertici"
        Me.MostraNumerazioneVertici.Size = New System.Drawing.Size(218, 22)
        Me.MostraNumerazioneVertici.Tag = "9,4,7,7,23,4,1,3,18,220,14,7,5,231,4,25"
        Me.MostraNumerazioneVertici.Text = "Elimina numerazione vertici"
        '
        'mnuobj
        '
        Me.mnuobj.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnutext})
        Me.mnuobj.Name = "mnuObject"
        Me.mnuobj.Size = New System.Drawing.Size(152, 26)
        Me.mnuobj.Tag = "14,18,13,13,14"
        Me.mnuobj.Text = "Proprietà Testo"
        '
        'mnutext
        '
        Me.mnutext.Name = "mnutext"
        Me.mnutext.Size = New System.Drawing.Size(151, 22)
        Me.mnutext.Tag = "15,1,1,1,20,26,2,5,30"
        Me.mnutext.Text = "Proprietà"
        '
        'mnusezione
        '
        Me.mnusezione.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuinvertidirezionesezione})
        Me.mnusezione.Name = "mnusezione"
        Me.mnusezione.Size = New System.Drawing.Size(201, 26)
        Me.mnusezione.Text = "SezioneString"
        '
        'mnuinvertidirezionesezione
        '
        Me.mnuinvertidirezionesezione.Name = "mnuinvertidirezionesezione"
        Me.mnuinvertidirezionesezione.Size = New System.Drawing.Size(200, 22)
        Me.mnuinvertidirezionesezione.Tag = "8,24,1,26,3,11,39,37,15,31,3,31,6,24,1,15,18,11,35,20,15"
        Me.mnuinvertidirezionesezione.Text = "Inverti direzione"
        '
        'Pinfo
        '
        Me.Pinfo.Controls.Add(Me._Pinfo_TabPage0)
        Me.Pinfo.Controls.Add(Me._Pinfo_TabPage1)
        Me.Pinfo.Controls.Add(Me._Pinfo_TabPage2)
        Me.Pinfo.Controls.Add(Me._Pinfo_TabPage3)
        Me.Pinfo.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Pinfo.ItemSize = New System.Drawing.Size(42, 18)
        Me.Pinfo.Location = New System.Drawing.Point(538, 3)
        Me.Pinfo.Name = "Pinfo"
        Me.Pinfo.SelectedIndex = 3
        Me.Pinfo.Size = New System.Drawing.Size(444, 529)
        Me.Pinfo.TabIndex = 5
        '
        '_Pinfo_TabPage0
        '
        Me._Pinfo_TabPage0.Controls.Add(Me.TableLayoutPanel2)
        Me._Pinfo_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._Pinfo_TabPage0.Name = "_Pinfo_TabPage0"
        Me._Pinfo_TabPage0.Size = New System.Drawing.Size(436, 503)
        Me._Pinfo_TabPage0.TabIndex = 0
        Me._Pinfo_TabPage0.Tag = "0,0,0,0,0"
        Me._Pinfo_TabPage0.Text = "Elem."
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel2.Controls.Add(Me.Flex1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.L_PropInfo, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(436, 503)
        Me.TableLayoutPanel2.TabIndex = 8
        '
        'Flex1
        '
        Me.Flex1.BackColor = System.Drawing.Color.White
        Me.Flex1.ColumnInfo = "10,0,0,0,0,85,Columns:"
        Me.Flex1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Flex1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68,Byte),Integer), CType(CType(68,Byte),Integer), CType(CType(68,Byte),Integer))
        Me.Flex1.Location = New System.Drawing.Point(3, 3)
        Me.Flex1.Name = "Flex1"
        Me.Flex1.Rows.DefaultSize = 21
        Me.Flex1.Size = New System.Drawing.Size(430, 475)
        Me.Flex1.StyleInfo = resources.GetString("Flex1.StyleInfo")
        Me.Flex1.TabIndex = 6
        Me.C1ThemeController1.SetTheme(Me.Flex1, "(none)")
        Me.Flex1.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153,Byte),Integer), CType(CType(153,Byte),Integer), CType(CType(153,Byte),Integer))
        '
        'L_PropInfo
        '
        Me.L_PropInfo.AutoEllipsis = true
        Me.L_PropInfo.BackColor = System.Drawing.Color.White
        Me.L_PropInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L_PropInfo.Font = New System.Drawing.Font("Verdana", 8!, System.Drawing.FontStyle.Italic)
        Me.L_PropInfo.ForeColor = System.Drawing.Color.Gray
        Me.L_PropInfo.Location = New System.Drawing.Point(3, 481)
        Me.L_PropInfo.Name = "L_PropInfo"
        Me.L_PropInfo.Size = New System.Drawing.Size(430, 22)
        Me.L_PropInfo.TabIndex = 7
        '
        '_Pinfo_TabPage1
        '
        Me._Pinfo_TabPage1.AutoScroll = true
        Me._Pinfo_TabPage1.Controls.Add(Me.Frame1)
        Me._Pinfo_TabPage1.Controls.Add(Me.FrmSez)
        Me._Pinfo_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._Pinfo_TabPage1.Name = "_Pinfo_TabPage1"
        Me._Pinfo_TabPage1.Size = New System.Drawing.Size(436, 503)
        Me._Pinfo_TabPage1.TabIndex = 1
        Me._Pinfo_TabPage1.Tag = "Form_Disegno._Pinfo_TabPage1"
        Me._Pinfo_TabPage1.Text = "Generale"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._Text1_1)
        Me.Frame1.Controls.Add(Me.Fg2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.SSPanel3)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(3, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(413, 270)
        Me.Frame1.TabIndex = 7
        Me.Frame1.Text = "Frame1"
        '
        '_Text1_1
        '
        Me._Text1_1.AcceptsReturn = true
        Me._Text1_1.BackColor = System.Drawing.Color.White
        Me._Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_1.Enabled = false
        Me._Text1_1.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_1.Location = New System.Drawing.Point(58, 21)
        Me._Text1_1.MaxLength = 0
        Me._Text1_1.Name = "_Text1_1"
        Me._Text1_1.ReadOnly = true
        Me._Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_1.Size = New System.Drawing.Size(61, 22)
        Me._Text1_1.TabIndex = 8
        '
        'Fg2
        '
        Me.Fg2.BackColor = System.Drawing.Color.White
        Me.Fg2.ColumnInfo = "10,0,0,0,0,85,Columns:"
        Me.Fg2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68,Byte),Integer), CType(CType(68,Byte),Integer), CType(CType(68,Byte),Integer))
        Me.Fg2.Location = New System.Drawing.Point(5, 49)
        Me.Fg2.Name = "Fg2"
        Me.Fg2.Rows.DefaultSize = 21
        Me.Fg2.Size = New System.Drawing.Size(400, 213)
        Me.Fg2.StyleInfo = resources.GetString("Fg2.StyleInfo")
        Me.Fg2.TabIndex = 9
        Me.C1ThemeController1.SetTheme(Me.Fg2, "(none)")
        Me.Fg2.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153,Byte),Integer), CType(CType(153,Byte),Integer), CType(CType(153,Byte),Integer))
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Tag = "1"
        Me.Label3.Text = "Nome"
        '
        'SSPanel3
        '
        Me.SSPanel3.AutoSize = true
        Me.SSPanel3.BackColor = System.Drawing.SystemColors.Control
        Me.SSPanel3.Font = New System.Drawing.Font("Verdana", 8!, System.Drawing.FontStyle.Bold)
        Me.SSPanel3.ForeColor = System.Drawing.Color.Black
        Me.SSPanel3.Location = New System.Drawing.Point(8, 5)
        Me.SSPanel3.Name = "SSPanel3"
        Me.SSPanel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SSPanel3.Size = New System.Drawing.Size(65, 13)
        Me.SSPanel3.TabIndex = 10
        Me.SSPanel3.Tag = "Form_Disegno._Pinfo_TabPage1"
        Me.SSPanel3.Text = "Generale"
        '
        'FrmSez
        '
        Me.FrmSez.BackColor = System.Drawing.SystemColors.Control
        Me.FrmSez.Controls.Add(Me._Text11_10)
        Me.FrmSez.Controls.Add(Me._Text11_9)
        Me.FrmSez.Controls.Add(Me.ChkSottobacini)
        Me.FrmSez.Controls.Add(Me._Text11_0)
        Me.FrmSez.Controls.Add(Me.CmbChiusura)
        Me.FrmSez.Controls.Add(Me._Text11_1)
        Me.FrmSez.Controls.Add(Me._Text11_7)
        Me.FrmSez.Controls.Add(Me._Text11_5)
        Me.FrmSez.Controls.Add(Me._Text11_8)
        Me.FrmSez.Controls.Add(Me._Text11_2)
        Me.FrmSez.Controls.Add(Me._Text11_3)
        Me.FrmSez.Controls.Add(Me._Text11_6)
        Me.FrmSez.Controls.Add(Me._Text11_4)
        Me.FrmSez.Controls.Add(Me.Label7)
        Me.FrmSez.Controls.Add(Me._Lbl1_2)
        Me.FrmSez.Controls.Add(Me.Label6)
        Me.FrmSez.Controls.Add(Me._Lbl1_1)
        Me.FrmSez.Controls.Add(Me.Label5)
        Me.FrmSez.Controls.Add(Me.LblQS)
        Me.FrmSez.Controls.Add(Me.Label4)
        Me.FrmSez.Controls.Add(Me._Lbl1_0)
        Me.FrmSez.Controls.Add(Me.Label16)
        Me.FrmSez.Controls.Add(Me._Lbl1_54)
        Me.FrmSez.Controls.Add(Me.Label14)
        Me.FrmSez.Controls.Add(Me._Lbl1_10)
        Me.FrmSez.Controls.Add(Me.Label13)
        Me.FrmSez.Controls.Add(Me._Lbl1_11)
        Me.FrmSez.Controls.Add(Me.Label12)
        Me.FrmSez.Controls.Add(Me._Lbl1_20)
        Me.FrmSez.Controls.Add(Me.Label11)
        Me.FrmSez.Controls.Add(Me._Lbl1_32)
        Me.FrmSez.Controls.Add(Me._Lbl1_34)
        Me.FrmSez.Controls.Add(Me._Lbl1_4)
        Me.FrmSez.Controls.Add(Me.Label10)
        Me.FrmSez.Controls.Add(Me.Label9)
        Me.FrmSez.Controls.Add(Me.Label8)
        Me.FrmSez.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FrmSez.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrmSez.Location = New System.Drawing.Point(3, 279)
        Me.FrmSez.Name = "FrmSez"
        Me.FrmSez.Padding = New System.Windows.Forms.Padding(5)
        Me.FrmSez.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrmSez.Size = New System.Drawing.Size(413, 467)
        Me.FrmSez.TabIndex = 12
        Me.FrmSez.Text = "Sezione"
        '
        '_Text11_10
        '
        Me._Text11_10.AcceptsReturn = true
        Me._Text11_10.BackColor = System.Drawing.SystemColors.Window
        Me._Text11_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text11_10.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Text11_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text11_10.Location = New System.Drawing.Point(222, 175)
        Me._Text11_10.MaxLength = 0
        Me._Text11_10.Name = "_Text11_10"
        Me._Text11_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text11_10.Size = New System.Drawing.Size(52, 22)
        Me._Text11_10.TabIndex = 25
        Me._Text11_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text11_9
        '
        Me._Text11_9.AcceptsReturn = true
        Me._Text11_9.BackColor = System.Drawing.SystemColors.Window
        Me._Text11_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text11_9.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Text11_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text11_9.Location = New System.Drawing.Point(222, 287)
        Me._Text11_9.MaxLength = 0
        Me._Text11_9.Name = "_Text11_9"
        Me._Text11_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text11_9.Size = New System.Drawing.Size(52, 22)
        Me._Text11_9.TabIndex = 24
        Me._Text11_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkSottobacini
        '
        Me.ChkSottobacini.BackColor = System.Drawing.SystemColors.Control
        Me.ChkSottobacini.Checked = true
        Me.ChkSottobacini.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSottobacini.Font = New System.Drawing.Font("Verdana", 8!)
        Me.ChkSottobacini.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkSottobacini.Location = New System.Drawing.Point(8, 318)
        Me.ChkSottobacini.Name = "ChkSottobacini"
        Me.ChkSottobacini.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkSottobacini.Size = New System.Drawing.Size(266, 31)
        Me.ChkSottobacini.TabIndex = 23
        Me.ChkSottobacini.Tag = "197,46,47,48,37,38,39,15,26,2,5,9,21,14"
        Me.ChkSottobacini.Text = "Attiva ricostruzione valle in caso di sottobacini collegati alla singola sezione"& Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"(tutti gli idrogrammi in ingress"& _ 
    "o)"
        Me.ChkSottobacini.UseVisualStyleBackColor = false
        '
        '_Text11_0
        '
        Me._Text11_0.AcceptsReturn = true
        Me._Text11_0.BackColor = System.Drawing.SystemColors.Window
        Me._Text11_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text11_0.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Text11_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text11_0.Location = New System.Drawing.Point(222, 63)
        Me._Text11_0.MaxLength = 0
        Me._Text11_0.Name = "_Text11_0"
        Me._Text11_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text11_0.Size = New System.Drawing.Size(52, 22)
        Me._Text11_0.TabIndex = 22
        Me._Text11_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CmbChiusura
        '
        Me.CmbChiusura.BackColor = System.Drawing.SystemColors.Window
        Me.CmbChiusura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbChiusura.Font = New System.Drawing.Font("Verdana", 8!)
        Me.CmbChiusura.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbChiusura.Location = New System.Drawing.Point(143, 8)
        Me.CmbChiusura.Name = "CmbChiusura"
        Me.CmbChiusura.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbChiusura.Size = New System.Drawing.Size(131, 21)
        Me.CmbChiusura.TabIndex = 21
        '
        '_Text11_1
        '
        Me._Text11_1.AcceptsReturn = true
        Me._Text11_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text11_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text11_1.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Text11_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text11_1.Location = New System.Drawing.Point(222, 35)
        Me._Text11_1.MaxLength = 0
        Me._Text11_1.Name = "_Text11_1"
        Me._Text11_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text11_1.Size = New System.Drawing.Size(52, 22)
        Me._Text11_1.TabIndex = 20
        Me._Text11_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text11_7
        '
        Me._Text11_7.AcceptsReturn = true
        Me._Text11_7.BackColor = System.Drawing.SystemColors.Window
        Me._Text11_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text11_7.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Text11_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text11_7.Location = New System.Drawing.Point(222, 231)
        Me._Text11_7.MaxLength = 0
        Me._Text11_7.Name = "_Text11_7"
        Me._Text11_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text11_7.Size = New System.Drawing.Size(52, 22)
        Me._Text11_7.TabIndex = 19
        Me._Text11_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text11_5
        '
        Me._Text11_5.AcceptsReturn = true
        Me._Text11_5.BackColor = System.Drawing.SystemColors.Window
        Me._Text11_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text11_5.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Text11_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text11_5.Location = New System.Drawing.Point(222, 147)
        Me._Text11_5.MaxLength = 0
        Me._Text11_5.Name = "_Text11_5"
        Me._Text11_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text11_5.Size = New System.Drawing.Size(52, 22)
        Me._Text11_5.TabIndex = 18
        Me._Text11_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text11_8
        '
        Me._Text11_8.AcceptsReturn = true
        Me._Text11_8.BackColor = System.Drawing.SystemColors.Window
        Me._Text11_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text11_8.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Text11_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text11_8.Location = New System.Drawing.Point(222, 259)
        Me._Text11_8.MaxLength = 0
        Me._Text11_8.Name = "_Text11_8"
        Me._Text11_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text11_8.Size = New System.Drawing.Size(52, 22)
        Me._Text11_8.TabIndex = 17
        Me._Text11_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text11_2
        '
        Me._Text11_2.AcceptsReturn = true
        Me._Text11_2.BackColor = System.Drawing.SystemColors.Window
        Me._Text11_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text11_2.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Text11_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text11_2.Location = New System.Drawing.Point(164, 91)
        Me._Text11_2.MaxLength = 0
        Me._Text11_2.Name = "_Text11_2"
        Me._Text11_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text11_2.Size = New System.Drawing.Size(52, 22)
        Me._Text11_2.TabIndex = 16
        Me._Text11_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text11_3
        '
        Me._Text11_3.AcceptsReturn = true
        Me._Text11_3.BackColor = System.Drawing.SystemColors.Window
        Me._Text11_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text11_3.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Text11_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text11_3.Location = New System.Drawing.Point(222, 91)
        Me._Text11_3.MaxLength = 0
        Me._Text11_3.Name = "_Text11_3"
        Me._Text11_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text11_3.Size = New System.Drawing.Size(52, 22)
        Me._Text11_3.TabIndex = 15
        Me._Text11_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text11_6
        '
        Me._Text11_6.AcceptsReturn = true
        Me._Text11_6.BackColor = System.Drawing.SystemColors.Window
        Me._Text11_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text11_6.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Text11_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text11_6.Location = New System.Drawing.Point(222, 203)
        Me._Text11_6.MaxLength = 0
        Me._Text11_6.Name = "_Text11_6"
        Me._Text11_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text11_6.Size = New System.Drawing.Size(52, 22)
        Me._Text11_6.TabIndex = 14
        Me._Text11_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text11_4
        '
        Me._Text11_4.AcceptsReturn = true
        Me._Text11_4.BackColor = System.Drawing.SystemColors.Window
        Me._Text11_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text11_4.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Text11_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text11_4.Location = New System.Drawing.Point(222, 119)
        Me._Text11_4.MaxLength = 0
        Me._Text11_4.Name = "_Text11_4"
        Me._Text11_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text11_4.Size = New System.Drawing.Size(52, 22)
        Me._Text11_4.TabIndex = 13
        Me._Text11_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(280, 178)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(16, 13)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "m²"
        '
        '_Lbl1_2
        '
        Me._Lbl1_2.AutoSize = true
        Me._Lbl1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_2.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Lbl1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_2.Location = New System.Drawing.Point(8, 178)
        Me._Lbl1_2.Name = "_Lbl1_2"
        Me._Lbl1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_2.Size = New System.Drawing.Size(129, 13)
        Me._Lbl1_2.TabIndex = 47
        Me._Lbl1_2.Tag = "242"
        Me._Lbl1_2.Text = "Fattore di passaggio"
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(280, 290)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = " l/s"
        '
        '_Lbl1_1
        '
        Me._Lbl1_1.AutoSize = true
        Me._Lbl1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_1.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Lbl1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_1.Location = New System.Drawing.Point(8, 290)
        Me._Lbl1_1.Name = "_Lbl1_1"
        Me._Lbl1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_1.Size = New System.Drawing.Size(105, 13)
        Me._Lbl1_1.TabIndex = 45
        Me._Lbl1_1.Tag = "41"
        Me._Lbl1_1.Text = "Q esondazione max"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 352)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(104, 13)
        Me.Label5.TabIndex = 44
        Me.Label5.Tag = "48"
        Me.Label5.Text = "Risultati idrologici"
        '
        'LblQS
        '
        Me.LblQS.BackColor = System.Drawing.SystemColors.Control
        Me.LblQS.Font = New System.Drawing.Font("Verdana", 8!)
        Me.LblQS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblQS.Location = New System.Drawing.Point(8, 374)
        Me.LblQS.Name = "LblQS"
        Me.LblQS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblQS.Size = New System.Drawing.Size(266, 31)
        Me.LblQS.TabIndex = 43
        Me.LblQS.Tag = "45"
        Me.LblQS.Text = "Qs"
        Me.LblQS.Visible = false
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(280, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "m²"
        '
        '_Lbl1_0
        '
        Me._Lbl1_0.AutoSize = true
        Me._Lbl1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_0.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Lbl1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_0.Location = New System.Drawing.Point(8, 66)
        Me._Lbl1_0.Name = "_Lbl1_0"
        Me._Lbl1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_0.Size = New System.Drawing.Size(58, 13)
        Me._Lbl1_0.TabIndex = 41
        Me._Lbl1_0.Tag = "144"
        Me._Lbl1_0.Text = "Larghezza"
        '
        'Label16
        '
        Me.Label16.AutoSize = true
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(74, 13)
        Me.Label16.TabIndex = 40
        Me.Label16.Tag = "176"
        Me.Label16.Text = "Dir. sezione"
        '
        '_Lbl1_54
        '
        Me._Lbl1_54.AutoSize = true
        Me._Lbl1_54.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_54.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Lbl1_54.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_54.Location = New System.Drawing.Point(8, 38)
        Me._Lbl1_54.Name = "_Lbl1_54"
        Me._Lbl1_54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_54.Size = New System.Drawing.Size(58, 13)
        Me._Lbl1_54.TabIndex = 39
        Me._Lbl1_54.Tag = "144"
        Me._Lbl1_54.Text = "Larghezza"
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(280, 38)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(26, 13)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = " m²"
        '
        '_Lbl1_10
        '
        Me._Lbl1_10.AutoSize = true
        Me._Lbl1_10.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_10.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Lbl1_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_10.Location = New System.Drawing.Point(8, 231)
        Me._Lbl1_10.Name = "_Lbl1_10"
        Me._Lbl1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_10.Size = New System.Drawing.Size(86, 13)
        Me._Lbl1_10.TabIndex = 37
        Me._Lbl1_10.Tag = "37"
        Me._Lbl1_10.Text = "Tempo di ritorno"
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(279, 234)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(22, 13)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = " mm"
        '
        '_Lbl1_11
        '
        Me._Lbl1_11.AutoSize = true
        Me._Lbl1_11.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_11.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Lbl1_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_11.Location = New System.Drawing.Point(8, 150)
        Me._Lbl1_11.Name = "_Lbl1_11"
        Me._Lbl1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_11.Size = New System.Drawing.Size(130, 13)
        Me._Lbl1_11.TabIndex = 35
        Me._Lbl1_11.Tag = "67"
        Me._Lbl1_11.Text = "Quota ingresso sezione"
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(280, 150)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(16, 13)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = " m "
        '
        '_Lbl1_20
        '
        Me._Lbl1_20.AutoSize = true
        Me._Lbl1_20.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_20.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Lbl1_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_20.Location = New System.Drawing.Point(8, 262)
        Me._Lbl1_20.Name = "_Lbl1_20"
        Me._Lbl1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_20.Size = New System.Drawing.Size(123, 13)
        Me._Lbl1_20.TabIndex = 33
        Me._Lbl1_20.Tag = "102"
        Me._Lbl1_20.Text = "Precipitazione cumulata"
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(280, 262)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(16, 13)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "m²"
        '
        '_Lbl1_32
        '
        Me._Lbl1_32.AutoSize = true
        Me._Lbl1_32.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_32.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Lbl1_32.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_32.Location = New System.Drawing.Point(8, 122)
        Me._Lbl1_32.Name = "_Lbl1_32"
        Me._Lbl1_32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_32.Size = New System.Drawing.Size(97, 13)
        Me._Lbl1_32.TabIndex = 31
        Me._Lbl1_32.Tag = "2"
        Me._Lbl1_32.Text = "Area impermeabile"
        '
        '_Lbl1_34
        '
        Me._Lbl1_34.AutoSize = true
        Me._Lbl1_34.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_34.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Lbl1_34.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_34.Location = New System.Drawing.Point(8, 94)
        Me._Lbl1_34.Name = "_Lbl1_34"
        Me._Lbl1_34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_34.Size = New System.Drawing.Size(85, 13)
        Me._Lbl1_34.TabIndex = 30
        Me._Lbl1_34.Tag = "13"
        Me._Lbl1_34.Text = "Area permeabile"
        '
        '_Lbl1_4
        '
        Me._Lbl1_4.AutoSize = true
        Me._Lbl1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_4.Font = New System.Drawing.Font("Verdana", 8!)
        Me._Lbl1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_4.Location = New System.Drawing.Point(8, 206)
        Me._Lbl1_4.Name = "_Lbl1_4"
        Me._Lbl1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_4.Size = New System.Drawing.Size(128, 13)
        Me._Lbl1_4.TabIndex = 29
        Me._Lbl1_4.Tag = "68"
        Me._Lbl1_4.Text = "A. impermeabile+permeabile"
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(280, 94)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(22, 13)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = " mm"
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(280, 122)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(22, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = " mm"
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(280, 206)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(16, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = " m "
        '
        '_Pinfo_TabPage2
        '
        Me._Pinfo_TabPage2.Controls.Add(Me.TableLayoutPanel3)
        Me._Pinfo_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._Pinfo_TabPage2.Name = "_Pinfo_TabPage2"
        Me._Pinfo_TabPage2.Padding = New System.Windows.Forms.Padding(5)
        Me._Pinfo_TabPage2.Size = New System.Drawing.Size(436, 503)
        Me._Pinfo_TabPage2.TabIndex = 2
        Me._Pinfo_TabPage2.Tag = "31"
        Me._Pinfo_TabPage2.Text = "Temp.R."
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxTemporitornoSez, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ListViewSezioni, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(426, 493)
        Me.TableLayoutPanel3.TabIndex = 51
        '
        'ComboBoxTemporitornoSez
        '
        Me.ComboBoxTemporitornoSez.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxTemporitornoSez.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBoxTemporitornoSez.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTemporitornoSez.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComboBoxTemporitornoSez.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxTemporitornoSez.Location = New System.Drawing.Point(3, 3)
        Me.ComboBoxTemporitornoSez.Name = "ComboBoxTemporitornoSez"
        Me.ComboBoxTemporitornoSez.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxTemporitornoSez.Size = New System.Drawing.Size(420, 22)
        Me.ComboBoxTemporitornoSez.TabIndex = 50
        '
        'ListViewSezioni
        '
        Me.ListViewSezioni.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewSezioni.Location = New System.Drawing.Point(3, 31)
        Me.ListViewSezioni.Name = "ListViewSezioni"
        Me.ListViewSezioni.Size = New System.Drawing.Size(420, 459)
        Me.ListViewSezioni.TabIndex = 49
        Me.ListViewSezioni.UseCompatibleStateImageBehavior = false
        '
        '_Pinfo_TabPage3
        '
        Me._Pinfo_TabPage3.Controls.Add(Me.TableLayoutPanel4)
        Me._Pinfo_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._Pinfo_TabPage3.Name = "_Pinfo_TabPage3"
        Me._Pinfo_TabPage3.Padding = New System.Windows.Forms.Padding(5)
        Me._Pinfo_TabPage3.Size = New System.Drawing.Size(436, 503)
        Me._Pinfo_TabPage3.TabIndex = 3
        Me._Pinfo_TabPage3.Tag = "55"
        Me._Pinfo_TabPage3.Text = "Esondazione"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel4.Controls.Add(Me.Frame3, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Command1, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.FgColor, 0, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 150!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(426, 493)
        Me.TableLayoutPanel4.TabIndex = 59
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.ChkSpline)
        Me.Frame3.Controls.Add(Me.ChkVistaEsondazione)
        Me.Frame3.Controls.Add(Me.ChkAreaPiena)
        Me.Frame3.Controls.Add(Me.CmbTempoRitorno)
        Me.Frame3.Controls.Add(Me.Label15)
        Me.Frame3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(3, 3)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(420, 144)
        Me.Frame3.TabIndex = 51
        Me.Frame3.TabStop = false
        '
        'ChkSpline
        '
        Me.ChkSpline.AutoSize = true
        Me.ChkSpline.BackColor = System.Drawing.SystemColors.Control
        Me.ChkSpline.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ChkSpline.Font = New System.Drawing.Font("Verdana", 8!)
        Me.ChkSpline.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkSpline.Location = New System.Drawing.Point(8, 111)
        Me.ChkSpline.Name = "ChkSpline"
        Me.ChkSpline.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkSpline.Size = New System.Drawing.Size(141, 18)
        Me.ChkSpline.TabIndex = 55
        Me.ChkSpline.Tag = "186"
        Me.ChkSpline.Text = "Addolcisci contorno"
        Me.ChkSpline.UseVisualStyleBackColor = false
        '
        'ChkVistaEsondazione
        '
        Me.ChkVistaEsondazione.AutoSize = true
        Me.ChkVistaEsondazione.BackColor = System.Drawing.SystemColors.Control
        Me.ChkVistaEsondazione.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ChkVistaEsondazione.Font = New System.Drawing.Font("Verdana", 8!)
        Me.ChkVistaEsondazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkVistaEsondazione.Location = New System.Drawing.Point(8, 87)
        Me.ChkVistaEsondazione.Name = "ChkVistaEsondazione"
        Me.ChkVistaEsondazione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkVistaEsondazione.Size = New System.Drawing.Size(158, 18)
        Me.ChkVistaEsondazione.TabIndex = 54
        Me.ChkVistaEsondazione.Tag = "58"
        Me.ChkVistaEsondazione.Text = "Visualizza Area Esondabile"
        Me.ChkVistaEsondazione.UseVisualStyleBackColor = false
        '
        'ChkAreaPiena
        '
        Me.ChkAreaPiena.AutoSize = true
        Me.ChkAreaPiena.BackColor = System.Drawing.SystemColors.Control
        Me.ChkAreaPiena.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ChkAreaPiena.Font = New System.Drawing.Font("Verdana", 8!)
        Me.ChkAreaPiena.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkAreaPiena.Location = New System.Drawing.Point(8, 63)
        Me.ChkAreaPiena.Name = "ChkAreaPiena"
        Me.ChkAreaPiena.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkAreaPiena.Size = New System.Drawing.Size(87, 18)
        Me.ChkAreaPiena.TabIndex = 53
        Me.ChkAreaPiena.Tag = "216"
        Me.ChkAreaPiena.Text = "Aree piene"
        Me.ChkAreaPiena.UseVisualStyleBackColor = false
        '
        'CmbTempoRitorno
        '
        Me.CmbTempoRitorno.BackColor = System.Drawing.SystemColors.Window
        Me.CmbTempoRitorno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTempoRitorno.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmbTempoRitorno.Font = New System.Drawing.Font("Verdana", 8!)
        Me.CmbTempoRitorno.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbTempoRitorno.Location = New System.Drawing.Point(8, 35)
        Me.CmbTempoRitorno.Name = "CmbTempoRitorno"
        Me.CmbTempoRitorno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTempoRitorno.Size = New System.Drawing.Size(186, 21)
        Me.CmbTempoRitorno.TabIndex = 52
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(99, 13)
        Me.Label15.TabIndex = 56
        Me.Label15.Tag = "167"
        Me.Label15.Text = "Tempo di ritorno"
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(3, 467)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(32, 23)
        Me.Command1.TabIndex = 57
        Me.Command1.Text = "Color"
        Me.Command1.UseVisualStyleBackColor = false
        Me.Command1.Visible = false
        '
        'FgColor
        '
        Me.FgColor.BackColor = System.Drawing.Color.White
        Me.FgColor.ColumnInfo = "10,0,0,0,0,85,Columns:"
        Me.FgColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FgColor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68,Byte),Integer), CType(CType(68,Byte),Integer), CType(CType(68,Byte),Integer))
        Me.FgColor.Location = New System.Drawing.Point(3, 153)
        Me.FgColor.Name = "FgColor"
        Me.FgColor.Rows.DefaultSize = 21
        Me.FgColor.Size = New System.Drawing.Size(420, 308)
        Me.FgColor.StyleInfo = resources.GetString("FgColor.StyleInfo")
        Me.FgColor.TabIndex = 58
        Me.C1ThemeController1.SetTheme(Me.FgColor, "(none)")
        Me.FgColor.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153,Byte),Integer), CType(CType(153,Byte),Integer), CType(CType(153,Byte),Integer))
        Me.FgColor.Visible = false
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(116, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(197, 31)
        Me.Label1.TabIndex = 59
        Me.Label1.Tag = "437"
        Me.Label1.Text = "PROP. OGGETTO"
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(164, 616)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(86, 99)
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.Visible = false
        '
        'P
        '
        Me.P.AllowMouseFunct = true
        Me.P.AngleDistance = "50"
        Me.P.BackColor = System.Drawing.SystemColors.Window
        Me.P.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P.Cursor = System.Windows.Forms.Cursors.Cross
        Me.P.DrawColor = System.Drawing.SystemColors.ControlText
        Me.P.DrawSmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighSpeed
        Me.P.DrawStyle = 0
        Me.P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.P.ForeColor = System.Drawing.SystemColors.ControlText
        Me.P.GuideLines = false
        Me.P.License = ""
        Me.P.Location = New System.Drawing.Point(4, 3)
        Me.P.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.P.Name = "P"
        Me.P.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.P.Size = New System.Drawing.Size(355, 529)
        Me.P.TabIndex = 0
        Me.P.Trial = false
        Me.P.ZoomRWindow = false
        '
        'VS
        '
        Me.VS.Location = New System.Drawing.Point(23, -60)
        Me.VS.Maximum = 32776
        Me.VS.Name = "VS"
        Me.VS.Size = New System.Drawing.Size(13, 278)
        Me.VS.TabIndex = 3
        Me.VS.TabStop = true
        '
        'HS
        '
        Me.HS.Location = New System.Drawing.Point(62, 63)
        Me.HS.Maximum = 32776
        Me.HS.Name = "HS"
        Me.HS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HS.Size = New System.Drawing.Size(165, 13)
        Me.HS.TabIndex = 2
        Me.HS.TabStop = true
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.BackColor = System.Drawing.SystemColors.Info
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(52, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(41, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Label2"
        Me.Label2.Visible = false
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList2.Images.AddStrip(CType(resources.GetObject("ImageList2.ImageStream"), System.Drawing.Image))
        Me.ImageList2.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        Me.ImageList2.Images.SetKeyName(4, "")
        Me.ImageList2.Images.SetKeyName(5, "")
        Me.ImageList2.Images.SetKeyName(6, "")
        Me.ImageList2.Images.SetKeyName(7, "")
        Me.ImageList2.Images.SetKeyName(8, "")
        Me.ImageList2.Images.SetKeyName(9, "")
        Me.ImageList2.Images.SetKeyName(10, "")
        Me.ImageList2.Images.SetKeyName(11, "")
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.Images.AddStrip(CType(resources.GetObject("ImageList1.ImageStream"), System.Drawing.Image))
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        Me.ImageList1.Images.SetKeyName(11, "")
        '
        'ImgList
        '
        Me.ImgList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImgList.Images.AddStrip(CType(resources.GetObject("ImgList.ImageStream"), System.Drawing.Image))
        Me.ImgList.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ImgList.Images.SetKeyName(0, "")
        Me.ImgList.Images.SetKeyName(1, "")
        Me.ImgList.Images.SetKeyName(2, "")
        Me.ImgList.Images.SetKeyName(3, "")
        Me.ImgList.Images.SetKeyName(4, "")
        Me.ImgList.Images.SetKeyName(5, "")
        Me.ImgList.Images.SetKeyName(6, "")
        Me.ImgList.Images.SetKeyName(7, "")
        Me.ImgList.Images.SetKeyName(8, "")
        Me.ImgList.Images.SetKeyName(9, "")
        Me.ImgList.Images.SetKeyName(10, "")
        Me.ImgList.Images.SetKeyName(11, "")
        Me.ImgList.Images.SetKeyName(12, "")
        Me.ImgList.Images.SetKeyName(13, "")
        Me.ImgList.Images.SetKeyName(14, "")
        Me.ImgList.Images.SetKeyName(15, "")
        Me.ImgList.Images.SetKeyName(16, "")
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 450!))
        Me.TableLayoutPanel1.Controls.Add(Me.Pinfo, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.P, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(985, 622)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.VS)
        Me.Panel1.Controls.Add(Me.HS)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(1057, 329)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 100)
        Me.Panel1.TabIndex = 7
        Me.Panel1.Visible = false
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_CaricaPropDefault, Me.TSMI_SalvaPropDefault})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(226, 48)
        '
        'TSMI_CaricaPropDefault
        '
        Me.TSMI_CaricaPropDefault.Name = "TSMI_CaricaPropDefault"
        Me.TSMI_CaricaPropDefault.Size = New System.Drawing.Size(225, 22)
        Me.TSMI_CaricaPropDefault.Text = "Carica Propietà Default"
        '
        'TSMI_SalvaPropDefault
        '
        Me.TSMI_SalvaPropDefault.Name = "TSMI_SalvaPropDefault"
        Me.TSMI_SalvaPropDefault.Size = New System.Drawing.Size(225, 22)
        Me.TSMI_SalvaPropDefault.Text = "Salva Proprietà default"
        '
        'Form_Disegno
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1480, 1029)
        Me.ControlBox = false
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(4, 24)
        Me.Name = "Form_Disegno"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "26"
        Me.Text = "Distribuzione dei punti acquisiti"
        Me.mmfg2.ResumeLayout(false)
        Me.mnucanvas.ResumeLayout(false)
        Me.mnuobj.ResumeLayout(false)
        Me.mnusezione.ResumeLayout(false)
        Me.Pinfo.ResumeLayout(false)
        Me._Pinfo_TabPage0.ResumeLayout(false)
        Me.TableLayoutPanel2.ResumeLayout(false)
        CType(Me.Flex1,System.ComponentModel.ISupportInitialize).EndInit
        Me._Pinfo_TabPage1.ResumeLayout(false)
        Me.Frame1.ResumeLayout(false)
        Me.Frame1.PerformLayout
        CType(Me.Fg2,System.ComponentModel.ISupportInitialize).EndInit
        Me.FrmSez.ResumeLayout(false)
        Me.FrmSez.PerformLayout
        Me._Pinfo_TabPage2.ResumeLayout(false)
        Me.TableLayoutPanel3.ResumeLayout(false)
        Me._Pinfo_TabPage3.ResumeLayout(false)
        Me.TableLayoutPanel4.ResumeLayout(false)
        Me.Frame3.ResumeLayout(false)
        Me.Frame3.PerformLayout
        CType(Me.FgColor,System.ComponentModel.ISupportInitialize).EndInit
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.ContextMenuStrip1.ResumeLayout(false)
        CType(Me.C1ThemeController1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
End Class
