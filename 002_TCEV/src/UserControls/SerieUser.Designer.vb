Imports System.ComponentModel

Namespace UserControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class SerieUser
	Inherits System.Windows.Forms.UserControl

	'Control esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
	<System.Diagnostics.DebuggerNonUserCode()>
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
	'Non modificarla mediante l'editor del codice.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SerieUser))
		Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
		Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
		Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
		Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
		Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
		Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
		Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
		Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
		Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
		Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
		Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
		Me.ApriToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.SalvaToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.StampaToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.ChiudiToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
		Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
		Me.ListBox1 = New System.Windows.Forms.ListBox()
		Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
		Me.SortAscButton = New System.Windows.Forms.Button()
		Me.SortDescButton = New System.Windows.Forms.Button()
		Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.DimTextBox = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.MinTextBox = New System.Windows.Forms.TextBox()
		Me.MaxTextBox = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.MediaTextBox = New System.Windows.Forms.TextBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.SqmTextBox = New System.Windows.Forms.TextBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.CoeffVarTextBox = New System.Windows.Forms.TextBox()
		Me.AsimmetriaTextBox = New System.Windows.Forms.TextBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
		Me.EditButton = New System.Windows.Forms.Button()
		Me.ConfirmButton = New System.Windows.Forms.Button()
		Me.CurrTextBox = New System.Windows.Forms.TextBox()
		Me.CancelButton = New System.Windows.Forms.Button()
		Me.DecMinButton = New System.Windows.Forms.Button()
		Me.DecMaxButton = New System.Windows.Forms.Button()
		Me.DecMediaButton = New System.Windows.Forms.Button()
		Me.DecDevStdButton = New System.Windows.Forms.Button()
		Me.DecCoeffVarButton = New System.Windows.Forms.Button()
		Me.DecAsimmetriaButton = New System.Windows.Forms.Button()
		Me.DecDatoButton = New System.Windows.Forms.Button()
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
		Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.BindingSourceDati = New System.Windows.Forms.BindingSource(Me.components)
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
		Me.TableLayoutPanel1.SuspendLayout()
		CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.BindingNavigator1.SuspendLayout()
		Me.SplitContainer1.Panel1.SuspendLayout()
		Me.SplitContainer1.Panel2.SuspendLayout()
		Me.SplitContainer1.SuspendLayout()
		Me.TableLayoutPanel4.SuspendLayout()
		Me.TableLayoutPanel5.SuspendLayout()
		Me.TableLayoutPanel2.SuspendLayout()
		Me.TableLayoutPanel3.SuspendLayout()
		Me.StatusStrip1.SuspendLayout()
		CType(Me.BindingSourceDati, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.ColumnCount = 1
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigator1, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer1, 0, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.StatusStrip1, 0, 2)
		Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.RowCount = 3
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(440, 325)
		Me.TableLayoutPanel1.TabIndex = 0
		'
		'BindingNavigator1
		'
		Me.BindingNavigator1.AddNewItem = Nothing
		Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
		Me.BindingNavigator1.DeleteItem = Nothing
		Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem, Me.ToolStripSeparator2, Me.ApriToolStripButton, Me.SalvaToolStripButton, Me.StampaToolStripButton, Me.ChiudiToolStripButton})
		Me.BindingNavigator1.Location = New System.Drawing.Point(0, 0)
		Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
		Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastItem
		Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextItem
		Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
		Me.BindingNavigator1.Name = "BindingNavigator1"
		Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
		Me.BindingNavigator1.Size = New System.Drawing.Size(440, 25)
		Me.BindingNavigator1.TabIndex = 0
		Me.BindingNavigator1.Text = "BindingNavigator1"
		'
		'BindingNavigatorCountItem
		'
		Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
		Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(34, 22)
		Me.BindingNavigatorCountItem.Text = "di {0}"
		Me.BindingNavigatorCountItem.ToolTipText = "Numero totale di elementi"
		'
		'BindingNavigatorMoveFirstItem
		'
		Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
		Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
		Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
		Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
		Me.BindingNavigatorMoveFirstItem.Text = "Sposta in prima posizione"
		'
		'BindingNavigatorMovePreviousItem
		'
		Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
		Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
		Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
		Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
		Me.BindingNavigatorMovePreviousItem.Text = "Sposta indietro"
		'
		'BindingNavigatorSeparator
		'
		Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
		Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
		'
		'BindingNavigatorPositionItem
		'
		Me.BindingNavigatorPositionItem.AccessibleName = "Posizione"
		Me.BindingNavigatorPositionItem.AutoSize = False
		Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
		Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 21)
		Me.BindingNavigatorPositionItem.Text = "0"
		Me.BindingNavigatorPositionItem.ToolTipText = "Posizione corrente"
		'
		'BindingNavigatorSeparator1
		'
		Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
		Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
		'
		'BindingNavigatorMoveNextItem
		'
		Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
		Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
		Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
		Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
		Me.BindingNavigatorMoveNextItem.Text = "Sposta avanti"
		'
		'BindingNavigatorMoveLastItem
		'
		Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
		Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
		Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
		Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
		Me.BindingNavigatorMoveLastItem.Text = "Sposta in ultima posizione"
		'
		'BindingNavigatorSeparator2
		'
		Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
		Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
		'
		'BindingNavigatorAddNewItem
		'
		Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
		Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
		Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
		Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(23, 22)
		Me.BindingNavigatorAddNewItem.Text = "Aggiungi nuovo"
		Me.BindingNavigatorAddNewItem.ToolTipText = "Aggiungi nuovo dato"
		'
		'BindingNavigatorDeleteItem
		'
		Me.BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
		Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
		Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
		Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 22)
		Me.BindingNavigatorDeleteItem.Text = "Elimina"
		Me.BindingNavigatorDeleteItem.ToolTipText = "Elimina dato selezionato"
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
		'
		'ApriToolStripButton
		'
		Me.ApriToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ApriToolStripButton.Image = CType(resources.GetObject("ApriToolStripButton.Image"), System.Drawing.Image)
		Me.ApriToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ApriToolStripButton.Name = "ApriToolStripButton"
		Me.ApriToolStripButton.Size = New System.Drawing.Size(23, 22)
		Me.ApriToolStripButton.Text = "&Apri"
		'
		'SalvaToolStripButton
		'
		Me.SalvaToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.SalvaToolStripButton.Image = CType(resources.GetObject("SalvaToolStripButton.Image"), System.Drawing.Image)
		Me.SalvaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.SalvaToolStripButton.Name = "SalvaToolStripButton"
		Me.SalvaToolStripButton.Size = New System.Drawing.Size(23, 22)
		Me.SalvaToolStripButton.Text = "&Salva"
		'
		'StampaToolStripButton
		'
		Me.StampaToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.StampaToolStripButton.Image = CType(resources.GetObject("StampaToolStripButton.Image"), System.Drawing.Image)
		Me.StampaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.StampaToolStripButton.Name = "StampaToolStripButton"
		Me.StampaToolStripButton.Size = New System.Drawing.Size(23, 22)
		Me.StampaToolStripButton.Text = "&Stampa"
		Me.StampaToolStripButton.Visible = False
		'
		'ChiudiToolStripButton
		'
		Me.ChiudiToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ChiudiToolStripButton.Image = My.Resources.Resources.close_16
		Me.ChiudiToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ChiudiToolStripButton.Name = "ChiudiToolStripButton"
		Me.ChiudiToolStripButton.Size = New System.Drawing.Size(23, 22)
		Me.ChiudiToolStripButton.Text = "ToolStripButton1"
		Me.ChiudiToolStripButton.ToolTipText = "Chiudi serie dati"
		'
		'SplitContainer1
		'
		Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SplitContainer1.Location = New System.Drawing.Point(3, 28)
		Me.SplitContainer1.Name = "SplitContainer1"
		'
		'SplitContainer1.Panel1
		'
		Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel4)
		Me.SplitContainer1.Panel1MinSize = 100
		'
		'SplitContainer1.Panel2
		'
		Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel2)
		Me.SplitContainer1.Panel2MinSize = 100
		Me.SplitContainer1.Size = New System.Drawing.Size(434, 272)
		Me.SplitContainer1.SplitterDistance = 111
		Me.SplitContainer1.TabIndex = 5
		'
		'TableLayoutPanel4
		'
		Me.TableLayoutPanel4.ColumnCount = 1
		Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel4.Controls.Add(Me.ListBox1, 0, 1)
		Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 0, 0)
		Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
		Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
		Me.TableLayoutPanel4.RowCount = 2
		Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
		Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel4.Size = New System.Drawing.Size(111, 272)
		Me.TableLayoutPanel4.TabIndex = 4
		'
		'ListBox1
		'
		Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ListBox1.FormatString = "N1"
		Me.ListBox1.FormattingEnabled = True
		Me.ListBox1.Location = New System.Drawing.Point(3, 33)
		Me.ListBox1.Name = "ListBox1"
		Me.ListBox1.Size = New System.Drawing.Size(105, 225)
		Me.ListBox1.TabIndex = 2
		'
		'TableLayoutPanel5
		'
		Me.TableLayoutPanel5.ColumnCount = 2
		Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel5.Controls.Add(Me.SortAscButton, 0, 0)
		Me.TableLayoutPanel5.Controls.Add(Me.SortDescButton, 1, 0)
		Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 3)
		Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
		Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
		Me.TableLayoutPanel5.RowCount = 1
		Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel5.Size = New System.Drawing.Size(111, 27)
		Me.TableLayoutPanel5.TabIndex = 3
		'
		'SortAscButton
		'
		Me.SortAscButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.SortAscButton.Image = My.Resources.Resources.sort_ascending_16
		Me.SortAscButton.Location = New System.Drawing.Point(0, 1)
		Me.SortAscButton.Margin = New System.Windows.Forms.Padding(0)
		Me.SortAscButton.Name = "SortAscButton"
		Me.SortAscButton.Size = New System.Drawing.Size(55, 24)
		Me.SortAscButton.TabIndex = 8
		Me.ToolTip1.SetToolTip(Me.SortAscButton, "Ordinamento crescente")
		Me.SortAscButton.UseVisualStyleBackColor = True
		'
		'SortDescButton
		'
		Me.SortDescButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.SortDescButton.Image = My.Resources.Resources.sort_descending_16
		Me.SortDescButton.Location = New System.Drawing.Point(55, 1)
		Me.SortDescButton.Margin = New System.Windows.Forms.Padding(0)
		Me.SortDescButton.Name = "SortDescButton"
		Me.SortDescButton.Size = New System.Drawing.Size(56, 24)
		Me.SortDescButton.TabIndex = 8
		Me.ToolTip1.SetToolTip(Me.SortDescButton, "Ordinamento decrescente")
		Me.SortDescButton.UseVisualStyleBackColor = True
		'
		'TableLayoutPanel2
		'
		Me.TableLayoutPanel2.AutoScroll = True
		Me.TableLayoutPanel2.ColumnCount = 3
		Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
		Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
		Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 4)
		Me.TableLayoutPanel2.Controls.Add(Me.DimTextBox, 1, 4)
		Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 5)
		Me.TableLayoutPanel2.Controls.Add(Me.MinTextBox, 1, 5)
		Me.TableLayoutPanel2.Controls.Add(Me.MaxTextBox, 1, 6)
		Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 6)
		Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 7)
		Me.TableLayoutPanel2.Controls.Add(Me.MediaTextBox, 1, 7)
		Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 8)
		Me.TableLayoutPanel2.Controls.Add(Me.SqmTextBox, 1, 8)
		Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 9)
		Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 10)
		Me.TableLayoutPanel2.Controls.Add(Me.CoeffVarTextBox, 1, 9)
		Me.TableLayoutPanel2.Controls.Add(Me.AsimmetriaTextBox, 1, 10)
		Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 2)
		Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 1, 2)
		Me.TableLayoutPanel2.Controls.Add(Me.DecMinButton, 2, 5)
		Me.TableLayoutPanel2.Controls.Add(Me.DecMaxButton, 2, 6)
		Me.TableLayoutPanel2.Controls.Add(Me.DecMediaButton, 2, 7)
		Me.TableLayoutPanel2.Controls.Add(Me.DecDevStdButton, 2, 8)
		Me.TableLayoutPanel2.Controls.Add(Me.DecCoeffVarButton, 2, 9)
		Me.TableLayoutPanel2.Controls.Add(Me.DecAsimmetriaButton, 2, 10)
		Me.TableLayoutPanel2.Controls.Add(Me.DecDatoButton, 2, 2)
		Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
		Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
		Me.TableLayoutPanel2.RowCount = 12
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
		Me.TableLayoutPanel2.Size = New System.Drawing.Size(319, 272)
		Me.TableLayoutPanel2.TabIndex = 0
		'
		'Label1
		'
		Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label1.AutoSize = True
		Me.TableLayoutPanel2.SetColumnSpan(Me.Label1, 3)
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.MidnightBlue
		Me.Label1.Location = New System.Drawing.Point(3, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(110, 13)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Serie osservazioni"
		'
		'Label2
		'
		Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(3, 76)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(90, 13)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "Dimensione serie:"
		'
		'DimTextBox
		'
		Me.DimTextBox.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me.DimTextBox.Location = New System.Drawing.Point(199, 73)
		Me.DimTextBox.Name = "DimTextBox"
		Me.DimTextBox.ReadOnly = True
		Me.DimTextBox.Size = New System.Drawing.Size(87, 20)
		Me.DimTextBox.TabIndex = 2
		Me.DimTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label3
		'
		Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(3, 101)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(75, 13)
		Me.Label3.TabIndex = 1
		Me.Label3.Text = "Valore minimo:"
		'
		'MinTextBox
		'
		Me.MinTextBox.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me.MinTextBox.Location = New System.Drawing.Point(199, 98)
		Me.MinTextBox.Name = "MinTextBox"
		Me.MinTextBox.ReadOnly = True
		Me.MinTextBox.Size = New System.Drawing.Size(87, 20)
		Me.MinTextBox.TabIndex = 2
		Me.MinTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'MaxTextBox
		'
		Me.MaxTextBox.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me.MaxTextBox.Location = New System.Drawing.Point(199, 123)
		Me.MaxTextBox.Name = "MaxTextBox"
		Me.MaxTextBox.ReadOnly = True
		Me.MaxTextBox.Size = New System.Drawing.Size(87, 20)
		Me.MaxTextBox.TabIndex = 2
		Me.MaxTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label4
		'
		Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(3, 126)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(83, 13)
		Me.Label4.TabIndex = 1
		Me.Label4.Text = "Valore massimo:"
		'
		'Label5
		'
		Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(3, 151)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(71, 13)
		Me.Label5.TabIndex = 1
		Me.Label5.Text = "Valore medio:"
		'
		'MediaTextBox
		'
		Me.MediaTextBox.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me.MediaTextBox.Location = New System.Drawing.Point(199, 148)
		Me.MediaTextBox.Name = "MediaTextBox"
		Me.MediaTextBox.ReadOnly = True
		Me.MediaTextBox.Size = New System.Drawing.Size(87, 20)
		Me.MediaTextBox.TabIndex = 2
		Me.MediaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label6
		'
		Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(3, 176)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(77, 13)
		Me.Label6.TabIndex = 1
		Me.Label6.Text = "Dev. standard:"
		'
		'SqmTextBox
		'
		Me.SqmTextBox.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me.SqmTextBox.Location = New System.Drawing.Point(199, 173)
		Me.SqmTextBox.Name = "SqmTextBox"
		Me.SqmTextBox.ReadOnly = True
		Me.SqmTextBox.Size = New System.Drawing.Size(87, 20)
		Me.SqmTextBox.TabIndex = 2
		Me.SqmTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label7
		'
		Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(3, 201)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(89, 13)
		Me.Label7.TabIndex = 1
		Me.Label7.Text = "Coeff. variazione:"
		'
		'Label8
		'
		Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(3, 226)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(90, 13)
		Me.Label8.TabIndex = 1
		Me.Label8.Text = "Coeff. asimmetria:"
		'
		'CoeffVarTextBox
		'
		Me.CoeffVarTextBox.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me.CoeffVarTextBox.Location = New System.Drawing.Point(199, 198)
		Me.CoeffVarTextBox.Name = "CoeffVarTextBox"
		Me.CoeffVarTextBox.ReadOnly = True
		Me.CoeffVarTextBox.Size = New System.Drawing.Size(87, 20)
		Me.CoeffVarTextBox.TabIndex = 2
		Me.CoeffVarTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'AsimmetriaTextBox
		'
		Me.AsimmetriaTextBox.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me.AsimmetriaTextBox.Location = New System.Drawing.Point(199, 223)
		Me.AsimmetriaTextBox.Name = "AsimmetriaTextBox"
		Me.AsimmetriaTextBox.ReadOnly = True
		Me.AsimmetriaTextBox.Size = New System.Drawing.Size(87, 20)
		Me.AsimmetriaTextBox.TabIndex = 2
		Me.AsimmetriaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label9
		'
		Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label9.AutoSize = True
		Me.Label9.Location = New System.Drawing.Point(3, 43)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(96, 13)
		Me.Label9.TabIndex = 1
		Me.Label9.Text = "Elemento corrente:"
		'
		'TableLayoutPanel3
		'
		Me.TableLayoutPanel3.ColumnCount = 4
		Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel3.Controls.Add(Me.EditButton, 0, 0)
		Me.TableLayoutPanel3.Controls.Add(Me.ConfirmButton, 1, 0)
		Me.TableLayoutPanel3.Controls.Add(Me.CurrTextBox, 3, 0)
		Me.TableLayoutPanel3.Controls.Add(Me.CancelButton, 2, 0)
		Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel3.Location = New System.Drawing.Point(102, 35)
		Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
		Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
		Me.TableLayoutPanel3.RowCount = 1
		Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel3.Size = New System.Drawing.Size(186, 30)
		Me.TableLayoutPanel3.TabIndex = 6
		'
		'EditButton
		'
		Me.EditButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.EditButton.Image = My.Resources.Resources.edit_16
		Me.EditButton.Location = New System.Drawing.Point(1, 2)
		Me.EditButton.Margin = New System.Windows.Forms.Padding(1)
		Me.EditButton.Name = "EditButton"
		Me.EditButton.Size = New System.Drawing.Size(26, 26)
		Me.EditButton.TabIndex = 4
		Me.ToolTip1.SetToolTip(Me.EditButton, "Modifica valore corrente")
		Me.EditButton.UseVisualStyleBackColor = True
		'
		'ConfirmButton
		'
		Me.ConfirmButton.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.ConfirmButton.Image = My.Resources.Resources.check_16
		Me.ConfirmButton.Location = New System.Drawing.Point(29, 2)
		Me.ConfirmButton.Margin = New System.Windows.Forms.Padding(1)
		Me.ConfirmButton.Name = "ConfirmButton"
		Me.ConfirmButton.Size = New System.Drawing.Size(26, 26)
		Me.ConfirmButton.TabIndex = 5
		Me.ToolTip1.SetToolTip(Me.ConfirmButton, "Conferma modifiche")
		Me.ConfirmButton.UseVisualStyleBackColor = True
		'
		'CurrTextBox
		'
		Me.CurrTextBox.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me.CurrTextBox.Location = New System.Drawing.Point(97, 5)
		Me.CurrTextBox.Name = "CurrTextBox"
		Me.CurrTextBox.ReadOnly = True
		Me.CurrTextBox.Size = New System.Drawing.Size(86, 20)
		Me.CurrTextBox.TabIndex = 3
		Me.CurrTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'CancelButton
		'
		Me.CancelButton.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.CancelButton.Image = My.Resources.Resources.delete_16
		Me.CancelButton.Location = New System.Drawing.Point(57, 2)
		Me.CancelButton.Margin = New System.Windows.Forms.Padding(1)
		Me.CancelButton.Name = "CancelButton"
		Me.CancelButton.Size = New System.Drawing.Size(26, 26)
		Me.CancelButton.TabIndex = 5
		Me.ToolTip1.SetToolTip(Me.CancelButton, "Annulla modifiche")
		Me.CancelButton.UseVisualStyleBackColor = True
		'
		'DecMinButton
		'
		Me.DecMinButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.DecMinButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DecMinButton.Location = New System.Drawing.Point(290, 98)
		Me.DecMinButton.Margin = New System.Windows.Forms.Padding(1)
		Me.DecMinButton.Name = "DecMinButton"
		Me.DecMinButton.Size = New System.Drawing.Size(28, 19)
		Me.DecMinButton.TabIndex = 7
		Me.DecMinButton.Text = "0,00"
		Me.ToolTip1.SetToolTip(Me.DecMinButton, "Imposta numero cifre decimali")
		Me.DecMinButton.UseVisualStyleBackColor = True
		'
		'DecMaxButton
		'
		Me.DecMaxButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.DecMaxButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DecMaxButton.Location = New System.Drawing.Point(290, 123)
		Me.DecMaxButton.Margin = New System.Windows.Forms.Padding(1)
		Me.DecMaxButton.Name = "DecMaxButton"
		Me.DecMaxButton.Size = New System.Drawing.Size(28, 19)
		Me.DecMaxButton.TabIndex = 7
		Me.DecMaxButton.Text = "0,00"
		Me.ToolTip1.SetToolTip(Me.DecMaxButton, "Imposta numero cifre decimali")
		Me.DecMaxButton.UseVisualStyleBackColor = True
		'
		'DecMediaButton
		'
		Me.DecMediaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.DecMediaButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DecMediaButton.Location = New System.Drawing.Point(290, 148)
		Me.DecMediaButton.Margin = New System.Windows.Forms.Padding(1)
		Me.DecMediaButton.Name = "DecMediaButton"
		Me.DecMediaButton.Size = New System.Drawing.Size(28, 19)
		Me.DecMediaButton.TabIndex = 7
		Me.DecMediaButton.Text = "0,00"
		Me.ToolTip1.SetToolTip(Me.DecMediaButton, "Imposta numero cifre decimali")
		Me.DecMediaButton.UseVisualStyleBackColor = True
		'
		'DecDevStdButton
		'
		Me.DecDevStdButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.DecDevStdButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DecDevStdButton.Location = New System.Drawing.Point(290, 173)
		Me.DecDevStdButton.Margin = New System.Windows.Forms.Padding(1)
		Me.DecDevStdButton.Name = "DecDevStdButton"
		Me.DecDevStdButton.Size = New System.Drawing.Size(28, 19)
		Me.DecDevStdButton.TabIndex = 7
		Me.DecDevStdButton.Text = "0,00"
		Me.ToolTip1.SetToolTip(Me.DecDevStdButton, "Imposta numero cifre decimali")
		Me.DecDevStdButton.UseVisualStyleBackColor = True
		'
		'DecCoeffVarButton
		'
		Me.DecCoeffVarButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.DecCoeffVarButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DecCoeffVarButton.Location = New System.Drawing.Point(290, 198)
		Me.DecCoeffVarButton.Margin = New System.Windows.Forms.Padding(1)
		Me.DecCoeffVarButton.Name = "DecCoeffVarButton"
		Me.DecCoeffVarButton.Size = New System.Drawing.Size(28, 19)
		Me.DecCoeffVarButton.TabIndex = 7
		Me.DecCoeffVarButton.Text = "0,00"
		Me.ToolTip1.SetToolTip(Me.DecCoeffVarButton, "Imposta numero cifre decimali")
		Me.DecCoeffVarButton.UseVisualStyleBackColor = True
		'
		'DecAsimmetriaButton
		'
		Me.DecAsimmetriaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.DecAsimmetriaButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DecAsimmetriaButton.Location = New System.Drawing.Point(290, 223)
		Me.DecAsimmetriaButton.Margin = New System.Windows.Forms.Padding(1)
		Me.DecAsimmetriaButton.Name = "DecAsimmetriaButton"
		Me.DecAsimmetriaButton.Size = New System.Drawing.Size(28, 19)
		Me.DecAsimmetriaButton.TabIndex = 7
		Me.DecAsimmetriaButton.Text = "0,00"
		Me.ToolTip1.SetToolTip(Me.DecAsimmetriaButton, "Imposta numero cifre decimali")
		Me.DecAsimmetriaButton.UseVisualStyleBackColor = True
		'
		'DecDatoButton
		'
		Me.DecDatoButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.DecDatoButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DecDatoButton.Location = New System.Drawing.Point(290, 40)
		Me.DecDatoButton.Margin = New System.Windows.Forms.Padding(1)
		Me.DecDatoButton.Name = "DecDatoButton"
		Me.DecDatoButton.Size = New System.Drawing.Size(28, 19)
		Me.DecDatoButton.TabIndex = 7
		Me.DecDatoButton.Text = "0,00"
		Me.ToolTip1.SetToolTip(Me.DecDatoButton, "Imposta numero cifre decimali")
		Me.DecDatoButton.UseVisualStyleBackColor = True
		'
		'StatusStrip1
		'
		Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
		Me.StatusStrip1.Location = New System.Drawing.Point(3, 303)
		Me.StatusStrip1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
		Me.StatusStrip1.Name = "StatusStrip1"
		Me.StatusStrip1.Size = New System.Drawing.Size(434, 22)
		Me.StatusStrip1.SizingGrip = False
		Me.StatusStrip1.TabIndex = 6
		Me.StatusStrip1.Text = "StatusStrip1"
		'
		'ToolStripStatusLabel1
		'
		Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.DarkBlue
		Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
		Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
		'
		'SerieUser
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.TableLayoutPanel1)
		Me.HelpProvider1.SetHelpKeyword(Me, "seriestoriche.htm")
		Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
		Me.MinimumSize = New System.Drawing.Size(400, 325)
		Me.Name = "SerieUser"
		Me.HelpProvider1.SetShowHelp(Me, True)
		Me.Size = New System.Drawing.Size(440, 325)
		Me.TableLayoutPanel1.ResumeLayout(False)
		Me.TableLayoutPanel1.PerformLayout()
		CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.BindingNavigator1.ResumeLayout(False)
		Me.BindingNavigator1.PerformLayout()
		Me.SplitContainer1.Panel1.ResumeLayout(False)
		Me.SplitContainer1.Panel2.ResumeLayout(False)
		Me.SplitContainer1.ResumeLayout(False)
		Me.TableLayoutPanel4.ResumeLayout(False)
		Me.TableLayoutPanel5.ResumeLayout(False)
		Me.TableLayoutPanel2.ResumeLayout(False)
		Me.TableLayoutPanel2.PerformLayout()
		Me.TableLayoutPanel3.ResumeLayout(False)
		Me.TableLayoutPanel3.PerformLayout()
		Me.StatusStrip1.ResumeLayout(False)
		Me.StatusStrip1.PerformLayout()
		CType(Me.BindingSourceDati, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

	Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
	Friend WithEvents BindingSourceDati As BindingSource
	Friend WithEvents BindingNavigator1 As BindingNavigator
	Friend WithEvents BindingNavigatorAddNewItem As ToolStripButton
	Friend WithEvents BindingNavigatorCountItem As ToolStripLabel
	Friend WithEvents BindingNavigatorDeleteItem As ToolStripButton
	Friend WithEvents BindingNavigatorMoveFirstItem As ToolStripButton
	Friend WithEvents BindingNavigatorMovePreviousItem As ToolStripButton
	Friend WithEvents BindingNavigatorSeparator As ToolStripSeparator
	Friend WithEvents BindingNavigatorPositionItem As ToolStripTextBox
	Friend WithEvents BindingNavigatorSeparator1 As ToolStripSeparator
	Friend WithEvents BindingNavigatorMoveNextItem As ToolStripButton
	Friend WithEvents BindingNavigatorMoveLastItem As ToolStripButton
	Friend WithEvents BindingNavigatorSeparator2 As ToolStripSeparator
	Friend WithEvents ListBox1 As ListBox
	Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
	Friend WithEvents Label1 As Label
	Friend WithEvents Label2 As Label
	Friend WithEvents DimTextBox As TextBox
	Friend WithEvents Label3 As Label
	Friend WithEvents MinTextBox As TextBox
	Friend WithEvents MaxTextBox As TextBox
	Friend WithEvents Label4 As Label
	Friend WithEvents Label5 As Label
	Friend WithEvents MediaTextBox As TextBox
	Friend WithEvents Label6 As Label
	Friend WithEvents SqmTextBox As TextBox
	Friend WithEvents Label7 As Label
	Friend WithEvents Label8 As Label
	Friend WithEvents CoeffVarTextBox As TextBox
	Friend WithEvents AsimmetriaTextBox As TextBox
	Friend WithEvents CurrTextBox As TextBox
	Friend WithEvents EditButton As Button
	Friend WithEvents Label9 As Label
	Friend WithEvents ConfirmButton As Button
	Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
	Friend WithEvents ApriToolStripButton As ToolStripButton
	Friend WithEvents SalvaToolStripButton As ToolStripButton
	Friend WithEvents StampaToolStripButton As ToolStripButton
	Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
	Friend WithEvents CancelButton As Button
	Friend WithEvents ToolTip1 As ToolTip
	Friend WithEvents ChiudiToolStripButton As ToolStripButton
	Friend WithEvents DecMinButton As Button
	Friend WithEvents DecMaxButton As Button
	Friend WithEvents DecMediaButton As Button
	Friend WithEvents DecDevStdButton As Button
	Friend WithEvents DecCoeffVarButton As Button
	Friend WithEvents DecAsimmetriaButton As Button
	Friend WithEvents DecDatoButton As Button
	Friend WithEvents SortAscButton As Button
	Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
	Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
	Friend WithEvents SortDescButton As Button
	Friend WithEvents SplitContainer1 As SplitContainer
	Friend WithEvents StatusStrip1 As StatusStrip
	Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
	Friend WithEvents HelpProvider1 As HelpProvider
End Class
End Namespace
