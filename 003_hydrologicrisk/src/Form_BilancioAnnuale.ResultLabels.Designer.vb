Partial Class Form_BilancioAnnuale
    Inherits System.Windows.Forms.Form

    Public WithEvents _LblDef_1 As Label
    Public WithEvents _LblDef_12 As Label
    Public WithEvents _LblDef_3 As Label
    Public WithEvents _LblDef_4 As Label
    Public WithEvents _LblD_1 As Label
    Public WithEvents _LblD_2 As Label
    Public WithEvents _LblD_3 As Label
    Public WithEvents _LblD_4 As Label
    Public WithEvents _LblD_5 As Label
    Public WithEvents _LblD_6 As Label
    Public WithEvents _LblD_7 As Label
    Public WithEvents Image2 As PictureBox
    Public WithEvents _LblDef_6 As Label
    Public WithEvents Frame3 As Panel
    Public WithEvents Tx As TXTextControl.TextControl
    Public WithEvents Label3 As Label
    Public WithEvents Label2 As Label
End Class
