<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_NewTCEV
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents FG2 As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents TBElaborazione_Approssimazione As System.Windows.Forms.TextBox
    Public WithEvents TBElaborazione_NumeroItarazioni As System.Windows.Forms.TextBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents TBElaborazione_DimensioneSerie As System.Windows.Forms.TextBox
    Public WithEvents TBElaborazione_Minimo As System.Windows.Forms.TextBox
    Public WithEvents TBElaborazione_Massimo As System.Windows.Forms.TextBox
    Public WithEvents TBElaborazione_Media As System.Windows.Forms.TextBox
    Public WithEvents TBElaborazione_DevStandard As System.Windows.Forms.TextBox
    Public WithEvents TBElaborazione_CoefVariazione As System.Windows.Forms.TextBox
    Public WithEvents TBElaborazione_CoefAsimmetria As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents PushCalcolo As System.Windows.Forms.Button
    Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents FGTr As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents Trv As System.Windows.Forms.TreeView
    Public WithEvents FGQ As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents _SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Picture3 As System.Windows.Forms.Panel
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents RdBTCEV3 As System.Windows.Forms.RadioButton
    Public WithEvents RdBTCEV2 As System.Windows.Forms.RadioButton
    Public WithEvents RdBTCEV1 As System.Windows.Forms.RadioButton
    Public WithEvents RdBTCEV0 As System.Windows.Forms.RadioButton
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents TBDescrizione As System.Windows.Forms.TextBox
    Public WithEvents TBValoreMedio As System.Windows.Forms.TextBox
    Public WithEvents TBTeta2 As System.Windows.Forms.TextBox
    Public WithEvents TBLamda2 As System.Windows.Forms.TextBox
    Public WithEvents TBTeta1 As System.Windows.Forms.TextBox
    Public WithEvents TBLamda1 As System.Windows.Forms.TextBox
    Public WithEvents TBTetaA As System.Windows.Forms.TextBox
    Public WithEvents TBLamdaA As System.Windows.Forms.TextBox
    Public WithEvents CmbZona As System.Windows.Forms.ComboBox
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents LBValoreMedio As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents PushApplica As System.Windows.Forms.Button
    Public WithEvents PushHelp As System.Windows.Forms.Button
    Public WithEvents PushAnnulla As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_NewTCEV))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.FG2 = New C1.Win.FlexGrid.C1FlexGrid()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TBElaborazione_Approssimazione = New System.Windows.Forms.TextBox()
        Me.TBElaborazione_NumeroItarazioni = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TBElaborazione_DimensioneSerie = New System.Windows.Forms.TextBox()
        Me.TBElaborazione_Minimo = New System.Windows.Forms.TextBox()
        Me.TBElaborazione_Massimo = New System.Windows.Forms.TextBox()
        Me.TBElaborazione_Media = New System.Windows.Forms.TextBox()
        Me.TBElaborazione_DevStandard = New System.Windows.Forms.TextBox()
        Me.TBElaborazione_CoefVariazione = New System.Windows.Forms.TextBox()
        Me.TBElaborazione_CoefAsimmetria = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PushCalcolo = New System.Windows.Forms.Button()
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.FGTr = New C1.Win.FlexGrid.C1FlexGrid()
        Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.Trv = New System.Windows.Forms.TreeView()
        Me.FGQ = New C1.Win.FlexGrid.C1FlexGrid()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Picture3 = New System.Windows.Forms.Panel()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RdBTCEV3 = New System.Windows.Forms.RadioButton()
        Me.RdBTCEV2 = New System.Windows.Forms.RadioButton()
        Me.RdBTCEV1 = New System.Windows.Forms.RadioButton()
        Me.RdBTCEV0 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TBDescrizione = New System.Windows.Forms.TextBox()
        Me.TBValoreMedio = New System.Windows.Forms.TextBox()
        Me.TBTeta2 = New System.Windows.Forms.TextBox()
        Me.TBLamda2 = New System.Windows.Forms.TextBox()
        Me.TBTeta1 = New System.Windows.Forms.TextBox()
        Me.TBLamda1 = New System.Windows.Forms.TextBox()
        Me.TBTetaA = New System.Windows.Forms.TextBox()
        Me.TBLamdaA = New System.Windows.Forms.TextBox()
        Me.CmbZona = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LBValoreMedio = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PushApplica = New System.Windows.Forms.Button()
        Me.PushHelp = New System.Windows.Forms.Button()
        Me.PushAnnulla = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_Apri = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMI_Copia = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Incolla = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMI_CancellaBitmap = New System.Windows.Forms.ToolStripMenuItem()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        CType(Me.FG2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        CType(Me.FGTr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._SSTab1_TabPage3.SuspendLayout()
        CType(Me.FGQ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture3.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
        Me.SSTab1.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(377, 95)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(340, 386)
        Me.SSTab1.TabIndex = 34
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.Label21)
        Me._SSTab1_TabPage0.Controls.Add(Me.FG2)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Padding = New System.Windows.Forms.Padding(5)
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(332, 360)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "Serie"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(8, 326)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(316, 39)
        Me.Label21.TabIndex = 36
        Me.Label21.Text = "E' possile copiare le serie storiche da Excel ed incollarle nel foglio, anche vis" & _
    "e-versa."
        '
        'FG2
        '
        Me.FG2.BackColor = System.Drawing.Color.White
        Me.FG2.ColumnInfo = "10,16,0,1,0,90,"
        Me.FG2.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.FG2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.FG2.Location = New System.Drawing.Point(8, 8)
        Me.FG2.Name = "FG2"
        Me.FG2.Rows.DefaultSize = 21
        Me.FG2.Size = New System.Drawing.Size(316, 314)
        Me.FG2.StyleInfo = resources.GetString("FG2.StyleInfo")
        Me.FG2.TabIndex = 35
        Me.C1ThemeController1.SetTheme(Me.FG2, "ControlLight")
        Me.FG2.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.GroupBox4)
        Me._SSTab1_TabPage1.Controls.Add(Me.GroupBox3)
        Me._SSTab1_TabPage1.Controls.Add(Me.PushCalcolo)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Padding = New System.Windows.Forms.Padding(5)
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(332, 360)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "Dettagli Stima"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.TBElaborazione_Approssimazione)
        Me.GroupBox4.Controls.Add(Me.TBElaborazione_NumeroItarazioni)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox4.Location = New System.Drawing.Point(8, 239)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox4.Size = New System.Drawing.Size(316, 83)
        Me.GroupBox4.TabIndex = 37
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Processo di ottimizzazione numerica"
        '
        'TBElaborazione_Approssimazione
        '
        Me.TBElaborazione_Approssimazione.AcceptsReturn = True
        Me.TBElaborazione_Approssimazione.BackColor = System.Drawing.SystemColors.Window
        Me.TBElaborazione_Approssimazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBElaborazione_Approssimazione.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBElaborazione_Approssimazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBElaborazione_Approssimazione.Location = New System.Drawing.Point(256, 51)
        Me.TBElaborazione_Approssimazione.MaxLength = 0
        Me.TBElaborazione_Approssimazione.Name = "TBElaborazione_Approssimazione"
        Me.TBElaborazione_Approssimazione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBElaborazione_Approssimazione.Size = New System.Drawing.Size(52, 22)
        Me.TBElaborazione_Approssimazione.TabIndex = 39
        Me.TBElaborazione_Approssimazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBElaborazione_NumeroItarazioni
        '
        Me.TBElaborazione_NumeroItarazioni.AcceptsReturn = True
        Me.TBElaborazione_NumeroItarazioni.BackColor = System.Drawing.SystemColors.Window
        Me.TBElaborazione_NumeroItarazioni.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBElaborazione_NumeroItarazioni.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBElaborazione_NumeroItarazioni.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBElaborazione_NumeroItarazioni.Location = New System.Drawing.Point(256, 23)
        Me.TBElaborazione_NumeroItarazioni.MaxLength = 0
        Me.TBElaborazione_NumeroItarazioni.Name = "TBElaborazione_NumeroItarazioni"
        Me.TBElaborazione_NumeroItarazioni.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBElaborazione_NumeroItarazioni.Size = New System.Drawing.Size(52, 22)
        Me.TBElaborazione_NumeroItarazioni.TabIndex = 38
        Me.TBElaborazione_NumeroItarazioni.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 54)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(95, 13)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "Approssimazione"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(112, 13)
        Me.Label15.TabIndex = 40
        Me.Label15.Text = "Numero Iterazioni"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.TBElaborazione_DimensioneSerie)
        Me.GroupBox3.Controls.Add(Me.TBElaborazione_Minimo)
        Me.GroupBox3.Controls.Add(Me.TBElaborazione_Massimo)
        Me.GroupBox3.Controls.Add(Me.TBElaborazione_Media)
        Me.GroupBox3.Controls.Add(Me.TBElaborazione_DevStandard)
        Me.GroupBox3.Controls.Add(Me.TBElaborazione_CoefVariazione)
        Me.GroupBox3.Controls.Add(Me.TBElaborazione_CoefAsimmetria)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(316, 225)
        Me.GroupBox3.TabIndex = 42
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Elaborazione Statistica"
        '
        'TBElaborazione_DimensioneSerie
        '
        Me.TBElaborazione_DimensioneSerie.AcceptsReturn = True
        Me.TBElaborazione_DimensioneSerie.BackColor = System.Drawing.SystemColors.Window
        Me.TBElaborazione_DimensioneSerie.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBElaborazione_DimensioneSerie.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBElaborazione_DimensioneSerie.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBElaborazione_DimensioneSerie.Location = New System.Drawing.Point(256, 23)
        Me.TBElaborazione_DimensioneSerie.MaxLength = 0
        Me.TBElaborazione_DimensioneSerie.Name = "TBElaborazione_DimensioneSerie"
        Me.TBElaborazione_DimensioneSerie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBElaborazione_DimensioneSerie.Size = New System.Drawing.Size(52, 22)
        Me.TBElaborazione_DimensioneSerie.TabIndex = 49
        Me.TBElaborazione_DimensioneSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBElaborazione_Minimo
        '
        Me.TBElaborazione_Minimo.AcceptsReturn = True
        Me.TBElaborazione_Minimo.BackColor = System.Drawing.SystemColors.Window
        Me.TBElaborazione_Minimo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBElaborazione_Minimo.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBElaborazione_Minimo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBElaborazione_Minimo.Location = New System.Drawing.Point(256, 51)
        Me.TBElaborazione_Minimo.MaxLength = 0
        Me.TBElaborazione_Minimo.Name = "TBElaborazione_Minimo"
        Me.TBElaborazione_Minimo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBElaborazione_Minimo.Size = New System.Drawing.Size(52, 22)
        Me.TBElaborazione_Minimo.TabIndex = 48
        Me.TBElaborazione_Minimo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBElaborazione_Massimo
        '
        Me.TBElaborazione_Massimo.AcceptsReturn = True
        Me.TBElaborazione_Massimo.BackColor = System.Drawing.SystemColors.Window
        Me.TBElaborazione_Massimo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBElaborazione_Massimo.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBElaborazione_Massimo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBElaborazione_Massimo.Location = New System.Drawing.Point(256, 79)
        Me.TBElaborazione_Massimo.MaxLength = 0
        Me.TBElaborazione_Massimo.Name = "TBElaborazione_Massimo"
        Me.TBElaborazione_Massimo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBElaborazione_Massimo.Size = New System.Drawing.Size(52, 22)
        Me.TBElaborazione_Massimo.TabIndex = 47
        Me.TBElaborazione_Massimo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBElaborazione_Media
        '
        Me.TBElaborazione_Media.AcceptsReturn = True
        Me.TBElaborazione_Media.BackColor = System.Drawing.SystemColors.Window
        Me.TBElaborazione_Media.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBElaborazione_Media.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBElaborazione_Media.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBElaborazione_Media.Location = New System.Drawing.Point(256, 107)
        Me.TBElaborazione_Media.MaxLength = 0
        Me.TBElaborazione_Media.Name = "TBElaborazione_Media"
        Me.TBElaborazione_Media.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBElaborazione_Media.Size = New System.Drawing.Size(52, 22)
        Me.TBElaborazione_Media.TabIndex = 46
        Me.TBElaborazione_Media.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBElaborazione_DevStandard
        '
        Me.TBElaborazione_DevStandard.AcceptsReturn = True
        Me.TBElaborazione_DevStandard.BackColor = System.Drawing.SystemColors.Window
        Me.TBElaborazione_DevStandard.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBElaborazione_DevStandard.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBElaborazione_DevStandard.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBElaborazione_DevStandard.Location = New System.Drawing.Point(256, 135)
        Me.TBElaborazione_DevStandard.MaxLength = 0
        Me.TBElaborazione_DevStandard.Name = "TBElaborazione_DevStandard"
        Me.TBElaborazione_DevStandard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBElaborazione_DevStandard.Size = New System.Drawing.Size(52, 22)
        Me.TBElaborazione_DevStandard.TabIndex = 45
        Me.TBElaborazione_DevStandard.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBElaborazione_CoefVariazione
        '
        Me.TBElaborazione_CoefVariazione.AcceptsReturn = True
        Me.TBElaborazione_CoefVariazione.BackColor = System.Drawing.SystemColors.Window
        Me.TBElaborazione_CoefVariazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBElaborazione_CoefVariazione.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBElaborazione_CoefVariazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBElaborazione_CoefVariazione.Location = New System.Drawing.Point(256, 163)
        Me.TBElaborazione_CoefVariazione.MaxLength = 0
        Me.TBElaborazione_CoefVariazione.Name = "TBElaborazione_CoefVariazione"
        Me.TBElaborazione_CoefVariazione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBElaborazione_CoefVariazione.Size = New System.Drawing.Size(52, 22)
        Me.TBElaborazione_CoefVariazione.TabIndex = 44
        Me.TBElaborazione_CoefVariazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBElaborazione_CoefAsimmetria
        '
        Me.TBElaborazione_CoefAsimmetria.AcceptsReturn = True
        Me.TBElaborazione_CoefAsimmetria.BackColor = System.Drawing.SystemColors.Window
        Me.TBElaborazione_CoefAsimmetria.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBElaborazione_CoefAsimmetria.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBElaborazione_CoefAsimmetria.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBElaborazione_CoefAsimmetria.Location = New System.Drawing.Point(256, 191)
        Me.TBElaborazione_CoefAsimmetria.MaxLength = 0
        Me.TBElaborazione_CoefAsimmetria.Name = "TBElaborazione_CoefAsimmetria"
        Me.TBElaborazione_CoefAsimmetria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBElaborazione_CoefAsimmetria.Size = New System.Drawing.Size(52, 22)
        Me.TBElaborazione_CoefAsimmetria.TabIndex = 43
        Me.TBElaborazione_CoefAsimmetria.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(95, 13)
        Me.Label8.TabIndex = 57
        Me.Label8.Text = "Dimensione serie"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 56
        Me.Label9.Text = "Minimo"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 82)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(52, 13)
        Me.Label10.TabIndex = 55
        Me.Label10.Text = "Massimo"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 110)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 54
        Me.Label11.Text = "Media"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 138)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(79, 13)
        Me.Label12.TabIndex = 53
        Me.Label12.Text = "Dev. Standard"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 166)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(90, 13)
        Me.Label13.TabIndex = 52
        Me.Label13.Text = "Coef. Variazione"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(63, 245)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(96, 13)
        Me.Label14.TabIndex = 51
        Me.Label14.Text = "Coef. Asimmetria"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 194)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(96, 13)
        Me.Label17.TabIndex = 50
        Me.Label17.Text = "Coef. Asimmetria"
        '
        'PushCalcolo
        '
        Me.PushCalcolo.BackColor = System.Drawing.SystemColors.Control
        Me.PushCalcolo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PushCalcolo.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.PushCalcolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PushCalcolo.Location = New System.Drawing.Point(231, 328)
        Me.PushCalcolo.Name = "PushCalcolo"
        Me.PushCalcolo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PushCalcolo.Size = New System.Drawing.Size(93, 25)
        Me.PushCalcolo.TabIndex = 58
        Me.PushCalcolo.Text = "Calcolo"
        Me.PushCalcolo.UseVisualStyleBackColor = False
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.Controls.Add(Me.FGTr)
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Padding = New System.Windows.Forms.Padding(5)
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(332, 360)
        Me._SSTab1_TabPage2.TabIndex = 2
        Me._SSTab1_TabPage2.Text = "Q/Q_tr"
        '
        'FGTr
        '
        Me.FGTr.BackColor = System.Drawing.Color.White
        Me.FGTr.ColumnInfo = "10,16,0,1,0,90,"
        Me.FGTr.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.FGTr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.FGTr.Location = New System.Drawing.Point(8, 8)
        Me.FGTr.Name = "FGTr"
        Me.FGTr.Rows.DefaultSize = 21
        Me.FGTr.Size = New System.Drawing.Size(316, 344)
        Me.FGTr.StyleInfo = resources.GetString("FGTr.StyleInfo")
        Me.FGTr.TabIndex = 59
        Me.C1ThemeController1.SetTheme(Me.FGTr, "ControlLight")
        Me.FGTr.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        '_SSTab1_TabPage3
        '
        Me._SSTab1_TabPage3.Controls.Add(Me.Trv)
        Me._SSTab1_TabPage3.Controls.Add(Me.FGQ)
        Me._SSTab1_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
        Me._SSTab1_TabPage3.Padding = New System.Windows.Forms.Padding(5)
        Me._SSTab1_TabPage3.Size = New System.Drawing.Size(332, 360)
        Me._SSTab1_TabPage3.TabIndex = 3
        Me._SSTab1_TabPage3.Text = "Sezioni Chiusura"
        '
        'Trv
        '
        Me.Trv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Trv.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Trv.FullRowSelect = True
        Me.Trv.HideSelection = False
        Me.Trv.Location = New System.Drawing.Point(8, 8)
        Me.Trv.Name = "Trv"
        Me.Trv.Size = New System.Drawing.Size(316, 92)
        Me.Trv.TabIndex = 61
        '
        'FGQ
        '
        Me.FGQ.BackColor = System.Drawing.Color.White
        Me.FGQ.ColumnInfo = "10,16,0,1,0,90,"
        Me.FGQ.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.FGQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.FGQ.Location = New System.Drawing.Point(8, 106)
        Me.FGQ.Name = "FGQ"
        Me.FGQ.Rows.DefaultSize = 21
        Me.FGQ.Size = New System.Drawing.Size(316, 246)
        Me.FGQ.StyleInfo = resources.GetString("FGQ.StyleInfo")
        Me.FGQ.TabIndex = 60
        Me.C1ThemeController1.SetTheme(Me.FGQ, "ControlLight")
        Me.FGQ.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Command2.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(8, 487)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(100, 23)
        Me.Command2.TabIndex = 16
        Me.Command2.Text = "Stampa Dati"
        Me.Command2.UseVisualStyleBackColor = False
        Me.Command2.Visible = False
        '
        'Picture3
        '
        Me.Picture3.BackColor = System.Drawing.SystemColors.Window
        Me.Picture3.Controls.Add(Me.Picture1)
        Me.Picture3.Controls.Add(Me.ProgressBar1)
        Me.Picture3.Controls.Add(Me.Label19)
        Me.Picture3.Controls.Add(Me.Label18)
        Me.Picture3.Font = New System.Drawing.Font("MS Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture3.Location = New System.Drawing.Point(-4, 0)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture3.Size = New System.Drawing.Size(753, 89)
        Me.Picture3.TabIndex = 0
        Me.Picture3.TabStop = True
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.Font = New System.Drawing.Font("MS Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
        Me.Picture1.Location = New System.Drawing.Point(396, 8)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(317, 55)
        Me.Picture1.TabIndex = 1
        Me.Picture1.TabStop = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(396, 68)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(289, 17)
        Me.ProgressBar1.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(24, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(341, 53)
        Me.Label19.TabIndex = 32
        Me.Label19.Text = "Per effettuare un nuovo inserimento ricordarsi di Salvare i dati con il pulsante " &
    "'Applica'"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("MS Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(24, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(185, 13)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "Inserimento dati sezioni di chiusura"
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Command1.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(114, 487)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(100, 23)
        Me.Command1.TabIndex = 17
        Me.Command1.Text = "Command1"
        Me.Command1.UseVisualStyleBackColor = False
        Me.Command1.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.RdBTCEV3)
        Me.GroupBox2.Controls.Add(Me.RdBTCEV2)
        Me.GroupBox2.Controls.Add(Me.RdBTCEV1)
        Me.GroupBox2.Controls.Add(Me.RdBTCEV0)
        Me.GroupBox2.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(8, 95)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(363, 76)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tipo Stima "
        '
        'RdBTCEV3
        '
        Me.RdBTCEV3.AutoSize = True
        Me.RdBTCEV3.BackColor = System.Drawing.SystemColors.Control
        Me.RdBTCEV3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RdBTCEV3.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.RdBTCEV3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RdBTCEV3.Location = New System.Drawing.Point(8, 23)
        Me.RdBTCEV3.Name = "RdBTCEV3"
        Me.RdBTCEV3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RdBTCEV3.Size = New System.Drawing.Size(99, 18)
        Me.RdBTCEV3.TabIndex = 3
        Me.RdBTCEV3.Text = "Con predet VM"
        Me.RdBTCEV3.UseVisualStyleBackColor = False
        '
        'RdBTCEV2
        '
        Me.RdBTCEV2.AutoSize = True
        Me.RdBTCEV2.BackColor = System.Drawing.SystemColors.Control
        Me.RdBTCEV2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RdBTCEV2.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.RdBTCEV2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RdBTCEV2.Location = New System.Drawing.Point(8, 47)
        Me.RdBTCEV2.Name = "RdBTCEV2"
        Me.RdBTCEV2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RdBTCEV2.Size = New System.Drawing.Size(99, 18)
        Me.RdBTCEV2.TabIndex = 5
        Me.RdBTCEV2.Text = "Con predet L1"
        Me.RdBTCEV2.UseVisualStyleBackColor = False
        '
        'RdBTCEV1
        '
        Me.RdBTCEV1.AutoSize = True
        Me.RdBTCEV1.BackColor = System.Drawing.SystemColors.Control
        Me.RdBTCEV1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RdBTCEV1.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.RdBTCEV1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RdBTCEV1.Location = New System.Drawing.Point(146, 23)
        Me.RdBTCEV1.Name = "RdBTCEV1"
        Me.RdBTCEV1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RdBTCEV1.Size = New System.Drawing.Size(99, 18)
        Me.RdBTCEV1.TabIndex = 4
        Me.RdBTCEV1.Text = "Senza predet "
        Me.RdBTCEV1.UseVisualStyleBackColor = False
        '
        'RdBTCEV0
        '
        Me.RdBTCEV0.AutoSize = True
        Me.RdBTCEV0.BackColor = System.Drawing.SystemColors.Control
        Me.RdBTCEV0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RdBTCEV0.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.RdBTCEV0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RdBTCEV0.Location = New System.Drawing.Point(146, 47)
        Me.RdBTCEV0.Name = "RdBTCEV0"
        Me.RdBTCEV0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RdBTCEV0.Size = New System.Drawing.Size(99, 18)
        Me.RdBTCEV0.TabIndex = 6
        Me.RdBTCEV0.Text = "Tutti Predeterm"
        Me.RdBTCEV0.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.TBDescrizione)
        Me.GroupBox1.Controls.Add(Me.TBValoreMedio)
        Me.GroupBox1.Controls.Add(Me.TBTeta2)
        Me.GroupBox1.Controls.Add(Me.TBLamda2)
        Me.GroupBox1.Controls.Add(Me.TBTeta1)
        Me.GroupBox1.Controls.Add(Me.TBLamda1)
        Me.GroupBox1.Controls.Add(Me.TBTetaA)
        Me.GroupBox1.Controls.Add(Me.TBLamdaA)
        Me.GroupBox1.Controls.Add(Me.CmbZona)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.LBValoreMedio)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(8, 177)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(363, 304)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parametri regionalizzati "
        '
        'TBDescrizione
        '
        Me.TBDescrizione.AcceptsReturn = True
        Me.TBDescrizione.BackColor = System.Drawing.SystemColors.Window
        Me.TBDescrizione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBDescrizione.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBDescrizione.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBDescrizione.Location = New System.Drawing.Point(118, 50)
        Me.TBDescrizione.MaxLength = 0
        Me.TBDescrizione.Name = "TBDescrizione"
        Me.TBDescrizione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBDescrizione.Size = New System.Drawing.Size(237, 22)
        Me.TBDescrizione.TabIndex = 8
        '
        'TBValoreMedio
        '
        Me.TBValoreMedio.AcceptsReturn = True
        Me.TBValoreMedio.BackColor = System.Drawing.SystemColors.Window
        Me.TBValoreMedio.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBValoreMedio.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBValoreMedio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBValoreMedio.Location = New System.Drawing.Point(255, 246)
        Me.TBValoreMedio.MaxLength = 0
        Me.TBValoreMedio.Name = "TBValoreMedio"
        Me.TBValoreMedio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBValoreMedio.Size = New System.Drawing.Size(100, 22)
        Me.TBValoreMedio.TabIndex = 15
        Me.TBValoreMedio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBTeta2
        '
        Me.TBTeta2.AcceptsReturn = True
        Me.TBTeta2.BackColor = System.Drawing.SystemColors.Window
        Me.TBTeta2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBTeta2.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBTeta2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBTeta2.Location = New System.Drawing.Point(255, 218)
        Me.TBTeta2.MaxLength = 0
        Me.TBTeta2.Name = "TBTeta2"
        Me.TBTeta2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBTeta2.Size = New System.Drawing.Size(100, 22)
        Me.TBTeta2.TabIndex = 14
        Me.TBTeta2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBLamda2
        '
        Me.TBLamda2.AcceptsReturn = True
        Me.TBLamda2.BackColor = System.Drawing.SystemColors.Window
        Me.TBLamda2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBLamda2.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBLamda2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBLamda2.Location = New System.Drawing.Point(255, 190)
        Me.TBLamda2.MaxLength = 0
        Me.TBLamda2.Name = "TBLamda2"
        Me.TBLamda2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBLamda2.Size = New System.Drawing.Size(100, 22)
        Me.TBLamda2.TabIndex = 13
        Me.TBLamda2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBTeta1
        '
        Me.TBTeta1.AcceptsReturn = True
        Me.TBTeta1.BackColor = System.Drawing.SystemColors.Window
        Me.TBTeta1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBTeta1.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBTeta1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBTeta1.Location = New System.Drawing.Point(255, 162)
        Me.TBTeta1.MaxLength = 0
        Me.TBTeta1.Name = "TBTeta1"
        Me.TBTeta1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBTeta1.Size = New System.Drawing.Size(100, 22)
        Me.TBTeta1.TabIndex = 12
        Me.TBTeta1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBLamda1
        '
        Me.TBLamda1.AcceptsReturn = True
        Me.TBLamda1.BackColor = System.Drawing.SystemColors.Window
        Me.TBLamda1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBLamda1.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBLamda1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBLamda1.Location = New System.Drawing.Point(255, 134)
        Me.TBLamda1.MaxLength = 0
        Me.TBLamda1.Name = "TBLamda1"
        Me.TBLamda1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBLamda1.Size = New System.Drawing.Size(100, 22)
        Me.TBLamda1.TabIndex = 11
        Me.TBLamda1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBTetaA
        '
        Me.TBTetaA.AcceptsReturn = True
        Me.TBTetaA.BackColor = System.Drawing.SystemColors.Window
        Me.TBTetaA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBTetaA.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBTetaA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBTetaA.Location = New System.Drawing.Point(255, 106)
        Me.TBTetaA.MaxLength = 0
        Me.TBTetaA.Name = "TBTetaA"
        Me.TBTetaA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBTetaA.Size = New System.Drawing.Size(100, 22)
        Me.TBTetaA.TabIndex = 10
        Me.TBTetaA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBLamdaA
        '
        Me.TBLamdaA.AcceptsReturn = True
        Me.TBLamdaA.BackColor = System.Drawing.SystemColors.Window
        Me.TBLamdaA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBLamdaA.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.TBLamdaA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBLamdaA.Location = New System.Drawing.Point(255, 78)
        Me.TBLamdaA.MaxLength = 0
        Me.TBLamdaA.Name = "TBLamdaA"
        Me.TBLamdaA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBLamdaA.Size = New System.Drawing.Size(100, 22)
        Me.TBLamdaA.TabIndex = 9
        Me.TBLamdaA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CmbZona
        '
        Me.CmbZona.BackColor = System.Drawing.SystemColors.Window
        Me.CmbZona.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbZona.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmbZona.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.CmbZona.ForeColor = System.Drawing.Color.Black
        Me.CmbZona.Location = New System.Drawing.Point(118, 23)
        Me.CmbZona.Name = "CmbZona"
        Me.CmbZona.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbZona.Size = New System.Drawing.Size(237, 21)
        Me.CmbZona.TabIndex = 7
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 53)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(62, 13)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "Descrizione"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Zona"
        '
        'LBValoreMedio
        '
        Me.LBValoreMedio.AutoSize = True
        Me.LBValoreMedio.BackColor = System.Drawing.SystemColors.Control
        Me.LBValoreMedio.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.LBValoreMedio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBValoreMedio.Location = New System.Drawing.Point(8, 249)
        Me.LBValoreMedio.Name = "LBValoreMedio"
        Me.LBValoreMedio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBValoreMedio.Size = New System.Drawing.Size(170, 13)
        Me.LBValoreMedio.TabIndex = 29
        Me.LBValoreMedio.Text = "Valore medio Campione (VMC)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 221)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Teta2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 193)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Lambda2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Teta1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Lambda1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "TetaA"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "LamdaA"
        '
        'PushApplica
        '
        Me.PushApplica.BackColor = System.Drawing.SystemColors.Control
        Me.PushApplica.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PushApplica.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.PushApplica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PushApplica.Location = New System.Drawing.Point(405, 487)
        Me.PushApplica.Name = "PushApplica"
        Me.PushApplica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PushApplica.Size = New System.Drawing.Size(100, 23)
        Me.PushApplica.TabIndex = 18
        Me.PushApplica.Tag = "1"
        Me.PushApplica.Text = "Applica"
        Me.PushApplica.UseVisualStyleBackColor = False
        '
        'PushHelp
        '
        Me.PushHelp.BackColor = System.Drawing.SystemColors.Control
        Me.PushHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PushHelp.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.PushHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PushHelp.Location = New System.Drawing.Point(617, 487)
        Me.PushHelp.Name = "PushHelp"
        Me.PushHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PushHelp.Size = New System.Drawing.Size(100, 23)
        Me.PushHelp.TabIndex = 20
        Me.PushHelp.Text = "Help"
        Me.PushHelp.UseVisualStyleBackColor = False
        '
        'PushAnnulla
        '
        Me.PushAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me.PushAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.PushAnnulla.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PushAnnulla.Font = New System.Drawing.Font("MS Sans Serif", 8.0!)
        Me.PushAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PushAnnulla.Location = New System.Drawing.Point(511, 487)
        Me.PushAnnulla.Name = "PushAnnulla"
        Me.PushAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PushAnnulla.Size = New System.Drawing.Size(100, 23)
        Me.PushAnnulla.TabIndex = 19
        Me.PushAnnulla.Tag = "1"
        Me.PushAnnulla.Text = "Annulla"
        Me.PushAnnulla.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_Apri, Me.ToolStripSeparator1, Me.TSMI_Copia, Me.TSMI_Incolla, Me.ToolStripSeparator2, Me.TSMI_CancellaBitmap})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(149, 104)
        '
        'TSMI_Apri
        '
        Me.TSMI_Apri.Name = "TSMI_Apri"
        Me.TSMI_Apri.Size = New System.Drawing.Size(148, 22)
        Me.TSMI_Apri.Tag = "1020"
        Me.TSMI_Apri.Text = "Apri"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(145, 6)
        '
        'TSMI_Copia
        '
        Me.TSMI_Copia.Name = "TSMI_Copia"
        Me.TSMI_Copia.Size = New System.Drawing.Size(148, 22)
        Me.TSMI_Copia.Tag = "2010"
        Me.TSMI_Copia.Text = "Copia"
        '
        'TSMI_Incolla
        '
        Me.TSMI_Incolla.Name = "TSMI_Incolla"
        Me.TSMI_Incolla.Size = New System.Drawing.Size(148, 22)
        Me.TSMI_Incolla.Tag = "2020"
        Me.TSMI_Incolla.Text = "Incolla"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(145, 6)
        '
        'TSMI_CancellaBitmap
        '
        Me.TSMI_CancellaBitmap.Name = "TSMI_CancellaBitmap"
        Me.TSMI_CancellaBitmap.Size = New System.Drawing.Size(148, 22)
        Me.TSMI_CancellaBitmap.Tag = "50105"
        Me.TSMI_CancellaBitmap.Text = "Cancella tutto"
        '
        'C1ThemeController1
        '
        '
        'Form_NewTCEV
        '
        Me.AcceptButton = Me.PushApplica
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.PushAnnulla
        Me.ClientSize = New System.Drawing.Size(725, 518)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Picture3)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PushApplica)
        Me.Controls.Add(Me.PushHelp)
        Me.Controls.Add(Me.PushAnnulla)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(481, 343)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_NewTCEV"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form_NewTCEV"
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.FG2, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me._SSTab1_TabPage2.ResumeLayout(False)
        CType(Me.FGTr, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SSTab1_TabPage3.ResumeLayout(False)
        CType(Me.FGQ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture3.ResumeLayout(False)
        Me.Picture3.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents TSMI_Apri As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents TSMI_Copia As ToolStripMenuItem
    Friend WithEvents TSMI_Incolla As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents TSMI_CancellaBitmap As ToolStripMenuItem
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
End Class
