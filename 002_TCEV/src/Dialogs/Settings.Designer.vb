Namespace Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Runtime.InteropServices.ComVisible(False)> _
Partial Class Settings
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.DefaultButton = New System.Windows.Forms.Button()
        Me.ApprossimazioneTextBox = New System.Windows.Forms.TextBox()
        Me.ApprossimazioneTrackBar = New System.Windows.Forms.TrackBar()
        Me.IterazioniNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.IterazioniTrackBar = New System.Windows.Forms.TrackBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ApprossimazioneTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IterazioniNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IterazioniTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DefaultButton, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(66, 195)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(187, 57)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(96, 31)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(88, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Annulla"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(96, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(88, 22)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'DefaultButton
        '
        Me.DefaultButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DefaultButton.Location = New System.Drawing.Point(3, 3)
        Me.DefaultButton.Name = "DefaultButton"
        Me.TableLayoutPanel1.SetRowSpan(Me.DefaultButton, 2)
        Me.DefaultButton.Size = New System.Drawing.Size(87, 51)
        Me.DefaultButton.TabIndex = 5
        Me.DefaultButton.Text = "Ripristina valori predefiniti"
        Me.DefaultButton.UseVisualStyleBackColor = True
        '
        'ApprossimazioneTextBox
        '
        Me.ApprossimazioneTextBox.Location = New System.Drawing.Point(14, 33)
        Me.ApprossimazioneTextBox.Name = "ApprossimazioneTextBox"
        Me.ApprossimazioneTextBox.Size = New System.Drawing.Size(100, 20)
        Me.ApprossimazioneTextBox.TabIndex = 2
        Me.ApprossimazioneTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ApprossimazioneTrackBar
        '
        Me.ApprossimazioneTrackBar.LargeChange = 2
        Me.ApprossimazioneTrackBar.Location = New System.Drawing.Point(120, 22)
        Me.ApprossimazioneTrackBar.Minimum = 2
        Me.ApprossimazioneTrackBar.Name = "ApprossimazioneTrackBar"
        Me.ApprossimazioneTrackBar.Size = New System.Drawing.Size(122, 45)
        Me.ApprossimazioneTrackBar.TabIndex = 3
        Me.ApprossimazioneTrackBar.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.ApprossimazioneTrackBar.Value = 2
        '
        'IterazioniNumericUpDown
        '
        Me.IterazioniNumericUpDown.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.IterazioniNumericUpDown.Location = New System.Drawing.Point(14, 35)
        Me.IterazioniNumericUpDown.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.IterazioniNumericUpDown.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.IterazioniNumericUpDown.Name = "IterazioniNumericUpDown"
        Me.IterazioniNumericUpDown.Size = New System.Drawing.Size(100, 20)
        Me.IterazioniNumericUpDown.TabIndex = 4
        Me.IterazioniNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.IterazioniNumericUpDown.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'IterazioniTrackBar
        '
        Me.IterazioniTrackBar.LargeChange = 10000
        Me.IterazioniTrackBar.Location = New System.Drawing.Point(120, 23)
        Me.IterazioniTrackBar.Maximum = 100000
        Me.IterazioniTrackBar.Minimum = 1000
        Me.IterazioniTrackBar.Name = "IterazioniTrackBar"
        Me.IterazioniTrackBar.Size = New System.Drawing.Size(122, 45)
        Me.IterazioniTrackBar.SmallChange = 5000
        Me.IterazioniTrackBar.TabIndex = 3
        Me.IterazioniTrackBar.TickFrequency = 10000
        Me.IterazioniTrackBar.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.IterazioniTrackBar.Value = 1000
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ApprossimazioneTextBox)
        Me.GroupBox1.Controls.Add(Me.ApprossimazioneTrackBar)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(249, 84)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Approssimazione massima consentita"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.IterazioniNumericUpDown)
        Me.GroupBox2.Controls.Add(Me.IterazioniTrackBar)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 105)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(249, 84)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Numero massimo iterazioni"
        '
        'Settings
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(263, 258)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpProvider1.SetHelpKeyword(Me, "statoelaborazione.htm")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Settings"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Impostazioni calcoli iterativi"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.ApprossimazioneTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IterazioniNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IterazioniTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents ApprossimazioneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ApprossimazioneTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents IterazioniNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents IterazioniTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents DefaultButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents HelpProvider1 As HelpProvider
End Class
End Namespace
