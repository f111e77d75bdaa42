Imports LORMETROCom

''' <summary>
''' Die Aufrufe von LORMETRO_DLL so, wie das Programm sie macht (OpenUSB, dann die Befehle), gegen den
''' Geräte-Stand-in (stubs/ftd2xx). Keine Eingabe führt zu einer MsgBox.
''' </summary>
Public Class LORMETRO_DLLTests

    ' Öffnet den Regler wie start.vb (USB_Busy_auf_Null, OpenUSB) im gewählten Szenario.
    Private Shared Function Öffnen(Optional ByVal Szenario As String = "standard") As LORMETRO_DLL
        ' Set before the object is created and opened, then reset to standard right away, so a
        ' special scenario never carries over into a later open.
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", Szenario)
        Dim DLL As New LORMETRO_DLL
        DLL.USB_Busy_auf_Null()
        DLL.OpenUSB()
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", "standard")
        Return DLL
    End Function

    Private Shared Function Status(ByVal DLL As LORMETRO_DLL) As Byte()
        Dim TX(256), RX(256) As Byte
        ' Only the length byte is set: 3 is a status request without data bytes. The reply states
        ' its own length at RX(1).
        TX(1) = 3
        DLL.Com_S(TX, RX)
        Return RX
    End Function

    Private Shared Function Kennung(ByVal DLL As LORMETRO_DLL) As Byte()
        Dim RX(256) As Byte
        DLL.Com_C(RX)
        Return RX
    End Function

    ' Passwortrahmen wie PW.vb (L = 11) bzw. PW_neu.vb (L = 19, altes und neues Passwort)
    Private Shared Function Passwort(ByVal DLL As LORMETRO_DLL, ByVal Alt As String, Optional ByVal Neu As String = Nothing) As Byte
        ' Layout: 0x21 start, length, command 0x42, the old password from index 3 and, for a
        ' change, the new one from index 11. Length 11 is 3 + 8 and 0x13 = 19 is 3 + 16.
        Dim TX(256), RX(256) As Byte
        TX(0) = &H21
        TX(1) = If(Neu Is Nothing, 11, &H13)
        TX(2) = &H42
        ' Bytes not written stay 0, so an empty old password is sent as eight zero bytes.
        System.Text.Encoding.Default.GetBytes(Alt).CopyTo(TX, 3)
        If Neu IsNot Nothing Then System.Text.Encoding.Default.GetBytes(Neu).CopyTo(TX, 11)
        DLL.DataUSB(TX, RX)
        ' RX(3) carries the verdict: 0xFF accepted, 0 refused.
        Return RX(3)
    End Function

    <Fact>
    Public Sub Com_C_liefert_Typ_Seriennummer_und_Firmware()
        Dim DLL = Öffnen()
        Dim RX = Kennung(DLL)
        Assert.Equal(23, RX(1))
        Assert.Equal(1, RX(3))
        ' Serial number low byte first: RX(4) + RX(5)·256 = 281.
        Assert.Equal(281, RX(4) + RX(5) * 256)
        Assert.Equal(60, RX(8))
        ' Stromkennung und Version wie LORMETRO.COM_C: "LORMETRO-60-070", Firmware SLS1.509
        Assert.Equal(70, CInt(260000 / ((RX(10) And 127) * RX(9)) / 7.071 * 5))
        Assert.Equal("SLS1.509", System.Text.Encoding.ASCII.GetString(RX, 11, 8))
        ' The firmware string starts at 11, so indices 14, 16, 17 and 18 are the digits 1, 5, 0
        ' and 9: 1000 + 500 + 0 + 9 = 1509.
        Assert.Equal(1509, (RX(14) - 48) * 1000 + (RX(16) - 48) * 100 + (RX(17) - 48) * 10 + (RX(18) - 48))
        Assert.Equal(0, DLL.TagC_Firmwarealt())
        DLL.CloseUSB()
    End Sub

    <Fact>
    Public Sub Com_S_Status_mit_Testsignal_Servooffset_und_Drehmoment()
        Dim DLL = Öffnen()
        Dim RX = Status(DLL)
        ' A status reply is 62 bytes long, and its 16-bit fields are low byte first.
        Assert.Equal(62, RX(1))
        Assert.Equal(5000, RX(17) + RX(18) * 256)
        Assert.Equal(1000, RX(19) + RX(20) * 256)
        Assert.Equal(2, RX(61))
        ' Testsignal wie gaskurven.COM_S1: Unterbefehl 1, AA, 2100 µs; 00 beendet es
        Dim TX(256) As Byte
        ' Length 7, subcommand 1, 0xAA switches the signal on, and 2100 is split low byte first:
        ' 2100 And 255 = 52, 2100 \ 256 = 8, 8·256 + 52 = 2100.
        TX(1) = 7 : TX(3) = 1 : TX(4) = &HAA : TX(5) = 2100 And 255 : TX(6) = 2100 \ 256
        DLL.Com_S(TX, RX)
        ' The top bit of RX(27) is masked off before comparing while the signal runs.
        Assert.Equal(2100, RX(26) + (RX(27) And &H7F) * 256)
        TX(4) = 0
        DLL.Com_S(TX, RX)
        ' After 0 ends the signal, only a range is checked, not a fixed value.
        Assert.InRange(RX(26) + RX(27) * 256, 800, 2000)
        DLL.COM_Servooffset(7)
        ' The offset is read back from byte 25 of a fresh status.
        Assert.Equal(7, Status(DLL)(25))
        ' Drehmoment-Sollwert mit T: der nächste Status zeigt ihn als Iq
        Dim TXT(256) As Byte
        ' A length-5 frame with the two bytes 0x34 and 0x82. The reply's command byte must be
        ' 0x54, and the next status returns both bytes unchanged at 7 and 8.
        TXT(1) = 5 : TXT(3) = &H34 : TXT(4) = &H82
        DLL.Com_T(TXT, RX)
        Assert.Equal(&H54, RX(2))
        RX = Status(DLL)
        Assert.Equal(&H34, RX(7))
        Assert.Equal(&H82, RX(8))
        ' COM_liveTrace fills RX with a reply of the same 62-byte length as a status.
        DLL.COM_liveTrace(RX)
        Assert.Equal(62, RX(1))
        DLL.CloseUSB()
    End Sub

    <Fact>
    Public Sub Regler_Status_gesperrt_bis_zum_richtigen_Passwort()
        ' Set before opening in the password scenario and cleared at the end so it does not stay
        ' set for other tests.
        Environment.SetEnvironmentVariable("FTD2XX_PASSWORD", "geheim")
        Dim DLL = Öffnen("password")
        ' 1 means locked and 2 unlocked. A wrong password leaves 1, and Passwort_aktivieren locks
        ' again.
        Assert.Equal(1, DLL.Regler_Status())
        Assert.Equal(0, Passwort(DLL, "falsch"))
        Assert.Equal(1, DLL.Regler_Status())
        Assert.Equal(&HFF, Passwort(DLL, "geheim"))
        Assert.Equal(2, DLL.Regler_Status())
        DLL.Passwort_aktivieren()
        Assert.Equal(1, DLL.Regler_Status())
        DLL.CloseUSB()
        Environment.SetEnvironmentVariable("FTD2XX_PASSWORD", Nothing)
    End Sub

    <Fact>
    Public Sub Passwort_ändern_nur_mit_dem_alten()
        ' In the standard scenario the controller starts unlocked, and the change below is
        ' accepted with an empty old password.
        Dim DLL = Öffnen()
        Assert.Equal(2, DLL.Regler_Status())
        Assert.Equal(&HFF, Passwort(DLL, "", "neu12345"))
        ' With a wrong old password the change is refused, so neu12345 stays in force for the
        ' unlock below.
        Assert.Equal(0, Passwort(DLL, "falsch", "anders"))
        DLL.Passwort_aktivieren()
        Assert.Equal(1, DLL.Regler_Status())
        Assert.Equal(&HFF, Passwort(DLL, "neu12345"))
        Assert.Equal(2, DLL.Regler_Status())
        DLL.CloseUSB()
    End Sub

    <Fact>
    Public Sub COM_G_Signalkurve_Kopf_und_Stromprofile()
        Dim DLL = Öffnen()
        Dim RX(256) As Byte
        ' Block 0, Wort 0 gehört zu 732 µs: Rückwärts (Bit 15), volle Vorgabe
        DLL.COM_G(0, RX)
        Assert.Equal(131, RX(1))
        ' The reply is 131 bytes long. Word 0 starts at index 3, low byte first, with bit 15 set
        ' together with 1023.
        Assert.Equal(&H8000 Or 1023, RX(3) + RX(4) * 256)
        ' Block 12, Wort 0 gehört zu 732 + 768 = 1500 µs: Neutral mit Feststellbremse (Bit 14)
        DLL.COM_G(12, RX)
        Assert.Equal(&H4000, RX(3) + RX(4) * 256)
        ' Block 24 holds the header: RX(4) is 0xA1, and the curve name fills the 13 bytes from
        ' index 99.
        DLL.COM_G(24, RX)
        Assert.Equal(&HA1, RX(4))
        Assert.Equal("Standardkurve", System.Text.Encoding.ASCII.GetString(RX, 99, 13))
        ' Profil: Kopf, dann Paare bis zum ersten Drehzahlbyte FF (wie F_IProfil_aus_LORMETRO)
        DLL.COM_G(36, RX)
        Dim j As Integer = 0
        ' Counts pairs from index 3 until a speed byte of 255, capped at 64 pairs. And does not
        ' short-circuit, so both sides run each time, and index 3 + 2·64 = 131 stays inside the
        ' 257-byte buffer.
        While RX(j * 2 + 3) <> 255 And j < 64
            j += 1
        End While
        Assert.Equal(4, j)
        ' The byte at offset 5 must reappear 64 bytes further on, at 69.
        Assert.Equal(RX(5), RX(5 + 64))
        DLL.CloseUSB()
    End Sub

    <Fact>
    Public Sub COM_A_und_Com_VECT_liefern_passende_Motordaten()
        Dim DLL = Öffnen()
        Dim RX(256) As Byte
        DLL.COM_A(RX)
        Assert.Equal(52, RX(1))
        ' COM_A puts the high byte first: RX(3)·256 + RX(4) = 25, unlike the status and Com_VECT
        ' replies.
        Assert.Equal(25, RX(4) + RX(3) * 256)
        Assert.Equal(919, RX(8) + RX(7) * 256)
        Assert.Equal(4, RX(9))
        Assert.Equal(5000, RX(28) + RX(27) * 256)
        ' The DC-link voltage is the exception, low byte first at 30..31, scaled by 0.064623 per
        ' count, and must lie between 40 and 56 V.
        Dim UZK As Double = (RX(30) + RX(31) * 256) * 0.064623
        Assert.InRange(UZK, 40, 56)
        DLL.Com_VECT(RX)
        Assert.Equal(24, RX(1))
        ' Com_VECT is low byte first; its 5000 and 4 repeat what COM_A reported at 27..28 and 9.
        Assert.Equal(5000, RX(3) + RX(4) * 256)
        Assert.Equal(4, RX(9))
        Assert.Equal(1000, RX(18) + RX(19) * 256)
        DLL.CloseUSB()
    End Sub

    <Fact>
    Public Sub COM_9C_liest_was_COM_Z_schrieb_in_Byte_Reihenfolge()
        Dim DLL = Öffnen()
        Dim RD(255) As Byte
        DLL.COM_9C(RD)
        ' Bytes 0..207 are the parameters, 208..215 the set name and 216..223 the curve name.
        Assert.Equal("Standard", System.Text.Encoding.ASCII.GetString(RD, 208, 8))
        Dim Neu(255), Name(7), Servo(7) As Byte
        For k = 0 To 207
            ' Step 3 is coprime to 256, so all 208 values differ and any shifted or swapped byte
            ' fails the comparison.
            Neu(k) = CByte((k * 3 + 1) And 255)
        Next
        System.Text.Encoding.ASCII.GetBytes("Satz2   ").CopyTo(Name, 0)
        System.Text.Encoding.ASCII.GetBytes("Kurve2  ").CopyTo(Servo, 0)
        DLL.COM_Z(Neu, Name, Servo)
        DLL.COM_9C(RD)
        For k = 0 To 207
            Assert.Equal(Neu(k), RD(k))
        Next
        Assert.Equal("Satz2   Kurve2  ", System.Text.Encoding.ASCII.GetString(RD, 208, 16))
        ' Bei belegter Leitung geben Auf- und Abschließen nach ihren Versuchen auf, statt zu hängen.
        Global.LORMETROCom.My.MySettings.Default.USB_Busy = 1
        ' With USB_Busy = 1 the line counts as occupied. Wait returns False if a call still runs
        ' after 5 s, so a hang fails instead of stalling the run.
        Assert.True(Threading.Tasks.Task.Run(AddressOf DLL.aufschliessen).Wait(5000))
        Assert.True(Threading.Tasks.Task.Run(AddressOf DLL.abschliessen).Wait(5000))
        ' Cleared before closing so later tests find a free line.
        DLL.USB_Busy_auf_Null()
        DLL.CloseUSB()
    End Sub

    <Fact>
    Public Sub COM_Codieren_und_COM_Decodieren_heben_sich_auf()
        Dim DLL = Öffnen()
        Dim Daten(255), Original(255) As Byte
        For k = 0 To 255
            ' Every byte value from 0 to 255 appears once.
            Daten(k) = CByte(k)
        Next
        Daten.CopyTo(Original, 0)
        DLL.COM_Codieren(Daten)
        ' Encoding must change the data, or the round trip below would prove nothing.
        Assert.NotEqual(Original, Daten)
        DLL.COM_Decodieren(Daten)
        Assert.Equal(Original, Daten)
        DLL.CloseUSB()
    End Sub

    <Fact>
    Public Sub COM_F_liest_den_Tracespeicher_und_TagF_löschen_leert_ihn()
        Dim DLL = Öffnen()
        Dim TS(256) As Byte
        ' Mode 0 returns the header frame: length 27, record size at 17, record count low byte
        ' first at 15..16.
        DLL.COM_F(0, TS)
        Assert.Equal(27, TS(1))
        Assert.Equal(12, TS(17))
        Dim Anzahl As Integer = TS(15) + TS(16) * 256
        Assert.True(Anzahl > 0)
        Dim Gelesen As Integer = 0
        Do
            DLL.COM_F(1, TS)
            ' Each data frame holds (L - 3) \ 12 records, e.g. L = 27 gives 2. L = 3 is the empty
            ' frame that ends the trace.
            Gelesen += (TS(1) - 3) \ 12
        Loop Until TS(1) = 3
        Assert.Equal(Anzahl, Gelesen)
        ' After erasing, both the header count and status bytes 23..24 must read 0.
        DLL.TagF_löschen()
        DLL.COM_F(0, TS)
        Assert.Equal(0, TS(15) + TS(16) * 256)
        Dim RX = Status(DLL)
        Assert.Equal(0, RX(23) + RX(24) * 256)
        DLL.CloseUSB()
        ' Ohne Gerät scheitert schon der lange Timeout: die Leitung ist danach wieder frei.
        DLL.TagF_löschen()
        ' On the closed connection the erase fails, yet USB_Busy must be back at 0.
        Assert.Equal(0, CInt(Global.LORMETROCom.My.MySettings.Default.USB_Busy))
    End Sub

    <Fact>
    Public Sub Mux_da_und_switch_MUX_wählen_den_Regler()
        Dim DLL = Öffnen()
        ' 2 without a multiplexer, 1 with one. switch_MUX then selects between the controllers
        ' with serial numbers 282 and 281.
        Assert.Equal(2, DLL.Mux_da())
        DLL.CloseUSB()
        DLL = Öffnen("mux")
        Assert.Equal(1, DLL.Mux_da())
        DLL.switch_MUX(1)
        Dim RX = Kennung(DLL)
        Assert.Equal(282, RX(4) + RX(5) * 256)
        DLL.switch_MUX(0)
        RX = Kennung(DLL)
        Assert.Equal(281, RX(4) + RX(5) * 256)
        DLL.CloseUSB()
    End Sub

    <Fact>
    Public Sub echoUSB_antwortet_nur_im_Bootloader()
        Dim DLL = Öffnen()
        Dim Antwort As Byte
        DLL.echoUSB(0, Antwort)
        ' 0xFF while the firmware runs. After Com_SLP_BOOT(1) the echo answers 1, and COM_R_HW
        ' brings back 0xFF.
        Assert.Equal(&HFF, Antwort)
        DLL.Com_SLP_BOOT(1)
        DLL.echoUSB(0, Antwort)
        Assert.Equal(1, Antwort)
        DLL.COM_R_HW()
        DLL.echoUSB(0, Antwort)
        Assert.Equal(&HFF, Antwort)
        DLL.CloseUSB()
        ' In the bootloader scenario the echo answers 1 right after opening.
        DLL = Öffnen("bootloader")
        DLL.echoUSB(0, Antwort)
        Assert.Equal(1, Antwort)
        DLL.CloseUSB()
    End Sub

    <Fact>
    Public Sub OpenUSB_ohne_Regler_meldet_kein_Gerät()
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", "none")
        Dim DLL As New LORMETRO_DLL
        ' OpenUSB returns 0 when no device is found. CloseUSB must still work, and the scenario is
        ' restored afterwards.
        Assert.Equal(0, DLL.OpenUSB())
        DLL.CloseUSB()
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", "standard")
    End Sub

    <Fact>
    Public Sub DataUSB_setzt_die_Prüfsumme_und_wiederholt_nach_Lesefehler()
        Dim DLL = Öffnen()
        Dim TX(256), RX(256) As Byte
        ' Data bytes from index 4. Com_J fills the frame head: 0x21, length 8, 0x4A and the
        ' argument 9.
        TX(4) = 2 : TX(5) = 3 : TX(6) = 4 : TX(7) = 5
        DLL.Com_J(9, TX, RX)
        ' The checksum lands at index L = 8: (33 + 8 + 74 + 9 + 2 + 3 + 4 + 5) And 255 = 138.
        Assert.Equal((&H21 + 8 + &H4A + 9 + 2 + 3 + 4 + 5) And 255, CInt(TX(8)))
        Assert.Equal(&H4A, RX(2))
        Assert.Equal(9, RX(3))
        ' The reply echoes the command and the argument, and RX(7) matches the last data byte.
        Assert.Equal(5, RX(7))
        ' Geschlossener Handle: DataUSB liest nichts, öffnet neu und sendet noch einmal
        DLL.CloseUSB()
        RX = Kennung(DLL)
        Assert.Equal(&H43, RX(2))
        Assert.Equal(0, DLL.USB_OK())
        DLL.CloseUSB()
    End Sub
End Class
