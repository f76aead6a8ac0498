<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_FontNameChooser
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CB_Fonts = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.B_Annulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CB_Fonts
        '
        Me.CB_Fonts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Fonts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_Fonts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.CB_Fonts.FormattingEnabled = True
        Me.CB_Fonts.Location = New System.Drawing.Point(14, 14)
        Me.CB_Fonts.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CB_Fonts.Name = "CB_Fonts"
        Me.CB_Fonts.Size = New System.Drawing.Size(275, 21)
        Me.CB_Fonts.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Button1.Location = New System.Drawing.Point(202, 45)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 27)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'B_Annulla
        '
        Me.B_Annulla.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Annulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.B_Annulla.Location = New System.Drawing.Point(107, 45)
        Me.B_Annulla.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.B_Annulla.Name = "B_Annulla"
        Me.B_Annulla.Size = New System.Drawing.Size(88, 27)
        Me.B_Annulla.TabIndex = 2
        Me.B_Annulla.Tag = "Annulla operazione"
        Me.B_Annulla.Text = "Annulla"
        Me.B_Annulla.UseVisualStyleBackColor = True
        '
        'Form_FontNameChooser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(303, 84)
        Me.Controls.Add(Me.B_Annulla)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CB_Fonts)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_FontNameChooser"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Scegli un Font:"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CB_Fonts As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents B_Annulla As System.Windows.Forms.Button
End Class
