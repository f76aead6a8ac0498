Partial Friend Class Form_SezioniChiusura
    Inherits System.Windows.Forms.Form
#Region "Codice generato da Progettazione Windows Form "
    
    Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Label24 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents FgVer As C1.Win.FlexGrid.C1FlexGrid
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents Command11 As System.Windows.Forms.Button
	Public WithEvents Command10 As System.Windows.Forms.Button
	Public WithEvents Command9 As System.Windows.Forms.Button
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents SSPanel5 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents _Frame1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents Frame1 As System.Windows.Forms.TabControl
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents _StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents _StatusBar1_Panel2 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents _StatusBar1_Panel3 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents _StatusBar1_Panel4 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
	Public WithEvents Fg2_Strickler As C1.Win.FlexGrid.C1FlexGrid
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents _SSTabScabrezza_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents SSTabScabrezza As System.Windows.Forms.TabControl
    Public WithEvents MSChart1 As System.Windows.Forms.DataVisualization.Charting.Chart
	Public WithEvents Canvas As Geostru.xDirectCad.Canvas
	Public WithEvents _Imgcursor_13 As System.Windows.Forms.PictureBox
#End Region
End Class
