<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_PortataUdometrici
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents mnucopia As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuesporta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNU1 As System.Windows.Forms.ContextMenuStrip
    Public WithEvents mnucalcoA As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnucalcola As System.Windows.Forms.ContextMenuStrip
    Public WithEvents CmdOk As System.Windows.Forms.Button
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Public WithEvents TxtInfo As System.Windows.Forms.TextBox
    Public WithEvents Image2 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents _TxtQmaxU_2 As System.Windows.Forms.TextBox
    Public WithEvents _TxtQmaxU_3 As System.Windows.Forms.TextBox
    Public WithEvents _TxtQmaxU_5 As System.Windows.Forms.TextBox
    Public WithEvents _TxtQmaxU_6 As System.Windows.Forms.TextBox
    Public WithEvents _TxtQmaxU_8 As System.Windows.Forms.TextBox
    Public WithEvents _TxtQmaxU_9 As System.Windows.Forms.TextBox
    Public WithEvents _TxtQmaxU_11 As System.Windows.Forms.TextBox
    Public WithEvents _TxtQmaxU_12 As System.Windows.Forms.TextBox
    Public WithEvents _TxtQmaxU_7 As System.Windows.Forms.TextBox
    Public WithEvents _TxtQmaxU_1 As System.Windows.Forms.TextBox
    Public WithEvents _TxtQmaxU_4 As System.Windows.Forms.TextBox
    Public WithEvents _TxtQmaxU_10 As System.Windows.Forms.TextBox
    Public WithEvents _Chk_3 As System.Windows.Forms.CheckBox
    Public WithEvents _Chk_4 As System.Windows.Forms.CheckBox
    Public WithEvents _Chk_8 As System.Windows.Forms.CheckBox
    Public WithEvents _Chk_7 As System.Windows.Forms.CheckBox
    Public WithEvents _Chk_6 As System.Windows.Forms.CheckBox
    Public WithEvents _Chk_5 As System.Windows.Forms.CheckBox
    Public WithEvents _Lbla_1 As System.Windows.Forms.Label
    Public WithEvents _Lbla_6 As System.Windows.Forms.Label
    Public WithEvents _Lbla_5 As System.Windows.Forms.Label
    Public WithEvents _Lbla_3 As System.Windows.Forms.Label
    Public WithEvents _Lbla_2 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents _Lblu_1 As System.Windows.Forms.Label
    Public WithEvents _Lblu_2 As System.Windows.Forms.Label
    Public WithEvents _Lblu_3 As System.Windows.Forms.Label
    Public WithEvents _Lbla_4 As System.Windows.Forms.Label
    Public WithEvents _Lblu_4 As System.Windows.Forms.Label
    Public WithEvents _Lblu_6 As System.Windows.Forms.Label
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents Lblinfo As System.Windows.Forms.Label
    Public WithEvents _Lblu_5 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Fg2 As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents SSCommand1 As System.Windows.Forms.Button
    Public WithEvents TX As TXTextControl.TextControl
    'Attenzione: il codice riportato di seguito è richiesto da Progettazione Windows Form
    'Può essere modificato in Progettazione Windows Form.  
    'Non modificarlo nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_PortataUdometrici))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MNU1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnucopia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuesporta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucalcola = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnucalcoA = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.TxtInfo = New System.Windows.Forms.TextBox()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me._TxtQmaxU_2 = New System.Windows.Forms.TextBox()
        Me._TxtQmaxU_3 = New System.Windows.Forms.TextBox()
        Me._TxtQmaxU_5 = New System.Windows.Forms.TextBox()
        Me._TxtQmaxU_6 = New System.Windows.Forms.TextBox()
        Me._TxtQmaxU_8 = New System.Windows.Forms.TextBox()
        Me._TxtQmaxU_9 = New System.Windows.Forms.TextBox()
        Me._TxtQmaxU_11 = New System.Windows.Forms.TextBox()
        Me._TxtQmaxU_12 = New System.Windows.Forms.TextBox()
        Me._TxtQmaxU_7 = New System.Windows.Forms.TextBox()
        Me._TxtQmaxU_1 = New System.Windows.Forms.TextBox()
        Me._TxtQmaxU_4 = New System.Windows.Forms.TextBox()
        Me._TxtQmaxU_10 = New System.Windows.Forms.TextBox()
        Me._Chk_3 = New System.Windows.Forms.CheckBox()
        Me._Chk_4 = New System.Windows.Forms.CheckBox()
        Me._Chk_8 = New System.Windows.Forms.CheckBox()
        Me._Chk_7 = New System.Windows.Forms.CheckBox()
        Me._Chk_6 = New System.Windows.Forms.CheckBox()
        Me._Chk_5 = New System.Windows.Forms.CheckBox()
        Me._Lbla_1 = New System.Windows.Forms.Label()
        Me._Lbla_6 = New System.Windows.Forms.Label()
        Me._Lbla_5 = New System.Windows.Forms.Label()
        Me._Lbla_3 = New System.Windows.Forms.Label()
        Me._Lbla_2 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me._Lblu_1 = New System.Windows.Forms.Label()
        Me._Lblu_2 = New System.Windows.Forms.Label()
        Me._Lblu_3 = New System.Windows.Forms.Label()
        Me._Lbla_4 = New System.Windows.Forms.Label()
        Me._Lblu_4 = New System.Windows.Forms.Label()
        Me._Lblu_6 = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Lblinfo = New System.Windows.Forms.Label()
        Me._Lblu_5 = New System.Windows.Forms.Label()
        Me.Fg2 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.SSCommand1 = New System.Windows.Forms.Button()
        Me.TX = New TXTextControl.TextControl()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.MNU1.SuspendLayout()
        Me.mnucalcola.SuspendLayout()
        Me.Picture1.SuspendLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fg2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MNU1
        '
        Me.MNU1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucopia, Me.mnuesporta})
        Me.MNU1.Name = "MNU1"
        Me.MNU1.Size = New System.Drawing.Size(114, 48)
        Me.MNU1.Tag = "0"
        Me.MNU1.Text = "MNU1"
        '
        'mnucopia
        '
        Me.mnucopia.Name = "mnucopia"
        Me.mnucopia.Size = New System.Drawing.Size(113, 22)
        Me.mnucopia.Tag = "512"
        Me.mnucopia.Text = "Copy"
        '
        'mnuesporta
        '
        Me.mnuesporta.Name = "mnuesporta"
        Me.mnuesporta.Size = New System.Drawing.Size(113, 22)
        Me.mnuesporta.Tag = "0"
        Me.mnuesporta.Text = "Export"
        '
        'mnucalcola
        '
        Me.mnucalcola.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucalcoA})
        Me.mnucalcola.Name = "mnucalcola"
        Me.mnucalcola.Size = New System.Drawing.Size(169, 26)
        Me.mnucalcola.Tag = "0"
        Me.mnucalcola.Text = "ObjMenu1"
        '
        'mnucalcoA
        '
        Me.mnucalcoA.Name = "mnucalcoA"
        Me.mnucalcoA.Size = New System.Drawing.Size(168, 22)
        Me.mnucalcoA.Tag = "41728"
        Me.mnucalcoA.Text = "Calc. by formula "
        '
        'CmdOk
        '
        Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdOk.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOk.Location = New System.Drawing.Point(381, 293)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOk.Size = New System.Drawing.Size(100, 23)
        Me.CmdOk.TabIndex = 39
        Me.CmdOk.Tag = "60900"
        Me.CmdOk.Text = "Close"
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.Controls.Add(Me.TxtInfo)
        Me.Picture1.Controls.Add(Me.Image2)
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(4, -1)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(507, 66)
        Me.Picture1.TabIndex = 35
        Me.Picture1.TabStop = True
        '
        'TxtInfo
        '
        Me.TxtInfo.AcceptsReturn = True
        Me.TxtInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtInfo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInfo.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TxtInfo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInfo.Location = New System.Drawing.Point(48, 5)
        Me.TxtInfo.MaxLength = 0
        Me.TxtInfo.Multiline = True
        Me.TxtInfo.Name = "TxtInfo"
        Me.TxtInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtInfo.Size = New System.Drawing.Size(418, 56)
        Me.TxtInfo.TabIndex = 38
        '
        'Image2
        '
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Location = New System.Drawing.Point(5, 10)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(32, 32)
        Me.Image2.TabIndex = 39
        Me.Image2.TabStop = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me._TxtQmaxU_2)
        Me.Frame3.Controls.Add(Me._TxtQmaxU_3)
        Me.Frame3.Controls.Add(Me._TxtQmaxU_5)
        Me.Frame3.Controls.Add(Me._TxtQmaxU_6)
        Me.Frame3.Controls.Add(Me._TxtQmaxU_8)
        Me.Frame3.Controls.Add(Me._TxtQmaxU_9)
        Me.Frame3.Controls.Add(Me._TxtQmaxU_11)
        Me.Frame3.Controls.Add(Me._TxtQmaxU_12)
        Me.Frame3.Controls.Add(Me._TxtQmaxU_7)
        Me.Frame3.Controls.Add(Me._TxtQmaxU_1)
        Me.Frame3.Controls.Add(Me._TxtQmaxU_4)
        Me.Frame3.Controls.Add(Me._TxtQmaxU_10)
        Me.Frame3.Controls.Add(Me._Chk_3)
        Me.Frame3.Controls.Add(Me._Chk_4)
        Me.Frame3.Controls.Add(Me._Chk_8)
        Me.Frame3.Controls.Add(Me._Chk_7)
        Me.Frame3.Controls.Add(Me._Chk_6)
        Me.Frame3.Controls.Add(Me._Chk_5)
        Me.Frame3.Controls.Add(Me._Lbla_1)
        Me.Frame3.Controls.Add(Me._Lbla_6)
        Me.Frame3.Controls.Add(Me._Lbla_5)
        Me.Frame3.Controls.Add(Me._Lbla_3)
        Me.Frame3.Controls.Add(Me._Lbla_2)
        Me.Frame3.Controls.Add(Me.Label21)
        Me.Frame3.Controls.Add(Me.Label20)
        Me.Frame3.Controls.Add(Me._Lblu_1)
        Me.Frame3.Controls.Add(Me._Lblu_2)
        Me.Frame3.Controls.Add(Me._Lblu_3)
        Me.Frame3.Controls.Add(Me._Lbla_4)
        Me.Frame3.Controls.Add(Me._Lblu_4)
        Me.Frame3.Controls.Add(Me._Lblu_6)
        Me.Frame3.Controls.Add(Me.Image1)
        Me.Frame3.Controls.Add(Me.Lblinfo)
        Me.Frame3.Controls.Add(Me._Lblu_5)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(520, 54)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(286, 231)
        Me.Frame3.TabIndex = 0
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Parameters"
        Me.Frame3.Visible = False
        '
        '_TxtQmaxU_2
        '
        Me._TxtQmaxU_2.AcceptsReturn = True
        Me._TxtQmaxU_2.BackColor = System.Drawing.SystemColors.Window
        Me._TxtQmaxU_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtQmaxU_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtQmaxU_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtQmaxU_2.Location = New System.Drawing.Point(135, 70)
        Me._TxtQmaxU_2.MaxLength = 0
        Me._TxtQmaxU_2.Name = "_TxtQmaxU_2"
        Me._TxtQmaxU_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtQmaxU_2.Size = New System.Drawing.Size(57, 20)
        Me._TxtQmaxU_2.TabIndex = 18
        '
        '_TxtQmaxU_3
        '
        Me._TxtQmaxU_3.AcceptsReturn = True
        Me._TxtQmaxU_3.BackColor = System.Drawing.SystemColors.Window
        Me._TxtQmaxU_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtQmaxU_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtQmaxU_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtQmaxU_3.Location = New System.Drawing.Point(135, 95)
        Me._TxtQmaxU_3.MaxLength = 0
        Me._TxtQmaxU_3.Name = "_TxtQmaxU_3"
        Me._TxtQmaxU_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtQmaxU_3.Size = New System.Drawing.Size(57, 20)
        Me._TxtQmaxU_3.TabIndex = 17
        '
        '_TxtQmaxU_5
        '
        Me._TxtQmaxU_5.AcceptsReturn = True
        Me._TxtQmaxU_5.BackColor = System.Drawing.SystemColors.Window
        Me._TxtQmaxU_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtQmaxU_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtQmaxU_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtQmaxU_5.Location = New System.Drawing.Point(135, 145)
        Me._TxtQmaxU_5.MaxLength = 0
        Me._TxtQmaxU_5.Name = "_TxtQmaxU_5"
        Me._TxtQmaxU_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtQmaxU_5.Size = New System.Drawing.Size(57, 20)
        Me._TxtQmaxU_5.TabIndex = 16
        '
        '_TxtQmaxU_6
        '
        Me._TxtQmaxU_6.AcceptsReturn = True
        Me._TxtQmaxU_6.BackColor = System.Drawing.SystemColors.Window
        Me._TxtQmaxU_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtQmaxU_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtQmaxU_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtQmaxU_6.Location = New System.Drawing.Point(135, 170)
        Me._TxtQmaxU_6.MaxLength = 0
        Me._TxtQmaxU_6.Name = "_TxtQmaxU_6"
        Me._TxtQmaxU_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtQmaxU_6.Size = New System.Drawing.Size(57, 20)
        Me._TxtQmaxU_6.TabIndex = 15
        '
        '_TxtQmaxU_8
        '
        Me._TxtQmaxU_8.AcceptsReturn = True
        Me._TxtQmaxU_8.BackColor = System.Drawing.SystemColors.Window
        Me._TxtQmaxU_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtQmaxU_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtQmaxU_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtQmaxU_8.Location = New System.Drawing.Point(210, 70)
        Me._TxtQmaxU_8.MaxLength = 0
        Me._TxtQmaxU_8.Name = "_TxtQmaxU_8"
        Me._TxtQmaxU_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtQmaxU_8.Size = New System.Drawing.Size(57, 20)
        Me._TxtQmaxU_8.TabIndex = 14
        '
        '_TxtQmaxU_9
        '
        Me._TxtQmaxU_9.AcceptsReturn = True
        Me._TxtQmaxU_9.BackColor = System.Drawing.SystemColors.Window
        Me._TxtQmaxU_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtQmaxU_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtQmaxU_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtQmaxU_9.Location = New System.Drawing.Point(210, 95)
        Me._TxtQmaxU_9.MaxLength = 0
        Me._TxtQmaxU_9.Name = "_TxtQmaxU_9"
        Me._TxtQmaxU_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtQmaxU_9.Size = New System.Drawing.Size(57, 20)
        Me._TxtQmaxU_9.TabIndex = 13
        '
        '_TxtQmaxU_11
        '
        Me._TxtQmaxU_11.AcceptsReturn = True
        Me._TxtQmaxU_11.BackColor = System.Drawing.SystemColors.Window
        Me._TxtQmaxU_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtQmaxU_11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtQmaxU_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtQmaxU_11.Location = New System.Drawing.Point(210, 145)
        Me._TxtQmaxU_11.MaxLength = 0
        Me._TxtQmaxU_11.Name = "_TxtQmaxU_11"
        Me._TxtQmaxU_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtQmaxU_11.Size = New System.Drawing.Size(57, 20)
        Me._TxtQmaxU_11.TabIndex = 12
        '
        '_TxtQmaxU_12
        '
        Me._TxtQmaxU_12.AcceptsReturn = True
        Me._TxtQmaxU_12.BackColor = System.Drawing.SystemColors.Window
        Me._TxtQmaxU_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtQmaxU_12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtQmaxU_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtQmaxU_12.Location = New System.Drawing.Point(210, 170)
        Me._TxtQmaxU_12.MaxLength = 0
        Me._TxtQmaxU_12.Name = "_TxtQmaxU_12"
        Me._TxtQmaxU_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtQmaxU_12.Size = New System.Drawing.Size(57, 20)
        Me._TxtQmaxU_12.TabIndex = 11
        '
        '_TxtQmaxU_7
        '
        Me._TxtQmaxU_7.AcceptsReturn = True
        Me._TxtQmaxU_7.BackColor = System.Drawing.SystemColors.Window
        Me._TxtQmaxU_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtQmaxU_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtQmaxU_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtQmaxU_7.Location = New System.Drawing.Point(210, 45)
        Me._TxtQmaxU_7.MaxLength = 0
        Me._TxtQmaxU_7.Name = "_TxtQmaxU_7"
        Me._TxtQmaxU_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtQmaxU_7.Size = New System.Drawing.Size(57, 20)
        Me._TxtQmaxU_7.TabIndex = 10
        '
        '_TxtQmaxU_1
        '
        Me._TxtQmaxU_1.AcceptsReturn = True
        Me._TxtQmaxU_1.BackColor = System.Drawing.SystemColors.Window
        Me._TxtQmaxU_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtQmaxU_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtQmaxU_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtQmaxU_1.Location = New System.Drawing.Point(135, 45)
        Me._TxtQmaxU_1.MaxLength = 0
        Me._TxtQmaxU_1.Name = "_TxtQmaxU_1"
        Me._TxtQmaxU_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtQmaxU_1.Size = New System.Drawing.Size(57, 20)
        Me._TxtQmaxU_1.TabIndex = 9
        '
        '_TxtQmaxU_4
        '
        Me._TxtQmaxU_4.AcceptsReturn = True
        Me._TxtQmaxU_4.BackColor = System.Drawing.SystemColors.Window
        Me._TxtQmaxU_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtQmaxU_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtQmaxU_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtQmaxU_4.Location = New System.Drawing.Point(135, 120)
        Me._TxtQmaxU_4.MaxLength = 0
        Me._TxtQmaxU_4.Name = "_TxtQmaxU_4"
        Me._TxtQmaxU_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtQmaxU_4.Size = New System.Drawing.Size(57, 20)
        Me._TxtQmaxU_4.TabIndex = 8
        '
        '_TxtQmaxU_10
        '
        Me._TxtQmaxU_10.AcceptsReturn = True
        Me._TxtQmaxU_10.BackColor = System.Drawing.SystemColors.Window
        Me._TxtQmaxU_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtQmaxU_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtQmaxU_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtQmaxU_10.Location = New System.Drawing.Point(210, 120)
        Me._TxtQmaxU_10.MaxLength = 0
        Me._TxtQmaxU_10.Name = "_TxtQmaxU_10"
        Me._TxtQmaxU_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtQmaxU_10.Size = New System.Drawing.Size(57, 20)
        Me._TxtQmaxU_10.TabIndex = 7
        '
        '_Chk_3
        '
        Me._Chk_3.BackColor = System.Drawing.SystemColors.Control
        Me._Chk_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Chk_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Chk_3.Location = New System.Drawing.Point(15, 52)
        Me._Chk_3.Name = "_Chk_3"
        Me._Chk_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Chk_3.Size = New System.Drawing.Size(16, 13)
        Me._Chk_3.TabIndex = 6
        Me._Chk_3.Tag = "1837"
        Me._Chk_3.Text = "Check3"
        Me._Chk_3.UseVisualStyleBackColor = False
        '
        '_Chk_4
        '
        Me._Chk_4.BackColor = System.Drawing.SystemColors.Control
        Me._Chk_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Chk_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Chk_4.Location = New System.Drawing.Point(15, 77)
        Me._Chk_4.Name = "_Chk_4"
        Me._Chk_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Chk_4.Size = New System.Drawing.Size(16, 13)
        Me._Chk_4.TabIndex = 5
        Me._Chk_4.Tag = "1837"
        Me._Chk_4.Text = "Check3"
        Me._Chk_4.UseVisualStyleBackColor = False
        '
        '_Chk_8
        '
        Me._Chk_8.BackColor = System.Drawing.SystemColors.Control
        Me._Chk_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Chk_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Chk_8.Location = New System.Drawing.Point(15, 177)
        Me._Chk_8.Name = "_Chk_8"
        Me._Chk_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Chk_8.Size = New System.Drawing.Size(16, 13)
        Me._Chk_8.TabIndex = 4
        Me._Chk_8.Tag = "4486"
        Me._Chk_8.Text = "Check3"
        Me._Chk_8.UseVisualStyleBackColor = False
        '
        '_Chk_7
        '
        Me._Chk_7.BackColor = System.Drawing.SystemColors.Control
        Me._Chk_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Chk_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Chk_7.Location = New System.Drawing.Point(15, 152)
        Me._Chk_7.Name = "_Chk_7"
        Me._Chk_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Chk_7.Size = New System.Drawing.Size(16, 13)
        Me._Chk_7.TabIndex = 3
        Me._Chk_7.Tag = "4485"
        Me._Chk_7.Text = "Check3"
        Me._Chk_7.UseVisualStyleBackColor = False
        '
        '_Chk_6
        '
        Me._Chk_6.BackColor = System.Drawing.SystemColors.Control
        Me._Chk_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Chk_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Chk_6.Location = New System.Drawing.Point(15, 127)
        Me._Chk_6.Name = "_Chk_6"
        Me._Chk_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Chk_6.Size = New System.Drawing.Size(16, 13)
        Me._Chk_6.TabIndex = 2
        Me._Chk_6.Tag = "4094"
        Me._Chk_6.Text = "Check3"
        Me._Chk_6.UseVisualStyleBackColor = False
        '
        '_Chk_5
        '
        Me._Chk_5.BackColor = System.Drawing.SystemColors.Control
        Me._Chk_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Chk_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Chk_5.Location = New System.Drawing.Point(15, 102)
        Me._Chk_5.Name = "_Chk_5"
        Me._Chk_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Chk_5.Size = New System.Drawing.Size(16, 13)
        Me._Chk_5.TabIndex = 1
        Me._Chk_5.Tag = "4103"
        Me._Chk_5.Text = "Check3"
        Me._Chk_5.UseVisualStyleBackColor = False
        '
        '_Lbla_1
        '
        Me._Lbla_1.AutoSize = True
        Me._Lbla_1.BackColor = System.Drawing.SystemColors.Control
        Me._Lbla_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Lbla_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbla_1.Location = New System.Drawing.Point(35, 52)
        Me._Lbla_1.Name = "_Lbla_1"
        Me._Lbla_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbla_1.Size = New System.Drawing.Size(70, 14)
        Me._Lbla_1.TabIndex = 33
        Me._Lbla_1.Text = "Check3"
        '
        '_Lbla_6
        '
        Me._Lbla_6.AutoSize = True
        Me._Lbla_6.BackColor = System.Drawing.SystemColors.Control
        Me._Lbla_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Lbla_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbla_6.Location = New System.Drawing.Point(35, 177)
        Me._Lbla_6.Name = "_Lbla_6"
        Me._Lbla_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbla_6.Size = New System.Drawing.Size(91, 14)
        Me._Lbla_6.TabIndex = 32
        Me._Lbla_6.Text = "Cserhàti Olajos"
        '
        '_Lbla_5
        '
        Me._Lbla_5.AutoSize = True
        Me._Lbla_5.BackColor = System.Drawing.SystemColors.Control
        Me._Lbla_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Lbla_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbla_5.Location = New System.Drawing.Point(35, 152)
        Me._Lbla_5.Name = "_Lbla_5"
        Me._Lbla_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbla_5.Size = New System.Drawing.Size(86, 14)
        Me._Lbla_5.TabIndex = 31
        Me._Lbla_5.Text = "Wundt Factor"
        '
        '_Lbla_3
        '
        Me._Lbla_3.AutoSize = True
        Me._Lbla_3.BackColor = System.Drawing.SystemColors.Control
        Me._Lbla_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Lbla_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbla_3.Location = New System.Drawing.Point(35, 102)
        Me._Lbla_3.Name = "_Lbla_3"
        Me._Lbla_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbla_3.Size = New System.Drawing.Size(97, 14)
        Me._Lbla_3.TabIndex = 30
        Me._Lbla_3.Text = "Inglesi Factor "
        '
        '_Lbla_2
        '
        Me._Lbla_2.AutoSize = True
        Me._Lbla_2.BackColor = System.Drawing.SystemColors.Control
        Me._Lbla_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Lbla_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbla_2.Location = New System.Drawing.Point(35, 77)
        Me._Lbla_2.Name = "_Lbla_2"
        Me._Lbla_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbla_2.Size = New System.Drawing.Size(70, 14)
        Me._Lbla_2.TabIndex = 29
        Me._Lbla_2.Text = "Check3"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(215, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(48, 14)
        Me.Label21.TabIndex = 28
        Me.Label21.Text = "[m^2]"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(136, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(68, 14)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = "[km^2]"
        '
        '_Lblu_1
        '
        Me._Lblu_1.AutoSize = True
        Me._Lblu_1.BackColor = System.Drawing.SystemColors.Control
        Me._Lblu_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Lblu_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lblu_1.Location = New System.Drawing.Point(275, 50)
        Me._Lblu_1.Name = "_Lblu_1"
        Me._Lblu_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lblu_1.Size = New System.Drawing.Size(148, 11)
        Me._Lblu_1.TabIndex = 26
        Me._Lblu_1.Text = "L. Castiglioni Th. (Lombardia)"
        Me._Lblu_1.Visible = False
        '
        '_Lblu_2
        '
        Me._Lblu_2.AutoSize = True
        Me._Lblu_2.BackColor = System.Drawing.SystemColors.Control
        Me._Lblu_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Lblu_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lblu_2.Location = New System.Drawing.Point(275, 75)
        Me._Lblu_2.Name = "_Lblu_2"
        Me._Lblu_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lblu_2.Size = New System.Drawing.Size(173, 11)
        Me._Lblu_2.TabIndex = 25
        Me._Lblu_2.Text = "N. Forti (Toscana, Marche ,Umbria)"
        Me._Lblu_2.Visible = False
        '
        '_Lblu_3
        '
        Me._Lblu_3.AutoSize = True
        Me._Lblu_3.BackColor = System.Drawing.SystemColors.Control
        Me._Lblu_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Lblu_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lblu_3.Location = New System.Drawing.Point(275, 100)
        Me._Lblu_3.Name = "_Lblu_3"
        Me._Lblu_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lblu_3.Size = New System.Drawing.Size(150, 11)
        Me._Lblu_3.TabIndex = 24
        Me._Lblu_3.Text = "P. Maione (Cal. Bas. Sic. Sard. )"
        Me._Lblu_3.Visible = False
        '
        '_Lbla_4
        '
        Me._Lbla_4.AutoSize = True
        Me._Lbla_4.BackColor = System.Drawing.SystemColors.Control
        Me._Lbla_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Lbla_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbla_4.Location = New System.Drawing.Point(35, 127)
        Me._Lbla_4.Name = "_Lbla_4"
        Me._Lbla_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbla_4.Size = New System.Drawing.Size(87, 14)
        Me._Lbla_4.TabIndex = 23
        Me._Lbla_4.Text = "Kuichling Factor"
        '
        '_Lblu_4
        '
        Me._Lblu_4.AutoSize = True
        Me._Lblu_4.BackColor = System.Drawing.SystemColors.Control
        Me._Lblu_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Lblu_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lblu_4.Location = New System.Drawing.Point(275, 125)
        Me._Lblu_4.Name = "_Lblu_4"
        Me._Lblu_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lblu_4.Size = New System.Drawing.Size(95, 11)
        Me._Lblu_4.TabIndex = 22
        Me._Lblu_4.Text = "S. Copertino (Puglia)"
        Me._Lblu_4.Visible = False
        '
        '_Lblu_6
        '
        Me._Lblu_6.AutoSize = True
        Me._Lblu_6.BackColor = System.Drawing.SystemColors.Control
        Me._Lblu_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Lblu_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lblu_6.Location = New System.Drawing.Point(280, 175)
        Me._Lblu_6.Name = "_Lblu_6"
        Me._Lblu_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lblu_6.Size = New System.Drawing.Size(95, 11)
        Me._Lblu_6.TabIndex = 21
        Me._Lblu_6.Text = "S. Copertino (Puglia)"
        Me._Lblu_6.Visible = False
        '
        'Image1
        '
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(10, 205)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(16, 16)
        Me.Image1.TabIndex = 34
        Me.Image1.TabStop = False
        '
        'Lblinfo
        '
        Me.Lblinfo.AutoSize = True
        Me.Lblinfo.BackColor = System.Drawing.SystemColors.Control
        Me.Lblinfo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblinfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lblinfo.Location = New System.Drawing.Point(35, 210)
        Me.Lblinfo.Name = "Lblinfo"
        Me.Lblinfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lblinfo.Size = New System.Drawing.Size(51, 11)
        Me.Lblinfo.TabIndex = 20
        Me.Lblinfo.Text = "Info"
        '
        '_Lblu_5
        '
        Me._Lblu_5.BackColor = System.Drawing.SystemColors.Control
        Me._Lblu_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Lblu_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lblu_5.Location = New System.Drawing.Point(280, 150)
        Me._Lblu_5.Name = "_Lblu_5"
        Me._Lblu_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lblu_5.Size = New System.Drawing.Size(51, 11)
        Me._Lblu_5.TabIndex = 19
        Me._Lblu_5.Text = " "
        Me._Lblu_5.Visible = False
        '
        'Fg2
        '
        Me.Fg2.BackColor = System.Drawing.Color.White
        Me.Fg2.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.Fg2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Fg2.Location = New System.Drawing.Point(8, 71)
        Me.Fg2.Name = "Fg2"
        Me.Fg2.Rows.DefaultSize = 19
        Me.Fg2.Size = New System.Drawing.Size(473, 216)
        Me.Fg2.StyleInfo = resources.GetString("Fg2.StyleInfo")
        Me.Fg2.TabIndex = 34
        Me.C1ThemeController1.SetTheme(Me.Fg2, "(none)")
        Me.Fg2.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'SSCommand1
        '
        Me.SSCommand1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SSCommand1.Location = New System.Drawing.Point(8, 293)
        Me.SSCommand1.Name = "SSCommand1"
        Me.SSCommand1.Size = New System.Drawing.Size(100, 23)
        Me.SSCommand1.TabIndex = 36
        '
        'TX
        '
        Me.TX.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TX.FormattingPrinter = ""
        Me.TX.Location = New System.Drawing.Point(10, 419)
        Me.TX.Name = "TX"
        Me.TX.Size = New System.Drawing.Size(840, 308)
        Me.TX.TabIndex = 37
        Me.TX.UserNames = Nothing
        '
        'Form_PortataUdometrici
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(489, 324)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Fg2)
        Me.Controls.Add(Me.SSCommand1)
        Me.Controls.Add(Me.TX)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 49)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_PortataUdometrici"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "4565"
        Me.Text = "Urban Drainage"
        Me.MNU1.ResumeLayout(False)
        Me.mnucalcola.ResumeLayout(False)
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fg2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
End Class
