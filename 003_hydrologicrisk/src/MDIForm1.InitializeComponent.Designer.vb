Partial Friend Class MDIForm1
    Inherits System.Windows.Forms.Form
#Region ""
#Disable Warning
    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIForm1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.CommonDialog1Font = New System.Windows.Forms.FontDialog()
        Me.CommonDialog1Color = New System.Windows.Forms.ColorDialog()
        Me.CommonDialog1Print = New System.Windows.Forms.PrintDialog()
        Me.StatusBar1_ = New System.Windows.Forms.StatusStrip()
        Me._StatusBar1__Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1__Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1__Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1__Panel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1__Panel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1__Panel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1__Panel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.C1Ribbon1 = New C1.Win.Ribbon.C1Ribbon()
        Me.RibbonApplicationMenu1 = New C1.Win.Ribbon.RibbonApplicationMenu()
        Me.AMRB_Nuovo = New C1.Win.Ribbon.RibbonButton()
        Me.AMRB_Apri = New C1.Win.Ribbon.RibbonButton()
        Me.AMRB_ApriCartellaP = New C1.Win.Ribbon.RibbonButton()
        Me.AMRB_Salva = New C1.Win.Ribbon.RibbonButton()
        Me.AMRB_SalvaConNome = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator43 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_GeoDropBox = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator27 = New C1.Win.Ribbon.RibbonSeparator()
        Me.AMRB_ImportaFileDati = New C1.Win.Ribbon.RibbonButton()
        Me.AMRB_ImportaBacinoAutocad = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator28 = New C1.Win.Ribbon.RibbonSeparator()
        Me.AMRB_AnteprimaDiStampa = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator29 = New C1.Win.Ribbon.RibbonSeparator()
        Me.AMRB_Esci = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonBottomToolBar1 = New C1.Win.Ribbon.RibbonBottomToolBar()
        Me.RibbonConfigToolBar1 = New C1.Win.Ribbon.RibbonConfigToolBar()
        Me.RibbonContextualTabGroup1 = New C1.Win.Ribbon.RibbonContextualTabGroup()
        Me.RT_Sezione = New C1.Win.Ribbon.RibbonTab()
        Me.RibbonGroup12 = New C1.Win.Ribbon.RibbonGroup()
        Me.RBS_TolleranzaCursore = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator30 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RBS_ZoomEstensione = New C1.Win.Ribbon.RibbonButton()
        Me.RBS_ZoomTutto = New C1.Win.Ribbon.RibbonButton()
        Me.RBS_ZoomFinestra = New C1.Win.Ribbon.RibbonButton()
        Me.RBS_ZoomIn = New C1.Win.Ribbon.RibbonButton()
        Me.RBS_ZoomOut = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator31 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RBS_Distanza = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator32 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RBS_TraslaSezione = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator33 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RBS_InserisciPunti = New C1.Win.Ribbon.RibbonButton()
        Me.RBS_ModificaPunti = New C1.Win.Ribbon.RibbonButton()
        Me.RBS_CancellaPunti = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator34 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RBS_Cartiglio = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator35 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RBS_Titolo = New C1.Win.Ribbon.RibbonButton()
        Me.RBS_DimensioneTesto = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator36 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RBS_Riferimenti = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RBS_VistaQuotaFondoAlveo = New C1.Win.Ribbon.RibbonButton()
        Me.RGS_Elaborati = New C1.Win.Ribbon.RibbonGroup()
        Me.RBS_ExportDxf = New C1.Win.Ribbon.RibbonButton()
        Me.RBS_AnteprimaStampa = New C1.Win.Ribbon.RibbonButton()
        Me.RGS_VerificheIdrauliche = New C1.Win.Ribbon.RibbonGroup()
        Me.RBS_VerIdraMotoPermanente = New C1.Win.Ribbon.RibbonButton()
        Me.RBS_VerIdraMotoUniforme = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonGroup5 = New C1.Win.Ribbon.RibbonGroup()
        Me.RBS_Esci = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonQat1 = New C1.Win.Ribbon.RibbonQat()
        Me.RibbonTab1 = New C1.Win.Ribbon.RibbonTab()
        Me.RG_Raster = New C1.Win.Ribbon.RibbonGroup()
        Me.RB_ImpostaRaster = New C1.Win.Ribbon.RibbonButton()
        Me.RB_CalibraRaster = New C1.Win.Ribbon.RibbonButton()
        Me.RG_InputDati = New C1.Win.Ribbon.RibbonGroup()
        Me.RB_DatiGenerali = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator1 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_InputNumerico = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RCB_InputVertici = New C1.Win.Ribbon.RibbonComboBox()
        Me.RibbonSeparator3 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RTB_Seleziona = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonSeparator4 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RTB_InserisciVertice = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RTB_ModificaVertice = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RTB_CancellaVertice = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RTB_Taglia = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RG_VerticiInterni = New C1.Win.Ribbon.RibbonGroup()
        Me.RTB_AggiungiVerticiInterni = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RTB_ModificaVerticiInterni = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RTB_CancellaVerticiInterni = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonGroup10 = New C1.Win.Ribbon.RibbonGroup()
        Me.RTB_InserisciSezioni = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RTB_CancellaSezioni = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonSeparator6 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RTB_SezioneDiChiusuraModifica = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonSeparator5 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_AssegnaATutteSezioni = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonGroup11 = New C1.Win.Ribbon.RibbonGroup()
        Me.RB_StrumentiDistanza = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator7 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_StrumentiInserisciTesto = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonTab2 = New C1.Win.Ribbon.RibbonTab()
        Me.RibbonGroup2 = New C1.Win.Ribbon.RibbonGroup()
        Me.RTB_VisualizzaSeleziona = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonSeparator41 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_Annulla = New C1.Win.Ribbon.RibbonButton()
        Me.RB_Ripeti = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator42 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_VisualizzaRidisegna = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator8 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_ZoomTutto = New C1.Win.Ribbon.RibbonButton()
        Me.RB_ZoomIn = New C1.Win.Ribbon.RibbonButton()
        Me.RB_ZoomMeno = New C1.Win.Ribbon.RibbonButton()
        Me.RB_ZoomFinestra = New C1.Win.Ribbon.RibbonButton()
        Me.RB_ZoomPrecedente = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator9 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RTB_SoloReteIdrografica = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonTab3 = New C1.Win.Ribbon.RibbonTab()
        Me.RG_VerificheIdrologiche = New C1.Win.Ribbon.RibbonGroup()
        Me.RB_GenerazAutoBacinoChiusura = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator10 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RCB_SezChiusura = New C1.Win.Ribbon.RibbonComboBox()
        Me.RibbonSeparator11 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_LeggePioggia = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator12 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_AnalisiIdrograficaEMorfologica = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator13 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_CoeffDeflussoKennessey = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator14 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_BilancioIdrologicoBacino = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator15 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_EsclusionePuntiTriangolazione = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator16 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_Triangolazione = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonTab4 = New C1.Win.Ribbon.RibbonTab()
        Me.RG_OpzioniCalcolo = New C1.Win.Ribbon.RibbonGroup()
        Me.RB_OrdinaSezioniContrarioFlusso = New C1.Win.Ribbon.RibbonButton()
        Me.RB_InvertiAstaPrincipale = New C1.Win.Ribbon.RibbonButton()
        Me.RB_RicalcolaQuotaSezioni = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator17 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_VerificheIdraulicheSezioni = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonTab5 = New C1.Win.Ribbon.RibbonTab()
        Me.RG_VerificheIdrauliche = New C1.Win.Ribbon.RibbonGroup()
        Me.RB_PortataMaxPienaEmpirici = New C1.Win.Ribbon.RibbonButton()
        Me.RB_PortataMaxPienaAnalitico = New C1.Win.Ribbon.RibbonButton()
        Me.RB_PortataMaxPienaTCEV = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator18 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RCB_IdrogrammaDiPiena = New C1.Win.Ribbon.RibbonComboBox()
        Me.RibbonSeparator19 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_VerificaIdraulicaMotoUniforme = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator20 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_VerificaIdraulicaMotoPermanente = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator21 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_MappaEsondazione = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator22 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RTB_VistaSezioneAlveo = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonSeparator23 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_BloccaToggleDati = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonTab6 = New C1.Win.Ribbon.RibbonTab()
        Me.RG_Elaborati = New C1.Win.Ribbon.RibbonGroup()
        Me.RB_Relazione = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator24 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_EsportaDXF = New C1.Win.Ribbon.RibbonButton()
        Me.RB_EsportaBMP = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator40 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_Copia = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonTab7 = New C1.Win.Ribbon.RibbonTab()
        Me.RibbonGroup7 = New C1.Win.Ribbon.RibbonGroup()
        Me.RB_Language = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator25 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_OpazioniElaboratiDiTesto = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator26 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RB_OpzioniGrafica = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonTab8 = New C1.Win.Ribbon.RibbonTab()
        Me.RibbonGroup13 = New C1.Win.Ribbon.RibbonGroup()
        Me.CercaAggiornamenti = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButton2 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButton3 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButton4 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButton5 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButton6 = New C1.Win.Ribbon.RibbonButton()
        Me.RB_Help = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonTopToolBar1 = New C1.Win.Ribbon.RibbonTopToolBar()
        Me.C1StatusBar1 = New C1.Win.Ribbon.C1StatusBar()
        Me.RibbonLabelCounter = New C1.Win.Ribbon.RibbonLabel()
        Me.TXTCOORD = New C1.Win.Ribbon.RibbonLabel()
        Me.TXTINFO = New C1.Win.Ribbon.RibbonTextBox()
        Me.RibbonToggleButton1 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonLabel1 = New C1.Win.Ribbon.RibbonLabel()
        Me.RibbonToggleButton2 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.PaneInformazioniVersione = New C1.Win.Ribbon.RibbonButton()
        Me.PaneInformazioniVersioneWarning = New C1.Win.Ribbon.RibbonButton()
        Me.ClosableTabControl1 = New hydrologicrisk.ClosableTabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.Picture1.SuspendLayout()
        Me.StatusBar1_.SuspendLayout()
        CType(Me.C1Ribbon1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClosableTabControl1.SuspendLayout()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Picture1.Controls.Add(Me.Text1)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font(StringTable.GetString(7944), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(0, 161)
        Me.Picture1.Name = StringTable.GetString(7968)
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(1264, 95)
        Me.Picture1.TabIndex = 0
        Me.Picture1.TabStop = True
        Me.Picture1.Visible = False
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font(StringTable.GetString(7944), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(369, 16)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = StringTable.GetString(8009)
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(71, 13)
        Me.Text1.TabIndex = 2
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList2.Images.AddStrip(CType(resources.GetObject(StringTable.GetString(8025)), System.Drawing.Image))
        Me.ImageList2.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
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
        Me.ImageList2.Images.SetKeyName(12, "")
        '
        'StatusBar1_
        '
        Me.StatusBar1_.Font = New System.Drawing.Font(StringTable.GetString(7907), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar1_.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusBar1__Panel1, Me._StatusBar1__Panel2, Me._StatusBar1__Panel3, Me._StatusBar1__Panel4, Me._StatusBar1__Panel5, Me._StatusBar1__Panel6, Me._StatusBar1__Panel7})
        Me.StatusBar1_.Location = New System.Drawing.Point(0, 625)
        Me.StatusBar1_.Name = StringTable.GetString(7688)
        Me.StatusBar1_.Size = New System.Drawing.Size(897, 18)
        Me.StatusBar1_.TabIndex = 3
        Me.StatusBar1_.Visible = False
        '
        '_StatusBar1__Panel1
        '
        Me._StatusBar1__Panel1.AutoSize = False
        Me._StatusBar1__Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1__Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1__Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1__Panel1.Name = StringTable.GetString(7713)
        Me._StatusBar1__Panel1.Size = New System.Drawing.Size(201, 18)
        Me._StatusBar1__Panel1.Text = StringTable.GetString(7740)
        Me._StatusBar1__Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_StatusBar1__Panel2
        '
        Me._StatusBar1__Panel2.AutoSize = False
        Me._StatusBar1__Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1__Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1__Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1__Panel2.Name = StringTable.GetString(7753)
        Me._StatusBar1__Panel2.Size = New System.Drawing.Size(41, 18)
        Me._StatusBar1__Panel2.Text = StringTable.GetString(7782)
        Me._StatusBar1__Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_StatusBar1__Panel3
        '
        Me._StatusBar1__Panel3.AutoSize = False
        Me._StatusBar1__Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1__Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1__Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1__Panel3.Name = StringTable.GetString(7784)
        Me._StatusBar1__Panel3.Size = New System.Drawing.Size(161, 18)
        Me._StatusBar1__Panel3.Text = StringTable.GetString(7555)
        Me._StatusBar1__Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_StatusBar1__Panel4
        '
        Me._StatusBar1__Panel4.AutoSize = False
        Me._StatusBar1__Panel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1__Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1__Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1__Panel4.Name = StringTable.GetString(7566)
        Me._StatusBar1__Panel4.Size = New System.Drawing.Size(301, 18)
        Me._StatusBar1__Panel4.Text = StringTable.GetString(7593)
        Me._StatusBar1__Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_StatusBar1__Panel5
        '
        Me._StatusBar1__Panel5.AutoSize = False
        Me._StatusBar1__Panel5.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1__Panel5.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1__Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1__Panel5.Name = StringTable.GetString(7101)
        Me._StatusBar1__Panel5.Size = New System.Drawing.Size(61, 18)
        Me._StatusBar1__Panel5.Text = StringTable.GetString(7136)
        Me._StatusBar1__Panel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_StatusBar1__Panel6
        '
        Me._StatusBar1__Panel6.AutoSize = False
        Me._StatusBar1__Panel6.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1__Panel6.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1__Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1__Panel6.Name = StringTable.GetString(6910)
        Me._StatusBar1__Panel6.Size = New System.Drawing.Size(61, 18)
        Me._StatusBar1__Panel6.Text = StringTable.GetString(6689)
        Me._StatusBar1__Panel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_StatusBar1__Panel7
        '
        Me._StatusBar1__Panel7.AutoSize = False
        Me._StatusBar1__Panel7.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1__Panel7.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1__Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1__Panel7.Name = StringTable.GetString(1298)
        Me._StatusBar1__Panel7.Size = New System.Drawing.Size(107, 18)
        Me._StatusBar1__Panel7.Text = StringTable.GetString(1320)
        Me._StatusBar1__Panel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C1Ribbon1
        '
        Me.C1Ribbon1.ApplicationMenuHolder = Me.RibbonApplicationMenu1
        Me.C1Ribbon1.BottomToolBarHolder = Me.RibbonBottomToolBar1
        Me.C1Ribbon1.ConfigToolBarHolder = Me.RibbonConfigToolBar1
        Me.C1Ribbon1.ContextualTabGroups.Add(Me.RibbonContextualTabGroup1)
        Me.C1Ribbon1.Location = New System.Drawing.Point(0, 0)
        Me.C1Ribbon1.Name = StringTable.GetString(1328)
        Me.C1Ribbon1.QatHolder = Me.RibbonQat1
        Me.C1Ribbon1.Size = New System.Drawing.Size(1264, 161)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab1)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab2)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab3)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab4)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab5)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab6)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab7)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab8)
        Me.C1ThemeController1.SetTheme(Me.C1Ribbon1, StringTable.GetString(1342))
        Me.C1Ribbon1.TopToolBarHolder = Me.RibbonTopToolBar1
        '
        'RibbonApplicationMenu1
        '
        Me.RibbonApplicationMenu1.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(1053)), System.Drawing.Image)))
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.AMRB_Nuovo)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.AMRB_Apri)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.AMRB_ApriCartellaP)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.AMRB_Salva)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.AMRB_SalvaConNome)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RibbonSeparator43)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RB_GeoDropBox)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RibbonSeparator27)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.AMRB_ImportaFileDati)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.AMRB_ImportaBacinoAutocad)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RibbonSeparator28)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.AMRB_AnteprimaDiStampa)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RibbonSeparator29)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.AMRB_Esci)
        Me.RibbonApplicationMenu1.Name = StringTable.GetString(1084)
        '
        'AMRB_Nuovo
        '
        Me.AMRB_Nuovo.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(1011)), System.Drawing.Image)))
        Me.AMRB_Nuovo.Name = StringTable.GetString(867)
        Me.AMRB_Nuovo.Tag = StringTable.GetString(653)
        Me.AMRB_Nuovo.Text = StringTable.GetString(675)
        '
        'AMRB_Apri
        '
        Me.AMRB_Apri.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(3506)), System.Drawing.Image)))
        Me.AMRB_Apri.Name = StringTable.GetString(3530)
        Me.AMRB_Apri.Tag = StringTable.GetString(3547)
        Me.AMRB_Apri.Text = StringTable.GetString(3552)
        '
        'AMRB_ApriCartellaP
        '
        Me.AMRB_ApriCartellaP.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(3557)), System.Drawing.Image)))
        Me.AMRB_ApriCartellaP.Name = StringTable.GetString(14270)
        Me.AMRB_ApriCartellaP.Tag = StringTable.GetString(14335)
        Me.AMRB_ApriCartellaP.Text = StringTable.GetString(14085)
        '
        'AMRB_Salva
        '
        Me.AMRB_Salva.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(14119)), System.Drawing.Image)))
        Me.AMRB_Salva.Name = StringTable.GetString(14181)
        Me.AMRB_Salva.Tag = StringTable.GetString(14192)
        Me.AMRB_Salva.Text = StringTable.GetString(14206)
        '
        'AMRB_SalvaConNome
        '
        Me.AMRB_SalvaConNome.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(13969)), System.Drawing.Image)))
        Me.AMRB_SalvaConNome.Name = StringTable.GetString(14008)
        Me.AMRB_SalvaConNome.Tag = StringTable.GetString(14026)
        Me.AMRB_SalvaConNome.Text = StringTable.GetString(14045)
        '
        'RibbonSeparator43
        '
        Me.RibbonSeparator43.Name = StringTable.GetString(13458)
        '
        'RB_GeoDropBox
        '
        Me.RB_GeoDropBox.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(13476)), System.Drawing.Image)))
        Me.RB_GeoDropBox.Name = StringTable.GetString(13539)
        Me.RB_GeoDropBox.Text = StringTable.GetString(13563)
        '
        'RibbonSeparator27
        '
        Me.RibbonSeparator27.Name = StringTable.GetString(13318)
        '
        'AMRB_ImportaFileDati
        '
        Me.AMRB_ImportaFileDati.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(13352)), System.Drawing.Image)))
        Me.AMRB_ImportaFileDati.Name = StringTable.GetString(13401)
        Me.AMRB_ImportaFileDati.Tag = StringTable.GetString(13436)
        Me.AMRB_ImportaFileDati.Text = StringTable.GetString(13217)
        '
        'AMRB_ImportaBacinoAutocad
        '
        Me.AMRB_ImportaBacinoAutocad.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(12937)), System.Drawing.Image)))
        Me.AMRB_ImportaBacinoAutocad.Name = StringTable.GetString(13030)
        Me.AMRB_ImportaBacinoAutocad.Tag = StringTable.GetString(12800)
        Me.AMRB_ImportaBacinoAutocad.Text = StringTable.GetString(12813)
        '
        'RibbonSeparator28
        '
        Me.RibbonSeparator28.Name = StringTable.GetString(12843)
        '
        'AMRB_AnteprimaDiStampa
        '
        Me.AMRB_AnteprimaDiStampa.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(12872)), System.Drawing.Image)))
        Me.AMRB_AnteprimaDiStampa.Name = StringTable.GetString(12652)
        Me.AMRB_AnteprimaDiStampa.Tag = StringTable.GetString(12423)
        Me.AMRB_AnteprimaDiStampa.Text = StringTable.GetString(12428)
        '
        'RibbonSeparator29
        '
        Me.RibbonSeparator29.Name = StringTable.GetString(12454)
        '
        'AMRB_Esci
        '
        Me.AMRB_Esci.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(12490)), System.Drawing.Image)))
        Me.AMRB_Esci.Name = StringTable.GetString(12524)
        Me.AMRB_Esci.Tag = StringTable.GetString(16074)
        Me.AMRB_Esci.Text = StringTable.GetString(16079)
        '
        'RibbonBottomToolBar1
        '
        Me.RibbonBottomToolBar1.Name = StringTable.GetString(16084)
        '
        'RibbonConfigToolBar1
        '
        Me.RibbonConfigToolBar1.Name = StringTable.GetString(15936)
        '
        'RibbonContextualTabGroup1
        '
        Me.RibbonContextualTabGroup1.Color = C1.Win.Ribbon.ContextualTabColor.Red
        Me.RibbonContextualTabGroup1.Name = StringTable.GetString(15957)
        Me.RibbonContextualTabGroup1.Tabs.Add(Me.RT_Sezione)
        '
        'RT_Sezione
        '
        Me.RT_Sezione.Groups.Add(Me.RibbonGroup12)
        Me.RT_Sezione.Groups.Add(Me.RGS_Elaborati)
        Me.RT_Sezione.Groups.Add(Me.RGS_VerificheIdrauliche)
        Me.RT_Sezione.Groups.Add(Me.RibbonGroup5)
        Me.RT_Sezione.Name = StringTable.GetString(15983)
        Me.RT_Sezione.Tag = StringTable.GetString(15994)
        Me.RT_Sezione.Text = StringTable.GetString(15797)
        '
        'RibbonGroup12
        '
        Me.RibbonGroup12.Items.Add(Me.RBS_TolleranzaCursore)
        Me.RibbonGroup12.Items.Add(Me.RibbonSeparator30)
        Me.RibbonGroup12.Items.Add(Me.RBS_ZoomEstensione)
        Me.RibbonGroup12.Items.Add(Me.RBS_ZoomTutto)
        Me.RibbonGroup12.Items.Add(Me.RBS_ZoomFinestra)
        Me.RibbonGroup12.Items.Add(Me.RBS_ZoomIn)
        Me.RibbonGroup12.Items.Add(Me.RBS_ZoomOut)
        Me.RibbonGroup12.Items.Add(Me.RibbonSeparator31)
        Me.RibbonGroup12.Items.Add(Me.RBS_Distanza)
        Me.RibbonGroup12.Items.Add(Me.RibbonSeparator32)
        Me.RibbonGroup12.Items.Add(Me.RBS_TraslaSezione)
        Me.RibbonGroup12.Items.Add(Me.RibbonSeparator33)
        Me.RibbonGroup12.Items.Add(Me.RBS_InserisciPunti)
        Me.RibbonGroup12.Items.Add(Me.RBS_ModificaPunti)
        Me.RibbonGroup12.Items.Add(Me.RBS_CancellaPunti)
        Me.RibbonGroup12.Items.Add(Me.RibbonSeparator34)
        Me.RibbonGroup12.Items.Add(Me.RBS_Cartiglio)
        Me.RibbonGroup12.Items.Add(Me.RibbonSeparator35)
        Me.RibbonGroup12.Items.Add(Me.RBS_Titolo)
        Me.RibbonGroup12.Items.Add(Me.RBS_DimensioneTesto)
        Me.RibbonGroup12.Items.Add(Me.RibbonSeparator36)
        Me.RibbonGroup12.Items.Add(Me.RBS_Riferimenti)
        Me.RibbonGroup12.Items.Add(Me.RBS_VistaQuotaFondoAlveo)
        Me.RibbonGroup12.Name = StringTable.GetString(15467)
        Me.RibbonGroup12.Tag = StringTable.GetString(15025)
        Me.RibbonGroup12.Text = StringTable.GetString(15070)
        '
        'RBS_TolleranzaCursore
        '
        Me.RBS_TolleranzaCursore.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(14915)), System.Drawing.Image)))
        Me.RBS_TolleranzaCursore.Name = StringTable.GetString(14763)
        Me.RBS_TolleranzaCursore.Tag = StringTable.GetString(14808)
        Me.RBS_TolleranzaCursore.Text = StringTable.GetString(14813)
        '
        'RibbonSeparator30
        '
        Me.RibbonSeparator30.Name = StringTable.GetString(14832)
        '
        'RBS_ZoomEstensione
        '
        Me.RBS_ZoomEstensione.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(14594)), System.Drawing.Image)))
        Me.RBS_ZoomEstensione.Name = StringTable.GetString(14624)
        Me.RBS_ZoomEstensione.Tag = StringTable.GetString(14647)
        Me.RBS_ZoomEstensione.Text = StringTable.GetString(14658)
        '
        'RBS_ZoomTutto
        '
        Me.RBS_ZoomTutto.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(14529)), System.Drawing.Image)))
        Me.RBS_ZoomTutto.Name = StringTable.GetString(14551)
        Me.RBS_ZoomTutto.Tag = StringTable.GetString(14565)
        Me.RBS_ZoomTutto.Text = StringTable.GetString(14570)
        '
        'RBS_ZoomFinestra
        '
        Me.RBS_ZoomFinestra.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(10055)), System.Drawing.Image)))
        Me.RBS_ZoomFinestra.Name = StringTable.GetString(10080)
        Me.RBS_ZoomFinestra.Tag = StringTable.GetString(9869)
        Me.RBS_ZoomFinestra.Text = StringTable.GetString(9874)
        '
        'RBS_ZoomIn
        '
        Me.RBS_ZoomIn.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(9898)), System.Drawing.Image)))
        Me.RBS_ZoomIn.Name = StringTable.GetString(9925)
        Me.RBS_ZoomIn.Tag = StringTable.GetString(9371)
        Me.RBS_ZoomIn.Text = StringTable.GetString(9419)
        '
        'RBS_ZoomOut
        '
        Me.RBS_ZoomOut.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(9436)), System.Drawing.Image)))
        Me.RBS_ZoomOut.Name = StringTable.GetString(9465)
        Me.RBS_ZoomOut.Tag = StringTable.GetString(55265)
        Me.RBS_ZoomOut.Text = StringTable.GetString(54762)
        '
        'RibbonSeparator31
        '
        Me.RibbonSeparator31.Name = StringTable.GetString(54076)
        '
        'RBS_Distanza
        '
        Me.RBS_Distanza.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(54094)), System.Drawing.Image)))
        Me.RBS_Distanza.Name = StringTable.GetString(53878)
        Me.RBS_Distanza.Tag = StringTable.GetString(53550)
        Me.RBS_Distanza.Text = StringTable.GetString(53588)
        '
        'RibbonSeparator32
        '
        Me.RibbonSeparator32.Name = StringTable.GetString(53613)
        '
        'RBS_TraslaSezione
        '
        Me.RBS_TraslaSezione.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(53387)), System.Drawing.Image)))
        Me.RBS_TraslaSezione.Name = StringTable.GetString(53426)
        Me.RBS_TraslaSezione.Tag = StringTable.GetString(53468)
        Me.RBS_TraslaSezione.Text = StringTable.GetString(53348)
        '
        'RibbonSeparator33
        '
        Me.RibbonSeparator33.Name = StringTable.GetString(57229)
        '
        'RBS_InserisciPunti
        '
        Me.RBS_InserisciPunti.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(56487)), System.Drawing.Image)))
        Me.RBS_InserisciPunti.Name = StringTable.GetString(56518)
        Me.RBS_InserisciPunti.Tag = StringTable.GetString(56569)
        Me.RBS_InserisciPunti.Text = StringTable.GetString(56402)
        '
        'RBS_ModificaPunti
        '
        Me.RBS_ModificaPunti.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(55499)), System.Drawing.Image)))
        Me.RBS_ModificaPunti.Name = StringTable.GetString(55551)
        Me.RBS_ModificaPunti.Tag = StringTable.GetString(55319)
        Me.RBS_ModificaPunti.Text = StringTable.GetString(55332)
        '
        'RBS_CancellaPunti
        '
        Me.RBS_CancellaPunti.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(55379)), System.Drawing.Image)))
        Me.RBS_CancellaPunti.Name = StringTable.GetString(55413)
        Me.RBS_CancellaPunti.Tag = StringTable.GetString(51079)
        Me.RBS_CancellaPunti.Text = StringTable.GetString(51092)
        '
        'RibbonSeparator34
        '
        Me.RibbonSeparator34.Name = StringTable.GetString(51129)
        '
        'RBS_Cartiglio
        '
        Me.RBS_Cartiglio.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(51174)), System.Drawing.Image)))
        Me.RBS_Cartiglio.Name = StringTable.GetString(50530)
        Me.RBS_Cartiglio.Tag = StringTable.GetString(62631)
        Me.RBS_Cartiglio.Text = StringTable.GetString(62652)
        '
        'RibbonSeparator35
        '
        Me.RibbonSeparator35.Name = StringTable.GetString(62662)
        '
        'RBS_Titolo
        '
        Me.RBS_Titolo.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(62273)), System.Drawing.Image)))
        Me.RBS_Titolo.Name = StringTable.GetString(65267)
        Me.RBS_Titolo.Tag = StringTable.GetString(65031)
        Me.RBS_Titolo.Text = StringTable.GetString(65036)
        '
        'RBS_DimensioneTesto
        '
        Me.RBS_DimensioneTesto.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(65047)), System.Drawing.Image)))
        Me.RBS_DimensioneTesto.Name = StringTable.GetString(65078)
        Me.RBS_DimensioneTesto.Tag = StringTable.GetString(65098)
        Me.RBS_DimensioneTesto.Text = StringTable.GetString(65106)
        '
        'RibbonSeparator36
        '
        Me.RibbonSeparator36.Name = StringTable.GetString(65123)
        '
        'RBS_Riferimenti
        '
        Me.RBS_Riferimenti.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(64518)), System.Drawing.Image)))
        Me.RBS_Riferimenti.Name = StringTable.GetString(58776)
        Me.RBS_Riferimenti.Tag = StringTable.GetString(58152)
        Me.RBS_Riferimenti.Text = StringTable.GetString(58174)
        '
        'RBS_VistaQuotaFondoAlveo
        '
        Me.RBS_VistaQuotaFondoAlveo.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(58188)), System.Drawing.Image)))
        Me.RBS_VistaQuotaFondoAlveo.Name = StringTable.GetString(58228)
        Me.RBS_VistaQuotaFondoAlveo.Tag = StringTable.GetString(58002)
        Me.RBS_VistaQuotaFondoAlveo.Text = StringTable.GetString(58012)
        '
        'RGS_Elaborati
        '
        Me.RGS_Elaborati.Items.Add(Me.RBS_ExportDxf)
        Me.RGS_Elaborati.Items.Add(Me.RBS_AnteprimaStampa)
        Me.RGS_Elaborati.Name = StringTable.GetString(58053)
        Me.RGS_Elaborati.Tag = StringTable.GetString(58067)
        Me.RGS_Elaborati.Text = StringTable.GetString(58075)
        '
        'RBS_ExportDxf
        '
        Me.RBS_ExportDxf.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(58085)), System.Drawing.Image)))
        Me.RBS_ExportDxf.Name = StringTable.GetString(57940)
        Me.RBS_ExportDxf.Tag = StringTable.GetString(57972)
        Me.RBS_ExportDxf.Text = StringTable.GetString(57978)
        '
        'RBS_AnteprimaStampa
        '
        Me.RBS_AnteprimaStampa.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(57507)), System.Drawing.Image)))
        Me.RBS_AnteprimaStampa.Name = StringTable.GetString(61382)
        Me.RBS_AnteprimaStampa.Tag = StringTable.GetString(12423)
        Me.RBS_AnteprimaStampa.Text = StringTable.GetString(12428)
        '
        'RGS_VerificheIdrauliche
        '
        Me.RGS_VerificheIdrauliche.Items.Add(Me.RBS_VerIdraMotoPermanente)
        Me.RGS_VerificheIdrauliche.Items.Add(Me.RBS_VerIdraMotoUniforme)
        Me.RGS_VerificheIdrauliche.Name = StringTable.GetString(59613)
        Me.RGS_VerificheIdrauliche.Tag = StringTable.GetString(59413)
        Me.RGS_VerificheIdrauliche.Text = StringTable.GetString(34198)
        '
        'RBS_VerIdraMotoPermanente
        '
        Me.RBS_VerIdraMotoPermanente.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(34219)), System.Drawing.Image)))
        Me.RBS_VerIdraMotoPermanente.Name = StringTable.GetString(33921)
        Me.RBS_VerIdraMotoPermanente.Tag = StringTable.GetString(35465)
        Me.RBS_VerIdraMotoPermanente.Text = StringTable.GetString(35506)
        '
        'RBS_VerIdraMotoUniforme
        '
        Me.RBS_VerIdraMotoUniforme.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(35384)), System.Drawing.Image)))
        Me.RBS_VerIdraMotoUniforme.Name = StringTable.GetString(35454)
        Me.RBS_VerIdraMotoUniforme.Tag = StringTable.GetString(35273)
        Me.RBS_VerIdraMotoUniforme.Text = StringTable.GetString(35280)
        '
        'RibbonGroup5
        '
        Me.RibbonGroup5.Items.Add(Me.RBS_Esci)
        Me.RibbonGroup5.Name = StringTable.GetString(35315)
        '
        'RBS_Esci
        '
        Me.RBS_Esci.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(35081)), System.Drawing.Image)))
        Me.RBS_Esci.Name = StringTable.GetString(35098)
        Me.RBS_Esci.Tag = StringTable.GetString(16074)
        Me.RBS_Esci.Text = StringTable.GetString(16079)
        '
        'RibbonQat1
        '
        Me.RibbonQat1.Name = StringTable.GetString(35148)
        '
        'RibbonTab1
        '
        Me.RibbonTab1.Groups.Add(Me.RG_Raster)
        Me.RibbonTab1.Groups.Add(Me.RG_InputDati)
        Me.RibbonTab1.Groups.Add(Me.RG_VerticiInterni)
        Me.RibbonTab1.Groups.Add(Me.RibbonGroup10)
        Me.RibbonTab1.Groups.Add(Me.RibbonGroup11)
        Me.RibbonTab1.Name = StringTable.GetString(35184)
        Me.RibbonTab1.Text = StringTable.GetString(34957)
        '
        'RG_Raster
        '
        Me.RG_Raster.Items.Add(Me.RB_ImpostaRaster)
        Me.RG_Raster.Items.Add(Me.RB_CalibraRaster)
        Me.RG_Raster.Name = StringTable.GetString(46175)
        Me.RG_Raster.Text = StringTable.GetString(45911)
        '
        'RB_ImpostaRaster
        '
        Me.RB_ImpostaRaster.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(45918)), System.Drawing.Image)))
        Me.RB_ImpostaRaster.Name = StringTable.GetString(45943)
        Me.RB_ImpostaRaster.Tag = StringTable.GetString(45706)
        Me.RB_ImpostaRaster.Text = StringTable.GetString(45721)
        '
        'RB_CalibraRaster
        '
        Me.RB_CalibraRaster.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(45737)), System.Drawing.Image)))
        Me.RB_CalibraRaster.Name = StringTable.GetString(45787)
        Me.RB_CalibraRaster.Tag = StringTable.GetString(45808)
        Me.RB_CalibraRaster.Text = StringTable.GetString(45572)
        '
        'RG_InputDati
        '
        Me.RG_InputDati.Items.Add(Me.RB_DatiGenerali)
        Me.RG_InputDati.Items.Add(Me.RibbonSeparator1)
        Me.RG_InputDati.Items.Add(Me.RB_InputNumerico)
        Me.RG_InputDati.Items.Add(Me.RibbonSeparator2)
        Me.RG_InputDati.Items.Add(Me.RCB_InputVertici)
        Me.RG_InputDati.Items.Add(Me.RibbonSeparator3)
        Me.RG_InputDati.Items.Add(Me.RTB_Seleziona)
        Me.RG_InputDati.Items.Add(Me.RibbonSeparator4)
        Me.RG_InputDati.Items.Add(Me.RTB_InserisciVertice)
        Me.RG_InputDati.Items.Add(Me.RTB_ModificaVertice)
        Me.RG_InputDati.Items.Add(Me.RTB_CancellaVertice)
        Me.RG_InputDati.Items.Add(Me.RTB_Taglia)
        Me.RG_InputDati.Name = StringTable.GetString(45583)
        Me.RG_InputDati.Tag = StringTable.GetString(45417)
        Me.RG_InputDati.Text = StringTable.GetString(45186)
        '
        'RB_DatiGenerali
        '
        Me.RB_DatiGenerali.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(45205)), System.Drawing.Image)))
        Me.RB_DatiGenerali.Name = StringTable.GetString(45229)
        Me.RB_DatiGenerali.Tag = StringTable.GetString(47281)
        Me.RB_DatiGenerali.Text = StringTable.GetString(42238)
        '
        'RibbonSeparator1
        '
        Me.RibbonSeparator1.Name = StringTable.GetString(42008)
        '
        'RB_InputNumerico
        '
        Me.RB_InputNumerico.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(42040)), System.Drawing.Image)))
        Me.RB_InputNumerico.Name = StringTable.GetString(42067)
        Me.RB_InputNumerico.Tag = StringTable.GetString(42095)
        Me.RB_InputNumerico.Text = StringTable.GetString(41880)
        '
        'RibbonSeparator2
        '
        Me.RibbonSeparator2.Name = StringTable.GetString(41920)
        '
        'RCB_InputVertici
        '
        Me.RCB_InputVertici.DropDownStyle = C1.Win.Ribbon.RibbonComboBoxStyle.DropDownList
        Me.RCB_InputVertici.Label = StringTable.GetString(41952)
        Me.RCB_InputVertici.Name = StringTable.GetString(41960)
        Me.RCB_InputVertici.Tag = StringTable.GetString(41734)
        '
        'RibbonSeparator3
        '
        Me.RibbonSeparator3.Name = StringTable.GetString(41779)
        '
        'RTB_Seleziona
        '
        Me.RTB_Seleziona.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(41831)), System.Drawing.Image)))
        Me.RTB_Seleziona.Name = StringTable.GetString(44582)
        Me.RTB_Seleziona.Tag = StringTable.GetString(44602)
        Me.RTB_Seleziona.Text = StringTable.GetString(44611)
        '
        'RibbonSeparator4
        '
        Me.RibbonSeparator4.Name = StringTable.GetString(44623)
        '
        'RTB_InserisciVertice
        '
        Me.RTB_InserisciVertice.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(44654)), System.Drawing.Image)))
        Me.RTB_InserisciVertice.Name = StringTable.GetString(44493)
        Me.RTB_InserisciVertice.Tag = StringTable.GetString(44514)
        Me.RTB_InserisciVertice.Text = StringTable.GetString(44519)
        '
        'RTB_ModificaVertice
        '
        Me.RTB_ModificaVertice.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(44537)), System.Drawing.Image)))
        Me.RTB_ModificaVertice.Name = StringTable.GetString(44309)
        Me.RTB_ModificaVertice.Tag = StringTable.GetString(44332)
        Me.RTB_ModificaVertice.Text = StringTable.GetString(44200)
        '
        'RTB_CancellaVertice
        '
        Me.RTB_CancellaVertice.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(44227)), System.Drawing.Image)))
        Me.RTB_CancellaVertice.Name = StringTable.GetString(44263)
        Me.RTB_CancellaVertice.Tag = StringTable.GetString(44042)
        Me.RTB_CancellaVertice.Text = StringTable.GetString(44092)
        '
        'RTB_Taglia
        '
        Me.RTB_Taglia.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(44131)), System.Drawing.Image)))
        Me.RTB_Taglia.Name = StringTable.GetString(44159)
        Me.RTB_Taglia.Tag = StringTable.GetString(43924)
        Me.RTB_Taglia.Text = StringTable.GetString(43453)
        '
        'RG_VerticiInterni
        '
        Me.RG_VerticiInterni.Items.Add(Me.RTB_AggiungiVerticiInterni)
        Me.RG_VerticiInterni.Items.Add(Me.RTB_ModificaVerticiInterni)
        Me.RG_VerticiInterni.Items.Add(Me.RTB_CancellaVerticiInterni)
        Me.RG_VerticiInterni.Name = StringTable.GetString(43467)
        Me.RG_VerticiInterni.Tag = StringTable.GetString(43487)
        Me.RG_VerticiInterni.Text = StringTable.GetString(43493)
        '
        'RTB_AggiungiVerticiInterni
        '
        Me.RTB_AggiungiVerticiInterni.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(43278)), System.Drawing.Image)))
        Me.RTB_AggiungiVerticiInterni.Name = StringTable.GetString(43313)
        Me.RTB_AggiungiVerticiInterni.Tag = StringTable.GetString(43344)
        Me.RTB_AggiungiVerticiInterni.Text = StringTable.GetString(43369)
        '
        'RTB_ModificaVerticiInterni
        '
        Me.RTB_ModificaVerticiInterni.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(43378)), System.Drawing.Image)))
        Me.RTB_ModificaVerticiInterni.Name = StringTable.GetString(43157)
        Me.RTB_ModificaVerticiInterni.Tag = StringTable.GetString(43193)
        Me.RTB_ModificaVerticiInterni.Text = StringTable.GetString(43198)
        '
        'RTB_CancellaVerticiInterni
        '
        Me.RTB_CancellaVerticiInterni.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(43207)), System.Drawing.Image)))
        Me.RTB_CancellaVerticiInterni.Name = StringTable.GetString(43251)
        Me.RTB_CancellaVerticiInterni.Tag = StringTable.GetString(43028)
        Me.RTB_CancellaVerticiInterni.Text = StringTable.GetString(43068)
        '
        'RibbonGroup10
        '
        Me.RibbonGroup10.Items.Add(Me.RTB_InserisciSezioni)
        Me.RibbonGroup10.Items.Add(Me.RTB_CancellaSezioni)
        Me.RibbonGroup10.Items.Add(Me.RibbonSeparator6)
        Me.RibbonGroup10.Items.Add(Me.RTB_SezioneDiChiusuraModifica)
        Me.RibbonGroup10.Items.Add(Me.RibbonSeparator5)
        Me.RibbonGroup10.Items.Add(Me.RB_AssegnaATutteSezioni)
        Me.RibbonGroup10.Name = StringTable.GetString(43079)
        Me.RibbonGroup10.Tag = StringTable.GetString(43107)
        Me.RibbonGroup10.Text = StringTable.GetString(43113)
        '
        'RTB_InserisciSezioni
        '
        Me.RTB_InserisciSezioni.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(87936)), System.Drawing.Image)))
        Me.RTB_InserisciSezioni.Name = StringTable.GetString(87982)
        Me.RTB_InserisciSezioni.Tag = StringTable.GetString(15025)
        Me.RTB_InserisciSezioni.Text = StringTable.GetString(15070)
        '
        'RTB_CancellaSezioni
        '
        Me.RTB_CancellaSezioni.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(88014)), System.Drawing.Image)))
        Me.RTB_CancellaSezioni.Name = StringTable.GetString(88042)
        Me.RTB_CancellaSezioni.Tag = StringTable.GetString(88062)
        Me.RTB_CancellaSezioni.Text = StringTable.GetString(43068)
        '
        'RibbonSeparator6
        '
        Me.RibbonSeparator6.Name = StringTable.GetString(87811)
        '
        'RTB_SezioneDiChiusuraModifica
        '
        Me.RTB_SezioneDiChiusuraModifica.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(87910)), System.Drawing.Image)))
        Me.RTB_SezioneDiChiusuraModifica.Name = StringTable.GetString(87708)
        Me.RTB_SezioneDiChiusuraModifica.Tag = StringTable.GetString(87738)
        Me.RTB_SezioneDiChiusuraModifica.Text = StringTable.GetString(87761)
        '
        'RibbonSeparator5
        '
        Me.RibbonSeparator5.Name = StringTable.GetString(87792)
        '
        'RB_AssegnaATutteSezioni
        '
        Me.RB_AssegnaATutteSezioni.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(87557)), System.Drawing.Image)))
        Me.RB_AssegnaATutteSezioni.Name = StringTable.GetString(87593)
        Me.RB_AssegnaATutteSezioni.Tag = StringTable.GetString(87619)
        Me.RB_AssegnaATutteSezioni.Text = StringTable.GetString(87627)
        '
        'RibbonGroup11
        '
        Me.RibbonGroup11.Items.Add(Me.RB_StrumentiDistanza)
        Me.RibbonGroup11.Items.Add(Me.RibbonSeparator7)
        Me.RibbonGroup11.Items.Add(Me.RB_StrumentiInserisciTesto)
        Me.RibbonGroup11.Name = StringTable.GetString(87424)
        Me.RibbonGroup11.Tag = StringTable.GetString(87440)
        Me.RibbonGroup11.Text = StringTable.GetString(87446)
        '
        'RB_StrumentiDistanza
        '
        Me.RB_StrumentiDistanza.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(87462)), System.Drawing.Image)))
        Me.RB_StrumentiDistanza.Name = StringTable.GetString(87497)
        Me.RB_StrumentiDistanza.Tag = StringTable.GetString(87522)
        Me.RB_StrumentiDistanza.Text = StringTable.GetString(53588)
        '
        'RibbonSeparator7
        '
        Me.RibbonSeparator7.Name = StringTable.GetString(87527)
        '
        'RB_StrumentiInserisciTesto
        '
        Me.RB_StrumentiInserisciTesto.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(87544)), System.Drawing.Image)))
        Me.RB_StrumentiInserisciTesto.Name = StringTable.GetString(87323)
        Me.RB_StrumentiInserisciTesto.Tag = StringTable.GetString(87181)
        Me.RB_StrumentiInserisciTesto.Text = StringTable.GetString(87192)
        '
        'RibbonTab2
        '
        Me.RibbonTab2.Groups.Add(Me.RibbonGroup2)
        Me.RibbonTab2.Name = StringTable.GetString(87210)
        Me.RibbonTab2.Tag = StringTable.GetString(87223)
        Me.RibbonTab2.Text = StringTable.GetString(87230)
        '
        'RibbonGroup2
        '
        Me.RibbonGroup2.Items.Add(Me.RTB_VisualizzaSeleziona)
        Me.RibbonGroup2.Items.Add(Me.RibbonSeparator41)
        Me.RibbonGroup2.Items.Add(Me.RB_Annulla)
        Me.RibbonGroup2.Items.Add(Me.RB_Ripeti)
        Me.RibbonGroup2.Items.Add(Me.RibbonSeparator42)
        Me.RibbonGroup2.Items.Add(Me.RB_VisualizzaRidisegna)
        Me.RibbonGroup2.Items.Add(Me.RibbonSeparator8)
        Me.RibbonGroup2.Items.Add(Me.RB_ZoomTutto)
        Me.RibbonGroup2.Items.Add(Me.RB_ZoomIn)
        Me.RibbonGroup2.Items.Add(Me.RB_ZoomMeno)
        Me.RibbonGroup2.Items.Add(Me.RB_ZoomFinestra)
        Me.RibbonGroup2.Items.Add(Me.RB_ZoomPrecedente)
        Me.RibbonGroup2.Items.Add(Me.RibbonSeparator9)
        Me.RibbonGroup2.Items.Add(Me.RTB_SoloReteIdrografica)
        Me.RibbonGroup2.Name = StringTable.GetString(87243)
        Me.RibbonGroup2.Tag = StringTable.GetString(87223)
        Me.RibbonGroup2.Text = StringTable.GetString(87230)
        '
        'RTB_VisualizzaSeleziona
        '
        Me.RTB_VisualizzaSeleziona.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(87270)), System.Drawing.Image)))
        Me.RTB_VisualizzaSeleziona.Name = StringTable.GetString(87071)
        Me.RTB_VisualizzaSeleziona.Tag = StringTable.GetString(44602)
        Me.RTB_VisualizzaSeleziona.Text = StringTable.GetString(44611)
        '
        'RibbonSeparator41
        '
        Me.RibbonSeparator41.Name = StringTable.GetString(87108)
        '
        'RB_Annulla
        '
        Me.RB_Annulla.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(87152)), System.Drawing.Image)))
        Me.RB_Annulla.Name = StringTable.GetString(86854)
        Me.RB_Annulla.Tag = StringTable.GetString(86666)
        Me.RB_Annulla.Text = StringTable.GetString(86671)
        '
        'RB_Ripeti
        '
        Me.RB_Ripeti.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(86687)), System.Drawing.Image)))
        Me.RB_Ripeti.Name = StringTable.GetString(86705)
        Me.RB_Ripeti.Tag = StringTable.GetString(86744)
        Me.RB_Ripeti.Text = StringTable.GetString(86780)
        '
        'RibbonSeparator42
        '
        Me.RibbonSeparator42.Name = StringTable.GetString(86546)
        '
        'RB_VisualizzaRidisegna
        '
        Me.RB_VisualizzaRidisegna.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(86572)), System.Drawing.Image)))
        Me.RB_VisualizzaRidisegna.Name = StringTable.GetString(86605)
        Me.RB_VisualizzaRidisegna.Tag = StringTable.GetString(86630)
        Me.RB_VisualizzaRidisegna.Text = StringTable.GetString(86637)
        '
        'RibbonSeparator8
        '
        Me.RibbonSeparator8.Name = StringTable.GetString(86403)
        '
        'RB_ZoomTutto
        '
        Me.RB_ZoomTutto.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(86422)), System.Drawing.Image)))
        Me.RB_ZoomTutto.Name = StringTable.GetString(86445)
        Me.RB_ZoomTutto.Tag = StringTable.GetString(14565)
        Me.RB_ZoomTutto.Text = StringTable.GetString(14570)
        '
        'RB_ZoomIn
        '
        Me.RB_ZoomIn.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(86487)), System.Drawing.Image)))
        Me.RB_ZoomIn.Name = StringTable.GetString(86505)
        Me.RB_ZoomIn.Tag = StringTable.GetString(9371)
        Me.RB_ZoomIn.Text = StringTable.GetString(9419)
        '
        'RB_ZoomMeno
        '
        Me.RB_ZoomMeno.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(86274)), System.Drawing.Image)))
        Me.RB_ZoomMeno.Name = StringTable.GetString(86294)
        Me.RB_ZoomMeno.Tag = StringTable.GetString(55265)
        Me.RB_ZoomMeno.Text = StringTable.GetString(54762)
        '
        'RB_ZoomFinestra
        '
        Me.RB_ZoomFinestra.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(86334)), System.Drawing.Image)))
        Me.RB_ZoomFinestra.Name = StringTable.GetString(86358)
        Me.RB_ZoomFinestra.Tag = StringTable.GetString(9869)
        Me.RB_ZoomFinestra.Text = StringTable.GetString(9874)
        '
        'RB_ZoomPrecedente
        '
        Me.RB_ZoomPrecedente.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(86390)), System.Drawing.Image)))
        Me.RB_ZoomPrecedente.Name = StringTable.GetString(86176)
        Me.RB_ZoomPrecedente.Tag = StringTable.GetString(86199)
        Me.RB_ZoomPrecedente.Text = StringTable.GetString(86233)
        '
        'RibbonSeparator9
        '
        Me.RibbonSeparator9.Name = StringTable.GetString(86249)
        '
        'RTB_SoloReteIdrografica
        '
        Me.RTB_SoloReteIdrografica.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(86039)), System.Drawing.Image)))
        Me.RTB_SoloReteIdrografica.Name = StringTable.GetString(86083)
        Me.RTB_SoloReteIdrografica.Tag = StringTable.GetString(86110)
        Me.RTB_SoloReteIdrografica.Text = StringTable.GetString(86121)
        '
        'RibbonTab3
        '
        Me.RibbonTab3.Groups.Add(Me.RG_VerificheIdrologiche)
        Me.RibbonTab3.Name = StringTable.GetString(90015)
        Me.RibbonTab3.Tag = StringTable.GetString(90030)
        Me.RibbonTab3.Text = StringTable.GetString(90045)
        '
        'RG_VerificheIdrologiche
        '
        Me.RG_VerificheIdrologiche.Items.Add(Me.RB_GenerazAutoBacinoChiusura)
        Me.RG_VerificheIdrologiche.Items.Add(Me.RibbonSeparator10)
        Me.RG_VerificheIdrologiche.Items.Add(Me.RCB_SezChiusura)
        Me.RG_VerificheIdrologiche.Items.Add(Me.RibbonSeparator11)
        Me.RG_VerificheIdrologiche.Items.Add(Me.RB_LeggePioggia)
        Me.RG_VerificheIdrologiche.Items.Add(Me.RibbonSeparator12)
        Me.RG_VerificheIdrologiche.Items.Add(Me.RB_AnalisiIdrograficaEMorfologica)
        Me.RG_VerificheIdrologiche.Items.Add(Me.RibbonSeparator13)
        Me.RG_VerificheIdrologiche.Items.Add(Me.RB_CoeffDeflussoKennessey)
        Me.RG_VerificheIdrologiche.Items.Add(Me.RibbonSeparator14)
        Me.RG_VerificheIdrologiche.Items.Add(Me.RB_BilancioIdrologicoBacino)
        Me.RG_VerificheIdrologiche.Items.Add(Me.RibbonSeparator15)
        Me.RG_VerificheIdrologiche.Items.Add(Me.RB_EsclusionePuntiTriangolazione)
        Me.RG_VerificheIdrologiche.Items.Add(Me.RibbonSeparator16)
        Me.RG_VerificheIdrologiche.Items.Add(Me.RB_Triangolazione)
        Me.RG_VerificheIdrologiche.Name = StringTable.GetString(89532)
        Me.RG_VerificheIdrologiche.Tag = StringTable.GetString(90030)
        Me.RG_VerificheIdrologiche.Text = StringTable.GetString(90045)
        '
        'RB_GenerazAutoBacinoChiusura
        '
        Me.RB_GenerazAutoBacinoChiusura.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(89302)), System.Drawing.Image)))
        Me.RB_GenerazAutoBacinoChiusura.Name = StringTable.GetString(89089)
        Me.RB_GenerazAutoBacinoChiusura.Tag = StringTable.GetString(89142)
        Me.RB_GenerazAutoBacinoChiusura.Text = StringTable.GetString(89148)
        '
        'RibbonSeparator10
        '
        Me.RibbonSeparator10.Name = StringTable.GetString(89202)
        '
        'RCB_SezChiusura
        '
        Me.RCB_SezChiusura.DropDownStyle = C1.Win.Ribbon.RibbonComboBoxStyle.DropDownList
        Me.RCB_SezChiusura.Label = StringTable.GetString(88971)
        Me.RCB_SezChiusura.Name = StringTable.GetString(88992)
        Me.RCB_SezChiusura.Tag = StringTable.GetString(89023)
        '
        'RibbonSeparator11
        '
        Me.RibbonSeparator11.Name = StringTable.GetString(88840)
        '
        'RB_LeggePioggia
        '
        Me.RB_LeggePioggia.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(88868)), System.Drawing.Image)))
        Me.RB_LeggePioggia.Name = StringTable.GetString(88892)
        Me.RB_LeggePioggia.Tag = StringTable.GetString(88908)
        Me.RB_LeggePioggia.Text = StringTable.GetString(88913)
        '
        'RibbonSeparator12
        '
        Me.RibbonSeparator12.Name = StringTable.GetString(88927)
        '
        'RB_AnalisiIdrograficaEMorfologica
        '
        Me.RB_AnalisiIdrograficaEMorfologica.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(88743)), System.Drawing.Image)))
        Me.RB_AnalisiIdrograficaEMorfologica.Name = StringTable.GetString(88798)
        Me.RB_AnalisiIdrograficaEMorfologica.Tag = StringTable.GetString(88601)
        Me.RB_AnalisiIdrograficaEMorfologica.Text = StringTable.GetString(88611)
        '
        'RibbonSeparator13
        '
        Me.RibbonSeparator13.Name = StringTable.GetString(88653)
        '
        'RB_CoeffDeflussoKennessey
        '
        Me.RB_CoeffDeflussoKennessey.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(88701)), System.Drawing.Image)))
        Me.RB_CoeffDeflussoKennessey.Name = StringTable.GetString(88487)
        Me.RB_CoeffDeflussoKennessey.Tag = StringTable.GetString(88523)
        Me.RB_CoeffDeflussoKennessey.Text = StringTable.GetString(88550)
        '
        'RibbonSeparator14
        '
        Me.RibbonSeparator14.Name = StringTable.GetString(88345)
        '
        'RB_BilancioIdrologicoBacino
        '
        Me.RB_BilancioIdrologicoBacino.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(88389)), System.Drawing.Image)))
        Me.RB_BilancioIdrologicoBacino.Name = StringTable.GetString(88430)
        Me.RB_BilancioIdrologicoBacino.Tag = StringTable.GetString(88218)
        Me.RB_BilancioIdrologicoBacino.Text = StringTable.GetString(88260)
        '
        'RibbonSeparator15
        '
        Me.RibbonSeparator15.Name = StringTable.GetString(88305)
        '
        'RB_EsclusionePuntiTriangolazione
        '
        Me.RB_EsclusionePuntiTriangolazione.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(88081)), System.Drawing.Image)))
        Me.RB_EsclusionePuntiTriangolazione.Name = StringTable.GetString(88136)
        Me.RB_EsclusionePuntiTriangolazione.Tag = StringTable.GetString(88188)
        Me.RB_EsclusionePuntiTriangolazione.Text = StringTable.GetString(83860)
        '
        'RibbonSeparator16
        '
        Me.RibbonSeparator16.Name = StringTable.GetString(83906)
        '
        'RB_Triangolazione
        '
        Me.RB_Triangolazione.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(83939)), System.Drawing.Image)))
        Me.RB_Triangolazione.Name = StringTable.GetString(83742)
        Me.RB_Triangolazione.Tag = StringTable.GetString(83780)
        Me.RB_Triangolazione.Text = StringTable.GetString(83785)
        '
        'RibbonTab4
        '
        Me.RibbonTab4.Groups.Add(Me.RG_OpzioniCalcolo)
        Me.RibbonTab4.Name = StringTable.GetString(83827)
        Me.RibbonTab4.Tag = StringTable.GetString(83590)
        Me.RibbonTab4.Text = StringTable.GetString(83621)
        '
        'RG_OpzioniCalcolo
        '
        Me.RG_OpzioniCalcolo.Items.Add(Me.RB_OrdinaSezioniContrarioFlusso)
        Me.RG_OpzioniCalcolo.Items.Add(Me.RB_InvertiAstaPrincipale)
        Me.RG_OpzioniCalcolo.Items.Add(Me.RB_RicalcolaQuotaSezioni)
        Me.RG_OpzioniCalcolo.Items.Add(Me.RibbonSeparator17)
        Me.RG_OpzioniCalcolo.Items.Add(Me.RB_VerificheIdraulicheSezioni)
        Me.RG_OpzioniCalcolo.Name = StringTable.GetString(85666)
        Me.RG_OpzioniCalcolo.Tag = StringTable.GetString(83590)
        Me.RG_OpzioniCalcolo.Text = StringTable.GetString(85686)
        '
        'RB_OrdinaSezioniContrarioFlusso
        '
        Me.RB_OrdinaSezioniContrarioFlusso.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(85346)), System.Drawing.Image)))
        Me.RB_OrdinaSezioniContrarioFlusso.Name = StringTable.GetString(85130)
        Me.RB_OrdinaSezioniContrarioFlusso.Tag = StringTable.GetString(85169)
        Me.RB_OrdinaSezioniContrarioFlusso.Text = StringTable.GetString(85180)
        '
        'RB_InvertiAstaPrincipale
        '
        Me.RB_InvertiAstaPrincipale.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(85212)), System.Drawing.Image)))
        Me.RB_InvertiAstaPrincipale.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(85245)), System.Drawing.Image)))
        Me.RB_InvertiAstaPrincipale.Name = StringTable.GetString(85032)
        Me.RB_InvertiAstaPrincipale.Tag = StringTable.GetString(85059)
        Me.RB_InvertiAstaPrincipale.Text = StringTable.GetString(84952)
        '
        'RB_RicalcolaQuotaSezioni
        '
        Me.RB_RicalcolaQuotaSezioni.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(84989)), System.Drawing.Image)))
        Me.RB_RicalcolaQuotaSezioni.Name = StringTable.GetString(84772)
        Me.RB_RicalcolaQuotaSezioni.Tag = StringTable.GetString(84797)
        Me.RB_RicalcolaQuotaSezioni.Text = StringTable.GetString(84828)
        '
        'RibbonSeparator17
        '
        Me.RibbonSeparator17.Name = StringTable.GetString(84852)
        '
        'RB_VerificheIdraulicheSezioni
        '
        Me.RB_VerificheIdraulicheSezioni.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(84646)), System.Drawing.Image)))
        Me.RB_VerificheIdraulicheSezioni.Name = StringTable.GetString(84092)
        Me.RB_VerificheIdraulicheSezioni.Tag = StringTable.GetString(96154)
        Me.RB_VerificheIdraulicheSezioni.Text = StringTable.GetString(96159)
        '
        'RibbonTab5
        '
        Me.RibbonTab5.Groups.Add(Me.RG_VerificheIdrauliche)
        Me.RibbonTab5.Name = StringTable.GetString(96188)
        Me.RibbonTab5.Tag = StringTable.GetString(59413)
        Me.RibbonTab5.Text = StringTable.GetString(34198)
        '
        'RG_VerificheIdrauliche
        '
        Me.RG_VerificheIdrauliche.Items.Add(Me.RB_PortataMaxPienaEmpirici)
        Me.RG_VerificheIdrauliche.Items.Add(Me.RB_PortataMaxPienaAnalitico)
        Me.RG_VerificheIdrauliche.Items.Add(Me.RB_PortataMaxPienaTCEV)
        Me.RG_VerificheIdrauliche.Items.Add(Me.RibbonSeparator18)
        Me.RG_VerificheIdrauliche.Items.Add(Me.RCB_IdrogrammaDiPiena)
        Me.RG_VerificheIdrauliche.Items.Add(Me.RibbonSeparator19)
        Me.RG_VerificheIdrauliche.Items.Add(Me.RB_VerificaIdraulicaMotoUniforme)
        Me.RG_VerificheIdrauliche.Items.Add(Me.RibbonSeparator20)
        Me.RG_VerificheIdrauliche.Items.Add(Me.RB_VerificaIdraulicaMotoPermanente)
        Me.RG_VerificheIdrauliche.Items.Add(Me.RibbonSeparator21)
        Me.RG_VerificheIdrauliche.Items.Add(Me.RB_MappaEsondazione)
        Me.RG_VerificheIdrauliche.Items.Add(Me.RibbonSeparator22)
        Me.RG_VerificheIdrauliche.Items.Add(Me.RTB_VistaSezioneAlveo)
        Me.RG_VerificheIdrauliche.Items.Add(Me.RibbonSeparator23)
        Me.RG_VerificheIdrauliche.Items.Add(Me.RB_BloccaToggleDati)
        Me.RG_VerificheIdrauliche.Name = StringTable.GetString(96199)
        Me.RG_VerificheIdrauliche.Tag = StringTable.GetString(59413)
        Me.RG_VerificheIdrauliche.Text = StringTable.GetString(34198)
        '
        'RB_PortataMaxPienaEmpirici
        '
        Me.RB_PortataMaxPienaEmpirici.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(96222)), System.Drawing.Image)))
        Me.RB_PortataMaxPienaEmpirici.Name = StringTable.GetString(96001)
        Me.RB_PortataMaxPienaEmpirici.Tag = StringTable.GetString(96031)
        Me.RB_PortataMaxPienaEmpirici.Text = StringTable.GetString(96078)
        '
        'RB_PortataMaxPienaAnalitico
        '
        Me.RB_PortataMaxPienaAnalitico.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(95887)), System.Drawing.Image)))
        Me.RB_PortataMaxPienaAnalitico.Name = StringTable.GetString(95941)
        Me.RB_PortataMaxPienaAnalitico.Tag = StringTable.GetString(95977)
        Me.RB_PortataMaxPienaAnalitico.Text = StringTable.GetString(95988)
        '
        'RB_PortataMaxPienaTCEV
        '
        Me.RB_PortataMaxPienaTCEV.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(95782)), System.Drawing.Image)))
        Me.RB_PortataMaxPienaTCEV.Name = StringTable.GetString(95813)
        Me.RB_PortataMaxPienaTCEV.Tag = StringTable.GetString(95836)
        Me.RB_PortataMaxPienaTCEV.Text = StringTable.GetString(95842)
        '
        'RibbonSeparator18
        '
        Me.RibbonSeparator18.Name = StringTable.GetString(95627)
        '
        'RCB_IdrogrammaDiPiena
        '
        Me.RCB_IdrogrammaDiPiena.DropDownStyle = C1.Win.Ribbon.RibbonComboBoxStyle.DropDownList
        Me.RCB_IdrogrammaDiPiena.Label = StringTable.GetString(95647)
        Me.RCB_IdrogrammaDiPiena.Name = StringTable.GetString(95587)
        Me.RCB_IdrogrammaDiPiena.Tag = StringTable.GetString(95367)
        '
        'RibbonSeparator19
        '
        Me.RibbonSeparator19.Name = StringTable.GetString(95408)
        '
        'RB_VerificaIdraulicaMotoUniforme
        '
        Me.RB_VerificaIdraulicaMotoUniforme.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(95426)), System.Drawing.Image)))
        Me.RB_VerificaIdraulicaMotoUniforme.Name = StringTable.GetString(95472)
        Me.RB_VerificaIdraulicaMotoUniforme.Tag = StringTable.GetString(35273)
        Me.RB_VerificaIdraulicaMotoUniforme.Text = StringTable.GetString(35280)
        '
        'RibbonSeparator20
        '
        Me.RibbonSeparator20.Name = StringTable.GetString(95106)
        '
        'RB_VerificaIdraulicaMotoPermanente
        '
        Me.RB_VerificaIdraulicaMotoPermanente.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(95129)), System.Drawing.Image)))
        Me.RB_VerificaIdraulicaMotoPermanente.Name = StringTable.GetString(95172)
        Me.RB_VerificaIdraulicaMotoPermanente.Tag = StringTable.GetString(35465)
        Me.RB_VerificaIdraulicaMotoPermanente.Text = StringTable.GetString(35506)
        '
        'RibbonSeparator21
        '
        Me.RibbonSeparator21.Name = StringTable.GetString(94990)
        '
        'RB_MappaEsondazione
        '
        Me.RB_MappaEsondazione.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(95026)), System.Drawing.Image)))
        Me.RB_MappaEsondazione.Name = StringTable.GetString(95062)
        Me.RB_MappaEsondazione.Tag = StringTable.GetString(95091)
        Me.RB_MappaEsondazione.Text = StringTable.GetString(94854)
        '
        'RibbonSeparator22
        '
        Me.RibbonSeparator22.Name = StringTable.GetString(94872)
        '
        'RTB_VistaSezioneAlveo
        '
        Me.RTB_VistaSezioneAlveo.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(94892)), System.Drawing.Image)))
        Me.RTB_VistaSezioneAlveo.Name = StringTable.GetString(94934)
        Me.RTB_VistaSezioneAlveo.Tag = StringTable.GetString(94956)
        Me.RTB_VistaSezioneAlveo.Text = StringTable.GetString(94961)
        '
        'RibbonSeparator23
        '
        Me.RibbonSeparator23.Name = StringTable.GetString(94728)
        '
        'RB_BloccaToggleDati
        '
        Me.RB_BloccaToggleDati.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(94746)), System.Drawing.Image)))
        Me.RB_BloccaToggleDati.Name = StringTable.GetString(94774)
        Me.RB_BloccaToggleDati.Tag = StringTable.GetString(94794)
        Me.RB_BloccaToggleDati.Text = StringTable.GetString(94799)
        '
        'RibbonTab6
        '
        Me.RibbonTab6.Groups.Add(Me.RG_Elaborati)
        Me.RibbonTab6.Name = StringTable.GetString(94811)
        Me.RibbonTab6.Tag = StringTable.GetString(58067)
        Me.RibbonTab6.Text = StringTable.GetString(58075)
        '
        'RG_Elaborati
        '
        Me.RG_Elaborati.Items.Add(Me.RB_Relazione)
        Me.RG_Elaborati.Items.Add(Me.RibbonSeparator24)
        Me.RG_Elaborati.Items.Add(Me.RB_EsportaDXF)
        Me.RG_Elaborati.Items.Add(Me.RB_EsportaBMP)
        Me.RG_Elaborati.Items.Add(Me.RibbonSeparator40)
        Me.RG_Elaborati.Items.Add(Me.RB_Copia)
        Me.RG_Elaborati.Name = StringTable.GetString(94822)
        Me.RG_Elaborati.Tag = StringTable.GetString(58067)
        Me.RG_Elaborati.Text = StringTable.GetString(58075)
        '
        'RB_Relazione
        '
        Me.RB_Relazione.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(94840)), System.Drawing.Image)))
        Me.RB_Relazione.Name = StringTable.GetString(94635)
        Me.RB_Relazione.Tag = StringTable.GetString(94650)
        Me.RB_Relazione.Text = StringTable.GetString(94656)
        '
        'RibbonSeparator24
        '
        Me.RibbonSeparator24.Name = StringTable.GetString(94666)
        '
        'RB_EsportaDXF
        '
        Me.RB_EsportaDXF.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(94499)), System.Drawing.Image)))
        Me.RB_EsportaDXF.Name = StringTable.GetString(94521)
        Me.RB_EsportaDXF.Tag = StringTable.GetString(57972)
        Me.RB_EsportaDXF.Text = StringTable.GetString(94542)
        '
        'RB_EsportaBMP
        '
        Me.RB_EsportaBMP.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(94580)), System.Drawing.Image)))
        Me.RB_EsportaBMP.Name = StringTable.GetString(94346)
        Me.RB_EsportaBMP.Tag = StringTable.GetString(94360)
        Me.RB_EsportaBMP.Text = StringTable.GetString(94368)
        '
        'RibbonSeparator40
        '
        Me.RibbonSeparator40.Name = StringTable.GetString(94430)
        '
        'RB_Copia
        '
        Me.RB_Copia.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(94333)), System.Drawing.Image)))
        Me.RB_Copia.Name = StringTable.GetString(98195)
        Me.RB_Copia.Tag = StringTable.GetString(98209)
        Me.RB_Copia.Text = StringTable.GetString(98219)
        '
        'RibbonTab7
        '
        Me.RibbonTab7.Groups.Add(Me.RibbonGroup7)
        Me.RibbonTab7.Name = StringTable.GetString(98229)
        Me.RibbonTab7.Tag = StringTable.GetString(98077)
        Me.RibbonTab7.Text = StringTable.GetString(98086)
        '
        'RibbonGroup7
        '
        Me.RibbonGroup7.Items.Add(Me.RB_Language)
        Me.RibbonGroup7.Items.Add(Me.RibbonSeparator25)
        Me.RibbonGroup7.Items.Add(Me.RB_OpazioniElaboratiDiTesto)
        Me.RibbonGroup7.Items.Add(Me.RibbonSeparator26)
        Me.RibbonGroup7.Items.Add(Me.RB_OpzioniGrafica)
        Me.RibbonGroup7.Name = StringTable.GetString(98111)
        Me.RibbonGroup7.Tag = StringTable.GetString(98077)
        Me.RibbonGroup7.Text = StringTable.GetString(98086)
        '
        'RB_Language
        '
        Me.RB_Language.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(98147)), System.Drawing.Image)))
        Me.RB_Language.Name = StringTable.GetString(98167)
        Me.RB_Language.Tag = StringTable.GetString(97923)
        Me.RB_Language.Text = StringTable.GetString(97929)
        '
        'RibbonSeparator25
        '
        Me.RibbonSeparator25.Name = StringTable.GetString(97941)
        '
        'RB_OpazioniElaboratiDiTesto
        '
        Me.RB_OpazioniElaboratiDiTesto.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(97968)), System.Drawing.Image)))
        Me.RB_OpazioniElaboratiDiTesto.Name = StringTable.GetString(98024)
        Me.RB_OpazioniElaboratiDiTesto.Tag = StringTable.GetString(97796)
        Me.RB_OpazioniElaboratiDiTesto.Text = StringTable.GetString(97815)
        '
        'RibbonSeparator26
        '
        Me.RibbonSeparator26.Name = StringTable.GetString(97868)
        '
        'RB_OpzioniGrafica
        '
        Me.RB_OpzioniGrafica.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(97893)), System.Drawing.Image)))
        Me.RB_OpzioniGrafica.Name = StringTable.GetString(97673)
        Me.RB_OpzioniGrafica.Tag = StringTable.GetString(97696)
        Me.RB_OpzioniGrafica.Text = StringTable.GetString(97701)
        '
        'RibbonTab8
        '
        Me.RibbonTab8.Groups.Add(Me.RibbonGroup13)
        Me.RibbonTab8.Name = StringTable.GetString(97717)
        Me.RibbonTab8.Tag = StringTable.GetString(97728)
        Me.RibbonTab8.Text = StringTable.GetString(97748)
        '
        'RibbonGroup13
        '
        Me.RibbonGroup13.Items.Add(Me.CercaAggiornamenti)
        Me.RibbonGroup13.Items.Add(Me.RibbonButton2)
        Me.RibbonGroup13.Items.Add(Me.RibbonButton3)
        Me.RibbonGroup13.Items.Add(Me.RibbonButton4)
        Me.RibbonGroup13.Items.Add(Me.RibbonButton5)
        Me.RibbonGroup13.Items.Add(Me.RibbonButton6)
        Me.RibbonGroup13.Items.Add(Me.RB_Help)
        Me.RibbonGroup13.Name = StringTable.GetString(97772)
        Me.RibbonGroup13.Text = StringTable.GetString(97748)
        '
        'CercaAggiornamenti
        '
        Me.CercaAggiornamenti.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(97538)), System.Drawing.Image)))
        Me.CercaAggiornamenti.Name = StringTable.GetString(97571)
        Me.CercaAggiornamenti.Tag = StringTable.GetString(97596)
        Me.CercaAggiornamenti.Text = StringTable.GetString(97618)
        '
        'RibbonButton2
        '
        Me.RibbonButton2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(97639)), System.Drawing.Image)))
        Me.RibbonButton2.Name = StringTable.GetString(97415)
        Me.RibbonButton2.Tag = StringTable.GetString(97193)
        Me.RibbonButton2.Text = StringTable.GetString(97201)
        '
        'RibbonButton3
        '
        Me.RibbonButton3.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(97243)), System.Drawing.Image)))
        Me.RibbonButton3.Name = StringTable.GetString(97265)
        Me.RibbonButton3.Tag = StringTable.GetString(97279)
        Me.RibbonButton3.Text = StringTable.GetString(97047)
        '
        'RibbonButton4
        '
        Me.RibbonButton4.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(97055)), System.Drawing.Image)))
        Me.RibbonButton4.Name = StringTable.GetString(97089)
        Me.RibbonButton4.Tag = StringTable.GetString(97111)
        Me.RibbonButton4.Text = StringTable.GetString(97129)
        '
        'RibbonButton5
        '
        Me.RibbonButton5.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(97143)), System.Drawing.Image)))
        Me.RibbonButton5.Name = StringTable.GetString(96909)
        Me.RibbonButton5.Tag = StringTable.GetString(96927)
        Me.RibbonButton5.Text = StringTable.GetString(96945)
        '
        'RibbonButton6
        '
        Me.RibbonButton6.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(96976)), System.Drawing.Image)))
        Me.RibbonButton6.Name = StringTable.GetString(97018)
        Me.RibbonButton6.Tag = StringTable.GetString(96786)
        Me.RibbonButton6.Text = StringTable.GetString(96813)
        '
        'RB_Help
        '
        Me.RB_Help.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject(StringTable.GetString(96848)), System.Drawing.Image)))
        Me.RB_Help.Name = StringTable.GetString(96872)
        Me.RB_Help.Tag = StringTable.GetString(96889)
        Me.RB_Help.Text = StringTable.GetString(96690)
        '
        'RibbonTopToolBar1
        '
        Me.RibbonTopToolBar1.Name = StringTable.GetString(96527)
        '
        'C1StatusBar1
        '
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonLabelCounter)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.TXTCOORD)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.TXTINFO)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonToggleButton1)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonLabel1)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonToggleButton2)
        Me.C1StatusBar1.Location = New System.Drawing.Point(0, 659)
        Me.C1StatusBar1.Name = StringTable.GetString(96545)
        Me.C1StatusBar1.RightPaneItems.Add(Me.PaneInformazioniVersione)
        Me.C1StatusBar1.RightPaneItems.Add(Me.PaneInformazioniVersioneWarning)
        Me.C1StatusBar1.Size = New System.Drawing.Size(1264, 22)
        Me.C1ThemeController1.SetTheme(Me.C1StatusBar1, StringTable.GetString(1342))
        '
        'RibbonLabelCounter
        '
        Me.RibbonLabelCounter.Name = StringTable.GetString(96570)
        Me.RibbonLabelCounter.Text = StringTable.GetString(96597)
        '
        'TXTCOORD
        '
        Me.TXTCOORD.MinTextWidth = 170
        Me.TXTCOORD.Name = StringTable.GetString(96599)
        Me.TXTCOORD.Text = StringTable.GetString(96599)
        '
        'TXTINFO
        '
        Me.TXTINFO.Name = StringTable.GetString(96608)
        Me.TXTINFO.TextAreaWidth = 650
        '
        'RibbonToggleButton1
        '
        Me.RibbonToggleButton1.Name = StringTable.GetString(96395)
        Me.RibbonToggleButton1.Tag = StringTable.GetString(96420)
        Me.RibbonToggleButton1.Text = StringTable.GetString(7136)
        '
        'RibbonLabel1
        '
        Me.RibbonLabel1.Name = StringTable.GetString(96428)
        Me.RibbonLabel1.Text = StringTable.GetString(96441)
        '
        'RibbonToggleButton2
        '
        Me.RibbonToggleButton2.Name = StringTable.GetString(96443)
        Me.RibbonToggleButton2.Tag = StringTable.GetString(96463)
        Me.RibbonToggleButton2.Text = StringTable.GetString(6689)
        '
        'PaneInformazioniVersione
        '
        Me.PaneInformazioniVersione.Name = StringTable.GetString(96471)
        Me.PaneInformazioniVersione.Text = StringTable.GetString(96257)
        '
        'PaneInformazioniVersioneWarning
        '
        Me.PaneInformazioniVersioneWarning.Name = StringTable.GetString(96268)
        Me.PaneInformazioniVersioneWarning.Text = StringTable.GetString(96306)
        '
        'ClosableTabControl1
        '
        Me.ClosableTabControl1.CloseButtonColor = System.Drawing.Color.Tomato
        Me.ClosableTabControl1.CloseButtonGap = 2
        Me.ClosableTabControl1.Controls.Add(Me.TabPage1)
        Me.ClosableTabControl1.Controls.Add(Me.TabPage2)
        Me.ClosableTabControl1.DefaultTabColor = System.Drawing.SystemColors.Control
        Me.ClosableTabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.ClosableTabControl1.ItemSize = New System.Drawing.Size(150, 0)
        Me.ClosableTabControl1.Location = New System.Drawing.Point(12, 244)
        Me.ClosableTabControl1.Name = StringTable.GetString(96346)
        Me.ClosableTabControl1.SelectedIndex = 0
        Me.ClosableTabControl1.SelectedTabColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClosableTabControl1.Size = New System.Drawing.Size(620, 258)
        Me.ClosableTabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.ClosableTabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = StringTable.GetString(92042)
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(612, 230)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = StringTable.GetString(92042)
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = StringTable.GetString(92078)
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(612, 230)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = StringTable.GetString(92078)
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'MDIForm1
        '
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(1264, 681)
        Me.Controls.Add(Me.ClosableTabControl1)
        Me.Controls.Add(Me.C1StatusBar1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.StatusBar1_)
        Me.Controls.Add(Me.C1Ribbon1)
        Me.Icon = CType(resources.GetObject(StringTable.GetString(92087)), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = StringTable.GetString(92098)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tag = StringTable.GetString(92107)
        Me.Text = StringTable.GetString(92113)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.StatusBar1_.ResumeLayout(False)
        Me.StatusBar1_.PerformLayout()
        CType(Me.C1Ribbon1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClosableTabControl1.ResumeLayout(False)
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#Enable Warning
#End Region

End Class
