Public Class Signalkurve_auswahl
    Inherits System.Windows.Forms.Form
    ' issue 6
End Class
