''' <summary>
''' Runoff coefficient of the basin (ribbon command 5210). Placeholder until its form is written.
''' </summary>
Friend Class Form_CoefficienteDeflusso
    Inherits System.Windows.Forms.Form
End Class
