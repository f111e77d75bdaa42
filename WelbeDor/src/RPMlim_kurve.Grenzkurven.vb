' Keeps the form's step grid, motor parameters and plot outlines in step with its controls, and
' builds the point-list polygons that ZedGraph draws in the RPM/Iac plane. Value and radio-button
' handlers write the upper bound, the step percentage and the highlighted level into shared fields
' and, once RPMlim_kurve_geladen is 1, call Set_Zedgraph_Polygons to redraw. The outline builders
' add points to TempPunktliste1/2, turn them into Areas with Create_Area_from_List, and clip Areas
' against each other with Polygon_Clip; some clip steps read the result of an earlier one, so they
' must run in order. Contours are traced at levels REF taken from the step grid, using shared
' tracing fields that each caller sets first. Rahmen rotates the level polygons and joins them
' into one polyline.
Imports ZedGraph
Partial Public Class RPMlim_kurve
    Inherits System.Windows.Forms.Form

#Region "NumericUpDown"
    ''' <summary>
    ''' Until RPMlim_kurve_geladen is 1 the value is ignored. Once it is, highlight is later divided
    ''' by 100 in F_Eta_Motor_mot_Highlight to get the traced level, the same scale the level grid
    ''' uses.
    ''' </summary>
    Private Sub NumericUpDown_PS3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PS3.ValueChanged
        If RPMlim_kurve_geladen = 1 Then
            highlight = Convert.ToInt32(NumericUpDown_PS3.Value)
            Set_Zedgraph_Polygons()
        End If
    End Sub
    Private Sub RadioButton_PS10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PS10.CheckedChanged
        ' CheckedChanged also fires for the button being unchecked. The Checked test lets only the
        ' newly selected button apply its percentage, here 10 % of NumericUpDown_PS1's value.
        If RadioButton_PS10.Checked = True Then
            RB_setzen(10, Convert.ToInt32(NumericUpDown_PS1.Value))
        End If
    End Sub
    Private Sub RadioButton_PS5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PS5.CheckedChanged
        If RadioButton_PS5.Checked = True Then
            RB_setzen(5, Convert.ToInt32(NumericUpDown_PS1.Value))
        End If
    End Sub
    Private Sub RadioButton_PS2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PS2.CheckedChanged
        If RadioButton_PS2.Checked = True Then
            RB_setzen(2, Convert.ToInt32(NumericUpDown_PS1.Value))
        End If
    End Sub
    Private Sub RadioButton_PS1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PS1.CheckedChanged
        If RadioButton_PS1.Checked = True Then
            RB_setzen(1, Convert.ToInt32(NumericUpDown_PS1.Value))
        End If
    End Sub

    Private Sub NumericUpDown_PVM1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PVM1.ValueChanged
        ' The caption text is refreshed even before loading is flagged; only the grid
        ' recomputation and redraw are guarded.
        P_CB_max = "(" & Format(CInt(NumericUpDown_PVM1.Value), "") & "W)"
        If RPMlim_kurve_geladen = 1 Then
            Obergrenze = CInt(NumericUpDown_PVM1.Value)
            ' Step = upper bound × percentage / 100. For example, an upper bound of 3000 at 5 %
            ' gives Schrittweite 150, and the loops over Untergrenze \ Schrittweite To Obergrenze
            ' \ Schrittweite then run indices 1 to 20.
            Schrittweite = (Obergrenze / 100) * Schrittweite_prozent
            ' The lower bound is one step, so the level loops start at index 1 and the zero level
            ' is never traced.
            Untergrenze = Schrittweite
            Set_Zedgraph_Polygons()
        End If
    End Sub
    Private Sub NumericUpDown_PVM3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PVM3.ValueChanged
        If RPMlim_kurve_geladen = 1 Then
            highlight = Convert.ToInt32(NumericUpDown_PVM3.Value)
            Set_Zedgraph_Polygons()
        End If
    End Sub
    ''' <summary>
    ''' This uses the same radio pattern as the PS group, but takes its upper bound from
    ''' NumericUpDown_PVM1.
    ''' </summary>
    Private Sub RadioButton_PVM10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PVM10.CheckedChanged
        If RadioButton_PVM10.Checked = True Then
            RB_setzen(10, Convert.ToInt32(NumericUpDown_PVM1.Value))
        End If
    End Sub
    Private Sub RadioButton_PVM5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PVM5.CheckedChanged
        If RadioButton_PVM5.Checked = True Then
            RB_setzen(5, Convert.ToInt32(NumericUpDown_PVM1.Value))
        End If
    End Sub
    Private Sub RadioButton_PVM2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PVM2.CheckedChanged
        If RadioButton_PVM2.Checked = True Then
            RB_setzen(2, Convert.ToInt32(NumericUpDown_PVM1.Value))
        End If
    End Sub
    Private Sub RadioButton_PVM1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PVM1.CheckedChanged
        If RadioButton_PVM1.Checked = True Then
            RB_setzen(1, Convert.ToInt32(NumericUpDown_PVM1.Value))
        End If
    End Sub

    Private Sub NumericUpDown_PVE1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PVE1.ValueChanged
        ' This has the same grid recomputation as the PVM handler, with the upper bound taken from
        ' NumericUpDown_PVE1.
        P_CB_max = "(" & Format(CInt(NumericUpDown_PVE1.Value), "") & "W)"
        If RPMlim_kurve_geladen = 1 Then
            Obergrenze = CInt(NumericUpDown_PVE1.Value)
            Schrittweite = (Obergrenze / 100) * Schrittweite_prozent
            Untergrenze = Schrittweite
            Set_Zedgraph_Polygons()
        End If
    End Sub
    Private Sub NumericUpDown_PVE3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PVE3.ValueChanged
        If RPMlim_kurve_geladen = 1 Then
            highlight = Convert.ToInt32(NumericUpDown_PVE3.Value)
            Set_Zedgraph_Polygons()
        End If
    End Sub
    Private Sub RadioButton_PVE10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PVE10.CheckedChanged
        If RadioButton_PVE10.Checked = True Then
            RB_setzen(10, Convert.ToInt32(NumericUpDown_PVE1.Value))
        End If
    End Sub
    Private Sub RadioButton_PVE5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PVE5.CheckedChanged
        If RadioButton_PVE5.Checked = True Then
            RB_setzen(5, Convert.ToInt32(NumericUpDown_PVE1.Value))
        End If
    End Sub
    Private Sub RadioButton_PVE2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PVE2.CheckedChanged
        If RadioButton_PVE2.Checked = True Then
            RB_setzen(2, Convert.ToInt32(NumericUpDown_PVE1.Value))
        End If
    End Sub
    Private Sub RadioButton_PVE1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PVE1.CheckedChanged
        If RadioButton_PVE1.Checked = True Then
            RB_setzen(1, Convert.ToInt32(NumericUpDown_PVE1.Value))
        End If
    End Sub

    Private Sub NumericUpDown_PVS1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PVS1.ValueChanged
        ' This has the same grid recomputation as the PVM handler, with the upper bound taken from
        ' NumericUpDown_PVS1.
        P_CB_max = "(" & Format(CInt(NumericUpDown_PVS1.Value), "") & "W)"
        If RPMlim_kurve_geladen = 1 Then
            Obergrenze = CInt(NumericUpDown_PVS1.Value)
            Schrittweite = (Obergrenze / 100) * Schrittweite_prozent
            Untergrenze = Schrittweite
            Set_Zedgraph_Polygons()
        End If
    End Sub
    Private Sub NumericUpDown_PVS3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PVS3.ValueChanged
        If RPMlim_kurve_geladen = 1 Then
            highlight = Convert.ToInt32(NumericUpDown_PVS3.Value)
            Set_Zedgraph_Polygons()
        End If
    End Sub
    Private Sub RadioButton_PVS10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PVS10.CheckedChanged
        If RadioButton_PVS10.Checked = True Then
            RB_setzen(10, Convert.ToInt32(NumericUpDown_PVS1.Value))
        End If
    End Sub
    Private Sub RadioButton_PVS5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PVS5.CheckedChanged
        If RadioButton_PVS5.Checked = True Then
            RB_setzen(5, Convert.ToInt32(NumericUpDown_PVS1.Value))
        End If
    End Sub
    Private Sub RadioButton_PVS2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PVS2.CheckedChanged
        If RadioButton_PVS2.Checked = True Then
            RB_setzen(2, Convert.ToInt32(NumericUpDown_PVS1.Value))
        End If
    End Sub
    Private Sub RadioButton_PVS1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PVS1.CheckedChanged
        If RadioButton_PVS1.Checked = True Then
            RB_setzen(1, Convert.ToInt32(NumericUpDown_PVS1.Value))
        End If
    End Sub

    ''' <summary>
    ''' Every step-percentage radio button calls this. It stores the percentage and upper bound and
    ''' recomputes the same grid as the ValueChanged handlers; for example, 10 % of 2000 gives
    ''' Schrittweite 200 and levels 1 to 10. The callers pass literals and converted values, so the
    ''' ByRef parameters receive temporaries and nothing is written back into a control.
    ''' </summary>
    Private Sub RB_setzen(ByRef Prozent As Integer, ByRef Obergrenze_int As Integer)
        If RPMlim_kurve_geladen = 1 Then
            Schrittweite_prozent = Prozent
            Obergrenze = Obergrenze_int
            Schrittweite = (Obergrenze / 100) * Schrittweite_prozent
            Untergrenze = Schrittweite
            Set_Zedgraph_Polygons()
        End If
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        A_UZK = NumericUpDown1.Value
    End Sub
    Private Sub NumericUpDown9_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown9.ValueChanged
        A_Id = NumericUpDown9.Value
    End Sub
    Private Sub NumericUpDown5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown5.ValueChanged
        A_PolePairs = NumericUpDown5.Value
    End Sub
    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        ' The entered value is scaled by 1/1000, so an entry of 25 becomes 0.025.
        A_R = NumericUpDown2.Value / 1000
    End Sub
    Private Sub NumericUpDown3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown3.ValueChanged
        ' The entered value is scaled by 1/1,000,000, so 150 becomes 0.00015. Ld on NumericUpDown8
        ' uses the same scale.
        A_Lq = NumericUpDown3.Value / 1000000
    End Sub
    Private Sub NumericUpDown8_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown8.ValueChanged
        A_Ld = NumericUpDown8.Value / 1000000
    End Sub
    Private Sub NumericUpDown4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown4.ValueChanged
        A_Ke = NumericUpDown4.Value
        ' KV = 1000 / Ke / √6. For Ke = 10 this gives 1000 / 10 / 2.449 ≈ 40.82.
        A_KV = 1000 / A_Ke / Math.Sqrt(6)
        ' KT is derived from KV. It is about 0.2339 for the example above, and it replaces
        ' whatever KT was entered directly.
        A_KT = 9.549296585513721R / A_KV
        ' Large Ke values drive KT toward zero, so this floor keeps it at 0.0001 or more before it
        ' is written into the control.
        If A_KT < 0.0001 Then A_KT = 0.0001
        ' Setting the control raises NumericUpDown7_ValueChanged, which copies the value back into
        ' A_KT.
        NumericUpDown7.Value = A_KT
        Label14.Text = Format(A_KV, "0.00")
    End Sub
    Private Sub NumericUpDown7_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown7.ValueChanged
        A_KT = NumericUpDown7.Value
    End Sub
    Private Sub NumericUpDown15_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown15.ValueChanged
        A_M1 = NumericUpDown15.Value
    End Sub
    Private Sub NumericUpDown12_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown12.ValueChanged
        A_M2 = NumericUpDown12.Value
    End Sub
    Private Sub NumericUpDown28_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown28.ValueChanged
        A_E2 = NumericUpDown28.Value
    End Sub
    Private Sub NumericUpDown29_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown29.ValueChanged
        A_E1 = NumericUpDown29.Value
    End Sub
    Private Sub NumericUpDown30_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown30.ValueChanged
        A_E0 = NumericUpDown30.Value
    End Sub
#End Region

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Frame_new works as a flag: each new Frame_Time is taken once, and the flag is cleared
        ' after use.
        If Frame_new = 1 Then
            ' The label shows 1000 divided by the average from the previous tick, before this
            ' tick's sample is folded in.
            Label6.Text = Format(1000 / mFrames, "0.0")
            ' This is a running average with weight 1/8: the accumulator holds about eight
            ' samples, one eighth becomes the mean and is then removed. For example, with aFrames
            ' = 70 (mean 10) and a new sample of 18, aFrames becomes 88, mFrames 11, and aFrames
            ' 77. A constant sample T settles at aFrames = 7T and mFrames = T.
            aFrames += Frame_Time
            mFrames = aFrames / 8
            aFrames -= mFrames
            Frame_new = 0
        End If
    End Sub

#Region "F_Rahmen"
    ''' <summary>
    ''' Builds one polyline in Zedgraphlist(0, 0) from the first polygon of each level area in the
    ''' step range. The level areas are indexed by step number as in F_Eta_Motor_mot.
    ''' </summary>
    Private Sub Rahmen(ByRef area() As Area, ByRef Zedgraphlist(,) As Zedgraph.PointPairList)
        Clear_Zedgraph_List_Array(Zedgraphlist)
        Dim i, A, ii, iii, n As Integer
        Dim B(), C(), x_, y_, dx_rel, dy_rel, MinStrecke, Strecke As Double
        ' For is_menu above 7, each level polygon is first rotated in place so that it starts at a
        ' point with RPM 0 and Iac 0. The rotation buffers have indices 0 to 100, which bounds the
        ' polygon size they can hold.
        If is_menu > 7 Then
            For i = Untergrenze \ Schrittweite To Obergrenze \ Schrittweite
                '-----------------BUGFIX-----------------
                A = 0
                ReDim C(100)
                ReDim B(100)
                ' When the loop ends, A is the index of the last point lying at RPM 0 and Iac 0.
                For ii = 1 To Polygonliste.Polygone(area(i).Polygon(1)).Count
                    If Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(ii).Pointer).RPM = 0 And Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(ii).Pointer).Iac = 0 Then
                        A = ii
                    End If
                Next
                ' With Count 6 and A = 3, this loop fills C(1..4) with P3..P6, and the next loop
                ' fills C(4..6) with P1..P3, giving P3, P4, P5, P1, P2, P3. When the outline
                ' repeats its first point at the end, the overwritten P6 is that same point.
                For ii = A To Polygonliste.Polygone(area(i).Polygon(1)).Count
                    C(ii - A + 1) = Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(ii).Pointer).RPM
                    B(ii - A + 1) = Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(ii).Pointer).Iac
                Next
                For ii = 1 To A
                    C(ii + Polygonliste.Polygone(area(i).Polygon(1)).Count - A) = Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(ii).Pointer).RPM
                    B(ii + Polygonliste.Polygone(area(i).Polygon(1)).Count - A) = Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(ii).Pointer).Iac
                Next
                ' The rotated order is written back into the shared Punktliste, so every later use
                ' of these points sees the new start.
                For ii = 1 To Polygonliste.Polygone(area(i).Polygon(1)).Count
                    Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(ii).Pointer).RPM = C(ii)
                    Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(ii).Pointer).Iac = B(ii)
                Next
            Next
        End If
        'ENDE----BUGFIX----
        For i = Untergrenze \ Schrittweite To Obergrenze \ Schrittweite
            ' Only levels whose area holds exactly one polygon are drawn. A level with none or
            ' several polygons adds nothing and is not joined.
            If (area(i).Count = 1) Then
                For n = 1 To Polygonliste.Polygone(area(i).Polygon(1)).Count
                    x_ = Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(n).Pointer).RPM
                    y_ = Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(n).Pointer).Iac
                    Zedgraphlist(0, 0).Add2(x_, y_)
                Next

                ' This reads area(i + 1) even at the top index, so the area array must extend one
                ' entry past Obergrenze \ Schrittweite.
                If area(i + 1).Count > 0 Then
                    MinStrecke = 100000
                    ii = 0
                    iii = Polygonliste.Polygone(area(i).Polygon(1)).Count
                    For n = 1 To iii
                        ' The distances are relative to the first point of the next level's
                        ' polygon, so RPM and Iac differences weigh equally despite their
                        ' different scales. If no distance falls below 100000, ii stays 0 and no
                        ' connecting points are added.
                        dy_rel = (1 - Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(n).Pointer).Iac / Punktliste.Punkte(Polygonliste.Polygone(area(i + 1).Polygon(1)).Polygonpunkte(1).Pointer).Iac)
                        dx_rel = (1 - Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(n).Pointer).RPM / Punktliste.Punkte(Polygonliste.Polygone(area(i + 1).Polygon(1)).Polygonpunkte(1).Pointer).RPM)
                        Strecke = Math.Sqrt(dy_rel ^ 2 + dx_rel ^ 2)
                        If Strecke < MinStrecke Then
                            MinStrecke = Strecke
                            ii = n
                        End If
                    Next

                    ' The pen sits at the polygon's last point, and the code walks whichever way
                    ' round is shorter to the point nearest the next level. For example, with 20
                    ' points and ii = 15 it goes back over points 20 to 15; with ii = 4 it goes
                    ' forward over points 1 to 3.
                    If (iii - ii) < ii Then
                        For n = iii To ii Step -1
                            x_ = Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(n).Pointer).RPM
                            y_ = Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(n).Pointer).Iac
                            Zedgraphlist(0, 0).Add2(x_, y_)
                        Next
                    Else
                        For n = 1 To ii - 1
                            x_ = Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(n).Pointer).RPM
                            y_ = Punktliste.Punkte(Polygonliste.Polygone(area(i).Polygon(1)).Polygonpunkte(n).Pointer).Iac
                            Zedgraphlist(0, 0).Add2(x_, y_)
                        Next
                    End If
                End If
            End If
        Next
    End Sub
#End Region

#Region "Create Polygon"
    Private Sub F_HwMax()
        HwMax_Area.Count = 0
        Dim Punkt1 As Punkt
        Punkt1.RPM = 0
        Punkt1.Iac = LORMETRO.MStatus(LORMETRO.Zone).I
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)
        Punkt1.RPM = A_maxRPM * 10
        Punkt1.Iac = LORMETRO.MStatus(LORMETRO.Zone).I
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)
        Punkt1.RPM = A_maxRPM * 10
        Punkt1.Iac = -LORMETRO.MStatus(LORMETRO.Zone).I
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)
        Punkt1.RPM = 0
        Punkt1.Iac = -LORMETRO.MStatus(LORMETRO.Zone).I
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)
        Punkt1.RPM = 0
        Punkt1.Iac = LORMETRO.MStatus(LORMETRO.Zone).I
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)
        Create_Area_from_List(TempPunktliste2, HwMax_Area)
        ' The rectangle is redrawn as ZedGraph list 0 of HwMax_Poly_ZG after that list is cleared.
        HwMax_Poly_ZG(0, 0).Clear()
        Create_Zedgraph_Polygon_from_Polygonlist(HwMax_Area, HwMax_Poly_ZG, 0)
    End Sub

    ''' <summary>
    ''' Builds the same closed rectangle from the parameter values A_maxRPM and ±A_Amps. Only the
    ''' Area is built; no ZedGraph list is filled.
    ''' </summary>
    Private Sub F_ParMax()
        ParMax_Area.Count = 0
        Dim Punkt1 As Punkt
        Punkt1.RPM = 0
        Punkt1.Iac = A_Amps
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)
        Punkt1.RPM = A_maxRPM
        Punkt1.Iac = A_Amps
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)
        Punkt1.RPM = A_maxRPM
        Punkt1.Iac = -A_Amps
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)
        Punkt1.RPM = 0
        Punkt1.Iac = -A_Amps
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)
        Punkt1.RPM = 0
        Punkt1.Iac = A_Amps
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)
        Create_Area_from_List(TempPunktliste2, ParMax_Area)
    End Sub

    ''' <summary>
    ''' Builds two outlines at once. TempPunktliste1 ends its right side at A_maxRPM, and
    ''' TempPunktliste2 extends the same shape to 100 × A_maxRPM for clipping against the extended
    ''' generator area.
    ''' </summary>
    Private Sub F_UserMax()
        UserMax_Area.Count = 0
        UserMax_verlaengert_Area.Count = 0
        ' T_limit_DR is A_Tmax_DR capped by A_UBattLow_DR, and Tmax_DR is A_Tmax_DR capped by
        ' A_UBattMax_DR.
        Dim T_limit_DR As UShort = A_Tmax_DR
        If T_limit_DR > A_UBattLow_DR Then T_limit_DR = A_UBattLow_DR
        Dim Tmax_DR As UShort = A_Tmax_DR
        If Tmax_DR > A_UBattMax_DR Then Tmax_DR = A_UBattMax_DR
        Dim Punkt1 As Punkt
        Punkt1.RPM = 0
        If Tmax_DR < T_limit_DR Then
            Punkt1.Iac = A_Amps * A_MotorLim / 4095.0R * Tmax_DR / 64.0
        Else
            Punkt1.Iac = A_Amps * A_MotorLim / 4095.0R * T_limit_DR / 64.0
        End If
        Add_Point_to_Punktliste(Punkt1, TempPunktliste1)
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)

        ' The corner RPM divides by 1000 for Projekt 5 and by 10922 otherwise. It is scaled by
        ' T_limit_DR / 64 only when T_limit_DR is not above Tmax_DR.
        If Tmax_DR < T_limit_DR Then
            If LORMETRO.MStatus(LORMETRO.Zone).Projekt = 5 Then
                Punkt1.RPM = A_maxRPM * A_Spd0 / 1000.0R
            Else
                Punkt1.RPM = A_maxRPM * A_Spd0 / 10922.0R
            End If
        Else
            If LORMETRO.MStatus(LORMETRO.Zone).Projekt = 5 Then
                Punkt1.RPM = A_maxRPM * A_Spd0 / 1000.0R * T_limit_DR / 64.0
            Else
                Punkt1.RPM = A_maxRPM * A_Spd0 / 10922.0R * T_limit_DR / 64.0
            End If
        End If
        Add_Point_to_Punktliste(Punkt1, TempPunktliste1)
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)
        ' The motor side drops to Iac 0 at the corner RPM and stays at zero out to the right edge.
        Punkt1.Iac = 0
        Add_Point_to_Punktliste(Punkt1, TempPunktliste1)
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)
        Punkt1.RPM = A_maxRPM
        Punkt1.Iac = 0
        Add_Point_to_Punktliste(Punkt1, TempPunktliste1)
        Punkt1.RPM = A_maxRPM * 100
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)
        Punkt1.RPM = A_maxRPM
        ' The negative side spans the full RPM range and scales by Tmax_DR alone, not by the
        ' smaller limit used on the positive side.
        Punkt1.Iac = A_Amps * -A_RegenLim / 4095.0R * Tmax_DR / 64.0
        Add_Point_to_Punktliste(Punkt1, TempPunktliste1)
        Punkt1.RPM = A_maxRPM * 100
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)
        Punkt1.RPM = 0
        Punkt1.Iac = A_Amps * -A_RegenLim / 4095.0R * Tmax_DR / 64.0
        Add_Point_to_Punktliste(Punkt1, TempPunktliste1)
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)
        Punkt1.RPM = 0
        ' The last point repeats the first one, which closes both outlines.
        Punkt1.Iac = A_Amps * A_MotorLim / 4095.0R * Math.Min(Tmax_DR, T_limit_DR) / 64.0
        Add_Point_to_Punktliste(Punkt1, TempPunktliste1)
        Add_Point_to_Punktliste(Punkt1, TempPunktliste2)

        Create_Area_from_List(TempPunktliste1, UserMax_Area)
        Create_Area_from_List(TempPunktliste2, UserMax_verlaengert_Area)
    End Sub
#End Region

#Region "Polygon_Clip"
    ''' <summary>
    ''' Clips the current-limit rectangle against MKL_Area, so F_HwMax and F_MKL must have run
    ''' first. The result is redrawn into list 0 of HwMax_und_MKL_Poly_ZG.
    ''' </summary>
    Private Sub F_HwMax_UND_MKL()
        HwMax_und_MKL_Area.Count = 0
        Polygon_Clip(HwMax_Area, MKL_Area, HwMax_und_MKL_Area)
        HwMax_und_MKL_Poly_ZG(0, 0).Clear()
        Create_Zedgraph_Polygon_from_Polygonlist(HwMax_und_MKL_Area, HwMax_und_MKL_Poly_ZG, 0)
    End Sub
    ''' <summary>
    ''' The result is drawn with the array variant of the ZedGraph builder.
    ''' F_UserMax_und_IProfilMot_und_MKL reads IProfilMot_und_MKL_Area, so this must run before it.
    ''' </summary>
    Private Sub F_IProfilMot_UND_MKL()
        IProfilMot_und_MKL_Area.Count = 0
        Polygon_Clip(IProfilMot_Area, MKL_Area, IProfilMot_und_MKL_Area)
        Clear_Zedgraph_List_Array(IProfilMot_und_MKL_Poly_ZG)
        Create_Zedgraph_Polygon_Array_from_Polygonlist(IProfilMot_und_MKL_Area, IProfilMot_und_MKL_Poly_ZG)
    End Sub
    Private Sub F_IProfilGen_UND_MKL()
        IProfilGen_und_MKL_Area.Count = 0
        ' This uses the extended generator area. F_UserMax_und_IProfilGen_und_MKL reads the
        ' result, so this must run before it.
        Polygon_Clip(IprofilGen_verlaengert_Area, MKL_Area, IProfilGen_und_MKL_Area)
        Clear_Zedgraph_List_Array(IProfilGen_und_MKL_Poly_ZG)
        Create_Zedgraph_Polygon_Array_from_Polygonlist(IProfilGen_und_MKL_Area, IProfilGen_und_MKL_Poly_ZG)
    End Sub
    Private Sub F_UserMax_und_IProfilMot_und_MKL()
        UserMax_und_IProfilMot_und_MKL_Area.Count = 0
        ' This depends on F_UserMax and on F_IProfilMot_UND_MKL having filled their Areas
        ' beforehand.
        Polygon_Clip(UserMax_Area, IProfilMot_und_MKL_Area, UserMax_und_IProfilMot_und_MKL_Area)
        Clear_Zedgraph_List_Array(UserMax_und_IProfilMot_und_MKL_Poly_ZG)
        Create_Zedgraph_Polygon_from_Polygonlist(UserMax_und_IProfilMot_und_MKL_Area, UserMax_und_IProfilMot_und_MKL_Poly_ZG, 0)
    End Sub
    Private Sub F_UserMax_und_IProfilGen_und_MKL()
        UserMax_und_IProfilGen_und_MKL_Area.Count = 0
        ' This pairs the 100 × RPM extended user outline with the extended generator result, so
        ' both sides of the clip share the same widened range.
        Polygon_Clip(UserMax_verlaengert_Area, IProfilGen_und_MKL_Area, UserMax_und_IProfilGen_und_MKL_Area)
        Clear_Zedgraph_List_Array(UserMax_und_IProfilGen_und_MKL_Poly_ZG)
        Create_Zedgraph_Polygon_from_Polygonlist(UserMax_und_IProfilGen_und_MKL_Area, UserMax_und_IProfilGen_und_MKL_Poly_ZG, 0)
    End Sub
#End Region

#Region "ETA MK"
    ''' <summary>
    ''' Traces the outline where F_MKL_R reaches the level A_UZK and stores it as MKL_Area. That
    ''' Area is the clip partner for the other outlines.
    ''' </summary>
    Private Sub F_MKL()
        MKL_Area.Count = 0
        REF = A_UZK
        ' The four corners at ±21000 and Eye at the origin get their z from F_MKL_R. These are the
        ' shared fields initBOX_Winkel and the tracing loop read.
        EA.x = 21000
        EA.y = -21000
        EA.z = F_MKL_R(EA.x, EA.y)
        EB.x = 21000
        EB.y = 21000
        EB.z = F_MKL_R(EB.x, EB.y)
        EC.x = -21000
        EC.y = 21000
        EC.z = F_MKL_R(EC.x, EC.y)
        ED.x = -21000
        ED.y = -21000
        ED.z = F_MKL_R(ED.x, ED.y)
        Eye.x = 0
        Eye.y = 0
        Eye.z = F_MKL_R(Eye.x, Eye.y)
        initBOX_Winkel(Eye)
        TOL = 0.000001
        def_ab = 0.5
        d_abstand = 100.0
        ' The tolerance is relative to the level, so ref_tol = |A_UZK| × 0.000001.
        ref_tol = Math.Abs(REF * TOL)
        ' The sweep runs from −90° to +90°, converted to radians with G2R. d_abstand is 100 here,
        ' against 2000 for the motor contours.
        xLOOP_MKL(-90 * G2R, 90 * G2R)
        ' The bounds are widened by 10 % for display; a negative minimum becomes more negative.
        x_max = 1.1 * x_max
        x_min = 1.1 * x_min
        y_max = 1.1 * y_max
        y_min = 1.1 * y_min
        ' MKL_Area is taken from the points in TempPunktliste1 right after the sweep, before
        ' anything else writes to that list.
        Create_Area_from_List(TempPunktliste1, MKL_Area)
        MKL_Poly_ZG(0, 0).Clear()
        Create_Zedgraph_Polygon_from_Polygonlist(MKL_Area, MKL_Poly_ZG, 0)
    End Sub
    ''' <summary>
    ''' Traces one contour per grid step and labels each one. The corner and angle setup must come
    ''' before the loop, because every trace reads EA, EB, EC and Eye.
    ''' </summary>
    Private Sub F_Eta_Motor_mot()
        Dim i, ii As Integer
        Clear_Zedgraph_List_Array(KL_UND_MKL_UND_IPROFIL_Mot_Poly_ZG)
        Clear_Zedgraph_List_Array(KL_UND_MKL_Mot_Poly_ZG)
        initBOX_Ecken(1, AddressOf F_ETA_Motor_mot_R)
        z_max(EA, EB, Eye, AddressOf F_ETA_Motor_mot_R)
        initBOX_Winkel(Eye)

        ' Counts for indices 0 to 100 are reset. At 1 % the highest step index is 100, which is
        ' exactly this bound.
        For i = 0 To 100
            KL_Mot_Area(i).Count = 0
            KL_UND_MKL_Mot_Area(i).Count = 0
        Next

        ' Since Untergrenze equals Schrittweite, the second test means 2 × Schrittweite ≤
        ' Obergrenze, which every percentage from 1 to 10 meets.
        If Untergrenze <= Obergrenze And Schrittweite <= Obergrenze - Untergrenze Then
            For ii = Untergrenze \ Schrittweite To Obergrenze \ Schrittweite
                ' For example, Schrittweite 150 and ii = 3 give REF 4.5. The label text uses the
                ' unscaled 450.
                REF = (ii * Schrittweite) / 100
                'Schleifendurchlauf entfällt für ii = 0
                If REF > 0 Then
                    F_Eta_Motor_mot_Poly()
                    ' create_mot(ii) supplies the label position for step ii.
                    Dim Pos As Punkt = create_mot(ii)
                    positionlabel(Pos, ii * Schrittweite, False, True)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The tracing fields are set here on every call, and ref_tol is derived from REF, so callers
    ''' must set REF before calling.
    ''' </summary>
    Private Sub F_Eta_Motor_mot_Poly()
        TOL = 0.000001
        def_ab = 0.5
        d_abstand = 2000.0
        ref_tol = Math.Abs(REF * TOL)
        ' The trace runs only while the level lies below the value at Eye. For higher levels
        ' nothing is written.
        If (REF < Eye.z) Then
            fwrite_xy(Eye.x, Eye.y)
            ' snitz finds P0 on the segment from corner EC to Eye. The sweep then runs from P0's
            ' angle around Eye up to 270°.
            snitz(EC, Eye, P0, AddressOf F_ETA_Motor_mot_R)
            beta_min = my_atan2(P0, Eye)
            beta_max = 270 * G2R
            xLOOP(beta_min, beta_max, AddressOf F_ETA_Motor_mot_R)
        End If
    End Sub
    ''' <summary>
    ''' Traces a single contour at the highlighted level, clips it against MKL_Area, and draws it
    ''' with its label.
    ''' </summary>
    Private Sub F_Eta_Motor_mot_Highlight()
        Clear_Zedgraph_List_Array(KL_Highlight_Rahmen_Mot_ZG)
        Highlight_Area(1).Count = 0
        Highlight_Area(2).Count = 0
        Dim Pos(1) As Punkt
        ' The value uses the same /100 scale as the step levels, so a highlight of 450 matches
        ' step 3 at Schrittweite 150.
        REF = highlight / 100
        F_Eta_Motor_mot_Poly()
        Create_Area_from_List(TempPunktliste1, Highlight_Area(1))
        ' Polygon_Clip fills Highlight_Area(2) and returns points. Pos(1) from that array places
        ' the label, replacing the array declared above.
        Pos = Polygon_Clip(Highlight_Area(1), MKL_Area, Highlight_Area(2))
        positionlabel(Pos(1), highlight, True, True)
        Create_Zedgraph_Polygon_from_Polygonlist(Highlight_Area(2), KL_Highlight_Rahmen_Mot_ZG, 0)
    End Sub
#End Region

End Class
