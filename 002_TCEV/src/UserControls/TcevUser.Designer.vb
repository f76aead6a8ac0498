Namespace UserControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TcevUser
   Inherits System.Windows.Forms.UserControl

   'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
   <System.Diagnostics.DebuggerNonUserCode()> _
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      Try
         If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
         End If
      Finally
         MyBase.Dispose(disposing)
      End Try
   End Sub

   'Richiesto da Progettazione Windows Form
   Private components As System.ComponentModel.IContainer

   'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
   'Può essere modificata in Progettazione Windows Form.  
   'Non modificarla nell'editor del codice.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TcevUser))
      Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
      Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
      Me.MainTabControl = New System.Windows.Forms.TabControl()
      Me.StimaTabPage = New System.Windows.Forms.TabPage()
      Me.GroupBox1 = New System.Windows.Forms.GroupBox()
      Me.Tcev0RadioButton = New System.Windows.Forms.RadioButton()
      Me.Tcev1RadioButton = New System.Windows.Forms.RadioButton()
      Me.Tcev2RadioButton = New System.Windows.Forms.RadioButton()
      Me.Tcev3RadioButton = New System.Windows.Forms.RadioButton()
      Me.GumbelRadioButton = New System.Windows.Forms.RadioButton()
      Me.GroupBox2 = New System.Windows.Forms.GroupBox()
      Me.SetDecButton = New System.Windows.Forms.Button()
      Me.MediaTextBox = New System.Windows.Forms.TextBox()
      Me.LabelMedia = New System.Windows.Forms.Label()
      Me.TcevPanel = New System.Windows.Forms.Panel()
      Me.Label1 = New System.Windows.Forms.Label()
      Me.Label5 = New System.Windows.Forms.Label()
      Me.T1TextBox = New System.Windows.Forms.TextBox()
      Me.L2TextBox = New System.Windows.Forms.TextBox()
      Me.Label4 = New System.Windows.Forms.Label()
      Me.LsTextBox = New System.Windows.Forms.TextBox()
      Me.Label3 = New System.Windows.Forms.Label()
      Me.L1TextBox = New System.Windows.Forms.TextBox()
      Me.Label2 = New System.Windows.Forms.Label()
      Me.T2TextBox = New System.Windows.Forms.TextBox()
      Me.Label6 = New System.Windows.Forms.Label()
      Me.TsTextBox = New System.Windows.Forms.TextBox()
      Me.GumbelPanel = New System.Windows.Forms.Panel()
      Me.MetodoStimaGroupBox = New System.Windows.Forms.GroupBox()
      Me.MassimaVerosRadioButton = New System.Windows.Forms.RadioButton()
      Me.MomentiRadioButton = New System.Windows.Forms.RadioButton()
      Me.Label7 = New System.Windows.Forms.Label()
      Me.AlfaTextBox = New System.Windows.Forms.TextBox()
      Me.Label8 = New System.Windows.Forms.Label()
      Me.EpsilonTextBox = New System.Windows.Forms.TextBox()
      Me.DirettaTabPage = New System.Windows.Forms.TabPage()
      Me.GroupBox4 = New System.Windows.Forms.GroupBox()
      Me.TcevDirettaPanel = New System.Windows.Forms.Panel()
      Me.GroupBox5 = New System.Windows.Forms.GroupBox()
      Me.SeriePar1RadioButton = New System.Windows.Forms.RadioButton()
      Me.SeriePar2RadioButton = New System.Windows.Forms.RadioButton()
      Me.SeriePar3RadioButton = New System.Windows.Forms.RadioButton()
      Me.Label9 = New System.Windows.Forms.Label()
      Me.Label10 = New System.Windows.Forms.Label()
      Me.T1DirettaTextBox = New System.Windows.Forms.TextBox()
      Me.L2DirettaTextBox = New System.Windows.Forms.TextBox()
      Me.Label11 = New System.Windows.Forms.Label()
      Me.LsDirettaTextBox = New System.Windows.Forms.TextBox()
      Me.Label12 = New System.Windows.Forms.Label()
      Me.L1DirettaTextBox = New System.Windows.Forms.TextBox()
      Me.Label13 = New System.Windows.Forms.Label()
      Me.T2DirettaTextBox = New System.Windows.Forms.TextBox()
      Me.Label14 = New System.Windows.Forms.Label()
      Me.TsDirettaTextBox = New System.Windows.Forms.TextBox()
      Me.GumbelDirettaPanel = New System.Windows.Forms.Panel()
      Me.Label15 = New System.Windows.Forms.Label()
      Me.AlfaDirettaTextBox = New System.Windows.Forms.TextBox()
      Me.Label16 = New System.Windows.Forms.Label()
      Me.EpsilonDirettaTextBox = New System.Windows.Forms.TextBox()
      Me.GroupBox3 = New System.Windows.Forms.GroupBox()
      Me.DirettaTcevRadioButton = New System.Windows.Forms.RadioButton()
      Me.DirettaGumbelRadioButton = New System.Windows.Forms.RadioButton()
      Me.TabControl1 = New System.Windows.Forms.TabControl()
      Me.TabPage1 = New System.Windows.Forms.TabPage()
      Me.SerieUser1 = New Global.TCEV.UserControls.SerieUser()
      Me.TabPage2 = New System.Windows.Forms.TabPage()
      Me.Avanzamento1 = New Global.TCEV.UserControls.Avanzamento()
      Me.TabPage3 = New System.Windows.Forms.TabPage()
      Me.Calcoli1 = New Global.TCEV.UserControls.Calcoli()
      Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
      Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
      Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
      Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
      Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
      Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
      Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
      Me.StartToolStripButton = New System.Windows.Forms.ToolStripButton()
      Me.StopToolStripButton = New System.Windows.Forms.ToolStripButton()
      Me.ResetToolStripButton = New System.Windows.Forms.ToolStripButton()
      Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
      Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
      Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
      Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
      Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
      Me.TableLayoutPanel1.SuspendLayout()
      Me.SplitContainer1.Panel1.SuspendLayout()
      Me.SplitContainer1.Panel2.SuspendLayout()
      Me.SplitContainer1.SuspendLayout()
      Me.MainTabControl.SuspendLayout()
      Me.StimaTabPage.SuspendLayout()
      Me.GroupBox1.SuspendLayout()
      Me.GroupBox2.SuspendLayout()
      Me.TcevPanel.SuspendLayout()
      Me.GumbelPanel.SuspendLayout()
      Me.MetodoStimaGroupBox.SuspendLayout()
      Me.DirettaTabPage.SuspendLayout()
      Me.GroupBox4.SuspendLayout()
      Me.TcevDirettaPanel.SuspendLayout()
      Me.GroupBox5.SuspendLayout()
      Me.GumbelDirettaPanel.SuspendLayout()
      Me.GroupBox3.SuspendLayout()
      Me.TabControl1.SuspendLayout()
      Me.TabPage1.SuspendLayout()
      Me.TabPage2.SuspendLayout()
      Me.TabPage3.SuspendLayout()
      Me.StatusStrip1.SuspendLayout()
      Me.ToolStrip1.SuspendLayout()
      CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'TableLayoutPanel1
      '
      Me.TableLayoutPanel1.ColumnCount = 1
      Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
      Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer1, 0, 1)
      Me.TableLayoutPanel1.Controls.Add(Me.StatusStrip1, 0, 2)
      Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
      Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
      Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
      Me.TableLayoutPanel1.RowCount = 3
      Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
      Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
      Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
      Me.TableLayoutPanel1.Size = New System.Drawing.Size(750, 470)
      Me.TableLayoutPanel1.TabIndex = 9
      '
      'SplitContainer1
      '
      Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.SplitContainer1.Location = New System.Drawing.Point(3, 42)
      Me.SplitContainer1.MinimumSize = New System.Drawing.Size(744, 403)
      Me.SplitContainer1.Name = "SplitContainer1"
      '
      'SplitContainer1.Panel1
      '
      Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.Control
      Me.SplitContainer1.Panel1.Controls.Add(Me.MainTabControl)
      Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.SplitContainer1.Panel1MinSize = 240
      '
      'SplitContainer1.Panel2
      '
      Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
      Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.SplitContainer1.Panel2MinSize = 400
      Me.SplitContainer1.Size = New System.Drawing.Size(744, 403)
      Me.SplitContainer1.SplitterDistance = 240
      Me.SplitContainer1.TabIndex = 0
      '
      'MainTabControl
      '
      Me.MainTabControl.Controls.Add(Me.StimaTabPage)
      Me.MainTabControl.Controls.Add(Me.DirettaTabPage)
      Me.MainTabControl.Dock = System.Windows.Forms.DockStyle.Fill
      Me.MainTabControl.Location = New System.Drawing.Point(0, 0)
      Me.MainTabControl.Name = "MainTabControl"
      Me.MainTabControl.SelectedIndex = 0
      Me.MainTabControl.Size = New System.Drawing.Size(240, 403)
      Me.MainTabControl.TabIndex = 8
      '
      'StimaTabPage
      '
      Me.StimaTabPage.Controls.Add(Me.GroupBox1)
      Me.StimaTabPage.Controls.Add(Me.GroupBox2)
      Me.HelpProvider1.SetHelpKeyword(Me.StimaTabPage, "Stimadeiparametri.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.StimaTabPage, System.Windows.Forms.HelpNavigator.Topic)
      Me.StimaTabPage.Location = New System.Drawing.Point(4, 22)
      Me.StimaTabPage.Name = "StimaTabPage"
      Me.StimaTabPage.Padding = New System.Windows.Forms.Padding(3)
      Me.HelpProvider1.SetShowHelp(Me.StimaTabPage, True)
      Me.StimaTabPage.Size = New System.Drawing.Size(232, 377)
      Me.StimaTabPage.TabIndex = 0
      Me.StimaTabPage.Text = "Stima parametri"
      Me.StimaTabPage.UseVisualStyleBackColor = True
      '
      'GroupBox1
      '
      Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.GroupBox1.Controls.Add(Me.Tcev0RadioButton)
      Me.GroupBox1.Controls.Add(Me.Tcev1RadioButton)
      Me.GroupBox1.Controls.Add(Me.Tcev2RadioButton)
      Me.GroupBox1.Controls.Add(Me.Tcev3RadioButton)
      Me.GroupBox1.Controls.Add(Me.GumbelRadioButton)
      Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
      Me.GroupBox1.Name = "GroupBox1"
      Me.GroupBox1.Size = New System.Drawing.Size(220, 90)
      Me.GroupBox1.TabIndex = 0
      Me.GroupBox1.TabStop = False
      Me.GroupBox1.Text = "Tipo stima"
      '
      'Tcev0RadioButton
      '
      Me.Tcev0RadioButton.AutoSize = True
      Me.HelpProvider1.SetHelpKeyword(Me.Tcev0RadioButton, "livello0.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.Tcev0RadioButton, System.Windows.Forms.HelpNavigator.Topic)
      Me.Tcev0RadioButton.Location = New System.Drawing.Point(121, 65)
      Me.Tcev0RadioButton.Name = "Tcev0RadioButton"
      Me.HelpProvider1.SetShowHelp(Me.Tcev0RadioButton, True)
      Me.Tcev0RadioButton.Size = New System.Drawing.Size(95, 17)
      Me.Tcev0RadioButton.TabIndex = 4
      Me.Tcev0RadioButton.Text = "TCEV Livello 0"
      Me.Tcev0RadioButton.UseVisualStyleBackColor = True
      '
      'Tcev1RadioButton
      '
      Me.Tcev1RadioButton.AutoSize = True
      Me.HelpProvider1.SetHelpKeyword(Me.Tcev1RadioButton, "livello1.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.Tcev1RadioButton, System.Windows.Forms.HelpNavigator.Topic)
      Me.Tcev1RadioButton.Location = New System.Drawing.Point(121, 42)
      Me.Tcev1RadioButton.Name = "Tcev1RadioButton"
      Me.HelpProvider1.SetShowHelp(Me.Tcev1RadioButton, True)
      Me.Tcev1RadioButton.Size = New System.Drawing.Size(95, 17)
      Me.Tcev1RadioButton.TabIndex = 3
      Me.Tcev1RadioButton.Text = "TCEV Livello 1"
      Me.Tcev1RadioButton.UseVisualStyleBackColor = True
      '
      'Tcev2RadioButton
      '
      Me.Tcev2RadioButton.AutoSize = True
      Me.HelpProvider1.SetHelpKeyword(Me.Tcev2RadioButton, "livello2.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.Tcev2RadioButton, System.Windows.Forms.HelpNavigator.Topic)
      Me.Tcev2RadioButton.Location = New System.Drawing.Point(13, 65)
      Me.Tcev2RadioButton.Name = "Tcev2RadioButton"
      Me.HelpProvider1.SetShowHelp(Me.Tcev2RadioButton, True)
      Me.Tcev2RadioButton.Size = New System.Drawing.Size(95, 17)
      Me.Tcev2RadioButton.TabIndex = 2
      Me.Tcev2RadioButton.Text = "TCEV Livello 2"
      Me.Tcev2RadioButton.UseVisualStyleBackColor = True
      '
      'Tcev3RadioButton
      '
      Me.Tcev3RadioButton.AutoSize = True
      Me.HelpProvider1.SetHelpKeyword(Me.Tcev3RadioButton, "livello3.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.Tcev3RadioButton, System.Windows.Forms.HelpNavigator.Topic)
      Me.Tcev3RadioButton.Location = New System.Drawing.Point(13, 42)
      Me.Tcev3RadioButton.Name = "Tcev3RadioButton"
      Me.HelpProvider1.SetShowHelp(Me.Tcev3RadioButton, True)
      Me.Tcev3RadioButton.Size = New System.Drawing.Size(95, 17)
      Me.Tcev3RadioButton.TabIndex = 1
      Me.Tcev3RadioButton.Text = "TCEV Livello 3"
      Me.Tcev3RadioButton.UseVisualStyleBackColor = True
      '
      'GumbelRadioButton
      '
      Me.GumbelRadioButton.AutoSize = True
      Me.GumbelRadioButton.Checked = True
      Me.HelpProvider1.SetHelpKeyword(Me.GumbelRadioButton, "stimagumbel.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.GumbelRadioButton, System.Windows.Forms.HelpNavigator.Topic)
      Me.GumbelRadioButton.Location = New System.Drawing.Point(13, 19)
      Me.GumbelRadioButton.Name = "GumbelRadioButton"
      Me.HelpProvider1.SetShowHelp(Me.GumbelRadioButton, True)
      Me.GumbelRadioButton.Size = New System.Drawing.Size(61, 17)
      Me.GumbelRadioButton.TabIndex = 0
      Me.GumbelRadioButton.TabStop = True
      Me.GumbelRadioButton.Text = "Gumbel"
      Me.GumbelRadioButton.UseVisualStyleBackColor = True
      '
      'GroupBox2
      '
      Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.GroupBox2.Controls.Add(Me.SetDecButton)
      Me.GroupBox2.Controls.Add(Me.MediaTextBox)
      Me.GroupBox2.Controls.Add(Me.LabelMedia)
      Me.GroupBox2.Controls.Add(Me.TcevPanel)
      Me.GroupBox2.Controls.Add(Me.GumbelPanel)
      Me.GroupBox2.Location = New System.Drawing.Point(6, 103)
      Me.GroupBox2.Name = "GroupBox2"
      Me.HelpProvider1.SetShowHelp(Me.GroupBox2, True)
      Me.GroupBox2.Size = New System.Drawing.Size(220, 273)
      Me.GroupBox2.TabIndex = 7
      Me.GroupBox2.TabStop = False
      Me.GroupBox2.Text = "Parametri"
      '
      'SetDecButton
      '
      Me.SetDecButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.SetDecButton.Enabled = False
      Me.SetDecButton.Location = New System.Drawing.Point(141, 242)
      Me.SetDecButton.Name = "SetDecButton"
      Me.HelpProvider1.SetShowHelp(Me.SetDecButton, True)
      Me.SetDecButton.Size = New System.Drawing.Size(70, 23)
      Me.SetDecButton.TabIndex = 7
      Me.SetDecButton.Text = "0.00"
      Me.ToolTip1.SetToolTip(Me.SetDecButton, "Imposta numero cifre decimali")
      Me.SetDecButton.UseVisualStyleBackColor = True
      '
      'MediaTextBox
      '
      Me.MediaTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.MediaTextBox, "livello3.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.MediaTextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.MediaTextBox.Location = New System.Drawing.Point(105, 216)
      Me.MediaTextBox.Name = "MediaTextBox"
      Me.HelpProvider1.SetShowHelp(Me.MediaTextBox, True)
      Me.MediaTextBox.Size = New System.Drawing.Size(106, 20)
      Me.MediaTextBox.TabIndex = 0
      Me.MediaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'LabelMedia
      '
      Me.LabelMedia.AutoSize = True
      Me.LabelMedia.Location = New System.Drawing.Point(10, 219)
      Me.LabelMedia.Name = "LabelMedia"
      Me.LabelMedia.Size = New System.Drawing.Size(71, 13)
      Me.LabelMedia.TabIndex = 1
      Me.LabelMedia.Text = "Valore medio:"
      '
      'TcevPanel
      '
      Me.TcevPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.TcevPanel.Controls.Add(Me.Label1)
      Me.TcevPanel.Controls.Add(Me.Label5)
      Me.TcevPanel.Controls.Add(Me.T1TextBox)
      Me.TcevPanel.Controls.Add(Me.L2TextBox)
      Me.TcevPanel.Controls.Add(Me.Label4)
      Me.TcevPanel.Controls.Add(Me.LsTextBox)
      Me.TcevPanel.Controls.Add(Me.Label3)
      Me.TcevPanel.Controls.Add(Me.L1TextBox)
      Me.TcevPanel.Controls.Add(Me.Label2)
      Me.TcevPanel.Controls.Add(Me.T2TextBox)
      Me.TcevPanel.Controls.Add(Me.Label6)
      Me.TcevPanel.Controls.Add(Me.TsTextBox)
      Me.HelpProvider1.SetHelpKeyword(Me.TcevPanel, "modellotcev.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.TcevPanel, System.Windows.Forms.HelpNavigator.Topic)
      Me.TcevPanel.Location = New System.Drawing.Point(3, 19)
      Me.TcevPanel.Name = "TcevPanel"
      Me.HelpProvider1.SetShowHelp(Me.TcevPanel, True)
      Me.TcevPanel.Size = New System.Drawing.Size(211, 188)
      Me.TcevPanel.TabIndex = 4
      '
      'Label1
      '
      Me.Label1.AutoSize = True
      Me.Label1.Location = New System.Drawing.Point(6, 17)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(49, 13)
      Me.Label1.TabIndex = 2
      Me.Label1.Text = "Lambda*"
      '
      'Label5
      '
      Me.Label5.AutoSize = True
      Me.Label5.Location = New System.Drawing.Point(6, 131)
      Me.Label5.Name = "Label5"
      Me.Label5.Size = New System.Drawing.Size(51, 13)
      Me.Label5.TabIndex = 2
      Me.Label5.Text = "Lambda2"
      '
      'T1TextBox
      '
      Me.T1TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.T1TextBox, "modellotcev.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.T1TextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.T1TextBox.Location = New System.Drawing.Point(102, 102)
      Me.T1TextBox.Name = "T1TextBox"
      Me.HelpProvider1.SetShowHelp(Me.T1TextBox, True)
      Me.T1TextBox.Size = New System.Drawing.Size(106, 20)
      Me.T1TextBox.TabIndex = 3
      Me.T1TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'L2TextBox
      '
      Me.L2TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.L2TextBox, "modellotcev.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.L2TextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.L2TextBox.Location = New System.Drawing.Point(102, 128)
      Me.L2TextBox.Name = "L2TextBox"
      Me.HelpProvider1.SetShowHelp(Me.L2TextBox, True)
      Me.L2TextBox.Size = New System.Drawing.Size(106, 20)
      Me.L2TextBox.TabIndex = 4
      Me.L2TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'Label4
      '
      Me.Label4.AutoSize = True
      Me.Label4.Location = New System.Drawing.Point(6, 105)
      Me.Label4.Name = "Label4"
      Me.Label4.Size = New System.Drawing.Size(35, 13)
      Me.Label4.TabIndex = 2
      Me.Label4.Text = "Teta1"
      '
      'LsTextBox
      '
      Me.LsTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.LsTextBox, "modellotcev.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.LsTextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.LsTextBox.Location = New System.Drawing.Point(102, 14)
      Me.LsTextBox.Name = "LsTextBox"
      Me.HelpProvider1.SetShowHelp(Me.LsTextBox, True)
      Me.LsTextBox.Size = New System.Drawing.Size(106, 20)
      Me.LsTextBox.TabIndex = 0
      Me.LsTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'Label3
      '
      Me.Label3.AutoSize = True
      Me.Label3.Location = New System.Drawing.Point(6, 79)
      Me.Label3.Name = "Label3"
      Me.Label3.Size = New System.Drawing.Size(51, 13)
      Me.Label3.TabIndex = 2
      Me.Label3.Text = "Lambda1"
      '
      'L1TextBox
      '
      Me.L1TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.L1TextBox, "modellotcev.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.L1TextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.L1TextBox.Location = New System.Drawing.Point(102, 76)
      Me.L1TextBox.Name = "L1TextBox"
      Me.HelpProvider1.SetShowHelp(Me.L1TextBox, True)
      Me.L1TextBox.Size = New System.Drawing.Size(106, 20)
      Me.L1TextBox.TabIndex = 2
      Me.L1TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'Label2
      '
      Me.Label2.AutoSize = True
      Me.Label2.Location = New System.Drawing.Point(6, 43)
      Me.Label2.Name = "Label2"
      Me.Label2.Size = New System.Drawing.Size(33, 13)
      Me.Label2.TabIndex = 2
      Me.Label2.Text = "Teta*"
      '
      'T2TextBox
      '
      Me.T2TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.T2TextBox, "modellotcev.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.T2TextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.T2TextBox.Location = New System.Drawing.Point(102, 154)
      Me.T2TextBox.Name = "T2TextBox"
      Me.HelpProvider1.SetShowHelp(Me.T2TextBox, True)
      Me.T2TextBox.Size = New System.Drawing.Size(106, 20)
      Me.T2TextBox.TabIndex = 5
      Me.T2TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'Label6
      '
      Me.Label6.AutoSize = True
      Me.Label6.Location = New System.Drawing.Point(6, 157)
      Me.Label6.Name = "Label6"
      Me.Label6.Size = New System.Drawing.Size(35, 13)
      Me.Label6.TabIndex = 2
      Me.Label6.Text = "Teta2"
      '
      'TsTextBox
      '
      Me.TsTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.TsTextBox, "modellotcev.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.TsTextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.TsTextBox.Location = New System.Drawing.Point(102, 40)
      Me.TsTextBox.Name = "TsTextBox"
      Me.HelpProvider1.SetShowHelp(Me.TsTextBox, True)
      Me.TsTextBox.Size = New System.Drawing.Size(106, 20)
      Me.TsTextBox.TabIndex = 1
      Me.TsTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'GumbelPanel
      '
      Me.GumbelPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.GumbelPanel.Controls.Add(Me.MetodoStimaGroupBox)
      Me.GumbelPanel.Controls.Add(Me.Label7)
      Me.GumbelPanel.Controls.Add(Me.AlfaTextBox)
      Me.GumbelPanel.Controls.Add(Me.Label8)
      Me.GumbelPanel.Controls.Add(Me.EpsilonTextBox)
      Me.HelpProvider1.SetHelpKeyword(Me.GumbelPanel, "stimagumbel.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.GumbelPanel, System.Windows.Forms.HelpNavigator.Topic)
      Me.GumbelPanel.Location = New System.Drawing.Point(3, 19)
      Me.GumbelPanel.Name = "GumbelPanel"
      Me.HelpProvider1.SetShowHelp(Me.GumbelPanel, True)
      Me.GumbelPanel.Size = New System.Drawing.Size(211, 188)
      Me.GumbelPanel.TabIndex = 5
      '
      'MetodoStimaGroupBox
      '
      Me.MetodoStimaGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.MetodoStimaGroupBox.Controls.Add(Me.MassimaVerosRadioButton)
      Me.MetodoStimaGroupBox.Controls.Add(Me.MomentiRadioButton)
      Me.MetodoStimaGroupBox.Location = New System.Drawing.Point(8, 7)
      Me.MetodoStimaGroupBox.Name = "MetodoStimaGroupBox"
      Me.MetodoStimaGroupBox.Size = New System.Drawing.Size(200, 74)
      Me.MetodoStimaGroupBox.TabIndex = 3
      Me.MetodoStimaGroupBox.TabStop = False
      Me.MetodoStimaGroupBox.Text = "Metodo stima"
      '
      'MassimaVerosRadioButton
      '
      Me.MassimaVerosRadioButton.AutoSize = True
      Me.MassimaVerosRadioButton.Checked = True
      Me.HelpProvider1.SetHelpKeyword(Me.MassimaVerosRadioButton, "stimagumbel.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.MassimaVerosRadioButton, System.Windows.Forms.HelpNavigator.Topic)
      Me.MassimaVerosRadioButton.Location = New System.Drawing.Point(15, 42)
      Me.MassimaVerosRadioButton.Name = "MassimaVerosRadioButton"
      Me.HelpProvider1.SetShowHelp(Me.MassimaVerosRadioButton, True)
      Me.MassimaVerosRadioButton.Size = New System.Drawing.Size(140, 17)
      Me.MassimaVerosRadioButton.TabIndex = 2
      Me.MassimaVerosRadioButton.TabStop = True
      Me.MassimaVerosRadioButton.Text = "Massima verosimiglianza"
      Me.MassimaVerosRadioButton.UseVisualStyleBackColor = True
      '
      'MomentiRadioButton
      '
      Me.MomentiRadioButton.AutoSize = True
      Me.HelpProvider1.SetHelpKeyword(Me.MomentiRadioButton, "stimagumbel.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.MomentiRadioButton, System.Windows.Forms.HelpNavigator.Topic)
      Me.MomentiRadioButton.Location = New System.Drawing.Point(15, 19)
      Me.MomentiRadioButton.Name = "MomentiRadioButton"
      Me.HelpProvider1.SetShowHelp(Me.MomentiRadioButton, True)
      Me.MomentiRadioButton.Size = New System.Drawing.Size(65, 17)
      Me.MomentiRadioButton.TabIndex = 2
      Me.MomentiRadioButton.Text = "Momenti"
      Me.MomentiRadioButton.UseVisualStyleBackColor = True
      '
      'Label7
      '
      Me.Label7.AutoSize = True
      Me.Label7.Location = New System.Drawing.Point(6, 106)
      Me.Label7.Name = "Label7"
      Me.Label7.Size = New System.Drawing.Size(25, 13)
      Me.Label7.TabIndex = 1
      Me.Label7.Text = "Alfa"
      '
      'AlfaTextBox
      '
      Me.AlfaTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.AlfaTextBox, "stimagumbel.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.AlfaTextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.AlfaTextBox.Location = New System.Drawing.Point(102, 103)
      Me.AlfaTextBox.Name = "AlfaTextBox"
      Me.AlfaTextBox.ReadOnly = True
      Me.HelpProvider1.SetShowHelp(Me.AlfaTextBox, True)
      Me.AlfaTextBox.Size = New System.Drawing.Size(106, 20)
      Me.AlfaTextBox.TabIndex = 0
      Me.AlfaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'Label8
      '
      Me.Label8.AutoSize = True
      Me.Label8.Location = New System.Drawing.Point(6, 132)
      Me.Label8.Name = "Label8"
      Me.Label8.Size = New System.Drawing.Size(41, 13)
      Me.Label8.TabIndex = 1
      Me.Label8.Text = "Epsilon"
      '
      'EpsilonTextBox
      '
      Me.EpsilonTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.EpsilonTextBox, "stimagumbel.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.EpsilonTextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.EpsilonTextBox.Location = New System.Drawing.Point(102, 129)
      Me.EpsilonTextBox.Name = "EpsilonTextBox"
      Me.EpsilonTextBox.ReadOnly = True
      Me.HelpProvider1.SetShowHelp(Me.EpsilonTextBox, True)
      Me.EpsilonTextBox.Size = New System.Drawing.Size(106, 20)
      Me.EpsilonTextBox.TabIndex = 0
      Me.EpsilonTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'DirettaTabPage
      '
      Me.DirettaTabPage.Controls.Add(Me.GroupBox4)
      Me.DirettaTabPage.Controls.Add(Me.GroupBox3)
      Me.HelpProvider1.SetHelpKeyword(Me.DirettaTabPage, "immissionediretta.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.DirettaTabPage, System.Windows.Forms.HelpNavigator.Topic)
      Me.DirettaTabPage.Location = New System.Drawing.Point(4, 22)
      Me.DirettaTabPage.Name = "DirettaTabPage"
      Me.DirettaTabPage.Padding = New System.Windows.Forms.Padding(3)
      Me.HelpProvider1.SetShowHelp(Me.DirettaTabPage, True)
      Me.DirettaTabPage.Size = New System.Drawing.Size(232, 377)
      Me.DirettaTabPage.TabIndex = 1
      Me.DirettaTabPage.Text = "Immissione diretta"
      Me.DirettaTabPage.UseVisualStyleBackColor = True
      '
      'GroupBox4
      '
      Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.GroupBox4.Controls.Add(Me.TcevDirettaPanel)
      Me.GroupBox4.Controls.Add(Me.GumbelDirettaPanel)
      Me.GroupBox4.Location = New System.Drawing.Point(7, 62)
      Me.GroupBox4.Name = "GroupBox4"
      Me.GroupBox4.Size = New System.Drawing.Size(219, 309)
      Me.GroupBox4.TabIndex = 1
      Me.GroupBox4.TabStop = False
      Me.GroupBox4.Text = "Parametri"
      '
      'TcevDirettaPanel
      '
      Me.TcevDirettaPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.TcevDirettaPanel.Controls.Add(Me.GroupBox5)
      Me.TcevDirettaPanel.Controls.Add(Me.Label9)
      Me.TcevDirettaPanel.Controls.Add(Me.Label10)
      Me.TcevDirettaPanel.Controls.Add(Me.T1DirettaTextBox)
      Me.TcevDirettaPanel.Controls.Add(Me.L2DirettaTextBox)
      Me.TcevDirettaPanel.Controls.Add(Me.Label11)
      Me.TcevDirettaPanel.Controls.Add(Me.LsDirettaTextBox)
      Me.TcevDirettaPanel.Controls.Add(Me.Label12)
      Me.TcevDirettaPanel.Controls.Add(Me.L1DirettaTextBox)
      Me.TcevDirettaPanel.Controls.Add(Me.Label13)
      Me.TcevDirettaPanel.Controls.Add(Me.T2DirettaTextBox)
      Me.TcevDirettaPanel.Controls.Add(Me.Label14)
      Me.TcevDirettaPanel.Controls.Add(Me.TsDirettaTextBox)
      Me.HelpProvider1.SetHelpKeyword(Me.TcevDirettaPanel, "modellotcevdiretto.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.TcevDirettaPanel, System.Windows.Forms.HelpNavigator.Topic)
      Me.TcevDirettaPanel.Location = New System.Drawing.Point(7, 14)
      Me.TcevDirettaPanel.Name = "TcevDirettaPanel"
      Me.HelpProvider1.SetShowHelp(Me.TcevDirettaPanel, True)
      Me.TcevDirettaPanel.Size = New System.Drawing.Size(206, 283)
      Me.TcevDirettaPanel.TabIndex = 0
      '
      'GroupBox5
      '
      Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.GroupBox5.Controls.Add(Me.SeriePar1RadioButton)
      Me.GroupBox5.Controls.Add(Me.SeriePar2RadioButton)
      Me.GroupBox5.Controls.Add(Me.SeriePar3RadioButton)
      Me.GroupBox5.Location = New System.Drawing.Point(6, 3)
      Me.GroupBox5.Name = "GroupBox5"
      Me.GroupBox5.Size = New System.Drawing.Size(197, 92)
      Me.GroupBox5.TabIndex = 15
      Me.GroupBox5.TabStop = False
      Me.GroupBox5.Text = "Parametri noti"
      '
      'SeriePar1RadioButton
      '
      Me.SeriePar1RadioButton.AutoSize = True
      Me.SeriePar1RadioButton.Checked = True
      Me.HelpProvider1.SetHelpKeyword(Me.SeriePar1RadioButton, "modellotcevdiretto.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.SeriePar1RadioButton, System.Windows.Forms.HelpNavigator.Topic)
      Me.SeriePar1RadioButton.Location = New System.Drawing.Point(11, 19)
      Me.SeriePar1RadioButton.Name = "SeriePar1RadioButton"
      Me.HelpProvider1.SetShowHelp(Me.SeriePar1RadioButton, True)
      Me.SeriePar1RadioButton.Size = New System.Drawing.Size(89, 17)
      Me.SeriePar1RadioButton.TabIndex = 0
      Me.SeriePar1RadioButton.TabStop = True
      Me.SeriePar1RadioButton.Text = "L*, T*, L1, T1"
      Me.SeriePar1RadioButton.UseVisualStyleBackColor = True
      '
      'SeriePar2RadioButton
      '
      Me.SeriePar2RadioButton.AutoSize = True
      Me.HelpProvider1.SetHelpKeyword(Me.SeriePar2RadioButton, "modellotcevdiretto.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.SeriePar2RadioButton, System.Windows.Forms.HelpNavigator.Topic)
      Me.SeriePar2RadioButton.Location = New System.Drawing.Point(11, 42)
      Me.SeriePar2RadioButton.Name = "SeriePar2RadioButton"
      Me.HelpProvider1.SetShowHelp(Me.SeriePar2RadioButton, True)
      Me.SeriePar2RadioButton.Size = New System.Drawing.Size(93, 17)
      Me.SeriePar2RadioButton.TabIndex = 0
      Me.SeriePar2RadioButton.Text = "L1, T1, L2, T2"
      Me.SeriePar2RadioButton.UseVisualStyleBackColor = True
      '
      'SeriePar3RadioButton
      '
      Me.SeriePar3RadioButton.AutoSize = True
      Me.HelpProvider1.SetHelpKeyword(Me.SeriePar3RadioButton, "modellotcevdiretto.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.SeriePar3RadioButton, System.Windows.Forms.HelpNavigator.Topic)
      Me.SeriePar3RadioButton.Location = New System.Drawing.Point(11, 65)
      Me.SeriePar3RadioButton.Name = "SeriePar3RadioButton"
      Me.HelpProvider1.SetShowHelp(Me.SeriePar3RadioButton, True)
      Me.SeriePar3RadioButton.Size = New System.Drawing.Size(158, 17)
      Me.SeriePar3RadioButton.TabIndex = 0
      Me.SeriePar3RadioButton.Text = "Curva di crescita (L*, T*, L1)"
      Me.SeriePar3RadioButton.UseVisualStyleBackColor = True
      '
      'Label9
      '
      Me.Label9.AutoSize = True
      Me.Label9.Location = New System.Drawing.Point(3, 104)
      Me.Label9.Name = "Label9"
      Me.Label9.Size = New System.Drawing.Size(49, 13)
      Me.Label9.TabIndex = 9
      Me.Label9.Text = "Lambda*"
      '
      'Label10
      '
      Me.Label10.AutoSize = True
      Me.Label10.Location = New System.Drawing.Point(3, 218)
      Me.Label10.Name = "Label10"
      Me.Label10.Size = New System.Drawing.Size(51, 13)
      Me.Label10.TabIndex = 14
      Me.Label10.Text = "Lambda2"
      '
      'T1DirettaTextBox
      '
      Me.T1DirettaTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.T1DirettaTextBox, "modellotcevdiretto.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.T1DirettaTextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.T1DirettaTextBox.Location = New System.Drawing.Point(108, 189)
      Me.T1DirettaTextBox.Name = "T1DirettaTextBox"
      Me.HelpProvider1.SetShowHelp(Me.T1DirettaTextBox, True)
      Me.T1DirettaTextBox.Size = New System.Drawing.Size(95, 20)
      Me.T1DirettaTextBox.TabIndex = 3
      Me.T1DirettaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'L2DirettaTextBox
      '
      Me.L2DirettaTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.L2DirettaTextBox, "modellotcevdiretto.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.L2DirettaTextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.L2DirettaTextBox.Location = New System.Drawing.Point(108, 215)
      Me.L2DirettaTextBox.Name = "L2DirettaTextBox"
      Me.HelpProvider1.SetShowHelp(Me.L2DirettaTextBox, True)
      Me.L2DirettaTextBox.Size = New System.Drawing.Size(95, 20)
      Me.L2DirettaTextBox.TabIndex = 4
      Me.L2DirettaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'Label11
      '
      Me.Label11.AutoSize = True
      Me.Label11.Location = New System.Drawing.Point(3, 192)
      Me.Label11.Name = "Label11"
      Me.Label11.Size = New System.Drawing.Size(35, 13)
      Me.Label11.TabIndex = 12
      Me.Label11.Text = "Teta1"
      '
      'LsDirettaTextBox
      '
      Me.LsDirettaTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.LsDirettaTextBox, "modellotcevdiretto.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.LsDirettaTextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.LsDirettaTextBox.Location = New System.Drawing.Point(108, 101)
      Me.LsDirettaTextBox.Name = "LsDirettaTextBox"
      Me.HelpProvider1.SetShowHelp(Me.LsDirettaTextBox, True)
      Me.LsDirettaTextBox.Size = New System.Drawing.Size(95, 20)
      Me.LsDirettaTextBox.TabIndex = 0
      Me.LsDirettaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'Label12
      '
      Me.Label12.AutoSize = True
      Me.Label12.Location = New System.Drawing.Point(3, 166)
      Me.Label12.Name = "Label12"
      Me.Label12.Size = New System.Drawing.Size(51, 13)
      Me.Label12.TabIndex = 13
      Me.Label12.Text = "Lambda1"
      '
      'L1DirettaTextBox
      '
      Me.L1DirettaTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.L1DirettaTextBox, "modellotcevdiretto.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.L1DirettaTextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.L1DirettaTextBox.Location = New System.Drawing.Point(108, 163)
      Me.L1DirettaTextBox.Name = "L1DirettaTextBox"
      Me.HelpProvider1.SetShowHelp(Me.L1DirettaTextBox, True)
      Me.L1DirettaTextBox.Size = New System.Drawing.Size(95, 20)
      Me.L1DirettaTextBox.TabIndex = 2
      Me.L1DirettaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'Label13
      '
      Me.Label13.AutoSize = True
      Me.Label13.Location = New System.Drawing.Point(3, 130)
      Me.Label13.Name = "Label13"
      Me.Label13.Size = New System.Drawing.Size(33, 13)
      Me.Label13.TabIndex = 11
      Me.Label13.Text = "Teta*"
      '
      'T2DirettaTextBox
      '
      Me.T2DirettaTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.T2DirettaTextBox, "modellotcevdiretto.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.T2DirettaTextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.T2DirettaTextBox.Location = New System.Drawing.Point(108, 241)
      Me.T2DirettaTextBox.Name = "T2DirettaTextBox"
      Me.HelpProvider1.SetShowHelp(Me.T2DirettaTextBox, True)
      Me.T2DirettaTextBox.Size = New System.Drawing.Size(95, 20)
      Me.T2DirettaTextBox.TabIndex = 5
      Me.T2DirettaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'Label14
      '
      Me.Label14.AutoSize = True
      Me.Label14.Location = New System.Drawing.Point(3, 244)
      Me.Label14.Name = "Label14"
      Me.Label14.Size = New System.Drawing.Size(35, 13)
      Me.Label14.TabIndex = 10
      Me.Label14.Text = "Teta2"
      '
      'TsDirettaTextBox
      '
      Me.TsDirettaTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.TsDirettaTextBox, "modellotcevdiretto.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.TsDirettaTextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.TsDirettaTextBox.Location = New System.Drawing.Point(108, 127)
      Me.TsDirettaTextBox.Name = "TsDirettaTextBox"
      Me.HelpProvider1.SetShowHelp(Me.TsDirettaTextBox, True)
      Me.TsDirettaTextBox.Size = New System.Drawing.Size(95, 20)
      Me.TsDirettaTextBox.TabIndex = 1
      Me.TsDirettaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'GumbelDirettaPanel
      '
      Me.GumbelDirettaPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.GumbelDirettaPanel.Controls.Add(Me.Label15)
      Me.GumbelDirettaPanel.Controls.Add(Me.AlfaDirettaTextBox)
      Me.GumbelDirettaPanel.Controls.Add(Me.Label16)
      Me.GumbelDirettaPanel.Controls.Add(Me.EpsilonDirettaTextBox)
      Me.HelpProvider1.SetHelpKeyword(Me.GumbelDirettaPanel, "modellodigumbel.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.GumbelDirettaPanel, System.Windows.Forms.HelpNavigator.Topic)
      Me.GumbelDirettaPanel.Location = New System.Drawing.Point(8, 15)
      Me.GumbelDirettaPanel.Name = "GumbelDirettaPanel"
      Me.HelpProvider1.SetShowHelp(Me.GumbelDirettaPanel, True)
      Me.GumbelDirettaPanel.Size = New System.Drawing.Size(206, 283)
      Me.GumbelDirettaPanel.TabIndex = 1
      '
      'Label15
      '
      Me.Label15.AutoSize = True
      Me.Label15.Location = New System.Drawing.Point(3, 19)
      Me.Label15.Name = "Label15"
      Me.Label15.Size = New System.Drawing.Size(25, 13)
      Me.Label15.TabIndex = 4
      Me.Label15.Text = "Alfa"
      '
      'AlfaDirettaTextBox
      '
      Me.AlfaDirettaTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.AlfaDirettaTextBox, "modellodigumbel.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.AlfaDirettaTextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.AlfaDirettaTextBox.Location = New System.Drawing.Point(108, 16)
      Me.AlfaDirettaTextBox.Name = "AlfaDirettaTextBox"
      Me.HelpProvider1.SetShowHelp(Me.AlfaDirettaTextBox, True)
      Me.AlfaDirettaTextBox.Size = New System.Drawing.Size(95, 20)
      Me.AlfaDirettaTextBox.TabIndex = 3
      Me.AlfaDirettaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'Label16
      '
      Me.Label16.AutoSize = True
      Me.Label16.Location = New System.Drawing.Point(3, 45)
      Me.Label16.Name = "Label16"
      Me.Label16.Size = New System.Drawing.Size(41, 13)
      Me.Label16.TabIndex = 5
      Me.Label16.Text = "Epsilon"
      '
      'EpsilonDirettaTextBox
      '
      Me.EpsilonDirettaTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.HelpProvider1.SetHelpKeyword(Me.EpsilonDirettaTextBox, "modellodigumbel.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.EpsilonDirettaTextBox, System.Windows.Forms.HelpNavigator.Topic)
      Me.EpsilonDirettaTextBox.Location = New System.Drawing.Point(108, 42)
      Me.EpsilonDirettaTextBox.Name = "EpsilonDirettaTextBox"
      Me.HelpProvider1.SetShowHelp(Me.EpsilonDirettaTextBox, True)
      Me.EpsilonDirettaTextBox.Size = New System.Drawing.Size(95, 20)
      Me.EpsilonDirettaTextBox.TabIndex = 2
      Me.EpsilonDirettaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'GroupBox3
      '
      Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.GroupBox3.Controls.Add(Me.DirettaTcevRadioButton)
      Me.GroupBox3.Controls.Add(Me.DirettaGumbelRadioButton)
      Me.GroupBox3.Location = New System.Drawing.Point(7, 7)
      Me.GroupBox3.Name = "GroupBox3"
      Me.GroupBox3.Size = New System.Drawing.Size(219, 49)
      Me.GroupBox3.TabIndex = 0
      Me.GroupBox3.TabStop = False
      Me.GroupBox3.Text = "Distribuzione probabilistica"
      '
      'DirettaTcevRadioButton
      '
      Me.DirettaTcevRadioButton.AutoSize = True
      Me.HelpProvider1.SetHelpKeyword(Me.DirettaTcevRadioButton, "modellotcevdiretto.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.DirettaTcevRadioButton, System.Windows.Forms.HelpNavigator.Topic)
      Me.DirettaTcevRadioButton.Location = New System.Drawing.Point(121, 19)
      Me.DirettaTcevRadioButton.Name = "DirettaTcevRadioButton"
      Me.HelpProvider1.SetShowHelp(Me.DirettaTcevRadioButton, True)
      Me.DirettaTcevRadioButton.Size = New System.Drawing.Size(53, 17)
      Me.DirettaTcevRadioButton.TabIndex = 0
      Me.DirettaTcevRadioButton.Text = "TCEV"
      Me.DirettaTcevRadioButton.UseVisualStyleBackColor = True
      '
      'DirettaGumbelRadioButton
      '
      Me.DirettaGumbelRadioButton.AutoSize = True
      Me.DirettaGumbelRadioButton.Checked = True
      Me.HelpProvider1.SetHelpKeyword(Me.DirettaGumbelRadioButton, "modellodigumbel.htm")
      Me.HelpProvider1.SetHelpNavigator(Me.DirettaGumbelRadioButton, System.Windows.Forms.HelpNavigator.Topic)
      Me.DirettaGumbelRadioButton.Location = New System.Drawing.Point(13, 19)
      Me.DirettaGumbelRadioButton.Name = "DirettaGumbelRadioButton"
      Me.HelpProvider1.SetShowHelp(Me.DirettaGumbelRadioButton, True)
      Me.DirettaGumbelRadioButton.Size = New System.Drawing.Size(61, 17)
      Me.DirettaGumbelRadioButton.TabIndex = 0
      Me.DirettaGumbelRadioButton.TabStop = True
      Me.DirettaGumbelRadioButton.Text = "Gumbel"
      Me.DirettaGumbelRadioButton.UseVisualStyleBackColor = True
      '
      'TabControl1
      '
      Me.TabControl1.Controls.Add(Me.TabPage1)
      Me.TabControl1.Controls.Add(Me.TabPage2)
      Me.TabControl1.Controls.Add(Me.TabPage3)
      Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.TabControl1.ImageList = Me.ImageList1
      Me.TabControl1.Location = New System.Drawing.Point(0, 0)
      Me.TabControl1.Multiline = True
      Me.TabControl1.Name = "TabControl1"
      Me.TabControl1.SelectedIndex = 0
      Me.TabControl1.Size = New System.Drawing.Size(500, 403)
      Me.TabControl1.TabIndex = 0
      '
      'TabPage1
      '
      Me.TabPage1.AutoScroll = True
      Me.TabPage1.Controls.Add(Me.SerieUser1)
      Me.TabPage1.ImageIndex = 3
      Me.TabPage1.Location = New System.Drawing.Point(4, 23)
      Me.TabPage1.Name = "TabPage1"
      Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
      Me.TabPage1.Size = New System.Drawing.Size(492, 376)
      Me.TabPage1.TabIndex = 0
      Me.TabPage1.Text = "Serie osservazioni"
      Me.TabPage1.UseVisualStyleBackColor = True
      '
      'SerieUser1
      '
      Me.SerieUser1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.SerieUser1.Location = New System.Drawing.Point(3, 3)
      Me.SerieUser1.MinimumSize = New System.Drawing.Size(384, 324)
      Me.SerieUser1.Name = "SerieUser1"
      Me.SerieUser1.Size = New System.Drawing.Size(486, 370)
      Me.SerieUser1.TabIndex = 7
      '
      'TabPage2
      '
      Me.TabPage2.Controls.Add(Me.Avanzamento1)
      Me.TabPage2.ImageIndex = 1
      Me.TabPage2.Location = New System.Drawing.Point(4, 23)
      Me.TabPage2.Name = "TabPage2"
      Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
      Me.TabPage2.Size = New System.Drawing.Size(492, 376)
      Me.TabPage2.TabIndex = 1
      Me.TabPage2.Text = "Stato elaborazione"
      Me.TabPage2.UseVisualStyleBackColor = True
      '
      'Avanzamento1
      '
      Me.Avanzamento1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.Avanzamento1.Location = New System.Drawing.Point(3, 3)
      Me.Avanzamento1.Name = "Avanzamento1"
      Me.Avanzamento1.Size = New System.Drawing.Size(486, 370)
      Me.Avanzamento1.TabIndex = 8
      '
      'TabPage3
      '
      Me.TabPage3.Controls.Add(Me.Calcoli1)
      Me.TabPage3.ImageIndex = 4
      Me.TabPage3.Location = New System.Drawing.Point(4, 23)
      Me.TabPage3.Name = "TabPage3"
      Me.TabPage3.Size = New System.Drawing.Size(492, 376)
      Me.TabPage3.TabIndex = 2
      Me.TabPage3.Text = "Calcoli"
      Me.TabPage3.UseVisualStyleBackColor = True
      '
      'Calcoli1
      '
      Me.Calcoli1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.Calcoli1.Location = New System.Drawing.Point(0, 0)
      Me.Calcoli1.Name = "Calcoli1"
      Me.Calcoli1.Size = New System.Drawing.Size(492, 376)
      Me.Calcoli1.TabIndex = 3
      '
      'ImageList1
      '
      Me.ImageList1.Images.AddRange(New System.Drawing.Image() {My.Resources.Resources.delete_16, My.Resources.Resources.elab, My.Resources.Resources.triangle_green_16, My.Resources.Resources.triangle_red_16, My.Resources.Resources.calcoli_16})
      Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
      Me.ImageList1.Images.SetKeyName(0, "delete_16.png")
      Me.ImageList1.Images.SetKeyName(1, "elab.png")
      Me.ImageList1.Images.SetKeyName(2, "triangle_green_16.png")
      Me.ImageList1.Images.SetKeyName(3, "triangle_red_16.png")
      Me.ImageList1.Images.SetKeyName(4, "calcoli_16.png")
      '
      'StatusStrip1
      '
      Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripProgressBar1})
      Me.StatusStrip1.Location = New System.Drawing.Point(0, 448)
      Me.StatusStrip1.Name = "StatusStrip1"
      Me.StatusStrip1.Size = New System.Drawing.Size(750, 22)
      Me.StatusStrip1.SizingGrip = False
      Me.StatusStrip1.TabIndex = 4
      Me.StatusStrip1.Text = "StatusStrip1"
      '
      'ToolStripStatusLabel1
      '
      Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
      Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
      '
      'ToolStripStatusLabel2
      '
      Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
      Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 17)
      '
      'ToolStripStatusLabel3
      '
      Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
      Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(0, 17)
      '
      'ToolStripProgressBar1
      '
      Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
      Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
      '
      'ToolStrip1
      '
      Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
      Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartToolStripButton, Me.StopToolStripButton, Me.ResetToolStripButton, Me.ToolStripSeparator1, Me.HelpToolStripButton})
      Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
      Me.ToolStrip1.Name = "ToolStrip1"
      Me.ToolStrip1.Size = New System.Drawing.Size(750, 39)
      Me.ToolStrip1.TabIndex = 5
      Me.ToolStrip1.Text = "ToolStrip1"
      '
      'StartToolStripButton
      '
      Me.StartToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
      Me.StartToolStripButton.Image = My.Resources.Resources.play_32
      Me.StartToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.StartToolStripButton.Name = "StartToolStripButton"
      Me.StartToolStripButton.Size = New System.Drawing.Size(36, 36)
      Me.StartToolStripButton.Text = "Stima parametri"
      Me.StartToolStripButton.ToolTipText = "Avvia stima parametri"
      '
      'StopToolStripButton
      '
      Me.StopToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
      Me.StopToolStripButton.Image = My.Resources.Resources.stop_32
      Me.StopToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.StopToolStripButton.Name = "StopToolStripButton"
      Me.StopToolStripButton.Size = New System.Drawing.Size(36, 36)
      Me.StopToolStripButton.Text = "ToolStripButton2"
      Me.StopToolStripButton.ToolTipText = "Arresta stima parametri"
      '
      'ResetToolStripButton
      '
      Me.ResetToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
      Me.ResetToolStripButton.Image = My.Resources.Resources.reset_32
      Me.ResetToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.ResetToolStripButton.Name = "ResetToolStripButton"
      Me.ResetToolStripButton.Size = New System.Drawing.Size(36, 36)
      Me.ResetToolStripButton.Text = "ToolStripButton1"
      Me.ResetToolStripButton.ToolTipText = "Azzera stima in memoria"
      '
      'ToolStripSeparator1
      '
      Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
      Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
      '
      'HelpToolStripButton
      '
      Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
      Me.HelpToolStripButton.Image = My.Resources.Resources.help_32
      Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.HelpToolStripButton.Name = "HelpToolStripButton"
      Me.HelpToolStripButton.Size = New System.Drawing.Size(36, 36)
      Me.HelpToolStripButton.Text = "ToolStripButton1"
      Me.HelpToolStripButton.ToolTipText = "Help in linea"
      '
      'ErrorProvider1
      '
      Me.ErrorProvider1.ContainerControl = Me
      '
      'TcevUser
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.Controls.Add(Me.TableLayoutPanel1)
      Me.HelpProvider1.SetHelpKeyword(Me, "caratteristiche.htm")
      Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
      Me.MinimumSize = New System.Drawing.Size(750, 470)
      Me.Name = "TcevUser"
      Me.HelpProvider1.SetShowHelp(Me, True)
      Me.Size = New System.Drawing.Size(750, 470)
      Me.TableLayoutPanel1.ResumeLayout(False)
      Me.TableLayoutPanel1.PerformLayout()
      Me.SplitContainer1.Panel1.ResumeLayout(False)
      Me.SplitContainer1.Panel2.ResumeLayout(False)
      Me.SplitContainer1.ResumeLayout(False)
      Me.MainTabControl.ResumeLayout(False)
      Me.StimaTabPage.ResumeLayout(False)
      Me.GroupBox1.ResumeLayout(False)
      Me.GroupBox1.PerformLayout()
      Me.GroupBox2.ResumeLayout(False)
      Me.GroupBox2.PerformLayout()
      Me.TcevPanel.ResumeLayout(False)
      Me.TcevPanel.PerformLayout()
      Me.GumbelPanel.ResumeLayout(False)
      Me.GumbelPanel.PerformLayout()
      Me.MetodoStimaGroupBox.ResumeLayout(False)
      Me.MetodoStimaGroupBox.PerformLayout()
      Me.DirettaTabPage.ResumeLayout(False)
      Me.GroupBox4.ResumeLayout(False)
      Me.TcevDirettaPanel.ResumeLayout(False)
      Me.TcevDirettaPanel.PerformLayout()
      Me.GroupBox5.ResumeLayout(False)
      Me.GroupBox5.PerformLayout()
      Me.GumbelDirettaPanel.ResumeLayout(False)
      Me.GumbelDirettaPanel.PerformLayout()
      Me.GroupBox3.ResumeLayout(False)
      Me.GroupBox3.PerformLayout()
      Me.TabControl1.ResumeLayout(False)
      Me.TabPage1.ResumeLayout(False)
      Me.TabPage2.ResumeLayout(False)
      Me.TabPage3.ResumeLayout(False)
      Me.StatusStrip1.ResumeLayout(False)
      Me.StatusStrip1.PerformLayout()
      Me.ToolStrip1.ResumeLayout(False)
      Me.ToolStrip1.PerformLayout()
      CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub

   Friend WithEvents GroupBox1 As GroupBox
   Friend WithEvents Tcev3RadioButton As RadioButton
   Friend WithEvents GumbelRadioButton As RadioButton
   Friend WithEvents Tcev0RadioButton As RadioButton
   Friend WithEvents Tcev1RadioButton As RadioButton
   Friend WithEvents Tcev2RadioButton As RadioButton
   Friend WithEvents LsTextBox As TextBox
   Friend WithEvents Label1 As Label
   Friend WithEvents TsTextBox As TextBox
   Friend WithEvents L1TextBox As TextBox
   Friend WithEvents Label2 As Label
   Friend WithEvents Label3 As Label
   Friend WithEvents T1TextBox As TextBox
   Friend WithEvents Label4 As Label
   Friend WithEvents L2TextBox As TextBox
   Friend WithEvents T2TextBox As TextBox
   Friend WithEvents Label5 As Label
   Friend WithEvents Label6 As Label
   Friend WithEvents Label8 As Label
   Friend WithEvents Label7 As Label
   Friend WithEvents EpsilonTextBox As TextBox
   Friend WithEvents AlfaTextBox As TextBox
   Friend WithEvents TcevPanel As Panel
   Friend WithEvents GumbelPanel As Panel
   Friend WithEvents MetodoStimaGroupBox As GroupBox
   Friend WithEvents MassimaVerosRadioButton As RadioButton
   Friend WithEvents MomentiRadioButton As RadioButton
   Friend WithEvents SerieUser1 As UserControls.SerieUser
   Friend WithEvents Avanzamento1 As UserControls.Avanzamento
   Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
   Friend WithEvents SplitContainer1 As SplitContainer
   Friend WithEvents TabControl1 As TabControl
   Friend WithEvents TabPage1 As TabPage
   Friend WithEvents TabPage2 As TabPage
   Friend WithEvents ErrorProvider1 As ErrorProvider
   Friend WithEvents MediaTextBox As TextBox
   Friend WithEvents LabelMedia As Label
   Friend WithEvents ImageList1 As ImageList
   Friend WithEvents StatusStrip1 As StatusStrip
   Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
   Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
   Friend WithEvents ToolStripProgressBar1 As ToolStripProgressBar
   Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
   Friend WithEvents ToolStrip1 As ToolStrip
   Friend WithEvents StartToolStripButton As ToolStripButton
   Friend WithEvents GroupBox2 As GroupBox
   Friend WithEvents SetDecButton As Button
   Friend WithEvents ToolTip1 As ToolTip
   Friend WithEvents StopToolStripButton As ToolStripButton
   Friend WithEvents TabPage3 As TabPage
   Friend WithEvents ResetToolStripButton As ToolStripButton
   Friend WithEvents Calcoli1 As Calcoli
   Friend WithEvents MainTabControl As TabControl
   Friend WithEvents StimaTabPage As TabPage
   Friend WithEvents DirettaTabPage As TabPage
   Friend WithEvents GroupBox3 As GroupBox
   Friend WithEvents DirettaTcevRadioButton As RadioButton
   Friend WithEvents DirettaGumbelRadioButton As RadioButton
   Friend WithEvents GroupBox4 As GroupBox
   Friend WithEvents TcevDirettaPanel As Panel
   Friend WithEvents SeriePar2RadioButton As RadioButton
   Friend WithEvents SeriePar1RadioButton As RadioButton
   Friend WithEvents SeriePar3RadioButton As RadioButton
   Friend WithEvents GumbelDirettaPanel As Panel
   Friend WithEvents Label9 As Label
   Friend WithEvents Label10 As Label
   Friend WithEvents T1DirettaTextBox As TextBox
   Friend WithEvents L2DirettaTextBox As TextBox
   Friend WithEvents Label11 As Label
   Friend WithEvents LsDirettaTextBox As TextBox
   Friend WithEvents Label12 As Label
   Friend WithEvents L1DirettaTextBox As TextBox
   Friend WithEvents Label13 As Label
   Friend WithEvents T2DirettaTextBox As TextBox
   Friend WithEvents Label14 As Label
   Friend WithEvents TsDirettaTextBox As TextBox
   Friend WithEvents Label15 As Label
   Friend WithEvents AlfaDirettaTextBox As TextBox
   Friend WithEvents Label16 As Label
   Friend WithEvents EpsilonDirettaTextBox As TextBox
   Friend WithEvents GroupBox5 As GroupBox
   Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
   Friend WithEvents HelpToolStripButton As ToolStripButton
   Friend WithEvents HelpProvider1 As HelpProvider
End Class
End Namespace
