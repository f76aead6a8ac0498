<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_CoefficienteDeflusso
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents LblStazione As System.Windows.Forms.Label
    Public WithEvents TxtStazione As System.Windows.Forms.TextBox
    Public WithEvents FgStazione As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents FgAree As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents FgRisultati As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents Txtnote As System.Windows.Forms.Label
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents CmdOk As System.Windows.Forms.Button
    Public WithEvents Cmdcancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblStazione = New System.Windows.Forms.Label()
        Me.TxtStazione = New System.Windows.Forms.TextBox()
        Me.FgStazione = New C1.Win.FlexGrid.C1FlexGrid()
        Me.FgAree = New C1.Win.FlexGrid.C1FlexGrid()
        Me.FgRisultati = New C1.Win.FlexGrid.C1FlexGrid()
        Me.Txtnote = New System.Windows.Forms.Label()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.Cmdcancel = New System.Windows.Forms.Button()
        CType(Me.FgStazione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FgAree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FgRisultati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblStazione
        '
        Me.LblStazione.Location = New System.Drawing.Point(12, 12)
        Me.LblStazione.Name = "LblStazione"
        Me.LblStazione.Size = New System.Drawing.Size(140, 20)
        Me.LblStazione.Text = "Stazione pluviometrica"
        '
        'TxtStazione
        '
        Me.TxtStazione.Location = New System.Drawing.Point(160, 9)
        Me.TxtStazione.Name = "TxtStazione"
        Me.TxtStazione.Size = New System.Drawing.Size(282, 20)
        Me.TxtStazione.TabIndex = 0
        '
        'FgStazione
        '
        Me.FgStazione.Location = New System.Drawing.Point(12, 40)
        Me.FgStazione.Name = "FgStazione"
        Me.FgStazione.Rows.Count = 13
        Me.FgStazione.Cols.Count = 6
        Me.FgStazione.Rows.DefaultSize = 21
        Me.FgStazione.Size = New System.Drawing.Size(430, 296)
        Me.FgStazione.TabIndex = 1
        '
        'FgAree
        '
        Me.FgAree.Location = New System.Drawing.Point(455, 40)
        Me.FgAree.Name = "FgAree"
        Me.FgAree.Rows.Count = 14
        Me.FgAree.Cols.Count = 3
        Me.FgAree.Rows.DefaultSize = 21
        Me.FgAree.Size = New System.Drawing.Size(300, 317)
        Me.FgAree.TabIndex = 2
        '
        'FgRisultati
        '
        Me.FgRisultati.AllowEditing = False
        Me.FgRisultati.Location = New System.Drawing.Point(12, 346)
        Me.FgRisultati.Name = "FgRisultati"
        Me.FgRisultati.Rows.Count = 10
        Me.FgRisultati.Cols.Count = 3
        Me.FgRisultati.Rows.DefaultSize = 21
        Me.FgRisultati.Size = New System.Drawing.Size(430, 215)
        Me.FgRisultati.TabIndex = 3
        '
        'Txtnote
        '
        Me.Txtnote.Location = New System.Drawing.Point(455, 368)
        Me.Txtnote.Name = "Txtnote"
        Me.Txtnote.Size = New System.Drawing.Size(300, 140)
        Me.Txtnote.Text = "Metodo di Kennessey: Cd = Cv + Cp + Ca. L'indice di aridità Ia = [P/(T+10) + 12 p/(t+10)] / 2 " &
            "(P, T: afflusso e temperatura media dell'anno; p, t: del mese più arido) sceglie la colonna dei " &
            "coefficienti (Ia < 25, 25-40, > 40); le superfici di ogni classe li pesano."
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(455, 536)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(96, 25)
        Me.Command1.TabIndex = 4
        Me.Command1.Text = "Calcola"
        '
        'CmdOk
        '
        Me.CmdOk.Location = New System.Drawing.Point(557, 536)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.Size = New System.Drawing.Size(96, 25)
        Me.CmdOk.TabIndex = 5
        Me.CmdOk.Text = "Ok"
        '
        'Cmdcancel
        '
        Me.Cmdcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cmdcancel.Location = New System.Drawing.Point(659, 536)
        Me.Cmdcancel.Name = "Cmdcancel"
        Me.Cmdcancel.Size = New System.Drawing.Size(96, 25)
        Me.Cmdcancel.TabIndex = 6
        Me.Cmdcancel.Text = "Annulla"
        '
        'Form_CoefficienteDeflusso
        '
        Me.CancelButton = Me.Cmdcancel
        Me.ClientSize = New System.Drawing.Size(767, 573)
        Me.Controls.Add(Me.LblStazione)
        Me.Controls.Add(Me.TxtStazione)
        Me.Controls.Add(Me.FgStazione)
        Me.Controls.Add(Me.FgAree)
        Me.Controls.Add(Me.FgRisultati)
        Me.Controls.Add(Me.Txtnote)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.Cmdcancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_CoefficienteDeflusso"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Coefficiente di deflusso (Kennessey)"
        CType(Me.FgStazione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FgAree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FgRisultati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
