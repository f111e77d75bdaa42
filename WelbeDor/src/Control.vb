''' <summary>
''' Regler-Steuerung: zeigt die Live-Werte des Reglers und sendet, solange CheckBox2 gesetzt ist,
''' den eingestellten Sollwert (µs) als Servosignal. COM_S ist zugleich die Statusabfrage aller
''' anderen Fenster.
''' </summary>
Public Class Control
    ''' <summary>
    ''' Optionsbits des Reglers (Status-Byte 16), z. B. 1 Betriebsbereich, 4 Vektor, 8 Steuerung,
    ''' 16 Kennfelder, 128 Drehmomentvorgabe.
    ''' </summary>
    Public S_K_Option As Byte
    ''' <summary>
    ''' Servooffset im Regler (Status-Byte 25).
    ''' </summary>
    Public Servo_Offset As Byte

    Private Sub Control_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Ein Punkt 0,0 gilt als nicht gespeichert.
        If My.Settings.controll_position.IsEmpty = False Then
            Me.Size = My.Settings.controll_size
            Me.Location = My.Settings.controll_position
        End If
        Timer1_Prog()
    End Sub

    Private Sub Control_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        ' Ein laufender Sollwert wird beim Schließen beendet (CheckBox2_CheckedChanged).
        CheckBox2.Checked = False
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.controll_size = Me.Size
            My.Settings.controll_position = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Unterbefehl 1 ohne AA beendet den Sollwert im Regler.
        If CheckBox2.Checked = False Then COM_S(1)
    End Sub

    ''' <summary>
    ''' Wird von LORMETRO.Ring aufgerufen, solange das Fenster sichtbar ist.
    ''' </summary>
    Public Sub Timer1_Prog()
        If CheckBox2.Checked Then
            COM_S(1)
        Else
            COM_S(0)
        End If
        With LORMETRO.MStatus(LORMETRO.Zone)
            Label7.Text = Format(.T, "##0.0") & " °C"
            Label8.Text = Format(.UZK, "##0.0") & " V"
            Label9.Text = Format(.fRPM, "#####0") & " rpm"
            Label10.Text = Format(.fIQ, "##0.0") & " A"
            Label11.Text = Format(.fID, "##0.0") & " A"
            Label12.Text = Format(.us, "0000") & " µs"
        End With
    End Sub

    ''' <summary>
    ''' Sendet S mit dem Unterbefehl Modus und legt die Antwort ab. Bei Modus 1 trägt die Anfrage
    ''' AA und den Sollwert (µs, LE), solange CheckBox2 gesetzt ist, sonst 00 (Sollwert aus).
    ''' </summary>
    Public Sub COM_S(ByVal Modus As Byte)
        Dim TXBuffer(256), RXBuffer(256) As Byte
        Dim Sollwert As UShort = NumericUpDown1.Value
        TXBuffer(1) = 7
        TXBuffer(3) = Modus
        If Modus = 1 And CheckBox2.Checked Then
            TXBuffer(4) = &HAA
            TXBuffer(5) = Sollwert And &HFF
            TXBuffer(6) = Sollwert >> 8
        End If
        LORMETRO.T1_Tick = 0
        LORMETRO.LORMETRO_DLL.Com_S(TXBuffer, RXBuffer)
        Status_auswerten(RXBuffer)
    End Sub

    ''' <summary>
    ''' Zerlegt eine Statusantwort (Aufbau für alle Unterbefehle gleich) in
    ''' LORMETRO.MStatus(LORMETRO.Zone), S_K_Option und Servo_Offset. Ist die Leitung belegt,
    ''' sendet Com_S nichts und der Puffer bleibt leer: dann bleiben die letzten Werte stehen.
    ''' </summary>
    Friend Sub Status_auswerten(ByVal RX() As Byte)
        If RX(2) <> &H53 Then Exit Sub
        With LORMETRO.MStatus(LORMETRO.Zone)
            ' Maßstäbe zuerst: Drehzahl und Ströme werden damit skaliert.
            .fMaxRPM = RX(17) + RX(18) * 256
            .fAMPS = (RX(19) + RX(20) * 256) / 10
            .UZK = (RX(3) + RX(4) * 256) * .VScaleDisplay
            .fRPM = Vorzeichen_Betrag(RX(5), RX(6)) * .fMaxRPM / 10922
            .fIQ = Vorzeichen_Betrag(RX(7), RX(8)) * .fAMPS / 4096
            .fID = Vorzeichen_Betrag(RX(9), RX(10)) * .fAMPS / 4096
            .T = Temperatur(RX(11))
            .T2 = Temperatur(RX(12))
            .T_F = RX(13)
            .U_F = RX(14)
            .C_F = RX(15)
            .RB_Flags = RX(21)
            .TB_time = RX(22)
            .Flash_Address = RX(23) + RX(24) * 256
            .us = RX(26) + RX(27) * 256
            .Flash_Address_max = RX(28) + RX(29) * 256 + RX(30) * 65536 + RX(31) * 16777216UI
        End With
        S_K_Option = RX(16)
        Servo_Offset = RX(25)
    End Sub

    ''' <summary>
    ''' 16 Bit Vorzeichen-Betrag: Bit 15 (Bit 7 des High-Bytes) ist das Vorzeichen.
    ''' </summary>
    Friend Shared Function Vorzeichen_Betrag(ByVal Low As Byte, ByVal High As Byte) As Single
        Vorzeichen_Betrag = (High And 127) * 256 + Low
        If (High And 128) = 128 Then Vorzeichen_Betrag = -Vorzeichen_Betrag
    End Function

    ''' <summary>
    ''' Fühlerkennlinie wie in LiveTrace (Rohwert 86 ≈ 25 °C); unter -15 °C gilt der Fühler als
    ''' ungültig und liefert 0.
    ''' </summary>
    Friend Shared Function Temperatur(ByVal Roh As Byte) As Single
        Temperatur = -178.4 + 249 * Math.Sqrt(854 / (598 - Roh) - 1)
        If Temperatur < -15 Then Temperatur = 0
    End Function
End Class
