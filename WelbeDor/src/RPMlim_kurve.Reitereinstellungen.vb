' Keeps the range and power settings of the RPMlim_kurve form consistent and redraws the graph
' after each change. The mechanical, electrical and sensor groups each pair an upper and a lower
' NumericUpDown with four step radio buttons and a highlight value. The power groups derive their
' step as a percentage of their upper value. Every group writes into the same fields Obergrenze,
' Untergrenze, Schrittweite and highlight, so the control changed last decides what
' Set_Zedgraph_Polygons draws. Value assignments inside a handler raise ValueChanged again, and
' the bound handlers rely on that re-entry settling once the value stops changing.
Partial Public Class RPMlim_kurve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches between two mirror-image sets of controls: the controls shown in one branch are
    ''' exactly those hidden in the other. It does not check RPMlim_kurve_geladen, so it also acts
    ''' while the form is still being set up.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        ' Checked: CheckBox5 and its sixteen labels appear, and the thirteen NumericUpDowns and
        ' their labels are hidden.
        If CheckBox3.Checked = True Then
            CheckBox5.Visible = True
            Label45.Visible = True
            Label43.Visible = True
            Label31.Visible = True
            Label32.Visible = True
            Label33.Visible = True
            Label30.Visible = True
            Label10.Visible = True
            Label21.Visible = True
            Label46.Visible = True
            Label44.Visible = True
            Label29.Visible = True
            Label34.Visible = True
            Label35.Visible = True
            Label12.Visible = True
            Label6.Visible = True
            Label14.Visible = True

            ' These are the same thirteen NumericUpDowns and thirteen labels that the Else branch
            ' shows again.
            NumericUpDown1.Visible = False
            NumericUpDown2.Visible = False
            NumericUpDown3.Visible = False
            NumericUpDown4.Visible = False
            NumericUpDown5.Visible = False
            NumericUpDown7.Visible = False
            NumericUpDown8.Visible = False
            NumericUpDown9.Visible = False
            NumericUpDown12.Visible = False
            NumericUpDown15.Visible = False
            NumericUpDown28.Visible = False
            NumericUpDown29.Visible = False
            NumericUpDown30.Visible = False
            Label4.Visible = False
            Label9.Visible = False
            Label5.Visible = False
            Label1.Visible = False
            Label2.Visible = False
            Label8.Visible = False
            Label3.Visible = False
            Label7.Visible = False
            Label13.Visible = False
            Label15.Visible = False
            Label50.Visible = False
            Label51.Visible = False
            Label52.Visible = False
        Else
            ' Unchecked restores the NumericUpDown set and hides CheckBox5 with the same sixteen
            ' labels the other branch showed, so toggling twice returns the form to its previous
            ' layout.
            NumericUpDown1.Visible = True
            NumericUpDown2.Visible = True
            NumericUpDown3.Visible = True
            NumericUpDown4.Visible = True
            NumericUpDown5.Visible = True
            NumericUpDown7.Visible = True
            NumericUpDown8.Visible = True
            NumericUpDown9.Visible = True
            NumericUpDown12.Visible = True
            NumericUpDown15.Visible = True
            NumericUpDown28.Visible = True
            NumericUpDown29.Visible = True
            NumericUpDown30.Visible = True
            Label4.Visible = True
            Label9.Visible = True
            Label5.Visible = True
            Label1.Visible = True
            Label2.Visible = True
            Label8.Visible = True
            Label3.Visible = True
            Label7.Visible = True
            Label13.Visible = True
            Label15.Visible = True
            Label50.Visible = True
            Label51.Visible = True
            Label52.Visible = True
            CheckBox5.Visible = False
            Label45.Visible = False
            Label43.Visible = False
            Label31.Visible = False
            Label32.Visible = False
            Label33.Visible = False
            Label30.Visible = False
            Label10.Visible = False
            Label21.Visible = False
            Label46.Visible = False
            Label44.Visible = False
            Label29.Visible = False
            Label34.Visible = False
            Label35.Visible = False
            Label12.Visible = False
            Label6.Visible = False
            Label14.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' CheckBox4, CheckBox6 and CheckBox7 change nothing themselves; they only trigger a redraw,
    ''' which presumably reads their Checked state.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        Set_Zedgraph_Polygons()
    End Sub

    ''' <summary>
    ''' Same as CheckBox4: a redraw only.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        Set_Zedgraph_Polygons()
    End Sub

    ''' <summary>
    ''' Same as CheckBox4: a redraw only.
    ''' </summary>
    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        Set_Zedgraph_Polygons()
    End Sub

    ''' <summary>
    ''' Process.Start hands the fixed string to the shell, which opens it with the default handler
    ''' for that kind of address.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("www.motorcontrol.example")
    End Sub

#Region "Mech"
    ''' <summary>
    ''' Upper mechanical bound. The new value is worked out first and assigned once; when it
    ''' differs, ValueChanged re-enters this handler with it, and that pass changes nothing.
    ''' </summary>
    Private Sub NumericUpDown_EM1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_EM1.ValueChanged
        ' The RPMlim_kurve_geladen test keeps setup-time assignments to the controls from
        ' rewriting the shared bounds or drawing before the form is ready.
        If RPMlim_kurve_geladen = 1 Then
            Dim Wert As Decimal = NumericUpDown_EM1.Value
            ' Forces the upper value strictly above the lower one before any rounding is done.
            If Wert <= NumericUpDown_EM2.Value Then Wert = NumericUpDown_EM2.Value + 1

            ' Rounds down to a multiple of the step by integer division. Schrittweite must be
            ' nonzero here, because integer division by zero throws. Example: 107 with step 10
            ' gives 107 \ 10 = 10, then 10 * 10 = 100.
            Wert = (Convert.ToInt32(Wert) \ Schrittweite) * Schrittweite
            ' Guarantees a gap of at least one step. Example: lower 100, step 10, typed 107.
            ' Rounding gives 100, the gap is 0 and 10 >= 0, so Wert becomes 110. On the re-entered
            ' pass the gap is 10, 10 >= 10 holds again, and 110 is assigned unchanged.
            If Schrittweite >= (Wert - NumericUpDown_EM2.Value) Then Wert = NumericUpDown_EM2.Value + Schrittweite
            NumericUpDown_EM1.Value = Wert

            ' Enables only steps that fit inside the current gap. Gap 1 allows step 1 only; gaps 2
            ' to 4 add step 2; gaps 5 to 9 add step 5; 10 and more allow all four. Example: 100 to
            ' 107 gives gap 7, so step 10 is disabled.
            If (NumericUpDown_EM1.Value - NumericUpDown_EM2.Value) < 2 Then
                RadioButton_EM10.Enabled = False
                RadioButton_EM5.Enabled = False
                RadioButton_EM2.Enabled = False
                RadioButton_EM1.Enabled = True
            ElseIf (NumericUpDown_EM1.Value - NumericUpDown_EM2.Value) < 5 Then
                RadioButton_EM10.Enabled = False
                RadioButton_EM5.Enabled = False
                RadioButton_EM2.Enabled = True
                RadioButton_EM1.Enabled = True
            ElseIf (NumericUpDown_EM1.Value - NumericUpDown_EM2.Value) < 10 Then
                RadioButton_EM10.Enabled = False
                RadioButton_EM5.Enabled = True
                RadioButton_EM2.Enabled = True
                RadioButton_EM1.Enabled = True
            Else
                RadioButton_EM1.Enabled = True
                RadioButton_EM2.Enabled = True
                RadioButton_EM5.Enabled = True
                RadioButton_EM10.Enabled = True
            End If
            ' Obergrenze is shared with the electrical, sensor and power groups, so it now holds
            ' this group's value until another group writes it.
            Obergrenze = Convert.ToInt32(NumericUpDown_EM1.Value)

            Set_Zedgraph_Polygons()

        End If
    End Sub

    ''' <summary>
    ''' Mirrors the upper-bound handler for the lower value, but it assigns Value after each step
    ''' instead of once. Each assignment that changes the value re-enters this handler before the
    ''' next line runs, so the outer pass continues with an already corrected value.
    ''' </summary>
    Private Sub NumericUpDown_EM2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_EM2.ValueChanged
        If RPMlim_kurve_geladen = 1 Then
            ' Keeps the lower value strictly below the upper one. Example: upper 200, typed 205,
            ' gives 199, and the nested pass then continues rounding from 199.
            If NumericUpDown_EM2.Value >= NumericUpDown_EM1.Value Then NumericUpDown_EM2.Value = NumericUpDown_EM1.Value - 1

            ' Rounds down to a multiple of the step. Example: 199 with step 10 becomes 190.
            NumericUpDown_EM2.Value = (Convert.ToInt32(NumericUpDown_EM2.Value) \ Schrittweite) * Schrittweite
            ' Keeps a gap of at least one step below the upper value. Example: upper 200, lower
            ' 195, step 10. Rounding gives 190, 10 >= 10 holds, so the lower value is set to 200 -
            ' 10 = 190.
            If Schrittweite >= (NumericUpDown_EM1.Value - NumericUpDown_EM2.Value) Then NumericUpDown_EM2.Value = NumericUpDown_EM1.Value - Schrittweite

            ' Same step-enabling ladder as in the upper-bound handler, so both handlers leave the
            ' radios in the same state for the same gap.
            If (NumericUpDown_EM1.Value - NumericUpDown_EM2.Value) < 2 Then
                RadioButton_EM10.Enabled = False
                RadioButton_EM5.Enabled = False
                RadioButton_EM2.Enabled = False
                RadioButton_EM1.Enabled = True
            ElseIf (NumericUpDown_EM1.Value - NumericUpDown_EM2.Value) < 5 Then
                RadioButton_EM10.Enabled = False
                RadioButton_EM5.Enabled = False
                RadioButton_EM2.Enabled = True
                RadioButton_EM1.Enabled = True
            ElseIf (NumericUpDown_EM1.Value - NumericUpDown_EM2.Value) < 10 Then
                RadioButton_EM10.Enabled = False
                RadioButton_EM5.Enabled = True
                RadioButton_EM2.Enabled = True
                RadioButton_EM1.Enabled = True
            Else
                RadioButton_EM1.Enabled = True
                RadioButton_EM2.Enabled = True
                RadioButton_EM5.Enabled = True
                RadioButton_EM10.Enabled = True
            End If

            ' The shared lower bound is taken from the value after all corrections, including
            ' those made by nested passes.
            Untergrenze = Convert.ToInt32(NumericUpDown_EM2.Value)
            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' highlight is shared by all groups; setting it here replaces whatever another group's
    ''' highlight control wrote last.
    ''' </summary>
    Private Sub NumericUpDown_EM3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_EM3.ValueChanged
        If RPMlim_kurve_geladen = 1 Then
            highlight = Convert.ToInt32(NumericUpDown_EM3.Value)
            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the radio being cleared and for the one being set. Only the
    ''' newly checked radio changes the step, but both trigger a redraw.
    ''' </summary>
    Private Sub RadioButton_EM10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_EM10.CheckedChanged
        If RPMlim_kurve_geladen = 1 Then
            If RadioButton_EM10.Checked = True Then
                Schrittweite = 10
                NumericUpDown_EM2.Increment = 10
                NumericUpDown_EM1.Increment = 10

                ' The lower value is rounded first, then the upper one. Each changed assignment
                ' re-enters its ValueChanged handler with the new Schrittweite, and that handler
                ' restores the gap. Example: lower 100, upper 105, step 1 switched to 5. The lower
                ' value stays 100 and the upper value stays 105.
                NumericUpDown_EM2.Value = (Convert.ToInt32(NumericUpDown_EM2.Value) \ Schrittweite) * Schrittweite
                NumericUpDown_EM1.Value = (Convert.ToInt32(NumericUpDown_EM1.Value) \ Schrittweite) * Schrittweite

            End If
            ' Runs outside the Checked test, so one radio switch redraws twice: once for the radio
            ' being cleared, once for the one being set.
            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' Same as the step-10 radio, with a step of 5.
    ''' </summary>
    Private Sub RadioButton_EM5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_EM5.CheckedChanged
        If RPMlim_kurve_geladen = 1 Then
            If RadioButton_EM5.Checked = True Then
                Schrittweite = 5
                NumericUpDown_EM2.Increment = 5
                NumericUpDown_EM1.Increment = 5

                NumericUpDown_EM2.Value = (Convert.ToInt32(NumericUpDown_EM2.Value) \ Schrittweite) * Schrittweite
                NumericUpDown_EM1.Value = (Convert.ToInt32(NumericUpDown_EM1.Value) \ Schrittweite) * Schrittweite
            End If
            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' Same as the step-10 radio, with a step of 2.
    ''' </summary>
    Private Sub RadioButton_EM2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_EM2.CheckedChanged
        If RPMlim_kurve_geladen = 1 Then
            If RadioButton_EM2.Checked = True Then
                Schrittweite = 2
                NumericUpDown_EM2.Increment = 2
                NumericUpDown_EM1.Increment = 2

                NumericUpDown_EM2.Value = (Convert.ToInt32(NumericUpDown_EM2.Value) \ Schrittweite) * Schrittweite
                NumericUpDown_EM1.Value = (Convert.ToInt32(NumericUpDown_EM1.Value) \ Schrittweite) * Schrittweite
            End If
            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' Same as the step-10 radio, with a step of 1. Rounding to a multiple of 1 leaves integer
    ''' values unchanged, so only the Increment really changes.
    ''' </summary>
    Private Sub RadioButton_EM1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_EM1.CheckedChanged
        If RPMlim_kurve_geladen = 1 Then
            If RadioButton_EM1.Checked = True Then
                Schrittweite = 1
                NumericUpDown_EM2.Increment = 1
                NumericUpDown_EM1.Increment = 1

                NumericUpDown_EM2.Value = (Convert.ToInt32(NumericUpDown_EM2.Value) \ Schrittweite) * Schrittweite
                NumericUpDown_EM1.Value = (Convert.ToInt32(NumericUpDown_EM1.Value) \ Schrittweite) * Schrittweite
            End If
            Set_Zedgraph_Polygons()
        End If
    End Sub
#End Region

#Region "Elektrisch"
    ''' <summary>
    ''' Electrical counterpart of the mechanical upper-bound handler. It applies the same clamp,
    ''' rounding and gap rules to EE1 and EE2 and writes the same shared Obergrenze and
    ''' Schrittweite.
    ''' </summary>
    Private Sub NumericUpDown_EE1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_EE1.ValueChanged
        If RPMlim_kurve_geladen = 1 Then
            Dim Wert As Decimal = NumericUpDown_EE1.Value
            ' Example: lower 50, typed 40. 40 <= 50, so Wert becomes 51 before rounding.
            If Wert <= NumericUpDown_EE2.Value Then Wert = NumericUpDown_EE2.Value + 1


            Wert = (Convert.ToInt32(Wert) \ Schrittweite) * Schrittweite
            ' Continuing with step 5: 51 rounds down to 50, the gap is 0 and 5 >= 0, so the upper
            ' value becomes 55.
            If Schrittweite >= (Wert - NumericUpDown_EE2.Value) Then Wert = NumericUpDown_EE2.Value + Schrittweite
            NumericUpDown_EE1.Value = Wert

            ' Enables only steps no larger than the gap, using the same thresholds 2, 5 and 10 as
            ' the mechanical group.
            If (NumericUpDown_EE1.Value - NumericUpDown_EE2.Value) < 2 Then
                RadioButton_EE10.Enabled = False
                RadioButton_EE5.Enabled = False
                RadioButton_EE2.Enabled = False
                RadioButton_EE1.Enabled = True
            ElseIf (NumericUpDown_EE1.Value - NumericUpDown_EE2.Value) < 5 Then
                RadioButton_EE10.Enabled = False
                RadioButton_EE5.Enabled = False
                RadioButton_EE2.Enabled = True
                RadioButton_EE1.Enabled = True
            ElseIf (NumericUpDown_EE1.Value - NumericUpDown_EE2.Value) < 10 Then
                RadioButton_EE10.Enabled = False
                RadioButton_EE5.Enabled = True
                RadioButton_EE2.Enabled = True
                RadioButton_EE1.Enabled = True
            Else
                RadioButton_EE1.Enabled = True
                RadioButton_EE2.Enabled = True
                RadioButton_EE5.Enabled = True
                RadioButton_EE10.Enabled = True
            End If

            ' Overwrites the Obergrenze written by any other group.
            Obergrenze = Convert.ToInt32(NumericUpDown_EE1.Value)

            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' Electrical lower bound. It follows the mechanical lower-bound handler step by step,
    ''' including re-entry on each changed assignment.
    ''' </summary>
    Private Sub NumericUpDown_EE2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_EE2.ValueChanged
        If RPMlim_kurve_geladen = 1 Then


            ' Example: upper 55, typed 60. The lower value becomes 54, and the nested pass rounds
            ' that down and restores the gap.
            If NumericUpDown_EE2.Value >= NumericUpDown_EE1.Value Then NumericUpDown_EE2.Value = NumericUpDown_EE1.Value - 1
            NumericUpDown_EE2.Value = (Convert.ToInt32(NumericUpDown_EE2.Value) \ Schrittweite) * Schrittweite
            ' With step 5, 54 rounds to 50, the gap is 5 and 5 >= 5, so the lower value is set to
            ' 55 - 5 = 50.
            If Schrittweite >= (NumericUpDown_EE1.Value - NumericUpDown_EE2.Value) Then NumericUpDown_EE2.Value = NumericUpDown_EE1.Value - Schrittweite

            If (NumericUpDown_EE1.Value - NumericUpDown_EE2.Value) < 2 Then
                RadioButton_EE10.Enabled = False
                RadioButton_EE5.Enabled = False
                RadioButton_EE2.Enabled = False
                RadioButton_EE1.Enabled = True
            ElseIf (NumericUpDown_EE1.Value - NumericUpDown_EE2.Value) < 5 Then
                RadioButton_EE10.Enabled = False
                RadioButton_EE5.Enabled = False
                RadioButton_EE2.Enabled = True
                RadioButton_EE1.Enabled = True
            ElseIf (NumericUpDown_EE1.Value - NumericUpDown_EE2.Value) < 10 Then
                RadioButton_EE10.Enabled = False
                RadioButton_EE5.Enabled = True
                RadioButton_EE2.Enabled = True
                RadioButton_EE1.Enabled = True
            Else
                RadioButton_EE1.Enabled = True
                RadioButton_EE2.Enabled = True
                RadioButton_EE5.Enabled = True
                RadioButton_EE10.Enabled = True
            End If

            ' Untergrenze is the same field the mechanical and sensor groups write.
            Untergrenze = Convert.ToInt32(NumericUpDown_EE2.Value)
            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' Writes the shared highlight value and redraws.
    ''' </summary>
    Private Sub NumericUpDown_EE3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_EE3.ValueChanged
        If RPMlim_kurve_geladen = 1 Then
            highlight = Convert.ToInt32(NumericUpDown_EE3.Value)
            Set_Zedgraph_Polygons()
        End If
    End Sub


    ''' <summary>
    ''' Same pattern as the mechanical step radios. The Increment changes the spin-button step of
    ''' both NumericUpDowns, so arrow clicks stay on multiples once the values are rounded.
    ''' </summary>
    Private Sub RadioButton_EE10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_EE10.CheckedChanged
        If RPMlim_kurve_geladen = 1 Then
            If RadioButton_EE10.Checked = True Then
                Schrittweite = 10
                NumericUpDown_EE2.Increment = 10
                NumericUpDown_EE1.Increment = 10

                ' Lower value first, then upper. The nested ValueChanged passes restore a gap of
                ' at least one step if rounding closes it.
                NumericUpDown_EE2.Value = (Convert.ToInt32(NumericUpDown_EE2.Value) \ Schrittweite) * Schrittweite
                NumericUpDown_EE1.Value = (Convert.ToInt32(NumericUpDown_EE1.Value) \ Schrittweite) * Schrittweite
            End If
            Set_Zedgraph_Polygons()
        End If

    End Sub

    ''' <summary>
    ''' Same as the step-10 radio, with a step of 5.
    ''' </summary>
    Private Sub RadioButton_EE5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_EE5.CheckedChanged
        If RPMlim_kurve_geladen = 1 Then
            If RadioButton_EE5.Checked = True Then
                Schrittweite = 5
                NumericUpDown_EE2.Increment = 5
                NumericUpDown_EE1.Increment = 5

                NumericUpDown_EE2.Value = (Convert.ToInt32(NumericUpDown_EE2.Value) \ Schrittweite) * Schrittweite
                NumericUpDown_EE1.Value = (Convert.ToInt32(NumericUpDown_EE1.Value) \ Schrittweite) * Schrittweite
            End If
            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' Same as the step-10 radio, with a step of 2.
    ''' </summary>
    Private Sub RadioButton_EE2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_EE2.CheckedChanged
        If RPMlim_kurve_geladen = 1 Then
            If RadioButton_EE2.Checked = True Then
                Schrittweite = 2
                NumericUpDown_EE2.Increment = 2
                NumericUpDown_EE1.Increment = 2

                NumericUpDown_EE2.Value = (Convert.ToInt32(NumericUpDown_EE2.Value) \ Schrittweite) * Schrittweite
                NumericUpDown_EE1.Value = (Convert.ToInt32(NumericUpDown_EE1.Value) \ Schrittweite) * Schrittweite
            End If
            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' Same as the step-10 radio, with a step of 1.
    ''' </summary>
    Private Sub RadioButton_EE1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_EE1.CheckedChanged
        If RPMlim_kurve_geladen = 1 Then
            If RadioButton_EE1.Checked = True Then
                Schrittweite = 1
                NumericUpDown_EE2.Increment = 1
                NumericUpDown_EE1.Increment = 1

                NumericUpDown_EE2.Value = (Convert.ToInt32(NumericUpDown_EE2.Value) \ Schrittweite) * Schrittweite
                NumericUpDown_EE1.Value = (Convert.ToInt32(NumericUpDown_EE1.Value) \ Schrittweite) * Schrittweite
            End If
            Set_Zedgraph_Polygons()
        End If
    End Sub
#End Region

#Region "Sensor"
    ''' <summary>
    ''' Sensor counterpart of the mechanical upper-bound handler. It computes Wert completely before
    ''' its single assignment, so only one nested pass follows.
    ''' </summary>
    Private Sub NumericUpDown_ES1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_ES1.ValueChanged
        If RPMlim_kurve_geladen = 1 Then
            Dim Wert As Decimal = NumericUpDown_ES1.Value
            ' Forces the upper value above the lower one, as in the other groups.
            If Wert <= NumericUpDown_ES2.Value Then Wert = NumericUpDown_ES2.Value + 1

            ' If the control allows decimal places, Convert.ToInt32 rounds to the nearest integer
            ' (halves go to the even neighbour) before the integer division.
            Wert = (Convert.ToInt32(Wert) \ Schrittweite) * Schrittweite
            ' Example: lower 30, step 2, typed 31. Rounding gives 30, the gap is 0, so the upper
            ' value becomes 32.
            If Schrittweite >= (Wert - NumericUpDown_ES2.Value) Then Wert = NumericUpDown_ES2.Value + Schrittweite
            NumericUpDown_ES1.Value = Wert

            ' Same ladder: with gap 2, only steps 1 and 2 stay enabled.
            If (NumericUpDown_ES1.Value - NumericUpDown_ES2.Value) < 2 Then
                RadioButton_ES10.Enabled = False
                RadioButton_ES5.Enabled = False
                RadioButton_ES2.Enabled = False
                RadioButton_ES1.Enabled = True
            ElseIf (NumericUpDown_ES1.Value - NumericUpDown_ES2.Value) < 5 Then
                RadioButton_ES10.Enabled = False
                RadioButton_ES5.Enabled = False
                RadioButton_ES2.Enabled = True
                RadioButton_ES1.Enabled = True
            ElseIf (NumericUpDown_ES1.Value - NumericUpDown_ES2.Value) < 10 Then
                RadioButton_ES10.Enabled = False
                RadioButton_ES5.Enabled = True
                RadioButton_ES2.Enabled = True
                RadioButton_ES1.Enabled = True
            Else
                RadioButton_ES1.Enabled = True
                RadioButton_ES2.Enabled = True
                RadioButton_ES5.Enabled = True
                RadioButton_ES10.Enabled = True
            End If

            ' The sensor group also writes the shared Obergrenze.
            Obergrenze = Convert.ToInt32(NumericUpDown_ES1.Value)
            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' Sensor lower bound, handled like the other two lower-bound handlers.
    ''' </summary>
    Private Sub NumericUpDown_ES2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_ES2.ValueChanged
        If RPMlim_kurve_geladen = 1 Then
            ' Clamping to one below the upper value causes a nested pass that rounds and restores
            ' the gap before the next line runs.
            If NumericUpDown_ES2.Value >= NumericUpDown_ES1.Value Then NumericUpDown_ES2.Value = NumericUpDown_ES1.Value - 1

            NumericUpDown_ES2.Value = (Convert.ToInt32(NumericUpDown_ES2.Value) \ Schrittweite) * Schrittweite
            ' Example: upper 32, lower 31, step 2. Rounding gives 30, and 2 >= 2 sets the lower
            ' value to 32 - 2 = 30.
            If Schrittweite >= (NumericUpDown_ES1.Value - NumericUpDown_ES2.Value) Then NumericUpDown_ES2.Value = NumericUpDown_ES1.Value - Schrittweite

            If (NumericUpDown_ES1.Value - NumericUpDown_ES2.Value) < 2 Then
                RadioButton_ES10.Enabled = False
                RadioButton_ES5.Enabled = False
                RadioButton_ES2.Enabled = False
                RadioButton_ES1.Enabled = True
            ElseIf (NumericUpDown_ES1.Value - NumericUpDown_ES2.Value) < 5 Then
                RadioButton_ES10.Enabled = False
                RadioButton_ES5.Enabled = False
                RadioButton_ES2.Enabled = True
                RadioButton_ES1.Enabled = True
            ElseIf (NumericUpDown_ES1.Value - NumericUpDown_ES2.Value) < 10 Then
                RadioButton_ES10.Enabled = False
                RadioButton_ES5.Enabled = True
                RadioButton_ES2.Enabled = True
                RadioButton_ES1.Enabled = True
            Else
                RadioButton_ES1.Enabled = True
                RadioButton_ES2.Enabled = True
                RadioButton_ES5.Enabled = True
                RadioButton_ES10.Enabled = True
            End If

            ' Untergrenze is updated only after the corrections above have settled.
            Untergrenze = Convert.ToInt32(NumericUpDown_ES2.Value)
            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' Writes the shared highlight value and redraws.
    ''' </summary>
    Private Sub NumericUpDown_ES3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_ES3.ValueChanged
        If RPMlim_kurve_geladen = 1 Then
            highlight = Convert.ToInt32(NumericUpDown_ES3.Value)
            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' Same as the other step-10 radios, applied to ES1 and ES2.
    ''' </summary>
    Private Sub RadioButton_ES10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_ES10.CheckedChanged
        If RPMlim_kurve_geladen = 1 Then
            If RadioButton_ES10.Checked = True Then
                Schrittweite = 10
                NumericUpDown_ES2.Increment = 10
                NumericUpDown_ES1.Increment = 10

                ' Rounding the lower value first keeps it below the upper one. The nested
                ' upper-bound pass then lifts the upper value if rounding closed the gap.
                NumericUpDown_ES2.Value = (Convert.ToInt32(NumericUpDown_ES2.Value) \ Schrittweite) * Schrittweite
                NumericUpDown_ES1.Value = (Convert.ToInt32(NumericUpDown_ES1.Value) \ Schrittweite) * Schrittweite
            End If
            Set_Zedgraph_Polygons()
        End If


    End Sub

    ''' <summary>
    ''' Same as the step-10 radio, with a step of 5.
    ''' </summary>
    Private Sub RadioButton_ES5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_ES5.CheckedChanged
        If RPMlim_kurve_geladen = 1 Then
            If RadioButton_ES5.Checked = True Then
                Schrittweite = 5
                NumericUpDown_ES2.Increment = 5
                NumericUpDown_ES1.Increment = 5

                NumericUpDown_ES2.Value = (Convert.ToInt32(NumericUpDown_ES2.Value) \ Schrittweite) * Schrittweite
                NumericUpDown_ES1.Value = (Convert.ToInt32(NumericUpDown_ES1.Value) \ Schrittweite) * Schrittweite
            End If

            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' Same as the step-10 radio, with a step of 2.
    ''' </summary>
    Private Sub RadioButton_ES2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_ES2.CheckedChanged
        If RPMlim_kurve_geladen = 1 Then
            If RadioButton_ES2.Checked = True Then
                Schrittweite = 2
                NumericUpDown_ES2.Increment = 2
                NumericUpDown_ES1.Increment = 2

                NumericUpDown_ES2.Value = (Convert.ToInt32(NumericUpDown_ES2.Value) \ Schrittweite) * Schrittweite
                NumericUpDown_ES1.Value = (Convert.ToInt32(NumericUpDown_ES1.Value) \ Schrittweite) * Schrittweite
            End If
            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' Same as the step-10 radio, with a step of 1.
    ''' </summary>
    Private Sub RadioButton_ES1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_ES1.CheckedChanged
        If RPMlim_kurve_geladen = 1 Then
            If RadioButton_ES1.Checked = True Then
                Schrittweite = 1
                NumericUpDown_ES2.Increment = 1
                NumericUpDown_ES1.Increment = 1

                NumericUpDown_ES2.Value = (Convert.ToInt32(NumericUpDown_ES2.Value) \ Schrittweite) * Schrittweite
                NumericUpDown_ES1.Value = (Convert.ToInt32(NumericUpDown_ES1.Value) \ Schrittweite) * Schrittweite
            End If

            Set_Zedgraph_Polygons()
        End If
    End Sub
#End Region

#Region "Power"
#Region "P mech"
    ''' <summary>
    ''' Mechanical power. The upper value sets Obergrenze, and the step is a percentage of it, not a
    ''' multiple chosen by a radio.
    ''' </summary>
    Private Sub NumericUpDown_PM1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PM1.ValueChanged
        ' Runs before the load test, so the caption text follows the control even during setup.
        ' Format with an empty format string gives the plain number, so 500 becomes "(500W)".
        P_CB_max = "(" & Format(Convert.ToInt32(NumericUpDown_PM1.Value), "") & "W)"
        If RPMlim_kurve_geladen = 1 Then
            Obergrenze = Convert.ToInt32(NumericUpDown_PM1.Value)

            ' VB's / is floating-point division. Example: 400 with Schrittweite_prozent 5 gives
            ' 400 / 100 * 5 = 20; 450 at 5 % gives 22.5 before it is stored in Schrittweite.
            Schrittweite = Obergrenze / 100 * Schrittweite_prozent

            ' The lower bound is set to one step above zero rather than read from a control.
            ' Example: 400 at 5 % gives Untergrenze 20.
            Untergrenze = Schrittweite

            ' Rebuilds the caption from Obergrenze, which holds the same number as the line before
            ' the test.
            P_CB_max = "(" & Format(Obergrenze, "") & "W)"

            Set_Zedgraph_Polygons()
        End If

    End Sub

    ''' <summary>
    ''' Writes the shared highlight value and redraws.
    ''' </summary>
    Private Sub NumericUpDown_PM3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PM3.ValueChanged
        If RPMlim_kurve_geladen = 1 Then
            highlight = Convert.ToInt32(NumericUpDown_PM3.Value)
            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the range radios, these do not check RPMlim_kurve_geladen. They pass the chosen
    ''' percentage and the current upper power value to RB_setzen.
    ''' </summary>
    Private Sub RadioButton_PM10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PM10.CheckedChanged
        If RadioButton_PM10.Checked = True Then
            RB_setzen(10, Convert.ToInt32(NumericUpDown_PM1.Value))
        End If
    End Sub

    ''' <summary>
    ''' Same as the 10 radio, with 5.
    ''' </summary>
    Private Sub RadioButton_PM5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PM5.CheckedChanged
        If RadioButton_PM5.Checked = True Then
            RB_setzen(5, Convert.ToInt32(NumericUpDown_PM1.Value))
        End If

    End Sub

    ''' <summary>
    ''' Same as the 10 radio, with 2.
    ''' </summary>
    Private Sub RadioButton_PM2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PM2.CheckedChanged
        If RadioButton_PM2.Checked = True Then
            RB_setzen(2, Convert.ToInt32(NumericUpDown_PM1.Value))
        End If

    End Sub

    ''' <summary>
    ''' Same as the 10 radio, with 1.
    ''' </summary>
    Private Sub RadioButton_PM1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PM1.CheckedChanged
        If RadioButton_PM1.Checked = True Then
            RB_setzen(1, Convert.ToInt32(NumericUpDown_PM1.Value))
        End If

    End Sub
#End Region

#Region "P el"
    ''' <summary>
    ''' Electrical power follows the mechanical power handler, but it sets the caption only once,
    ''' before the load test.
    ''' </summary>
    Private Sub NumericUpDown_PE1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PE1.ValueChanged
        P_CB_max = "(" & Format(Convert.ToInt32(NumericUpDown_PE1.Value), "") & "W)"
        If RPMlim_kurve_geladen = 1 Then

            Obergrenze = Convert.ToInt32(NumericUpDown_PE1.Value)

            ' Example: 1000 with Schrittweite_prozent 2 gives 1000 / 100 * 2 = 20, so both
            ' Schrittweite and Untergrenze become 20.
            Schrittweite = Obergrenze / 100 * Schrittweite_prozent

            Untergrenze = Schrittweite

            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' Writes the shared highlight value and redraws.
    ''' </summary>
    Private Sub NumericUpDown_PE3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PE3.ValueChanged
        If RPMlim_kurve_geladen = 1 Then
            highlight = Convert.ToInt32(NumericUpDown_PE3.Value)
            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' Passes 10 and the current electrical upper value to RB_setzen, without the load test.
    ''' </summary>
    Private Sub RadioButton_PE10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PE10.CheckedChanged
        If RadioButton_PE10.Checked = True Then
            RB_setzen(10, Convert.ToInt32(NumericUpDown_PE1.Value))
        End If
    End Sub

    ''' <summary>
    ''' Same as the 10 radio, with 5.
    ''' </summary>
    Private Sub RadioButton_PE5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PE5.CheckedChanged
        If RadioButton_PE5.Checked = True Then
            RB_setzen(5, Convert.ToInt32(NumericUpDown_PE1.Value))

        End If
    End Sub

    ''' <summary>
    ''' Same as the 10 radio, with 2.
    ''' </summary>
    Private Sub RadioButton_PE2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PE2.CheckedChanged
        If RadioButton_PE2.Checked = True Then
            RB_setzen(2, Convert.ToInt32(NumericUpDown_PE1.Value))
        End If
    End Sub

    ''' <summary>
    ''' Same as the 10 radio, with 1.
    ''' </summary>
    Private Sub RadioButton_PE1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PE1.CheckedChanged
        If RadioButton_PE1.Checked = True Then
            RB_setzen(1, Convert.ToInt32(NumericUpDown_PE1.Value))

        End If

    End Sub
#End Region

#Region "P Sensor"


    ''' <summary>
    ''' Sensor power. It sets the caption, Obergrenze, the percentage step and Untergrenze exactly
    ''' like the electrical power handler.
    ''' </summary>
    Private Sub NumericUpDown_PS1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PS1.ValueChanged
        P_CB_max = "(" & Format(Convert.ToInt32(NumericUpDown_PS1.Value), "") & "W)"
        If RPMlim_kurve_geladen = 1 Then
            Obergrenze = Convert.ToInt32(NumericUpDown_PS1.Value)

            ' Example: 250 with Schrittweite_prozent 10 gives 25, which is also used as
            ' Untergrenze.
            Schrittweite = Obergrenze / 100 * Schrittweite_prozent

            Untergrenze = Schrittweite

            Set_Zedgraph_Polygons()
        End If
    End Sub


#End Region
#End Region

End Class
