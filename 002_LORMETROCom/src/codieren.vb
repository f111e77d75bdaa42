Public Class codieren
    Inherits System.Windows.Forms.Form
    Public Sub Optionen_richtig_stellen(ByVal SN As UShort, ByVal Projekt As Byte)
        Throw New NotImplementedException("issue 8")
    End Sub
End Class
