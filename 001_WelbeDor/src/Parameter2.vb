Public Class Parameter2
    Inherits System.Windows.Forms.Form
    ' issue 8
End Class
