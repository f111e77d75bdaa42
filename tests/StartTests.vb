''' <summary>
''' Creates the default Form1, then checks start.WMon_Ver reads 1.509.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Form1_Load_berechnet_den_Build_Stempel()
        Dim f = WelbeDor.My.MyProject.Forms.Form1
        Assert.Equal("1.509", WelbeDor.start.WMon_Ver)
    End Sub
End Class
