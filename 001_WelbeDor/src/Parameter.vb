Public Class Parameter
    Inherits System.Windows.Forms.Form
    Public RD_Data(255) As Byte
End Class
