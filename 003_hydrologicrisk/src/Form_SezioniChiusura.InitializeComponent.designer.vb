Partial Friend Class Form_SezioniChiusura
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_SezioniChiusura))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command11 = New System.Windows.Forms.Button()
        Me.Command10 = New System.Windows.Forms.Button()
        Me.Command9 = New System.Windows.Forms.Button()
        Me.mnugriglia = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnucopia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuincolla = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumcc = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuquotatutto = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnueliminaquote = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudxf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumm2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnusezioneinport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuportateV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuimportaA = New System.Windows.Forms.ToolStripMenuItem()
        Me.Frame1 = New System.Windows.Forms.TabControl()
        Me._Frame1_TabPage0 = New System.Windows.Forms.TabPage()
        Me._SSPanelT_1 = New System.Windows.Forms.Label()
        Me._SSPanelT_5 = New System.Windows.Forms.Label()
        Me._SSPanelT_2 = New System.Windows.Forms.Label()
        Me._SSPanelT_3 = New System.Windows.Forms.Label()
        Me._SSPanelT_4 = New System.Windows.Forms.Label()
        Me.Picture2 = New System.Windows.Forms.Panel()
        Me.tBAlfaF = New System.Windows.Forms.TextBox()
        Me.tBAlfaI = New System.Windows.Forms.TextBox()
        Me._Option1_4 = New System.Windows.Forms.RadioButton()
        Me._Option1_3 = New System.Windows.Forms.RadioButton()
        Me._Option1_2 = New System.Windows.Forms.RadioButton()
        Me._Option1_1 = New System.Windows.Forms.RadioButton()
        Me.lblF = New System.Windows.Forms.Label()
        Me.lblI = New System.Windows.Forms.Label()
        Me.lblA = New System.Windows.Forms.Label()
        Me.lblLabel25 = New System.Windows.Forms.Label()
        Me.Frame10 = New System.Windows.Forms.GroupBox()
        Me._TxtT_0 = New System.Windows.Forms.TextBox()
        Me._LblT_19 = New System.Windows.Forms.Label()
        Me._LblT_18 = New System.Windows.Forms.Label()
        Me._FrameT_2 = New System.Windows.Forms.Panel()
        Me._TxtT_2 = New System.Windows.Forms.TextBox()
        Me._TxtT_3 = New System.Windows.Forms.TextBox()
        Me._LblT_5 = New System.Windows.Forms.Label()
        Me._LblT_3 = New System.Windows.Forms.Label()
        Me._LblT_2 = New System.Windows.Forms.Label()
        Me._LblT_4 = New System.Windows.Forms.Label()
        Me._FrameT_1 = New System.Windows.Forms.Panel()
        Me._TxtT_1 = New System.Windows.Forms.TextBox()
        Me._LblT_1 = New System.Windows.Forms.Label()
        Me._LblT_0 = New System.Windows.Forms.Label()
        Me._FrameT_3 = New System.Windows.Forms.Panel()
        Me._TxtT_5 = New System.Windows.Forms.TextBox()
        Me._TxtT_4 = New System.Windows.Forms.TextBox()
        Me._TxtT_6 = New System.Windows.Forms.TextBox()
        Me._LblT_11 = New System.Windows.Forms.Label()
        Me._LblT_9 = New System.Windows.Forms.Label()
        Me._LblT_7 = New System.Windows.Forms.Label()
        Me._LblT_8 = New System.Windows.Forms.Label()
        Me._LblT_6 = New System.Windows.Forms.Label()
        Me._LblT_10 = New System.Windows.Forms.Label()
        Me._FrameT_4 = New System.Windows.Forms.Panel()
        Me._TxtT_7 = New System.Windows.Forms.TextBox()
        Me._LblT_12 = New System.Windows.Forms.Label()
        Me._LblT_13 = New System.Windows.Forms.Label()
        Me.CmdT = New System.Windows.Forms.Button()
        Me._Frame1_TabPage1 = New System.Windows.Forms.TabPage()
        Me._Commandg_1 = New System.Windows.Forms.Button()
        Me.CheckBoxVisVertici = New System.Windows.Forms.CheckBox()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.TxtA = New System.Windows.Forms.TextBox()
        Me.TxtCB = New System.Windows.Forms.TextBox()
        Me.TxtCRI = New System.Windows.Forms.TextBox()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me._Text1_3 = New System.Windows.Forms.TextBox()
        Me._Text1_2 = New System.Windows.Forms.TextBox()
        Me._Text1_1 = New System.Windows.Forms.TextBox()
        Me.Fg2 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.SSPanel2 = New System.Windows.Forms.Label()
        Me.SSPanel1 = New System.Windows.Forms.Label()
        Me.SSPanel3 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._Label2_0 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._Label2_2 = New System.Windows.Forms.Label()
        Me._Frame1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.TxtQmaxC = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.B_WarningLeggePioggia = New System.Windows.Forms.Button()
        Me.B_WarningVerificheIdrauliche = New System.Windows.Forms.Button()
        Me.FgQ = New C1.Win.FlexGrid.C1FlexGrid()
        Me.FgQV = New C1.Win.FlexGrid.C1FlexGrid()
        Me.SSPanel6 = New System.Windows.Forms.Label()
        Me.SSPanel7 = New System.Windows.Forms.Label()
        Me._Frame1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.Frame11 = New System.Windows.Forms.GroupBox()
        Me.TxtQe = New System.Windows.Forms.TextBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.PushButtonRicalcola = New System.Windows.Forms.Button()
        Me.SSCommand1 = New System.Windows.Forms.Button()
        Me.TxtDescrizioneAlveo = New System.Windows.Forms.TextBox()
        Me._TxtV1_3 = New System.Windows.Forms.TextBox()
        Me._TxtV1_2 = New System.Windows.Forms.TextBox()
        Me._TxtV1_0 = New System.Windows.Forms.TextBox()
        Me._TxtV1_1 = New System.Windows.Forms.TextBox()
        Me._TxtV1_4 = New System.Windows.Forms.TextBox()
        Me._TxtV1_5 = New System.Windows.Forms.TextBox()
        Me._TxtV1_6 = New System.Windows.Forms.TextBox()
        Me._TxtV1_7 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.FgVer = New C1.Win.FlexGrid.C1FlexGrid()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.SSPanel5 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.CommonDialog1Color = New System.Windows.Forms.ColorDialog()
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip()
        Me._StatusBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Canvas = New Geostru.xDirectCad.Canvas()
        Me.MSChart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.SSTabScabrezza = New System.Windows.Forms.TabControl()
        Me._SSTabScabrezza_TabPage0 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Fg2_Strickler = New C1.Win.FlexGrid.C1FlexGrid()
        Me.Command2 = New System.Windows.Forms.Button()
        Me._Imgcursor_13 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TT_LeggePioggia = New System.Windows.Forms.ToolTip(Me.components)
        Me.TT_VerificheIdrauliche = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.mnugriglia.SuspendLayout()
        Me.mnuportateV.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me._Frame1_TabPage0.SuspendLayout()
        Me.Picture2.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me._FrameT_2.SuspendLayout()
        Me._FrameT_1.SuspendLayout()
        Me._FrameT_3.SuspendLayout()
        Me._FrameT_4.SuspendLayout()
        Me._Frame1_TabPage1.SuspendLayout()
        Me.Frame7.SuspendLayout()
        CType(Me.Fg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Frame1_TabPage2.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.FgQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FgQV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Frame1_TabPage3.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame8.SuspendLayout()
        CType(Me.FgVer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame5.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusBar1.SuspendLayout()
        CType(Me.MSChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTabScabrezza.SuspendLayout()
        Me._SSTabScabrezza_TabPage0.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.Fg2_Strickler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Imgcursor_13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Image = CType(resources.GetObject(Translation.GetString(30672)), System.Drawing.Image)
        Me.Command3.Location = New System.Drawing.Point(236, 336)
        Me.Command3.Name = Translation.GetString(30512)
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(25, 25)
        Me.Command3.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.Command3, Translation.GetString(30545))
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command11
        '
        Me.Command11.BackColor = System.Drawing.SystemColors.Control
        Me.Command11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Command11.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Command11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command11.Location = New System.Drawing.Point(109, 18)
        Me.Command11.Name = Translation.GetString(30563)
        Me.Command11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command11.Size = New System.Drawing.Size(30, 25)
        Me.Command11.TabIndex = 97
        Me.ToolTip1.SetToolTip(Me.Command11, Translation.GetString(30584))
        Me.Command11.UseVisualStyleBackColor = False
        Me.Command11.Visible = False
        '
        'Command10
        '
        Me.Command10.BackColor = System.Drawing.SystemColors.Control
        Me.Command10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Command10.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Command10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command10.Location = New System.Drawing.Point(74, 18)
        Me.Command10.Name = Translation.GetString(30354)
        Me.Command10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command10.Size = New System.Drawing.Size(29, 25)
        Me.Command10.TabIndex = 96
        Me.ToolTip1.SetToolTip(Me.Command10, Translation.GetString(30373))
        Me.Command10.UseVisualStyleBackColor = False
        Me.Command10.Visible = False
        '
        'Command9
        '
        Me.Command9.BackColor = System.Drawing.SystemColors.Control
        Me.Command9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Command9.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Command9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Command9.Location = New System.Drawing.Point(170, 18)
        Me.Command9.Name = Translation.GetString(30392)
        Me.Command9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command9.Size = New System.Drawing.Size(75, 25)
        Me.Command9.TabIndex = 95
        Me.Command9.Tag = Translation.GetString(30433)
        Me.Command9.Text = Translation.GetString(30458)
        Me.ToolTip1.SetToolTip(Me.Command9, Translation.GetString(30211))
        Me.Command9.UseVisualStyleBackColor = False
        '
        'mnugriglia
        '
        Me.mnugriglia.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucopia, Me.mnuincolla, Me.mnumcc, Me.mnuquotatutto, Me.mnueliminaquote, Me.mnudxf, Me.mnumm2, Me.mnusezioneinport})
        Me.mnugriglia.Name = Translation.GetString(30218)
        Me.mnugriglia.Size = New System.Drawing.Size(221, 148)
        Me.mnugriglia.Tag = Translation.GetString(30233)
        Me.mnugriglia.Text = Translation.GetString(30253)
        '
        'mnucopia
        '
        Me.mnucopia.Name = Translation.GetString(30258)
        Me.mnucopia.Size = New System.Drawing.Size(220, 22)
        Me.mnucopia.Tag = Translation.GetString(30276)
        Me.mnucopia.Text = Translation.GetString(30288)
        '
        'mnuincolla
        '
        Me.mnuincolla.Name = Translation.GetString(30301)
        Me.mnuincolla.Size = New System.Drawing.Size(220, 22)
        Me.mnuincolla.Tag = Translation.GetString(30321)
        Me.mnuincolla.Text = Translation.GetString(30099)
        '
        'mnumcc
        '
        Me.mnumcc.Name = Translation.GetString(30116)
        Me.mnumcc.Size = New System.Drawing.Size(217, 6)
        '
        'mnuquotatutto
        '
        Me.mnuquotatutto.Name = Translation.GetString(30138)
        Me.mnuquotatutto.Size = New System.Drawing.Size(220, 22)
        Me.mnuquotatutto.Tag = Translation.GetString(31690)
        Me.mnuquotatutto.Text = Translation.GetString(31703)
        '
        'mnueliminaquote
        '
        Me.mnueliminaquote.Name = Translation.GetString(31090)
        Me.mnueliminaquote.Size = New System.Drawing.Size(220, 22)
        Me.mnueliminaquote.Tag = Translation.GetString(26531)
        Me.mnueliminaquote.Text = Translation.GetString(26603)
        '
        'mnudxf
        '
        Me.mnudxf.Name = Translation.GetString(26378)
        Me.mnudxf.Size = New System.Drawing.Size(220, 22)
        Me.mnudxf.Text = Translation.GetString(26123)
        '
        'mnumm2
        '
        Me.mnumm2.Name = Translation.GetString(26137)
        Me.mnumm2.Size = New System.Drawing.Size(217, 6)
        '
        'mnusezioneinport
        '
        Me.mnusezioneinport.Name = Translation.GetString(26165)
        Me.mnusezioneinport.Size = New System.Drawing.Size(220, 22)
        Me.mnusezioneinport.Tag = Translation.GetString(26187)
        Me.mnusezioneinport.Text = Translation.GetString(26205)
        '
        'mnuportateV
        '
        Me.mnuportateV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuimportaA})
        Me.mnuportateV.Name = Translation.GetString(26238)
        Me.mnuportateV.Size = New System.Drawing.Size(249, 26)
        Me.mnuportateV.Tag = Translation.GetString(25488)
        Me.mnuportateV.Text = Translation.GetString(28410)
        '
        'mnuimportaA
        '
        Me.mnuimportaA.Name = Translation.GetString(28186)
        Me.mnuimportaA.Size = New System.Drawing.Size(248, 22)
        Me.mnuimportaA.Tag = Translation.GetString(28204)
        Me.mnuimportaA.Text = Translation.GetString(28210)
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me._Frame1_TabPage0)
        Me.Frame1.Controls.Add(Me._Frame1_TabPage1)
        Me.Frame1.Controls.Add(Me._Frame1_TabPage2)
        Me.Frame1.Controls.Add(Me._Frame1_TabPage3)
        Me.Frame1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Frame1.HotTrack = True
        Me.Frame1.ItemSize = New System.Drawing.Size(42, 20)
        Me.Frame1.Location = New System.Drawing.Point(265, 3)
        Me.Frame1.Name = Translation.GetString(28074)
        Me.Frame1.SelectedIndex = 0
        Me.Frame1.Size = New System.Drawing.Size(294, 513)
        Me.Frame1.TabIndex = 8
        '
        '_Frame1_TabPage0
        '
        Me._Frame1_TabPage0.AutoScroll = True
        Me._Frame1_TabPage0.Controls.Add(Me._SSPanelT_1)
        Me._Frame1_TabPage0.Controls.Add(Me._SSPanelT_5)
        Me._Frame1_TabPage0.Controls.Add(Me._SSPanelT_2)
        Me._Frame1_TabPage0.Controls.Add(Me._SSPanelT_3)
        Me._Frame1_TabPage0.Controls.Add(Me._SSPanelT_4)
        Me._Frame1_TabPage0.Controls.Add(Me.Picture2)
        Me._Frame1_TabPage0.Controls.Add(Me.Frame10)
        Me._Frame1_TabPage0.Controls.Add(Me._FrameT_2)
        Me._Frame1_TabPage0.Controls.Add(Me._FrameT_1)
        Me._Frame1_TabPage0.Controls.Add(Me._FrameT_3)
        Me._Frame1_TabPage0.Controls.Add(Me._FrameT_4)
        Me._Frame1_TabPage0.Controls.Add(Me.CmdT)
        Me._Frame1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me._Frame1_TabPage0.Name = Translation.GetString(28088)
        Me._Frame1_TabPage0.Padding = New System.Windows.Forms.Padding(5)
        Me._Frame1_TabPage0.Size = New System.Drawing.Size(286, 485)
        Me._Frame1_TabPage0.TabIndex = 0
        Me._Frame1_TabPage0.Tag = Translation.GetString(28150)
        Me._Frame1_TabPage0.Text = Translation.GetString(27939)
        '
        '_SSPanelT_1
        '
        Me._SSPanelT_1.BackColor = System.Drawing.Color.LightGray
        Me._SSPanelT_1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._SSPanelT_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._SSPanelT_1.Location = New System.Drawing.Point(8, 5)
        Me._SSPanelT_1.Name = Translation.GetString(27959)
        Me._SSPanelT_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SSPanelT_1.Size = New System.Drawing.Size(253, 17)
        Me._SSPanelT_1.TabIndex = 36
        Me._SSPanelT_1.Tag = Translation.GetString(27978)
        Me._SSPanelT_1.Text = Translation.GetString(27990)
        '
        '_SSPanelT_5
        '
        Me._SSPanelT_5.BackColor = System.Drawing.Color.LightGray
        Me._SSPanelT_5.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._SSPanelT_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._SSPanelT_5.Location = New System.Drawing.Point(8, 471)
        Me._SSPanelT_5.Name = Translation.GetString(28007)
        Me._SSPanelT_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SSPanelT_5.Size = New System.Drawing.Size(253, 17)
        Me._SSPanelT_5.TabIndex = 80
        Me._SSPanelT_5.Tag = Translation.GetString(28027)
        Me._SSPanelT_5.Text = Translation.GetString(27797)
        '
        '_SSPanelT_2
        '
        Me._SSPanelT_2.BackColor = System.Drawing.Color.LightGray
        Me._SSPanelT_2.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._SSPanelT_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._SSPanelT_2.Location = New System.Drawing.Point(8, 194)
        Me._SSPanelT_2.Name = Translation.GetString(27822)
        Me._SSPanelT_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SSPanelT_2.Size = New System.Drawing.Size(253, 17)
        Me._SSPanelT_2.TabIndex = 64
        Me._SSPanelT_2.Tag = Translation.GetString(27841)
        Me._SSPanelT_2.Text = Translation.GetString(27876)
        '
        '_SSPanelT_3
        '
        Me._SSPanelT_3.BackColor = System.Drawing.Color.LightGray
        Me._SSPanelT_3.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._SSPanelT_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._SSPanelT_3.Location = New System.Drawing.Point(8, 262)
        Me._SSPanelT_3.Name = Translation.GetString(27596)
        Me._SSPanelT_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SSPanelT_3.Size = New System.Drawing.Size(253, 17)
        Me._SSPanelT_3.TabIndex = 59
        Me._SSPanelT_3.Tag = Translation.GetString(27608)
        Me._SSPanelT_3.Text = Translation.GetString(27627)
        '
        '_SSPanelT_4
        '
        Me._SSPanelT_4.BackColor = System.Drawing.Color.LightGray
        Me._SSPanelT_4.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._SSPanelT_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._SSPanelT_4.Location = New System.Drawing.Point(8, 352)
        Me._SSPanelT_4.Name = Translation.GetString(27406)
        Me._SSPanelT_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SSPanelT_4.Size = New System.Drawing.Size(253, 17)
        Me._SSPanelT_4.TabIndex = 75
        Me._SSPanelT_4.Tag = Translation.GetString(27318)
        Me._SSPanelT_4.Text = Translation.GetString(27345)
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.Picture2.Controls.Add(Me.tBAlfaF)
        Me.Picture2.Controls.Add(Me.tBAlfaI)
        Me.Picture2.Controls.Add(Me._Option1_4)
        Me.Picture2.Controls.Add(Me._Option1_3)
        Me.Picture2.Controls.Add(Me._Option1_2)
        Me.Picture2.Controls.Add(Me._Option1_1)
        Me.Picture2.Controls.Add(Me.lblF)
        Me.Picture2.Controls.Add(Me.lblI)
        Me.Picture2.Controls.Add(Me.lblA)
        Me.Picture2.Controls.Add(Me.lblLabel25)
        Me.Picture2.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture2.Location = New System.Drawing.Point(8, 25)
        Me.Picture2.Name = Translation.GetString(27391)
        Me.Picture2.Padding = New System.Windows.Forms.Padding(5)
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(253, 105)
        Me.Picture2.TabIndex = 37
        Me.Picture2.TabStop = True
        '
        'tBAlfaF
        '
        Me.tBAlfaF.AcceptsReturn = True
        Me.tBAlfaF.BackColor = System.Drawing.SystemColors.Window
        Me.tBAlfaF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tBAlfaF.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.tBAlfaF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tBAlfaF.Location = New System.Drawing.Point(212, 8)
        Me.tBAlfaF.MaxLength = 0
        Me.tBAlfaF.Name = Translation.GetString(27153)
        Me.tBAlfaF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tBAlfaF.Size = New System.Drawing.Size(33, 22)
        Me.tBAlfaF.TabIndex = 43
        Me.tBAlfaF.Text = Translation.GetString(27205)
        '
        'tBAlfaI
        '
        Me.tBAlfaI.AcceptsReturn = True
        Me.tBAlfaI.BackColor = System.Drawing.SystemColors.Window
        Me.tBAlfaI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tBAlfaI.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.tBAlfaI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tBAlfaI.Location = New System.Drawing.Point(145, 8)
        Me.tBAlfaI.MaxLength = 0
        Me.tBAlfaI.Name = Translation.GetString(27218)
        Me.tBAlfaI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tBAlfaI.Size = New System.Drawing.Size(33, 22)
        Me.tBAlfaI.TabIndex = 42
        Me.tBAlfaI.Text = Translation.GetString(27232)
        '
        '_Option1_4
        '
        Me._Option1_4.AutoSize = True
        Me._Option1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_4.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._Option1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option1_4.Location = New System.Drawing.Point(8, 33)
        Me._Option1_4.Name = Translation.GetString(27012)
        Me._Option1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_4.Size = New System.Drawing.Size(78, 17)
        Me._Option1_4.TabIndex = 41
        Me._Option1_4.TabStop = True
        Me._Option1_4.Tag = Translation.GetString(5681)
        Me._Option1_4.Text = Translation.GetString(5728)
        Me._Option1_4.UseVisualStyleBackColor = False
        '
        '_Option1_3
        '
        Me._Option1_3.AutoSize = True
        Me._Option1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._Option1_3.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._Option1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option1_3.Location = New System.Drawing.Point(8, 56)
        Me._Option1_3.Name = Translation.GetString(5739)
        Me._Option1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_3.Size = New System.Drawing.Size(95, 18)
        Me._Option1_3.TabIndex = 40
        Me._Option1_3.TabStop = True
        Me._Option1_3.Tag = Translation.GetString(5519)
        Me._Option1_3.Text = Translation.GetString(5532)
        Me._Option1_3.UseVisualStyleBackColor = False
        '
        '_Option1_2
        '
        Me._Option1_2.AutoSize = True
        Me._Option1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._Option1_2.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._Option1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option1_2.Location = New System.Drawing.Point(8, 79)
        Me._Option1_2.Name = Translation.GetString(5559)
        Me._Option1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_2.Size = New System.Drawing.Size(101, 18)
        Me._Option1_2.TabIndex = 39
        Me._Option1_2.TabStop = True
        Me._Option1_2.Tag = Translation.GetString(5570)
        Me._Option1_2.Text = Translation.GetString(5594)
        Me._Option1_2.UseVisualStyleBackColor = False
        '
        '_Option1_1
        '
        Me._Option1_1.AutoSize = True
        Me._Option1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_1.Checked = True
        Me._Option1_1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._Option1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option1_1.Location = New System.Drawing.Point(8, 10)
        Me._Option1_1.Name = Translation.GetString(5613)
        Me._Option1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_1.Size = New System.Drawing.Size(70, 17)
        Me._Option1_1.TabIndex = 38
        Me._Option1_1.TabStop = True
        Me._Option1_1.Tag = Translation.GetString(5377)
        Me._Option1_1.Text = Translation.GetString(5383)
        Me._Option1_1.UseVisualStyleBackColor = False
        '
        'lblF
        '
        Me.lblF.AutoSize = True
        Me.lblF.BackColor = System.Drawing.SystemColors.Control
        Me.lblF.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.lblF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblF.Location = New System.Drawing.Point(197, 20)
        Me.lblF.Name = Translation.GetString(5402)
        Me.lblF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblF.Size = New System.Drawing.Size(11, 13)
        Me.lblF.TabIndex = 47
        Me.lblF.Text = Translation.GetString(5407)
        '
        'lblI
        '
        Me.lblI.AutoSize = True
        Me.lblI.BackColor = System.Drawing.SystemColors.Control
        Me.lblI.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.lblI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblI.Location = New System.Drawing.Point(129, 20)
        Me.lblI.Name = Translation.GetString(5119)
        Me.lblI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblI.Size = New System.Drawing.Size(10, 13)
        Me.lblI.TabIndex = 46
        Me.lblI.Text = Translation.GetString(4876)
        '
        'lblA
        '
        Me.lblA.AutoSize = True
        Me.lblA.BackColor = System.Drawing.SystemColors.Control
        Me.lblA.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.lblA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA.Location = New System.Drawing.Point(188, 12)
        Me.lblA.Name = Translation.GetString(4923)
        Me.lblA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblA.Size = New System.Drawing.Size(13, 13)
        Me.lblA.TabIndex = 45
        Me.lblA.Text = Translation.GetString(4962)
        '
        'lblLabel25
        '
        Me.lblLabel25.AutoSize = True
        Me.lblLabel25.BackColor = System.Drawing.SystemColors.Control
        Me.lblLabel25.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.lblLabel25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabel25.Location = New System.Drawing.Point(121, 11)
        Me.lblLabel25.Name = Translation.GetString(4969)
        Me.lblLabel25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLabel25.Size = New System.Drawing.Size(13, 13)
        Me.lblLabel25.TabIndex = 44
        Me.lblLabel25.Text = Translation.GetString(4962)
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me._TxtT_0)
        Me.Frame10.Controls.Add(Me._LblT_19)
        Me.Frame10.Controls.Add(Me._LblT_18)
        Me.Frame10.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(8, 136)
        Me.Frame10.Name = Translation.GetString(4988)
        Me.Frame10.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame10.Size = New System.Drawing.Size(253, 55)
        Me.Frame10.TabIndex = 48
        Me.Frame10.TabStop = False
        '
        '_TxtT_0
        '
        Me._TxtT_0.AcceptsReturn = True
        Me._TxtT_0.BackColor = System.Drawing.SystemColors.Window
        Me._TxtT_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtT_0.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtT_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtT_0.Location = New System.Drawing.Point(106, 18)
        Me._TxtT_0.MaxLength = 0
        Me._TxtT_0.Name = Translation.GetString(4750)
        Me._TxtT_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtT_0.Size = New System.Drawing.Size(52, 22)
        Me._TxtT_0.TabIndex = 49
        Me._TxtT_0.Text = Translation.GetString(4766)
        '
        '_LblT_19
        '
        Me._LblT_19.AutoSize = True
        Me._LblT_19.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_19.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_19.Location = New System.Drawing.Point(8, 21)
        Me._LblT_19.Name = Translation.GetString(4775)
        Me._LblT_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_19.Size = New System.Drawing.Size(49, 13)
        Me._LblT_19.TabIndex = 51
        Me._LblT_19.Tag = Translation.GetString(7486)
        Me._LblT_19.Text = Translation.GetString(2023)
        '
        '_LblT_18
        '
        Me._LblT_18.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_18.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_18.Location = New System.Drawing.Point(164, 21)
        Me._LblT_18.Name = Translation.GetString(1820)
        Me._LblT_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_18.Size = New System.Drawing.Size(11, 16)
        Me._LblT_18.TabIndex = 50
        Me._LblT_18.Text = Translation.GetString(1865)
        '
        '_FrameT_2
        '
        Me._FrameT_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameT_2.Controls.Add(Me._TxtT_2)
        Me._FrameT_2.Controls.Add(Me._TxtT_3)
        Me._FrameT_2.Controls.Add(Me._LblT_5)
        Me._FrameT_2.Controls.Add(Me._LblT_3)
        Me._FrameT_2.Controls.Add(Me._LblT_2)
        Me._FrameT_2.Controls.Add(Me._LblT_4)
        Me._FrameT_2.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._FrameT_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameT_2.Location = New System.Drawing.Point(8, 282)
        Me._FrameT_2.Name = Translation.GetString(3608)
        Me._FrameT_2.Padding = New System.Windows.Forms.Padding(5)
        Me._FrameT_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameT_2.Size = New System.Drawing.Size(253, 67)
        Me._FrameT_2.TabIndex = 52
        Me._FrameT_2.Text = Translation.GetString(3456)
        '
        '_TxtT_2
        '
        Me._TxtT_2.AcceptsReturn = True
        Me._TxtT_2.BackColor = System.Drawing.SystemColors.Window
        Me._TxtT_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtT_2.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtT_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtT_2.Location = New System.Drawing.Point(106, 8)
        Me._TxtT_2.MaxLength = 0
        Me._TxtT_2.Name = Translation.GetString(2993)
        Me._TxtT_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtT_2.Size = New System.Drawing.Size(52, 22)
        Me._TxtT_2.TabIndex = 54
        Me._TxtT_2.Text = Translation.GetString(3006)
        '
        '_TxtT_3
        '
        Me._TxtT_3.AcceptsReturn = True
        Me._TxtT_3.BackColor = System.Drawing.SystemColors.Window
        Me._TxtT_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtT_3.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtT_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtT_3.Location = New System.Drawing.Point(106, 36)
        Me._TxtT_3.MaxLength = 0
        Me._TxtT_3.Name = Translation.GetString(3026)
        Me._TxtT_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtT_3.Size = New System.Drawing.Size(52, 22)
        Me._TxtT_3.TabIndex = 53
        Me._TxtT_3.Text = Translation.GetString(3056)
        '
        '_LblT_5
        '
        Me._LblT_5.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_5.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_5.Location = New System.Drawing.Point(164, 39)
        Me._LblT_5.Name = Translation.GetString(2851)
        Me._LblT_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_5.Size = New System.Drawing.Size(11, 16)
        Me._LblT_5.TabIndex = 58
        Me._LblT_5.Text = Translation.GetString(1865)
        '
        '_LblT_3
        '
        Me._LblT_3.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_3.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_3.Location = New System.Drawing.Point(164, 11)
        Me._LblT_3.Name = Translation.GetString(2910)
        Me._LblT_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_3.Size = New System.Drawing.Size(11, 16)
        Me._LblT_3.TabIndex = 57
        Me._LblT_3.Text = Translation.GetString(1865)
        '
        '_LblT_2
        '
        Me._LblT_2.AutoSize = True
        Me._LblT_2.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_2.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_2.Location = New System.Drawing.Point(8, 11)
        Me._LblT_2.Name = Translation.GetString(2702)
        Me._LblT_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_2.Size = New System.Drawing.Size(34, 13)
        Me._LblT_2.TabIndex = 56
        Me._LblT_2.Tag = Translation.GetString(2562)
        Me._LblT_2.Text = Translation.GetString(2574)
        '
        '_LblT_4
        '
        Me._LblT_4.AutoSize = True
        Me._LblT_4.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_4.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_4.Location = New System.Drawing.Point(8, 39)
        Me._LblT_4.Name = Translation.GetString(2612)
        Me._LblT_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_4.Size = New System.Drawing.Size(43, 13)
        Me._LblT_4.TabIndex = 55
        Me._LblT_4.Tag = Translation.GetString(2626)
        Me._LblT_4.Text = Translation.GetString(2632)
        '
        '_FrameT_1
        '
        Me._FrameT_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameT_1.Controls.Add(Me._TxtT_1)
        Me._FrameT_1.Controls.Add(Me._LblT_1)
        Me._FrameT_1.Controls.Add(Me._LblT_0)
        Me._FrameT_1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._FrameT_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameT_1.Location = New System.Drawing.Point(8, 214)
        Me._FrameT_1.Name = Translation.GetString(2673)
        Me._FrameT_1.Padding = New System.Windows.Forms.Padding(5)
        Me._FrameT_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameT_1.Size = New System.Drawing.Size(253, 45)
        Me._FrameT_1.TabIndex = 60
        Me._FrameT_1.Text = Translation.GetString(2440)
        '
        '_TxtT_1
        '
        Me._TxtT_1.AcceptsReturn = True
        Me._TxtT_1.BackColor = System.Drawing.SystemColors.Window
        Me._TxtT_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtT_1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtT_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtT_1.Location = New System.Drawing.Point(106, 8)
        Me._TxtT_1.MaxLength = 0
        Me._TxtT_1.Name = Translation.GetString(2468)
        Me._TxtT_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtT_1.Size = New System.Drawing.Size(52, 22)
        Me._TxtT_1.TabIndex = 61
        Me._TxtT_1.Text = Translation.GetString(3006)
        '
        '_LblT_1
        '
        Me._LblT_1.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_1.Location = New System.Drawing.Point(164, 11)
        Me._LblT_1.Name = Translation.GetString(2348)
        Me._LblT_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_1.Size = New System.Drawing.Size(11, 16)
        Me._LblT_1.TabIndex = 63
        Me._LblT_1.Text = Translation.GetString(1865)
        '
        '_LblT_0
        '
        Me._LblT_0.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_0.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_0.Location = New System.Drawing.Point(8, 11)
        Me._LblT_0.Name = Translation.GetString(13381)
        Me._LblT_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_0.Size = New System.Drawing.Size(46, 16)
        Me._LblT_0.TabIndex = 62
        Me._LblT_0.Tag = Translation.GetString(13389)
        Me._LblT_0.Text = Translation.GetString(12679)
        '
        '_FrameT_3
        '
        Me._FrameT_3.BackColor = System.Drawing.SystemColors.Control
        Me._FrameT_3.Controls.Add(Me._TxtT_5)
        Me._FrameT_3.Controls.Add(Me._TxtT_4)
        Me._FrameT_3.Controls.Add(Me._TxtT_6)
        Me._FrameT_3.Controls.Add(Me._LblT_11)
        Me._FrameT_3.Controls.Add(Me._LblT_9)
        Me._FrameT_3.Controls.Add(Me._LblT_7)
        Me._FrameT_3.Controls.Add(Me._LblT_8)
        Me._FrameT_3.Controls.Add(Me._LblT_6)
        Me._FrameT_3.Controls.Add(Me._LblT_10)
        Me._FrameT_3.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._FrameT_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameT_3.Location = New System.Drawing.Point(8, 372)
        Me._FrameT_3.Name = Translation.GetString(12617)
        Me._FrameT_3.Padding = New System.Windows.Forms.Padding(5)
        Me._FrameT_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameT_3.Size = New System.Drawing.Size(253, 96)
        Me._FrameT_3.TabIndex = 65
        Me._FrameT_3.Text = Translation.GetString(5532)
        '
        '_TxtT_5
        '
        Me._TxtT_5.AcceptsReturn = True
        Me._TxtT_5.BackColor = System.Drawing.SystemColors.Window
        Me._TxtT_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtT_5.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtT_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtT_5.Location = New System.Drawing.Point(106, 36)
        Me._TxtT_5.MaxLength = 0
        Me._TxtT_5.Name = Translation.GetString(15805)
        Me._TxtT_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtT_5.Size = New System.Drawing.Size(52, 22)
        Me._TxtT_5.TabIndex = 68
        Me._TxtT_5.Text = Translation.GetString(15813)
        '
        '_TxtT_4
        '
        Me._TxtT_4.AcceptsReturn = True
        Me._TxtT_4.BackColor = System.Drawing.SystemColors.Window
        Me._TxtT_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtT_4.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtT_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtT_4.Location = New System.Drawing.Point(106, 8)
        Me._TxtT_4.MaxLength = 0
        Me._TxtT_4.Name = Translation.GetString(15871)
        Me._TxtT_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtT_4.Size = New System.Drawing.Size(52, 22)
        Me._TxtT_4.TabIndex = 67
        Me._TxtT_4.Text = Translation.GetString(3006)
        '
        '_TxtT_6
        '
        Me._TxtT_6.AcceptsReturn = True
        Me._TxtT_6.BackColor = System.Drawing.SystemColors.Window
        Me._TxtT_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtT_6.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtT_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtT_6.Location = New System.Drawing.Point(106, 64)
        Me._TxtT_6.MaxLength = 0
        Me._TxtT_6.Name = Translation.GetString(15147)
        Me._TxtT_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtT_6.Size = New System.Drawing.Size(52, 22)
        Me._TxtT_6.TabIndex = 66
        Me._TxtT_6.Text = Translation.GetString(14854)
        '
        '_LblT_11
        '
        Me._LblT_11.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_11.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_11.Location = New System.Drawing.Point(164, 70)
        Me._LblT_11.Name = Translation.GetString(14754)
        Me._LblT_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_11.Size = New System.Drawing.Size(11, 16)
        Me._LblT_11.TabIndex = 74
        Me._LblT_11.Text = Translation.GetString(14351)
        '
        '_LblT_9
        '
        Me._LblT_9.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_9.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_9.Location = New System.Drawing.Point(164, 39)
        Me._LblT_9.Name = Translation.GetString(9764)
        Me._LblT_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_9.Size = New System.Drawing.Size(11, 16)
        Me._LblT_9.TabIndex = 73
        Me._LblT_9.Text = Translation.GetString(1865)
        '
        '_LblT_7
        '
        Me._LblT_7.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_7.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_7.Location = New System.Drawing.Point(164, 11)
        Me._LblT_7.Name = Translation.GetString(9785)
        Me._LblT_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_7.Size = New System.Drawing.Size(11, 16)
        Me._LblT_7.TabIndex = 72
        Me._LblT_7.Text = Translation.GetString(1865)
        '
        '_LblT_8
        '
        Me._LblT_8.AutoSize = True
        Me._LblT_8.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_8.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_8.Location = New System.Drawing.Point(8, 39)
        Me._LblT_8.Name = Translation.GetString(9054)
        Me._LblT_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_8.Size = New System.Drawing.Size(43, 13)
        Me._LblT_8.TabIndex = 71
        Me._LblT_8.Tag = Translation.GetString(2626)
        Me._LblT_8.Text = Translation.GetString(2632)
        '
        '_LblT_6
        '
        Me._LblT_6.AutoSize = True
        Me._LblT_6.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_6.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_6.Location = New System.Drawing.Point(8, 11)
        Me._LblT_6.Name = Translation.GetString(8496)
        Me._LblT_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_6.Size = New System.Drawing.Size(34, 13)
        Me._LblT_6.TabIndex = 70
        Me._LblT_6.Tag = Translation.GetString(2562)
        Me._LblT_6.Text = Translation.GetString(2574)
        '
        '_LblT_10
        '
        Me._LblT_10.AutoSize = True
        Me._LblT_10.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_10.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_10.Location = New System.Drawing.Point(8, 67)
        Me._LblT_10.Name = Translation.GetString(8321)
        Me._LblT_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_10.Size = New System.Drawing.Size(69, 13)
        Me._LblT_10.TabIndex = 69
        Me._LblT_10.Tag = Translation.GetString(12014)
        Me._LblT_10.Text = Translation.GetString(11787)
        '
        '_FrameT_4
        '
        Me._FrameT_4.BackColor = System.Drawing.SystemColors.Control
        Me._FrameT_4.Controls.Add(Me._TxtT_7)
        Me._FrameT_4.Controls.Add(Me._LblT_12)
        Me._FrameT_4.Controls.Add(Me._LblT_13)
        Me._FrameT_4.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._FrameT_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameT_4.Location = New System.Drawing.Point(8, 491)
        Me._FrameT_4.Name = Translation.GetString(11665)
        Me._FrameT_4.Padding = New System.Windows.Forms.Padding(5)
        Me._FrameT_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameT_4.Size = New System.Drawing.Size(253, 39)
        Me._FrameT_4.TabIndex = 76
        Me._FrameT_4.Text = Translation.GetString(5532)
        '
        '_TxtT_7
        '
        Me._TxtT_7.AcceptsReturn = True
        Me._TxtT_7.BackColor = System.Drawing.SystemColors.Window
        Me._TxtT_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtT_7.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtT_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtT_7.Location = New System.Drawing.Point(106, 8)
        Me._TxtT_7.MaxLength = 0
        Me._TxtT_7.Name = Translation.GetString(55163)
        Me._TxtT_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtT_7.Size = New System.Drawing.Size(52, 22)
        Me._TxtT_7.TabIndex = 77
        Me._TxtT_7.Text = Translation.GetString(54811)
        '
        '_LblT_12
        '
        Me._LblT_12.AutoSize = True
        Me._LblT_12.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_12.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_12.Location = New System.Drawing.Point(8, 11)
        Me._LblT_12.Name = Translation.GetString(54863)
        Me._LblT_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_12.Size = New System.Drawing.Size(85, 13)
        Me._LblT_12.TabIndex = 79
        Me._LblT_12.Tag = Translation.GetString(54209)
        Me._LblT_12.Text = Translation.GetString(54255)
        '
        '_LblT_13
        '
        Me._LblT_13.BackColor = System.Drawing.SystemColors.Control
        Me._LblT_13.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._LblT_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblT_13.Location = New System.Drawing.Point(164, 11)
        Me._LblT_13.Name = Translation.GetString(54051)
        Me._LblT_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblT_13.Size = New System.Drawing.Size(11, 16)
        Me._LblT_13.TabIndex = 78
        Me._LblT_13.Text = Translation.GetString(1865)
        '
        'CmdT
        '
        Me.CmdT.BackColor = System.Drawing.SystemColors.Control
        Me.CmdT.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdT.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.CmdT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdT.Location = New System.Drawing.Point(141, 536)
        Me.CmdT.Name = Translation.GetString(54118)
        Me.CmdT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdT.Size = New System.Drawing.Size(120, 23)
        Me.CmdT.TabIndex = 81
        Me.CmdT.Tag = Translation.GetString(56418)
        Me.CmdT.Text = Translation.GetString(56219)
        Me.CmdT.UseVisualStyleBackColor = False
        '
        '_Frame1_TabPage1
        '
        Me._Frame1_TabPage1.AutoScroll = True
        Me._Frame1_TabPage1.Controls.Add(Me._Commandg_1)
        Me._Frame1_TabPage1.Controls.Add(Me.Command3)
        Me._Frame1_TabPage1.Controls.Add(Me.CheckBoxVisVertici)
        Me._Frame1_TabPage1.Controls.Add(Me.Frame7)
        Me._Frame1_TabPage1.Controls.Add(Me._Text1_3)
        Me._Frame1_TabPage1.Controls.Add(Me._Text1_2)
        Me._Frame1_TabPage1.Controls.Add(Me._Text1_1)
        Me._Frame1_TabPage1.Controls.Add(Me.Fg2)
        Me._Frame1_TabPage1.Controls.Add(Me.SSPanel2)
        Me._Frame1_TabPage1.Controls.Add(Me.SSPanel1)
        Me._Frame1_TabPage1.Controls.Add(Me.SSPanel3)
        Me._Frame1_TabPage1.Controls.Add(Me.Label3)
        Me._Frame1_TabPage1.Controls.Add(Me._Label2_0)
        Me._Frame1_TabPage1.Controls.Add(Me.Label1)
        Me._Frame1_TabPage1.Controls.Add(Me._Label2_2)
        Me._Frame1_TabPage1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._Frame1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me._Frame1_TabPage1.Name = Translation.GetString(55744)
        Me._Frame1_TabPage1.Padding = New System.Windows.Forms.Padding(5)
        Me._Frame1_TabPage1.Size = New System.Drawing.Size(286, 485)
        Me._Frame1_TabPage1.TabIndex = 1
        Me._Frame1_TabPage1.Tag = Translation.GetString(55767)
        Me._Frame1_TabPage1.Text = Translation.GetString(55782)
        '
        '_Commandg_1
        '
        Me._Commandg_1.BackColor = System.Drawing.SystemColors.Control
        Me._Commandg_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._Commandg_1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._Commandg_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Commandg_1.Location = New System.Drawing.Point(141, 550)
        Me._Commandg_1.Name = Translation.GetString(55487)
        Me._Commandg_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Commandg_1.Size = New System.Drawing.Size(120, 23)
        Me._Commandg_1.TabIndex = 28
        Me._Commandg_1.Tag = Translation.GetString(55313)
        Me._Commandg_1.Text = Translation.GetString(51147)
        Me._Commandg_1.UseVisualStyleBackColor = False
        '
        'CheckBoxVisVertici
        '
        Me.CheckBoxVisVertici.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxVisVertici.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBoxVisVertici.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.CheckBoxVisVertici.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxVisVertici.Location = New System.Drawing.Point(238, 79)
        Me.CheckBoxVisVertici.Name = Translation.GetString(50911)
        Me.CheckBoxVisVertici.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBoxVisVertici.Size = New System.Drawing.Size(14, 15)
        Me.CheckBoxVisVertici.TabIndex = 25
        Me.CheckBoxVisVertici.Text = Translation.GetString(50697)
        Me.CheckBoxVisVertici.UseVisualStyleBackColor = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.TxtA)
        Me.Frame7.Controls.Add(Me.TxtCB)
        Me.Frame7.Controls.Add(Me.TxtCRI)
        Me.Frame7.Controls.Add(Me.Text3)
        Me.Frame7.Controls.Add(Me.Label4)
        Me.Frame7.Controls.Add(Me.Label5)
        Me.Frame7.Controls.Add(Me.Label6)
        Me.Frame7.Controls.Add(Me.Label7)
        Me.Frame7.Controls.Add(Me.Label8)
        Me.Frame7.Controls.Add(Me.Label9)
        Me.Frame7.Controls.Add(Me.Label21)
        Me.Frame7.Controls.Add(Me.Label23)
        Me.Frame7.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(8, 400)
        Me.Frame7.Name = Translation.GetString(50753)
        Me.Frame7.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(253, 144)
        Me.Frame7.TabIndex = 12
        Me.Frame7.TabStop = False
        '
        'TxtA
        '
        Me.TxtA.AcceptsReturn = True
        Me.TxtA.BackColor = System.Drawing.SystemColors.Window
        Me.TxtA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtA.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.TxtA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtA.Location = New System.Drawing.Point(158, 23)
        Me.TxtA.MaxLength = 0
        Me.TxtA.Name = Translation.GetString(50777)
        Me.TxtA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtA.Size = New System.Drawing.Size(52, 22)
        Me.TxtA.TabIndex = 16
        '
        'TxtCB
        '
        Me.TxtCB.AcceptsReturn = True
        Me.TxtCB.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCB.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.TxtCB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCB.Location = New System.Drawing.Point(158, 51)
        Me.TxtCB.MaxLength = 0
        Me.TxtCB.Name = Translation.GetString(50792)
        Me.TxtCB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCB.Size = New System.Drawing.Size(52, 22)
        Me.TxtCB.TabIndex = 15
        '
        'TxtCRI
        '
        Me.TxtCRI.AcceptsReturn = True
        Me.TxtCRI.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCRI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCRI.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.TxtCRI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCRI.Location = New System.Drawing.Point(158, 79)
        Me.TxtCRI.MaxLength = 0
        Me.TxtCRI.Name = Translation.GetString(49886)
        Me.TxtCRI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCRI.Size = New System.Drawing.Size(52, 22)
        Me.TxtCRI.TabIndex = 14
        '
        'Text3
        '
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.SystemColors.Window
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(158, 107)
        Me.Text3.MaxLength = 0
        Me.Text3.Name = Translation.GetString(49693)
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(52, 22)
        Me.Text3.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 26)
        Me.Label4.Name = Translation.GetString(49531)
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Tag = Translation.GetString(49341)
        Me.Label4.Text = Translation.GetString(53023)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 54)
        Me.Label5.Name = Translation.GetString(52939)
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(104, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Tag = Translation.GetString(52991)
        Me.Label5.Text = Translation.GetString(52743)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 82)
        Me.Label6.Name = Translation.GetString(52603)
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(92, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Tag = Translation.GetString(51372)
        Me.Label6.Text = Translation.GetString(51431)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(216, 26)
        Me.Label7.Name = Translation.GetString(51282)
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(20, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = Translation.GetString(63378)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(216, 54)
        Me.Label8.Name = Translation.GetString(62420)
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(16, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = Translation.GetString(1865)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(216, 82)
        Me.Label9.Name = Translation.GetString(61721)
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(16, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = Translation.GetString(1865)
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(216, 110)
        Me.Label21.Name = Translation.GetString(61795)
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(16, 13)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = Translation.GetString(1865)
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(8, 110)
        Me.Label23.Name = Translation.GetString(61605)
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(119, 13)
        Me.Label23.TabIndex = 17
        Me.Label23.Tag = Translation.GetString(61633)
        Me.Label23.Text = Translation.GetString(61657)
        '
        '_Text1_3
        '
        Me._Text1_3.AcceptsReturn = True
        Me._Text1_3.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_3.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._Text1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_3.Location = New System.Drawing.Point(8, 338)
        Me._Text1_3.MaxLength = 0
        Me._Text1_3.Name = Translation.GetString(65278)
        Me._Text1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_3.Size = New System.Drawing.Size(222, 22)
        Me._Text1_3.TabIndex = 11
        '
        '_Text1_2
        '
        Me._Text1_2.AcceptsReturn = True
        Me._Text1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_2.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._Text1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_2.Location = New System.Drawing.Point(209, 53)
        Me._Text1_2.MaxLength = 0
        Me._Text1_2.Name = Translation.GetString(64592)
        Me._Text1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_2.Size = New System.Drawing.Size(52, 22)
        Me._Text1_2.TabIndex = 10
        '
        '_Text1_1
        '
        Me._Text1_1.AcceptsReturn = True
        Me._Text1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_1.Location = New System.Drawing.Point(161, 25)
        Me._Text1_1.MaxLength = 0
        Me._Text1_1.Name = Translation.GetString(64414)
        Me._Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_1.Size = New System.Drawing.Size(100, 22)
        Me._Text1_1.TabIndex = 9
        '
        'Fg2
        '
        Me.Fg2.BackColor = System.Drawing.Color.White
        Me.Fg2.ColumnInfo = Translation.GetString(64474)
        Me.Fg2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Fg2.Location = New System.Drawing.Point(8, 98)
        Me.Fg2.Name = Translation.GetString(58942)
        Me.Fg2.Rows.Count = 200
        Me.Fg2.Rows.DefaultSize = 21
        Me.Fg2.Size = New System.Drawing.Size(253, 195)
        Me.Fg2.StyleInfo = resources.GetString(Translation.GetString(58810))
        Me.Fg2.TabIndex = 27
        Me.C1ThemeController1.SetTheme(Me.Fg2, Translation.GetString(61402))
        Me.Fg2.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'SSPanel2
        '
        Me.SSPanel2.BackColor = System.Drawing.Color.LightGray
        Me.SSPanel2.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.SSPanel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SSPanel2.Location = New System.Drawing.Point(8, 78)
        Me.SSPanel2.Name = Translation.GetString(60832)
        Me.SSPanel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SSPanel2.Size = New System.Drawing.Size(253, 17)
        Me.SSPanel2.TabIndex = 35
        Me.SSPanel2.Tag = Translation.GetString(60746)
        Me.SSPanel2.Text = Translation.GetString(60016)
        '
        'SSPanel1
        '
        Me.SSPanel1.BackColor = System.Drawing.Color.LightGray
        Me.SSPanel1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.SSPanel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SSPanel1.Location = New System.Drawing.Point(8, 296)
        Me.SSPanel1.Name = Translation.GetString(59685)
        Me.SSPanel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SSPanel1.Size = New System.Drawing.Size(253, 17)
        Me.SSPanel1.TabIndex = 34
        Me.SSPanel1.Tag = Translation.GetString(59706)
        Me.SSPanel1.Text = Translation.GetString(38350)
        '
        'SSPanel3
        '
        Me.SSPanel3.BackColor = System.Drawing.Color.LightGray
        Me.SSPanel3.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.SSPanel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SSPanel3.Location = New System.Drawing.Point(8, 5)
        Me.SSPanel3.Name = Translation.GetString(38170)
        Me.SSPanel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SSPanel3.Size = New System.Drawing.Size(253, 17)
        Me.SSPanel3.TabIndex = 33
        Me.SSPanel3.Tag = Translation.GetString(38183)
        Me.SSPanel3.Text = Translation.GetString(60016)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 322)
        Me.Label3.Name = Translation.GetString(37463)
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(149, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Tag = Translation.GetString(37253)
        Me.Label3.Text = Translation.GetString(37309)
        '
        '_Label2_0
        '
        Me._Label2_0.AutoSize = True
        Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_0.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_0.Location = New System.Drawing.Point(8, 56)
        Me._Label2_0.Name = Translation.GetString(37142)
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(104, 13)
        Me._Label2_0.TabIndex = 31
        Me._Label2_0.Tag = Translation.GetString(40850)
        Me._Label2_0.Text = Translation.GetString(40856)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 28)
        Me.Label1.Name = Translation.GetString(40918)
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 30
        Me.Label1.Tag = Translation.GetString(35773)
        Me.Label1.Text = Translation.GetString(35785)
        '
        '_Label2_2
        '
        Me._Label2_2.BackColor = System.Drawing.Color.Transparent
        Me._Label2_2.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._Label2_2.ForeColor = System.Drawing.Color.Gray
        Me._Label2_2.Location = New System.Drawing.Point(8, 363)
        Me._Label2_2.Name = Translation.GetString(35824)
        Me._Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_2.Size = New System.Drawing.Size(253, 34)
        Me._Label2_2.TabIndex = 29
        Me._Label2_2.Tag = Translation.GetString(35834)
        Me._Label2_2.Text = Translation.GetString(35584)
        '
        '_Frame1_TabPage2
        '
        Me._Frame1_TabPage2.AutoScroll = True
        Me._Frame1_TabPage2.Controls.Add(Me.Command1)
        Me._Frame1_TabPage2.Controls.Add(Me.Picture1)
        Me._Frame1_TabPage2.Controls.Add(Me.Frame3)
        Me._Frame1_TabPage2.Controls.Add(Me.Frame4)
        Me._Frame1_TabPage2.Controls.Add(Me.FgQV)
        Me._Frame1_TabPage2.Controls.Add(Me.SSPanel6)
        Me._Frame1_TabPage2.Controls.Add(Me.SSPanel7)
        Me._Frame1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me._Frame1_TabPage2.Name = Translation.GetString(35470)
        Me._Frame1_TabPage2.Padding = New System.Windows.Forms.Padding(5)
        Me._Frame1_TabPage2.Size = New System.Drawing.Size(286, 485)
        Me._Frame1_TabPage2.TabIndex = 2
        Me._Frame1_TabPage2.Tag = Translation.GetString(35489)
        Me._Frame1_TabPage2.Text = Translation.GetString(35498)
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Command1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(41, 496)
        Me.Command1.Name = Translation.GetString(35560)
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(220, 23)
        Me.Command1.TabIndex = 93
        Me.Command1.Tag = Translation.GetString(35448)
        Me.Command1.Text = Translation.GetString(35233)
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.Controls.Add(Me.Text2)
        Me.Picture1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(8, 403)
        Me.Picture1.Name = Translation.GetString(35072)
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(253, 87)
        Me.Picture1.TabIndex = 89
        Me.Picture1.TabStop = True
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text2.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(0, 0)
        Me.Text2.MaxLength = 0
        Me.Text2.Multiline = True
        Me.Text2.Name = Translation.GetString(35133)
        Me.Text2.ReadOnly = True
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(253, 87)
        Me.Text2.TabIndex = 90
        Me.Text2.Tag = Translation.GetString(34962)
        Me.Text2.Text = resources.GetString(Translation.GetString(35005))
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.TxtQmaxC)
        Me.Frame3.Controls.Add(Me.Label13)
        Me.Frame3.Controls.Add(Me.Label15)
        Me.Frame3.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 25)
        Me.Frame3.Name = Translation.GetString(35049)
        Me.Frame3.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(253, 60)
        Me.Frame3.TabIndex = 84
        Me.Frame3.TabStop = False
        Me.Frame3.Tag = Translation.GetString(34850)
        Me.Frame3.Text = Translation.GetString(34870)
        '
        'TxtQmaxC
        '
        Me.TxtQmaxC.AcceptsReturn = True
        Me.TxtQmaxC.BackColor = System.Drawing.SystemColors.Window
        Me.TxtQmaxC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtQmaxC.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.TxtQmaxC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtQmaxC.Location = New System.Drawing.Point(102, 23)
        Me.TxtQmaxC.MaxLength = 0
        Me.TxtQmaxC.Name = Translation.GetString(47041)
        Me.TxtQmaxC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtQmaxC.Size = New System.Drawing.Size(52, 22)
        Me.TxtQmaxC.TabIndex = 85
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 26)
        Me.Label13.Name = Translation.GetString(46857)
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 87
        Me.Label13.Tag = Translation.GetString(45436)
        Me.Label13.Text = Translation.GetString(45277)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(160, 26)
        Me.Label15.Name = Translation.GetString(45303)
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(29, 13)
        Me.Label15.TabIndex = 86
        Me.Label15.Text = Translation.GetString(45099)
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.B_WarningLeggePioggia)
        Me.Frame4.Controls.Add(Me.B_WarningVerificheIdrauliche)
        Me.Frame4.Controls.Add(Me.FgQ)
        Me.Frame4.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 91)
        Me.Frame4.Name = Translation.GetString(48936)
        Me.Frame4.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(253, 166)
        Me.Frame4.TabIndex = 82
        Me.Frame4.TabStop = False
        Me.Frame4.Tag = Translation.GetString(48778)
        Me.Frame4.Text = Translation.GetString(42470)
        '
        'B_WarningLeggePioggia
        '
        Me.B_WarningLeggePioggia.BackColor = System.Drawing.Color.Transparent
        Me.B_WarningLeggePioggia.FlatAppearance.BorderSize = 0
        Me.B_WarningLeggePioggia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_WarningLeggePioggia.Image = CType(resources.GetObject(Translation.GetString(42302)), System.Drawing.Image)
        Me.B_WarningLeggePioggia.Location = New System.Drawing.Point(204, 0)
        Me.B_WarningLeggePioggia.Name = Translation.GetString(42348)
        Me.B_WarningLeggePioggia.Size = New System.Drawing.Size(26, 23)
        Me.B_WarningLeggePioggia.TabIndex = 85
        Me.B_WarningLeggePioggia.UseVisualStyleBackColor = False
        '
        'B_WarningVerificheIdrauliche
        '
        Me.B_WarningVerificheIdrauliche.BackColor = System.Drawing.Color.Transparent
        Me.B_WarningVerificheIdrauliche.FlatAppearance.BorderSize = 0
        Me.B_WarningVerificheIdrauliche.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_WarningVerificheIdrauliche.Image = CType(resources.GetObject(Translation.GetString(42146)), System.Drawing.Image)
        Me.B_WarningVerificheIdrauliche.Location = New System.Drawing.Point(227, 0)
        Me.B_WarningVerificheIdrauliche.Name = Translation.GetString(42209)
        Me.B_WarningVerificheIdrauliche.Size = New System.Drawing.Size(26, 23)
        Me.B_WarningVerificheIdrauliche.TabIndex = 84
        Me.B_WarningVerificheIdrauliche.UseVisualStyleBackColor = False
        '
        'FgQ
        '
        Me.FgQ.BackColor = System.Drawing.Color.White
        Me.FgQ.ColumnInfo = Translation.GetString(64474)
        Me.FgQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.FgQ.Location = New System.Drawing.Point(10, 20)
        Me.FgQ.Name = Translation.GetString(42036)
        Me.FgQ.Rows.DefaultSize = 21
        Me.FgQ.Size = New System.Drawing.Size(235, 138)
        Me.FgQ.StyleInfo = resources.GetString(Translation.GetString(41231))
        Me.FgQ.TabIndex = 83
        Me.C1ThemeController1.SetTheme(Me.FgQ, Translation.GetString(61402))
        Me.FgQ.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'FgQV
        '
        Me.FgQV.BackColor = System.Drawing.Color.White
        Me.FgQV.ColumnInfo = Translation.GetString(64474)
        Me.FgQV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.FgQV.Location = New System.Drawing.Point(8, 282)
        Me.FgQV.Name = Translation.GetString(41283)
        Me.FgQV.Rows.DefaultSize = 21
        Me.FgQV.Size = New System.Drawing.Size(253, 115)
        Me.FgQV.StyleInfo = resources.GetString(Translation.GetString(41209))
        Me.FgQV.TabIndex = 91
        Me.C1ThemeController1.SetTheme(Me.FgQV, Translation.GetString(61402))
        Me.FgQV.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'SSPanel6
        '
        Me.SSPanel6.BackColor = System.Drawing.Color.LightGray
        Me.SSPanel6.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.SSPanel6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SSPanel6.Location = New System.Drawing.Point(8, 260)
        Me.SSPanel6.Name = Translation.GetString(44991)
        Me.SSPanel6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SSPanel6.Size = New System.Drawing.Size(253, 17)
        Me.SSPanel6.TabIndex = 92
        Me.SSPanel6.Tag = Translation.GetString(44596)
        Me.SSPanel6.Text = Translation.GetString(43929)
        '
        'SSPanel7
        '
        Me.SSPanel7.BackColor = System.Drawing.Color.LightGray
        Me.SSPanel7.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.SSPanel7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SSPanel7.Location = New System.Drawing.Point(8, 5)
        Me.SSPanel7.Name = Translation.GetString(44000)
        Me.SSPanel7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SSPanel7.Size = New System.Drawing.Size(253, 17)
        Me.SSPanel7.TabIndex = 88
        Me.SSPanel7.Tag = Translation.GetString(44027)
        Me.SSPanel7.Text = Translation.GetString(43809)
        '
        '_Frame1_TabPage3
        '
        Me._Frame1_TabPage3.AutoScroll = True
        Me._Frame1_TabPage3.Controls.Add(Me.Frame11)
        Me._Frame1_TabPage3.Controls.Add(Me.Frame2)
        Me._Frame1_TabPage3.Controls.Add(Me.Frame8)
        Me._Frame1_TabPage3.Controls.Add(Me.Frame5)
        Me._Frame1_TabPage3.Controls.Add(Me.SSPanel5)
        Me._Frame1_TabPage3.Controls.Add(Me.Label17)
        Me._Frame1_TabPage3.Controls.Add(Me.Image1)
        Me._Frame1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me._Frame1_TabPage3.Name = Translation.GetString(43880)
        Me._Frame1_TabPage3.Padding = New System.Windows.Forms.Padding(5)
        Me._Frame1_TabPage3.Size = New System.Drawing.Size(286, 485)
        Me._Frame1_TabPage3.TabIndex = 3
        Me._Frame1_TabPage3.Tag = Translation.GetString(43652)
        Me._Frame1_TabPage3.Text = Translation.GetString(43696)
        '
        'Frame11
        '
        Me.Frame11.BackColor = System.Drawing.SystemColors.Control
        Me.Frame11.Controls.Add(Me.TxtQe)
        Me.Frame11.Controls.Add(Me.Check1)
        Me.Frame11.Controls.Add(Me.Label22)
        Me.Frame11.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Frame11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame11.Location = New System.Drawing.Point(8, 325)
        Me.Frame11.Name = Translation.GetString(43750)
        Me.Frame11.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame11.Size = New System.Drawing.Size(253, 52)
        Me.Frame11.TabIndex = 121
        Me.Frame11.TabStop = False
        '
        'TxtQe
        '
        Me.TxtQe.AcceptsReturn = True
        Me.TxtQe.BackColor = System.Drawing.SystemColors.Info
        Me.TxtQe.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtQe.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.TxtQe.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtQe.Location = New System.Drawing.Point(193, 18)
        Me.TxtQe.MaxLength = 0
        Me.TxtQe.Name = Translation.GetString(43758)
        Me.TxtQe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtQe.Size = New System.Drawing.Size(52, 22)
        Me.TxtQe.TabIndex = 123
        Me.TxtQe.Text = Translation.GetString(43764)
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Check1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(8, 20)
        Me.Check1.Name = Translation.GetString(43770)
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(111, 18)
        Me.Check1.TabIndex = 122
        Me.Check1.Tag = Translation.GetString(43532)
        Me.Check1.Text = Translation.GetString(43566)
        Me.Check1.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(139, 21)
        Me.Label22.Name = Translation.GetString(43584)
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(46, 13)
        Me.Label22.TabIndex = 124
        Me.Label22.Text = Translation.GetString(43598)
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.PushButtonRicalcola)
        Me.Frame2.Controls.Add(Me.SSCommand1)
        Me.Frame2.Controls.Add(Me.TxtDescrizioneAlveo)
        Me.Frame2.Controls.Add(Me._TxtV1_3)
        Me.Frame2.Controls.Add(Me._TxtV1_2)
        Me.Frame2.Controls.Add(Me._TxtV1_0)
        Me.Frame2.Controls.Add(Me._TxtV1_1)
        Me.Frame2.Controls.Add(Me._TxtV1_4)
        Me.Frame2.Controls.Add(Me._TxtV1_5)
        Me.Frame2.Controls.Add(Me._TxtV1_6)
        Me.Frame2.Controls.Add(Me._TxtV1_7)
        Me.Frame2.Controls.Add(Me.Label16)
        Me.Frame2.Controls.Add(Me.Label14)
        Me.Frame2.Controls.Add(Me.Label12)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.Label18)
        Me.Frame2.Controls.Add(Me.Label19)
        Me.Frame2.Controls.Add(Me.Label20)
        Me.Frame2.Controls.Add(Me.Label24)
        Me.Frame2.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 25)
        Me.Frame2.Name = Translation.GetString(43613)
        Me.Frame2.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(253, 294)
        Me.Frame2.TabIndex = 100
        Me.Frame2.TabStop = False
        Me.Frame2.Tag = Translation.GetString(43629)
        Me.Frame2.Text = Translation.GetString(43394)
        '
        'PushButtonRicalcola
        '
        Me.PushButtonRicalcola.BackColor = System.Drawing.SystemColors.Control
        Me.PushButtonRicalcola.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PushButtonRicalcola.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.PushButtonRicalcola.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PushButtonRicalcola.Location = New System.Drawing.Point(154, 258)
        Me.PushButtonRicalcola.Name = Translation.GetString(43427)
        Me.PushButtonRicalcola.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PushButtonRicalcola.Size = New System.Drawing.Size(33, 23)
        Me.PushButtonRicalcola.TabIndex = 111
        Me.PushButtonRicalcola.Text = Translation.GetString(43463)
        Me.PushButtonRicalcola.UseVisualStyleBackColor = False
        '
        'SSCommand1
        '
        Me.SSCommand1.BackColor = System.Drawing.SystemColors.Control
        Me.SSCommand1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SSCommand1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.SSCommand1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SSCommand1.Location = New System.Drawing.Point(154, 64)
        Me.SSCommand1.Name = Translation.GetString(43519)
        Me.SSCommand1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SSCommand1.Size = New System.Drawing.Size(33, 23)
        Me.SSCommand1.TabIndex = 110
        Me.SSCommand1.Text = Translation.GetString(43463)
        Me.SSCommand1.UseVisualStyleBackColor = False
        '
        'TxtDescrizioneAlveo
        '
        Me.TxtDescrizioneAlveo.AcceptsReturn = True
        Me.TxtDescrizioneAlveo.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDescrizioneAlveo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDescrizioneAlveo.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.TxtDescrizioneAlveo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDescrizioneAlveo.Location = New System.Drawing.Point(8, 36)
        Me.TxtDescrizioneAlveo.MaxLength = 0
        Me.TxtDescrizioneAlveo.Name = Translation.GetString(43349)
        Me.TxtDescrizioneAlveo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDescrizioneAlveo.Size = New System.Drawing.Size(237, 22)
        Me.TxtDescrizioneAlveo.TabIndex = 109
        '
        '_TxtV1_3
        '
        Me._TxtV1_3.AcceptsReturn = True
        Me._TxtV1_3.BackColor = System.Drawing.SystemColors.Info
        Me._TxtV1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtV1_3.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtV1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtV1_3.Location = New System.Drawing.Point(193, 176)
        Me._TxtV1_3.MaxLength = 0
        Me._TxtV1_3.Name = Translation.GetString(43184)
        Me._TxtV1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtV1_3.Size = New System.Drawing.Size(52, 22)
        Me._TxtV1_3.TabIndex = 108
        '
        '_TxtV1_2
        '
        Me._TxtV1_2.AcceptsReturn = True
        Me._TxtV1_2.BackColor = System.Drawing.SystemColors.Info
        Me._TxtV1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtV1_2.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtV1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtV1_2.Location = New System.Drawing.Point(193, 148)
        Me._TxtV1_2.MaxLength = 0
        Me._TxtV1_2.Name = Translation.GetString(43242)
        Me._TxtV1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtV1_2.Size = New System.Drawing.Size(52, 22)
        Me._TxtV1_2.TabIndex = 107
        '
        '_TxtV1_0
        '
        Me._TxtV1_0.AcceptsReturn = True
        Me._TxtV1_0.BackColor = System.Drawing.SystemColors.Window
        Me._TxtV1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtV1_0.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtV1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtV1_0.Location = New System.Drawing.Point(193, 64)
        Me._TxtV1_0.MaxLength = 0
        Me._TxtV1_0.Name = Translation.GetString(43059)
        Me._TxtV1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtV1_0.Size = New System.Drawing.Size(52, 22)
        Me._TxtV1_0.TabIndex = 106
        Me._TxtV1_0.Text = Translation.GetString(43130)
        '
        '_TxtV1_1
        '
        Me._TxtV1_1.AcceptsReturn = True
        Me._TxtV1_1.BackColor = System.Drawing.SystemColors.Window
        Me._TxtV1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtV1_1.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtV1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtV1_1.Location = New System.Drawing.Point(193, 120)
        Me._TxtV1_1.MaxLength = 0
        Me._TxtV1_1.Name = Translation.GetString(87971)
        Me._TxtV1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtV1_1.Size = New System.Drawing.Size(52, 22)
        Me._TxtV1_1.TabIndex = 105
        Me._TxtV1_1.Text = Translation.GetString(87828)
        Me._TxtV1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TxtV1_4
        '
        Me._TxtV1_4.AcceptsReturn = True
        Me._TxtV1_4.BackColor = System.Drawing.SystemColors.Info
        Me._TxtV1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtV1_4.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtV1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtV1_4.Location = New System.Drawing.Point(193, 204)
        Me._TxtV1_4.MaxLength = 0
        Me._TxtV1_4.Name = Translation.GetString(87699)
        Me._TxtV1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtV1_4.Size = New System.Drawing.Size(52, 22)
        Me._TxtV1_4.TabIndex = 104
        '
        '_TxtV1_5
        '
        Me._TxtV1_5.AcceptsReturn = True
        Me._TxtV1_5.BackColor = System.Drawing.SystemColors.Info
        Me._TxtV1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtV1_5.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtV1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtV1_5.Location = New System.Drawing.Point(193, 232)
        Me._TxtV1_5.MaxLength = 0
        Me._TxtV1_5.Name = Translation.GetString(87748)
        Me._TxtV1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtV1_5.Size = New System.Drawing.Size(52, 22)
        Me._TxtV1_5.TabIndex = 103
        '
        '_TxtV1_6
        '
        Me._TxtV1_6.AcceptsReturn = True
        Me._TxtV1_6.BackColor = System.Drawing.SystemColors.Info
        Me._TxtV1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtV1_6.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtV1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtV1_6.Location = New System.Drawing.Point(193, 260)
        Me._TxtV1_6.MaxLength = 0
        Me._TxtV1_6.Name = Translation.GetString(87060)
        Me._TxtV1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtV1_6.Size = New System.Drawing.Size(52, 22)
        Me._TxtV1_6.TabIndex = 102
        '
        '_TxtV1_7
        '
        Me._TxtV1_7.AcceptsReturn = True
        Me._TxtV1_7.BackColor = System.Drawing.SystemColors.Window
        Me._TxtV1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtV1_7.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me._TxtV1_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtV1_7.Location = New System.Drawing.Point(193, 92)
        Me._TxtV1_7.MaxLength = 0
        Me._TxtV1_7.Name = Translation.GetString(87099)
        Me._TxtV1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtV1_7.Size = New System.Drawing.Size(52, 22)
        Me._TxtV1_7.TabIndex = 101
        Me._TxtV1_7.Text = Translation.GetString(87126)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 20)
        Me.Label16.Name = Translation.GetString(86923)
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(99, 13)
        Me.Label16.TabIndex = 120
        Me.Label16.Tag = Translation.GetString(86938)
        Me.Label16.Text = Translation.GetString(86957)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 179)
        Me.Label14.Name = Translation.GetString(86679)
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(120, 13)
        Me.Label14.TabIndex = 119
        Me.Label14.Tag = Translation.GetString(86715)
        Me.Label14.Text = Translation.GetString(86460)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 151)
        Me.Label12.Name = Translation.GetString(86517)
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(108, 13)
        Me.Label12.TabIndex = 118
        Me.Label12.Tag = Translation.GetString(86306)
        Me.Label12.Text = Translation.GetString(86312)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 69)
        Me.Label10.Name = Translation.GetString(86374)
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(110, 13)
        Me.Label10.TabIndex = 117
        Me.Label10.Tag = Translation.GetString(86384)
        Me.Label10.Text = Translation.GetString(86210)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 123)
        Me.Label11.Name = Translation.GetString(86075)
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(90, 13)
        Me.Label11.TabIndex = 116
        Me.Label11.Tag = Translation.GetString(90036)
        Me.Label11.Text = Translation.GetString(90069)
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 207)
        Me.Label18.Name = Translation.GetString(89377)
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(123, 13)
        Me.Label18.TabIndex = 115
        Me.Label18.Tag = Translation.GetString(89223)
        Me.Label18.Text = Translation.GetString(89235)
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 235)
        Me.Label19.Name = Translation.GetString(89260)
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(94, 13)
        Me.Label19.TabIndex = 114
        Me.Label19.Tag = Translation.GetString(89268)
        Me.Label19.Text = Translation.GetString(89274)
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 263)
        Me.Label20.Name = Translation.GetString(89294)
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(107, 13)
        Me.Label20.TabIndex = 113
        Me.Label20.Tag = Translation.GetString(89339)
        Me.Label20.Text = Translation.GetString(89118)
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(8, 95)
        Me.Label24.Name = Translation.GetString(89187)
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(124, 13)
        Me.Label24.TabIndex = 112
        Me.Label24.Tag = Translation.GetString(83800)
        Me.Label24.Text = Translation.GetString(83596)
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.FgVer)
        Me.Frame8.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(8, 405)
        Me.Frame8.Name = Translation.GetString(83685)
        Me.Frame8.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(253, 158)
        Me.Frame8.TabIndex = 98
        Me.Frame8.TabStop = False
        Me.Frame8.Tag = Translation.GetString(83464)
        Me.Frame8.Text = Translation.GetString(83369)
        '
        'FgVer
        '
        Me.FgVer.BackColor = System.Drawing.Color.White
        Me.FgVer.ColumnInfo = Translation.GetString(64474)
        Me.FgVer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FgVer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.FgVer.Location = New System.Drawing.Point(5, 20)
        Me.FgVer.Name = Translation.GetString(83406)
        Me.FgVer.Rows.DefaultSize = 21
        Me.FgVer.Size = New System.Drawing.Size(243, 133)
        Me.FgVer.StyleInfo = resources.GetString(Translation.GetString(83412))
        Me.FgVer.TabIndex = 99
        Me.C1ThemeController1.SetTheme(Me.FgVer, Translation.GetString(61402))
        Me.FgVer.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.Command11)
        Me.Frame5.Controls.Add(Me.Command10)
        Me.Frame5.Controls.Add(Me.Command9)
        Me.Frame5.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 569)
        Me.Frame5.Name = Translation.GetString(83114)
        Me.Frame5.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(253, 51)
        Me.Frame5.TabIndex = 94
        Me.Frame5.TabStop = False
        '
        'SSPanel5
        '
        Me.SSPanel5.BackColor = System.Drawing.Color.LightGray
        Me.SSPanel5.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.SSPanel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SSPanel5.Location = New System.Drawing.Point(8, 5)
        Me.SSPanel5.Name = Translation.GetString(82701)
        Me.SSPanel5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SSPanel5.Size = New System.Drawing.Size(253, 17)
        Me.SSPanel5.TabIndex = 126
        Me.SSPanel5.Tag = Translation.GetString(82806)
        Me.SSPanel5.Text = Translation.GetString(82671)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(37, 383)
        Me.Label17.Name = Translation.GetString(82409)
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(113, 13)
        Me.Label17.TabIndex = 125
        Me.Label17.Tag = Translation.GetString(82066)
        Me.Label17.Text = Translation.GetString(82046)
        Me.Label17.Visible = False
        '
        'Image1
        '
        Me.Image1.Image = CType(resources.GetObject(Translation.GetString(85998)), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(8, 383)
        Me.Image1.Name = Translation.GetString(85827)
        Me.Image1.Size = New System.Drawing.Size(16, 16)
        Me.Image1.TabIndex = 127
        Me.Image1.TabStop = False
        Me.Image1.Visible = False
        '
        'Text4
        '
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.SystemColors.Window
        Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text4.Font = New System.Drawing.Font(Translation.GetString(85879), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text4.Location = New System.Drawing.Point(1102, 524)
        Me.Text4.MaxLength = 0
        Me.Text4.Name = Translation.GetString(85632)
        Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text4.Size = New System.Drawing.Size(45, 20)
        Me.Text4.TabIndex = 6
        Me.Text4.Text = Translation.GetString(85702)
        Me.Text4.Visible = False
        '
        'CommonDialog1Open
        '
        '
        'CommonDialog1Save
        '
        '
        'CommonDialog1Color
        '
        '
        'StatusBar1
        '
        Me.StatusBar1.Font = New System.Drawing.Font(Translation.GetString(85714), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusBar1_Panel1, Me._StatusBar1_Panel2, Me._StatusBar1_Panel3, Me._StatusBar1_Panel4})
        Me.StatusBar1.Location = New System.Drawing.Point(0, 573)
        Me.StatusBar1.Name = Translation.GetString(85520)
        Me.StatusBar1.Size = New System.Drawing.Size(1210, 22)
        Me.StatusBar1.TabIndex = 1
        '
        '_StatusBar1_Panel1
        '
        Me._StatusBar1_Panel1.AutoSize = False
        Me._StatusBar1_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel1.Name = Translation.GetString(85552)
        Me._StatusBar1_Panel1.Size = New System.Drawing.Size(96, 22)
        Me._StatusBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_StatusBar1_Panel2
        '
        Me._StatusBar1_Panel2.AutoSize = False
        Me._StatusBar1_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel2.Name = Translation.GetString(85584)
        Me._StatusBar1_Panel2.Size = New System.Drawing.Size(96, 22)
        Me._StatusBar1_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_StatusBar1_Panel3
        '
        Me._StatusBar1_Panel3.AutoSize = False
        Me._StatusBar1_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel3.Name = Translation.GetString(85622)
        Me._StatusBar1_Panel3.Size = New System.Drawing.Size(96, 22)
        Me._StatusBar1_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_StatusBar1_Panel4
        '
        Me._StatusBar1_Panel4.AutoSize = False
        Me._StatusBar1_Panel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel4.Name = Translation.GetString(85415)
        Me._StatusBar1_Panel4.Size = New System.Drawing.Size(121, 22)
        Me._StatusBar1_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Canvas
        '
        Me.Canvas.AllowMouseFunct = True
        Me.Canvas.AngleDistance = Translation.GetString(85450)
        Me.Canvas.BackColor = System.Drawing.SystemColors.Window
        Me.Canvas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Canvas.Cursor = System.Windows.Forms.Cursors.Cross
        Me.Canvas.DrawColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Canvas.DrawSmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.Canvas.DrawStyle = 0
        Me.Canvas.Font = New System.Drawing.Font(Translation.GetString(85879), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Canvas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Canvas.GuideLines = False
        Me.Canvas.License = ""
        Me.Canvas.Location = New System.Drawing.Point(4, 3)
        Me.Canvas.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Canvas.Name = Translation.GetString(84899)
        Me.Canvas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Canvas.Size = New System.Drawing.Size(183, 154)
        Me.Canvas.TabIndex = 0
        Me.Canvas.Trial = False
        Me.Canvas.ZoomRWindow = False
        '
        'MSChart1
        '
        Me.MSChart1.Location = New System.Drawing.Point(1084, 40)
        Me.MSChart1.Name = Translation.GetString(84928)
        Me.MSChart1.Size = New System.Drawing.Size(114, 134)
        Me.MSChart1.TabIndex = 7
        '
        'SSTabScabrezza
        '
        Me.SSTabScabrezza.Controls.Add(Me._SSTabScabrezza_TabPage0)
        Me.SSTabScabrezza.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!)
        Me.SSTabScabrezza.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTabScabrezza.Location = New System.Drawing.Point(776, 97)
        Me.SSTabScabrezza.Name = Translation.GetString(84937)
        Me.SSTabScabrezza.SelectedIndex = 0
        Me.SSTabScabrezza.Size = New System.Drawing.Size(306, 238)
        Me.SSTabScabrezza.TabIndex = 2
        Me.SSTabScabrezza.Tag = Translation.GetString(84766)
        '
        '_SSTabScabrezza_TabPage0
        '
        Me._SSTabScabrezza_TabPage0.Controls.Add(Me.TableLayoutPanel2)
        Me._SSTabScabrezza_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTabScabrezza_TabPage0.Name = Translation.GetString(84803)
        Me._SSTabScabrezza_TabPage0.Size = New System.Drawing.Size(298, 212)
        Me._SSTabScabrezza_TabPage0.TabIndex = 0
        Me._SSTabScabrezza_TabPage0.Text = Translation.GetString(84614)
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Fg2_Strickler, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Command2, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = Translation.GetString(84684)
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(298, 212)
        Me.TableLayoutPanel2.TabIndex = 6
        '
        'Fg2_Strickler
        '
        Me.Fg2_Strickler.BackColor = System.Drawing.Color.White
        Me.Fg2_Strickler.ColumnInfo = Translation.GetString(84705)
        Me.Fg2_Strickler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Fg2_Strickler.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Fg2_Strickler.Location = New System.Drawing.Point(3, 3)
        Me.Fg2_Strickler.Name = Translation.GetString(84507)
        Me.Fg2_Strickler.Rows.Count = 100
        Me.Fg2_Strickler.Rows.DefaultSize = 21
        Me.Fg2_Strickler.Size = New System.Drawing.Size(292, 177)
        Me.Fg2_Strickler.StyleInfo = resources.GetString(Translation.GetString(84524))
        Me.Fg2_Strickler.TabIndex = 3
        Me.C1ThemeController1.SetTheme(Me.Fg2_Strickler, Translation.GetString(61402))
        Me.Fg2_Strickler.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'Command2
        '
        Me.Command2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Command2.Font = New System.Drawing.Font(Translation.GetString(30648), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(195, 186)
        Me.Command2.Name = Translation.GetString(84571)
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(100, 23)
        Me.Command2.TabIndex = 5
        Me.Command2.Tag = Translation.GetString(84587)
        Me.Command2.Text = Translation.GetString(30211)
        Me.Command2.UseVisualStyleBackColor = False
        '
        '_Imgcursor_13
        '
        Me._Imgcursor_13.Location = New System.Drawing.Point(1153, 512)
        Me._Imgcursor_13.Name = Translation.GetString(84356)
        Me._Imgcursor_13.Size = New System.Drawing.Size(32, 32)
        Me._Imgcursor_13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._Imgcursor_13.TabIndex = 9
        Me._Imgcursor_13.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Canvas, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Frame1, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel1.Name = Translation.GetString(84393)
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(562, 519)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'C1ThemeController1
        '
        '
        'Form_SezioniChiusura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1210, 595)
        Me.Controls.Add(Me.MSChart1)
        Me.Controls.Add(Me.SSTabScabrezza)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me._Imgcursor_13)
        Me.Font = New System.Drawing.Font(Translation.GetString(85714), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(Translation.GetString(84228)), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, -111)
        Me.Name = Translation.GetString(84267)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = Translation.GetString(84324)
        Me.Text = Translation.GetString(84344)
        Me.mnugriglia.ResumeLayout(False)
        Me.mnuportateV.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me._Frame1_TabPage0.ResumeLayout(False)
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        Me._FrameT_2.ResumeLayout(False)
        Me._FrameT_2.PerformLayout()
        Me._FrameT_1.ResumeLayout(False)
        Me._FrameT_1.PerformLayout()
        Me._FrameT_3.ResumeLayout(False)
        Me._FrameT_3.PerformLayout()
        Me._FrameT_4.ResumeLayout(False)
        Me._FrameT_4.PerformLayout()
        Me._Frame1_TabPage1.ResumeLayout(False)
        Me._Frame1_TabPage1.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        CType(Me.Fg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Frame1_TabPage2.ResumeLayout(False)
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        CType(Me.FgQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FgQV, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Frame1_TabPage3.ResumeLayout(False)
        Me._Frame1_TabPage3.PerformLayout()
        Me.Frame11.ResumeLayout(False)
        Me.Frame11.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        CType(Me.FgVer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame5.ResumeLayout(False)
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusBar1.ResumeLayout(False)
        Me.StatusBar1.PerformLayout()
        CType(Me.MSChart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTabScabrezza.ResumeLayout(False)
        Me._SSTabScabrezza_TabPage0.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.Fg2_Strickler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Imgcursor_13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
