Public Class StartTests
    <Fact>
    Public Sub Version_ist_gesetzt()
        Assert.Equal("1.509", WelbeDor.start.WMon_Ver)
    End Sub
End Class
