' Partial Windows Forms class holding the designer half of this form: the constructor runs the
' base form setup and then InitializeComponent, Dispose frees the components container before the
' base form, and the fields declare the form's buttons, text boxes, labels, option buttons, panels
' and combo box, plus a number format constant and a Skip flag.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Form_BilancioAnnuale
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True only when called through Dispose rather than the finalizer, so managed
		' objects are released only then.
		If Disposing Then
			' The container can be Nothing when no container-held component was created, hence the
			' check.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Runs for either value of Disposing, so the base form always releases its own resources.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Txtinfo As System.Windows.Forms.TextBox
	Public WithEvents ImgInfo As System.Windows.Forms.PictureBox
	Public WithEvents Picture2 As System.Windows.Forms.Panel
	Public WithEvents _Commandg_0 As System.Windows.Forms.Button
	Public WithEvents _Commandg_1 As System.Windows.Forms.Button
	Public WithEvents TexBTE As System.Windows.Forms.TextBox
	Public WithEvents TexBT As System.Windows.Forms.TextBox
	Public WithEvents _Option1_0 As System.Windows.Forms.RadioButton
	Public WithEvents _Option1_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Text1_1 As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _LblEtr_0 As System.Windows.Forms.Label
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents _Text1_6 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_4 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_0 As System.Windows.Forms.TextBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Friend WithEvents L_1 As System.Windows.Forms.Label
	Friend WithEvents L_2 As System.Windows.Forms.Label
	Friend WithEvents L_3 As System.Windows.Forms.Label
#End Region
	''' <summary>
	''' Scientific format with two decimals and a signed two-digit exponent: Format(1234.5, FE)
	''' gives "1.23E+03".
	''' </summary>
	Const FE As String = "0.00E+00"
	Dim Skip As Boolean
	
End Class
