' Draws the live readout on the operating-point chart of the RPMlim_kurve form: a crosshair and a
' text label at one or two chart points. Depending on the selected view, the label shows speed and
' current, an ETA percentage, a power or a Pv value. cursorlabel is the hub. It reads the shared
' flags (is_menu, the kontext_menu_* checks, kontextlabel_Dragable, kontextlabel_point_pinned),
' decides which points are shown and passes each to one of three label builders, which add a
' TextObj to myPane_AP. Crosshair series (1,0) carries the standard cursor point and (0,0) the
' tracking point, and kontextlabel_point_ok records whether the last processed label was placed.
' The two menu handlers at the end toggle these flags, and switching one cursor mode on switches
' the other off; the file also holds a linear range mapper, a colour palette builder and a
' screenshot export.
Imports ZedGraph

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math

Partial Public Class RPMlim_kurve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes Pw, Mw and eta_aktuell for the current operating point, refreshes the status
    ''' window, then redraws label and crosshair for the current view. is_menu picks the view: 1
    ''' shows speed and Iq, 2 to 4 an ETA value, 5 to 7 a power and 8 to 10 a Pv value. Each branch
    ''' handles the standard point and the tracking point separately, and kontextlabel_point_ok ends
    ''' up describing the last one handled.
    ''' </summary>
    Private Sub cursorlabel()

        ' While labels are draggable, both points follow the point under the context menu, except
        ' that a pinned standard point keeps its place; when not draggable, neither point moves
        ' here.
        If (kontextlabel_Dragable = True) Then
            If (kontextlabel_point_pinned = False) Then
                cursorlabel_punkt = kontext_menu_punkt
            End If
            tracklabel_punkt = kontext_menu_punkt
        End If

        ' Below 1 rpm, Pw and Mw are forced to zero, which keeps the division below from running
        ' on a speed near zero; eta_aktuell keeps whatever value it held before.
        If (A_RPM_OV_a < 1.0) Then
            Pw = 0.0
            Mw = 0.0
        Else
            ' The sign of Iq picks the mot or gen function, and Iq of exactly zero goes to the gen
            ' variant. The first argument is rpm times pole pairs times pi/30, an angular speed in
            ' rad/s: 3000 rpm with 4 pole pairs gives about 1256.6.
            If (A_Iq_a > 0.0) Then
                Pw = F_Pmech_mot_R(A_RPM_OV_a * A_PolePairs * PI / 30.0, A_Iq_a)
                eta_aktuell = F_ETA_Motor_mot_R(A_RPM_OV_a * A_PolePairs * PI / 30.0, A_Iq_a)
            Else
                Pw = F_Pmech_gen_R(A_RPM_OV_a * A_PolePairs * PI / 30.0, A_Iq_a)
                eta_aktuell = F_ETA_Motor_gen_R(A_RPM_OV_a * A_PolePairs * PI / 30.0, A_Iq_a)
            End If
            ' The divisor is the angular speed without the pole pairs: Pw of 1000 at 3000 rpm
            ' gives 1000 / 314.16, about 3.18.
            Mw = Pw / (A_RPM_OV_a * PI / 30.0)
        End If

        ' Runs only after Pw, Mw and eta_aktuell are set for this call.
        statusfenster()

        If (is_menu = 1) Then
            Dim canvasPt As System.Drawing.Point
            Dim mousePt As PointF
            Dim im_Bereich As Byte
            ' The screen cursor is converted to chart client coordinates; it is used only to test
            ' whether the pointer is over zg1.
            canvasPt = zg1.PointToClient(Windows.Forms.Cursor.Position)
            If (kontext_menu_standard_checked = True Or kontextlabel_point_pinned = True) Then
                im_Bereich = 0
                ' The point counts as in range only when it lies in MKL_Area and either the mouse
                ' is over the chart or dragging is off; a pinned point is labelled even outside
                ' that range.
                If ((zg1.ClientRectangle.Contains(canvasPt) = True Or kontextlabel_Dragable = False) AndAlso Point_in_Poly(MKL_Area, cursorlabel_punkt, 100) = True) Then im_Bereich = 1
                If (im_Bereich = 1 Or kontextlabel_point_pinned = True) Then
                    kontextlabel_point_ok = True
                    standard_aktuell_label(cursorlabel_punkt)
                    mousePt.X = cursorlabel_punkt.RPM
                    mousePt.Y = cursorlabel_punkt.Iac
                    ' The series is cleared before the single point is added, so after this step
                    ' it holds just this one point.
                    Cursor_Crosshair_ZG(1, 0).Clear()
                    Cursor_Crosshair_ZG(1, 0).Add2(mousePt)
                Else
                    Cursor_Crosshair_ZG(1, 0).Clear()
                    kontextlabel_point_ok = False
                End If
            End If

            ' Pinning has no effect on the tracking point; it needs both the mouse-or-no-drag
            ' condition and the MKL_Area test to be drawn.
            If (kontext_menu_track_free_cursor_checked = True) Then
                If ((zg1.ClientRectangle.Contains(canvasPt) = True Or kontextlabel_Dragable = False) AndAlso Point_in_Poly(MKL_Area, tracklabel_punkt, 100) = True) Then
                    kontextlabel_point_ok = True
                    standard_aktuell_label(tracklabel_punkt)
                    mousePt.X = tracklabel_punkt.RPM
                    mousePt.Y = tracklabel_punkt.Iac
                    Cursor_Crosshair_ZG(0, 0).Clear()
                    Cursor_Crosshair_ZG(0, 0).Add2(mousePt)
                Else
                    Cursor_Crosshair_ZG(0, 0).Clear()
                    kontextlabel_point_ok = False
                End If
            End If

        ElseIf (is_menu = 2 Or is_menu = 3 Or is_menu = 4) Then
            Dim canvasPt As System.Drawing.Point
            Dim mousePt As PointF
            canvasPt = zg1.PointToClient(Windows.Forms.Cursor.Position)
            If (kontext_menu_standard_checked = True Or kontextlabel_point_pinned = True) Then

                ' Here pinning only bypasses the mouse-over-chart test; the point must still lie
                ' in MKL_Area to get a label.
                If (zg1.ClientRectangle.Contains(canvasPt) = True Or kontextlabel_Dragable = False Or kontextlabel_point_pinned = True) Then

                    Cursor_Crosshair_ZG(1, 0).Clear()
                    ' The flag is reset first and set back to True only inside eta_aktuell_label,
                    ' when the ETA value lies strictly between 0 and 100 percent.
                    kontextlabel_point_ok = False
                    If (Point_in_Poly(MKL_Area, cursorlabel_punkt, 100) = True) Then
                        eta_aktuell_label(cursorlabel_punkt)
                        mousePt.X = cursorlabel_punkt.RPM
                        mousePt.Y = cursorlabel_punkt.Iac
                        Cursor_Crosshair_ZG(1, 0).Add2(mousePt)
                    End If
                Else
                    Cursor_Crosshair_ZG(1, 0).Clear()
                    kontextlabel_point_ok = False
                End If
            End If

            If (kontext_menu_track_free_cursor_checked = True) Then
                If (zg1.ClientRectangle.Contains(canvasPt) = True Or kontextlabel_Dragable = False) Then
                    Cursor_Crosshair_ZG(0, 0).Clear()
                    kontextlabel_point_ok = False
                    If (Point_in_Poly(MKL_Area, tracklabel_punkt, 100) = True) Then
                        eta_aktuell_label(tracklabel_punkt)
                        mousePt.X = tracklabel_punkt.RPM
                        mousePt.Y = tracklabel_punkt.Iac
                        Cursor_Crosshair_ZG(0, 0).Add2(mousePt)
                    End If
                Else
                    Cursor_Crosshair_ZG(0, 0).Clear()
                    kontextlabel_point_ok = False
                End If
            End If

        ElseIf (is_menu = 5 Or is_menu = 6 Or is_menu = 7) Then
            Dim canvasPt As System.Drawing.Point
            Dim mousePt As PointF
            canvasPt = zg1.PointToClient(Windows.Forms.Cursor.Position)
            If (kontext_menu_standard_checked = True Or kontextlabel_point_pinned = True) Then
                ' Same rule as the ETA views, but the flag becomes True as soon as the point is
                ' inside MKL_Area, because p_aktuell_label always adds its label.
                If (zg1.ClientRectangle.Contains(canvasPt) = True Or kontextlabel_Dragable = False Or kontextlabel_point_pinned = True) Then
                    Cursor_Crosshair_ZG(1, 0).Clear()
                    kontextlabel_point_ok = False
                    If (Point_in_Poly(MKL_Area, cursorlabel_punkt, 100) = True) Then
                        p_aktuell_label(cursorlabel_punkt)
                        kontextlabel_point_ok = True
                        mousePt.X = cursorlabel_punkt.RPM
                        mousePt.Y = cursorlabel_punkt.Iac
                        Cursor_Crosshair_ZG(1, 0).Add2(mousePt)
                    End If
                Else
                    Cursor_Crosshair_ZG(1, 0).Clear()
                    kontextlabel_point_ok = False
                End If
            Else
                ' With neither the standard option nor pinning active, the standard crosshair is
                ' emptied.
                Cursor_Crosshair_ZG(1, 0).Clear()
            End If


            If (kontext_menu_track_free_cursor_checked = True) Then
                If (zg1.ClientRectangle.Contains(canvasPt) = True Or kontextlabel_Dragable = False) Then
                    If (Point_in_Poly(MKL_Area, tracklabel_punkt, 100) = True) Then
                        kontextlabel_point_ok = True
                        p_aktuell_label(tracklabel_punkt)
                        mousePt.X = tracklabel_punkt.RPM
                        mousePt.Y = tracklabel_punkt.Iac
                        Cursor_Crosshair_ZG(0, 0).Clear()
                        Cursor_Crosshair_ZG(0, 0).Add2(mousePt)
                    Else
                        Cursor_Crosshair_ZG(0, 0).Clear()
                        kontextlabel_point_ok = False
                    End If
                Else
                    Cursor_Crosshair_ZG(0, 0).Clear()
                    kontextlabel_point_ok = False
                End If
            Else
                Cursor_Crosshair_ZG(0, 0).Clear()
            End If


        ElseIf (is_menu = 8 Or is_menu = 9 Or is_menu = 10) Then
            Dim canvasPt As System.Drawing.Point
            Dim mousePt As PointF
            Dim im_Bereich As Byte
            canvasPt = zg1.PointToClient(Windows.Forms.Cursor.Position)
            If (kontext_menu_standard_checked = True Or kontextlabel_point_pinned = True) Then
                im_Bereich = 0
                ' As in view 1, a pinned point is labelled even when it lies outside MKL_Area or
                ' the mouse has left the chart.
                If ((zg1.ClientRectangle.Contains(canvasPt) = True Or kontextlabel_Dragable = False) AndAlso _
                    Point_in_Poly(MKL_Area, cursorlabel_punkt, 100) = True) Then im_Bereich = 1
                If (im_Bereich = 1 Or kontextlabel_point_pinned = True) Then
                    kontextlabel_point_ok = True
                    pv_aktuell_label(cursorlabel_punkt)
                    mousePt.X = cursorlabel_punkt.RPM
                    mousePt.Y = cursorlabel_punkt.Iac
                    Cursor_Crosshair_ZG(1, 0).Clear()
                    Cursor_Crosshair_ZG(1, 0).Add2(mousePt)
                Else
                    Cursor_Crosshair_ZG(1, 0).Clear()
                    kontextlabel_point_ok = False
                End If
            Else
                Cursor_Crosshair_ZG(1, 0).Clear()
            End If
            If (kontext_menu_track_free_cursor_checked = True) Then
                If ((zg1.ClientRectangle.Contains(canvasPt) = True Or kontextlabel_Dragable = False) AndAlso Point_in_Poly(MKL_Area, tracklabel_punkt, 100) = True) Then
                    kontextlabel_point_ok = True
                    pv_aktuell_label(tracklabel_punkt)
                    mousePt.X = tracklabel_punkt.RPM
                    mousePt.Y = tracklabel_punkt.Iac
                    Cursor_Crosshair_ZG(0, 0).Clear()
                    Cursor_Crosshair_ZG(0, 0).Add2(mousePt)
                Else
                    Cursor_Crosshair_ZG(0, 0).Clear()
                    kontextlabel_point_ok = False
                End If
            Else
                Cursor_Crosshair_ZG(0, 0).Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the two-line label with the speed and Iq of the point. It is offset from the point by
    ''' 1.5 percent of xscalefactor to the right and 0.5 percent of yscalefactor upward, in axis
    ''' units: with xscalefactor 6000, the text starts 90 rpm to the right. Values get one decimal,
    ''' so 1234.56 shows as 1234.6.
    ''' </summary>
    Private Sub standard_aktuell_label(ByVal mousePt As Punkt)

        Dim myText As TextObj
        myText = New TextObj(My.Resources.Resource1.DrehzahlArbeitspunkt & "=" & Format(mousePt.RPM, "##0.0") & "RPM" & vbLf & "Iq=" & Format(mousePt.Iac, "##0.0") & "A", mousePt.RPM + (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Left, AlignV.Center)
        ' All three label builders use this same tag, so every live label in GraphObjList carries
        ' one marker.
        myText.Tag = "aktuell_label"
        ' Near alignment keeps both text lines left-justified at the anchor.
        myText.FontSpec.StringAlignment = StringAlignment.Near
        myText.FontSpec.Size = 9
        myText.IsClippedToChartRect = True
        myPane_AP.GraphObjList.Add(myText)

    End Sub

    ''' <summary>
    ''' Computes the ETA value for views 2 (ETA_mot), 3 (ETA_ECU) and 4 (ETA_sys), multiplies the
    ''' returned fraction by 100 and adds the label only when the result lies strictly between 0 and
    ''' 100. The mot or gen function is chosen by the sign of Iac, as in cursorlabel.
    ''' </summary>
    Private Sub eta_aktuell_label(ByVal mousePt As Punkt)

        ' The starting value of 50 and the empty TextObj are what remain if is_menu lies outside 2
        ' to 4.
        Dim eta_value As Double = 50.0
        Dim myText As TextObj
        myText = New TextObj("", mousePt.RPM - (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Right, AlignV.Center)

        If (is_menu = 2) Then
            If (mousePt.Iac > 0.0) Then
                eta_value = F_ETA_Motor_mot_R(mousePt.RPM * A_PolePairs * PI / 30.0, mousePt.Iac) * 100
            Else
                eta_value = F_ETA_Motor_gen_R(mousePt.RPM * A_PolePairs * PI / 30.0, mousePt.Iac) * 100
            End If
            ' Beyond 80 percent of xscalefactor, the text is anchored left of the point and
            ' right-aligned so it grows away from the right edge: with xscalefactor 6000, a point
            ' at 5000 rpm puts the text end at 4910 rpm.
            If (mousePt.RPM > xscalefactor * 0.8) Then
                myText = New TextObj("ETA_mot=" & Format(eta_value, "##0.0") & "%", mousePt.RPM - (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Right, AlignV.Center)
            Else
                myText = New TextObj("ETA_mot=" & Format(eta_value, "##0.0") & "%", mousePt.RPM + (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Left, AlignV.Center)
            End If
        ElseIf (is_menu = 3) Then
            If (mousePt.Iac > 0.0) Then
                eta_value = F_ETA_ecu_mot_R(mousePt.RPM * A_PolePairs * PI / 30.0, mousePt.Iac) * 100
            Else
                eta_value = F_ETA_ecu_gen_R(mousePt.RPM * A_PolePairs * PI / 30.0, mousePt.Iac) * 100
            End If
            If (mousePt.RPM > xscalefactor * 0.8) Then
                myText = New TextObj("ETA_ECU=" & Format(eta_value, "##0.0") & "%", mousePt.RPM - (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Right, AlignV.Center)
            Else
                myText = New TextObj("ETA_ECU=" & Format(eta_value, "##0.0") & "%", mousePt.RPM + (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Left, AlignV.Center)
            End If
        ElseIf (is_menu = 4) Then
            If (mousePt.Iac > 0.0) Then
                eta_value = F_ETA_sys_mot_R(mousePt.RPM * A_PolePairs * PI / 30.0, mousePt.Iac) * 100
            Else
                eta_value = F_ETA_sys_gen_R(mousePt.RPM * A_PolePairs * PI / 30.0, mousePt.Iac) * 100
            End If
            If (mousePt.RPM > xscalefactor * 0.8) Then
                myText = New TextObj("ETA_sys=" & Format(eta_value, "##0.0") & "%", mousePt.RPM - (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Right, AlignV.Center)
            Else
                myText = New TextObj("ETA_sys=" & Format(eta_value, "##0.0") & "%", mousePt.RPM + (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Left, AlignV.Center)
            End If
        End If

        myText.Tag = "aktuell_label"
        myText.FontSpec.Size = 9
        myText.IsClippedToChartRect = True

        ' A value of 0, 100 or beyond is not drawn, and kontextlabel_point_ok keeps what the
        ' caller left, which cursorlabel sets to False just before.
        If (eta_value < 100.0 And eta_value > 0.0) Then
            kontextlabel_point_ok = True
            myPane_AP.GraphObjList.Add(myText)
        End If

    End Sub

    ''' <summary>
    ''' Computes the power for views 5 (P_mech), 6 (P_ac) and 7 (P_dc), choosing the mot or gen
    ''' function by the sign of Iac. The label is added whatever the value, including zero or
    ''' negative results, with the same left or right placement rule as the ETA labels.
    ''' </summary>
    Private Sub p_aktuell_label(ByVal mousePt As Punkt)

        Dim p_value As Double = 50.0
        Dim myText As TextObj
        myText = New TextObj("", mousePt.RPM - (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Right, AlignV.Center)

        If (is_menu = 5) Then
            If (mousePt.Iac > 0.0) Then
                p_value = F_Pmech_mot_R(mousePt.RPM * A_PolePairs * PI / 30.0, mousePt.Iac)
            Else
                p_value = F_Pmech_gen_R(mousePt.RPM * A_PolePairs * PI / 30.0, mousePt.Iac)
            End If
            If (mousePt.RPM > xscalefactor * 0.8) Then
                myText = New TextObj("P_mech=" & Format(p_value, "##0.0") & "W", mousePt.RPM - (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Right, AlignV.Center)
            Else
                myText = New TextObj("P_mech=" & Format(p_value, "##0.0") & "W", mousePt.RPM + (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Left, AlignV.Center)
            End If
        ElseIf (is_menu = 6) Then
            If (mousePt.Iac > 0.0) Then
                p_value = F_Pac_mot_R(mousePt.RPM * A_PolePairs * PI / 30.0, mousePt.Iac)
            Else
                p_value = F_Pac_gen_R(mousePt.RPM * A_PolePairs * PI / 30.0, mousePt.Iac)
            End If
            If (mousePt.RPM > xscalefactor * 0.8) Then
                myText = New TextObj("P_ac=" & Format(p_value, "##0.0") & "W", mousePt.RPM - (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Right, AlignV.Center)
            Else
                myText = New TextObj("P_ac=" & Format(p_value, "##0.0") & "W", mousePt.RPM + (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Left, AlignV.Center)
            End If
        ElseIf (is_menu = 7) Then
            If (mousePt.Iac > 0.0) Then
                p_value = F_Pdc_mot_R(mousePt.RPM * A_PolePairs * PI / 30.0, mousePt.Iac)
            Else
                p_value = F_Pdc_gen_R(mousePt.RPM * A_PolePairs * PI / 30.0, mousePt.Iac)
            End If
            If (mousePt.RPM > xscalefactor * 0.8) Then
                myText = New TextObj("P_dc=" & Format(p_value, "##0.0") & "W", mousePt.RPM - (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Right, AlignV.Center)
            Else
                myText = New TextObj("P_dc=" & Format(p_value, "##0.0") & "W", mousePt.RPM + (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Left, AlignV.Center)
            End If
        End If

        myText.Tag = "aktuell_label"
        myText.FontSpec.Size = 9
        myText.IsClippedToChartRect = True
        myPane_AP.GraphObjList.Add(myText)

    End Sub

    ''' <summary>
    ''' Computes the Pv value for views 8 (Pv_mot), 9 (Pv_ECU) and 10 (Pv_sys). Unlike the other
    ''' builders, one function covers both signs of Iac, and the label is always added.
    ''' </summary>
    Private Sub pv_aktuell_label(ByVal mousePt As Punkt)
        Dim pv_value As Double = 50.0
        Dim myText As TextObj
        myText = New TextObj("", mousePt.RPM - (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Right, AlignV.Center)

        If (is_menu = 8) Then
            pv_value = F_Pv_mot_R(mousePt.RPM * A_PolePairs * PI / 30.0, mousePt.Iac)
            If (mousePt.RPM > xscalefactor * 0.8) Then
                myText = New TextObj("Pv_mot=" & Format(pv_value, "##0.0") & "W", mousePt.RPM - (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Right, AlignV.Center)
            Else
                myText = New TextObj("Pv_mot=" & Format(pv_value, "##0.0") & "W", mousePt.RPM + (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Left, AlignV.Center)
            End If
        ElseIf (is_menu = 9) Then
            pv_value = F_Pv_ecu_R(mousePt.RPM * A_PolePairs * PI / 30.0, mousePt.Iac)
            If (mousePt.RPM > xscalefactor * 0.8) Then
                myText = New TextObj("Pv_ECU=" & Format(pv_value, "##0.0") & "W", mousePt.RPM - (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Right, AlignV.Center)
            Else
                myText = New TextObj("Pv_ECU=" & Format(pv_value, "##0.0") & "W", mousePt.RPM + (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Left, AlignV.Center)
            End If
        ElseIf (is_menu = 10) Then
            pv_value = F_Pv_sys_R(mousePt.RPM * A_PolePairs * PI / 30.0, mousePt.Iac)
            If (mousePt.RPM > xscalefactor * 0.8) Then
                myText = New TextObj("Pv_sys=" & Format(pv_value, "##0.0") & "W", mousePt.RPM - (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Right, AlignV.Center)
            Else
                myText = New TextObj("Pv_sys=" & Format(pv_value, "##0.0") & "W", mousePt.RPM + (xscalefactor * 1.5) / 100, mousePt.Iac + (yscalefactor * 0.5) / 100, CoordType.AxisXYScale, AlignH.Left, AlignV.Center)
            End If
        End If
        myText.Tag = "aktuell_label"
        myText.FontSpec.Size = 9
        myText.IsClippedToChartRect = True
        myPane_AP.GraphObjList.Add(myText)

    End Sub

    ''' <summary>
    ''' Maps Wert linearly from EB_Min..EB_Max onto AB_min..AB_Max without clamping, so values
    ''' outside the input range land outside the output range: F_Map(5, 0, 10, 100, 200) gives 150
    ''' and F_Map(15, 0, 10, 100, 200) gives 250.
    ''' </summary>
    Private Function F_Map(ByVal Wert As Double, ByVal EB_Min As Double, ByVal EB_Max As Double, ByVal AB_min As Double, ByVal AB_Max As Double) As Double
        Dim Ergebnis As Double

        ' An empty input range would divide by zero, so it is widened to one unit; F_Map(3, 2, 2,
        ' 0, 10) then gives 10.
        If EB_Min = EB_Max Then EB_Max = EB_Min + 1.0

        Ergebnis = (Wert - EB_Min) * (AB_Max - AB_min) / (EB_Max - EB_Min) + AB_min

        Return Ergebnis

    End Function

    ''' <summary>
    ''' Fills Farben2 with 101 RGB colours and Farben with their HSB forms scaled by
    ''' Saettigung_Farben. Index 0 is a pale green, 1 to 85 run from yellow towards red by lowering
    ''' green, and 86 to 100 are reds that darken. Both arrays must accept indices 0 to 100.
    ''' </summary>
    Private Sub Farbpalette()
        Dim lauf As Byte
        Dim R As Byte = 255
        Dim HSB_Farbe As ZedGraph.HSBColor
        Dim G As Byte = 255
        Dim B As Byte = 0

        ' Saettigung_Farben is expected in percent and is overwritten with the fraction, so each
        ' further call divides it by 100 again.
        Saettigung_Farben = Saettigung_Farben / 100.0

        Farben2(0) = Color.FromArgb(255, 199, 250, 199)

        HSB_Farbe = HSBColor.FromRGB(Farben2(0))        'wert ist das Color den man umwandeln will
        HSB_Farbe.S = HSB_Farbe.S * Saettigung_Farben
        ' Brightness is raised towards 255 by the share that saturation was reduced: with a factor
        ' of 0.5 and brightness 200, 200 plus 27.5 rounded gives 228. Entries 1 to 85 skip this
        ' step.
        HSB_Farbe.B = HSB_Farbe.B + CByte((255 - HSB_Farbe.B) * (1 - Saettigung_Farben))
        Farben(0) = HSB_Farbe

        For lauf = 1 To 85
            ' Green drops by 3 per step: index 1 has 255 and index 85 has 255 - 84*3 = 3.
            G = 255 - ((lauf - 1) * 3)
            Farben2(lauf) = Color.FromArgb(255, R, G, B)
            HSB_Farbe = HSBColor.FromRGB(Farben2(lauf))        'wert ist das Color den man umwandeln will
            HSB_Farbe.S = HSB_Farbe.S * Saettigung_Farben
            Farben(lauf) = HSB_Farbe
        Next

        ' The loop continues from lauf = 86, where the For loop stopped, with green fixed at 0 and
        ' blue at 0.
        G = 0
        Do Until lauf > 100
            Farben2(lauf) = Color.FromArgb(255, R, G, B)
            HSB_Farbe = HSBColor.FromRGB(Farben2(lauf))        'wert ist das Color den man umwandeln will
            HSB_Farbe.S = HSB_Farbe.S * Saettigung_Farben
            HSB_Farbe.B = HSB_Farbe.B + CByte((255 - HSB_Farbe.B) * (1 - Saettigung_Farben))
            Farben(lauf) = HSB_Farbe
            lauf += 1
            ' Red drops by 4 after each entry, so index 86 has 255 and index 100 has 199.
            R -= 4
        Loop

    End Sub

    ''' <summary>
    ''' Captures the chart as shown on screen into a bitmap and saves it in the format chosen in the
    ''' save dialog. The context menu is closed, the chart refreshed, the form maximized and pending
    ''' messages processed first, so the screen copy gets the redrawn chart without the menu.
    ''' </summary>
    Public Sub BildSpeichern(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim myStream As System.IO.FileStream
        zg1.ContextMenuStrip.Close()
        zg1.Refresh()
        Me.WindowState = FormWindowState.Maximized
        Application.DoEvents()

        'Bitmap erzeugen
        Dim mBitmap As Bitmap
        ' The bitmap width depends on CheckBox4: 170 pixels less than the client width when
        ' checked, otherwise eleven twelfths of the client width minus 150. A client width of 1950
        ' gives 1780 or 1650.
        If (CheckBox4.Checked = True) Then
            mBitmap = New Bitmap(Me.ClientRectangle.Width - 170, zg1.Height)
        Else
            mBitmap = New Bitmap(CInt((Me.ClientRectangle.Width - 150) * 11 / 12), zg1.Height)
        End If

        Using mGraphics As Graphics = Graphics.FromImage(mBitmap)
            If (CheckBox4.Checked = True) Then
                ' CopyFromScreen reads pixels from the screen, so anything covering the chart at
                ' that moment ends up in the picture.
                mGraphics.CopyFromScreen(zg1.PointToScreen(New Point(0, 0)), New Point(0, 0), New Size(Me.ClientRectangle.Width - 160, zg1.Height))
            Else
                mGraphics.CopyFromScreen(zg1.PointToScreen(New Point(0, 0)), New Point(0, 0), New Size(Me.ClientRectangle.Width - 160, zg1.Height))
            End If
        End Using

        SaveFileDialog1.Filter = "Jpeg Format (*.jpg)|*.jpg|Bmp Format (*.bmp)|*.bmp|PNG Format (*.png)|*.png"
        SaveFileDialog1.DefaultExt = "jpg"
        SaveFileDialog1.RestoreDirectory = True

        ' The dialog starts in the folder kept in My.Settings, which is updated from the chosen
        ' file before anything is written.
        SaveFileDialog1.InitialDirectory = My.Settings.RPMlim_kurve_Bild_Verzeichnis

        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            My.Settings.RPMlim_kurve_Bild_Verzeichnis = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
            If SaveFileDialog1.FileName <> "" Then
                myStream = SaveFileDialog1.OpenFile

                Using myStream
                    ' FilterIndex is 1-based and follows the order of the filter string: 1 JPEG, 2
                    ' BMP, 3 PNG.
                    Select Case SaveFileDialog1.FilterIndex
                        Case 1
                            mBitmap.Save(myStream, System.Drawing.Imaging.ImageFormat.Jpeg)
                        Case 2
                            mBitmap.Save(myStream, System.Drawing.Imaging.ImageFormat.Bmp)
                        Case 3
                            mBitmap.Save(myStream, System.Drawing.Imaging.ImageFormat.Png)
                    End Select
                End Using
            End If
        End If
        ' The bitmap is disposed whether or not a file was saved.
        mBitmap.Dispose()

    End Sub

    ''' <summary>
    ''' Toggles the standard cursor mode. Switching it on turns off both tracking options and makes
    ''' the labels draggable; switching it off only clears draggability, so cursorlabel stops moving
    ''' the points. Set_Zedgraph_Polygons runs in both cases, after the flags are set.
    ''' </summary>
    Public Sub StandardKontext(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Set the Checked property to the opposite of its current value

        kontext_menu_standard_checked = Not kontext_menu_standard_checked
        If (kontext_menu_standard_checked = True) Then
            kontextlabel_Dragable = True
            kontext_menu_track_free_cursor_checked = False
            kontext_menu_track_ap_cursor_checked = False
        Else
            kontextlabel_Dragable = False
        End If
        Set_Zedgraph_Polygons()

    End Sub

    ''' <summary>
    ''' Toggles the free tracking cursor. Switching it on turns off the standard and AP tracking
    ''' options and makes the labels draggable; switching it off clears draggability.
    ''' Set_Zedgraph_Polygons then runs with the new flags.
    ''' </summary>
    Public Sub TrackerCursor(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Set the Checked property to the opposite of its current value

        kontext_menu_track_free_cursor_checked = Not kontext_menu_track_free_cursor_checked
        If (kontext_menu_track_free_cursor_checked = True) Then
            kontext_menu_standard_checked = False
            kontext_menu_track_ap_cursor_checked = False
            kontextlabel_Dragable = True
        Else
            kontextlabel_Dragable = False
        End If
        Set_Zedgraph_Polygons()

    End Sub

End Class
