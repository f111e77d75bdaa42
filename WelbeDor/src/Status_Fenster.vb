''' <summary>
''' Shows a live status panel for the entry of LORMETRO.MStatus selected by LORMETRO.Zone:
''' temperatures, battery voltage, motor and reactive current, speed, fault flags, servo pulse width
''' and trace-memory capacity. Load restores the saved window geometry, picks the temperature
''' caption and fills every label once through timer1_prog. Resize rescales the label fonts and
''' stacks the labels in rows, taking the value labels' widths from Label8, which it sizes first.
''' FormClosed writes the geometry back to My.Settings. timer1_prog calls Control.COM_S(0) before
''' reading the status and does nothing while LORMETRO.boot_start is nonzero.
''' </summary>
Public Class Status_Fenster

    Private Sub Status_fenster_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Point.IsEmpty is true only for (0,0), so a window never saved, or last saved exactly at
        ' the top-left corner, keeps its designer size, position and state.
        If My.Settings.Statusfenster_position.IsEmpty = False Then
            Me.Size = My.Settings.Statusfenster_size
            Me.Location = My.Settings.Statusfenster_position
            Me.WindowState = My.Settings.statusfenster_state
        End If
        With Control
            .COM_S(0)
            ' And binds tighter than Or, so "SLSi" always gets the two-temperature caption while
            ' "cLORMETRO" gets it only when T2 is above zero; the same test in timer1_prog must
            ' stay in step so caption and values agree.
            If LORMETRO.MStatus(LORMETRO.Zone).Type = "SLSi" Or LORMETRO.MStatus(LORMETRO.Zone).Type = "cLORMETRO" And LORMETRO.MStatus(LORMETRO.Zone).T2 > 0 Then
                Label1.Text = "T_E / T_P:"
            Else : Label1.Text = "T_P:"
            End If
            ' Fills the labels at once instead of leaving them blank until timer1_prog is next
            ' called.
            Call timer1_prog()
        End With
    End Sub


    Private Sub Status_Fenster_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim font_size, font_size_min As Single
        ' The font follows the limiting side of a 1.3:1 aspect; e.g. 600×400 uses the height,
        ' 400*0.0625-9.75 = 15.25, while 400×400 uses the width, 400/1.3*0.0625-9.75 ≈ 9.48.
        If Me.Width < Me.Height * 1.3 Then
            font_size = Me.Width / 1.3 * 0.0625 - 9.75
        Else : font_size = Me.Height * 0.0625 - 9.75
        End If
        ' Small windows would give tiny or negative sizes, so the main font never drops below 8.
        If font_size < 8 Then font_size = 8
        ' The fault and trace lines use half the main size, also floored at 8.
        font_size_min = font_size / 2
        If font_size_min < 8 Then font_size_min = 8
        Label8.Font = New Font("Courier New", font_size)
        ' Each row's Y is a fixed base plus row index × 1.3 × font size: Label1 is row 0, Label2
        ' row 1, Label3 row 2, Label15 row 3, Label4 row 4 and Label8 row 5.
        Label8.Location = New Point(24, 109 + 5 * font_size * 1.3)
        Label1.Font = New Font("Courier New", font_size)
        Label1.Location = New Point(Label1.Location.X, 19 + 0 * font_size * 1.3)
        Label10.Font = New Font("Courier New", font_size, FontStyle.Bold)
        ' Value labels are right-aligned 24 px from the form's right edge, with widths scaled from
        ' Label8's width and heights from their caption label.
        Label10.Size = New Size(Label8.Size.Width * 1.45, Label1.Size.Height)
        Label10.Location = New Point(Me.Width - Label10.Size.Width - 24, Label1.Location.Y)
        Label2.Font = New Font("Courier New", font_size)
        Label2.Location = New Point(24, 37 + 1 * font_size * 1.3)
        Label11.Font = New Font("Courier New", font_size, FontStyle.Bold)
        Label11.Size = New Size(Label8.Size.Width / 1.1, Label2.Size.Height)
        Label11.Location = New Point(Me.Width - Label11.Size.Width - 24, Label2.Location.Y)
        Label3.Font = New Font("Courier New", font_size)
        Label3.Location = New Point(24, 55 + 2 * font_size * 1.3)
        Label12.Font = New Font("Courier New", font_size, FontStyle.Bold)
        Label12.Size = New Size(Label8.Size.Width, Label3.Size.Height)
        Label12.Location = New Point(Me.Width - Label12.Size.Width - 24, Label3.Location.Y)
        Label4.Font = New Font("Courier New", font_size)
        Label4.Location = New Point(24, 91 + 4 * font_size * 1.3)
        Label13.Font = New Font("Courier New", font_size, FontStyle.Bold)
        Label13.Size = New Size(Label8.Size.Width, Label4.Size.Height)
        Label13.Location = New Point(Me.Width - Label13.Size.Width - 24, Label4.Location.Y)
        Label14.Font = New Font("Courier New", font_size, FontStyle.Bold)
        Label14.Size = New Size(Label8.Size.Width, Label8.Size.Height)
        Label14.Location = New Point(Me.Width - Label14.Size.Width - 24, Label8.Location.Y)
        Label15.Font = New Font("Courier New", font_size)
        Label15.Location = New Point(24, 73 + 3 * font_size * 1.3)
        Label16.Font = New Font("Courier New", font_size, FontStyle.Bold)
        Label16.Size = New Size(Label8.Size.Width, Label15.Size.Height)
        Label16.Location = New Point(Me.Width - Label16.Size.Width - 24, Label15.Location.Y)

        Label5.Font = New Font("Courier New", font_size_min, FontStyle.Bold)
        ' The four smaller lines start below the five main rows, spaced by 1.4 × font size plus
        ' their own row index × 1.3 × the smaller size.
        Label5.Location = New Point(24, 127 + 5 * font_size * 1.4 + 0 * font_size_min * 1.3)
        Label6.Font = New Font("Courier New", font_size_min, FontStyle.Bold)
        Label6.Location = New Point(24, 145 + 5 * font_size * 1.4 + 1 * font_size_min * 1.3)
        Label7.Font = New Font("Courier New", font_size_min, FontStyle.Bold)
        Label7.Location = New Point(24, 163 + 5 * font_size * 1.4 + 2 * font_size_min * 1.3)
        Label9.Font = New Font("Courier New", CSng(font_size_min * 0.94), FontStyle.Bold)
        Label9.Location = New Point(24, 181 + 5 * font_size * 1.4 + 3 * font_size_min * 1.3)
        ' The picture box takes the remaining height under Label9, leaving 20 px above it and 60
        ' px at the bottom.
        PictureBox1.Size = New Size(Me.Width - 40, Me.Height - Label9.Location.Y - Label9.Size.Height - 60)
        PictureBox1.Location = New Point(20, Label9.Location.Y + Label9.Size.Height + 20)
        ' Under 50 px the box is hidden by giving it zero size; above 200 px it is capped at 200.
        If PictureBox1.Size.Height < 50 Then PictureBox1.Size = New Size(0, 0)
        If PictureBox1.Size.Height > 200 Then PictureBox1.Size = New Size(Me.Width - 40, 200)
    End Sub

    Private Sub Status_Fenster_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        ' Size and location are stored only in Normal state, so maximized or minimized bounds
        ' never replace the restore geometry; the state itself is always saved and reapplied by
        ' Load.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.Statusfenster_size = Me.Size
            My.Settings.Statusfenster_position = Me.Location
        End If
        My.Settings.statusfenster_state = Me.WindowState
        My.Settings.Save()
    End Sub

    Public Sub timer1_prog()
        Dim string_time_ende, string_time_reststrecke As String
        Dim int_time, int_time_reststrecke As Integer
        Dim int_flash_vergangene_zeit As Single
        Dim int_flash_reststrecke As Single
        If LORMETRO.boot_start = 0 Then
            With Control
                .COM_S(0)
                If LORMETRO.MStatus(LORMETRO.Zone).Type = "SLSi" Or LORMETRO.MStatus(LORMETRO.Zone).Type = "cLORMETRO" And LORMETRO.MStatus(LORMETRO.Zone).T2 > 0 Then
                    ' With two temperatures the value reads "T2 / T °C", matching the "T_E / T_P:"
                    ' caption.
                    Label10.Text = Format(LORMETRO.MStatus(LORMETRO.Zone).T2, "##0.0") & " / "
                Else
                    Label10.Text = ""
                End If
                Label10.Text = Label10.Text & Format(LORMETRO.MStatus(LORMETRO.Zone).T, "##0.0") & " °C  "
                Label2.Text = My.Resources.Resource1.Batteriespannung
                Label11.Text = Format(LORMETRO.MStatus(LORMETRO.Zone).UZK, "##0.0") & " V   "
                Label3.Text = My.Resources.Resource1.Motorstrom
                Label12.Text = Format(LORMETRO.MStatus(LORMETRO.Zone).fIQ, "##0.0") & " Aac "
                Label15.Text = My.Resources.Resource1.Blindstrom
                Label16.Text = Format(LORMETRO.MStatus(LORMETRO.Zone).fID, "##0.0") & " Aac "
                Label4.Text = My.Resources.Resource1.Drehzahl2
                Label13.Text = Format(LORMETRO.MStatus(LORMETRO.Zone).fRPM, "#####0") & " rpm "
                ' T_F bits are tested from &H80 down and only the highest set one is shown; with
                ' none of &H80, &H40 or &H20 set the line is cleared.
                If (LORMETRO.MStatus(LORMETRO.Zone).T_F And &H80) = &H80 Then
                    Label5.Text = "SwitchOff OverTemp"
                Else
                    If (LORMETRO.MStatus(LORMETRO.Zone).T_F And &H40) = &H40 Then
                        Label5.Text = "CutOff MaxTemp"
                    Else
                        If (LORMETRO.MStatus(LORMETRO.Zone).T_F And &H20) = &H20 Then
                            Label5.Text = "Limit MaxTemp"
                        Else
                            Label5.Text = ""
                        End If
                    End If
                End If
                ' U_F is checked in the order &H80, &H08, &H40, &H04, &H20, &H02: switch-off
                ' before cut-off before limit, over before under within each, and only the first
                ' match is shown.
                If (LORMETRO.MStatus(LORMETRO.Zone).U_F And &H80) = &H80 Then
                    Label6.Text = "SwitchOff OverVolt"
                Else
                    If LORMETRO.MStatus(LORMETRO.Zone).U_F And &H8 Then
                        Label6.Text = "SwitchOFF UnderVolt"
                    Else
                        If LORMETRO.MStatus(LORMETRO.Zone).U_F And &H40 Then
                            Label6.Text = "CutOff MaxVolt"
                        Else
                            If LORMETRO.MStatus(LORMETRO.Zone).U_F And &H4 Then
                                Label6.Text = "CutOff_MinVolt"
                            Else
                                If LORMETRO.MStatus(LORMETRO.Zone).U_F And &H20 Then
                                    Label6.Text = "Limit_MaxVolt"
                                Else
                                    If LORMETRO.MStatus(LORMETRO.Zone).U_F And &H2 Then
                                        Label6.Text = "Limit_MinVolt"
                                    Else
                                        Label6.Text = ""
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' C_F bit &H1 wins over all others, then &H4 up to &H80 in rising order; a value
                ' with only &H2 set leaves the line empty.
                If (LORMETRO.MStatus(LORMETRO.Zone).C_F And &H1) = &H1 Then
                    Label7.Text = "FailSave_STOP - Switch LORMETRO off - on!"
                Else
                    If LORMETRO.MStatus(LORMETRO.Zone).C_F And &H4 Then
                        Label7.Text = "Loadless_Flt"
                    Else
                        If LORMETRO.MStatus(LORMETRO.Zone).C_F And &H8 Then
                            Label7.Text = "OvrSpd_Flt"
                        Else
                            If LORMETRO.MStatus(LORMETRO.Zone).C_F And &H10 Then
                                Label7.Text = "I_offset_Flt"
                            Else
                                If LORMETRO.MStatus(LORMETRO.Zone).C_F And &H20 Then
                                    Label7.Text = "ZeroSpd_Flt"
                                Else
                                    If LORMETRO.MStatus(LORMETRO.Zone).C_F And &H40 Then
                                        Label7.Text = "Retry_Flt"
                                    Else
                                        If LORMETRO.MStatus(LORMETRO.Zone).C_F And &H80 Then
                                            Label7.Text = "Phaseloss_Flt"
                                        Else
                                            Label7.Text = ""
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Colours are reset to black on every call so a red "invalid" display from an
                ' earlier zero reading does not stick.
                Label8.ForeColor = System.Drawing.Color.Black
                Label8.Text = My.Resources.Resource1.Servosignal & ": "
                Label14.ForeColor = System.Drawing.Color.Black
                Label14.Text = Format(LORMETRO.MStatus(LORMETRO.Zone).us, "0000") & " µsec"
                ' A pulse width of 0 is shown in red as invalid instead of "0000 µsec".
                If LORMETRO.MStatus(LORMETRO.Zone).us = 0 Then
                    Label8.ForeColor = System.Drawing.Color.Red
                    Label8.Text = My.Resources.Resource1.Servosignal & ": "
                    Label14.ForeColor = System.Drawing.Color.Red
                    Label14.Text = My.Resources.Resource1.ungültig
                End If
                ' Label9 text is only rewritten in the branches below; in ring mode with TB_time
                ' above 200 it keeps its previous text but turns black.
                Label9.ForeColor = System.Drawing.Color.Black
                ' Ring-buffer mode needs bit 0 of RB_Flags set and the upper nibble below &H90;
                ' otherwise the trace is linear and the remaining free capacity is shown.
                If (LORMETRO.MStatus(LORMETRO.Zone).RB_Flags And 1) = 1 And (LORMETRO.MStatus(LORMETRO.Zone).RB_Flags And &HF0) < &H90 Then
                    If LORMETRO.MStatus(LORMETRO.Zone).TB_time <= 100 Then
                        ' For TB_time up to 100 the length is Flash_Address_max*TB_time/10; e.g.
                        ' max 10000 and TB_time 50 give 50000.
                        int_flash_vergangene_zeit = LORMETRO.MStatus(LORMETRO.Zone).Flash_Address_max * LORMETRO.MStatus(LORMETRO.Zone).TB_time / 10.0
                        int_time = int_flash_vergangene_zeit
                        ' Integer division removes one eighth, rounded down: 50000 becomes
                        ' 50000-6250 = 43750.
                        int_time = int_time - (int_time \ 8)
                        ' The factor is 1/86400, so the integer becomes a fraction of a day and
                        ' "HH:mm:ss" prints it as a time; 3600 gives 01:00:00 and 43750 gives
                        ' 12:09:10, while 86400 or more wraps past 23:59:59.
                        string_time_ende = Format(System.DateTime.FromOADate(int_time * 1.1574074074074073E-05), "HH:mm:ss")
                        Label9.Text = My.Resources.Resource1.Ringpuffermitca & string_time_ende & My.Resources.Resource1.secAufzeichnungslänge
                    Else
                        ' TB_time 101 to 200 uses Flash_Address_max*(200-TB_time)/1000; e.g. max
                        ' 10000 and TB_time 150 give 500, less 62 = 438, shown as 00:07:18.
                        If LORMETRO.MStatus(LORMETRO.Zone).TB_time <= 200 Then  ' 10fache lograte
                            int_flash_vergangene_zeit = LORMETRO.MStatus(LORMETRO.Zone).Flash_Address_max * (200 - LORMETRO.MStatus(LORMETRO.Zone).TB_time) / 1000.0
                            int_time = int_flash_vergangene_zeit
                            int_time = int_time - (int_time \ 8)
                            string_time_ende = Format(System.DateTime.FromOADate(int_time * 1.1574074074074073E-05), "HH:mm:ss")
                            ' The pass count is the upper nibble of RB_Flags plus one, e.g. &H30
                            ' shows 4; the ring-mode test keeps it at 9 or below.
                            Label9.Text = My.Resources.Resource1.Ringpuffermitca & string_time_ende & My.Resources.Resource1.secAufzeichnungslänge & vbNewLine & Format(((LORMETRO.MStatus(LORMETRO.Zone).RB_Flags And &HF0) / 16.0 + 1.0), "0") & My.Resources.Resource1.von10Durchläufen
                        End If
                    End If
                Else
                    ' The trace counts as full once Flash_Address is within 16 of
                    ' Flash_Address_max, and is then shown in red.
                    If LORMETRO.MStatus(LORMETRO.Zone).Flash_Address >= (LORMETRO.MStatus(LORMETRO.Zone).Flash_Address_max - 16) Then
                        Label9.ForeColor = System.Drawing.Color.Red
                        Label9.Text = My.Resources.Resource1.Tracespeichervoll
                    Else
                        ' Same two time scales as ring mode, but without the one-eighth reduction;
                        ' the free part uses Flash_Address_max minus Flash_Address in place of the
                        ' whole range.
                        If LORMETRO.MStatus(LORMETRO.Zone).TB_time <= 100 Then
                            int_flash_vergangene_zeit = LORMETRO.MStatus(LORMETRO.Zone).Flash_Address_max * LORMETRO.MStatus(LORMETRO.Zone).TB_time / 10.0
                            int_flash_reststrecke = (LORMETRO.MStatus(LORMETRO.Zone).Flash_Address_max - LORMETRO.MStatus(LORMETRO.Zone).Flash_Address) * LORMETRO.MStatus(LORMETRO.Zone).TB_time / 10.0
                        Else
                            If LORMETRO.MStatus(LORMETRO.Zone).TB_time <= 200 Then  ' 10fache lograte
                                int_flash_vergangene_zeit = LORMETRO.MStatus(LORMETRO.Zone).Flash_Address_max * (200 - LORMETRO.MStatus(LORMETRO.Zone).TB_time) / 1000.0
                                int_flash_reststrecke = (LORMETRO.MStatus(LORMETRO.Zone).Flash_Address_max - LORMETRO.MStatus(LORMETRO.Zone).Flash_Address) * (200 - LORMETRO.MStatus(LORMETRO.Zone).TB_time) / 1000.0
                            End If
                        End If
                        ' Assigning the Single to Integer rounds to the nearest whole number; with
                        ' TB_time above 200 both locals stay 0, so both times read 00:00:00.
                        int_time = int_flash_vergangene_zeit
                        string_time_ende = Format(System.DateTime.FromOADate(int_time * 1.1574074074074073E-05), "HH:mm:ss")
                        int_time_reststrecke = int_flash_reststrecke
                        string_time_reststrecke = Format(System.DateTime.FromOADate(int_time_reststrecke * 1.1574074074074073E-05), "HH:mm:ss")
                        Label9.Text = My.Resources.Resource1.Tracespeichernoch & string_time_reststrecke & My.Resources.Resource1.secvon & string_time_ende & My.Resources.Resource1.secfrei
                    End If
                End If
                ' Repaints at once so the new values appear without waiting for the next normal
                ' paint.
                Call Me.Refresh()
            End With
        End If
    End Sub

End Class
