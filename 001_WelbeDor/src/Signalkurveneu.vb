Public Class Signalkurveneu
    Inherits System.Windows.Forms.Form
    Public Gaskurven_aktualisieren As Byte
    Public RPMlim_kurve_aktualisieren As Byte
    Public Sub Neuekurve()
        Throw New NotImplementedException("issue 6")
    End Sub
End Class
