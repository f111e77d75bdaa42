Imports LORMETROCom

Public Class LORMETRO_DLLTests
    ' Öffnet den Regler wie start.vb (USB_Busy_auf_Null, OpenUSB) im gewählten Szenario.
    Private Shared Function Öffnen(Optional ByVal Szenario As String = "standard") As LORMETRO_DLL
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", Szenario)
        Dim DLL As New LORMETRO_DLL
        DLL.USB_Busy_auf_Null()
        DLL.OpenUSB()
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", "standard")
        Return DLL
    End Function

    <Fact>
    Public Sub Com_C_liefert_die_Kennung_des_Reglers()
        Dim DLL = Öffnen()
        Dim RX(256) As Byte
        DLL.Com_C(RX)
        Assert.Equal(&H3F, RX(0))
        Assert.Equal(23, RX(1))
        Assert.Equal(1, RX(3))
        Assert.Equal(281, RX(4) + RX(5) * 256)
        Assert.Equal("SLS1.509", System.Text.Encoding.ASCII.GetString(RX, 11, 8))
        DLL.CloseUSB()
    End Sub

    <Fact>
    Public Sub Com_S_liefert_den_Status_und_Regler_Status_ist_entsperrt()
        Dim DLL = Öffnen()
        Dim TX(256), RX(256) As Byte
        TX(1) = 3
        DLL.Com_S(TX, RX)
        Assert.Equal(62, RX(1))
        Assert.Equal(&H53, RX(2))
        Assert.Equal(5000, RX(17) + RX(18) * 256)
        Assert.Equal(2, RX(61))
        Assert.Equal(2, DLL.Regler_Status())
        DLL.CloseUSB()
    End Sub

    <Fact>
    Public Sub OpenUSB_ohne_Regler_meldet_kein_Gerät()
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", "none")
        Dim DLL As New LORMETRO_DLL
        Assert.Equal(0, DLL.OpenUSB())
        DLL.CloseUSB()
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", "standard")
    End Sub
End Class
