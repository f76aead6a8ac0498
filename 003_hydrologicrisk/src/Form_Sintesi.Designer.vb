<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Sintesi
#Region "Vecchio codice generato dalla finestra di progettazione Windows Form"
#Disable Warning BC42105 ' Il valore restituito di funzione non è raggiungibile
#Disable Warning BC42105 ' Valore restituito di funzione non raggiungibile
#Disable Warning BC42105 ' Valore restituito di funzione non raggiungibile
#Disable Warning BC42105 ' Valore restituito di funzione non raggiungibile
#Disable Warning BC42105 ' Valore restituito di funzione non raggiungibile
#Disable Warning BC42105 ' Valore restituito di funzione non raggiungibile
#Disable Warning BC42105 ' Valore restituito di funzione non raggiungibile
    Inherits Form
'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
<System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Cmdok As System.Windows.Forms.Button
    Public WithEvents CmdBlocca As System.Windows.Forms.Button
    Public WithEvents _Text1_0 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_10 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_9 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_5 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_7 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_14 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_15 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_16 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_6 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_12 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_11 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_13 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_3 As System.Windows.Forms.TextBox
    Public WithEvents _Lbl1_1 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents _Lbl1_34 As System.Windows.Forms.Label
    Public WithEvents _Lbl1_32 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents _Lbl1_54 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents _Lbl1_3 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents _Lbl1_5 As System.Windows.Forms.Label
    Public WithEvents _Lbl1_7 As System.Windows.Forms.Label
    Public WithEvents _Lbl1_8 As System.Windows.Forms.Label
    Public WithEvents _Lbl1_9 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents _Text1_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_8 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_4 As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents _Lbl1_10 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents _Lbl1_4 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents _Lbl1_20 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents SSPanel2 As System.Windows.Forms.Label
    Public WithEvents _Lbl1_0 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents _Lbl1_2 As System.Windows.Forms.Label
    Public WithEvents Picture2 As System.Windows.Forms.Panel
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Trv As System.Windows.Forms.TreeView
    Public WithEvents Lblinfo As System.Windows.Forms.Label
    Public WithEvents LblinfoC As System.Windows.Forms.Label
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents Tx As TXTextControl.TextControl
    Public WithEvents ImgChiuso As System.Windows.Forms.PictureBox
    Public WithEvents Imgaperto As System.Windows.Forms.PictureBox
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata usando Progettazione Windows Form.
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Sintesi))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cmdok = New System.Windows.Forms.Button()
        Me.CmdBlocca = New System.Windows.Forms.Button()
        Me.Picture2 = New System.Windows.Forms.Panel()
        Me._Text1_0 = New System.Windows.Forms.TextBox()
        Me._Text1_10 = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me._Text1_9 = New System.Windows.Forms.TextBox()
        Me._Text1_5 = New System.Windows.Forms.TextBox()
        Me._Text1_7 = New System.Windows.Forms.TextBox()
        Me._Text1_1 = New System.Windows.Forms.TextBox()
        Me._Text1_14 = New System.Windows.Forms.TextBox()
        Me._Text1_15 = New System.Windows.Forms.TextBox()
        Me._Text1_16 = New System.Windows.Forms.TextBox()
        Me._Text1_6 = New System.Windows.Forms.TextBox()
        Me._Text1_12 = New System.Windows.Forms.TextBox()
        Me._Text1_11 = New System.Windows.Forms.TextBox()
        Me._Text1_13 = New System.Windows.Forms.TextBox()
        Me._Text1_3 = New System.Windows.Forms.TextBox()
        Me._Lbl1_1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._Lbl1_34 = New System.Windows.Forms.Label()
        Me._Lbl1_32 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._Lbl1_54 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._Lbl1_3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._Lbl1_5 = New System.Windows.Forms.Label()
        Me._Lbl1_7 = New System.Windows.Forms.Label()
        Me._Lbl1_8 = New System.Windows.Forms.Label()
        Me._Lbl1_9 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me._Text1_2 = New System.Windows.Forms.TextBox()
        Me._Text1_8 = New System.Windows.Forms.TextBox()
        Me._Text1_4 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._Lbl1_10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._Lbl1_4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._Lbl1_20 = New System.Windows.Forms.Label()
        Me.SSPanel2 = New System.Windows.Forms.Label()
        Me._Lbl1_0 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._Lbl1_2 = New System.Windows.Forms.Label()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Trv = New System.Windows.Forms.TreeView()
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.Lblinfo = New System.Windows.Forms.Label()
        Me.LblinfoC = New System.Windows.Forms.Label()
        Me.Tx = New TXTextControl.TextControl()
        Me.ImgChiuso = New System.Windows.Forms.PictureBox()
        Me.Imgaperto = New System.Windows.Forms.PictureBox()
        Me.L_Avviso = New System.Windows.Forms.Label()
        Me.Picture2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Picture1.SuspendLayout()
        CType(Me.ImgChiuso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Imgaperto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cmdok
        '
        Me.Cmdok.BackColor = System.Drawing.SystemColors.Control
        Me.Cmdok.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmdok.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Cmdok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmdok.Location = New System.Drawing.Point(532, 571)
        Me.Cmdok.Name = "Cmdok"
        Me.Cmdok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmdok.Size = New System.Drawing.Size(100, 23)
        Me.Cmdok.TabIndex = 51
        Me.Cmdok.Tag = "1"
        Me.Cmdok.Text = "OK"
        Me.Cmdok.UseVisualStyleBackColor = False
        '
        'CmdBlocca
        '
        Me.CmdBlocca.BackColor = System.Drawing.SystemColors.Control
        Me.CmdBlocca.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdBlocca.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CmdBlocca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdBlocca.Location = New System.Drawing.Point(426, 571)
        Me.CmdBlocca.Name = "CmdBlocca"
        Me.CmdBlocca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdBlocca.Size = New System.Drawing.Size(100, 23)
        Me.CmdBlocca.TabIndex = 50
        Me.CmdBlocca.Tag = "409"
        Me.CmdBlocca.Text = "Blocca"
        Me.CmdBlocca.UseVisualStyleBackColor = False
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.Picture2.Controls.Add(Me._Text1_0)
        Me.Picture2.Controls.Add(Me._Text1_10)
        Me.Picture2.Controls.Add(Me.Frame1)
        Me.Picture2.Controls.Add(Me.Frame2)
        Me.Picture2.Controls.Add(Me.SSPanel2)
        Me.Picture2.Controls.Add(Me._Lbl1_0)
        Me.Picture2.Controls.Add(Me.Label7)
        Me.Picture2.Controls.Add(Me._Lbl1_2)
        Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture2.Location = New System.Drawing.Point(232, 76)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.Padding = New System.Windows.Forms.Padding(5)
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(400, 489)
        Me.Picture2.TabIndex = 6
        Me.Picture2.TabStop = True
        '
        '_Text1_0
        '
        Me._Text1_0.AcceptsReturn = True
        Me._Text1_0.BackColor = System.Drawing.SystemColors.Info
        Me._Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_0.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_0.Location = New System.Drawing.Point(111, 20)
        Me._Text1_0.MaxLength = 0
        Me._Text1_0.Name = "_Text1_0"
        Me._Text1_0.ReadOnly = True
        Me._Text1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_0.Size = New System.Drawing.Size(272, 22)
        Me._Text1_0.TabIndex = 46
        Me._Text1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text1_10
        '
        Me._Text1_10.AcceptsReturn = True
        Me._Text1_10.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_10.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_10.Location = New System.Drawing.Point(299, 456)
        Me._Text1_10.MaxLength = 0
        Me._Text1_10.Name = "_Text1_10"
        Me._Text1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_10.Size = New System.Drawing.Size(52, 22)
        Me._Text1_10.TabIndex = 45
        Me._Text1_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._Text1_9)
        Me.Frame1.Controls.Add(Me._Text1_5)
        Me.Frame1.Controls.Add(Me._Text1_7)
        Me.Frame1.Controls.Add(Me._Text1_1)
        Me.Frame1.Controls.Add(Me._Text1_14)
        Me.Frame1.Controls.Add(Me._Text1_15)
        Me.Frame1.Controls.Add(Me._Text1_16)
        Me.Frame1.Controls.Add(Me._Text1_6)
        Me.Frame1.Controls.Add(Me._Text1_12)
        Me.Frame1.Controls.Add(Me._Text1_11)
        Me.Frame1.Controls.Add(Me._Text1_13)
        Me.Frame1.Controls.Add(Me._Text1_3)
        Me.Frame1.Controls.Add(Me._Lbl1_1)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me._Lbl1_34)
        Me.Frame1.Controls.Add(Me._Lbl1_32)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me._Lbl1_54)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me._Lbl1_3)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me._Lbl1_5)
        Me.Frame1.Controls.Add(Me._Lbl1_7)
        Me.Frame1.Controls.Add(Me._Lbl1_8)
        Me.Frame1.Controls.Add(Me._Lbl1_9)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 48)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(383, 282)
        Me.Frame1.TabIndex = 17
        Me.Frame1.TabStop = False
        Me.Frame1.Tag = "817"
        Me.Frame1.Text = "Caratteristiche"
        '
        '_Text1_9
        '
        Me._Text1_9.AcceptsReturn = True
        Me._Text1_9.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_9.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_9.Location = New System.Drawing.Point(292, 163)
        Me._Text1_9.MaxLength = 0
        Me._Text1_9.Name = "_Text1_9"
        Me._Text1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_9.Size = New System.Drawing.Size(52, 22)
        Me._Text1_9.TabIndex = 29
        Me._Text1_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text1_5
        '
        Me._Text1_5.AcceptsReturn = True
        Me._Text1_5.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_5.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_5.Location = New System.Drawing.Point(291, 79)
        Me._Text1_5.MaxLength = 0
        Me._Text1_5.Name = "_Text1_5"
        Me._Text1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_5.Size = New System.Drawing.Size(52, 22)
        Me._Text1_5.TabIndex = 28
        Me._Text1_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text1_7
        '
        Me._Text1_7.AcceptsReturn = True
        Me._Text1_7.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_7.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_7.Location = New System.Drawing.Point(233, 51)
        Me._Text1_7.MaxLength = 0
        Me._Text1_7.Name = "_Text1_7"
        Me._Text1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_7.Size = New System.Drawing.Size(52, 22)
        Me._Text1_7.TabIndex = 27
        Me._Text1_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text1_1
        '
        Me._Text1_1.AcceptsReturn = True
        Me._Text1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_1.Location = New System.Drawing.Point(291, 23)
        Me._Text1_1.MaxLength = 0
        Me._Text1_1.Name = "_Text1_1"
        Me._Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_1.Size = New System.Drawing.Size(52, 22)
        Me._Text1_1.TabIndex = 26
        Me._Text1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text1_14
        '
        Me._Text1_14.AcceptsReturn = True
        Me._Text1_14.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_14.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_14.Location = New System.Drawing.Point(292, 191)
        Me._Text1_14.MaxLength = 0
        Me._Text1_14.Name = "_Text1_14"
        Me._Text1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_14.Size = New System.Drawing.Size(52, 22)
        Me._Text1_14.TabIndex = 25
        Me._Text1_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text1_15
        '
        Me._Text1_15.AcceptsReturn = True
        Me._Text1_15.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_15.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_15.Location = New System.Drawing.Point(291, 219)
        Me._Text1_15.MaxLength = 0
        Me._Text1_15.Name = "_Text1_15"
        Me._Text1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_15.Size = New System.Drawing.Size(52, 22)
        Me._Text1_15.TabIndex = 24
        Me._Text1_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text1_16
        '
        Me._Text1_16.AcceptsReturn = True
        Me._Text1_16.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_16.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_16.Location = New System.Drawing.Point(291, 247)
        Me._Text1_16.MaxLength = 0
        Me._Text1_16.Name = "_Text1_16"
        Me._Text1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_16.Size = New System.Drawing.Size(52, 22)
        Me._Text1_16.TabIndex = 23
        Me._Text1_16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text1_6
        '
        Me._Text1_6.AcceptsReturn = True
        Me._Text1_6.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_6.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_6.Location = New System.Drawing.Point(233, 107)
        Me._Text1_6.MaxLength = 0
        Me._Text1_6.Name = "_Text1_6"
        Me._Text1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_6.Size = New System.Drawing.Size(52, 22)
        Me._Text1_6.TabIndex = 22
        Me._Text1_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text1_12
        '
        Me._Text1_12.AcceptsReturn = True
        Me._Text1_12.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_12.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_12.Location = New System.Drawing.Point(291, 135)
        Me._Text1_12.MaxLength = 0
        Me._Text1_12.Name = "_Text1_12"
        Me._Text1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_12.Size = New System.Drawing.Size(52, 22)
        Me._Text1_12.TabIndex = 21
        Me._Text1_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text1_11
        '
        Me._Text1_11.AcceptsReturn = True
        Me._Text1_11.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_11.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_11.Location = New System.Drawing.Point(175, 107)
        Me._Text1_11.MaxLength = 0
        Me._Text1_11.Name = "_Text1_11"
        Me._Text1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_11.Size = New System.Drawing.Size(52, 22)
        Me._Text1_11.TabIndex = 20
        Me._Text1_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text1_13
        '
        Me._Text1_13.AcceptsReturn = True
        Me._Text1_13.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_13.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_13.Location = New System.Drawing.Point(291, 107)
        Me._Text1_13.MaxLength = 0
        Me._Text1_13.Name = "_Text1_13"
        Me._Text1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_13.Size = New System.Drawing.Size(52, 22)
        Me._Text1_13.TabIndex = 19
        Me._Text1_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text1_3
        '
        Me._Text1_3.AcceptsReturn = True
        Me._Text1_3.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_3.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_3.Location = New System.Drawing.Point(291, 51)
        Me._Text1_3.MaxLength = 0
        Me._Text1_3.Name = "_Text1_3"
        Me._Text1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_3.Size = New System.Drawing.Size(52, 22)
        Me._Text1_3.TabIndex = 18
        Me._Text1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Lbl1_1
        '
        Me._Lbl1_1.AutoSize = True
        Me._Lbl1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Lbl1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_1.Location = New System.Drawing.Point(8, 166)
        Me._Lbl1_1.Name = "_Lbl1_1"
        Me._Lbl1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_1.Size = New System.Drawing.Size(91, 13)
        Me._Lbl1_1.TabIndex = 44
        Me._Lbl1_1.Tag = "841"
        Me._Lbl1_1.Text = "Pendenza media "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(350, 166)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(16, 13)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "%"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(349, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(22, 13)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "km "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(349, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(22, 13)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "km "
        '
        '_Lbl1_34
        '
        Me._Lbl1_34.AutoSize = True
        Me._Lbl1_34.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_34.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Lbl1_34.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_34.Location = New System.Drawing.Point(8, 54)
        Me._Lbl1_34.Name = "_Lbl1_34"
        Me._Lbl1_34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_34.Size = New System.Drawing.Size(146, 13)
        Me._Lbl1_34.TabIndex = 40
        Me._Lbl1_34.Tag = "831"
        Me._Lbl1_34.Text = "Lunghezza asta principale"
        '
        '_Lbl1_32
        '
        Me._Lbl1_32.AutoSize = True
        Me._Lbl1_32.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_32.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Lbl1_32.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_32.Location = New System.Drawing.Point(8, 82)
        Me._Lbl1_32.Name = "_Lbl1_32"
        Me._Lbl1_32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_32.Size = New System.Drawing.Size(56, 13)
        Me._Lbl1_32.TabIndex = 39
        Me._Lbl1_32.Tag = "835"
        Me._Lbl1_32.Text = "Perimetro "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(349, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "kmq "
        '
        '_Lbl1_54
        '
        Me._Lbl1_54.AutoSize = True
        Me._Lbl1_54.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_54.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Lbl1_54.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_54.Location = New System.Drawing.Point(8, 26)
        Me._Lbl1_54.Name = "_Lbl1_54"
        Me._Lbl1_54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_54.Size = New System.Drawing.Size(58, 13)
        Me._Lbl1_54.TabIndex = 37
        Me._Lbl1_54.Tag = "815"
        Me._Lbl1_54.Text = "Area bacino "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(349, 110)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(16, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "m "
        '
        '_Lbl1_3
        '
        Me._Lbl1_3.AutoSize = True
        Me._Lbl1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_3.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Lbl1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_3.Location = New System.Drawing.Point(8, 110)
        Me._Lbl1_3.Name = "_Lbl1_3"
        Me._Lbl1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_3.Size = New System.Drawing.Size(149, 13)
        Me._Lbl1_3.TabIndex = 35
        Me._Lbl1_3.Tag = "872"
        Me._Lbl1_3.Text = "Altitudine media fiume "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(349, 138)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(16, 13)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "m "
        '
        '_Lbl1_5
        '
        Me._Lbl1_5.AutoSize = True
        Me._Lbl1_5.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_5.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Lbl1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_5.Location = New System.Drawing.Point(8, 138)
        Me._Lbl1_5.Name = "_Lbl1_5"
        Me._Lbl1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_5.Size = New System.Drawing.Size(107, 13)
        Me._Lbl1_5.TabIndex = 33
        Me._Lbl1_5.Tag = "843"
        Me._Lbl1_5.Text = "Altitudine media bacino "
        '
        '_Lbl1_7
        '
        Me._Lbl1_7.AutoSize = True
        Me._Lbl1_7.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_7.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Lbl1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_7.Location = New System.Drawing.Point(8, 194)
        Me._Lbl1_7.Name = "_Lbl1_7"
        Me._Lbl1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_7.Size = New System.Drawing.Size(90, 13)
        Me._Lbl1_7.TabIndex = 32
        Me._Lbl1_7.Tag = "848"
        Me._Lbl1_7.Text = "Fattore di forma "
        '
        '_Lbl1_8
        '
        Me._Lbl1_8.AutoSize = True
        Me._Lbl1_8.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_8.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Lbl1_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_8.Location = New System.Drawing.Point(8, 222)
        Me._Lbl1_8.Name = "_Lbl1_8"
        Me._Lbl1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_8.Size = New System.Drawing.Size(116, 13)
        Me._Lbl1_8.TabIndex = 31
        Me._Lbl1_8.Tag = "850"
        Me._Lbl1_8.Text = "Densita' di drenaggio "
        '
        '_Lbl1_9
        '
        Me._Lbl1_9.AutoSize = True
        Me._Lbl1_9.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_9.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Lbl1_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_9.Location = New System.Drawing.Point(8, 250)
        Me._Lbl1_9.Name = "_Lbl1_9"
        Me._Lbl1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_9.Size = New System.Drawing.Size(89, 13)
        Me._Lbl1_9.TabIndex = 30
        Me._Lbl1_9.Tag = "875"
        Me._Lbl1_9.Text = "Massimo ordine "
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me._Text1_2)
        Me.Frame2.Controls.Add(Me._Text1_8)
        Me.Frame2.Controls.Add(Me._Text1_4)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me._Lbl1_10)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me._Lbl1_4)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me._Lbl1_20)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 336)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(383, 114)
        Me.Frame2.TabIndex = 7
        Me.Frame2.TabStop = False
        Me.Frame2.Tag = "400"
        Me.Frame2.Text = "Calcolati"
        '
        '_Text1_2
        '
        Me._Text1_2.AcceptsReturn = True
        Me._Text1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_2.Location = New System.Drawing.Point(291, 23)
        Me._Text1_2.MaxLength = 0
        Me._Text1_2.Name = "_Text1_2"
        Me._Text1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_2.Size = New System.Drawing.Size(52, 22)
        Me._Text1_2.TabIndex = 10
        Me._Text1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text1_8
        '
        Me._Text1_8.AcceptsReturn = True
        Me._Text1_8.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_8.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_8.Location = New System.Drawing.Point(291, 51)
        Me._Text1_8.MaxLength = 0
        Me._Text1_8.Name = "_Text1_8"
        Me._Text1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_8.Size = New System.Drawing.Size(52, 22)
        Me._Text1_8.TabIndex = 9
        Me._Text1_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Text1_4
        '
        Me._Text1_4.AcceptsReturn = True
        Me._Text1_4.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_4.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Text1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_4.Location = New System.Drawing.Point(292, 79)
        Me._Text1_4.MaxLength = 0
        Me._Text1_4.Name = "_Text1_4"
        Me._Text1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_4.Size = New System.Drawing.Size(52, 22)
        Me._Text1_4.TabIndex = 8
        Me._Text1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(349, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "km "
        '
        '_Lbl1_10
        '
        Me._Lbl1_10.AutoSize = True
        Me._Lbl1_10.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_10.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Lbl1_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_10.Location = New System.Drawing.Point(8, 26)
        Me._Lbl1_10.Name = "_Lbl1_10"
        Me._Lbl1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_10.Size = New System.Drawing.Size(140, 13)
        Me._Lbl1_10.TabIndex = 15
        Me._Lbl1_10.Tag = "819"
        Me._Lbl1_10.Text = "Lughezza asta principale "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(349, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(16, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "m "
        '
        '_Lbl1_4
        '
        Me._Lbl1_4.AutoSize = True
        Me._Lbl1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_4.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Lbl1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_4.Location = New System.Drawing.Point(8, 54)
        Me._Lbl1_4.Name = "_Lbl1_4"
        Me._Lbl1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_4.Size = New System.Drawing.Size(156, 13)
        Me._Lbl1_4.TabIndex = 13
        Me._Lbl1_4.Tag = "820"
        Me._Lbl1_4.Text = "Pendenza media fiume "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(350, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(16, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "%"
        '
        '_Lbl1_20
        '
        Me._Lbl1_20.AutoSize = True
        Me._Lbl1_20.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_20.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Lbl1_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_20.Location = New System.Drawing.Point(8, 82)
        Me._Lbl1_20.Name = "_Lbl1_20"
        Me._Lbl1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_20.Size = New System.Drawing.Size(169, 13)
        Me._Lbl1_20.TabIndex = 11
        Me._Lbl1_20.Tag = "851"
        Me._Lbl1_20.Text = "Pendenza media afflluente pp. "
        '
        'SSPanel2
        '
        Me.SSPanel2.BackColor = System.Drawing.Color.Silver
        Me.SSPanel2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.SSPanel2.ForeColor = System.Drawing.SystemColors.MenuText
        Me.SSPanel2.Location = New System.Drawing.Point(0, 0)
        Me.SSPanel2.Name = "SSPanel2"
        Me.SSPanel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SSPanel2.Size = New System.Drawing.Size(400, 17)
        Me.SSPanel2.TabIndex = 52
        Me.SSPanel2.Tag = "401"
        Me.SSPanel2.Text = "Dati generali e geomorfologici"
        '
        '_Lbl1_0
        '
        Me._Lbl1_0.AutoSize = True
        Me._Lbl1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_0.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Lbl1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_0.Location = New System.Drawing.Point(8, 23)
        Me._Lbl1_0.Name = "_Lbl1_0"
        Me._Lbl1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_0.Size = New System.Drawing.Size(75, 13)
        Me._Lbl1_0.TabIndex = 49
        Me._Lbl1_0.Tag = "304"
        Me._Lbl1_0.Text = "Nome del Bacino"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(357, 459)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(24, 13)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "mmc"
        '
        '_Lbl1_2
        '
        Me._Lbl1_2.AutoSize = True
        Me._Lbl1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Lbl1_2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Lbl1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lbl1_2.Location = New System.Drawing.Point(8, 459)
        Me._Lbl1_2.Name = "_Lbl1_2"
        Me._Lbl1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl1_2.Size = New System.Drawing.Size(125, 13)
        Me._Lbl1_2.TabIndex = 47
        Me._Lbl1_2.Tag = "855"
        Me._Lbl1_2.Text = "Tempo di corrivazo Tc "
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(320, 571)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(100, 23)
        Me.Command1.TabIndex = 5
        Me.Command1.Tag = "717"
        Me.Command1.Text = "Stampa"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Trv
        '
        Me.Trv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Trv.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Trv.HideSelection = False
        Me.Trv.Indent = 24
        Me.Trv.Location = New System.Drawing.Point(8, 76)
        Me.Trv.Name = "Trv"
        Me.Trv.Size = New System.Drawing.Size(218, 409)
        Me.Trv.TabIndex = 3
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.Controls.Add(Me.Lblinfo)
        Me.Picture1.Controls.Add(Me.LblinfoC)
        Me.Picture1.Font = New System.Drawing.Font("MS Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(669, 70)
        Me.Picture1.TabIndex = 0
        Me.Picture1.TabStop = True
        '
        'Lblinfo
        '
        Me.Lblinfo.BackColor = System.Drawing.SystemColors.Window
        Me.Lblinfo.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Lblinfo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lblinfo.Location = New System.Drawing.Point(15, 25)
        Me.Lblinfo.Name = "Lblinfo"
        Me.Lblinfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lblinfo.Size = New System.Drawing.Size(600, 36)
        Me.Lblinfo.TabIndex = 2
        Me.Lblinfo.Tag = "667"
        Me.Lblinfo.Text = "ATTENZIONE: In questa maschera si posso no apportare modifiche ai dati calcolati " &
    "dal programma. Verranno apportate variazioni ai dati nella maschera *CALCOLO*."
        '
        'LblinfoC
        '
        Me.LblinfoC.AutoSize = True
        Me.LblinfoC.BackColor = System.Drawing.Color.Transparent
        Me.LblinfoC.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.LblinfoC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblinfoC.Location = New System.Drawing.Point(15, 5)
        Me.LblinfoC.Name = "LblinfoC"
        Me.LblinfoC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblinfoC.Size = New System.Drawing.Size(133, 13)
        Me.LblinfoC.TabIndex = 1
        Me.LblinfoC.Tag = "1094"
        Me.LblinfoC.Text = "Sintesi geomorfologica Bacino "
        '
        'Tx
        '
        Me.Tx.Font = New System.Drawing.Font("MS Sans Serif", 10.0!)
        Me.Tx.FormattingPrinter = "True"
        Me.Tx.Location = New System.Drawing.Point(30, 650)
        Me.Tx.Name = "Tx"
        Me.Tx.PageMargins.Bottom = 79.03
        Me.Tx.PageMargins.Left = 79.03
        Me.Tx.PageMargins.Right = 79.03
        Me.Tx.PageMargins.Top = 79.03
        Me.Tx.Size = New System.Drawing.Size(770, 348)
        Me.Tx.TabIndex = 4
        Me.Tx.UserNames = Nothing
        '
        'ImgChiuso
        '
        Me.ImgChiuso.Image = CType(resources.GetObject("ImgChiuso.Image"), System.Drawing.Image)
        Me.ImgChiuso.Location = New System.Drawing.Point(715, 596)
        Me.ImgChiuso.Name = "ImgChiuso"
        Me.ImgChiuso.Size = New System.Drawing.Size(11, 14)
        Me.ImgChiuso.TabIndex = 52
        Me.ImgChiuso.TabStop = False
        '
        'Imgaperto
        '
        Me.Imgaperto.Image = CType(resources.GetObject("Imgaperto.Image"), System.Drawing.Image)
        Me.Imgaperto.Location = New System.Drawing.Point(685, 595)
        Me.Imgaperto.Name = "Imgaperto"
        Me.Imgaperto.Size = New System.Drawing.Size(14, 15)
        Me.Imgaperto.TabIndex = 53
        Me.Imgaperto.TabStop = False
        '
        'L_Avviso
        '
        Me.L_Avviso.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.L_Avviso.Location = New System.Drawing.Point(10, 505)
        Me.L_Avviso.Name = "L_Avviso"
        Me.L_Avviso.Size = New System.Drawing.Size(216, 89)
        Me.L_Avviso.TabIndex = 54
        Me.L_Avviso.Tag = "1406"
        Me.L_Avviso.Text = "Label1"
        '
        'Form_Sintesi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(641, 601)
        Me.Controls.Add(Me.L_Avviso)
        Me.Controls.Add(Me.Cmdok)
        Me.Controls.Add(Me.CmdBlocca)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Trv)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Tx)
        Me.Controls.Add(Me.ImgChiuso)
        Me.Controls.Add(Me.Imgaperto)
        Me.Font = New System.Drawing.Font("MS Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Sintesi"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "1036"
        Me.Text = "Sintesi geomorfologica"
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.ImgChiuso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Imgaperto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents L_Avviso As System.Windows.Forms.Label
#Enable Warning BC42105 ' Il valore restituito di funzione non è raggiungibile
#Enable Warning BC42105 ' Valore restituito di funzione non raggiungibile
#Enable Warning BC42105 ' Valore restituito di funzione non raggiungibile
#Enable Warning BC42105 ' Valore restituito di funzione non raggiungibile
#Enable Warning BC42105 ' Valore restituito di funzione non raggiungibile
#Enable Warning BC42105 ' Valore restituito di funzione non raggiungibile
#Enable Warning BC42105 ' Valore restituito di funzione non raggiungibile
#End Region
End Class
