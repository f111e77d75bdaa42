Partial Public Class Boot
    Public Function bootloader_abfrage(ByRef Projekt As Byte) As Byte
        Throw New NotImplementedException("issue 8")
    End Function
    Public Sub boot_firmware(ByVal Projekt As Byte, ByVal Modus As Byte, ByVal Version As Short)
        Throw New NotImplementedException("issue 8")
    End Sub
    Public Sub SpracheWählen(ByRef Sprache_LORMETRO As Byte)
        Throw New NotImplementedException("issue 8")
    End Sub
End Class
