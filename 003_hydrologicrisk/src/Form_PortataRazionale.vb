''' <summary>
''' Rational-formula peak flows (ribbon command 5270). Placeholder until its form is written.
''' </summary>
Friend Class Form_PortataRazionale
    Inherits System.Windows.Forms.Form
End Class
