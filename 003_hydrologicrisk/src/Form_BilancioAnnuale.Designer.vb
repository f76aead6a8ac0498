Partial Class Form_BilancioAnnuale
#Region "Codice generato da Progettazione Windows Form "

    Inherits System.Windows.Forms.Form

    Public WithEvents SSPanel2 As System.Windows.Forms.Panel
    Public WithEvents _LblD_15 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents _LblD_13 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents _LblD_12 As System.Windows.Forms.Label
    Public WithEvents _LblD_9 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.Panel
	Public WithEvents _Texta_2 As System.Windows.Forms.TextBox
	Public WithEvents _Texta_0 As System.Windows.Forms.TextBox
	Public WithEvents _Texta_1 As System.Windows.Forms.TextBox
	Public WithEvents _Texta_3 As System.Windows.Forms.TextBox
	Public WithEvents _Texta_4 As System.Windows.Forms.TextBox
	Public WithEvents _TextaE_0 As System.Windows.Forms.TextBox
	Public WithEvents _TextaE_1 As System.Windows.Forms.TextBox
	Public WithEvents _TextaE_2 As System.Windows.Forms.TextBox
	Public WithEvents _TextaE_3 As System.Windows.Forms.TextBox
	Public WithEvents _TextaE_4 As System.Windows.Forms.TextBox
	Public WithEvents _TextaE_5 As System.Windows.Forms.TextBox
	Public WithEvents _Texta_5 As System.Windows.Forms.TextBox
	Public WithEvents SSPanel1 As System.Windows.Forms.Panel
	Public WithEvents _LblAfl_1 As System.Windows.Forms.Label
	Public WithEvents _LblAfl_10 As System.Windows.Forms.Label
	Public WithEvents _LblAfl_3 As System.Windows.Forms.Label
	Public WithEvents _LblAfl_4 As System.Windows.Forms.Label
	Public WithEvents _LblAfl_5 As System.Windows.Forms.Label
	Public WithEvents _LblAfl_6 As System.Windows.Forms.Label
	Public WithEvents _Lbla_0 As System.Windows.Forms.Label
	Public WithEvents _Lbla_1 As System.Windows.Forms.Label
	Public WithEvents _Lbla_2 As System.Windows.Forms.Label
	Public WithEvents _Lbla_3 As System.Windows.Forms.Label
	Public WithEvents _Lbla_4 As System.Windows.Forms.Label
	Public WithEvents _Lbla_5 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.Panel
	Public WithEvents _TextD_0 As System.Windows.Forms.TextBox
	Public WithEvents _TextDE_0 As System.Windows.Forms.TextBox
	Public WithEvents _TextDE_5 As System.Windows.Forms.TextBox
	Public WithEvents _TextDE_4 As System.Windows.Forms.TextBox
	Public WithEvents _TextDE_3 As System.Windows.Forms.TextBox
	Public WithEvents _TextDE_2 As System.Windows.Forms.TextBox
	Public WithEvents _TextDE_1 As System.Windows.Forms.TextBox
	Public WithEvents _TextD_5 As System.Windows.Forms.TextBox
	Public WithEvents _TextD_4 As System.Windows.Forms.TextBox
	Public WithEvents _TextD_2 As System.Windows.Forms.TextBox
	Public WithEvents _TextD_1 As System.Windows.Forms.TextBox
	Public WithEvents _TextD_3 As System.Windows.Forms.TextBox
	Public WithEvents _TextDE_6 As System.Windows.Forms.TextBox
	Public WithEvents _TextD_6 As System.Windows.Forms.TextBox
	Public WithEvents _TextD_7 As System.Windows.Forms.TextBox
	Public WithEvents _TextDE_7 As System.Windows.Forms.TextBox
	Public WithEvents SSPanel3 As System.Windows.Forms.Panel
	Public WithEvents _LblD_0 As System.Windows.Forms.Label
	Public WithEvents _LblDef_0 As System.Windows.Forms.Label
	Public WithEvents _LblDef_21 As System.Windows.Forms.Label
	Public WithEvents _LblDef_2 As System.Windows.Forms.Label
#End Region
End Class
