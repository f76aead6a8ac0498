Partial Class Form_BilancioAnnuale
    Inherits System.Windows.Forms.Form

#Region "Codice generato da Progettazione Windows Form "
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_BilancioAnnuale))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._LblEtr_0 = New System.Windows.Forms.Label()
        Me.Picture2 = New System.Windows.Forms.Panel()
        Me.Txtinfo = New System.Windows.Forms.TextBox()
        Me.ImgInfo = New System.Windows.Forms.PictureBox()
        Me._Commandg_0 = New System.Windows.Forms.Button()
        Me._Commandg_1 = New System.Windows.Forms.Button()
        Me.TexBTE = New System.Windows.Forms.TextBox()
        Me.TexBT = New System.Windows.Forms.TextBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me._Option1_0 = New System.Windows.Forms.RadioButton()
        Me._Option1_1 = New System.Windows.Forms.RadioButton()
        Me._Text1_1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.Panel()
        Me._Text1_6 = New System.Windows.Forms.TextBox()
        Me._Text1_4 = New System.Windows.Forms.TextBox()
        Me._Text1_0 = New System.Windows.Forms.TextBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me._LblD_15 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._LblD_13 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._LblD_12 = New System.Windows.Forms.Label()
        Me._LblD_9 = New System.Windows.Forms.Label()
        Me.SSPanel2 = New System.Windows.Forms.Panel()
        Me.L_2 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.Panel()
        Me._Texta_2 = New System.Windows.Forms.TextBox()
        Me._Texta_0 = New System.Windows.Forms.TextBox()
        Me._Texta_1 = New System.Windows.Forms.TextBox()
        Me._Texta_3 = New System.Windows.Forms.TextBox()
        Me._Texta_4 = New System.Windows.Forms.TextBox()
        Me._TextaE_0 = New System.Windows.Forms.TextBox()
        Me._TextaE_1 = New System.Windows.Forms.TextBox()
        Me._TextaE_2 = New System.Windows.Forms.TextBox()
        Me._TextaE_3 = New System.Windows.Forms.TextBox()
        Me._TextaE_4 = New System.Windows.Forms.TextBox()
        Me._TextaE_5 = New System.Windows.Forms.TextBox()
        Me._Texta_5 = New System.Windows.Forms.TextBox()
        Me.SSPanel1 = New System.Windows.Forms.Panel()
        Me.L_1 = New System.Windows.Forms.Label()
        Me._LblAfl_1 = New System.Windows.Forms.Label()
        Me._LblAfl_10 = New System.Windows.Forms.Label()
        Me._LblAfl_3 = New System.Windows.Forms.Label()
        Me._LblAfl_4 = New System.Windows.Forms.Label()
        Me._LblAfl_5 = New System.Windows.Forms.Label()
        Me._LblAfl_6 = New System.Windows.Forms.Label()
        Me._Lbla_0 = New System.Windows.Forms.Label()
        Me._Lbla_1 = New System.Windows.Forms.Label()
        Me._Lbla_2 = New System.Windows.Forms.Label()
        Me._Lbla_3 = New System.Windows.Forms.Label()
        Me._Lbla_4 = New System.Windows.Forms.Label()
        Me._Lbla_5 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.Panel()
        Me._TextD_0 = New System.Windows.Forms.TextBox()
        Me._TextDE_0 = New System.Windows.Forms.TextBox()
        Me._TextDE_5 = New System.Windows.Forms.TextBox()
        Me._TextDE_4 = New System.Windows.Forms.TextBox()
        Me._TextDE_3 = New System.Windows.Forms.TextBox()
        Me._TextDE_2 = New System.Windows.Forms.TextBox()
        Me._TextDE_1 = New System.Windows.Forms.TextBox()
        Me._TextD_5 = New System.Windows.Forms.TextBox()
        Me._TextD_4 = New System.Windows.Forms.TextBox()
        Me._TextD_2 = New System.Windows.Forms.TextBox()
        Me._TextD_1 = New System.Windows.Forms.TextBox()
        Me._TextD_3 = New System.Windows.Forms.TextBox()
        Me._TextDE_6 = New System.Windows.Forms.TextBox()
        Me._TextD_6 = New System.Windows.Forms.TextBox()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.SSPanel3 = New System.Windows.Forms.Panel()
        Me.L_3 = New System.Windows.Forms.Label()
        Me._TextD_7 = New System.Windows.Forms.TextBox()
        Me._TextDE_7 = New System.Windows.Forms.TextBox()
        Me._LblD_0 = New System.Windows.Forms.Label()
        Me._LblDef_0 = New System.Windows.Forms.Label()
        Me._LblDef_21 = New System.Windows.Forms.Label()
        Me._LblDef_2 = New System.Windows.Forms.Label()
        Me._LblDef_1 = New System.Windows.Forms.Label()
        Me._LblDef_12 = New System.Windows.Forms.Label()
        Me._LblDef_3 = New System.Windows.Forms.Label()
        Me._LblDef_4 = New System.Windows.Forms.Label()
        Me._LblD_1 = New System.Windows.Forms.Label()
        Me._LblD_2 = New System.Windows.Forms.Label()
        Me._LblD_3 = New System.Windows.Forms.Label()
        Me._LblD_4 = New System.Windows.Forms.Label()
        Me._LblD_5 = New System.Windows.Forms.Label()
        Me._LblD_6 = New System.Windows.Forms.Label()
        Me._LblD_7 = New System.Windows.Forms.Label()
        Me._LblDef_6 = New System.Windows.Forms.Label()
        Me.Tx = New TXTextControl.TextControl()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Picture2.SuspendLayout()
        CType(Me.ImgInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame4.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SSPanel2.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SSPanel1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSPanel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_LblEtr_0
        '
        Me._LblEtr_0.AutoSize = True
        Me._LblEtr_0.BackColor = System.Drawing.SystemColors.Control
        Me._LblEtr_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblEtr_0.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblEtr_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblEtr_0.Location = New System.Drawing.Point(219, 22)
        Me._LblEtr_0.Name = "_LblEtr_0"
        Me._LblEtr_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblEtr_0.Size = New System.Drawing.Size(26, 13)
        Me._LblEtr_0.TabIndex = 84
        Me._LblEtr_0.Tag = "4"
        Me._LblEtr_0.Text = "data"
        Me.ToolTip1.SetToolTip(Me._LblEtr_0, "Input Date format dd/mm/yyyy ")
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Window
        Me.Picture2.Controls.Add(Me.Txtinfo)
        Me.Picture2.Controls.Add(Me.ImgInfo)
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Font = New System.Drawing.Font(aq.gk(20867), 8.0!, CType(0, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Location = New System.Drawing.Point(441, 300)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(424, 73)
        Me.Picture2.TabIndex = 88
        Me.Picture2.TabStop = True
        '
        'Txtinfo
        '
        Me.Txtinfo.AcceptsReturn = True
        Me.Txtinfo.BackColor = System.Drawing.SystemColors.Window
        Me.Txtinfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txtinfo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txtinfo.Enabled = False
        Me.Txtinfo.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me.Txtinfo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txtinfo.Location = New System.Drawing.Point(57, 12)
        Me.Txtinfo.MaxLength = 0
        Me.Txtinfo.Multiline = True
        Me.Txtinfo.Name = "Txtinfo"
        Me.Txtinfo.ReadOnly = True
        Me.Txtinfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txtinfo.Size = New System.Drawing.Size(353, 49)
        Me.Txtinfo.TabIndex = 89
        '
        'ImgInfo
        '
        Me.ImgInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgInfo.Image = CType(resources.GetObject("ImgInfo.Image"), System.Drawing.Image)
        Me.ImgInfo.Location = New System.Drawing.Point(16, 14)
        Me.ImgInfo.Name = "ImgInfo"
        Me.ImgInfo.Size = New System.Drawing.Size(32, 32)
        Me.ImgInfo.TabIndex = 90
        Me.ImgInfo.TabStop = False
        '
        '_Commandg_0
        '
        Me._Commandg_0.BackColor = System.Drawing.SystemColors.Control
        Me._Commandg_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Commandg_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._Commandg_0.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Commandg_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Commandg_0.Location = New System.Drawing.Point(765, 468)
        Me._Commandg_0.Name = "_Commandg_0"
        Me._Commandg_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Commandg_0.Size = New System.Drawing.Size(100, 23)
        Me._Commandg_0.TabIndex = 87
        Me._Commandg_0.Tag = "4;Bfx"
        Me._Commandg_0.Text = "Graf&ici"
        Me._Commandg_0.UseVisualStyleBackColor = False
        '
        '_Commandg_1
        '
        Me._Commandg_1.BackColor = System.Drawing.SystemColors.Control
        Me._Commandg_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Commandg_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._Commandg_1.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Commandg_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Commandg_1.Location = New System.Drawing.Point(659, 468)
        Me._Commandg_1.Name = "_Commandg_1"
        Me._Commandg_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Commandg_1.Size = New System.Drawing.Size(100, 23)
        Me._Commandg_1.TabIndex = 86
        Me._Commandg_1.Tag = "12;Bft"
        Me._Commandg_1.Text = "Ta&bella"
        Me._Commandg_1.UseVisualStyleBackColor = False
        '
        'TexBTE
        '
        Me.TexBTE.AcceptsReturn = True
        Me.TexBTE.BackColor = System.Drawing.SystemColors.Window
        Me.TexBTE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TexBTE.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me.TexBTE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TexBTE.Location = New System.Drawing.Point(743, 272)
        Me.TexBTE.MaxLength = 0
        Me.TexBTE.Name = "TexBTE"
        Me.TexBTE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TexBTE.Size = New System.Drawing.Size(75, 22)
        Me.TexBTE.TabIndex = 29
        Me.TexBTE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TexBT
        '
        Me.TexBT.AcceptsReturn = True
        Me.TexBT.BackColor = System.Drawing.SystemColors.Window
        Me.TexBT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TexBT.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me.TexBT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TexBT.Location = New System.Drawing.Point(662, 272)
        Me.TexBT.MaxLength = 0
        Me.TexBT.Name = "TexBT"
        Me.TexBT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TexBT.Size = New System.Drawing.Size(75, 22)
        Me.TexBT.TabIndex = 28
        Me.TexBT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Picture1)
        Me.Frame4.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 156)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(428, 92)
        Me.Frame4.TabIndex = 74
        Me.Frame4.TabStop = False
        Me.Frame4.Tag = "3;ZF"
        Me.Frame4.Text = "Tipo file "
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.Controls.Add(Me._Option1_0)
        Me.Picture1.Controls.Add(Me._Option1_1)
        Me.Picture1.Controls.Add(Me._Text1_1)
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Controls.Add(Me._LblEtr_0)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font(aq.gk(20867), 8.0!, CType(0, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(8, 23)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(412, 56)
        Me.Picture1.TabIndex = 80
        Me.Picture1.TabStop = True
        '
        '_Option1_0
        '
        Me._Option1_0.AutoSize = True
        Me._Option1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._Option1_0.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Option1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option1_0.Location = New System.Drawing.Point(9, 8)
        Me._Option1_0.Name = "_Option1_0"
        Me._Option1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_0.Size = New System.Drawing.Size(171, 18)
        Me._Option1_0.TabIndex = 83
        Me._Option1_0.TabStop = True
        Me._Option1_0.Tag = "3;Aft"
        Me._Option1_0.Text = "File nuovo "
        Me._Option1_0.UseVisualStyleBackColor = False
        '
        '_Option1_1
        '
        Me._Option1_1.AutoSize = True
        Me._Option1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._Option1_1.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Option1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option1_1.Location = New System.Drawing.Point(9, 29)
        Me._Option1_1.Name = "_Option1_1"
        Me._Option1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_1.Size = New System.Drawing.Size(165, 18)
        Me._Option1_1.TabIndex = 82
        Me._Option1_1.TabStop = True
        Me._Option1_1.Tag = "3;Bft"
        Me._Option1_1.Text = "File esistente"
        Me._Option1_1.UseVisualStyleBackColor = False
        '
        '_Text1_1
        '
        Me._Text1_1.AcceptsReturn = True
        Me._Text1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_1.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_1.Location = New System.Drawing.Point(251, 18)
        Me._Text1_1.MaxLength = 0
        Me._Text1_1.Name = "_Text1_1"
        Me._Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_1.Size = New System.Drawing.Size(52, 22)
        Me._Text1_1.TabIndex = 81
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(309, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(25, 13)
        Me.Label1.TabIndex = 85
        Me.Label1.Text = "mm"
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Command2.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(8, 468)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(100, 23)
        Me.Command2.TabIndex = 71
        Me.Command2.Tag = "3;Dgp"
        Me.Command2.Text = "Guida"
        Me.Command2.UseVisualStyleBackColor = False
        Me.Command2.Visible = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._Text1_6)
        Me.Frame1.Controls.Add(Me._Text1_4)
        Me.Frame1.Controls.Add(Me._Text1_0)
        Me.Frame1.Controls.Add(Me.Combo1)
        Me.Frame1.Controls.Add(Me._LblD_15)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me._LblD_13)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me._LblD_12)
        Me.Frame1.Controls.Add(Me._LblD_9)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.Font = New System.Drawing.Font(aq.gk(20867), 8.0!, CType(0, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(426, 142)
        Me.Frame1.TabIndex = 63
        Me.Frame1.Text = "Frame1"
        '
        '_Text1_6
        '
        Me._Text1_6.AcceptsReturn = True
        Me._Text1_6.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_6.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Text1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_6.Location = New System.Drawing.Point(257, 56)
        Me._Text1_6.MaxLength = 0
        Me._Text1_6.Name = "_Text1_6"
        Me._Text1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_6.Size = New System.Drawing.Size(52, 22)
        Me._Text1_6.TabIndex = 4
        '
        '_Text1_4
        '
        Me._Text1_4.AcceptsReturn = True
        Me._Text1_4.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_4.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Text1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_4.Location = New System.Drawing.Point(257, 108)
        Me._Text1_4.MaxLength = 0
        Me._Text1_4.Name = "_Text1_4"
        Me._Text1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_4.Size = New System.Drawing.Size(52, 22)
        Me._Text1_4.TabIndex = 6
        '
        '_Text1_0
        '
        Me._Text1_0.AcceptsReturn = True
        Me._Text1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_0.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Text1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_0.Location = New System.Drawing.Point(257, 82)
        Me._Text1_0.MaxLength = 0
        Me._Text1_0.Name = "_Text1_0"
        Me._Text1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_0.Size = New System.Drawing.Size(52, 22)
        Me._Text1_0.TabIndex = 5
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.Items.AddRange(New Object() {"Netto-Truth", "Lordo-Imposed"})
        Me.Combo1.Location = New System.Drawing.Point(257, 29)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(161, 21)
        Me.Combo1.TabIndex = 3
        '
        '_LblD_15
        '
        Me._LblD_15.AutoSize = True
        Me._LblD_15.BackColor = System.Drawing.SystemColors.Control
        Me._LblD_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblD_15.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblD_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblD_15.Location = New System.Drawing.Point(8, 59)
        Me._LblD_15.Name = "_LblD_15"
        Me._LblD_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblD_15.Size = New System.Drawing.Size(68, 13)
        Me._LblD_15.TabIndex = 70
        Me._LblD_15.Tag = "3;Efx"
        Me._LblD_15.Text = "Metodo Etr"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(315, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "ºC/m"
        '
        '_LblD_13
        '
        Me._LblD_13.AutoSize = True
        Me._LblD_13.BackColor = System.Drawing.SystemColors.Control
        Me._LblD_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblD_13.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblD_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblD_13.Location = New System.Drawing.Point(8, 111)
        Me._LblD_13.Name = "_LblD_13"
        Me._LblD_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblD_13.Size = New System.Drawing.Size(141, 13)
        Me._LblD_13.TabIndex = 68
        Me._LblD_13.Tag = "3;Pnt"
        Me._LblD_13.Text = "Frazione acque entranti Fe"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(315, 111)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(18, 13)
        Me.Label13.TabIndex = 67
        Me.Label13.Text = "%/m"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(315, 85)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(25, 13)
        Me.Label9.TabIndex = 66
        Me.Label9.Text = "mm"
        '
        '_LblD_12
        '
        Me._LblD_12.AutoSize = True
        Me._LblD_12.BackColor = System.Drawing.SystemColors.Control
        Me._LblD_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblD_12.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblD_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblD_12.Location = New System.Drawing.Point(8, 85)
        Me._LblD_12.Name = "_LblD_12"
        Me._LblD_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblD_12.Size = New System.Drawing.Size(123, 13)
        Me._LblD_12.TabIndex = 65
        Me._LblD_12.Tag = "3;Pxt"
        Me._LblD_12.Text = "Precipitazione Etr media"
        '
        '_LblD_9
        '
        Me._LblD_9.AutoSize = True
        Me._LblD_9.BackColor = System.Drawing.SystemColors.Control
        Me._LblD_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblD_9.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblD_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblD_9.Location = New System.Drawing.Point(8, 32)
        Me._LblD_9.Name = "_LblD_9"
        Me._LblD_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblD_9.Size = New System.Drawing.Size(102, 13)
        Me._LblD_9.TabIndex = 64
        Me._LblD_9.Tag = "3;Ewx"
        Me._LblD_9.Text = "domanda evaporativa"
        '
        'SSPanel2
        '
        Me.SSPanel2.BackColor = System.Drawing.Color.LightGray
        Me.SSPanel2.Controls.Add(Me.L_2)
        Me.SSPanel2.Location = New System.Drawing.Point(8, 8)
        Me.SSPanel2.Name = "SSPanel2"
        Me.SSPanel2.Size = New System.Drawing.Size(426, 23)
        Me.SSPanel2.TabIndex = 73
        '
        'L_2
        '
        Me.L_2.AutoSize = True
        Me.L_2.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me.L_2.Location = New System.Drawing.Point(8, 5)
        Me.L_2.Name = "L_2"
        Me.L_2.Size = New System.Drawing.Size(23, 13)
        Me.L_2.TabIndex = 1
        Me.L_2.Tag = "3;Dgt"
        Me.L_2.Text = "L_2"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.PictureBox1)
        Me.Frame2.Controls.Add(Me._Texta_2)
        Me.Frame2.Controls.Add(Me._Texta_0)
        Me.Frame2.Controls.Add(Me._Texta_1)
        Me.Frame2.Controls.Add(Me._Texta_3)
        Me.Frame2.Controls.Add(Me._Texta_4)
        Me.Frame2.Controls.Add(Me._TextaE_0)
        Me.Frame2.Controls.Add(Me._TextaE_1)
        Me.Frame2.Controls.Add(Me._TextaE_2)
        Me.Frame2.Controls.Add(Me._TextaE_3)
        Me.Frame2.Controls.Add(Me._TextaE_4)
        Me.Frame2.Controls.Add(Me._TextaE_5)
        Me.Frame2.Controls.Add(Me._Texta_5)
        Me.Frame2.Controls.Add(Me.SSPanel1)
        Me.Frame2.Controls.Add(Me._LblAfl_1)
        Me.Frame2.Controls.Add(Me._LblAfl_10)
        Me.Frame2.Controls.Add(Me._LblAfl_3)
        Me.Frame2.Controls.Add(Me._LblAfl_4)
        Me.Frame2.Controls.Add(Me._LblAfl_5)
        Me.Frame2.Controls.Add(Me._LblAfl_6)
        Me.Frame2.Controls.Add(Me._Lbla_0)
        Me.Frame2.Controls.Add(Me._Lbla_1)
        Me.Frame2.Controls.Add(Me._Lbla_2)
        Me.Frame2.Controls.Add(Me._Lbla_3)
        Me.Frame2.Controls.Add(Me._Lbla_4)
        Me.Frame2.Controls.Add(Me._Lbla_5)
        Me.Frame2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame2.Font = New System.Drawing.Font(aq.gk(20867), 8.0!, CType(0, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 254)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(426, 208)
        Me.Frame2.TabIndex = 43
        Me.Frame2.Text = "Dati afflusso-deflusso"
        '
        '_Texta_2
        '
        Me._Texta_2.AcceptsReturn = True
        Me._Texta_2.BackColor = System.Drawing.SystemColors.Window
        Me._Texta_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Texta_2.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Texta_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Texta_2.Location = New System.Drawing.Point(219, 91)
        Me._Texta_2.MaxLength = 0
        Me._Texta_2.Name = "_Texta_2"
        Me._Texta_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Texta_2.Size = New System.Drawing.Size(75, 22)
        Me._Texta_2.TabIndex = 9
        '
        '_Texta_0
        '
        Me._Texta_0.AcceptsReturn = True
        Me._Texta_0.BackColor = System.Drawing.SystemColors.Window
        Me._Texta_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Texta_0.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Texta_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Texta_0.Location = New System.Drawing.Point(219, 35)
        Me._Texta_0.MaxLength = 0
        Me._Texta_0.Name = "_Texta_0"
        Me._Texta_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Texta_0.Size = New System.Drawing.Size(75, 22)
        Me._Texta_0.TabIndex = 14
        '
        '_Texta_1
        '
        Me._Texta_1.AcceptsReturn = True
        Me._Texta_1.BackColor = System.Drawing.SystemColors.Window
        Me._Texta_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Texta_1.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Texta_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Texta_1.Location = New System.Drawing.Point(219, 63)
        Me._Texta_1.MaxLength = 0
        Me._Texta_1.Name = "_Texta_1"
        Me._Texta_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Texta_1.Size = New System.Drawing.Size(75, 22)
        Me._Texta_1.TabIndex = 8
        '
        '_Texta_3
        '
        Me._Texta_3.AcceptsReturn = True
        Me._Texta_3.BackColor = System.Drawing.SystemColors.Window
        Me._Texta_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Texta_3.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Texta_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Texta_3.Location = New System.Drawing.Point(219, 119)
        Me._Texta_3.MaxLength = 0
        Me._Texta_3.Name = "_Texta_3"
        Me._Texta_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Texta_3.Size = New System.Drawing.Size(75, 22)
        Me._Texta_3.TabIndex = 10
        '
        '_Texta_4
        '
        Me._Texta_4.AcceptsReturn = True
        Me._Texta_4.BackColor = System.Drawing.SystemColors.Window
        Me._Texta_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Texta_4.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Texta_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Texta_4.Location = New System.Drawing.Point(219, 147)
        Me._Texta_4.MaxLength = 0
        Me._Texta_4.Name = "_Texta_4"
        Me._Texta_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Texta_4.Size = New System.Drawing.Size(75, 22)
        Me._Texta_4.TabIndex = 11
        '
        '_TextaE_0
        '
        Me._TextaE_0.AcceptsReturn = True
        Me._TextaE_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextaE_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextaE_0.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextaE_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextaE_0.Location = New System.Drawing.Point(300, 35)
        Me._TextaE_0.MaxLength = 0
        Me._TextaE_0.Name = "_TextaE_0"
        Me._TextaE_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextaE_0.Size = New System.Drawing.Size(75, 22)
        Me._TextaE_0.TabIndex = 49
        Me._TextaE_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextaE_1
        '
        Me._TextaE_1.AcceptsReturn = True
        Me._TextaE_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextaE_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextaE_1.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextaE_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextaE_1.Location = New System.Drawing.Point(300, 63)
        Me._TextaE_1.MaxLength = 0
        Me._TextaE_1.Name = "_TextaE_1"
        Me._TextaE_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextaE_1.Size = New System.Drawing.Size(75, 22)
        Me._TextaE_1.TabIndex = 48
        Me._TextaE_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextaE_2
        '
        Me._TextaE_2.AcceptsReturn = True
        Me._TextaE_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextaE_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextaE_2.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextaE_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextaE_2.Location = New System.Drawing.Point(300, 91)
        Me._TextaE_2.MaxLength = 0
        Me._TextaE_2.Name = "_TextaE_2"
        Me._TextaE_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextaE_2.Size = New System.Drawing.Size(75, 22)
        Me._TextaE_2.TabIndex = 47
        Me._TextaE_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextaE_3
        '
        Me._TextaE_3.AcceptsReturn = True
        Me._TextaE_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextaE_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextaE_3.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextaE_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextaE_3.Location = New System.Drawing.Point(300, 119)
        Me._TextaE_3.MaxLength = 0
        Me._TextaE_3.Name = "_TextaE_3"
        Me._TextaE_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextaE_3.Size = New System.Drawing.Size(75, 22)
        Me._TextaE_3.TabIndex = 46
        Me._TextaE_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextaE_4
        '
        Me._TextaE_4.AcceptsReturn = True
        Me._TextaE_4.BackColor = System.Drawing.SystemColors.Window
        Me._TextaE_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextaE_4.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextaE_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextaE_4.Location = New System.Drawing.Point(300, 147)
        Me._TextaE_4.MaxLength = 0
        Me._TextaE_4.Name = "_TextaE_4"
        Me._TextaE_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextaE_4.Size = New System.Drawing.Size(75, 22)
        Me._TextaE_4.TabIndex = 45
        Me._TextaE_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextaE_5
        '
        Me._TextaE_5.AcceptsReturn = True
        Me._TextaE_5.BackColor = System.Drawing.SystemColors.Window
        Me._TextaE_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextaE_5.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextaE_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextaE_5.Location = New System.Drawing.Point(300, 175)
        Me._TextaE_5.MaxLength = 0
        Me._TextaE_5.Name = "_TextaE_5"
        Me._TextaE_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextaE_5.Size = New System.Drawing.Size(75, 22)
        Me._TextaE_5.TabIndex = 44
        Me._TextaE_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Texta_5
        '
        Me._Texta_5.AcceptsReturn = True
        Me._Texta_5.BackColor = System.Drawing.SystemColors.Window
        Me._Texta_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Texta_5.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Texta_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Texta_5.Location = New System.Drawing.Point(219, 175)
        Me._Texta_5.MaxLength = 0
        Me._Texta_5.Name = "_Texta_5"
        Me._Texta_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Texta_5.Size = New System.Drawing.Size(75, 22)
        Me._Texta_5.TabIndex = 12
        '
        'SSPanel1
        '
        Me.SSPanel1.BackColor = System.Drawing.Color.LightGray
        Me.SSPanel1.Controls.Add(Me.L_1)
        Me.SSPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SSPanel1.Name = "SSPanel1"
        Me.SSPanel1.Size = New System.Drawing.Size(426, 23)
        Me.SSPanel1.TabIndex = 50
        '
        'L_1
        '
        Me.L_1.AutoSize = True
        Me.L_1.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me.L_1.Location = New System.Drawing.Point(8, 5)
        Me.L_1.Name = "L_1"
        Me.L_1.Size = New System.Drawing.Size(23, 13)
        Me.L_1.TabIndex = 0
        Me.L_1.Tag = "3;Dgt"
        Me.L_1.Text = "L_1"
        '
        '_LblAfl_1
        '
        Me._LblAfl_1.AutoSize = True
        Me._LblAfl_1.BackColor = System.Drawing.SystemColors.Control
        Me._LblAfl_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblAfl_1.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblAfl_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblAfl_1.Location = New System.Drawing.Point(8, 38)
        Me._LblAfl_1.Name = "_LblAfl_1"
        Me._LblAfl_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblAfl_1.Size = New System.Drawing.Size(136, 13)
        Me._LblAfl_1.TabIndex = 62
        Me._LblAfl_1.Tag = "3;Pnw"
        Me._LblAfl_1.Text = "Precipitazione totale Penne"
        '
        '_LblAfl_10
        '
        Me._LblAfl_10.AutoSize = True
        Me._LblAfl_10.BackColor = System.Drawing.SystemColors.Control
        Me._LblAfl_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblAfl_10.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblAfl_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblAfl_10.Location = New System.Drawing.Point(8, 66)
        Me._LblAfl_10.Name = "_LblAfl_10"
        Me._LblAfl_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblAfl_10.Size = New System.Drawing.Size(149, 13)
        Me._LblAfl_10.TabIndex = 61
        Me._LblAfl_10.Tag = "3;Slp"
        Me._LblAfl_10.Text = "Slope del bacino medio ponderato "
        '
        '_LblAfl_3
        '
        Me._LblAfl_3.AutoSize = True
        Me._LblAfl_3.BackColor = System.Drawing.SystemColors.Control
        Me._LblAfl_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblAfl_3.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblAfl_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblAfl_3.Location = New System.Drawing.Point(8, 94)
        Me._LblAfl_3.Name = "_LblAfl_3"
        Me._LblAfl_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblAfl_3.Size = New System.Drawing.Size(189, 13)
        Me._LblAfl_3.TabIndex = 60
        Me._LblAfl_3.Tag = "3;Rho"
        Me._LblAfl_3.Text = "Umidità relativa media"
        '
        '_LblAfl_4
        '
        Me._LblAfl_4.AutoSize = True
        Me._LblAfl_4.BackColor = System.Drawing.SystemColors.Control
        Me._LblAfl_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblAfl_4.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblAfl_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblAfl_4.Location = New System.Drawing.Point(8, 122)
        Me._LblAfl_4.Name = "_LblAfl_4"
        Me._LblAfl_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblAfl_4.Size = New System.Drawing.Size(184, 13)
        Me._LblAfl_4.TabIndex = 59
        Me._LblAfl_4.Tag = "3;Psi"
        Me._LblAfl_4.Text = "Penne area stazionaria media"
        '
        '_LblAfl_5
        '
        Me._LblAfl_5.AutoSize = True
        Me._LblAfl_5.BackColor = System.Drawing.SystemColors.Control
        Me._LblAfl_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblAfl_5.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblAfl_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblAfl_5.Location = New System.Drawing.Point(8, 150)
        Me._LblAfl_5.Name = "_LblAfl_5"
        Me._LblAfl_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblAfl_5.Size = New System.Drawing.Size(141, 13)
        Me._LblAfl_5.TabIndex = 58
        Me._LblAfl_5.Tag = "3;Roj"
        Me._LblAfl_5.Text = "Drenaggio rapido medio"
        '
        '_LblAfl_6
        '
        Me._LblAfl_6.AutoSize = True
        Me._LblAfl_6.BackColor = System.Drawing.SystemColors.Control
        Me._LblAfl_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblAfl_6.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblAfl_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblAfl_6.Location = New System.Drawing.Point(31, 178)
        Me._LblAfl_6.Name = "_LblAfl_6"
        Me._LblAfl_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblAfl_6.Size = New System.Drawing.Size(78, 13)
        Me._LblAfl_6.TabIndex = 57
        Me._LblAfl_6.Tag = "3;Pti"
        Me._LblAfl_6.Text = "Tempo Picco"
        '
        '_Lbla_0
        '
        Me._Lbla_0.AutoSize = True
        Me._Lbla_0.BackColor = System.Drawing.SystemColors.Control
        Me._Lbla_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Lbla_0.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Lbla_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbla_0.Location = New System.Drawing.Point(381, 38)
        Me._Lbla_0.Name = "_Lbla_0"
        Me._Lbla_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbla_0.Size = New System.Drawing.Size(34, 13)
        Me._Lbla_0.TabIndex = 56
        Me._Lbla_0.Text = "[mm]"
        '
        '_Lbla_1
        '
        Me._Lbla_1.AutoSize = True
        Me._Lbla_1.BackColor = System.Drawing.SystemColors.Control
        Me._Lbla_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Lbla_1.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Lbla_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbla_1.Location = New System.Drawing.Point(381, 66)
        Me._Lbla_1.Name = "_Lbla_1"
        Me._Lbla_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbla_1.Size = New System.Drawing.Size(37, 13)
        Me._Lbla_1.TabIndex = 55
        Me._Lbla_1.Text = " [-] "
        '
        '_Lbla_2
        '
        Me._Lbla_2.AutoSize = True
        Me._Lbla_2.BackColor = System.Drawing.SystemColors.Control
        Me._Lbla_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Lbla_2.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Lbla_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbla_2.Location = New System.Drawing.Point(381, 94)
        Me._Lbla_2.Name = "_Lbla_2"
        Me._Lbla_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbla_2.Size = New System.Drawing.Size(37, 13)
        Me._Lbla_2.TabIndex = 54
        Me._Lbla_2.Text = " [-] "
        '
        '_Lbla_3
        '
        Me._Lbla_3.AutoSize = True
        Me._Lbla_3.BackColor = System.Drawing.SystemColors.Control
        Me._Lbla_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Lbla_3.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Lbla_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbla_3.Location = New System.Drawing.Point(381, 122)
        Me._Lbla_3.Name = "_Lbla_3"
        Me._Lbla_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbla_3.Size = New System.Drawing.Size(37, 13)
        Me._Lbla_3.TabIndex = 53
        Me._Lbla_3.Text = " [-] "
        '
        '_Lbla_4
        '
        Me._Lbla_4.AutoSize = True
        Me._Lbla_4.BackColor = System.Drawing.SystemColors.Control
        Me._Lbla_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Lbla_4.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Lbla_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbla_4.Location = New System.Drawing.Point(381, 150)
        Me._Lbla_4.Name = "_Lbla_4"
        Me._Lbla_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbla_4.Size = New System.Drawing.Size(37, 13)
        Me._Lbla_4.TabIndex = 52
        Me._Lbla_4.Text = " [-] "
        '
        '_Lbla_5
        '
        Me._Lbla_5.AutoSize = True
        Me._Lbla_5.BackColor = System.Drawing.SystemColors.Control
        Me._Lbla_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Lbla_5.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._Lbla_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbla_5.Location = New System.Drawing.Point(381, 178)
        Me._Lbla_5.Name = "_Lbla_5"
        Me._Lbla_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbla_5.Size = New System.Drawing.Size(37, 13)
        Me._Lbla_5.TabIndex = 51
        Me._Lbla_5.Text = " [-] "
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me._TextD_0)
        Me.Frame3.Controls.Add(Me._TextDE_0)
        Me.Frame3.Controls.Add(Me._TextDE_5)
        Me.Frame3.Controls.Add(Me._TextDE_4)
        Me.Frame3.Controls.Add(Me._TextDE_3)
        Me.Frame3.Controls.Add(Me._TextDE_2)
        Me.Frame3.Controls.Add(Me._TextDE_1)
        Me.Frame3.Controls.Add(Me._TextD_5)
        Me.Frame3.Controls.Add(Me._TextD_4)
        Me.Frame3.Controls.Add(Me._TextD_2)
        Me.Frame3.Controls.Add(Me._TextD_1)
        Me.Frame3.Controls.Add(Me._TextD_3)
        Me.Frame3.Controls.Add(Me._TextDE_6)
        Me.Frame3.Controls.Add(Me._TextD_6)
        Me.Frame3.Controls.Add(Me.Image2)
        Me.Frame3.Controls.Add(Me.SSPanel3)
        Me.Frame3.Controls.Add(Me._TextD_7)
        Me.Frame3.Controls.Add(Me._TextDE_7)
        Me.Frame3.Controls.Add(Me._LblD_0)
        Me.Frame3.Controls.Add(Me._LblDef_0)
        Me.Frame3.Controls.Add(Me._LblDef_21)
        Me.Frame3.Controls.Add(Me._LblDef_2)
        Me.Frame3.Controls.Add(Me._LblDef_1)
        Me.Frame3.Controls.Add(Me._LblDef_12)
        Me.Frame3.Controls.Add(Me._LblDef_3)
        Me.Frame3.Controls.Add(Me._LblDef_4)
        Me.Frame3.Controls.Add(Me._LblD_1)
        Me.Frame3.Controls.Add(Me._LblD_2)
        Me.Frame3.Controls.Add(Me._LblD_3)
        Me.Frame3.Controls.Add(Me._LblD_4)
        Me.Frame3.Controls.Add(Me._LblD_5)
        Me.Frame3.Controls.Add(Me._LblD_6)
        Me.Frame3.Controls.Add(Me._LblD_7)
        Me.Frame3.Controls.Add(Me._LblDef_6)
        Me.Frame3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame3.Font = New System.Drawing.Font(aq.gk(20867), 8.0!, CType(0, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(440, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(424, 258)
        Me.Frame3.TabIndex = 0
        Me.Frame3.Text = "Parametri del terreno - Suolo"
        '
        '_TextD_0
        '
        Me._TextD_0.AcceptsReturn = True
        Me._TextD_0.BackColor = System.Drawing.SystemColors.Info
        Me._TextD_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextD_0.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextD_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextD_0.Location = New System.Drawing.Point(222, 29)
        Me._TextD_0.MaxLength = 0
        Me._TextD_0.Name = "_TextD_0"
        Me._TextD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextD_0.ShortcutsEnabled = False
        Me._TextD_0.Size = New System.Drawing.Size(75, 22)
        Me._TextD_0.TabIndex = 13
        '
        '_TextDE_0
        '
        Me._TextDE_0.AcceptsReturn = True
        Me._TextDE_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextDE_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextDE_0.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextDE_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextDE_0.Location = New System.Drawing.Point(303, 29)
        Me._TextDE_0.MaxLength = 0
        Me._TextDE_0.Name = "_TextDE_0"
        Me._TextDE_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextDE_0.ShortcutsEnabled = False
        Me._TextDE_0.Size = New System.Drawing.Size(75, 22)
        Me._TextDE_0.TabIndex = 75
        Me._TextDE_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextDE_5
        '
        Me._TextDE_5.AcceptsReturn = True
        Me._TextDE_5.BackColor = System.Drawing.SystemColors.Window
        Me._TextDE_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextDE_5.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextDE_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextDE_5.Location = New System.Drawing.Point(303, 169)
        Me._TextDE_5.MaxLength = 0
        Me._TextDE_5.Name = "_TextDE_5"
        Me._TextDE_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextDE_5.ShortcutsEnabled = False
        Me._TextDE_5.Size = New System.Drawing.Size(75, 22)
        Me._TextDE_5.TabIndex = 22
        Me._TextDE_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextDE_4
        '
        Me._TextDE_4.AcceptsReturn = True
        Me._TextDE_4.BackColor = System.Drawing.SystemColors.Window
        Me._TextDE_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextDE_4.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextDE_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextDE_4.Location = New System.Drawing.Point(303, 141)
        Me._TextDE_4.MaxLength = 0
        Me._TextDE_4.Name = "_TextDE_4"
        Me._TextDE_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextDE_4.ShortcutsEnabled = False
        Me._TextDE_4.Size = New System.Drawing.Size(75, 22)
        Me._TextDE_4.TabIndex = 20
        Me._TextDE_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextDE_3
        '
        Me._TextDE_3.AcceptsReturn = True
        Me._TextDE_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextDE_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextDE_3.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextDE_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextDE_3.Location = New System.Drawing.Point(303, 113)
        Me._TextDE_3.MaxLength = 0
        Me._TextDE_3.Name = "_TextDE_3"
        Me._TextDE_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextDE_3.ShortcutsEnabled = False
        Me._TextDE_3.Size = New System.Drawing.Size(75, 22)
        Me._TextDE_3.TabIndex = 18
        Me._TextDE_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextDE_2
        '
        Me._TextDE_2.AcceptsReturn = True
        Me._TextDE_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextDE_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextDE_2.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextDE_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextDE_2.Location = New System.Drawing.Point(303, 85)
        Me._TextDE_2.MaxLength = 0
        Me._TextDE_2.Name = "_TextDE_2"
        Me._TextDE_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextDE_2.ShortcutsEnabled = False
        Me._TextDE_2.Size = New System.Drawing.Size(75, 22)
        Me._TextDE_2.TabIndex = 16
        Me._TextDE_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextDE_1
        '
        Me._TextDE_1.AcceptsReturn = True
        Me._TextDE_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextDE_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextDE_1.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextDE_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextDE_1.Location = New System.Drawing.Point(303, 57)
        Me._TextDE_1.MaxLength = 0
        Me._TextDE_1.Name = "_TextDE_1"
        Me._TextDE_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextDE_1.ShortcutsEnabled = False
        Me._TextDE_1.Size = New System.Drawing.Size(75, 22)
        Me._TextDE_1.TabIndex = 7
        Me._TextDE_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextD_5
        '
        Me._TextD_5.AcceptsReturn = True
        Me._TextD_5.BackColor = System.Drawing.SystemColors.Window
        Me._TextD_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextD_5.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextD_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextD_5.Location = New System.Drawing.Point(222, 169)
        Me._TextD_5.MaxLength = 0
        Me._TextD_5.Name = "_TextD_5"
        Me._TextD_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextD_5.ShortcutsEnabled = False
        Me._TextD_5.Size = New System.Drawing.Size(75, 22)
        Me._TextD_5.TabIndex = 23
        '
        '_TextD_4
        '
        Me._TextD_4.AcceptsReturn = True
        Me._TextD_4.BackColor = System.Drawing.SystemColors.Window
        Me._TextD_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextD_4.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextD_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextD_4.Location = New System.Drawing.Point(222, 141)
        Me._TextD_4.MaxLength = 0
        Me._TextD_4.Name = "_TextD_4"
        Me._TextD_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextD_4.ShortcutsEnabled = False
        Me._TextD_4.Size = New System.Drawing.Size(75, 22)
        Me._TextD_4.TabIndex = 21
        '
        '_TextD_2
        '
        Me._TextD_2.AcceptsReturn = True
        Me._TextD_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextD_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextD_2.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextD_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextD_2.Location = New System.Drawing.Point(222, 85)
        Me._TextD_2.MaxLength = 0
        Me._TextD_2.Name = "_TextD_2"
        Me._TextD_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextD_2.ShortcutsEnabled = False
        Me._TextD_2.Size = New System.Drawing.Size(75, 22)
        Me._TextD_2.TabIndex = 17
        '
        '_TextD_1
        '
        Me._TextD_1.AcceptsReturn = True
        Me._TextD_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextD_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextD_1.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextD_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextD_1.Location = New System.Drawing.Point(222, 57)
        Me._TextD_1.MaxLength = 0
        Me._TextD_1.Name = "_TextD_1"
        Me._TextD_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextD_1.ShortcutsEnabled = False
        Me._TextD_1.Size = New System.Drawing.Size(75, 22)
        Me._TextD_1.TabIndex = 15
        '
        '_TextD_3
        '
        Me._TextD_3.AcceptsReturn = True
        Me._TextD_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextD_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextD_3.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextD_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextD_3.Location = New System.Drawing.Point(222, 113)
        Me._TextD_3.MaxLength = 0
        Me._TextD_3.Name = "_TextD_3"
        Me._TextD_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextD_3.ShortcutsEnabled = False
        Me._TextD_3.Size = New System.Drawing.Size(75, 22)
        Me._TextD_3.TabIndex = 19
        '
        '_TextDE_6
        '
        Me._TextDE_6.AcceptsReturn = True
        Me._TextDE_6.BackColor = System.Drawing.SystemColors.Window
        Me._TextDE_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextDE_6.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextDE_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextDE_6.Location = New System.Drawing.Point(304, 197)
        Me._TextDE_6.MaxLength = 0
        Me._TextDE_6.Name = "_TextDE_6"
        Me._TextDE_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextDE_6.ShortcutsEnabled = False
        Me._TextDE_6.Size = New System.Drawing.Size(75, 22)
        Me._TextDE_6.TabIndex = 2
        Me._TextDE_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextD_6
        '
        Me._TextD_6.AcceptsReturn = True
        Me._TextD_6.BackColor = System.Drawing.SystemColors.Window
        Me._TextD_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextD_6.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextD_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextD_6.Location = New System.Drawing.Point(222, 197)
        Me._TextD_6.MaxLength = 0
        Me._TextD_6.Name = "_TextD_6"
        Me._TextD_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextD_6.ShortcutsEnabled = False
        Me._TextD_6.Size = New System.Drawing.Size(75, 22)
        Me._TextD_6.TabIndex = 25
        '
        'Image2
        '
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Image = My.Resources.Resources.formula
        Me.Image2.Location = New System.Drawing.Point(10, 225)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(18, 18)
        Me.Image2.TabIndex = 78
        Me.Image2.TabStop = False
        '
        'SSPanel3
        '
        Me.SSPanel3.BackColor = System.Drawing.Color.LightGray
        Me.SSPanel3.Controls.Add(Me.L_3)
        Me.SSPanel3.Location = New System.Drawing.Point(0, 0)
        Me.SSPanel3.Name = "SSPanel3"
        Me.SSPanel3.Size = New System.Drawing.Size(425, 23)
        Me.SSPanel3.TabIndex = 24
        '
        'L_3
        '
        Me.L_3.AutoSize = True
        Me.L_3.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me.L_3.Location = New System.Drawing.Point(8, 5)
        Me.L_3.Name = "L_3"
        Me.L_3.Size = New System.Drawing.Size(23, 13)
        Me.L_3.TabIndex = 1
        Me.L_3.Tag = "3;Dgt"
        Me.L_3.Text = "L_3"
        '
        '_TextD_7
        '
        Me._TextD_7.AcceptsReturn = True
        Me._TextD_7.BackColor = System.Drawing.SystemColors.Window
        Me._TextD_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextD_7.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextD_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextD_7.Location = New System.Drawing.Point(222, 225)
        Me._TextD_7.MaxLength = 0
        Me._TextD_7.Name = "_TextD_7"
        Me._TextD_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextD_7.ShortcutsEnabled = False
        Me._TextD_7.Size = New System.Drawing.Size(75, 22)
        Me._TextD_7.TabIndex = 27
        '
        '_TextDE_7
        '
        Me._TextDE_7.AcceptsReturn = True
        Me._TextDE_7.BackColor = System.Drawing.SystemColors.Window
        Me._TextDE_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextDE_7.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._TextDE_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextDE_7.Location = New System.Drawing.Point(303, 225)
        Me._TextDE_7.MaxLength = 0
        Me._TextDE_7.Name = "_TextDE_7"
        Me._TextDE_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextDE_7.ShortcutsEnabled = False
        Me._TextDE_7.Size = New System.Drawing.Size(75, 22)
        Me._TextDE_7.TabIndex = 1
        Me._TextDE_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_LblD_0
        '
        Me._LblD_0.AutoSize = True
        Me._LblD_0.BackColor = System.Drawing.SystemColors.Control
        Me._LblD_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblD_0.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblD_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblD_0.Location = New System.Drawing.Point(384, 32)
        Me._LblD_0.Name = "_LblD_0"
        Me._LblD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblD_0.Size = New System.Drawing.Size(34, 13)
        Me._LblD_0.TabIndex = 77
        Me._LblD_0.Text = "[mm]"
        '
        '_LblDef_0
        '
        Me._LblDef_0.AutoSize = True
        Me._LblDef_0.BackColor = System.Drawing.SystemColors.Control
        Me._LblDef_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblDef_0.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblDef_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblDef_0.Location = New System.Drawing.Point(8, 32)
        Me._LblDef_0.Name = "_LblDef_0"
        Me._LblDef_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblDef_0.Size = New System.Drawing.Size(162, 13)
        Me._LblDef_0.TabIndex = 76
        Me._LblDef_0.Tag = "3;Pa0"
        Me._LblDef_0.Text = "Input Date format dd/mm/yyyy "
        '
        '_LblDef_21
        '
        Me._LblDef_21.AutoSize = True
        Me._LblDef_21.BackColor = System.Drawing.SystemColors.Control
        Me._LblDef_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblDef_21.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblDef_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblDef_21.Location = New System.Drawing.Point(8, 172)
        Me._LblDef_21.Name = "_LblDef_21"
        Me._LblDef_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblDef_21.Size = New System.Drawing.Size(157, 13)
        Me._LblDef_21.TabIndex = 42
        Me._LblDef_21.Tag = "3;A2"
        Me._LblDef_21.Text = "Intercettazione massima[ mm]"
        '
        '_LblDef_2
        '
        Me._LblDef_2.AutoSize = True
        Me._LblDef_2.BackColor = System.Drawing.SystemColors.Control
        Me._LblDef_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblDef_2.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblDef_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblDef_2.Location = New System.Drawing.Point(8, 144)
        Me._LblDef_2.Name = "_LblDef_2"
        Me._LblDef_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblDef_2.Size = New System.Drawing.Size(148, 13)
        Me._LblDef_2.TabIndex = 41
        Me._LblDef_2.Tag = "3;Sm3"
        Me._LblDef_2.Text = "Immagazzinamento massimo "
        '
        '_LblDef_1
        '
        Me._LblDef_1.AutoSize = True
        Me._LblDef_1.BackColor = System.Drawing.SystemColors.Control
        Me._LblDef_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblDef_1.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblDef_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblDef_1.Location = New System.Drawing.Point(8, 116)
        Me._LblDef_1.Name = "_LblDef_1"
        Me._LblDef_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblDef_1.Size = New System.Drawing.Size(160, 13)
        Me._LblDef_1.TabIndex = 40
        Me._LblDef_1.Tag = "3;PsiMuw"
        Me._LblDef_1.Text = "Psi massima , suolo saturo "
        '
        '_LblDef_12
        '
        Me._LblDef_12.AutoSize = True
        Me._LblDef_12.BackColor = System.Drawing.SystemColors.Control
        Me._LblDef_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblDef_12.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblDef_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblDef_12.Location = New System.Drawing.Point(8, 88)
        Me._LblDef_12.Name = "_LblDef_12"
        Me._LblDef_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblDef_12.Size = New System.Drawing.Size(135, 13)
        Me._LblDef_12.TabIndex = 39
        Me._LblDef_12.Tag = "3;paz"
        Me._LblDef_12.Text = "Immagazzinamento Terreno"
        '
        '_LblDef_3
        '
        Me._LblDef_3.AutoSize = True
        Me._LblDef_3.BackColor = System.Drawing.SystemColors.Control
        Me._LblDef_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblDef_3.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblDef_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblDef_3.Location = New System.Drawing.Point(8, 59)
        Me._LblDef_3.Name = "_LblDef_3"
        Me._LblDef_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblDef_3.Size = New System.Drawing.Size(89, 13)
        Me._LblDef_3.TabIndex = 38
        Me._LblDef_3.Tag = "3;v"
        Me._LblDef_3.Text = "Velocità stoccaggio"
        '
        '_LblDef_4
        '
        Me._LblDef_4.AutoSize = True
        Me._LblDef_4.BackColor = System.Drawing.SystemColors.Control
        Me._LblDef_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblDef_4.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblDef_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblDef_4.Location = New System.Drawing.Point(8, 200)
        Me._LblDef_4.Name = "_LblDef_4"
        Me._LblDef_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblDef_4.Size = New System.Drawing.Size(200, 13)
        Me._LblDef_4.TabIndex = 37
        Me._LblDef_4.Tag = "3;Mx"
        Me._LblDef_4.Text = "gradiente idraulico (flusso non lineare)"
        '
        '_LblD_1
        '
        Me._LblD_1.AutoSize = True
        Me._LblD_1.BackColor = System.Drawing.SystemColors.Control
        Me._LblD_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblD_1.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblD_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblD_1.Location = New System.Drawing.Point(384, 59)
        Me._LblD_1.Name = "_LblD_1"
        Me._LblD_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblD_1.Size = New System.Drawing.Size(34, 13)
        Me._LblD_1.TabIndex = 36
        Me._LblD_1.Text = "[mm]"
        '
        '_LblD_2
        '
        Me._LblD_2.AutoSize = True
        Me._LblD_2.BackColor = System.Drawing.SystemColors.Control
        Me._LblD_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblD_2.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblD_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblD_2.Location = New System.Drawing.Point(384, 88)
        Me._LblD_2.Name = "_LblD_2"
        Me._LblD_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblD_2.Size = New System.Drawing.Size(34, 13)
        Me._LblD_2.TabIndex = 35
        Me._LblD_2.Text = "[mm]"
        '
        '_LblD_3
        '
        Me._LblD_3.AutoSize = True
        Me._LblD_3.BackColor = System.Drawing.SystemColors.Control
        Me._LblD_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblD_3.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblD_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblD_3.Location = New System.Drawing.Point(384, 116)
        Me._LblD_3.Name = "_LblD_3"
        Me._LblD_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblD_3.Size = New System.Drawing.Size(34, 13)
        Me._LblD_3.TabIndex = 34
        Me._LblD_3.Text = "[mm]"
        '
        '_LblD_4
        '
        Me._LblD_4.AutoSize = True
        Me._LblD_4.BackColor = System.Drawing.SystemColors.Control
        Me._LblD_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblD_4.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblD_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblD_4.Location = New System.Drawing.Point(384, 144)
        Me._LblD_4.Name = "_LblD_4"
        Me._LblD_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblD_4.Size = New System.Drawing.Size(34, 13)
        Me._LblD_4.TabIndex = 33
        Me._LblD_4.Text = "[mm]"
        '
        '_LblD_5
        '
        Me._LblD_5.AutoSize = True
        Me._LblD_5.BackColor = System.Drawing.SystemColors.Control
        Me._LblD_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblD_5.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblD_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblD_5.Location = New System.Drawing.Point(384, 172)
        Me._LblD_5.Name = "_LblD_5"
        Me._LblD_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblD_5.Size = New System.Drawing.Size(34, 13)
        Me._LblD_5.TabIndex = 32
        Me._LblD_5.Text = "[mm]"
        '
        '_LblD_6
        '
        Me._LblD_6.AutoSize = True
        Me._LblD_6.BackColor = System.Drawing.SystemColors.Control
        Me._LblD_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblD_6.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblD_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblD_6.Location = New System.Drawing.Point(385, 200)
        Me._LblD_6.Name = "_LblD_6"
        Me._LblD_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblD_6.Size = New System.Drawing.Size(34, 13)
        Me._LblD_6.TabIndex = 31
        Me._LblD_6.Text = "[mm]"
        '
        '_LblD_7
        '
        Me._LblD_7.AutoSize = True
        Me._LblD_7.BackColor = System.Drawing.SystemColors.Control
        Me._LblD_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblD_7.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblD_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblD_7.Location = New System.Drawing.Point(385, 228)
        Me._LblD_7.Name = "_LblD_7"
        Me._LblD_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblD_7.Size = New System.Drawing.Size(34, 13)
        Me._LblD_7.TabIndex = 30
        Me._LblD_7.Text = "[mm]"
        '
        '_LblDef_6
        '
        Me._LblDef_6.AutoSize = True
        Me._LblDef_6.BackColor = System.Drawing.SystemColors.Control
        Me._LblDef_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblDef_6.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me._LblDef_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblDef_6.Location = New System.Drawing.Point(29, 228)
        Me._LblDef_6.Name = "_LblDef_6"
        Me._LblDef_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblDef_6.Size = New System.Drawing.Size(84, 13)
        Me._LblDef_6.TabIndex = 26
        Me._LblDef_6.Tag = "3;Efx"
        Me._LblDef_6.Text = "Den Sat lordo "
        '
        'Tx
        '
        Me.Tx.Font = New System.Drawing.Font(aq.gk(20867), 10.0!)
        Me.Tx.Location = New System.Drawing.Point(10, 549)
        Me.Tx.Name = "Tx"
        Me.Tx.PageMargins.Bottom = 79.0R
        Me.Tx.PageMargins.Left = 79.0R
        Me.Tx.PageMargins.Right = 79.0R
        Me.Tx.PageMargins.Top = 79.0R
        Me.Tx.Size = New System.Drawing.Size(770, 348)
        Me.Tx.TabIndex = 72
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(824, 275)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "ore"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font(aq.gk(21020), 8.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(440, 275)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 78
        Me.Label2.Tag = "3;Pcr"
        Me.Label2.Text = "Portata critica"
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Image = My.Resources.Resources.formula
        Me.PictureBox1.Location = New System.Drawing.Point(8, 176)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox1.TabIndex = 89
        Me.PictureBox1.TabStop = False
        '
        'Form_BilancioAnnuale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(870, 497)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me._Commandg_0)
        Me.Controls.Add(Me._Commandg_1)
        Me.Controls.Add(Me.TexBTE)
        Me.Controls.Add(Me.SSPanel2)
        Me.Controls.Add(Me.TexBT)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Tx)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font(aq.gk(20867), 8.0!, CType(0, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_BilancioAnnuale"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "3;L"
        Me.Text = "BILANCIO AFFLUSSI DEFLUSSI"
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        CType(Me.ImgInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame4.ResumeLayout(False)
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.SSPanel2.ResumeLayout(False)
        Me.SSPanel2.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.SSPanel1.ResumeLayout(False)
        Me.SSPanel1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSPanel3.ResumeLayout(False)
        Me.SSPanel3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
