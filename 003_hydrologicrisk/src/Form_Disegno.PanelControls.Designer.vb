Partial Class Form_Disegno
    Inherits System.Windows.Forms.Form


    Public WithEvents FgColor As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents ChkSpline As System.Windows.Forms.CheckBox
    Public WithEvents ChkVistaEsondazione As System.Windows.Forms.CheckBox
    Public WithEvents ChkAreaPiena As System.Windows.Forms.CheckBox
    Public WithEvents CmbTempoRitorno As System.Windows.Forms.ComboBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents _Pinfo_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents Pinfo As System.Windows.Forms.TabControl
    Public WithEvents TabControl1 As TabControl
    Public WithEvents VS As System.Windows.Forms.VScrollBar
    Public WithEvents HS As System.Windows.Forms.HScrollBar
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents P As Geostru.xDirectCad.Canvas
    Public WithEvents ImageList2 As System.Windows.Forms.ImageList
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents ImgList As System.Windows.Forms.ImageList
End Class
