''' <summary>
''' Menu form that opens other forms. Each button opens its form and then closes this one. Buttons
''' tied to options are greyed by bits of Control.S_K_Option, read after Control.COM_S(0). Nothing
''' is enabled or opened while LORMETRO.boot_start is nonzero. The form's size and position are
''' saved on close and restored on load.
''' </summary>
Public Class Expert
    Private Sub expert_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty Point (0,0) is taken to mean nothing was saved, so the designer's bounds are
        ' kept.
        If My.Settings.expert_position.IsEmpty = False Then
            Me.Size = My.Settings.expert_size
            Me.Location = My.Settings.expert_position
        End If
        ' While boot_start is nonzero, the option query is skipped and the buttons keep their
        ' designer colours.
        If LORMETRO.boot_start = 0 Then
            ' Each read of S_K_Option in this form comes right after COM_S(0), so the bit tests
            ' use whatever value that call leaves.
            Control.COM_S(0)
            'Anzeige Sicherheitsfuntionen
            If (WelbeDor.Control.S_K_Option And 1) = 1 Then
                Button1.ForeColor = Color.Black
            Else
                Button1.ForeColor = Color.DarkGray
            End If
            'Sicherheitskarte(142) unterstützt nur den QBasic(4) Modus
            If (WelbeDor.Control.S_K_Option And 4) = 4 Then
                Button4.ForeColor = Color.Black
            Else
                Button4.ForeColor = Color.DarkGray
            End If
            'Sicherheitskarte(142) unterstützt nur den QBasic(8) Modus
            If (WelbeDor.Control.S_K_Option And 8) = 8 Then
                Button5.ForeColor = Color.Black
            Else
                Button5.ForeColor = Color.DarkGray
            End If
            ' Bit 128 also controls Visible, so this button is hidden, not just greyed, when the
            ' bit is clear.
            If (WelbeDor.Control.S_K_Option And 128) = 128 Then
                Button8.Visible = True
                Button8.ForeColor = Color.Black
            Else
                Button8.ForeColor = Color.DarkGray
                Button8.Visible = False
            End If


            Button3.ForeColor = Color.Black
        End If
        ' Button9 is hidden in every case, so Button9_Click cannot be reached through the visible
        ' form.
        Button9.Visible = False
    End Sub

    Private Sub expert_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        ' Bounds are saved only in the Normal state, so minimized or maximized geometry never
        ' overwrites the stored layout.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.expert_size = Me.Size
            My.Settings.expert_position = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The flag and the option bit are checked again on click, because a greyed button still
        ' raises Click.
        If (LORMETRO.boot_start = 0) Then
            Control.COM_S(0)
            If ((WelbeDor.Control.S_K_Option And 1) = 1) Then
                ' The tick counter is reset and both COM calls run before the curve form is shown.
                LORMETRO.T1_Tick = 0
                RPMlim_kurve.COM_A()
                LORMETRO.COM_9C()
                RPMlim_kurve.Show()
                RPMlim_kurve.BringToFront()
                ' Setting Normal restores the form if it was minimized and then reopened.
                RPMlim_kurve.WindowState = FormWindowState.Normal
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If (LORMETRO.boot_start = 0) Then
            Servooffset.Show()
            Servooffset.BringToFront()
            Servooffset.WindowState = FormWindowState.Normal
            Me.Close()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If (LORMETRO.boot_start = 0) Then
            Control.COM_S(0)
            If (WelbeDor.Control.S_K_Option And 4) = 4 Then
                vect.Show()
                vect.BringToFront()
                vect.WindowState = FormWindowState.Normal
                Me.Close()
            End If
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If (LORMETRO.boot_start = 0) Then
            Control.COM_S(0)
            If (WelbeDor.Control.S_K_Option And 8) = 8 Then
                Control.Show()
                Control.BringToFront()
                Control.WindowState = FormWindowState.Normal
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If (LORMETRO.boot_start = 0) Then
            ' A new codieren instance is created on every click, unlike the default form instances
            ' used by the other buttons.
            Dim f_codier As New LORMETROCom.codieren
            f_codier.Show()
            Me.Close()
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If (LORMETRO.boot_start = 0) Then
            Control.COM_S(0)
            If ((WelbeDor.Control.S_K_Option And 128) = 128) Then
                ' Bit 128 alone is not enough. The current zone's project must be 5, or Version
                ' must be at least 1498. Otherwise the click does nothing.
                If (LORMETRO.MStatus(LORMETRO.Zone).Projekt = 5) Or (LORMETRO.Version >= 1498) Then
                    Torque_vorgabe.Show()
                    Torque_vorgabe.BringToFront()
                    Torque_vorgabe.WindowState = FormWindowState.Normal
                    Me.Close()
                End If
            End If
        End If

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Unlike the other buttons, this opens its form without checking boot_start or the option
        ' bits.
        LiveTrace.Show()
        Me.Close()
    End Sub
End Class
