Public Class grafik
    Inherits System.Windows.Forms.Form
    Public Trace_Quelle As Byte
    Public Trace_Filename As String
    Public SLT_Verzeichnis As String
    Public Tracelen As Integer
    Public databytearray(1000000) As Byte
    Public SLT_OK As Byte
    Public valid As Byte
    Public Sub trace_laden()
        Throw New NotImplementedException("issue 5")
    End Sub
    Public Sub Save_TraceData()
        Throw New NotImplementedException("issue 5")
    End Sub
End Class
