Namespace UserControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<System.Runtime.InteropServices.ComVisible(False)>
Partial Class Avanzamento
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Avanzamento))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ValFunzioneLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MotivoFallLabel = New System.Windows.Forms.Label()
        Me.TipoFunzioneLabel = New System.Windows.Forms.Label()
        Me.SolRaggiuntaLabel = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.IterazioniLabel = New System.Windows.Forms.Label()
        Me.ApproxLabel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MessaggioLabel = New System.Windows.Forms.Label()
        Me.Label0 = New System.Windows.Forms.Label()
        Me.StatoPictureBox = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SettingsButton = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.StatoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ValFunzioneLabel, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.MotivoFallLabel, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.TipoFunzioneLabel, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.SolRaggiuntaLabel, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.IterazioniLabel, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.ApproxLabel, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressBar1, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.MessaggioLabel, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Label0, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.StatoPictureBox, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 12
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(456, 395)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ValFunzioneLabel
        '
        Me.ValFunzioneLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ValFunzioneLabel.AutoSize = True
        Me.ValFunzioneLabel.Location = New System.Drawing.Point(443, 256)
        Me.ValFunzioneLabel.Name = "ValFunzioneLabel"
        Me.ValFunzioneLabel.Size = New System.Drawing.Size(10, 13)
        Me.ValFunzioneLabel.TabIndex = 12
        Me.ValFunzioneLabel.Text = "-"
        Me.ValFunzioneLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 166)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Tipo funzione"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 256)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Valore funzione"
        '
        'MotivoFallLabel
        '
        Me.MotivoFallLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.MotivoFallLabel.AutoSize = True
        Me.MotivoFallLabel.Location = New System.Drawing.Point(443, 238)
        Me.MotivoFallLabel.Name = "MotivoFallLabel"
        Me.MotivoFallLabel.Size = New System.Drawing.Size(10, 13)
        Me.MotivoFallLabel.TabIndex = 11
        Me.MotivoFallLabel.Text = "-"
        Me.MotivoFallLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TipoFunzioneLabel
        '
        Me.TipoFunzioneLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TipoFunzioneLabel.AutoSize = True
        Me.TipoFunzioneLabel.Location = New System.Drawing.Point(443, 166)
        Me.TipoFunzioneLabel.Name = "TipoFunzioneLabel"
        Me.TipoFunzioneLabel.Size = New System.Drawing.Size(10, 13)
        Me.TipoFunzioneLabel.TabIndex = 13
        Me.TipoFunzioneLabel.Text = "-"
        Me.TipoFunzioneLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SolRaggiuntaLabel
        '
        Me.SolRaggiuntaLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.SolRaggiuntaLabel.AutoSize = True
        Me.SolRaggiuntaLabel.Location = New System.Drawing.Point(443, 220)
        Me.SolRaggiuntaLabel.Name = "SolRaggiuntaLabel"
        Me.SolRaggiuntaLabel.Size = New System.Drawing.Size(10, 13)
        Me.SolRaggiuntaLabel.TabIndex = 10
        Me.SolRaggiuntaLabel.Text = "-"
        Me.SolRaggiuntaLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 238)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Stato elaborazione"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 184)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Approssimazione"
        '
        'IterazioniLabel
        '
        Me.IterazioniLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.IterazioniLabel.AutoSize = True
        Me.IterazioniLabel.Location = New System.Drawing.Point(443, 202)
        Me.IterazioniLabel.Name = "IterazioniLabel"
        Me.IterazioniLabel.Size = New System.Drawing.Size(10, 13)
        Me.IterazioniLabel.TabIndex = 15
        Me.IterazioniLabel.Text = "-"
        Me.IterazioniLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ApproxLabel
        '
        Me.ApproxLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ApproxLabel.AutoSize = True
        Me.ApproxLabel.Location = New System.Drawing.Point(443, 184)
        Me.ApproxLabel.Name = "ApproxLabel"
        Me.ApproxLabel.Size = New System.Drawing.Size(10, 13)
        Me.ApproxLabel.TabIndex = 14
        Me.ApproxLabel.Text = "-"
        Me.ApproxLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 220)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Soluzione raggiunta"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 202)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Iterazioni"
        '
        'ProgressBar1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ProgressBar1, 2)
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 340)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(450, 23)
        Me.ProgressBar1.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 295)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Messaggio"
        '
        'MessaggioLabel
        '
        Me.MessaggioLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.MessaggioLabel.AutoSize = True
        Me.MessaggioLabel.Location = New System.Drawing.Point(443, 295)
        Me.MessaggioLabel.Name = "MessaggioLabel"
        Me.MessaggioLabel.Size = New System.Drawing.Size(10, 13)
        Me.MessaggioLabel.TabIndex = 12
        Me.MessaggioLabel.Text = "-"
        Me.MessaggioLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label0
        '
        Me.Label0.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label0.AutoSize = True
        Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label0.Location = New System.Drawing.Point(3, 138)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(44, 16)
        Me.Label0.TabIndex = 7
        Me.Label0.Text = "Stato"
        '
        'StatoPictureBox
        '
        Me.StatoPictureBox.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.StatoPictureBox.Location = New System.Drawing.Point(353, 137)
        Me.StatoPictureBox.Name = "StatoPictureBox"
        Me.StatoPictureBox.Size = New System.Drawing.Size(100, 19)
        Me.StatoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.StatoPictureBox.TabIndex = 17
        Me.StatoPictureBox.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(128, 128)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SettingsButton)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(137, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(316, 128)
        Me.Panel1.TabIndex = 19
        '
        'SettingsButton
        '
        Me.SettingsButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SettingsButton.Image = My.Resources.settings_16
        Me.SettingsButton.Location = New System.Drawing.Point(208, 3)
        Me.SettingsButton.Name = "SettingsButton"
        Me.SettingsButton.Size = New System.Drawing.Size(105, 35)
        Me.SettingsButton.TabIndex = 15
        Me.SettingsButton.Text = "Impostazioni"
        Me.SettingsButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SettingsButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SettingsButton.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Firebrick
        Me.Label8.Location = New System.Drawing.Point(3, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(183, 24)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Stato elaborazione"
        '
        'Avanzamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.HelpProvider1.SetHelpKeyword(Me, "statoelaborazione.htm")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "Avanzamento"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Size = New System.Drawing.Size(456, 395)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.StatoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents TipoFunzioneLabel As Label
    Friend WithEvents ValFunzioneLabel As Label
    Friend WithEvents MotivoFallLabel As Label
    Friend WithEvents SolRaggiuntaLabel As Label
    Friend WithEvents IterazioniLabel As Label
    Friend WithEvents ApproxLabel As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Label7 As Label
    Friend WithEvents MessaggioLabel As Label
    Friend WithEvents Label0 As Label
    Friend WithEvents StatoPictureBox As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents SettingsButton As Button
    Friend WithEvents HelpProvider1 As HelpProvider
End Class
End Namespace
