Public Class Servooffset
    Inherits System.Windows.Forms.Form
    ' issue 4
End Class
