Public Class Torque_vorgabe
    Inherits System.Windows.Forms.Form
    ' issue 4
End Class
