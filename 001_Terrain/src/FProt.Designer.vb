<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FProt
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Image2 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents Image3 As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FProt))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Picture1 = New System.Windows.Forms.Panel
        Me.Timer1 = New System.Windows.Forms.Timer(components)
        Me.Command1 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Image2 = New System.Windows.Forms.PictureBox
        Me.Image3 = New System.Windows.Forms.PictureBox
        Me.Picture1.SuspendLayout()
        Me.SuspendLayout()
        Me.ToolTip1.Active = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Text = "GTerrain"
        Me.ClientSize = New System.Drawing.Size(406, 337)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.ControlBox = False
        Me.Icon = CType(resources.GetObject("FProt.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "FProt"
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Size = New System.Drawing.Size(273, 341)
        Me.Picture1.Location = New System.Drawing.Point(140, 0)
        Me.Picture1.TabIndex = 0
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.None
        Me.Picture1.CausesValidation = True
        Me.Picture1.Enabled = True
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.TabStop = True
        Me.Picture1.Visible = True
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1.Name = "Picture1"
        Me.Timer1.Interval = 1000
        Me.Timer1.Enabled = True
        Me.Command1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Command1.Text = "End"
        Me.Command1.Enabled = False
        Me.Command1.Size = New System.Drawing.Size(73, 25)
        Me.Command1.Location = New System.Drawing.Point(180, 300)
        Me.Command1.TabIndex = 2
        Me.Command1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.CausesValidation = True
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.TabStop = True
        Me.Command1.Name = "Command1"
        Me.Label4.Text = "DormeTo Software"
        Me.Label4.Size = New System.Drawing.Size(157, 17)
        Me.Label4.Location = New System.Drawing.Point(8, 316)
        Me.Label4.TabIndex = 5
        Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Enabled = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.UseMnemonic = True
        Me.Label4.Visible = True
        Me.Label4.AutoSize = False
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label4.Name = "Label4"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.Text = "Advanced Foundation Graphic Systems"
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Size = New System.Drawing.Size(217, 17)
        Me.Label3.Location = New System.Drawing.Point(24, 100)
        Me.Label3.TabIndex = 4
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Enabled = True
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.UseMnemonic = True
        Me.Label3.Visible = True
        Me.Label3.AutoSize = False
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label3.Name = "Label3"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label2.Text = "Terrain"
        Me.Label2.Font = New System.Drawing.Font("Rockwell Extra Bold", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Size = New System.Drawing.Size(237, 81)
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Enabled = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.UseMnemonic = True
        Me.Label2.Visible = True
        Me.Label2.AutoSize = False
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label2.Name = "Label2"
        Me.Label1.Text = "v. 2024.1"
        Me.Label1.Size = New System.Drawing.Size(245, 81)
        Me.Label1.Location = New System.Drawing.Point(16, 188)
        Me.Label1.TabIndex = 1
        Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Enabled = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.UseMnemonic = True
        Me.Label1.Visible = True
        Me.Label1.AutoSize = False
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label1.Name = "Label1"
        Me.Image2.Size = New System.Drawing.Size(118, 25)
        Me.Image2.Location = New System.Drawing.Point(8, 288)
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Enabled = True
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.Image2.Visible = True
        Me.Image2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Image2.Name = "Image2"
        Me.Image3.Size = New System.Drawing.Size(141, 343)
        Me.Image3.Location = New System.Drawing.Point(0, 0)
        Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
        Me.Image3.Enabled = True
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.Image3.Visible = True
        Me.Image3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Image3.Name = "Image3"
        Me.Controls.Add(Picture1)
        Me.Controls.Add(Image3)
        Me.Picture1.Controls.Add(Command1)
        Me.Picture1.Controls.Add(Label4)
        Me.Picture1.Controls.Add(Label3)
        Me.Picture1.Controls.Add(Label2)
        Me.Picture1.Controls.Add(Label1)
        Me.Picture1.Controls.Add(Image2)
        Me.Picture1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
