<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_PortataRazionale
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents Fg2 As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents Txtnote As System.Windows.Forms.Label
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents CmdOk As System.Windows.Forms.Button
    Public WithEvents Cmdcancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Fg2 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.Txtnote = New System.Windows.Forms.Label()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.Cmdcancel = New System.Windows.Forms.Button()
        CType(Me.Fg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Fg2
        '
        Me.Fg2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Fg2.Location = New System.Drawing.Point(12, 12)
        Me.Fg2.Name = "Fg2"
        Me.Fg2.Rows.DefaultSize = 21
        Me.Fg2.Size = New System.Drawing.Size(736, 300)
        Me.Fg2.TabIndex = 0
        '
        'Txtnote
        '
        Me.Txtnote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txtnote.Location = New System.Drawing.Point(12, 320)
        Me.Txtnote.Name = "Txtnote"
        Me.Txtnote.Size = New System.Drawing.Size(420, 48)
        Me.Txtnote.Text = "Formula razionale: Q = C h A / (3.6 Tc), con h = a Tc^n dalla legge di pioggia di ogni tempo " &
            "di ritorno (A in km², Tc in ore, h in mm, Q in m³/s). Il coefficiente di deflusso C di ogni sezione si può modificare."
        '
        'Command1
        '
        Me.Command1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command1.Location = New System.Drawing.Point(448, 332)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(96, 25)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "Calcola"
        '
        'CmdOk
        '
        Me.CmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdOk.Location = New System.Drawing.Point(550, 332)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.Size = New System.Drawing.Size(96, 25)
        Me.CmdOk.TabIndex = 2
        Me.CmdOk.Text = "Ok"
        '
        'Cmdcancel
        '
        Me.Cmdcancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmdcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cmdcancel.Location = New System.Drawing.Point(652, 332)
        Me.Cmdcancel.Name = "Cmdcancel"
        Me.Cmdcancel.Size = New System.Drawing.Size(96, 25)
        Me.Cmdcancel.TabIndex = 3
        Me.Cmdcancel.Text = "Annulla"
        '
        'Form_PortataRazionale
        '
        Me.CancelButton = Me.Cmdcancel
        Me.ClientSize = New System.Drawing.Size(760, 376)
        Me.Controls.Add(Me.Fg2)
        Me.Controls.Add(Me.Txtnote)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.Cmdcancel)
        Me.MinimizeBox = False
        Me.Name = "Form_PortataRazionale"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Portata di piena - formula razionale"
        CType(Me.Fg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
End Class
