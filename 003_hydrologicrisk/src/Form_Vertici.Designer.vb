<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_Vertici
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents Mnuexcel As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Mnustampa As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Mnucopia As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuincolla As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuesporta As System.Windows.Forms.ContextMenuStrip
	Public WithEvents mnunuovaasta As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuelimina As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnunuastes As System.Windows.Forms.ContextMenuStrip
	Public WithEvents Cmdcancel As System.Windows.Forms.Button
	Public WithEvents _Commandg_3 As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.Panel
	Public WithEvents cmdSearch As System.Windows.Forms.Button
	Public WithEvents SSPanel2 As System.Windows.Forms.Panel
	Public WithEvents FG2 As C1.Win.FlexGrid.C1FlexGrid
	Public WithEvents Frmbacino As System.Windows.Forms.Panel
	Public WithEvents Lblinfo As System.Windows.Forms.Label
	Public WithEvents LblinfoC As System.Windows.Forms.Label
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents Trv As System.Windows.Forms.TreeView
	Public WithEvents Tx As TXTextControl.TextControl
	Public WithEvents mnubacino As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnunuovobacino As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnueliminabacino As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Vertici))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuesporta = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Mnuexcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnustampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnucopia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuincolla = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnunuastes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnunuovaasta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuelimina = New System.Windows.Forms.ToolStripMenuItem()
        Me.Frame1 = New System.Windows.Forms.Panel()
        Me.Cmdcancel = New System.Windows.Forms.Button()
        Me._Commandg_3 = New System.Windows.Forms.Button()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.Frmbacino = New System.Windows.Forms.Panel()
        Me.SSPanel2 = New System.Windows.Forms.Panel()
        Me.FG2 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.Lblinfo = New System.Windows.Forms.Label()
        Me.LblinfoC = New System.Windows.Forms.Label()
        Me.Trv = New System.Windows.Forms.TreeView()
        Me.Tx = New TXTextControl.TextControl()
        Me.mnubacino = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnunuovobacino = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnueliminabacino = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.mnuesporta.SuspendLayout()
        Me.mnunuastes.SuspendLayout()
        Me.Frmbacino.SuspendLayout()
        CType(Me.FG2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuesporta
        '
        Me.mnuesporta.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnuexcel, Me.Mnustampa, Me.Mnucopia, Me.mnuincolla})
        Me.mnuesporta.Name = Global.Microsoft.VisualBasic.ChrW(5317)
        Me.mnuesporta.Size = New System.Drawing.Size(143, 92)
        Me.mnuesporta.Tag = Global.Microsoft.VisualBasic.ChrW(5328)
        Me.mnuesporta.Text = Global.Microsoft.VisualBasic.ChrW(5343)
        '
        'Mnuexcel
        '
        Me.Mnuexcel.Name = Global.Microsoft.VisualBasic.ChrW(5347)
        Me.Mnuexcel.Size = New System.Drawing.Size(142, 22)
        Me.Mnuexcel.Tag = Global.Microsoft.VisualBasic.ChrW(5374)
        Me.Mnuexcel.Text = Global.Microsoft.VisualBasic.ChrW(5130)
        '
        'Mnustampa
        '
        Me.Mnustampa.Name = Global.Microsoft.VisualBasic.ChrW(5144)
        Me.Mnustampa.Size = New System.Drawing.Size(142, 22)
        Me.Mnustampa.Tag = Global.Microsoft.VisualBasic.ChrW(5154)
        Me.Mnustampa.Text = Global.Microsoft.VisualBasic.ChrW(5160)
        '
        'Mnucopia
        '
        Me.Mnucopia.Name = Global.Microsoft.VisualBasic.ChrW(5206)
        Me.Mnucopia.Size = New System.Drawing.Size(142, 22)
        Me.Mnucopia.Tag = Global.Microsoft.VisualBasic.ChrW(5215)
        Me.Mnucopia.Text = Global.Microsoft.VisualBasic.ChrW(5220)
        '
        'mnuincolla
        '
        Me.mnuincolla.Name = Global.Microsoft.VisualBasic.ChrW(5226)
        Me.mnuincolla.Size = New System.Drawing.Size(142, 22)
        Me.mnuincolla.Tag = Global.Microsoft.VisualBasic.ChrW(5243)
        Me.mnuincolla.Text = Global.Microsoft.VisualBasic.ChrW(4992)
        '
        'mnunuastes
        '
        Me.mnunuastes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnunuovaasta, Me.mnuelimina})
        Me.mnunuastes.Name = Global.Microsoft.VisualBasic.ChrW(5040)
        Me.mnunuastes.Size = New System.Drawing.Size(196, 48)
        Me.mnunuastes.Tag = Global.Microsoft.VisualBasic.ChrW(4261)
        Me.mnunuastes.Text = Global.Microsoft.VisualBasic.ChrW(4276)
        '
        'mnunuovaasta
        '
        Me.mnunuovaasta.Name = Global.Microsoft.VisualBasic.ChrW(4301)
        Me.mnunuovaasta.Size = New System.Drawing.Size(195, 22)
        Me.mnunuovaasta.Tag = Global.Microsoft.VisualBasic.ChrW(4341)
        Me.mnunuovaasta.Text = Global.Microsoft.VisualBasic.ChrW(4347)
        '
        'mnuelimina
        '
        Me.mnuelimina.Name = Global.Microsoft.VisualBasic.ChrW(4123)
        Me.mnuelimina.Size = New System.Drawing.Size(195, 22)
        Me.mnuelimina.Tag = Global.Microsoft.VisualBasic.ChrW(4140)
        Me.mnuelimina.Text = Global.Microsoft.VisualBasic.ChrW(7954)
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(7962), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(808, 552)
        Me.Frame1.Name = Global.Microsoft.VisualBasic.ChrW(7977)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(171, 31)
        Me.Frame1.TabIndex = 9
        Me.Frame1.TabStop = True
        '
        'Cmdcancel
        '
        Me.Cmdcancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cmdcancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmdcancel.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(7984), 8.0!)
        Me.Cmdcancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmdcancel.Location = New System.Drawing.Point(511, 527)
        Me.Cmdcancel.Name = Global.Microsoft.VisualBasic.ChrW(8015)
        Me.Cmdcancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmdcancel.Size = New System.Drawing.Size(100, 23)
        Me.Cmdcancel.TabIndex = 11
        Me.Cmdcancel.Tag = Global.Microsoft.VisualBasic.ChrW(7868)
        Me.Cmdcancel.Text = Global.Microsoft.VisualBasic.ChrW(7424)
        Me.Cmdcancel.UseVisualStyleBackColor = False
        '
        '_Commandg_3
        '
        Me._Commandg_3.BackColor = System.Drawing.SystemColors.Control
        Me._Commandg_3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._Commandg_3.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(7984), 8.0!)
        Me._Commandg_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Commandg_3.Location = New System.Drawing.Point(405, 527)
        Me._Commandg_3.Name = Global.Microsoft.VisualBasic.ChrW(7438)
        Me._Commandg_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Commandg_3.Size = New System.Drawing.Size(100, 23)
        Me._Commandg_3.TabIndex = 10
        Me._Commandg_3.Tag = Global.Microsoft.VisualBasic.ChrW(7460)
        Me._Commandg_3.Text = Global.Microsoft.VisualBasic.ChrW(7465)
        Me._Commandg_3.UseVisualStyleBackColor = False
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(7962), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch.Location = New System.Drawing.Point(40, 564)
        Me.cmdSearch.Name = Global.Microsoft.VisualBasic.ChrW(7362)
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(27, 27)
        Me.cmdSearch.TabIndex = 7
        Me.cmdSearch.UseVisualStyleBackColor = False
        '
        'Frmbacino
        '
        Me.Frmbacino.BackColor = System.Drawing.SystemColors.Control
        Me.Frmbacino.Controls.Add(Me.SSPanel2)
        Me.Frmbacino.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(7962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frmbacino.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frmbacino.Location = New System.Drawing.Point(691, 49)
        Me.Frmbacino.Name = Global.Microsoft.VisualBasic.ChrW(7386)
        Me.Frmbacino.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frmbacino.Size = New System.Drawing.Size(391, 441)
        Me.Frmbacino.TabIndex = 3
        Me.Frmbacino.Text = Global.Microsoft.VisualBasic.ChrW(7171)
        '
        'SSPanel2
        '
        Me.SSPanel2.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(7984), 8.0!)
        Me.SSPanel2.Location = New System.Drawing.Point(3, 0)
        Me.SSPanel2.Name = Global.Microsoft.VisualBasic.ChrW(7178)
        Me.SSPanel2.Size = New System.Drawing.Size(386, 17)
        Me.SSPanel2.TabIndex = 4
        '
        'FG2
        '
        Me.FG2.BackColor = System.Drawing.Color.White
        Me.FG2.ColumnInfo = Global.Microsoft.VisualBasic.ChrW(7203)
        Me.FG2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.FG2.Location = New System.Drawing.Point(226, 74)
        Me.FG2.Name = Global.Microsoft.VisualBasic.ChrW(7259)
        Me.FG2.Rows.DefaultSize = 19
        Me.FG2.Size = New System.Drawing.Size(385, 447)
        Me.FG2.StyleInfo = resources.GetString(Global.Microsoft.VisualBasic.ChrW(7087))
        Me.FG2.TabIndex = 5
        Me.C1ThemeController1.SetTheme(Me.FG2, Global.Microsoft.VisualBasic.ChrW(7121))
        Me.FG2.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.Controls.Add(Me.Lblinfo)
        Me.Picture1.Controls.Add(Me.LblinfoC)
        Me.Picture1.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(7962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(-2, -3)
        Me.Picture1.Name = Global.Microsoft.VisualBasic.ChrW(6259)
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(631, 71)
        Me.Picture1.TabIndex = 0
        Me.Picture1.TabStop = True
        '
        'Lblinfo
        '
        Me.Lblinfo.BackColor = System.Drawing.SystemColors.Window
        Me.Lblinfo.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(7984), 8.0!)
        Me.Lblinfo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lblinfo.Location = New System.Drawing.Point(15, 25)
        Me.Lblinfo.Name = Global.Microsoft.VisualBasic.ChrW(2007)
        Me.Lblinfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lblinfo.Size = New System.Drawing.Size(571, 36)
        Me.Lblinfo.TabIndex = 2
        Me.Lblinfo.Text = Global.Microsoft.VisualBasic.ChrW(2007)
        '
        'LblinfoC
        '
        Me.LblinfoC.AutoSize = True
        Me.LblinfoC.BackColor = System.Drawing.Color.Transparent
        Me.LblinfoC.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(7984), 8.0!, System.Drawing.FontStyle.Bold)
        Me.LblinfoC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblinfoC.Location = New System.Drawing.Point(10, 5)
        Me.LblinfoC.Name = Global.Microsoft.VisualBasic.ChrW(2036)
        Me.LblinfoC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblinfoC.Size = New System.Drawing.Size(33, 13)
        Me.LblinfoC.TabIndex = 1
        Me.LblinfoC.Tag = Global.Microsoft.VisualBasic.ChrW(1848)
        Me.LblinfoC.Text = Global.Microsoft.VisualBasic.ChrW(1860)
        '
        'Trv
        '
        Me.Trv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Trv.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(7984), 8.0!)
        Me.Trv.HideSelection = False
        Me.Trv.Indent = 22
        Me.Trv.Location = New System.Drawing.Point(8, 74)
        Me.Trv.Name = Global.Microsoft.VisualBasic.ChrW(1533)
        Me.Trv.Size = New System.Drawing.Size(212, 447)
        Me.Trv.TabIndex = 6
        '
        'Tx
        '
        Me.Tx.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(7962), 10.0!)
        Me.Tx.FormattingPrinter = Global.Microsoft.VisualBasic.ChrW(1289)
        Me.Tx.Location = New System.Drawing.Point(25, 634)
        Me.Tx.Name = Global.Microsoft.VisualBasic.ChrW(694)
        Me.Tx.Size = New System.Drawing.Size(770, 348)
        Me.Tx.TabIndex = 8
        Me.Tx.UserNames = Nothing
        '
        'mnubacino
        '
        Me.mnubacino.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnunuovobacino, Me.mnueliminabacino})
        Me.mnubacino.Name = Global.Microsoft.VisualBasic.ChrW(697)
        Me.mnubacino.Size = New System.Drawing.Size(54, 20)
        Me.mnubacino.Tag = Global.Microsoft.VisualBasic.ChrW(732)
        Me.mnubacino.Text = Global.Microsoft.VisualBasic.ChrW(738)
        '
        'mnunuovobacino
        '
        Me.mnunuovobacino.Name = Global.Microsoft.VisualBasic.ChrW(753)
        Me.mnunuovobacino.Size = New System.Drawing.Size(149, 22)
        Me.mnunuovobacino.Tag = Global.Microsoft.VisualBasic.ChrW(518)
        Me.mnunuovobacino.Text = Global.Microsoft.VisualBasic.ChrW(599)
        '
        'mnueliminabacino
        '
        Me.mnueliminabacino.Name = Global.Microsoft.VisualBasic.ChrW(618)
        Me.mnueliminabacino.Size = New System.Drawing.Size(149, 22)
        Me.mnueliminabacino.Tag = Global.Microsoft.VisualBasic.ChrW(4053)
        Me.mnueliminabacino.Text = Global.Microsoft.VisualBasic.ChrW(4084)
        '
        'MainMenu1
        '
        Me.MainMenu1.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(7984), 8.0!)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnubacino})
        Me.MainMenu1.Location = New System.Drawing.Point(5, 5)
        Me.MainMenu1.Name = Global.Microsoft.VisualBasic.ChrW(3852)
        Me.MainMenu1.Size = New System.Drawing.Size(1229, 24)
        Me.MainMenu1.TabIndex = 10
        Me.MainMenu1.Visible = False
        '
        'C1ThemeController1
        '
        '
        'Form_Vertici
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(619, 558)
        Me.Controls.Add(Me.FG2)
        Me.Controls.Add(Me.Cmdcancel)
        Me.Controls.Add(Me._Commandg_3)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.Frmbacino)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Trv)
        Me.Controls.Add(Me.Tx)
        Me.Controls.Add(Me.MainMenu1)
        Me.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(3875), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(385, 240)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Global.Microsoft.VisualBasic.ChrW(3882)
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = Global.Microsoft.VisualBasic.ChrW(2691)
        Me.Text = Global.Microsoft.VisualBasic.ChrW(2131)
        Me.mnuesporta.ResumeLayout(False)
        Me.mnunuastes.ResumeLayout(False)
        Me.Frmbacino.ResumeLayout(False)
        CType(Me.FG2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
