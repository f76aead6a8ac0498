<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ImportaDati
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_ImportaDati))
        Me.TB_NomeFile = New System.Windows.Forms.TextBox()
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.TxtInfo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.B_Ok = New System.Windows.Forms.Button()
        Me.GB_Dxf = New System.Windows.Forms.GroupBox()
        Me.RB_SoloVertici = New System.Windows.Forms.RadioButton()
        Me.RB_SoloBacino = New System.Windows.Forms.RadioButton()
        Me.RB_BacinoEVertici = New System.Windows.Forms.RadioButton()
        Me.GB_TxtCsv = New System.Windows.Forms.GroupBox()
        Me.P_RegexInfo = New System.Windows.Forms.Panel()
        Me.B_DormetoMaps = New System.Windows.Forms.Button()
        Me.TB_Regex = New System.Windows.Forms.TextBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RB_DormetoMap = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CB_Separatori = New System.Windows.Forms.ComboBox()
        Me.B_Apri = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Picture1.SuspendLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_Dxf.SuspendLayout()
        Me.GB_TxtCsv.SuspendLayout()
        Me.SuspendLayout()
        '
        'TB_NomeFile
        '
        Me.TB_NomeFile.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TB_NomeFile.Location = New System.Drawing.Point(138, 54)
        Me.TB_NomeFile.Name = "TB_NomeFile"
        Me.TB_NomeFile.Size = New System.Drawing.Size(205, 22)
        Me.TB_NomeFile.TabIndex = 0
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.Controls.Add(Me.Image2)
        Me.Picture1.Controls.Add(Me.TxtInfo)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(-17, -5)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(855, 53)
        Me.Picture1.TabIndex = 36
        Me.Picture1.TabStop = True
        '
        'Image2
        '
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Location = New System.Drawing.Point(25, 13)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(32, 32)
        Me.Image2.TabIndex = 39
        Me.Image2.TabStop = False
        '
        'TxtInfo
        '
        Me.TxtInfo.AcceptsReturn = True
        Me.TxtInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtInfo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInfo.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TxtInfo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInfo.Location = New System.Drawing.Point(63, 13)
        Me.TxtInfo.MaxLength = 0
        Me.TxtInfo.Multiline = True
        Me.TxtInfo.Name = "TxtInfo"
        Me.TxtInfo.ReadOnly = True
        Me.TxtInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInfo.Size = New System.Drawing.Size(323, 32)
        Me.TxtInfo.TabIndex = 38
        Me.TxtInfo.Tag = "7804"
        Me.TxtInfo.Text = "Parametri generali del progetto. gli ultimi parametri di calcolo impostati vengon" & _
    "o automaticamente memorizzati e vengono usati come valori di calcolo di ogni sin" & _
    "gola area del progetto.."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label1.Location = New System.Drawing.Point(8, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Tag = "55"
        Me.Label1.Text = "Nome File: "
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 329)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(370, 23)
        Me.ProgressBar1.TabIndex = 39
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Button1.Location = New System.Drawing.Point(278, 358)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 23)
        Me.Button1.TabIndex = 41
        Me.Button1.Tag = "6279"
        Me.Button1.Text = "Annulla"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'B_Ok
        '
        Me.B_Ok.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Ok.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.B_Ok.Location = New System.Drawing.Point(172, 358)
        Me.B_Ok.Name = "B_Ok"
        Me.B_Ok.Size = New System.Drawing.Size(100, 23)
        Me.B_Ok.TabIndex = 42
        Me.B_Ok.Tag = "6280"
        Me.B_Ok.Text = "OK"
        Me.B_Ok.UseVisualStyleBackColor = True
        '
        'GB_Dxf
        '
        Me.GB_Dxf.Controls.Add(Me.RB_SoloVertici)
        Me.GB_Dxf.Controls.Add(Me.RB_SoloBacino)
        Me.GB_Dxf.Controls.Add(Me.RB_BacinoEVertici)
        Me.GB_Dxf.Location = New System.Drawing.Point(8, 82)
        Me.GB_Dxf.Name = "GB_Dxf"
        Me.GB_Dxf.Padding = New System.Windows.Forms.Padding(5)
        Me.GB_Dxf.Size = New System.Drawing.Size(370, 100)
        Me.GB_Dxf.TabIndex = 43
        Me.GB_Dxf.TabStop = False
        Me.GB_Dxf.Text = "Estrazione"
        '
        'RB_SoloVertici
        '
        Me.RB_SoloVertici.AutoSize = True
        Me.RB_SoloVertici.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_SoloVertici.Location = New System.Drawing.Point(8, 69)
        Me.RB_SoloVertici.Name = "RB_SoloVertici"
        Me.RB_SoloVertici.Size = New System.Drawing.Size(136, 18)
        Me.RB_SoloVertici.TabIndex = 2
        Me.RB_SoloVertici.Tag = "8195"
        Me.RB_SoloVertici.Text = "Solo Punti all'interno"
        Me.RB_SoloVertici.UseVisualStyleBackColor = True
        '
        'RB_SoloBacino
        '
        Me.RB_SoloBacino.AutoSize = True
        Me.RB_SoloBacino.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_SoloBacino.Location = New System.Drawing.Point(8, 46)
        Me.RB_SoloBacino.Name = "RB_SoloBacino"
        Me.RB_SoloBacino.Size = New System.Drawing.Size(101, 18)
        Me.RB_SoloBacino.TabIndex = 1
        Me.RB_SoloBacino.Tag = "8196"
        Me.RB_SoloBacino.Text = "Solo Vertici II"
        Me.RB_SoloBacino.UseVisualStyleBackColor = True
        '
        'RB_BacinoEVertici
        '
        Me.RB_BacinoEVertici.AutoSize = True
        Me.RB_BacinoEVertici.Checked = True
        Me.RB_BacinoEVertici.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_BacinoEVertici.Location = New System.Drawing.Point(8, 23)
        Me.RB_BacinoEVertici.Name = "RB_BacinoEVertici"
        Me.RB_BacinoEVertici.Size = New System.Drawing.Size(233, 18)
        Me.RB_BacinoEVertici.TabIndex = 0
        Me.RB_BacinoEVertici.TabStop = True
        Me.RB_BacinoEVertici.Tag = "8198"
        Me.RB_BacinoEVertici.Text = "Vertici Bacino, aste principale e elementi interni"
        Me.RB_BacinoEVertici.UseVisualStyleBackColor = True
        '
        'GB_TxtCsv
        '
        Me.GB_TxtCsv.Controls.Add(Me.P_RegexInfo)
        Me.GB_TxtCsv.Controls.Add(Me.B_DormetoMaps)
        Me.GB_TxtCsv.Controls.Add(Me.TB_Regex)
        Me.GB_TxtCsv.Controls.Add(Me.RadioButton6)
        Me.GB_TxtCsv.Controls.Add(Me.RB_DormetoMap)
        Me.GB_TxtCsv.Controls.Add(Me.Label2)
        Me.GB_TxtCsv.Controls.Add(Me.CB_Separatori)
        Me.GB_TxtCsv.Location = New System.Drawing.Point(11, 188)
        Me.GB_TxtCsv.Name = "GB_TxtCsv"
        Me.GB_TxtCsv.Padding = New System.Windows.Forms.Padding(5)
        Me.GB_TxtCsv.Size = New System.Drawing.Size(367, 135)
        Me.GB_TxtCsv.TabIndex = 44
        Me.GB_TxtCsv.TabStop = False
        Me.GB_TxtCsv.Text = "Formato File"
        '
        'P_RegexInfo
        '
        Me.P_RegexInfo.BackgroundImage = My.Resources.Resources.row_1_col_50
        Me.P_RegexInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.P_RegexInfo.Location = New System.Drawing.Point(331, 98)
        Me.P_RegexInfo.Name = "P_RegexInfo"
        Me.P_RegexInfo.Size = New System.Drawing.Size(30, 22)
        Me.P_RegexInfo.TabIndex = 49
        '
        'B_DormetoMaps
        '
        Me.B_DormetoMaps.FlatAppearance.BorderSize = 0
        Me.B_DormetoMaps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_DormetoMaps.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.B_DormetoMaps.Image = My.Resources.Resources.link
        Me.B_DormetoMaps.Location = New System.Drawing.Point(331, 20)
        Me.B_DormetoMaps.Name = "B_DormetoMaps"
        Me.B_DormetoMaps.Size = New System.Drawing.Size(28, 23)
        Me.B_DormetoMaps.TabIndex = 45
        Me.B_DormetoMaps.UseVisualStyleBackColor = True
        '
        'TB_Regex
        '
        Me.TB_Regex.Location = New System.Drawing.Point(8, 98)
        Me.TB_Regex.Name = "TB_Regex"
        Me.TB_Regex.Size = New System.Drawing.Size(317, 22)
        Me.TB_Regex.TabIndex = 48
        Me.TB_Regex.Text = "(X),(Y),(Z),(DESCRIZIONE),;"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioButton6.Location = New System.Drawing.Point(8, 47)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(152, 18)
        Me.RadioButton6.TabIndex = 47
        Me.RadioButton6.Tag = "6499"
        Me.RadioButton6.Text = "Personalizzato Regex:"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RB_DormetoMap
        '
        Me.RB_DormetoMap.AutoSize = True
        Me.RB_DormetoMap.Checked = True
        Me.RB_DormetoMap.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_DormetoMap.Location = New System.Drawing.Point(8, 23)
        Me.RB_DormetoMap.Name = "RB_DormetoMap"
        Me.RB_DormetoMap.Size = New System.Drawing.Size(149, 18)
        Me.RB_DormetoMap.TabIndex = 3
        Me.RB_DormetoMap.TabStop = True
        Me.RB_DormetoMap.Tag = "10517"
        Me.RB_DormetoMap.Text = "CSV Dormeto Map online"
        Me.RB_DormetoMap.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label2.Location = New System.Drawing.Point(8, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 13)
        Me.Label2.TabIndex = 45
        Me.Label2.Tag = "10520"
        Me.Label2.Text = "Separatore colonne:"
        '
        'CB_Separatori
        '
        Me.CB_Separatori.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Separatori.Enabled = False
        Me.CB_Separatori.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_Separatori.FormattingEnabled = True
        Me.CB_Separatori.Items.AddRange(New Object() {";", ","})
        Me.CB_Separatori.Location = New System.Drawing.Point(238, 71)
        Me.CB_Separatori.Name = "CB_Separatori"
        Me.CB_Separatori.Size = New System.Drawing.Size(121, 21)
        Me.CB_Separatori.TabIndex = 0
        '
        'B_Apri
        '
        Me.B_Apri.FlatAppearance.BorderSize = 0
        Me.B_Apri.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_Apri.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.B_Apri.Image = My.Resources.Resources.row_1_col_3
        Me.B_Apri.Location = New System.Drawing.Point(350, 53)
        Me.B_Apri.Name = "B_Apri"
        Me.B_Apri.Size = New System.Drawing.Size(28, 23)
        Me.B_Apri.TabIndex = 38
        Me.B_Apri.UseVisualStyleBackColor = True
        '
        'Form_ImportaDati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 386)
        Me.Controls.Add(Me.GB_TxtCsv)
        Me.Controls.Add(Me.GB_Dxf)
        Me.Controls.Add(Me.B_Ok)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.B_Apri)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.TB_NomeFile)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_ImportaDati"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "8192"
        Me.Text = "Importa dati"
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_Dxf.ResumeLayout(False)
        Me.GB_Dxf.PerformLayout()
        Me.GB_TxtCsv.ResumeLayout(False)
        Me.GB_TxtCsv.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TB_NomeFile As System.Windows.Forms.TextBox
    Public WithEvents Image2 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents TxtInfo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents B_Apri As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button1 As Button
    Friend WithEvents B_Ok As Button
    Friend WithEvents GB_Dxf As GroupBox
    Friend WithEvents RB_SoloVertici As RadioButton
    Friend WithEvents RB_SoloBacino As RadioButton
    Friend WithEvents RB_BacinoEVertici As RadioButton
    Friend WithEvents GB_TxtCsv As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CB_Separatori As ComboBox
    Friend WithEvents TB_Regex As Windows.Forms.TextBox
    Friend WithEvents RadioButton6 As Windows.Forms.RadioButton
    Friend WithEvents RB_DormetoMap As Windows.Forms.RadioButton
    Friend WithEvents B_DormetoMaps As Windows.Forms.Button
    Friend WithEvents P_RegexInfo As Windows.Forms.Panel
    Friend WithEvents ToolTip1 As Windows.Forms.ToolTip
End Class
