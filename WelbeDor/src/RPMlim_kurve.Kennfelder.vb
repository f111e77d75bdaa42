' Draws contour lines of efficiency and power maps as ZedGraph polygons, for the motoring side
' (quadrant 1) and the generating side (quadrant 4). Each map has a driver routine that clears its
' plot lists, sets up the box corners and the point Eye through a callback for that map, then
' steps REF over the levels. A Poly routine traces one contour at the current REF: it writes Eye
' first, then sweeps angles around Eye with xLOOP. A Highlight routine traces one chosen level and
' clips it against MKL_Area. All of these share class state (REF, TOL, ref_tol, def_ab, d_abstand,
' beta_min, beta_max, Eye, TempPunktliste1), so a map's driver must run before its Poly or
' Highlight routines, and REF must be set right before each Poly call.
Imports System.Math
Imports ZedGraph

Partial Public Class RPMlim_kurve
    Inherits Form
    'für Präcision der Punkteliste
    'Abstand für Punkte wegen Überschneidung
    'Abstand für Winkel
    'Referenzwert gerade in Berechnung
    'max und min Winkel

    'Umrechnungsfaktor Grad in Rad

    'Numerische Momentenkennfelddaten in ZedGraphformat

    '--------Iprofil für  Monitor----ZEDGRAPH Darstellung ------

    'Eine temporäre Liste für Punkte

    'Zu benutzende Referenzschleife
    'welches Kennfeld soll gehighlightet werden?

#Region "Wirkungsgrade"
#Region "Motor_generatorisch"
    '-----Wirkungsrad Motor generatorisch Verwaltung-----------------------------------------------
    Private Sub F_Eta_Motor_gen()
        ' Both generator-side ZedGraph lists are emptied first, so a redraw with a different map
        ' does not keep lines from the previous one.
        Clear_Zedgraph_List_Array(KL_UND_MKL_UND_IPROFIL_Gen_Poly_ZG)
        Clear_Zedgraph_List_Array(KL_UND_MKL_Gen_Poly_ZG)
        'Box 
        '4=4. Quadrant
        initBOX_Ecken(4, AddressOf F_ETA_Motor_gen_R)

        ' z_max fills Eye from the EA–EB pair using this map's callback. Eye.z becomes the ceiling
        ' that every later Poly call compares REF against, so this must run before the level loop.
        z_max(EA, EB, Eye, AddressOf F_ETA_Motor_gen_R)
        'Erstellen der richtigen Eye-Winkel        
        initBOX_Winkel(Eye)


        Dim i As Integer
        Dim Grenze As Integer
        ' aufteilen Referenzschleife
        For i = 0 To 100
            ' Resets the 101 area slots 0..100 without reallocating them, so both arrays must hold
            ' at least 101 entries.
            KL_Gen_Area(i).Count = 0
            KL_UND_MKL_Gen_Area(i).Count = 0
        Next
        ' Draws nothing when the limits are reversed or the step is wider than the range.
        ' Schrittweite must be nonzero, because the next line divides by it.
        If Untergrenze <= Obergrenze And Schrittweite <= (Obergrenze - Untergrenze) Then
            ' Grenze counts step indices rather than percents. For example, Untergrenze 50,
            ' Obergrenze 95 and Schrittweite 5 give Grenze 10 to 19.
            For Grenze = (Untergrenze \ Schrittweite) To (Obergrenze \ Schrittweite)
                ' Converts the percent to a fraction: Grenze 10 with step 5 gives REF 0.5, and
                ' Grenze 19 gives 0.95.
                REF = Grenze * Schrittweite / 100
                ' A zero level (for example Untergrenze 0, which makes Grenze 0) is skipped, so no
                ' contour is traced at REF 0.
                If REF > 0 Then
                    F_Eta_Motor_gen_Poly()
                    ' create_gen runs straight after the Poly trace for the same Grenze. Its
                    ' returned Punkt anchors the label.
                    Dim Prozentlabel As Punkt = create_gen(Grenze)
                    ' The label value is the percent Grenze*Schrittweite, not REF. The third flag
                    ' is False in the level loop and True for highlights; the fourth is False on
                    ' the generator side and True on the motor side.
                    positionlabel(Prozentlabel, Grenze * Schrittweite, False, False)
                End If
            Next
        End If
    End Sub

    Private Sub F_Eta_Motor_gen_Poly()
        'berechnung der Punkte Poly bei REF
        TOL = 1.0E-06
        def_ab = 0.5
        d_abstand = 2000
        ref_tol = Abs(REF * TOL)
        ' A level at or above Eye.z has no contour below the peak, so nothing is traced for it.
        If REF < Eye.z Then
            ' Eye is written as the first point, the common centre of the angular sweep.
            fwrite_xy(Eye.x, Eye.y)

            ' The sweep covers the half-turn from 90 to 270 degrees; G2R converts degrees to
            ' radians for the callback.
            beta_min = 90 * G2R
            beta_max = 270 * G2R
            xLOOP(beta_min, beta_max, AddressOf F_ETA_Motor_gen_R)
        End If

    End Sub

    ''' <summary>
    ''' Traces one level chosen by highlight and draws it into the generator highlight list, using
    ''' slot 3 for the raw polygon and slot 4 for the clipped one.
    ''' </summary>
    Private Sub F_Eta_Motor_gen_Highlight()
        Clear_Zedgraph_List_Array(KL_Highlight_Rahmen_Gen_ZG)
        Highlight_Area(3).Count = 0
        Highlight_Area(4).Count = 0
        Dim Prozentlabel(1) As Punkt
        ' highlight is a percent; for example, 85 gives REF 0.85, the same scale as the level
        ' loop.
        REF = highlight / 100
        F_Eta_Motor_gen_Poly()
        ' Reads the point list left by the Poly call just above, so these two calls must stay in
        ' this order.
        Create_Area_from_List(TempPunktliste1, Highlight_Area(3))
        ' Polygon_Clip cuts the contour to MKL_Area and returns two label points. The generator
        ' side labels at index 0, and the motor side at index 1.
        Prozentlabel = Polygon_Clip(Highlight_Area(3), MKL_Area, Highlight_Area(4))
        positionlabel(Prozentlabel(0), highlight, True, False)
        Create_Zedgraph_Polygon_from_Polygonlist(Highlight_Area(4), KL_Highlight_Rahmen_Gen_ZG, 0)
    End Sub
#End Region

#Region "Motor_motorisch"

    '-----Wirkungsrad Motor motorisch-----


    Private Sub F_Eta_ECU_mot()

        ' Clears the motor-side lists instead of the generator ones, so both quadrants can be
        ' shown at the same time.
        Clear_Zedgraph_List_Array(KL_UND_MKL_UND_IPROFIL_Mot_Poly_ZG)
        Clear_Zedgraph_List_Array(KL_UND_MKL_Mot_Poly_ZG)
        'Box 
        '1=1. Quadrant
        initBOX_Ecken(1, AddressOf F_ETA_ecu_mot_R)
        ' Eye comes from EA and EB as in the generator routine, but through the motor callback and
        ' the quadrant-1 box.
        z_max(EA, EB, Eye, AddressOf F_ETA_ecu_mot_R)
        'Erstellen der richtigen Eye-Winkel        
        initBOX_Winkel(Eye)


        Dim i As Integer
        Dim Grenze As Integer
        For i = 0 To 100
            KL_Mot_Area(i).Count = 0
            KL_UND_MKL_Mot_Area(i).Count = 0
        Next

        If Untergrenze <= Obergrenze And Schrittweite <= (Obergrenze - Untergrenze) Then
            For Grenze = (Untergrenze \ Schrittweite) To (Obergrenze \ Schrittweite)
                REF = Grenze * Schrittweite / 100
                If REF > 0 Then
                    F_Eta_ECU_mot_Poly()
                    Dim Prozentlabel As Punkt = create_mot(Grenze)
                    positionlabel(Prozentlabel, Grenze * Schrittweite, False, True)
                End If
            Next
        End If
    End Sub

    Private Sub F_Eta_ECU_mot_Poly()
        TOL = 1.0E-06
        def_ab = 0.5
        d_abstand = 2000
        ref_tol = Abs(REF * TOL)
        If REF < Eye.z Then
            fwrite_xy(Eye.x, Eye.y)

            ' If REF is not below EC's value, the contour's start is sought on the EC–Eye edge.
            ' Otherwise EC itself is written as a point and the start is sought on the ED–EC edge.
            If REF >= EC.z Then
                snitz(EC, Eye, P0, AddressOf F_ETA_ecu_mot_R)
            Else
                fwrite_xy(EC.x, EC.y)
                snitz(ED, EC, P0, AddressOf F_ETA_ecu_mot_R)
            End If

            ' The sweep starts at the direction from Eye to the point P0 that snitz set, and
            ' always ends at 270 degrees.
            beta_min = my_atan2(P0, Eye)
            beta_max = 270 * G2R
            xLOOP(beta_min, beta_max, AddressOf F_ETA_ecu_mot_R)
        End If

    End Sub


    ''' <summary>
    ''' Uses highlight slots 1 and 2 and the motor highlight list, so it does not overwrite a
    ''' generator highlight.
    ''' </summary>
    Private Sub F_Eta_ECU_mot_Highlight()
        Clear_Zedgraph_List_Array(KL_Highlight_Rahmen_Mot_ZG)
        Highlight_Area(1).Count = 0
        Highlight_Area(2).Count = 0
        Dim Prozentlabel(1) As Punkt
        REF = highlight / 100
        F_Eta_ECU_mot_Poly()
        Create_Area_from_List(TempPunktliste1, Highlight_Area(1))
        Prozentlabel = Polygon_Clip(Highlight_Area(1), MKL_Area, Highlight_Area(2))
        ' The motor side takes the second label point returned by Polygon_Clip.
        positionlabel(Prozentlabel(1), highlight, True, True)
        Create_Zedgraph_Polygon_from_Polygonlist(Highlight_Area(2), KL_Highlight_Rahmen_Mot_ZG, 0)
    End Sub

#End Region

#Region "Gen_generatorisch"
    '---------------------F_Eta_ECU_gen_Kennfeld---Feb 2016  
    Private Sub F_Eta_ECU_gen()
        Clear_Zedgraph_List_Array(KL_UND_MKL_UND_IPROFIL_Gen_Poly_ZG)
        Clear_Zedgraph_List_Array(KL_UND_MKL_Gen_Poly_ZG)
        'Box 
        '4=4. Quadrant
        initBOX_Ecken(4, AddressOf F_ETA_ecu_gen_R)
        ' EB and EA are passed in the reverse order from the other efficiency maps.
        z_max(EB, EA, Eye, AddressOf F_ETA_ecu_gen_R)
        'Erstellen der richtigen Eye-Winkel        
        initBOX_Winkel(Eye)


        Dim i As Integer
        Dim Grenze As Integer
        For i = 0 To 100
            KL_Gen_Area(i).Count = 0
            KL_UND_MKL_Gen_Area(i).Count = 0
        Next

        If Untergrenze <= Obergrenze And Schrittweite <= (Obergrenze - Untergrenze) Then
            For Grenze = (Untergrenze \ Schrittweite) To (Obergrenze \ Schrittweite)
                REF = Grenze * Schrittweite / 100
                If REF > 0 Then
                    F_Eta_ECU_gen_Poly()
                    Dim Prozentlabel As Punkt = create_gen(Grenze)
                    positionlabel(Prozentlabel, Grenze * Schrittweite, False, False)
                End If
            Next
        End If
    End Sub


    Private Sub F_Eta_ECU_gen_Poly()
        TOL = 1.0E-06
        def_ab = 0.5
        d_abstand = 2000
        ref_tol = Abs(REF * TOL)
        If REF < Eye.z Then
            fwrite_xy(Eye.x, Eye.y)

            beta_min = 90 * G2R
            beta_max = 270 * G2R
            xLOOP(beta_min, beta_max, AddressOf F_ETA_ecu_gen_R)
        End If
    End Sub


    Private Sub F_Eta_ECU_gen_Highlight()
        Clear_Zedgraph_List_Array(KL_Highlight_Rahmen_Gen_ZG)
        Highlight_Area(3).Count = 0
        Highlight_Area(4).Count = 0
        Dim Prozentlabel(1) As Punkt
        REF = highlight / 100
        F_Eta_ECU_gen_Poly()
        Create_Area_from_List(TempPunktliste1, Highlight_Area(3))
        Prozentlabel = Polygon_Clip(Highlight_Area(3), MKL_Area, Highlight_Area(4))
        positionlabel(Prozentlabel(0), highlight, True, False)
        Create_Zedgraph_Polygon_from_Polygonlist(Highlight_Area(4), KL_Highlight_Rahmen_Gen_ZG, 0)
    End Sub
#End Region

#End Region

#Region "M_sys"
#Region "M_sys_mot"
    '---------------------F_Eta_sys_mot_Kennfeld---Feb 2016

    Private Sub F_Eta_SYS_Mot()
        Clear_Zedgraph_List_Array(KL_UND_MKL_UND_IPROFIL_Mot_Poly_ZG)
        Clear_Zedgraph_List_Array(KL_UND_MKL_Mot_Poly_ZG)
        'Box 
        '1=1. Quadrant
        initBOX_Ecken(1, AddressOf F_ETA_sys_mot_R)
        ' The system efficiency map sets up its Eye exactly like the motor efficiency map, only
        ' with its own callback.
        z_max(EA, EB, Eye, AddressOf F_ETA_sys_mot_R)
        'Erstellen der richtigen Eye-Winkel        
        initBOX_Winkel(Eye)


        Dim i As Integer
        Dim Grenze As Integer
        For i = 0 To 100
            KL_Mot_Area(i).Count = 0
            KL_UND_MKL_Mot_Area(i).Count = 0
        Next

        If Untergrenze <= Obergrenze And Schrittweite <= (Obergrenze - Untergrenze) Then
            For Grenze = (Untergrenze \ Schrittweite) To (Obergrenze \ Schrittweite)
                REF = Grenze * Schrittweite / 100
                If REF > 0 Then
                    F_Eta_SYS_mot_Poly()
                    Dim Prozentlabel As Punkt = create_mot(Grenze)
                    positionlabel(Prozentlabel, Grenze * Schrittweite, False, True)
                End If
            Next
        End If
    End Sub

    Private Sub F_Eta_SYS_mot_Poly()
        'berechnung der Punkte Poly bei REF
        TOL = 1.0E-06
        def_ab = 0.5
        d_abstand = 2000
        ref_tol = Abs(REF * TOL)
        If REF < Eye.z Then
            fwrite_xy(Eye.x, Eye.y)

            ' Unlike F_Eta_ECU_mot_Poly, there is no EC branch: the start is always sought on the
            ' EC–Eye edge, whatever REF is.
            snitz(EC, Eye, P0, AddressOf F_ETA_sys_mot_R)
            beta_min = my_atan2(P0, Eye)
            beta_max = 270 * G2R
            xLOOP(beta_min, beta_max, AddressOf F_ETA_sys_mot_R)
        End If

    End Sub

    Private Sub F_Eta_SYS_mot_Highlight()
        Clear_Zedgraph_List_Array(KL_Highlight_Rahmen_Mot_ZG)
        Highlight_Area(1).Count = 0
        Highlight_Area(2).Count = 0
        Dim Prozentlabel(1) As Punkt
        REF = highlight / 100
        ' Same Poly-then-area order as the other highlight routines; TempPunktliste1 must come
        ' from this call.
        F_Eta_SYS_mot_Poly()
        Create_Area_from_List(TempPunktliste1, Highlight_Area(1))
        Prozentlabel = Polygon_Clip(Highlight_Area(1), MKL_Area, Highlight_Area(2))
        positionlabel(Prozentlabel(1), highlight, True, True)
        Create_Zedgraph_Polygon_from_Polygonlist(Highlight_Area(2), KL_Highlight_Rahmen_Mot_ZG, 0)
    End Sub
#End Region

#Region "M_sys_gen"
    Private Sub F_Eta_SYS_gen()
        Clear_Zedgraph_List_Array(KL_UND_MKL_UND_IPROFIL_Gen_Poly_ZG)
        Clear_Zedgraph_List_Array(KL_UND_MKL_Gen_Poly_ZG)
        'Box 
        '4=4. Quadrant
        initBOX_Ecken(4, AddressOf F_ETA_sys_gen_R)
        ' System generator map: same setup as the motor generator map, with F_ETA_sys_gen_R as the
        ' callback.
        z_max(EA, EB, Eye, AddressOf F_ETA_sys_gen_R)
        'Erstellen der richtigen Eye-Winkel        
        initBOX_Winkel(Eye)

        Dim i As Integer
        Dim Grenze As Integer
        ' aufteilen Referenzschleife
        For i = 0 To 100
            KL_Gen_Area(i).Count = 0
            KL_UND_MKL_Gen_Area(i).Count = 0
        Next

        If Untergrenze <= Obergrenze And Schrittweite <= (Obergrenze - Untergrenze) Then
            For Grenze = (Untergrenze \ Schrittweite) To (Obergrenze \ Schrittweite)
                REF = Grenze * Schrittweite / 100
                If REF > 0 Then
                    F_Eta_SYS_gen_Poly()
                    Dim Prozentlabel As Punkt = create_gen(Grenze)
                    positionlabel(Prozentlabel, Grenze * Schrittweite, False, False)
                End If
            Next
        End If
    End Sub

    Private Sub F_Eta_SYS_gen_Poly()
        'berechnung der Punkte Poly bei REF
        TOL = 1.0E-06
        def_ab = 0.5
        d_abstand = 2000
        ref_tol = Abs(REF * TOL)
        If REF < Eye.z Then
            fwrite_xy(Eye.x, Eye.y)

            beta_min = 90 * G2R
            beta_max = 270 * G2R
            ' Full half-turn from 90 to 270 degrees, with no edge search, as in the other
            ' generator efficiency traces.
            xLOOP(beta_min, beta_max, AddressOf F_ETA_sys_gen_R)
        End If

    End Sub

    Private Sub F_Eta_SYS_gen_Highlight()
        Clear_Zedgraph_List_Array(KL_Highlight_Rahmen_Gen_ZG)
        Highlight_Area(3).Count = 0
        Highlight_Area(4).Count = 0
        Dim Prozentlabel(1) As Punkt
        REF = highlight / 100
        F_Eta_SYS_gen_Poly()
        Create_Area_from_List(TempPunktliste1, Highlight_Area(3))
        Prozentlabel = Polygon_Clip(Highlight_Area(3), MKL_Area, Highlight_Area(4))
        positionlabel(Prozentlabel(0), highlight, True, False)
        Create_Zedgraph_Polygon_from_Polygonlist(Highlight_Area(4), KL_Highlight_Rahmen_Gen_ZG, 0)
    End Sub

#End Region

#End Region

#Region "leistung"
#Region "mech"
#Region "mech_mot"
    '-------------------------F_pmech_Kennfeld_mot-------------12.2011
    Private Sub F_P_mech_mot()

        ' The power maps derive the step from the upper limit. For example, Obergrenze 100000 and
        ' Schrittweite_prozent 10 give a step of 10000, and Untergrenze is set to that step,
        ' overwriting any earlier value.
        Schrittweite = Obergrenze / 100 * Schrittweite_prozent
        Untergrenze = Schrittweite
        Clear_Zedgraph_List_Array(KL_UND_MKL_UND_IPROFIL_Mot_Poly_ZG)
        Clear_Zedgraph_List_Array(KL_UND_MKL_Mot_Poly_ZG)

        initBOX_Ecken(1, AddressOf F_Pmech_mot_R)

        ' Eye is not searched for here: it is set at EB's x with y reduced to 90 percent, and its
        ' z is read directly from the callback.
        Eye.x = EB.x
        Eye.y = EB.y * 0.9

        'schreiben von Eye.z und Eye.phase
        Eye.z = F_Pmech_mot_R(Eye.x, Eye.y)

        initBOX_Winkel(Eye)

        Dim Grenze As Integer

        ' (1 ist Pmech muss korregiert werden wenn anderer Referenzwert benutzt wird)
        For Grenze = 0 To CInt((Obergrenze - Untergrenze) / Schrittweite) + 1
            ' REF here is an absolute power value in the units of Obergrenze, not a fraction as in
            ' the efficiency maps.
            REF = Grenze * Schrittweite

            If REF > 0 Then
                F_P_mech_mot_Poly()
                ' The returned Punkt is not used, so the power maps get no percent labels in the
                ' level loop.
                create_mot(Grenze)

            End If
        Next


    End Sub

    Private Sub F_P_mech_mot_Poly()

        'berechnung der Punkte Poly bei REF
        TOL = 1.0E-06
        ' def_ab is 2 for the power maps, compared with 0.5 for the efficiency maps.
        def_ab = 2
        d_abstand = 2000

        ref_tol = Abs(REF * TOL)
        If REF < Eye.z Then
            fwrite_xy(Eye.x, Eye.y)

            snitz(EC, Eye, P0, AddressOf F_Pmech_mot_R)
            beta_min = my_atan2(P0, Eye)
            beta_max = 270 * G2R
            xLOOP(beta_min, beta_max, AddressOf F_Pmech_mot_R)
        End If
    End Sub

    '------------------------F_pmech_Kennfeld_mot_Highlight------------------Dez2016
    Private Sub F_P_mech_mot_Highlight()
        Clear_Zedgraph_List_Array(KL_Highlight_Rahmen_Mot_ZG)
        Highlight_Area(1).Count = 0
        Highlight_Area(2).Count = 0
        ' The highlight percent is taken of Obergrenze; for example, Obergrenze 50000 and
        ' highlight 40 give REF 20000.
        REF = Obergrenze / 100 * highlight
        F_P_mech_mot_Poly()
        Create_Area_from_List(TempPunktliste1, Highlight_Area(1))
        ' The clip result is discarded, so power highlights are drawn without a label.
        Polygon_Clip(Highlight_Area(1), MKL_Area, Highlight_Area(2))

        Create_Zedgraph_Polygon_from_Polygonlist(Highlight_Area(2), KL_Highlight_Rahmen_Mot_ZG, 0)
    End Sub

#End Region

#Region "mech_gen"
    '-------------------------F_pmech_Kennfeld_gen-------------12.2011
    Private Sub F_P_mech_gen()
        Schrittweite = Obergrenze / 100 * Schrittweite_prozent
        Untergrenze = Schrittweite
        Clear_Zedgraph_List_Array(KL_UND_MKL_UND_IPROFIL_Gen_Poly_ZG)
        Clear_Zedgraph_List_Array(KL_UND_MKL_Gen_Poly_ZG)

        initBOX_Ecken(4, AddressOf F_Pmech_gen_R)


        ' On the generator side Eye is placed at EA's x, with y reduced to 90 percent of EA's.
        Eye.x = EA.x

        'kleine Verschiebung nach links
        Eye.y = EA.y * 0.9

        'schreiben von Eye.z und Eye.phase
        Eye.z = F_Pmech_gen_R(Eye.x, Eye.y)

        initBOX_Winkel(Eye)


        Dim Grenze As Integer

        For Grenze = 0 To CInt((Obergrenze - Untergrenze) / Schrittweite) + 1
            REF = Grenze * Schrittweite
            If REF > 0 Then
                F_P_mech_gen_Poly()
                create_gen(Grenze)

            End If
        Next

    End Sub

    Private Sub F_P_mech_gen_Poly()

        'berechnung der Punkte Poly bei REF
        TOL = 1.0E-06
        def_ab = 2
        d_abstand = 2000

        ref_tol = Abs(REF * TOL)
        If REF < Eye.z Then
            fwrite_xy(Eye.x, Eye.y)
            ' If REF is not below EB's value, the sweep starts at 90 degrees. Otherwise EB is
            ' written as a point and the start comes from the crossing found between EC and EB.
            If REF >= EB.z Then
                beta_min = 90 * G2R
            Else
                fwrite_xy(EB.x, EB.y)
                snitz(EC, EB, P0, AddressOf F_Pmech_gen_R)
                beta_min = my_atan2(P0, Eye)
            End If


            ' The sweep's end angle is not fixed: it comes from the crossing found on the ED–Eye
            ' edge.
            snitz(ED, Eye, P0, AddressOf F_Pmech_gen_R)
            beta_max = my_atan2(P0, Eye)
            ' Sweeps only between the two computed angles, which may be narrower than the 90 to
            ' 270 degree range used elsewhere.
            xLOOP(beta_min, beta_max, AddressOf F_Pmech_gen_R)

        End If
    End Sub

    '------------------------F_pmech_Kennfeld_gen_Highlight------------------Dez2016
    Private Sub F_P_mech_gen_Highlight()
        Clear_Zedgraph_List_Array(KL_Highlight_Rahmen_Gen_ZG)
        Highlight_Area(3).Count = 0
        Highlight_Area(4).Count = 0
        REF = Obergrenze / 100 * highlight
        F_P_mech_gen_Poly()
        Create_Area_from_List(TempPunktliste1, Highlight_Area(3))
        ' Like the motor version, the clip result is not used and no highlight label is placed.
        Polygon_Clip(Highlight_Area(3), MKL_Area, Highlight_Area(4))

        Create_Zedgraph_Polygon_from_Polygonlist(Highlight_Area(4), KL_Highlight_Rahmen_Gen_ZG, 0)

    End Sub

#End Region
#End Region

#Region "tac"
#Region "tac_mot"

    '-----------------------F_pac_Kennfeld_mot-----------16 November 2011--pnr_mot_berechnung=5-----25-Nov-2016---------
    Private Sub F_P_ac_mot()

        Schrittweite = Obergrenze / 100 * Schrittweite_prozent
        Untergrenze = Schrittweite
        Clear_Zedgraph_List_Array(KL_UND_MKL_UND_IPROFIL_Mot_Poly_ZG)
        Clear_Zedgraph_List_Array(KL_UND_MKL_Mot_Poly_ZG)

        initBOX_Ecken(1, AddressOf F_Pac_mot_R)

        ' Eye setup for the AC power map matches the mechanical motor map: EB's x, 90 percent of
        ' EB's y.
        Eye.x = EB.x

        'kleine Verschiebung nach links
        Eye.y = EB.y * 0.9

        'schreiben von Eye.z und Eye.phase
        Eye.z = F_Pac_mot_R(Eye.x, Eye.y)

        initBOX_Winkel(Eye)


        Dim Grenze As Integer

        For Grenze = 0 To CInt((Obergrenze - Untergrenze) / Schrittweite) + 1
            REF = Grenze * Schrittweite

            If REF > 0 Then
                F_P_ac_mot_Poly()
                create_mot(Grenze)

            End If
        Next


    End Sub

    '-------------------------F_pac_Kennfeld_mot_Poly------16 November 2011 zur Berechnung als Poly--15-Dez-2016
    Private Sub F_P_ac_mot_Poly()

        'berechnung der Punkte Poly bei REF
        '------Neu 7 Dez--_2016
        TOL = 1.0E-06
        def_ab = 2
        d_abstand = 2000
        ' ref_tol is set only when a contour will actually be traced, since it is not needed
        ' otherwise.
        If REF < Eye.z Then
            ref_tol = Abs(REF * TOL)
            fwrite_xy(Eye.x, Eye.y)
            ' Same EC-based choice of start edge as in F_Eta_ECU_mot_Poly; both branches then take
            ' beta_min from P0 relative to Eye.
            If REF >= EC.z Then
                snitz(EC, Eye, P0, AddressOf F_Pac_mot_R)

                beta_min = my_atan2(P0, Eye)
            Else
                fwrite_xy(EC.x, EC.y)
                snitz(ED, EC, P0, AddressOf F_Pac_mot_R)
                beta_min = my_atan2(P0, Eye)
            End If

            beta_max = 270 * G2R
            xLOOP(beta_min, beta_max, AddressOf F_Pac_mot_R)
        End If
    End Sub

    Private Sub F_P_ac_mot_Highlight()
        Clear_Zedgraph_List_Array(KL_Highlight_Rahmen_Mot_ZG)
        Highlight_Area(1).Count = 0
        Highlight_Area(2).Count = 0
        ' Scales highlight by Obergrenze like the mechanical power highlight, not by 1/100 like
        ' the efficiency maps.
        REF = Obergrenze / 100 * highlight
        F_P_ac_mot_Poly()
        Create_Area_from_List(TempPunktliste1, Highlight_Area(1))
        Polygon_Clip(Highlight_Area(1), MKL_Area, Highlight_Area(2))

        Create_Zedgraph_Polygon_from_Polygonlist(Highlight_Area(2), KL_Highlight_Rahmen_Mot_ZG, 0)
    End Sub

#End Region

#Region "tac_gen"

    '-------------------------F_pac_Kennfeld_gen----tac----16 November 2011--------26-Dez-2016

    Private Sub F_P_ac_gen()

        Schrittweite = Obergrenze / 100 * Schrittweite_prozent
        Untergrenze = Schrittweite
        Clear_Zedgraph_List_Array(KL_UND_MKL_UND_IPROFIL_Gen_Poly_ZG)
        Clear_Zedgraph_List_Array(KL_UND_MKL_Gen_Poly_ZG)

        initBOX_Ecken(4, AddressOf F_Pac_gen_R)
        ' Unlike the other power maps, the AC generator map finds Eye with z_max instead of a
        ' fixed offset from a corner.
        z_max(EA, EB, Eye, AddressOf F_Pac_gen_R)


        initBOX_Winkel(Eye)


        Dim Grenze As Integer

        For Grenze = 0 To CInt((Obergrenze - Untergrenze) / Schrittweite) + 1
            REF = Grenze * Schrittweite

            If REF > 0 Then
                F_P_ac_gen_Poly()
                create_gen(Grenze)

            End If
        Next

    End Sub

    '-------------------------F_pac_Kennfeld_gen_Poly----16November2011----26-Dez-2016

    Private Sub F_P_ac_gen_Poly()

        'berechnung der Punkte Poly bei REF
        TOL = 1.0E-06
        def_ab = 2
        d_abstand = 2000
        If REF < Eye.z Then
            ref_tol = Abs(REF * TOL)
            fwrite_xy(Eye.x, Eye.y)


            ' Full 90 to 270 degree sweep with no edge search, unlike the mechanical generator
            ' trace.
            beta_min = 90 * G2R


            beta_max = 270 * G2R
            xLOOP(beta_min, beta_max, AddressOf F_Pac_gen_R)
        End If
    End Sub


    '-------------------------F_pac_Kennfeld_gen_Highlight--------------Dez2016
    Private Sub F_P_ac_gen_Highlight()
        Clear_Zedgraph_List_Array(KL_Highlight_Rahmen_Gen_ZG)
        Highlight_Area(3).Count = 0
        Highlight_Area(4).Count = 0
        REF = Obergrenze / 100 * highlight
        F_P_ac_gen_Poly()
        Create_Area_from_List(TempPunktliste1, Highlight_Area(3))
        ' Clips to MKL_Area into slot 4; the returned label points are ignored.
        Polygon_Clip(Highlight_Area(3), MKL_Area, Highlight_Area(4))

        Create_Zedgraph_Polygon_from_Polygonlist(Highlight_Area(4), KL_Highlight_Rahmen_Gen_ZG, 0)

    End Sub

#End Region

#End Region

#Region "tdc"
#Region "_tdc_mot"
    '-------------------------F_pdc_Kennfeld_mot-------------16.März2015  R3
    Private Sub F_P_dc_mot()
        ' The DC power map sets up its step, lower limit and Eye exactly as the mechanical and AC
        ' motor maps do, using F_Pdc_mot_R as the callback.
        Schrittweite = Obergrenze / 100 * Schrittweite_prozent
        Untergrenze = Schrittweite
        Clear_Zedgraph_List_Array(KL_UND_MKL_UND_IPROFIL_Mot_Poly_ZG)
        Clear_Zedgraph_List_Array(KL_UND_MKL_Mot_Poly_ZG)

        initBOX_Ecken(1, AddressOf F_Pdc_mot_R)

        Eye.x = EB.x

        'kleine Verschiebung nach links
        Eye.y = EB.y * 0.9

        'schreiben von Eye.z und Eye.phase
        Eye.z = F_Pdc_mot_R(Eye.x, Eye.y)

        initBOX_Winkel(Eye)


        Dim Grenze As Integer

        ' (1 ist Pmech muss korregiert werden wenn anderer Referenzwert benutzt wird)
        For Grenze = 0 To CInt((Obergrenze - Untergrenze) / Schrittweite) + 1
            REF = Grenze * Schrittweite

            If REF > 0 Then
                ' F_P_dc_mot_Poly traces each level with the same shared state (REF, Eye,
                ' TempPunktliste1) before create_mot collects it.
                F_P_dc_mot_Poly()
                create_mot(Grenze)

            End If
        Next

    End Sub
#End Region
#End Region

#End Region

End Class
