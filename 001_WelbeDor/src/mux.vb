Public Class mux
    Inherits System.Windows.Forms.Form
    Public MUX_available As Byte
    Public MUX_freigabe As Byte
    Public TraceSpeicher_MUX As Byte
    Public Sub MUX_freigeben()
        Throw New NotImplementedException("issue 4")
    End Sub
    Public Sub Timer1_prog()
        Throw New NotImplementedException("issue 4")
    End Sub
End Class
