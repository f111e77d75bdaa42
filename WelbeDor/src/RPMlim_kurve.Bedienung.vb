' Handles the interaction side of the RPMlim_kurve form. It saves window geometry and control
' values to My.Settings when the form closes, lays out the two ZedGraph controls and rebuilds
' zg1's context menu. It also handles mouse and keyboard input on myPane_AP. Mouse down decides
' whether a left drag targets the "Statusfenster" text box or a tracker point. Mouse move then
' updates the box's fractional position or moves the point inside the allowed polygons. Mouse up,
' Space and Delete end those drags. The handlers share form fields: statusfenster_Drag,
' track_mouse_drag_enable, dragCurve/dragindex, the kontext_menu_* mode flags and the
' Cursor_Crosshair_ZG point lists that the Space key fills.
Imports ZedGraph
Imports System.Math

Partial Public Class RPMlim_kurve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on FormClosed and persists the form state in two batches. Geometry and window state are
    ''' saved first, and everything else is saved by the second Save at the end, so the geometry is
    ''' already stored even if a later assignment throws.
    ''' </summary>
    Private Sub RPMlim_kurve_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed

        ' Size and Location are stored only in the Normal state, so closing while maximized or
        ' minimized keeps the last normal bounds instead of overwriting them.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.RPMlim_kurve_size = Me.Size
            My.Settings.RPMlim_kurve_position = Me.Location
        End If

        My.Settings.RPMlim_kurve_state = Me.WindowState

        My.Settings.Save()

        ' Timer1 is stopped before the remaining values are read, so its ticks no longer run while
        ' the closing form is being saved.
        Timer1.Stop()

        My.Settings.RPMlim_kurve_Checkbox4 = CheckBox4.Checked
        My.Settings.RPMlim_kurve_Checkbox6 = CheckBox6.Checked
        My.Settings.RPMlim_kurve_Checkbox7 = CheckBox7.Checked

        My.Settings.RPMlim_kurve_NUD_13 = NumericUpDown13.Value
        My.Settings.RPMlim_kurve_NUD_14 = NumericUpDown14.Value
        ' The tracker mode flags are saved from the form's fields rather than from a control; the
        ' free-cursor and operating-point flags used elsewhere are not among them.
        My.Settings.RPMlim_kurve_kontext_cursor = kontext_menu_standard_checked
        My.Settings.RPMlim_kurve_kontext_track = kontext_menu_track_checked

        My.Settings.RPMlim_kurve_NUD_EM1 = NumericUpDown_EM1.Value
        My.Settings.RPMlim_kurve_NUD_EM2 = NumericUpDown_EM2.Value
        My.Settings.RPMlim_kurve_NUD_EM3 = NumericUpDown_EM3.Value
        My.Settings.RPMlim_kurve_RB_EM1 = RadioButton_EM1.Checked
        My.Settings.RPMlim_kurve_RB_EM2 = RadioButton_EM2.Checked
        My.Settings.RPMlim_kurve_RB_EM5 = RadioButton_EM5.Checked
        My.Settings.RPMlim_kurve_RB_EM10 = RadioButton_EM10.Checked

        My.Settings.RPMlim_kurve_NUD_EE1 = NumericUpDown_EE1.Value
        My.Settings.RPMlim_kurve_NUD_EE2 = NumericUpDown_EE2.Value
        My.Settings.RPMlim_kurve_NUD_EE3 = NumericUpDown_EE3.Value
        My.Settings.RPMlim_kurve_RB_EE1 = RadioButton_EE1.Checked
        My.Settings.RPMlim_kurve_RB_EE2 = RadioButton_EE2.Checked
        My.Settings.RPMlim_kurve_RB_EE5 = RadioButton_EE5.Checked
        My.Settings.RPMlim_kurve_RB_EE10 = RadioButton_EE10.Checked

        My.Settings.RPMlim_kurve_NUD_ES1 = NumericUpDown_ES1.Value
        My.Settings.RPMlim_kurve_NUD_ES2 = NumericUpDown_ES2.Value
        My.Settings.RPMlim_kurve_NUD_ES3 = NumericUpDown_ES3.Value
        My.Settings.RPMlim_kurve_RB_ES1 = RadioButton_ES1.Checked
        My.Settings.RPMlim_kurve_RB_ES2 = RadioButton_ES2.Checked
        My.Settings.RPMlim_kurve_RB_ES5 = RadioButton_ES5.Checked
        My.Settings.RPMlim_kurve_RB_ES10 = RadioButton_ES10.Checked

        ' From here on each group stores only its first and third up-down plus its four step radio
        ' buttons, unlike the EM, EE and ES groups, which store three up-downs.
        My.Settings.RPMlim_kurve_NUD_PM1 = NumericUpDown_PM1.Value
        My.Settings.RPMlim_kurve_NUD_PM3 = NumericUpDown_PM3.Value
        My.Settings.RPMlim_kurve_RB_PM1 = RadioButton_PM1.Checked
        My.Settings.RPMlim_kurve_RB_PM2 = RadioButton_PM2.Checked
        My.Settings.RPMlim_kurve_RB_PM5 = RadioButton_PM5.Checked
        My.Settings.RPMlim_kurve_RB_PM10 = RadioButton_PM10.Checked

        My.Settings.RPMlim_kurve_NUD_PE1 = NumericUpDown_PE1.Value
        My.Settings.RPMlim_kurve_NUD_PE3 = NumericUpDown_PE3.Value
        My.Settings.RPMlim_kurve_RB_PE1 = RadioButton_PE1.Checked
        My.Settings.RPMlim_kurve_RB_PE2 = RadioButton_PE2.Checked
        My.Settings.RPMlim_kurve_RB_PE5 = RadioButton_PE5.Checked
        My.Settings.RPMlim_kurve_RB_PE10 = RadioButton_PE10.Checked

        My.Settings.RPMlim_kurve_NUD_PS1 = NumericUpDown_PS1.Value
        My.Settings.RPMlim_kurve_NUD_PS3 = NumericUpDown_PS3.Value
        My.Settings.RPMlim_kurve_RB_PS1 = RadioButton_PS1.Checked
        My.Settings.RPMlim_kurve_RB_PS2 = RadioButton_PS2.Checked
        My.Settings.RPMlim_kurve_RB_PS5 = RadioButton_PS5.Checked
        My.Settings.RPMlim_kurve_RB_PS10 = RadioButton_PS10.Checked

        My.Settings.RPMlim_kurve_NUD_PVM1 = NumericUpDown_PVM1.Value
        My.Settings.RPMlim_kurve_NUD_PVM3 = NumericUpDown_PVM3.Value
        My.Settings.RPMlim_kurve_RB_PVM1 = RadioButton_PVM1.Checked
        My.Settings.RPMlim_kurve_RB_PVM2 = RadioButton_PVM2.Checked
        My.Settings.RPMlim_kurve_RB_PVM5 = RadioButton_PVM5.Checked
        My.Settings.RPMlim_kurve_RB_PVM10 = RadioButton_PVM10.Checked

        My.Settings.RPMlim_kurve_NUD_PVE1 = NumericUpDown_PVE1.Value
        My.Settings.RPMlim_kurve_NUD_PVE3 = NumericUpDown_PVE3.Value
        My.Settings.RPMlim_kurve_RB_PVE1 = RadioButton_PVE1.Checked
        My.Settings.RPMlim_kurve_RB_PVE2 = RadioButton_PVE2.Checked
        My.Settings.RPMlim_kurve_RB_PVE5 = RadioButton_PVE5.Checked
        My.Settings.RPMlim_kurve_RB_PVE10 = RadioButton_PVE10.Checked

        My.Settings.RPMlim_kurve_NUD_PVS1 = NumericUpDown_PVS1.Value
        My.Settings.RPMlim_kurve_NUD_PVS3 = NumericUpDown_PVS3.Value
        My.Settings.RPMlim_kurve_RB_PVS1 = RadioButton_PVS1.Checked
        My.Settings.RPMlim_kurve_RB_PVS2 = RadioButton_PVS2.Checked
        My.Settings.RPMlim_kurve_RB_PVS5 = RadioButton_PVS5.Checked
        My.Settings.RPMlim_kurve_RB_PVS10 = RadioButton_PVS10.Checked

        My.Settings.Save()

        My.Application.DoEvents()

    End Sub

    '-----------------------------------------------------------------------
    Sub SetSize()
        ' Bit 16 of S_K_Option chooses between two layouts based on the client width minus 150.
        ' With a client width of 950 the base is 800. With the bit set, zg1 is 700 wide and zg2
        ' starts at x = 709 with width CInt(83.33) = 83. Without it, zg1 spans 930 (full width
        ' minus 20), and zg2 sits at CInt(743.33) = 743 with width 67, inside zg1's rectangle.
        If (My.Forms.Control.S_K_Option And 16) = 16 Then
            zg1.Location = New Point(10, 10)
            zg2.Location = New Point(CInt(((Me.ClientRectangle.Width - 150) * 0.875) + 9), 10)
            zg1.Size = New System.Drawing.Size(CInt((Me.ClientRectangle.Width - 150) * 0.875), Me.ClientRectangle.Height - 20)
            zg2.Size = New System.Drawing.Size(CInt((Me.ClientRectangle.Width - 150) * 0.10416666666666667), Me.ClientRectangle.Height - 20)
        Else

            zg1.Location = New Point(10, 10)
            zg2.Location = New Point(CInt(((Me.ClientRectangle.Width - 150) * 0.9166666666666666) + 10), 10)
            zg1.Size = New System.Drawing.Size(Me.ClientRectangle.Width - 20, Me.ClientRectangle.Height - 20)
            zg2.Size = New System.Drawing.Size(CInt((Me.ClientRectangle.Width - 150) * 0.08333333333333333), Me.ClientRectangle.Height - 20)
        End If
        ' The link label is positioned only once the loaded flag is 1. Its font size scales with
        ' the pane's CalcScaleFactor, so it grows and shrinks with the chart.
        If RPMlim_kurve_geladen = 1 Then
            '------ LinkLabel ---------------
            LinkLabel1.Font = New System.Drawing.Font("Arial Black", 6 * zg1.GraphPane.CalcScaleFactor())
            ' Pending messages are processed here so the resized zg1 has handled its layout before
            ' Chart.Rect is read on the next line.
            Application.DoEvents()
            ' Keeps X and places the label below the chart area: zg1's top plus the chart
            ' rectangle's bottom edge plus 20 pixels times the scale factor.
            LinkLabel1.Location = New Point(LinkLabel1.Location.X, zg1.Location.Y + (zg1.GraphPane.Chart.Rect.Y) + (zg1.GraphPane.Chart.Rect.Height) + (20 * zg1.GraphPane.CalcScaleFactor()))

        End If

    End Sub
    '---------------------------------------------------------------------------------------
    Private Sub MyContextMenuBuilder(ByVal control As ZedGraphControl, _
                                    ByVal menu As ContextMenuStrip, _
                                    ByVal mousePt As Point, _
                     ByVal objState As ZedGraphControl.ContextMenuObjectState) Handles zg1.ContextMenuBuilder


        Dim ToolStripSeparator1 As New ToolStripSeparator
        ' The three removals shift indexes between calls. For a default list A0, A1, A2, A3, …,
        ' removing index 0, then index 2, then index 1 deletes A0, A3 and A2, so the original
        ' second entry becomes the first item.
        menu.Items.Remove(menu.Items(0))
        menu.Items.Remove(menu.Items(2))
        menu.Items.Remove(menu.Items(1))
        Dim MySet As ToolStripMenuItem
        Dim MyUsedSet As New ToolStripMenuItem
        Dim CursorKontext As New ToolStripMenuItem    'Standard
        Dim LoeschenItem As New ToolStripMenuItem
        Dim SpeichernItem As New ToolStripMenuItem
        Dim LadenItem As New ToolStripMenuItem
        Dim TrackerKontext_free_cursor As New ToolStripMenuItem 'Tracker
        Dim TrackerKontext_ap_cursor As New ToolStripMenuItem 'Tracker

        menu.Items.Add(ToolStripSeparator1)


        ' The four is_menu groups (1, 2–4, 5–7, 8–10) build the same three items and differ only
        ' in the Tag of the Track Cursor item. For an is_menu outside 1–10, none of the three is
        ' added and only the separator and the delete/save/load items appear.
        If is_menu = 1 Then

            CursorKontext.Name = "Test1"
            CursorKontext.Tag = "standard_values"
            CursorKontext.Text = "Track Cursor"
            ' Each item's check mark mirrors the current mode field, so the menu shows which of
            ' standard, free-cursor or operating-point tracking is active.
            CursorKontext.Checked = kontext_menu_standard_checked
            AddHandler CursorKontext.Click, AddressOf StandardKontext
            menu.Items.Add(CursorKontext)

            TrackerKontext_free_cursor.Name = "Test4"
            TrackerKontext_free_cursor.Tag = "Tracker"
            TrackerKontext_free_cursor.Text = My.Resources.Resource1.TrackCursor
            TrackerKontext_free_cursor.Checked = kontext_menu_track_free_cursor_checked
            AddHandler TrackerKontext_free_cursor.Click, AddressOf TrackerCursor
            menu.Items.Add(TrackerKontext_free_cursor)

            TrackerKontext_ap_cursor.Name = "Test4"
            TrackerKontext_ap_cursor.Tag = "Tracker"
            TrackerKontext_ap_cursor.Text = My.Resources.Resource1.TrackArbeitspunkt
            TrackerKontext_ap_cursor.Checked = kontext_menu_track_ap_cursor_checked
            AddHandler TrackerKontext_ap_cursor.Click, AddressOf TrackerAP
            menu.Items.Add(TrackerKontext_ap_cursor)

        ElseIf is_menu = 2 Or is_menu = 3 Or is_menu = 4 Then

            CursorKontext.Name = "Test1"
            CursorKontext.Tag = "eta_values"
            CursorKontext.Text = "Track Cursor"
            CursorKontext.Checked = kontext_menu_standard_checked
            AddHandler CursorKontext.Click, AddressOf StandardKontext
            menu.Items.Add(CursorKontext)

            TrackerKontext_free_cursor.Name = "Test4"
            TrackerKontext_free_cursor.Tag = "Tracker"
            TrackerKontext_free_cursor.Text = My.Resources.Resource1.TrackCursor
            TrackerKontext_free_cursor.Checked = kontext_menu_track_free_cursor_checked
            AddHandler TrackerKontext_free_cursor.Click, AddressOf TrackerCursor
            menu.Items.Add(TrackerKontext_free_cursor)

            TrackerKontext_ap_cursor.Name = "Test4"
            TrackerKontext_ap_cursor.Tag = "Tracker"
            TrackerKontext_ap_cursor.Text = My.Resources.Resource1.TrackArbeitspunkt
            TrackerKontext_ap_cursor.Checked = kontext_menu_track_ap_cursor_checked
            AddHandler TrackerKontext_ap_cursor.Click, AddressOf TrackerAP
            menu.Items.Add(TrackerKontext_ap_cursor)

        ElseIf is_menu = 5 Or is_menu = 6 Or is_menu = 7 Then
            CursorKontext.Name = "Test1"
            CursorKontext.Tag = "pin_values"
            CursorKontext.Text = "Track Cursor"
            CursorKontext.Checked = kontext_menu_standard_checked
            AddHandler CursorKontext.Click, AddressOf StandardKontext
            menu.Items.Add(CursorKontext)

            TrackerKontext_free_cursor.Name = "Test4"
            TrackerKontext_free_cursor.Tag = "Tracker"
            TrackerKontext_free_cursor.Text = My.Resources.Resource1.TrackCursor
            TrackerKontext_free_cursor.Checked = kontext_menu_track_free_cursor_checked
            AddHandler TrackerKontext_free_cursor.Click, AddressOf TrackerCursor
            menu.Items.Add(TrackerKontext_free_cursor)

            TrackerKontext_ap_cursor.Name = "Test4"
            TrackerKontext_ap_cursor.Tag = "Tracker"
            TrackerKontext_ap_cursor.Text = My.Resources.Resource1.TrackArbeitspunkt
            TrackerKontext_ap_cursor.Checked = kontext_menu_track_ap_cursor_checked
            AddHandler TrackerKontext_ap_cursor.Click, AddressOf TrackerAP
            menu.Items.Add(TrackerKontext_ap_cursor)

        ElseIf is_menu = 8 Or is_menu = 9 Or is_menu = 10 Then
            CursorKontext.Name = "Test1"
            CursorKontext.Tag = "pv_values"
            CursorKontext.Text = "Track Cursor"
            CursorKontext.Checked = kontext_menu_standard_checked
            AddHandler CursorKontext.Click, AddressOf StandardKontext
            menu.Items.Add(CursorKontext)

            TrackerKontext_free_cursor.Name = "Test4"
            TrackerKontext_free_cursor.Tag = "Tracker"
            TrackerKontext_free_cursor.Text = My.Resources.Resource1.TrackCursor
            TrackerKontext_free_cursor.Checked = kontext_menu_track_free_cursor_checked
            AddHandler TrackerKontext_free_cursor.Click, AddressOf TrackerCursor
            menu.Items.Add(TrackerKontext_free_cursor)

            TrackerKontext_ap_cursor.Name = "Test4"
            TrackerKontext_ap_cursor.Tag = "Tracker"
            TrackerKontext_ap_cursor.Text = My.Resources.Resource1.TrackArbeitspunkt
            TrackerKontext_ap_cursor.Checked = kontext_menu_track_ap_cursor_checked
            AddHandler TrackerKontext_ap_cursor.Click, AddressOf TrackerAP
            menu.Items.Add(TrackerKontext_ap_cursor)

        End If



        ' The delete, save and load items are added in every case, after the mode-specific items.
        LoeschenItem.Name = "Test3"
        LoeschenItem.Tag = "Tracker"
        LoeschenItem.Text = My.Resources.Resource1.TrackLoeschen
        AddHandler LoeschenItem.Click, AddressOf TrackerClear
        menu.Items.Add(LoeschenItem)

        SpeichernItem.Name = "Test3"
        SpeichernItem.Tag = "Tracker"
        SpeichernItem.Text = My.Resources.Resource1.TrackSpeichern
        AddHandler SpeichernItem.Click, AddressOf TrackerSaveAs
        menu.Items.Add(SpeichernItem)

        LadenItem.Name = "Test3"
        LadenItem.Tag = "Tracker"
        LadenItem.Text = My.Resources.Resource1.TrackLaden
        AddHandler LadenItem.Click, AddressOf TrackerOpenFile
        menu.Items.Add(LadenItem)


        ' Finds the default item tagged "save_as" and replaces it with a new item that copies its
        ' name, tag and text but is wired to BildSpeichern. The copy is inserted at index 1,
        ' directly after the first remaining item. Exit For is needed because the collection was
        ' just modified, and continuing the For Each over it would fail.
        For Each MySet In menu.Items
            If CStr(MySet.Tag) = "save_as" Then
                MyUsedSet.Name = MySet.Name
                MyUsedSet.Tag = MySet.Tag
                MyUsedSet.Text = MySet.Text
                menu.Items.Remove(MySet)
                AddHandler MyUsedSet.Click, AddressOf BildSpeichern
                menu.Items.Insert(1, MyUsedSet)
                Exit For

            End If
        Next

    End Sub

    '------------------------------------------------------------------------------------------------
    Private Sub zg1_ZoomEvent(ByVal control As ZedGraphControl, _
                ByVal oldState As ZoomState, ByVal newState As ZoomState) _
                      Handles zg1.ZoomEvent


        ' After a zoom the X axis minimum is clamped to 0, so the pane never shows negative X
        ' values.
        If myPane_AP.XAxis.Scale.Min < 0 Then
            myPane_AP.XAxis.Scale.Min = 0
        End If

    End Sub
    '--------------------------------------------------------------------------------- 
    Private Function zg1_MouseDownEvent(ByVal zgControl As ZedGraphControl, ByVal e As MouseEventArgs) As Boolean Handles zg1.MouseDownEvent
        ' Only the left button is examined. Returning True tells ZedGraph the click is consumed,
        ' so its default left-button action does not start.
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Is there an object near the mouse click?
            Dim mousePt As New PointF(e.X, e.Y)

            Dim objs As Object = Nothing 'Hilfsobjekt
            Dim objIndex As Integer

            Using g As Graphics = zg1.CreateGraphics
                ' The status text box is checked first, so a click on it starts a box drag even
                ' when a tracker point lies nearby.
                If myPane_AP.FindNearestObject(mousePt, g, objs, objIndex) Then

                    If TypeOf (objs) Is ZedGraph.TextObj Then 'Statusfenster Verschieben
                        If CType(objs, TextObj).Tag = "Statusfenster" Then
                            statusfenster_Drag = True
                            Return True
                        End If
                    End If
                End If
            End Using

            ' A tracker point can be grabbed only in free-cursor mode with at least one stored
            ' point. FindNearestPoint searches selectedcurve and fills dragCurve and dragindex,
            ' which the move and Delete handlers then use.
            If (Cursor_Crosshair_ZG(2, 0).Count > 0 And kontext_menu_track_free_cursor_checked) Then

                If myPane_AP.FindNearestPoint(mousePt, selectedcurve, dragCurve, dragindex) Then

                    ' Points stored with Z = -1, which the Space handler adds in operating-point
                    ' mode, are never grabbed; only other points start a drag.
                    If Cursor_Crosshair_ZG(2, 0)(dragindex).Z <> -1 Then

                        track_mouse_drag_enable = True
                        Return True

                    End If


                End If

            End If

        End If

        Return False

    End Function
    '----------------------------------------------------------------------------------------------------------------------------
    Private Function zg1_MouseMoveEvent(ByVal zgControl As ZedGraphControl, ByVal e As MouseEventArgs) As Boolean Handles zg1.MouseMoveEvent

        ' In standard or free-cursor mode, every move records the pointer both in world
        ' coordinates (X into RPM, Y into Iac) and in screen pixels. The Space handler later
        ' converts kontext_menu_eta_mouse_point back into world coordinates to place a new point.
        If kontext_menu_track_free_cursor_checked Or kontext_menu_standard_checked Then  'Bestimmung des Punktes für die Standard- oder Trackerfunktion
            Dim mousePt As New PointF(e.X, e.Y)
            Dim x As Double
            Dim y As Double

            myPane_AP.ReverseTransform(mousePt, x, y)
            kontext_menu_punkt.RPM = x
            kontext_menu_punkt.Iac = y
            kontext_menu_eta_mouse_point = mousePt


        End If
        '---------------------------------------------------------------------------------------------------------------------------------------

        '********************************* STATUSFENSTER VERCHIEBEN **************************************

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim newpoint As New PointF(e.X, e.Y)
            If statusfenster_Drag Then

                Dim statuspoint_x As Double = 0
                Dim statuspoint_y As Double = 0

                myPane_AP.ReverseTransform(newpoint, statuspoint_x, statuspoint_y)
                ' The world position is converted into fractions of the axis span via F_Map and a
                ' division by 100. For Y, the axis bounds are passed Max first, the reverse of X.
                statusfenster_x = (F_Map(statuspoint_x, myPane_AP.XAxis.Scale.Min, myPane_AP.XAxis.Scale.Max, 0, 100)) / 100
                statusfenster_y = (F_Map(statuspoint_y, myPane_AP.YAxis.Scale.Max, myPane_AP.YAxis.Scale.Min, 0, 100)) / 100

                ' Dragging beyond the axis range yields values outside 0..1, which are clamped. A
                ' pointer past the right edge therefore pins the box at x = 1.
                If statusfenster_x > 1 Then
                    statusfenster_x = 1
                ElseIf statusfenster_x < 0 Then
                    statusfenster_x = 0
                End If
                If statusfenster_y > 1 Then
                    statusfenster_y = 1
                ElseIf statusfenster_y < 0 Then
                    statusfenster_y = 0
                End If
                ' Returning True keeps ZedGraph from applying its own drag handling while the box
                ' moves.
                Return True 'wird nach rechts gezogen, steigt es nach rechts oben 
            End If
        End If

        '********************************************************************************************************************************
        '*********************************** TRACKER *****************************************TRACKER***********************************
        '**********************************************************************************************************************************
        If (track_mouse_drag_enable = True AndAlso Cursor_Crosshair_ZG(2, 0).Count > 0 AndAlso kontextlabel_point_ok) Then 'World Coords bereits abgefragt (x,y)

            ' No mouse button is checked for the tracker drag. Once mouse down has set
            ' track_mouse_drag_enable, the point follows the pointer until Space or Delete clears
            ' that flag, because mouse up clears only statusfenster_Drag.
            Dim new_pointList As PointPairList
            Dim newpoint As New PointF(e.X, e.Y)
            Dim drag_x As Double = 0
            Dim drag_y As Double = 0
            Dim new_point As Punkt
            Dim new_pointPair As PointPair
            Dim new_clientPoint As Point

            myPane_AP.ReverseTransform(newpoint, drag_x, drag_y)
            new_point.RPM = drag_x
            new_point.Iac = drag_y
            ' The pointer is tested against zg1's client area through Cursor.Position, so a move
            ' reported while the pointer is outside the control does not move the point.
            new_clientPoint = zg1.PointToClient(Cursor.Position)
            new_pointPair = New PointPair(drag_x, drag_y)

            If zg1.ClientRectangle.Contains(new_clientPoint) AndAlso Point_in_Poly(MKL_Area, new_point, 100) Then 'Innerhalb des Kurvenfensters


                ' For is_menu 2–4, a negative Iac must lie inside the generator area and a
                ' positive one inside the motor area. For 5–7, only negative values are checked.
                ' Iac exactly 0 and the other menus need only MKL_Area. Returning False leaves the
                ' point where it was.
                If is_menu = 2 Or is_menu = 3 Or is_menu = 4 Then

                    If new_point.Iac < 0 Then
                        If Point_in_Poly(KL_UND_MKL_Gen_Area(1), new_point, 100) = False Then
                            Return False
                        End If
                    ElseIf new_point.Iac > 0 Then
                        If Point_in_Poly(KL_UND_MKL_Mot_Area(1), new_point, 100) = False Then
                            Return False
                        End If
                    End If
                ElseIf is_menu = 5 Or is_menu = 6 Or is_menu = 7 Then
                    If new_point.Iac < 0 Then
                        If Point_in_Poly(KL_UND_MKL_Gen_Area(1), new_point, 100) = False Then
                            Return False
                        End If
                    End If
                End If


                new_pointList = dragCurve.Points

                ' The dragged entry is overwritten in place in dragCurve's point list at dragindex
                ' with a fresh PointPair of the new world coordinates.
                new_pointList(dragindex) = new_pointPair

                Return True

            End If
        End If

        Return False

    End Function
    '---------------------------------------------------------------------------------------------------------------------------
    Private Function zg1_MouseUpEvent(ByVal zgControl As ZedGraphControl, ByVal e As MouseEventArgs) As Boolean Handles zg1.MouseUpEvent

        ' Only the status box drag ends on button release. Returning False lets ZedGraph finish
        ' its own mouse-up handling.
        statusfenster_Drag = False

        Return False

    End Function
    '-----------------------------------------------------------------------------------------------------------
    Private Sub ScrollHandlerFunction(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Each wheel event moves the value by exactly one Increment, whatever the size of Delta. A
        ' Delta of 0 counts as downward.
        Dim updown As NumericUpDown = CType(sender, NumericUpDown) 'steht UpdDown für Numerikupdown
        CType(e, HandledMouseEventArgs).Handled = True  'dies sagt das dies hier schon erledigt ist ansosnten zieht man mit zoom und mouswheel drücken gleichzeitig 
        Dim value As Decimal = updown.Value + If(e.Delta > 0, _
            updown.Increment, _
            -updown.Increment)
        ' The result is clamped to the control's range. Value 5, Increment 1, Maximum 5 and a
        ' wheel step up gives 6, which is stored as 5.
        updown.Value = Max(updown.Minimum, Min(value, updown.Maximum))
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Delete
                ' Delete removes the point being dragged only while a drag is active, dragindex is
                ' in range and the list holds more than two points, so at least two always remain.
                ' The drag state is then reset and the key is consumed; otherwise Delete goes
                ' through normal processing.
                If dragindex <= Cursor_Crosshair_ZG(2, 0).Count - 1 And track_mouse_drag_enable And Cursor_Crosshair_ZG(2, 0).Count > 2 Then
                    Cursor_Crosshair_ZG(2, 0).RemoveAt(dragindex)
                    track_mouse_drag_enable = False
                    dragindex = 0
                    Return True
                Else
                    Return MyBase.ProcessCmdKey(msg, keyData)
                End If
        End Select

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    '---------------------------------------------------------------------------------------------------------------------
    Protected Overrides Function ProcessKeyPreview(ByRef msg As System.Windows.Forms.Message) As Boolean

        ' &H101 is the Windows key-up message. Acting on key-up runs the Space action once per
        ' press, since holding the key repeats only key-down messages.
        If (msg.Msg = &H101) Then 'Wichtig sonst geht er in ArbeitspunktKontext hinein
            If (msg.WParam.ToInt32 = Keys.Space) Then 'Space

                ' Space gives zg1 the focus, then acts according to the first matching mode:
                ' standard, free cursor, operating point.
                zg1.Focus()
                ' In standard mode Space toggles whether the label point is pinned, and the pane's
                ' polygons are rebuilt through Set_Zedgraph_Polygons.
                If kontext_menu_standard_checked Then
                    kontextlabel_point_pinned = Not kontextlabel_point_pinned
                    Set_Zedgraph_Polygons()
                    Return True
                ElseIf kontextlabel_point_ok And kontext_menu_track_free_cursor_checked Then
                    Dim x As Double
                    Dim y As Double
                    ' Without an active drag, Space adds the last recorded mouse position to list
                    ' (2,0) and the current A_RPM_OV_a/A_Id_a pair to list (3,0). Both lists are
                    ' re-sorted so their points stay ordered along X.
                    If track_mouse_drag_enable = False Then
                        myPane_AP.ReverseTransform(kontext_menu_eta_mouse_point, x, y)
                        Cursor_Crosshair_ZG(2, 0).Add2(x, y)
                        Cursor_Crosshair_ZG(2, 0).Sort(SortType.XValues)
                        Cursor_Crosshair_ZG(3, 0).Add2(A_RPM_OV_a, A_Id_a)
                        Cursor_Crosshair_ZG(3, 0).Sort()
                    Else
                        ' With an active drag, Space drops the point where it is and re-sorts the
                        ' list, since dragging may have moved it past its neighbours.
                        track_mouse_drag_enable = False
                        Cursor_Crosshair_ZG(2, 0).Sort()


                    End If
                    Return True
                ElseIf kontext_menu_track_ap_cursor_checked Then
                    ' Operating-point mode stores the current operating values with Z = -1, which
                    ' the mouse-down handler uses to keep these points from being dragged.
                    Cursor_Crosshair_ZG(2, 0).Add(A_RPM_OV_a, A_Iq_a, -1)
                    Cursor_Crosshair_ZG(2, 0).Sort()
                    Cursor_Crosshair_ZG(3, 0).Add(A_RPM_OV_a, A_Id_a, -1)
                    Cursor_Crosshair_ZG(3, 0).Sort()
                    Return True

                End If


            End If
        End If

        ' Other keys and messages go to the base class so normal keyboard handling in the form's
        ' controls is kept.
        Return MyBase.ProcessKeyPreview(msg)
    End Function

End Class
