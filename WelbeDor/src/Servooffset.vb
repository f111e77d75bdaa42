''' <summary>
''' Servooffset: sendet den Wert mit LORMETRO_DLL.COM_Servooffset (S, Unterbefehl 2); Label3 zeigt den
''' Offset, den der Regler im nächsten Status meldet.
''' </summary>
Public Class Servooffset
    Private Sub Servooffset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Ein Punkt 0,0 gilt als nicht gespeichert.
        If My.Settings.Servooffset_position.IsEmpty = False Then
            Me.Size = My.Settings.Servooffset_size
            Me.Location = My.Settings.Servooffset_position
        End If
        Offset_anzeigen()
        NumericUpDown1.Value = Control.Servo_Offset
    End Sub

    Private Sub Servooffset_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.Servooffset_size = Me.Size
            My.Settings.Servooffset_position = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LORMETRO.T1_Tick = 0
        LORMETRO.LORMETRO_DLL.COM_Servooffset(CByte(NumericUpDown1.Value))
        Offset_anzeigen()
    End Sub

    Private Sub Offset_anzeigen()
        Control.COM_S(0)
        Label3.Text = Control.Servo_Offset
    End Sub
End Class
