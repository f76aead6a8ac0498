Partial Class MDIForm1
	Inherits System.Windows.Forms.Form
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
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents ImageList2 As System.Windows.Forms.ImageList
    Public WithEvents _StatusBar1__Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1__Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1__Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1__Panel4 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1__Panel5 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1__Panel6 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1__Panel7 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents StatusBar1_ As System.Windows.Forms.StatusStrip
    Private TimerDemo As New System.Windows.Forms.Timer()
    Private ToolTipStatus As New System.Windows.Forms.ToolTip()

#End Region
End Class
