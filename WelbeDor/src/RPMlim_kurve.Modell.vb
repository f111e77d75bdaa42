Imports System.Math
Imports ZedGraph

Partial Public Class RPMlim_kurve
    Inherits Form

    ' Modellfunktionen, Konturverfolgung und Kennfeldroutinen des Betriebsbereichs.
    ' w = elektrische Kreisfrequenz in rad/s (RPM * Polpaare * PI / 30), iq = Querstrom in A mit Vorzeichen.
    ' Das Modell ist eine Schätzung nach Namen und Kommentaren, bewusst einfach gehalten:
    ' Is² = iq² + Id², Pem = 1,5 * w * psi * iq, Pcu = 0,5 * 3R * Is², Pfe = M0 + M1 * |w| + M2 * w²,
    ' Pecu = E0 + E1 * Is + E2 * Is². Generatorisch liefern die Funktionen Beträge.

#Region "Modell"
    ' Benötigte Strangspannung (verglichen mit REF = A_UZK)
    Friend Function F_MKL_R(ByVal w As Double, ByVal iq As Double) As Double
        Dim ud As Double = A_IdR - w * A_Lq * iq
        Dim uq As Double = A_R * iq + w * (A_KM + A_IdLd)
        Return Sqrt(3) * Sqrt(ud * ud + uq * uq)
    End Function

    Private Function P_em(ByVal w As Double, ByVal iq As Double) As Double
        Return 1.5 * w * A_KmLdLqId * iq
    End Function

    Private Function P_cu(ByVal iq As Double) As Double
        Return 0.5 * A_R3 * (iq * iq + A_Id2)
    End Function

    Private Function P_fe(ByVal w As Double) As Double
        Return A_M0 + A_M1 * Abs(w) + A_M2 * w * w
    End Function

    Private Function P_ecu(ByVal iq As Double) As Double
        Dim Is2 As Double = iq * iq + A_Id2
        Return A_E0 + A_E1 * Sqrt(Is2) + A_E2 * Is2
    End Function

    ' Wirkungsgrad als Bruch; Zähler oder Nenner <= 0 ergibt 0.
    Private Function Quotient(ByVal Zaehler As Double, ByVal Nenner As Double) As Double
        If Zaehler <= 0 Or Nenner <= 0 Then Return 0
        Return Zaehler / Nenner
    End Function

    Friend Function F_Pmech_mot_R(ByVal w As Double, ByVal iq As Double) As Double
        Return P_em(w, iq) - P_fe(w)
    End Function
    Friend Function F_Pmech_gen_R(ByVal w As Double, ByVal iq As Double) As Double
        Return -P_em(w, iq) + P_fe(w)
    End Function
    Friend Function F_Pac_mot_R(ByVal w As Double, ByVal iq As Double) As Double
        Return P_em(w, iq) + P_cu(iq)
    End Function
    Friend Function F_Pac_gen_R(ByVal w As Double, ByVal iq As Double) As Double
        Return -P_em(w, iq) - P_cu(iq)
    End Function
    Friend Function F_Pdc_mot_R(ByVal w As Double, ByVal iq As Double) As Double
        Return F_Pac_mot_R(w, iq) + P_ecu(iq)
    End Function
    Friend Function F_Pdc_gen_R(ByVal w As Double, ByVal iq As Double) As Double
        Return F_Pac_gen_R(w, iq) - P_ecu(iq)
    End Function
    Friend Function F_ETA_Motor_mot_R(ByVal w As Double, ByVal iq As Double) As Double
        Return Quotient(F_Pmech_mot_R(w, iq), F_Pac_mot_R(w, iq))
    End Function
    Friend Function F_ETA_Motor_gen_R(ByVal w As Double, ByVal iq As Double) As Double
        Return Quotient(F_Pac_gen_R(w, iq), F_Pmech_gen_R(w, iq))
    End Function
    Friend Function F_ETA_ecu_mot_R(ByVal w As Double, ByVal iq As Double) As Double
        Return Quotient(F_Pac_mot_R(w, iq), F_Pdc_mot_R(w, iq))
    End Function
    Friend Function F_ETA_ecu_gen_R(ByVal w As Double, ByVal iq As Double) As Double
        Return Quotient(F_Pdc_gen_R(w, iq), F_Pac_gen_R(w, iq))
    End Function
    Friend Function F_ETA_sys_mot_R(ByVal w As Double, ByVal iq As Double) As Double
        Return Quotient(F_Pmech_mot_R(w, iq), F_Pdc_mot_R(w, iq))
    End Function
    Friend Function F_ETA_sys_gen_R(ByVal w As Double, ByVal iq As Double) As Double
        Return Quotient(F_Pdc_gen_R(w, iq), F_Pmech_gen_R(w, iq))
    End Function
    Friend Function F_Pv_mot_R(ByVal w As Double, ByVal iq As Double) As Double
        Return P_cu(iq) + P_fe(w)
    End Function
    Friend Function F_Pv_ecu_R(ByVal w As Double, ByVal iq As Double) As Double
        Return P_ecu(iq)
    End Function
    Friend Function F_Pv_sys_R(ByVal w As Double, ByVal iq As Double) As Double
        Return F_Pv_mot_R(w, iq) + F_Pv_ecu_R(w, iq)
    End Function
#End Region

#Region "Konturverfolgung"
    ' Schreibt (w, iq) als (Drehzahl, Strom) in TempPunktliste1.
    Private Sub fwrite_xy(ByVal x As Double, ByVal y As Double)
        Dim P As Punkt
        P.RPM = x * 30 / (PI * A_PolePairs)
        P.Iac = y
        Add_Point_to_Punktliste(P, TempPunktliste1)
    End Sub

    ' Winkel von P - E in [0, 2PI)
    Private Function my_atan2(ByVal P As Koord4D, ByVal E As Koord4D) As Double
        Dim a As Double = Atan2(P.y - E.y, P.x - E.x)
        If a < 0 Then a += 2 * PI
        Return a
    End Function

    Private Function Punkt4D(ByVal x As Double, ByVal y As Double, ByVal f As Func(Of Double, Double, Double)) As Koord4D
        Punkt4D.x = x
        Punkt4D.y = y
        Punkt4D.z = f(x, y)
    End Function

    ' Ecken der Box: EA rechts unten, EB rechts oben, EC links oben, ED links unten.
    ' q = 1: w 0..x_max, iq 0..y_max; q = 4: w 0..x_max, iq y_min..0.
    Private Sub initBOX_Ecken(ByVal q As Integer, ByVal f As Func(Of Double, Double, Double))
        Dim unten As Double = 0
        Dim oben As Double = y_max
        If q = 4 Then
            unten = y_min
            oben = 0
        End If
        EA = Punkt4D(x_max, unten, f)
        EB = Punkt4D(x_max, oben, f)
        EC = Punkt4D(0, oben, f)
        ED = Punkt4D(0, unten, f)
    End Sub

    Private Sub initBOX_Winkel(ByRef E As Koord4D)
        weEA = my_atan2(EA, E)
        weEB = my_atan2(EB, E)
        weEC = my_atan2(EC, E)
        weED = my_atan2(ED, E)
    End Sub

    ' Größter Wert von f auf der Strecke A -> B: erst abtasten, dann um das beste Raster verfeinern.
    Private Sub z_max(ByVal A As Koord4D, ByVal B As Koord4D, ByRef E As Koord4D, ByVal f As Func(Of Double, Double, Double))
        Const n As Integer = 50
        Dim bestes As Double = 0
        Dim zbest As Double = Double.MinValue
        Dim z As Double
        For k As Integer = 0 To n
            z = f(A.x + k / n * (B.x - A.x), A.y + k / n * (B.y - A.y))
            If z > zbest Then
                zbest = z
                bestes = k / n
            End If
        Next
        Dim lo As Double = Max(0, bestes - 1 / n)
        Dim hi As Double = Min(1, bestes + 1 / n)
        Dim m1, m2 As Double
        For k As Integer = 1 To 40
            m1 = lo + (hi - lo) / 3
            m2 = hi - (hi - lo) / 3
            If f(A.x + m1 * (B.x - A.x), A.y + m1 * (B.y - A.y)) < f(A.x + m2 * (B.x - A.x), A.y + m2 * (B.y - A.y)) Then lo = m1 Else hi = m2
        Next
        E = Punkt4D(A.x + (lo + hi) / 2 * (B.x - A.x), A.y + (lo + hi) / 2 * (B.y - A.y), f)
    End Sub

    ' Halbierungsverfahren für f = REF auf der Strecke A - B.
    Private Sub snitz(ByVal A As Koord4D, ByVal B As Koord4D, ByRef P As Koord4D, ByVal f As Func(Of Double, Double, Double))
        Dim sa As Integer = Sign(f(A.x, A.y) - REF)
        Dim lo As Double = 0
        Dim hi As Double = 1
        Dim m As Double
        For k As Integer = 1 To 50
            m = (lo + hi) / 2
            P = Punkt4D(A.x + m * (B.x - A.x), A.y + m * (B.y - A.y), f)
            If Abs(P.z - REF) <= ref_tol Then Exit For
            If Sign(P.z - REF) = sa Then lo = m Else hi = m
        Next
    End Sub

    ' Abstand von Eye bis zum Boxrand (ED links unten bis EB rechts oben) in Richtung Radial.
    Private Function Randabstand() As Double
        Dim t As Double = Double.MaxValue
        If Radial.x > 0.000000000001 Then t = Min(t, (EB.x - Eye.x) / Radial.x)
        If Radial.x < -0.000000000001 Then t = Min(t, (ED.x - Eye.x) / Radial.x)
        If Radial.y > 0.000000000001 Then t = Min(t, (EB.y - Eye.y) / Radial.y)
        If Radial.y < -0.000000000001 Then t = Min(t, (ED.y - Eye.y) / Radial.y)
        Return Max(0, t)
    End Function

    ' Strahl von Eye unter dem Winkel beta: erster Übergang f = REF (Raster, dann snitz) nach P1,
    ' ohne Übergang der Boxrand.
    Private Sub Strahl(ByVal f As Func(Of Double, Double, Double))
        Radial.x = Cos(beta)
        Radial.y = Sin(beta)
        Dim tmax As Double = Randabstand()
        Dim h As Double = Min(d_abstand, tmax / 32)
        Dim s0 As Integer = Sign(Eye.z - REF)
        Dim t0 As Double = 0
        Dim t1 As Double = 0
        Do While h > 0 And t1 < tmax
            t1 = Min(t0 + h, tmax)
            P6 = Punkt4D(Eye.x + t1 * Radial.x, Eye.y + t1 * Radial.y, f)
            If Sign(P6.z - REF) <> s0 Then
                snitz(Punkt4D(Eye.x + t0 * Radial.x, Eye.y + t0 * Radial.y, f), P6, P1, f)
                Exit Sub
            End If
            t0 = t1
        Loop
        P1 = Punkt4D(Eye.x + tmax * Radial.x, Eye.y + tmax * Radial.y, f)
    End Sub

    ' Strahlen von Eye im Winkelbereich bmin..bmax (Schritt def_ab Grad, der letzte genau bmax).
    Private Sub xLOOP(ByVal bmin As Double, ByVal bmax As Double, ByVal f As Func(Of Double, Double, Double), Optional ByVal Grenzen_merken As Boolean = False)
        Dim Schritt As Double = def_ab * G2R
        Dim n As Integer = Max(1, CInt(Ceiling((bmax - bmin) / Schritt - 0.000001)))
        For k As Integer = 0 To n
            beta = If(k = n, bmax, bmin + k * Schritt)
            Strahl(f)
            fwrite_xy(P1.x, P1.y)
            If Grenzen_merken Then
                x_max = Max(x_max, P1.x)
                x_min = Min(x_min, P1.x)
                y_max = Max(y_max, P1.y)
                y_min = Min(y_min, P1.y)
            End If
        Next
    End Sub

    ' Spannungsgrenze vom Ursprung aus; merkt sich die Ausdehnung für die Boxen der Kennfelder.
    Private Sub xLOOP_MKL(ByVal bmin As Double, ByVal bmax As Double)
        x_max = 0
        x_min = 0
        y_max = 0
        y_min = 0
        xLOOP(bmin, bmax, AddressOf F_MKL_R, True)
    End Sub

    Private Function create_mot(ByVal i As Integer) As Punkt
        Return Kennlinie_anlegen(i, KL_Mot_Area, KL_UND_MKL_Mot_Area, KL_UND_MKL_UND_IPROFIL_Mot_Area, UserMax_und_IProfilMot_und_MKL_Area, KL_UND_MKL_Mot_Poly_ZG, KL_UND_MKL_UND_IPROFIL_Mot_Poly_ZG)(1)
    End Function

    Private Function create_gen(ByVal i As Integer) As Punkt
        Return Kennlinie_anlegen(i, KL_Gen_Area, KL_UND_MKL_Gen_Area, KL_UND_MKL_UND_IPROFIL_Gen_Area, UserMax_und_IProfilGen_und_MKL_Area, KL_UND_MKL_Gen_Poly_ZG, KL_UND_MKL_UND_IPROFIL_Gen_Poly_ZG)(0)
    End Function

    ' Fläche i aus TempPunktliste1, geschnitten mit MKL_Area und mit dem Nutzbereich; gibt die
    ' Schnittpunkte des MKL-Schnitts zurück.
    Private Function Kennlinie_anlegen(ByVal i As Integer, ByVal KL() As Area, ByVal KL_MKL() As Area, ByVal KL_MKL_IP() As Area, ByRef Nutzbereich As Area, ByVal ZG(,) As PointPairList, ByVal ZG_IP(,) As PointPairList) As Punkt()
        Dim sp() As Punkt
        KL(i).Count = 0
        Create_Area_from_List(TempPunktliste1, KL(i))
        sp = Polygon_Clip(KL(i), MKL_Area, KL_MKL(i))
        Polygon_Clip(KL(i), Nutzbereich, KL_MKL_IP(i))
        Create_Zedgraph_Polygon_from_Polygonlist(KL_MKL(i), ZG, i)
        Create_Zedgraph_Polygon_from_Polygonlist(KL_MKL_IP(i), ZG_IP, i)
        Return sp
    End Function
#End Region

#Region "Kennfelder P_dc und Pv"
    Private Sub F_P_dc_mot_Poly()
        Leistung_Poly(True, AddressOf F_Pdc_mot_R)
    End Sub

    Private Sub F_P_dc_mot_Highlight()
        Highlight_Kennlinie(True, AddressOf F_P_dc_mot_Poly)
    End Sub

    Private Sub F_P_dc_gen()
        Schrittweite = Obergrenze / 100 * Schrittweite_prozent
        Untergrenze = Schrittweite
        Clear_Zedgraph_List_Array(KL_UND_MKL_UND_IPROFIL_Gen_Poly_ZG)
        Clear_Zedgraph_List_Array(KL_UND_MKL_Gen_Poly_ZG)
        initBOX_Ecken(4, AddressOf F_Pdc_gen_R)
        z_max(EA, EB, Eye, AddressOf F_Pdc_gen_R)
        initBOX_Winkel(Eye)
        For Grenze As Integer = 0 To CInt((Obergrenze - Untergrenze) / Schrittweite) + 1
            REF = Grenze * Schrittweite
            If REF > 0 Then
                Leistung_Poly(False, AddressOf F_Pdc_gen_R)
                create_gen(Grenze)
            End If
        Next
    End Sub

    Private Sub F_P_dc_gen_Highlight()
        Highlight_Kennlinie(False, Sub() Leistung_Poly(False, AddressOf F_Pdc_gen_R))
    End Sub

    ' Linie P = REF um Eye wie bei P_ac: motorisch ab dem Übergang links oben, generatorisch ab 90°.
    Private Sub Leistung_Poly(ByVal mot As Boolean, ByVal f As Func(Of Double, Double, Double))
        TOL = 0.000001
        def_ab = 2
        d_abstand = 2000
        If REF < Eye.z Then
            ref_tol = Abs(REF * TOL)
            fwrite_xy(Eye.x, Eye.y)
            If Not mot Then
                beta_min = 90 * G2R
            ElseIf REF >= EC.z Then
                snitz(EC, Eye, P0, f)
                beta_min = my_atan2(P0, Eye)
            Else
                fwrite_xy(EC.x, EC.y)
                snitz(ED, EC, P0, f)
                beta_min = my_atan2(P0, Eye)
            End If
            beta_max = 270 * G2R
            xLOOP(beta_min, beta_max, f)
        End If
    End Sub

    ' Hervorgehobene Linie bei highlight Prozent von Obergrenze, geschnitten mit MKL_Area.
    Private Sub Highlight_Kennlinie(ByVal mot As Boolean, ByVal Poly As Action)
        Dim a As Integer = If(mot, 1, 3)
        Dim ZG(,) As PointPairList = If(mot, KL_Highlight_Rahmen_Mot_ZG, KL_Highlight_Rahmen_Gen_ZG)
        Clear_Zedgraph_List_Array(ZG)
        Highlight_Area(a).Count = 0
        Highlight_Area(a + 1).Count = 0
        REF = Obergrenze / 100 * highlight
        Poly()
        Create_Area_from_List(TempPunktliste1, Highlight_Area(a))
        Polygon_Clip(Highlight_Area(a), MKL_Area, Highlight_Area(a + 1))
        Create_Zedgraph_Polygon_from_Polygonlist(Highlight_Area(a + 1), ZG, 0)
    End Sub

    ' Verlustkennfeld: Ringe Pv = REF um den Ursprung, nach außen wachsend (q = 1 motorisch, q = 4 generatorisch).
    Private Sub Verlustkarte(ByVal q As Integer, ByVal f As Func(Of Double, Double, Double))
        Schrittweite = Obergrenze / 100 * Schrittweite_prozent
        Untergrenze = Schrittweite
        If q = 1 Then
            Clear_Zedgraph_List_Array(KL_UND_MKL_UND_IPROFIL_Mot_Poly_ZG)
            Clear_Zedgraph_List_Array(KL_UND_MKL_Mot_Poly_ZG)
        Else
            Clear_Zedgraph_List_Array(KL_UND_MKL_UND_IPROFIL_Gen_Poly_ZG)
            Clear_Zedgraph_List_Array(KL_UND_MKL_Gen_Poly_ZG)
        End If
        For Grenze As Integer = 1 To Obergrenze \ Schrittweite
            REF = Grenze * Schrittweite
            Verlust_Poly(q, f)
            If q = 1 Then create_mot(Grenze) Else create_gen(Grenze)
        Next
    End Sub

    ' Die Strahlen enden auch knapp (0,2 %) innerhalb der Spannungsgrenze (gleicher Ursprung wie F_MKL): so bleibt jeder Ring nach
    ' dem Schnitt mit MKL_Area bei höchstens 100 Punkten, wie Rahmen sie für die Verlustkennfelder erwartet.
    Private Sub Verlust_Poly(ByVal q As Integer, ByVal f As Func(Of Double, Double, Double))
        Dim g As Func(Of Double, Double, Double) = Function(w, iq) REF + Max(f(w, iq) - REF, (F_MKL_R(w, iq) / A_UZK - 0.998) * REF)
        TOL = 0.000001
        def_ab = 2
        d_abstand = 2000
        ref_tol = Abs(REF * TOL)
        initBOX_Ecken(q, f)
        Eye = Punkt4D(0, 0, f)
        initBOX_Winkel(Eye)
        If REF > Eye.z Then
            fwrite_xy(Eye.x, Eye.y)
            If q = 1 Then xLOOP(0, 90 * G2R, g) Else xLOOP(270 * G2R, 360 * G2R, g)
        End If
    End Sub

    Private Sub F_PV_Motor_mot()
        Verlustkarte(1, AddressOf F_Pv_mot_R)
    End Sub
    Private Sub F_PV_Motor_mot_Highlight()
        Highlight_Kennlinie(True, Sub() Verlust_Poly(1, AddressOf F_Pv_mot_R))
    End Sub
    Private Sub F_PV_Motor_gen()
        Verlustkarte(4, AddressOf F_Pv_mot_R)
    End Sub
    Private Sub F_PV_Motor_gen_Highlight()
        Highlight_Kennlinie(False, Sub() Verlust_Poly(4, AddressOf F_Pv_mot_R))
    End Sub
    Private Sub F_PV_ECU_mot()
        Verlustkarte(1, AddressOf F_Pv_ecu_R)
    End Sub
    Private Sub F_PV_ECU_mot_Highlight()
        Highlight_Kennlinie(True, Sub() Verlust_Poly(1, AddressOf F_Pv_ecu_R))
    End Sub
    Private Sub F_PV_ECU_gen()
        Verlustkarte(4, AddressOf F_Pv_ecu_R)
    End Sub
    Private Sub F_PV_ECU_gen_Highlight()
        Highlight_Kennlinie(False, Sub() Verlust_Poly(4, AddressOf F_Pv_ecu_R))
    End Sub
    Private Sub F_PV_System_mot()
        Verlustkarte(1, AddressOf F_Pv_sys_R)
    End Sub
    Private Sub F_PV_System_mot_Highlight()
        Highlight_Kennlinie(True, Sub() Verlust_Poly(1, AddressOf F_Pv_sys_R))
    End Sub
    Private Sub F_PV_System_gen()
        Verlustkarte(4, AddressOf F_Pv_sys_R)
    End Sub
    Private Sub F_PV_System_gen_Highlight()
        Highlight_Kennlinie(False, Sub() Verlust_Poly(4, AddressOf F_Pv_sys_R))
    End Sub
#End Region

#Region "Ereignisse"
    ' ZedGraph legt das Fenster von zg2 schon im Konstruktor an; wird zg2 in Load verborgen (kein Farbbalken),
    ' bleibt es unter Mono ohne das Formular als Elternfenster und erscheint später nicht. Neu einhängen.
    Private Sub RPMlim_kurve_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim i As Integer = Controls.GetChildIndex(zg2)
        Controls.Remove(zg2)
        Controls.Add(zg2)
        Controls.SetChildIndex(zg2, i)
    End Sub

    ' Umrissmarker ein/aus
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If RPMlim_kurve_geladen = 1 Then Set_Zedgraph_Polygons()
    End Sub

    ' Eisenverlust M0 (wie NumericUpDown15 für M1 und NumericUpDown12 für M2)
    Private Sub NumericUpDown6_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown6.ValueChanged
        A_M0 = NumericUpDown6.Value
    End Sub

    ' Tooltip der Kurvenpunkte
    Private Function zg1_PointValueEvent(ByVal sender As ZedGraphControl, ByVal pane As GraphPane, ByVal curve As CurveItem, ByVal iPt As Integer) As String Handles zg1.PointValueEvent
        Dim pt As PointPair = curve(iPt)
        Return Format(pt.X, "0") & " RPM, " & Format(pt.Y, "0.0") & " A"
    End Function
#End Region

End Class
