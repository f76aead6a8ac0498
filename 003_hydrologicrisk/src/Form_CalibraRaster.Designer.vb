<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_CalibraRaster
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TB_Path = New System.Windows.Forms.TextBox()
        Me.B_Apri = New System.Windows.Forms.Button()
        Me.TB_x = New System.Windows.Forms.TextBox()
        Me.TB_y = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TB_Misurata = New System.Windows.Forms.TextBox()
        Me.TB_Reale = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.B_Annulla = New System.Windows.Forms.Button()
        Me.B_Ok = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(213, 165)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TB_Path
        '
        Me.TB_Path.BackColor = System.Drawing.Color.White
        Me.TB_Path.Location = New System.Drawing.Point(3, 3)
        Me.TB_Path.Name = "TB_Path"
        Me.TB_Path.ReadOnly = True
        Me.TB_Path.Size = New System.Drawing.Size(165, 22)
        Me.TB_Path.TabIndex = 1
        '
        'B_Apri
        '
        Me.B_Apri.BackColor = System.Drawing.Color.Transparent
        Me.B_Apri.FlatAppearance.BorderSize = 0
        Me.B_Apri.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_Apri.Image = My.Resources.Resources.row_1_col_3
        Me.B_Apri.Location = New System.Drawing.Point(174, 3)
        Me.B_Apri.Name = "B_Apri"
        Me.B_Apri.Size = New System.Drawing.Size(29, 23)
        Me.B_Apri.TabIndex = 2
        Me.B_Apri.UseVisualStyleBackColor = False
        '
        'TB_x
        '
        Me.TB_x.Location = New System.Drawing.Point(21, 31)
        Me.TB_x.Name = "TB_x"
        Me.TB_x.Size = New System.Drawing.Size(52, 22)
        Me.TB_x.TabIndex = 3
        Me.TB_x.Text = "0"
        '
        'TB_y
        '
        Me.TB_y.Location = New System.Drawing.Point(116, 31)
        Me.TB_y.Name = "TB_y"
        Me.TB_y.Size = New System.Drawing.Size(52, 22)
        Me.TB_y.TabIndex = 4
        Me.TB_y.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "X"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(98, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Y"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Tag = "4"
        Me.Label3.Text = "Distanza Reale"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Tag = "5"
        Me.Label4.Text = "Distanza Misurata"
        '
        'TB_Misurata
        '
        Me.TB_Misurata.Location = New System.Drawing.Point(142, 49)
        Me.TB_Misurata.Name = "TB_Misurata"
        Me.TB_Misurata.Size = New System.Drawing.Size(52, 22)
        Me.TB_Misurata.TabIndex = 8
        Me.TB_Misurata.Text = "1"
        '
        'TB_Reale
        '
        Me.TB_Reale.Location = New System.Drawing.Point(142, 21)
        Me.TB_Reale.Name = "TB_Reale"
        Me.TB_Reale.Size = New System.Drawing.Size(52, 22)
        Me.TB_Reale.TabIndex = 7
        Me.TB_Reale.Text = "1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.TB_Reale)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TB_Misurata)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 59)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(207, 84)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "2"
        Me.GroupBox1.Text = "Calibra su una distanza"
        '
        'B_Annulla
        '
        Me.B_Annulla.Location = New System.Drawing.Point(110, 3)
        Me.B_Annulla.Name = "B_Annulla"
        Me.B_Annulla.Size = New System.Drawing.Size(100, 23)
        Me.B_Annulla.TabIndex = 12
        Me.B_Annulla.Tag = "1005"
        Me.B_Annulla.Text = "&ANNULLA"
        Me.B_Annulla.UseVisualStyleBackColor = True
        '
        'B_Ok
        '
        Me.B_Ok.Location = New System.Drawing.Point(4, 3)
        Me.B_Ok.Name = "B_Ok"
        Me.B_Ok.Size = New System.Drawing.Size(100, 23)
        Me.B_Ok.TabIndex = 13
        Me.B_Ok.Tag = "1004"
        Me.B_Ok.Text = "&OK"
        Me.B_Ok.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(219, 361)
        Me.TableLayoutPanel1.TabIndex = 14
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TB_Path)
        Me.Panel1.Controls.Add(Me.B_Apri)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.TB_x)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TB_y)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 174)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(213, 148)
        Me.Panel1.TabIndex = 15
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.B_Annulla)
        Me.FlowLayoutPanel1.Controls.Add(Me.B_Ok)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 328)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(213, 30)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'Form_CalibraRaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(219, 361)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(235, 400)
        Me.Name = "Form_CalibraRaster"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "122"
        Me.Text = "Form_Immagine"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBox1 As PictureBox

    Friend WithEvents TB_Path As TextBox

    Friend WithEvents B_Apri As Button

    Friend WithEvents TB_x As TextBox

    Friend WithEvents TB_y As TextBox

    Friend WithEvents Label1 As Label

    Friend WithEvents Label2 As Label

    Friend WithEvents Label3 As Label

    Friend WithEvents Label4 As Label

    Friend WithEvents TB_Misurata As TextBox

    Friend WithEvents TB_Reale As TextBox

    Friend WithEvents GroupBox1 As GroupBox

    Friend WithEvents B_Annulla As Button

    Friend WithEvents B_Ok As Button

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel

    Friend WithEvents Panel1 As Panel

    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
End Class
