Public Class Control
    Inherits System.Windows.Forms.Form
    Public S_K_Option As Byte
    Public CheckBox2 As New CheckBox
    Public Sub COM_S(ByVal Modus As Byte)
        Throw New NotImplementedException("issue 4")
    End Sub
    Public Sub Timer1_Prog()
        Throw New NotImplementedException("issue 4")
    End Sub
End Class
