Namespace UserControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Runtime.InteropServices.ComVisible(False)> _
Partial Class Calcoli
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
    'Può essere modificata in  Progettazione Windows Form.  
    'Non modificarla nell'editor del codice sorgente.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TempoDiRitornoTextBox = New System.Windows.Forms.TextBox()
        Me.ValoreTextBox = New System.Windows.Forms.TextBox()
        Me.DecTButton = New System.Windows.Forms.Button()
        Me.DecXButton = New System.Windows.Forms.Button()
        Me.CalcoloTButton = New System.Windows.Forms.Button()
        Me.CalcoloXButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelTipoStima = New System.Windows.Forms.Label()
        Me.CrescitaTitoloLabel = New System.Windows.Forms.Label()
        Me.CrescitaTLabel = New System.Windows.Forms.Label()
        Me.CrescitaKTLabel = New System.Windows.Forms.Label()
        Me.CrescitaTTextBox = New System.Windows.Forms.TextBox()
        Me.CrescitaKTTextBox = New System.Windows.Forms.TextBox()
        Me.CrescitaTButton = New System.Windows.Forms.Button()
        Me.CrescitaKTButton = New System.Windows.Forms.Button()
        Me.DecT2Button = New System.Windows.Forms.Button()
        Me.DecKTButton = New System.Windows.Forms.Button()
        Me.TitlePanel = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CDFPanel = New System.Windows.Forms.Panel()
        Me.CurvaCrescitaPanel = New System.Windows.Forms.Panel()
        Me.TabellaButton = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TitlePanel.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TempoDiRitornoTextBox, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ValoreTextBox, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.DecTButton, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.DecXButton, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.CalcoloTButton, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CalcoloXButton, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTipoStima, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CrescitaTitoloLabel, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.CrescitaTLabel, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.CrescitaKTLabel, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.CrescitaTTextBox, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.CrescitaKTTextBox, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.CrescitaTButton, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.CrescitaKTButton, 3, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.DecT2Button, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.DecKTButton, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.TitlePanel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CDFPanel, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.CurvaCrescitaPanel, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.TabellaButton, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(547, 376)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TempoDiRitornoTextBox
        '
        Me.TempoDiRitornoTextBox.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TempoDiRitornoTextBox.Location = New System.Drawing.Point(157, 96)
        Me.TempoDiRitornoTextBox.Name = "TempoDiRitornoTextBox"
        Me.TempoDiRitornoTextBox.Size = New System.Drawing.Size(80, 20)
        Me.TempoDiRitornoTextBox.TabIndex = 0
        Me.TempoDiRitornoTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ValoreTextBox
        '
        Me.ValoreTextBox.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ValoreTextBox.Location = New System.Drawing.Point(157, 126)
        Me.ValoreTextBox.Name = "ValoreTextBox"
        Me.ValoreTextBox.Size = New System.Drawing.Size(80, 20)
        Me.ValoreTextBox.TabIndex = 0
        Me.ValoreTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DecTButton
        '
        Me.DecTButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DecTButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DecTButton.Location = New System.Drawing.Point(241, 96)
        Me.DecTButton.Margin = New System.Windows.Forms.Padding(1)
        Me.DecTButton.Name = "DecTButton"
        Me.DecTButton.Size = New System.Drawing.Size(28, 19)
        Me.DecTButton.TabIndex = 8
        Me.DecTButton.Text = "0,00"
        Me.ToolTip1.SetToolTip(Me.DecTButton, "Imposta numero cifre decimali")
        Me.DecTButton.UseVisualStyleBackColor = True
        '
        'DecXButton
        '
        Me.DecXButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DecXButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DecXButton.Location = New System.Drawing.Point(241, 126)
        Me.DecXButton.Margin = New System.Windows.Forms.Padding(1)
        Me.DecXButton.Name = "DecXButton"
        Me.DecXButton.Size = New System.Drawing.Size(28, 19)
        Me.DecXButton.TabIndex = 8
        Me.DecXButton.Text = "0,00"
        Me.ToolTip1.SetToolTip(Me.DecXButton, "Imposta numero cifre decimali")
        Me.DecXButton.UseVisualStyleBackColor = True
        '
        'CalcoloTButton
        '
        Me.CalcoloTButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CalcoloTButton.Location = New System.Drawing.Point(273, 94)
        Me.CalcoloTButton.Name = "CalcoloTButton"
        Me.CalcoloTButton.Size = New System.Drawing.Size(71, 23)
        Me.CalcoloTButton.TabIndex = 3
        Me.CalcoloTButton.Text = "Calcola T"
        Me.ToolTip1.SetToolTip(Me.CalcoloTButton, "Calcola tempo di ritorno per X fissato")
        Me.CalcoloTButton.UseVisualStyleBackColor = True
        '
        'CalcoloXButton
        '
        Me.CalcoloXButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CalcoloXButton.Location = New System.Drawing.Point(273, 124)
        Me.CalcoloXButton.Name = "CalcoloXButton"
        Me.CalcoloXButton.Size = New System.Drawing.Size(71, 23)
        Me.CalcoloXButton.TabIndex = 3
        Me.CalcoloXButton.Text = "Calcola X"
        Me.ToolTip1.SetToolTip(Me.CalcoloXButton, "Calcola variabile X per tempo di ritorno fissato")
        Me.CalcoloXButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Tempo di ritorno (T)"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 129)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Variabile (X)"
        '
        'LabelTipoStima
        '
        Me.LabelTipoStima.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelTipoStima.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.LabelTipoStima, 5)
        Me.LabelTipoStima.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTipoStima.ForeColor = System.Drawing.Color.MediumBlue
        Me.LabelTipoStima.Location = New System.Drawing.Point(3, 69)
        Me.LabelTipoStima.Name = "LabelTipoStima"
        Me.LabelTipoStima.Size = New System.Drawing.Size(94, 13)
        Me.LabelTipoStima.TabIndex = 9
        Me.LabelTipoStima.Text = "Stima eseguita:"
        '
        'CrescitaTitoloLabel
        '
        Me.CrescitaTitoloLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CrescitaTitoloLabel.AutoSize = True
        Me.CrescitaTitoloLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CrescitaTitoloLabel.ForeColor = System.Drawing.Color.MediumBlue
        Me.CrescitaTitoloLabel.Location = New System.Drawing.Point(3, 219)
        Me.CrescitaTitoloLabel.Name = "CrescitaTitoloLabel"
        Me.CrescitaTitoloLabel.Size = New System.Drawing.Size(107, 13)
        Me.CrescitaTitoloLabel.TabIndex = 9
        Me.CrescitaTitoloLabel.Text = "Curva di crescita:"
        '
        'CrescitaTLabel
        '
        Me.CrescitaTLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CrescitaTLabel.AutoSize = True
        Me.CrescitaTLabel.Location = New System.Drawing.Point(3, 249)
        Me.CrescitaTLabel.Name = "CrescitaTLabel"
        Me.CrescitaTLabel.Size = New System.Drawing.Size(99, 13)
        Me.CrescitaTLabel.TabIndex = 9
        Me.CrescitaTLabel.Text = "Tempo di ritorno (T)"
        '
        'CrescitaKTLabel
        '
        Me.CrescitaKTLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CrescitaKTLabel.AutoSize = True
        Me.CrescitaKTLabel.Location = New System.Drawing.Point(3, 279)
        Me.CrescitaKTLabel.Name = "CrescitaKTLabel"
        Me.CrescitaKTLabel.Size = New System.Drawing.Size(114, 13)
        Me.CrescitaKTLabel.TabIndex = 9
        Me.CrescitaKTLabel.Text = "Fattore di crescita (KT)"
        '
        'CrescitaTTextBox
        '
        Me.CrescitaTTextBox.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.CrescitaTTextBox.Location = New System.Drawing.Point(157, 246)
        Me.CrescitaTTextBox.Name = "CrescitaTTextBox"
        Me.CrescitaTTextBox.Size = New System.Drawing.Size(80, 20)
        Me.CrescitaTTextBox.TabIndex = 0
        Me.CrescitaTTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CrescitaKTTextBox
        '
        Me.CrescitaKTTextBox.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.CrescitaKTTextBox.Location = New System.Drawing.Point(157, 276)
        Me.CrescitaKTTextBox.Name = "CrescitaKTTextBox"
        Me.CrescitaKTTextBox.Size = New System.Drawing.Size(80, 20)
        Me.CrescitaKTTextBox.TabIndex = 0
        Me.CrescitaKTTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CrescitaTButton
        '
        Me.CrescitaTButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrescitaTButton.Location = New System.Drawing.Point(273, 244)
        Me.CrescitaTButton.Name = "CrescitaTButton"
        Me.CrescitaTButton.Size = New System.Drawing.Size(71, 23)
        Me.CrescitaTButton.TabIndex = 3
        Me.CrescitaTButton.Text = "Calcola T"
        Me.ToolTip1.SetToolTip(Me.CrescitaTButton, "Calcola tempo di ritorno per fattore di cresita KT fissato")
        Me.CrescitaTButton.UseVisualStyleBackColor = True
        '
        'CrescitaKTButton
        '
        Me.CrescitaKTButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrescitaKTButton.Location = New System.Drawing.Point(273, 274)
        Me.CrescitaKTButton.Name = "CrescitaKTButton"
        Me.CrescitaKTButton.Size = New System.Drawing.Size(71, 23)
        Me.CrescitaKTButton.TabIndex = 3
        Me.CrescitaKTButton.Text = "Calcola KT"
        Me.ToolTip1.SetToolTip(Me.CrescitaKTButton, "Calcola fattore di crescita KT per tempo di ritorno fissato")
        Me.CrescitaKTButton.UseVisualStyleBackColor = True
        '
        'DecT2Button
        '
        Me.DecT2Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DecT2Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DecT2Button.Location = New System.Drawing.Point(241, 246)
        Me.DecT2Button.Margin = New System.Windows.Forms.Padding(1)
        Me.DecT2Button.Name = "DecT2Button"
        Me.DecT2Button.Size = New System.Drawing.Size(28, 19)
        Me.DecT2Button.TabIndex = 8
        Me.DecT2Button.Text = "0,00"
        Me.ToolTip1.SetToolTip(Me.DecT2Button, "Imposta numero cifre decimali")
        Me.DecT2Button.UseVisualStyleBackColor = True
        '
        'DecKTButton
        '
        Me.DecKTButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DecKTButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DecKTButton.Location = New System.Drawing.Point(241, 276)
        Me.DecKTButton.Margin = New System.Windows.Forms.Padding(1)
        Me.DecKTButton.Name = "DecKTButton"
        Me.DecKTButton.Size = New System.Drawing.Size(28, 19)
        Me.DecKTButton.TabIndex = 8
        Me.DecKTButton.Text = "0,00"
        Me.ToolTip1.SetToolTip(Me.DecKTButton, "Imposta numero cifre decimali")
        Me.DecKTButton.UseVisualStyleBackColor = True
        '
        'TitlePanel
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TitlePanel, 3)
        Me.TitlePanel.Controls.Add(Me.PictureBox1)
        Me.TitlePanel.Controls.Add(Me.Label1)
        Me.TitlePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TitlePanel.Location = New System.Drawing.Point(3, 3)
        Me.TitlePanel.Name = "TitlePanel"
        Me.TitlePanel.Size = New System.Drawing.Size(264, 55)
        Me.TitlePanel.TabIndex = 12
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.edit_48
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Firebrick
        Me.Label1.Location = New System.Drawing.Point(57, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Calcoli"
        '
        'CDFPanel
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.CDFPanel, 5)
        Me.CDFPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CDFPanel.Location = New System.Drawing.Point(3, 154)
        Me.CDFPanel.Name = "CDFPanel"
        Me.CDFPanel.Size = New System.Drawing.Size(541, 54)
        Me.CDFPanel.TabIndex = 13
        '
        'CurvaCrescitaPanel
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.CurvaCrescitaPanel, 5)
        Me.CurvaCrescitaPanel.Location = New System.Drawing.Point(3, 304)
        Me.CurvaCrescitaPanel.Name = "CurvaCrescitaPanel"
        Me.CurvaCrescitaPanel.Size = New System.Drawing.Size(541, 54)
        Me.CurvaCrescitaPanel.TabIndex = 11
        '
        'TabellaButton
        '
        Me.TabellaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.TabellaButton, 2)
        Me.TabellaButton.Image = My.Resources.Resources.table_16
        Me.TabellaButton.Location = New System.Drawing.Point(403, 3)
        Me.TabellaButton.Name = "TabellaButton"
        Me.TabellaButton.Size = New System.Drawing.Size(141, 35)
        Me.TabellaButton.TabIndex = 14
        Me.TabellaButton.Text = "Tabella risultati"
        Me.TabellaButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TabellaButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.TabellaButton, "Mostra tabella risultati per tempi di ritorno più comuni")
        Me.TabellaButton.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Calcoli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.HelpProvider1.SetHelpKeyword(Me, "Esecuzionecalcoli.htm")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "Calcoli"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Size = New System.Drawing.Size(547, 376)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TitlePanel.ResumeLayout(False)
        Me.TitlePanel.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TempoDiRitornoTextBox As TextBox
    Friend WithEvents ValoreTextBox As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CalcoloTButton As Button
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents CalcoloXButton As Button
    Friend WithEvents DecTButton As Button
    Friend WithEvents DecXButton As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents LabelTipoStima As Label
    Friend WithEvents CrescitaTitoloLabel As Label
    Friend WithEvents CrescitaTLabel As Label
    Friend WithEvents CrescitaKTLabel As Label
    Friend WithEvents CrescitaTTextBox As TextBox
    Friend WithEvents CrescitaKTTextBox As TextBox
    Friend WithEvents CrescitaTButton As Button
    Friend WithEvents CrescitaKTButton As Button
    Friend WithEvents DecT2Button As Button
    Friend WithEvents DecKTButton As Button
    Friend WithEvents CurvaCrescitaPanel As Panel
    Friend WithEvents TitlePanel As Panel
    Friend WithEvents CDFPanel As Panel
    Friend WithEvents TabellaButton As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents HelpProvider1 As HelpProvider
End Class
End Namespace
