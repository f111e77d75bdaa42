''' <summary>
''' Drehmomentvorgabe: sendet einen Iq-Sollwert mit LORMETRO_DLL.Com_T (Tag T, Bytes 3..4 wie die
''' Status-Bytes 7..8: Betrag = A · 4096 / fAMPS, Bit 15 = Vorzeichen); Label3 zeigt den Motorstrom
''' aus dem nächsten Status.
''' </summary>
Public Class Torque_vorgabe
    Private Sub Torque_vorgabe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Ein Punkt 0,0 gilt als nicht gespeichert.
        If My.Settings.Torque_vorgabe_position.IsEmpty = False Then
            Me.Size = My.Settings.Torque_vorgabe_size
            Me.Location = My.Settings.Torque_vorgabe_position
        End If
        Iq_anzeigen()
    End Sub

    Private Sub Torque_vorgabe_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.Torque_vorgabe_size = Me.Size
            My.Settings.Torque_vorgabe_position = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim TXBuffer(256), RXBuffer(256) As Byte
        Dim Betrag As UShort
        ' fAMPS stammt aus dem letzten Status (Iq_anzeigen); der Betrag hat 15 Bit.
        Betrag = Math.Min(Math.Abs(NumericUpDown1.Value) * 4096 / LORMETRO.MStatus(LORMETRO.Zone).fAMPS, 32767)
        TXBuffer(1) = 5
        TXBuffer(3) = Betrag And &HFF
        TXBuffer(4) = Betrag >> 8
        If NumericUpDown1.Value < 0 Then TXBuffer(4) = TXBuffer(4) Or 128
        LORMETRO.T1_Tick = 0
        LORMETRO.LORMETRO_DLL.Com_T(TXBuffer, RXBuffer)
        Iq_anzeigen()
    End Sub

    Private Sub Iq_anzeigen()
        Control.COM_S(0)
        Label3.Text = Format(LORMETRO.MStatus(LORMETRO.Zone).fIQ, "##0.0") & " A"
    End Sub
End Class
