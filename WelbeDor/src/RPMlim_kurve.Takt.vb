' Drives a live speed-versus-current limit chart on a ZedGraph pane. Each Timer1_Prog tick reads
' motor parameters and live values from the LORMETRO DLL and smooths the live values. When
' Signalkurveneu asks for it, the tick also reloads the current-profile tables. It then rebuilds
' the chart's areas and polygons through the clipping routines and either refreshes the graph or
' re-registers its polygons. The methods share form fields: the A_* motor values, Punktliste and
' Polygonliste with their saved profile counts, the area buffers sized by Resize_Areas, and the
' polygon counters that decide between refresh and rebuild.
Imports ZedGraph

Partial Public Class RPMlim_kurve
    Inherits Form

    ''' <summary>
    ''' One chart update. It reads the values, derives the motor constants, optionally reloads the
    ''' profiles, recomputes every area, then refreshes or rebuilds. When LORMETRO.boot_start is
    ''' nonzero, all reading and drawing is skipped, but the debug point, the refresh/rebuild
    ''' decision and the counter labels still run.
    ''' </summary>
    Public Sub Timer1_Prog()
        ' Frame_Time is the gap since the previous tick. Startzeit is reset right after, so the
        ' timing labels at the end measure only this tick's own work.
        Frame_Time = DateTime.Now.Subtract(Startzeit).TotalMilliseconds
        Frame_new = 1
        Startzeit = DateTime.Now
        If LORMETRO.boot_start = 0 Then

            ' The form closes once the controller's project no longer equals LORMETRO_Projekt.
            If LORMETRO.MStatus(LORMETRO.Zone).Projekt <> LORMETRO_Projekt Then Me.Close()
            ' With CheckBox1 cleared, the full parameter set is read from the controller and
            ' pushed into the input boxes. With it checked, only live values are decoded and the
            ' boxes keep what the user typed.
            If Not (CheckBox1.Checked) Then
                ' Any exception here ends the whole tick before drawing, so no area is rebuilt and
                ' the graph is not refreshed. One example is the NumericUpDown.Value setter's
                ' ArgumentOutOfRangeException for a value outside Minimum/Maximum.
                Try
                    COM_A()
                    ' The boxes show resistance ×1000 and inductances ×1,000,000. For example, A_R
                    ' 0.012 shows as 12 and A_Lq 0.00008 shows as 80.
                    NumericUpDown2.Value = (A_R * 1000)
                    NumericUpDown3.Value = (A_Lq * 1000000)
                    NumericUpDown8.Value = (A_Ld * 1000000)
                    NumericUpDown4.Value = A_Ke
                    NumericUpDown5.Value = A_PolePairs
                    NumericUpDown1.Value = A_UZK
                    NumericUpDown9.Value = A_Id_a
                    NumericUpDown12.Value = A_M2
                    NumericUpDown15.Value = A_M1
                    NumericUpDown28.Value = A_E2
                    NumericUpDown29.Value = A_E1
                    NumericUpDown30.Value = A_E0
                    ' Example: A_Ke 0.05 gives A_KV = 1000/0.05/√6 ≈ 8165, A_KT = 60/(2π·8165) ≈
                    ' 0.00117 and A_KM = A_KT·0.7698 ≈ 0.0009. A_Ke 0 makes A_KV Infinity in
                    ' Double arithmetic and A_KT 0.
                    A_KV = 1000 / A_Ke / Math.Sqrt(6)
                    A_KT = (60 / 2 / Math.PI / A_KV)
                    NumericUpDown7.Value = A_KT
                    A_KM = A_KT * (2 / 3) * (2 / Math.Sqrt(3))
                Catch
                    Exit Sub
                End Try
            Else
                ' This branch decodes the same COM_A block as the COM_A method but leaves A_Id,
                ' A_UZK and the motor parameters untouched.
                Dim data(256) As Byte
                LORMETRO.LORMETRO_DLL.COM_A(data)
                ' Big-endian 16-bit value, high byte first. For example, data(16)=1 and
                ' data(17)=44 give 300.
                A_Spd0 = (data(16 + 1) + (data(16) * 256)) 'Spd0
                A_MotorLim = (data(18 + 1) + (data(18) * 256)) '"
                A_RegenLim = (data(20 + 1) + (data(20) * 256)) '"
                A_Amps = (data(25 + 1) + (data(25) * 256)) * 0.1 '"
                A_maxRPM = (data(27 + 1) + (data(27) * 256)) '"
                ' 15-bit little-endian value, bit 7 of data(33) masked off. It is scaled so that a
                ' raw 10922 equals A_maxRPM and a raw 5461 equals half of it.
                A_RPM_OV = (data(32) + (data(33) And &H7F) * 256) / 10922 * A_maxRPM '"
                ' Magnitude is A_Amps·raw/4096 with the sign in bit 7 of data(35). For example,
                ' A_Amps 200 and raw 2048 give 100 A, or −100 A with that bit set.
                A_Iq = A_Amps * (data(34) + (data(35) And &H7F) * 256) / 4096
                If (data(35) And &H80) = &H80 Then A_Iq = -A_Iq
                If LORMETRO.MStatus(LORMETRO.Zone).Projekt = 5 Then
                    ' With project 5 the sign bits of data(33) and data(35) each flip Iq, so when
                    ' both are set they cancel out.
                    If (data(33) And &H80) = &H80 Then A_Iq = -A_Iq 'TDS spiegeln
                End If
                ' Exponential smoothing with weight 1/(Filter+1). Filter 3 gives new = 0.25·sample
                ' + 0.75·old, and Filter 0 passes the raw sample. A_Id_a here keeps drifting
                ' toward the A_Id from the last COM_A call.
                A_Iq_a = (1 / (Filter + 1) * A_Iq + (1 - 1 / (Filter + 1)) * A_Iq_a)
                A_Id_a = (1 / (Filter + 1) * A_Id + (1 - 1 / (Filter + 1)) * A_Id_a)
                A_RPM_OV_a = (1 / (Filter + 1) * A_RPM_OV + (1 - 1 / (Filter + 1)) * A_RPM_OV_a)
            End If
            ' Products of the smoothed Id and the motor constants, computed once per tick before
            ' any of the area routines below run.
            A_Id2 = A_Id_a * A_Id_a
            A_IdLd = A_Id_a * A_Ld
            A_IdR = A_Id_a * A_R
            A_KmLdLqId = A_KM + ((A_Ld - A_Lq) * A_Id_a)
            A_R3 = A_R * 3
            ' stromprofile_laden clears this flag, so a request triggers one reload only.
            If Signalkurveneu.RPMlim_kurve_aktualisieren = 1 Then 'LesIQKurve ------------------------------------------------------
                stromprofile_laden()
                Title = My.Resources.Resource1.aktiverParameterdatensatz
                For i = 0 To 7
                    ' Up to eight name bytes are appended, and bytes below 32 are skipped, so a
                    ' short or padded name leaves no control characters.
                    If LORMETRO.Parameterfile(i) >= 32 Then Title = Title + Chr(LORMETRO.Parameterfile(i))
                Next i
                Title = Title + ".slc"
                myPane_AP.Title.Text = Title
            End If 'ENDE IQKurve --------------------------------------------------------------------------------------------------
            ' Punktliste and Polygonliste are cut back to the counts saved at the end of
            ' stromprofile_laden. The profile-derived entries survive, and everything the previous
            ' tick's clipping appended is dropped.
            TempPunktliste1.Count = 0
            TempPunktliste2.Count = 0
            Punktliste.Count = Punktlist_Count_Profile
            Polygonliste.Count = Polygonlist_Count_Profile
            ' Axis spans of the pane, in chart units, as they stand before this tick's drawing.
            xscalefactor = myPane_AP.XAxis.Scale.Max - myPane_AP.XAxis.Scale.Min
            yscalefactor = myPane_AP.YAxis.Scale.Max - myPane_AP.YAxis.Scale.Min
            ' In a tick that passes the boot check, the list is cleared here and gets one point at
            ' the end, so it holds only the current smoothed (speed, Iq) point.
            RPMlim_RPM_IAC_A1_list.Clear()
            myPane_AP.Title.Text = Title
            Anzahl_Clipper_CB_Aufrufe = 0 'Zähler zurücksetzen für die Anzahl an Clipper_CB Durchläufen
            ' Reset to 1 each tick so the routines below can raise it. The end of the tick
            ' compares it with last tick's value to decide between a rebuild and a plain refresh.
            Sub_Polygone_Max = 1
            ZG_Polygon_Counter = 0 'Zähler zurücksetzen, in dem die aktuelle an ZEdGraph-Polygonfläche geschrieben wird
            ' The profile, ParMax and UserMax polygons are rebuilt first and F_MKL runs next; the
            ' graph-object list is cleared before cursorlabel and the combined-area routines.
            stromprofile_aktualisieren()
            F_MKL() 'CLIPPER KLASSENLINIE AUSSCHREIBEN
            myPane_AP.GraphObjList.Clear() 'Liste mit Objekten auf ZEdGraph löschen!

            cursorlabel()
            F_HwMax()
            F_HwMax_UND_MKL()
            F_IProfilMot_UND_MKL() 'IPROFIL UND MKL
            F_IProfilGen_UND_MKL()
            F_UserMax_und_IProfilMot_und_MKL() 'USERMAX UND IPROFIL MOT UND MKL
            F_UserMax_und_IProfilGen_und_MKL()

            'DEBUG. Was durch den Rahmen geht beim Highlight einaktivieren.
            If is_menu = 2 Then
                ' For is_menu 2 to 10, CheckBox6 enables the motoring side and CheckBox7 the
                ' generating side. The map routine and its Rahmen frame run only when CheckBox4 is
                ' checked or AlphaWert_Umrandung is nonzero. The highlight routine runs whenever
                ' highlight is positive. Any other is_menu value draws no map.
                If (CheckBox6.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_Eta_Motor_mot()
                        Rahmen(KL_UND_MKL_Mot_Area, KL_und_MKL_Rahmen_Mot_ZG)
                    End If
                    If highlight > 0 Then F_Eta_Motor_mot_Highlight()
                End If
                If (CheckBox7.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_Eta_Motor_gen()
                        Rahmen(KL_UND_MKL_Gen_Area, KL_und_MKL_Rahmen_Gen_ZG)
                    End If
                    If highlight > 0 Then F_Eta_Motor_gen_Highlight()
                End If
            ElseIf is_menu = 3 Then
                ' Same gating as above, with the ECU-named routines.
                If (CheckBox6.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_Eta_ECU_mot()
                        Rahmen(KL_UND_MKL_Mot_Area, KL_und_MKL_Rahmen_Mot_ZG)
                    End If
                    If highlight > 0 Then F_Eta_ECU_mot_Highlight()
                End If
                If (CheckBox7.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_Eta_ECU_gen()
                        Rahmen(KL_UND_MKL_Gen_Area, KL_und_MKL_Rahmen_Gen_ZG)
                    End If
                    If highlight > 0 Then F_Eta_ECU_gen_Highlight()
                End If
            ElseIf is_menu = 4 Then
                If (CheckBox6.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_Eta_SYS_Mot()
                        Rahmen(KL_UND_MKL_Mot_Area, KL_und_MKL_Rahmen_Mot_ZG)
                    End If
                    If highlight > 0 Then F_Eta_SYS_mot_Highlight()
                End If
                If (CheckBox7.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_Eta_SYS_gen()
                        Rahmen(KL_UND_MKL_Gen_Area, KL_und_MKL_Rahmen_Gen_ZG)
                    End If
                    If highlight > 0 Then F_Eta_SYS_gen_Highlight()
                End If
            ElseIf is_menu = 5 Then
                ' From here on each menu value follows the same motoring/generating pattern with
                ' its own pair of routines and highlight routines.
                If (CheckBox6.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_P_mech_mot()
                        Rahmen(KL_UND_MKL_Mot_Area, KL_und_MKL_Rahmen_Mot_ZG)
                    End If
                    If highlight > 0 Then F_P_mech_mot_Highlight()
                End If
                If (CheckBox7.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_P_mech_gen()
                        Rahmen(KL_UND_MKL_Gen_Area, KL_und_MKL_Rahmen_Gen_ZG)
                    End If
                    If highlight > 0 Then F_P_mech_gen_Highlight()
                End If
            ElseIf is_menu = 6 Then
                If (CheckBox6.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_P_ac_mot()
                        Rahmen(KL_UND_MKL_Mot_Area, KL_und_MKL_Rahmen_Mot_ZG)
                    End If
                    If highlight > 0 Then F_P_ac_mot_Highlight()
                End If
                If (CheckBox7.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_P_ac_gen()
                        Rahmen(KL_UND_MKL_Gen_Area, KL_und_MKL_Rahmen_Gen_ZG)
                    End If
                    If highlight > 0 Then F_P_ac_gen_Highlight()
                End If
            ElseIf is_menu = 7 Then
                If (CheckBox6.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_P_dc_mot()
                        Rahmen(KL_UND_MKL_Mot_Area, KL_und_MKL_Rahmen_Mot_ZG)
                    End If
                    If highlight > 0 Then F_P_dc_mot_Highlight()
                End If
                If (CheckBox7.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_P_dc_gen()
                        Rahmen(KL_UND_MKL_Gen_Area, KL_und_MKL_Rahmen_Gen_ZG)
                    End If
                    If highlight > 0 Then F_P_dc_gen_Highlight()
                End If
            ElseIf is_menu = 8 Then
                If (CheckBox6.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_PV_Motor_mot()
                        Rahmen(KL_UND_MKL_Mot_Area, KL_und_MKL_Rahmen_Mot_ZG)
                    End If
                    If highlight > 0 Then F_PV_Motor_mot_Highlight()
                End If
                If (CheckBox7.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_PV_Motor_gen()
                        Rahmen(KL_UND_MKL_Gen_Area, KL_und_MKL_Rahmen_Gen_ZG)
                    End If
                    If highlight > 0 Then F_PV_Motor_gen_Highlight()
                End If
            ElseIf is_menu = 9 Then
                If (CheckBox6.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_PV_ECU_mot()
                        Rahmen(KL_UND_MKL_Mot_Area, KL_und_MKL_Rahmen_Mot_ZG)
                    End If
                    If highlight > 0 Then F_PV_ECU_mot_Highlight()
                End If
                If (CheckBox7.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_PV_ECU_gen()
                        Rahmen(KL_UND_MKL_Gen_Area, KL_und_MKL_Rahmen_Gen_ZG)
                    End If
                    If highlight > 0 Then F_PV_ECU_gen_Highlight()
                End If
            ElseIf is_menu = 10 Then
                If (CheckBox6.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_PV_System_mot()
                        Rahmen(KL_UND_MKL_Mot_Area, KL_und_MKL_Rahmen_Mot_ZG)
                    End If
                    If highlight > 0 Then F_PV_System_mot_Highlight()
                End If
                If (CheckBox7.Checked) Then
                    If CheckBox4.Checked Or AlphaWert_Umrandung <> 0 Then
                        F_PV_System_gen()
                        Rahmen(KL_UND_MKL_Gen_Area, KL_und_MKL_Rahmen_Gen_ZG)
                    End If
                    If highlight > 0 Then F_PV_System_gen_Highlight()
                End If
            End If

        End If
        ' This runs even when the boot check skipped the clear above, so during boot the list
        ' keeps growing by one point per tick.
        RPMlim_RPM_IAC_A1_list.Add(A_RPM_OV_a, A_Iq_a) 'DEBUG schneller Durchlauf
        ' When the polygon count changed, the ZedGraph polygons are re-registered instead of
        ' refreshed, and that tick neither refreshes zg1 nor updates the two timing labels.
        If Sub_Polygone_Max <> Sub_Polygone_Max_Alt Then 'Anzahl da Polygone ist verändert worden. Musse alle löschen und neu einsetzen.
            Set_Zedgraph_Polygons()
            Sub_Polygone_Max_Alt = Sub_Polygone_Max
        Else
            zg1.Refresh()
            ' Milliseconds spent on this tick since Startzeit was reset at its start.
            Label29.Text = Format(CInt(DateTime.Now.Subtract(Startzeit).TotalMilliseconds), "")
            ' Average milliseconds per written polygon. A zero ZG_Polygon_Counter makes the "/"
            ' division yield Infinity or NaN rather than throw.
            Label35.Text = Format((CInt(DateTime.Now.Subtract(Startzeit).TotalMilliseconds) / ZG_Polygon_Counter), "0.000")
        End If


        ' Shows how many polygons were written and how large the point and polygon lists grew this
        ' tick.
        Label12.Text = Format(ZG_Polygon_Counter, "")
        Label46.Text = Format(Punktliste.Count, "")
        Label44.Text = Format(Polygonliste.Count, "")

    End Sub

    ''' <summary>
    ''' Reads one 257-byte block from the controller, decodes parameters and live values into the
    ''' A_* fields, and applies one smoothing step to Iq, Id, speed and the DC voltage.
    ''' </summary>
    Public Sub COM_A()
        Dim data(256) As Byte

        LORMETRO.LORMETRO_DLL.COM_A(data)

        ' Parameters at offsets 3, 5 and 7 are big-endian. For example, data(3)=0 and data(4)=12
        ' give A_R 0.012.
        A_R = (data(3 + 1) + data(3) * 256) * 0.001 'mR
        A_Lq = (data(5 + 1) + data(5) * 256) * 0.000001 'uH
        A_Ke = (data(7 + 1) + data(7) * 256) * 0.001 'mVs
        ' Pole pairs and the three limits below come from a single byte each, so they range from 0
        ' to 255.
        A_PolePairs = data(9)
        A_Spd0 = (data(16 + 1) + (data(16) * 256)) 'Spd0
        A_MotorLim = (data(18 + 1) + (data(18) * 256)) '"
        A_RegenLim = (data(20 + 1) + (data(20) * 256)) '"
        A_Tmax_DR = (data(22))
        A_UBattLow_DR = (data(23))
        A_UBattMax_DR = (data(24))
        A_Amps = (data(25 + 1) + (data(25) * 256)) * 0.1 '"
        A_maxRPM = (data(27 + 1) + data(27) * 256) '"
        ' The voltage is little-endian (data(30) low byte) times VScaleDisplay, and it is smoothed
        ' into A_UZK like the currents.
        Dim reading As Single = (LORMETRO.MStatus(LORMETRO.Zone).VScaleDisplay * (data(30) + data(31) * 256)) 'VScale
        A_UZK = 1 / (Filter + 1) * reading + (1 - 1 / (Filter + 1)) * A_UZK
        A_RPM_OV = (data(32) + (data(33) And &H7F) * 256) / 10922 * A_maxRPM
        A_Iq = A_Amps * (data(34) + (data(35) And &H7F) * 256) / 4096
        If (data(35) And &H80) = &H80 Then A_Iq = -A_Iq
        If LORMETRO.MStatus(LORMETRO.Zone).Projekt = 5 Then
            If (data(33) And &H80) = &H80 Then A_Iq = -A_Iq 'TDS spiegeln
        End If
        ' Unless the project is 5, a Version below 1498 gives no Id or Ld: Id is forced to 0, Ld
        ' copies Lq and, unless CheckBox1 is checked, the loss coefficients get fixed values.
        If LORMETRO.MStatus(LORMETRO.Zone).Projekt <> 5 And LORMETRO.Version < 1498 Then
            A_Id = 0
            A_Ld = A_Lq
            If Not (CheckBox1.Checked) Then
                A_M0 = 0
                A_M1 = 0.004
                A_M2 = 0.000020
                A_E0 = 2
                A_E1 = 0.2
                A_E2 = 0.02
            End If
        Else
            ' Id uses the same 15-bit magnitude and sign-bit layout as Iq, at offsets 36/37.
            A_Id = A_Amps * (data(36) + (data(37) And &H7F) * 256) / 4096
            If (data(37) And &H80) = &H80 Then A_Id = -A_Id
            ' Ld is big-endian (data(38) high byte), unlike the little-endian coefficients that
            ' follow.
            A_Ld = (data(39) + data(38) * 256) * 0.000001 '"
            If Not (CheckBox1.Checked) Then
                ' Unlike the other coefficients, M0 has no fallback, so a stored 0 stays 0.
                A_M0 = (data(40) + data(41) * 256) * 0.001
                A_M1 = (data(42) + data(43) * 256) * 0.001
                ' A stored 0 for M1, M2, E0, E1 or E2 is replaced by the same value the
                ' older-version branch uses. For example, data(42)=16 and data(43)=0 give M1
                ' 0.016, while 0 gives 0.004.
                If A_M1 = 0 Then A_M1 = 0.004
                A_M2 = (data(44) + data(45) * 256) * 0.000001
                If A_M2 = 0 Then A_M2 = 0.000020
                A_E0 = (data(46) + data(47) * 256) * 0.001
                If A_E0 = 0 Then A_E0 = 2
                A_E1 = (data(48) + data(49) * 256) * 0.001
                If A_E1 = 0 Then A_E1 = 0.2
                A_E2 = (data(50) + data(51) * 256) * 0.000001
                If A_E2 = 0 Then A_E2 = 0.02
            End If
        End If
        ' Whichever branch Timer1_Prog takes, exactly one smoothing step per tick is applied to
        ' these averages.
        A_Iq_a = (1 / (Filter + 1) * A_Iq + (1 - 1 / (Filter + 1)) * A_Iq_a)
        A_Id_a = (1 / (Filter + 1) * A_Id + (1 - 1 / (Filter + 1)) * A_Id_a)
        A_RPM_OV_a = (1 / (Filter + 1) * A_RPM_OV + (1 - 1 / (Filter + 1)) * A_RPM_OV_a)
    End Sub

    ''' <summary>
    ''' Empties the point and polygon lists and the profile areas, then rebuilds the profile
    ''' polygons from the controller tables and saves the resulting list sizes as the baseline that
    ''' each tick truncates back to.
    ''' </summary>
    Private Sub stromprofile_laden()
        Punktliste.Count = 0
        Polygonliste.Count = 0
        Stromprofilpos_Area.Count = 0
        Stromprofilpos2_Area.Count = 0
        stromprofilneg2_Area.Count = 0
        stromprofilneg2_verlaengert_Area.Count = 0
        stromprofilneg_Area.Count = 0
        stromprofilneg_verlaengert_Area.Count = 0

        IProfilMot_Area.Count = 0
        IProfilGen_Area.Count = 0
        ParMax_Area.Count = 0

        F_IProfil_aus_LORMETRO()

        ' Each closed polygon runs forward along one table's curve and back along the other's
        ' reversed curve, forming a ring between the two profiles.
        Copy_Area(Stromprofilpos_Area, IProfilMot_Area)
        Add_Area_Reverse(Stromprofilpos2_Area, IProfilMot_Area)
        Close_Area_Polygon(IProfilMot_Area)

        Copy_Area(stromprofilneg2_Area, IProfilGen_Area)
        Add_Area_Reverse(stromprofilneg_Area, IProfilGen_Area)
        Close_Area_Polygon(IProfilGen_Area)

        Copy_Area(stromprofilneg2_verlaengert_Area, IprofilGen_verlaengert_Area)
        Add_Area_Reverse(stromprofilneg_verlaengert_Area, IprofilGen_verlaengert_Area)
        Close_Area_Polygon(IprofilGen_verlaengert_Area)

        ' F_ParMax runs before the counts are saved, so whatever it appends also belongs to the
        ' kept baseline.
        F_ParMax()

        Punktlist_Count_Profile = Punktliste.Count
        Polygonlist_Count_Profile = Polygonliste.Count

        Signalkurveneu.RPMlim_kurve_aktualisieren = 0 'neuer durchlauf

    End Sub
    ''' <summary>
    ''' Reads current-profile tables 36 and 37 and turns each into a motoring area (positive
    ''' current) and a generating area (negated current). The generating areas also get an extended
    ''' variant.
    ''' </summary>
    Private Sub F_IProfil_aus_LORMETRO()

        Dim data(256) As Byte
        Dim j As Byte = 0
        Dim Temp_Punkt As Punkt

        ' Byte values map linearly to full scale. For example, A_maxRPM 5100 gives 20 rpm per step
        ' and A_Amps 255 gives 1 A per step.
        RPM_ZW = A_maxRPM / 255
        I_ZW = A_Amps / 255
        LORMETRO.T1_Tick = 0

        ' Each entry is a (speed byte, current byte) pair starting at offset 5, with the
        ' generating half 64 bytes further on.
        LORMETRO.LORMETRO_DLL.COM_G(36, data)
        j = 0
        ' The test looks at the speed byte of entry j−1, so the entry whose speed byte is 255 is
        ' the last one kept. For example, speed bytes 0, 100, 255 give j=3. A 255 at offset 3
        ' yields an empty profile, and j stops at 64.
        While (((data(j * 2 + 3) And 255) <> 255) And (j < 64))
            j = j + 1
        End While
        For i = 0 To j - 1
            Temp_Punkt.RPM = data(i * 2 + 5) * RPM_ZW
            Temp_Punkt.Iac = (data(i * 2 + 1 + 5)) * I_ZW
            Add_Point_to_Punktliste(Temp_Punkt, TempPunktliste1)
        Next i
        Create_Area_from_List(TempPunktliste1, Stromprofilpos_Area)

        j = 0
        ' The generating half goes into both temp lists, and only the extended list receives the
        ' far point below.
        While (((data(j * 2 + 3 + 64) And 255) <> 255) And (j < 64))
            j = j + 1
        End While
        For i = 0 To j - 1
            Temp_Punkt.RPM = data(i * 2 + 5 + 64) * RPM_ZW
            Temp_Punkt.Iac = -(data(i * 2 + 1 + 5 + 64)) * I_ZW
            Add_Point_to_Punktliste(Temp_Punkt, TempPunktliste1)
            Add_Point_to_Punktliste(Temp_Punkt, TempPunktliste2)
        Next i
        ' Adds an extra point to the extended list, with the last generating point's current at
        ' 100 times its speed, unless the profile is empty. This stretches that area far past
        ' maxRPM: a speed byte of 255 with A_maxRPM 5100 gives 510000 rpm.
        If j > 0 Then
            Temp_Punkt.RPM = data(((j - 1) * 2) + 5 + 64) * RPM_ZW * 100
            Temp_Punkt.Iac = -(data(((j - 1) * 2) + 1 + 5 + 64)) * I_ZW
            Add_Point_to_Punktliste(Temp_Punkt, TempPunktliste2)
        End If

        Create_Area_from_List(TempPunktliste1, stromprofilneg_Area)

        Create_Area_from_List(TempPunktliste2, stromprofilneg_verlaengert_Area)

        LORMETRO.T1_Tick = 0

        ' Table 37 is decoded exactly like table 36, filling the second set of profile areas.
        LORMETRO.LORMETRO_DLL.COM_G(37, data)
        j = 0
        While (((data(j * 2 + 3) And 255) <> 255) And (j < 64))
            j = j + 1
        End While
        For i = 0 To j - 1
            Temp_Punkt.RPM = data(i * 2 + 5) * RPM_ZW
            Temp_Punkt.Iac = (data(i * 2 + 1 + 5)) * I_ZW
            Add_Point_to_Punktliste(Temp_Punkt, TempPunktliste1)
        Next i
        Create_Area_from_List(TempPunktliste1, Stromprofilpos2_Area)

        j = 0
        While (((data(j * 2 + 64 + 3) And 255) <> 255) And (j < 64))
            j = j + 1
        End While
        For i = 0 To j - 1
            Temp_Punkt.RPM = data(i * 2 + 5 + 64) * RPM_ZW
            Temp_Punkt.Iac = -(data(i * 2 + 1 + 5 + 64)) * I_ZW
            Add_Point_to_Punktliste(Temp_Punkt, TempPunktliste1)
            Add_Point_to_Punktliste(Temp_Punkt, TempPunktliste2)
        Next i
        If j > 0 Then
            Temp_Punkt.RPM = data(((j - 1) * 2) + 5 + 64) * RPM_ZW * 100
            Temp_Punkt.Iac = -(data(((j - 1) * 2) + 1 + 5 + 64)) * I_ZW
            Add_Point_to_Punktliste(Temp_Punkt, TempPunktliste2)
        End If

        Create_Area_from_List(TempPunktliste1, stromprofilneg2_Area)

        Create_Area_from_List(TempPunktliste2, stromprofilneg2_verlaengert_Area)

    End Sub

    ''' <summary>
    ''' Clears and refills the first ZedGraph polygon of the profile, ParMax and UserMax areas.
    ''' IProfil and ParMax change only after a reload, while UserMax is recomputed on every call.
    ''' </summary>
    Private Sub stromprofile_aktualisieren()
        IProfilMot_Poly_ZG(0, 0).Clear()
        Create_Zedgraph_Polygon_from_Polygonlist(IProfilMot_Area, IProfilMot_Poly_ZG, 0)
        IProfilGen_Poly_ZG(0, 0).Clear()
        Create_Zedgraph_Polygon_from_Polygonlist(IProfilGen_Area, IProfilGen_Poly_ZG, 0)
        ParMax_Poly_ZG(0, 0).Clear()
        Create_Zedgraph_Polygon_from_Polygonlist(ParMax_Area, ParMax_Poly_ZG, 0)
        F_UserMax()
        UserMax_Poly_ZG(0, 0).Clear()
        Create_Zedgraph_Polygon_from_Polygonlist(UserMax_Area, UserMax_Poly_ZG, 0)
    End Sub
    ''' <summary>
    ''' Allocates the fixed capacities of the point, polygon and area buffers. ReDim without
    ''' Preserve discards contents, so calling this after data are loaded empties them all.
    ''' </summary>
    Sub Resize_Areas()
        ' VB upper bounds include the last index, so this holds 20001 points and each temp list
        ' 10001.
        ReDim Punktliste.Punkte(20000)
        ReDim TempPunktliste1.Punkte(10000)
        ReDim TempPunktliste2.Punkte(10000)

        ' 1001 polygons with 513 points each.
        ReDim Polygonliste.Polygone(1000)
        For i = 0 To 1000
            ReDim Polygonliste.Polygone(i).Polygonpunkte(512)
        Next i

        ' Every entry of these area arrays gets 65 polygon slots.
        For i = 0 To KL_Mot_Area.Length - 1
            ReDim KL_Mot_Area(i).Polygon(64)
        Next
        For i = 0 To KL_Gen_Area.Length - 1
            ReDim KL_Gen_Area(i).Polygon(64)
        Next
        For i = 0 To KL_UND_MKL_Mot_Area.Length - 1
            ReDim KL_UND_MKL_Mot_Area(i).Polygon(64)
        Next
        For i = 0 To KL_UND_MKL_Gen_Area.Length - 1
            ReDim KL_UND_MKL_Gen_Area(i).Polygon(64)
        Next
        For i = 0 To KL_UND_MKL_UND_IPROFIL_Mot_Area.Length - 1
            ReDim KL_UND_MKL_UND_IPROFIL_Mot_Area(i).Polygon(64)
        Next

        For i = 0 To KL_UND_MKL_UND_IPROFIL_Gen_Area.Length - 1
            ReDim KL_UND_MKL_UND_IPROFIL_Gen_Area(i).Polygon(64)
        Next

        For i = 0 To Highlight_Area.Length - 1
            ReDim Highlight_Area(i).Polygon(64)
        Next

        ' MKL_Area gets 9 polygon slots and every other area gets 65.
        ReDim MKL_Area.Polygon(8)
        ReDim HwMax_Area.Polygon(64)
        ReDim ParMax_Area.Polygon(64)
        ReDim UserMax_Area.Polygon(64)
        ReDim UserMax_verlaengert_Area.Polygon(64)
        ReDim IProfilMot_Area.Polygon(64)
        ReDim IProfilGen_Area.Polygon(64)
        ReDim IprofilGen_verlaengert_Area.Polygon(64)

        ReDim HwMax_und_MKL_Area.Polygon(64)
        ReDim UserMax_und_IProfilMot_und_MKL_Area.Polygon(64)
        ReDim UserMax_und_IProfilGen_und_MKL_Area.Polygon(64)

        ReDim IProfilMot_und_MKL_Area.Polygon(64)
        ReDim IProfilGen_und_MKL_Area.Polygon(64)

        ReDim Stromprofilpos_Area.Polygon(64)
        ReDim Stromprofilpos2_Area.Polygon(64)

        ReDim stromprofilneg2_Area.Polygon(64)
        ReDim stromprofilneg2_verlaengert_Area.Polygon(64)

        ReDim stromprofilneg_Area.Polygon(64)
        ReDim stromprofilneg_verlaengert_Area.Polygon(64)

    End Sub

End Class
