<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_OPZCALCOLO
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Cmdcancel As System.Windows.Forms.Button
    Public WithEvents _Commandg_1 As System.Windows.Forms.Button
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents Lblinfo As System.Windows.Forms.Label
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents TxtScansione As System.Windows.Forms.TextBox
    Public WithEvents LblV As System.Windows.Forms.Label
    Public WithEvents FGCV As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents _OptV_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptV_0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents LblM As System.Windows.Forms.Label
    Public WithEvents FGCM As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents _OptM_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptM_0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_OPZCALCOLO))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cmdcancel = New System.Windows.Forms.Button()
        Me._Commandg_1 = New System.Windows.Forms.Button()
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Lblinfo = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.TxtScansione = New System.Windows.Forms.TextBox()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.LblV = New System.Windows.Forms.Label()
        Me.FGCV = New C1.Win.FlexGrid.C1FlexGrid()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me._OptV_1 = New System.Windows.Forms.RadioButton()
        Me._OptV_0 = New System.Windows.Forms.RadioButton()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.LblM = New System.Windows.Forms.Label()
        Me.FGCM = New C1.Win.FlexGrid.C1FlexGrid()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me._OptM_1 = New System.Windows.Forms.RadioButton()
        Me._OptM_0 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.Picture1.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        CType(Me.FGCV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        CType(Me.FGCM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame4.SuspendLayout()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cmdcancel
        '
        Me.Cmdcancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cmdcancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmdcancel.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Cmdcancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmdcancel.Location = New System.Drawing.Point(204, 424)
        Me.Cmdcancel.Name = "Cmdcancel"
        Me.Cmdcancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmdcancel.Size = New System.Drawing.Size(100, 23)
        Me.Cmdcancel.TabIndex = 19
        Me.Cmdcancel.Tag = "1"
        Me.Cmdcancel.Text = "Esci"
        Me.Cmdcancel.UseVisualStyleBackColor = False
        '
        '_Commandg_1
        '
        Me._Commandg_1.BackColor = System.Drawing.SystemColors.Control
        Me._Commandg_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._Commandg_1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Commandg_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Commandg_1.Location = New System.Drawing.Point(310, 424)
        Me._Commandg_1.Name = "_Commandg_1"
        Me._Commandg_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Commandg_1.Size = New System.Drawing.Size(100, 23)
        Me._Commandg_1.TabIndex = 18
        Me._Commandg_1.Tag = "2"
        Me._Commandg_1.Text = "Applica"
        Me._Commandg_1.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.Controls.Add(Me.Image1)
        Me.Picture1.Controls.Add(Me.Lblinfo)
        Me.Picture1.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(428, 66)
        Me.Picture1.TabIndex = 10
        Me.Picture1.TabStop = True
        '
        'Image1
        '
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(12, 12)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(32, 32)
        Me.Image1.TabIndex = 0
        Me.Image1.TabStop = False
        '
        'Lblinfo
        '
        Me.Lblinfo.BackColor = System.Drawing.Color.Transparent
        Me.Lblinfo.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Lblinfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lblinfo.Location = New System.Drawing.Point(52, 5)
        Me.Lblinfo.Name = "Lblinfo"
        Me.Lblinfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lblinfo.Size = New System.Drawing.Size(350, 51)
        Me.Lblinfo.TabIndex = 11
        Me.Lblinfo.Text = "Scegliere le opzioni di calcolo"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.TxtScansione)
        Me.Frame1.Controls.Add(Me.SSTab1)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(10, 75)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(403, 343)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Tag = "3"
        Me.Frame1.Text = "Dati di Forma"
        '
        'TxtScansione
        '
        Me.TxtScansione.AcceptsReturn = True
        Me.TxtScansione.BackColor = System.Drawing.SystemColors.Window
        Me.TxtScansione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtScansione.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TxtScansione.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtScansione.Location = New System.Drawing.Point(340, 313)
        Me.TxtScansione.MaxLength = 0
        Me.TxtScansione.Name = "TxtScansione"
        Me.TxtScansione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtScansione.Size = New System.Drawing.Size(52, 22)
        Me.TxtScansione.TabIndex = 8
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(15, 20)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 1
        Me.SSTab1.Size = New System.Drawing.Size(381, 287)
        Me.SSTab1.TabIndex = 1
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.LblV)
        Me._SSTab1_TabPage0.Controls.Add(Me.FGCV)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame3)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Padding = New System.Windows.Forms.Padding(5)
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(373, 261)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Tag = "4"
        Me._SSTab1_TabPage0.Text = "Idrologia"
        '
        'LblV
        '
        Me.LblV.AutoSize = True
        Me.LblV.BackColor = System.Drawing.SystemColors.Control
        Me.LblV.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.LblV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblV.Location = New System.Drawing.Point(8, 90)
        Me.LblV.Name = "LblV"
        Me.LblV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblV.Size = New System.Drawing.Size(214, 13)
        Me.LblV.TabIndex = 7
        Me.LblV.Tag = "5"
        Me.LblV.Text = "Tempi di ritorno e portate al colmo assegnati"
        '
        'FGCV
        '
        Me.FGCV.BackColor = System.Drawing.Color.White
        Me.FGCV.ColumnInfo = "3,1,0,0,0,0,Columns:0{Visible:=False;}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.FGCV.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FGCV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.FGCV.Location = New System.Drawing.Point(8, 110)
        Me.FGCV.Name = "FGCV"
        Me.FGCV.Rows.DefaultSize = 21
        Me.FGCV.Size = New System.Drawing.Size(357, 143)
        Me.FGCV.StyleInfo = resources.GetString("FGCV.StyleInfo")
        Me.FGCV.TabIndex = 4
        Me.C1ThemeController1.SetTheme(Me.FGCV, "(default)")
        Me.FGCV.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me._OptV_1)
        Me.Frame3.Controls.Add(Me._OptV_0)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(357, 75)
        Me.Frame3.TabIndex = 3
        Me.Frame3.TabStop = False
        Me.Frame3.Tag = "6"
        Me.Frame3.Text = "Funzionamento Sezioni intermedie nel caso di un solo ramo"
        '
        '_OptV_1
        '
        Me._OptV_1.AutoSize = True
        Me._OptV_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptV_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._OptV_1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._OptV_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptV_1.Location = New System.Drawing.Point(8, 47)
        Me._OptV_1.Name = "_OptV_1"
        Me._OptV_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptV_1.Size = New System.Drawing.Size(235, 18)
        Me._OptV_1.TabIndex = 17
        Me._OptV_1.TabStop = True
        Me._OptV_1.Tag = "7"
        Me._OptV_1.Text = "molto distanti (vedi circolare)"
        Me._OptV_1.UseVisualStyleBackColor = False
        '
        '_OptV_0
        '
        Me._OptV_0.AutoSize = True
        Me._OptV_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptV_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._OptV_0.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._OptV_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptV_0.Location = New System.Drawing.Point(8, 23)
        Me._OptV_0.Name = "_OptV_0"
        Me._OptV_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptV_0.Size = New System.Drawing.Size(196, 18)
        Me._OptV_0.TabIndex = 16
        Me._OptV_0.TabStop = True
        Me._OptV_0.Tag = "8"
        Me._OptV_0.Text = "confluenti "
        Me._OptV_0.UseVisualStyleBackColor = False
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.LblM)
        Me._SSTab1_TabPage1.Controls.Add(Me.FGCM)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame4)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Padding = New System.Windows.Forms.Padding(5)
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(373, 261)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Tag = "9"
        Me._SSTab1_TabPage1.Text = "Meteo"
        '
        'LblM
        '
        Me.LblM.AutoSize = True
        Me.LblM.BackColor = System.Drawing.SystemColors.Control
        Me.LblM.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.LblM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblM.Location = New System.Drawing.Point(8, 86)
        Me.LblM.Name = "LblM"
        Me.LblM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblM.Size = New System.Drawing.Size(224, 13)
        Me.LblM.TabIndex = 6
        Me.LblM.Tag = "10"
        Me.LblM.Text = "Tempi di ritorno e Portate al colmo"
        '
        'FGCM
        '
        Me.FGCM.BackColor = System.Drawing.Color.White
        Me.FGCM.ColumnInfo = "3,1,0,0,0,0,Columns:0{Visible:=False;}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.FGCM.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FGCM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.FGCM.Location = New System.Drawing.Point(8, 102)
        Me.FGCM.Name = "FGCM"
        Me.FGCM.Rows.DefaultSize = 21
        Me.FGCM.Size = New System.Drawing.Size(357, 111)
        Me.FGCM.StyleInfo = resources.GetString("FGCM.StyleInfo")
        Me.FGCM.TabIndex = 5
        Me.C1ThemeController1.SetTheme(Me.FGCM, "(default)")
        Me.FGCM.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me._OptM_1)
        Me.Frame4.Controls.Add(Me._OptM_0)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 8)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(357, 75)
        Me.Frame4.TabIndex = 2
        Me.Frame4.TabStop = False
        Me.Frame4.Tag = "11"
        Me.Frame4.Text = "Funzionamento"
        '
        '_OptM_1
        '
        Me._OptM_1.AutoSize = True
        Me._OptM_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptM_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._OptM_1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._OptM_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptM_1.Location = New System.Drawing.Point(8, 47)
        Me._OptM_1.Name = "_OptM_1"
        Me._OptM_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptM_1.Size = New System.Drawing.Size(235, 18)
        Me._OptM_1.TabIndex = 14
        Me._OptM_1.TabStop = True
        Me._OptM_1.Tag = "7"
        Me._OptM_1.Text = "molto distanti (vedi circolare)"
        Me._OptM_1.UseVisualStyleBackColor = False
        '
        '_OptM_0
        '
        Me._OptM_0.AutoSize = True
        Me._OptM_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptM_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._OptM_0.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._OptM_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptM_0.Location = New System.Drawing.Point(8, 23)
        Me._OptM_0.Name = "_OptM_0"
        Me._OptM_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptM_0.Size = New System.Drawing.Size(196, 18)
        Me._OptM_0.TabIndex = 13
        Me._OptM_0.TabStop = True
        Me._OptM_0.Tag = "8"
        Me._OptM_0.Text = "confluenti "
        Me._OptM_0.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 316)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(246, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Tag = "12"
        Me.Label1.Text = "Scansione sezione - Distanza punti in m:"
        '
        'FRM_OPZCALCOLO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(422, 459)
        Me.Controls.Add(Me.Cmdcancel)
        Me.Controls.Add(Me._Commandg_1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_OPZCALCOLO"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "1"
        Me.Text = "Calcolo idraulico"
        Me.Picture1.ResumeLayout(False)
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me._SSTab1_TabPage0.PerformLayout()
        CType(Me.FGCV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me._SSTab1_TabPage1.PerformLayout()
        CType(Me.FGCM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
End Class
