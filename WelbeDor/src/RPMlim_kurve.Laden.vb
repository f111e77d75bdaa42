' Prepares the RPMlim_kurve form when it loads and keeps its layout in step afterwards. Load
' restores the saved window geometry and then sets up two ZedGraph panes: zg1 is the main chart,
' with RPM on X and current on a Y axis that is symmetric about zero, and zg2 is a percent-scaled
' overlay bar chart that cannot be zoomed or panned. It then creates the crosshair and test point
' lists and runs Set_Zedgraph_Polygons, stromprofile_laden and Timer1_Prog before setting
' RPMlim_kurve_geladen. After that it restores saved control values, builds the colour palette and
' hides the tab headers. Bit 16 of Control.S_K_Option decides whether the extended controls are
' shown, and the combo box, bound to the tab pages, switches between them.
Imports ZedGraph

Partial Public Class RPMlim_kurve
    Inherits System.Windows.Forms.Form

    Private Sub RPMlim_kurve_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim zeile As Integer

        ' Geometry is restored only when a position was saved. A saved position of exactly (0,0)
        ' counts as empty, which leaves the designer's size, location and state in place.
        If Not (My.Settings.RPMlim_kurve_position.IsEmpty) Then
            Size = My.Settings.RPMlim_kurve_size
            Location = My.Settings.RPMlim_kurve_position
            WindowState = My.Settings.RPMlim_kurve_state
        End If


        Timer1.Start()

        ' Caches the project of the active zone, LORMETRO.Zone, taken from LORMETRO.MStatus.
        LORMETRO_Projekt = LORMETRO.MStatus(LORMETRO.Zone).Projekt

        ' Bit 16 (0x10) of S_K_Option selects the extended layout, the same test used for
        ' visibility further down. Both branches give the same x. Only the y base differs. With a
        ' scale factor of 1.0, x = 0.89 and y = 0.063 when the bit is set, or 0.023 when it is
        ' not.
        If (Control.S_K_Option And 16) = 16 Then
            statusfenster_x = 0.84 + 0.05 * zg1.GraphPane.CalcScaleFactor()
            statusfenster_y = 0.062 + 0.001 * zg1.GraphPane.CalcScaleFactor()
        Else
            statusfenster_x = 0.84 + 0.05 * zg1.GraphPane.CalcScaleFactor()

            statusfenster_y = 0.022 + 0.001 * zg1.GraphPane.CalcScaleFactor()
        End If


        ' CheckBox1 starts unchecked on every load, unlike CheckBoxes 4, 6 and 7, which come from
        ' settings.
        CheckBox1.Checked = False
        myPane_AP = zg1.GraphPane
        myPane_AP2 = zg2.GraphPane

        ' The zg2 title carries P_CB_max but is drawn in transparent colour at size 60, so the
        ' text is never seen.
        myPane_AP2.Title.Text = P_CB_max
        myPane_AP2.Title.FontSpec.FontColor = Color.Transparent
        myPane_AP2.Title.FontSpec.Size = 60.0F

        myPane_AP2.Y2Axis.Scale.FontSpec.Size = 40.0F
        myPane_AP2.XAxis.Scale.FontSpec.Size = 40.0F

        ' Only the right-hand Y2 axis is shown. Its "0%" format multiplies by 100, so a value of
        ' 0.5 is labelled 50%.
        myPane_AP2.Y2Axis.IsVisible = True
        myPane_AP2.YAxis.IsVisible = False
        myPane_AP2.XAxis.IsVisible = True
        ' The X axis title is only spaces and its scale labels are transparent. The axis line and
        ' its blank title area remain, but no text is visible.
        myPane_AP2.XAxis.Title.Text = "        "

        myPane_AP2.XAxis.Title.FontSpec.FontColor = Color.Black
        myPane_AP2.XAxis.Scale.FontSpec.FontColor = Color.Transparent
        myPane_AP2.XAxis.Title.FontSpec.Size = 40.0F


        ' Turning off opposite-side ticks and IsAllTics keeps tick marks from being drawn on the
        ' other edges or on the Y axes' crossing.
        myPane_AP2.XAxis.MinorTic.IsOpposite = False
        myPane_AP2.XAxis.MajorTic.IsOpposite = False
        myPane_AP2.XAxis.MinorTic.IsAllTics = False
        myPane_AP2.XAxis.MajorTic.IsAllTics = False
        myPane_AP2.Y2Axis.Scale.Format = "0%"

        ' Overlay with an X base draws bars that share an X value on top of one another rather
        ' than side by side.
        myPane_AP2.BarSettings.Type = BarType.Overlay
        myPane_AP2.BarSettings.Base = BarBase.X

        ' MagAuto off stops ZedGraph from rescaling labels by a power of ten and adding a
        ' magnitude suffix to the axis title.
        myPane_AP2.Y2Axis.Scale.MagAuto = False
        myPane_AP2.XAxis.Scale.MagAuto = False


        myPane_AP2.Margin.Bottom() = 90.0F
        myPane_AP2.Margin.Top() = 40.0F
        myPane_AP2.Margin.Right() = 40.0F
        myPane_AP2.Margin.Left() = 30.0F

        ' Wheel zoom, zoom buttons and the context menu are switched off on zg2, so the mouse
        ' cannot change the bar chart's scales.
        zg2.IsEnableWheelZoom = False
        zg2.ZoomStepFraction = 0.0
        zg2.IsShowContextMenu = False
        zg2.ZoomButtons = MouseButtons.None
        zg2.ZoomButtons2 = MouseButtons.None
        'Panning auf dem graph disablen
        zg2.PanModifierKeys = Keys.None
        zg2.PanButtons = MouseButtons.None
        zg2.IsEnableHPan = False
        zg2.IsEnableVPan = False


        ' zg1 starts each load with an empty curve list.
        myPane_AP.CurveList.Clear()

        myPane_AP.YAxis.Scale.MagAuto = False
        myPane_AP.XAxis.Scale.MagAuto = False

        ' The title is the resource prefix plus the printable bytes among the first eight of
        ' LORMETRO.Parameterfile (indices 0 to 7). Bytes below 0x20, such as NUL padding, are
        ' skipped, and ".slc" is added. For example, bytes 'A','B',0,0,0,0,0,0 give prefix +
        ' "AB.slc".
        Title = My.Resources.Resource1.aktiverParameterdatensatz
        zeile = 0
        Do
            If LORMETRO.Parameterfile(zeile) >= &H20 Then
                Title = Title & Chr(LORMETRO.Parameterfile(zeile))
            End If
            zeile = zeile + 1
        Loop While zeile <= 7
        Title = Title & ".slc"
        myPane_AP.Title.Text = Title

        myPane_AP.Title.FontSpec.Size = 8
        myPane_AP.YAxis.Title.Text = My.Resources.Resource1.Strom
        myPane_AP.YAxis.Title.FontSpec.Size = 8
        myPane_AP.Title.FontSpec.Size = 8

        ' The X range runs from 0 to 110% of A_maxRPM. For example, an A_maxRPM of 3000 gives a
        ' maximum of 3300.
        myPane_AP.XAxis.Scale.Min = 0.0F
        myPane_AP.XAxis.Scale.Max = A_maxRPM * 1.1

        myPane_AP.XAxis.Title.Text = My.Resources.Resource1.DrehzahlRPM
        myPane_AP.XAxis.Title.FontSpec.Size = 8
        myPane_AP.XAxis.MajorGrid.IsVisible = True
        myPane_AP.XAxis.Scale.FontSpec.Size = 8

        myPane_AP.YAxis.MajorGrid.IsVisible = True
        myPane_AP.YAxis.Scale.FontSpec.FontColor = Color.Black
        myPane_AP.YAxis.Title.FontSpec.Size = 8
        myPane_AP.YAxis.Scale.FontSpec.Size = 8

        myPane_AP.YAxis.Title.FontSpec.FontColor = Color.Black
        myPane_AP.YAxis.MajorTic.IsOpposite = False
        myPane_AP.YAxis.MinorTic.IsOpposite = False
        ' The zero line marks where the Y axis changes sign. Inside alignment places the scale
        ' labels on the chart side of the axis.
        myPane_AP.YAxis.MajorGrid.IsZeroLine = True
        myPane_AP.YAxis.Scale.Align = AlignP.Inside

        ' The Y range is symmetric at ±110% of A_Amps. For example, an A_Amps of 20 gives -22 to
        ' 22.
        myPane_AP.YAxis.Scale.Min = -A_Amps * 1.1
        myPane_AP.YAxis.Scale.Max = A_Amps * 1.1

        ' Both gradient colours are white, so the chart background is plain white.
        myPane_AP.Chart.Fill = New Fill(Color.White, Color.White, 45.0F)

        zg1.IsShowHScrollBar = False
        zg1.IsShowVScrollBar = False
        zg1.IsAutoScrollRange = False
        zg1.IsScrollY2 = False
        zg1.IsShowPointValues = False

        ' AxisChange recalculates the axis layout from the settings above, and Invalidate queues a
        ' repaint. Both run before Resize_Areas.
        zg1.AxisChange()
        zg1.Invalidate()
        Resize_Areas()

        ' Only column 0 of rows 0 to 4 of Cursor_Crosshair_ZG, and rows 0 and 1 of Test_Zedgraph,
        ' get new lists here. They are created before the polygon setup and profile loading that
        ' follow.
        Cursor_Crosshair_ZG(0, 0) = New PointPairList()
        Cursor_Crosshair_ZG(1, 0) = New PointPairList()
        Cursor_Crosshair_ZG(2, 0) = New PointPairList()
        Cursor_Crosshair_ZG(3, 0) = New PointPairList()
        Cursor_Crosshair_ZG(4, 0) = New PointPairList()

        Test_Zedgraph(0, 0) = New PointPairList()
        Test_Zedgraph(1, 0) = New PointPairList()

        Set_Zedgraph_Polygons()
        stromprofile_laden()
        ' Startzeit records the moment setup finished loading profiles. Timer1_Prog then runs once
        ' right away, even though Timer1 was already started earlier.
        Startzeit = DateTime.Now

        Timer1_Prog()
        ' The flag is set before the saved values below are assigned. Any ValueChanged or
        ' CheckedChanged handlers that those assignments fire therefore already see the form as
        ' loaded.
        RPMlim_kurve_geladen = 1

        'MouseWheelTExtbox
        AddHandler NumericUpDown13.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        ' Every NumericUpDown listed here, including NumericUpDown13, shares ScrollHandlerFunction
        ' for mouse-wheel events.
        AddHandler NumericUpDown14.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)

        AddHandler NumericUpDown_EM1.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_EM2.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_EM3.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)

        AddHandler NumericUpDown_EE1.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_EE2.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_EE3.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)

        AddHandler NumericUpDown_ES1.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_ES2.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_ES3.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)


        AddHandler NumericUpDown_PM1.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_PM3.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_PE1.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_PE3.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_PS1.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_PS3.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)

        AddHandler NumericUpDown_PVM1.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_PVM3.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_PVE1.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_PVE3.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_PVS1.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)
        AddHandler NumericUpDown_PVS3.MouseWheel, New MouseEventHandler(AddressOf ScrollHandlerFunction)

        'Cursor 
        kontext_menu_standard_checked = My.Settings.RPMlim_kurve_kontext_cursor
        ' The draggable-label flag takes the same saved setting as the standard cursor menu check,
        ' so the two always start equal.
        kontextlabel_Dragable = My.Settings.RPMlim_kurve_kontext_cursor
        kontext_menu_track_checked = My.Settings.RPMlim_kurve_kontext_track

        CheckBox4.Checked = My.Settings.RPMlim_kurve_Checkbox4
        CheckBox6.Checked = My.Settings.RPMlim_kurve_Checkbox6
        CheckBox7.Checked = My.Settings.RPMlim_kurve_Checkbox7

        ' NumericUpDown.Value throws ArgumentOutOfRangeException when it is given a value outside
        ' Minimum..Maximum. Each saved value must therefore lie within its control's range.
        NumericUpDown13.Value = My.Settings.RPMlim_kurve_NUD_13
        NumericUpDown14.Value = My.Settings.RPMlim_kurve_NUD_14


        NumericUpDown_EM1.Value = My.Settings.RPMlim_kurve_NUD_EM1
        NumericUpDown_EM2.Value = My.Settings.RPMlim_kurve_NUD_EM2
        NumericUpDown_EM3.Value = My.Settings.RPMlim_kurve_NUD_EM3

        ' Radio buttons are assigned one by one. Setting Checked to True unchecks the automatic
        ' siblings in the same container, so if more than one saved flag is True, the last one
        ' assigned wins.
        RadioButton_EM1.Checked = My.Settings.RPMlim_kurve_RB_EM1
        RadioButton_EM2.Checked = My.Settings.RPMlim_kurve_RB_EM2
        RadioButton_EM5.Checked = My.Settings.RPMlim_kurve_RB_EM5
        RadioButton_EM10.Checked = My.Settings.RPMlim_kurve_RB_EM10

        NumericUpDown_EE1.Value = My.Settings.RPMlim_kurve_NUD_EE1
        NumericUpDown_EE2.Value = My.Settings.RPMlim_kurve_NUD_EE2
        NumericUpDown_EE3.Value = My.Settings.RPMlim_kurve_NUD_EE3

        RadioButton_EE1.Checked = My.Settings.RPMlim_kurve_RB_EE1
        RadioButton_EE2.Checked = My.Settings.RPMlim_kurve_RB_EE2
        RadioButton_EE5.Checked = My.Settings.RPMlim_kurve_RB_EE5
        RadioButton_EE10.Checked = My.Settings.RPMlim_kurve_RB_EE10


        NumericUpDown_ES1.Value = My.Settings.RPMlim_kurve_NUD_ES1
        NumericUpDown_ES2.Value = My.Settings.RPMlim_kurve_NUD_ES2
        NumericUpDown_ES3.Value = My.Settings.RPMlim_kurve_NUD_ES3

        RadioButton_ES1.Checked = My.Settings.RPMlim_kurve_RB_ES1
        RadioButton_ES2.Checked = My.Settings.RPMlim_kurve_RB_ES2
        RadioButton_ES5.Checked = My.Settings.RPMlim_kurve_RB_ES5
        RadioButton_ES10.Checked = My.Settings.RPMlim_kurve_RB_ES10


        NumericUpDown_PM1.Value = My.Settings.RPMlim_kurve_NUD_PM1
        NumericUpDown_PM3.Value = My.Settings.RPMlim_kurve_NUD_PM3

        RadioButton_PM1.Checked = My.Settings.RPMlim_kurve_RB_PM1
        RadioButton_PM2.Checked = My.Settings.RPMlim_kurve_RB_PM2
        RadioButton_PM5.Checked = My.Settings.RPMlim_kurve_RB_PM5
        RadioButton_PM10.Checked = My.Settings.RPMlim_kurve_RB_PM10


        NumericUpDown_PE1.Value = My.Settings.RPMlim_kurve_NUD_PE1
        NumericUpDown_PE3.Value = My.Settings.RPMlim_kurve_NUD_PE3

        RadioButton_PE1.Checked = My.Settings.RPMlim_kurve_RB_PE1
        RadioButton_PE2.Checked = My.Settings.RPMlim_kurve_RB_PE2
        RadioButton_PE5.Checked = My.Settings.RPMlim_kurve_RB_PE5
        RadioButton_PE10.Checked = My.Settings.RPMlim_kurve_RB_PE10


        NumericUpDown_PS1.Value = My.Settings.RPMlim_kurve_NUD_PS1
        NumericUpDown_PS3.Value = My.Settings.RPMlim_kurve_NUD_PS3

        RadioButton_PS1.Checked = My.Settings.RPMlim_kurve_RB_PS1
        RadioButton_PS2.Checked = My.Settings.RPMlim_kurve_RB_PS2
        RadioButton_PS5.Checked = My.Settings.RPMlim_kurve_RB_PS5
        RadioButton_PS10.Checked = My.Settings.RPMlim_kurve_RB_PS10


        NumericUpDown_PVM1.Value = My.Settings.RPMlim_kurve_NUD_PVM1
        NumericUpDown_PVM3.Value = My.Settings.RPMlim_kurve_NUD_PVM3

        RadioButton_PVM1.Checked = My.Settings.RPMlim_kurve_RB_PVM1
        RadioButton_PVM2.Checked = My.Settings.RPMlim_kurve_RB_PVM2
        RadioButton_PVM5.Checked = My.Settings.RPMlim_kurve_RB_PVM5
        RadioButton_PVM10.Checked = My.Settings.RPMlim_kurve_RB_PVM10


        NumericUpDown_PVE1.Value = My.Settings.RPMlim_kurve_NUD_PVE1
        NumericUpDown_PVE3.Value = My.Settings.RPMlim_kurve_NUD_PVE3

        RadioButton_PVE1.Checked = My.Settings.RPMlim_kurve_RB_PVE1
        RadioButton_PVE2.Checked = My.Settings.RPMlim_kurve_RB_PVE2
        RadioButton_PVE5.Checked = My.Settings.RPMlim_kurve_RB_PVE5
        RadioButton_PVE10.Checked = My.Settings.RPMlim_kurve_RB_PVE10

        NumericUpDown_PVS1.Value = My.Settings.RPMlim_kurve_NUD_PVS1
        NumericUpDown_PVS3.Value = My.Settings.RPMlim_kurve_NUD_PVS3

        RadioButton_PVS1.Checked = My.Settings.RPMlim_kurve_RB_PVS1
        RadioButton_PVS2.Checked = My.Settings.RPMlim_kurve_RB_PVS2
        RadioButton_PVS5.Checked = My.Settings.RPMlim_kurve_RB_PVS5
        RadioButton_PVS10.Checked = My.Settings.RPMlim_kurve_RB_PVS10

        ' The saturation is read after NumericUpDown13 has been restored, so it uses the saved
        ' value. The fixed bounds 0 to 100, step 10 and highlight 50 are all set before
        ' Farbpalette runs.
        Saettigung_Farben = CDbl(NumericUpDown13.Value)
        highlight = 50
        Untergrenze = 0
        Obergrenze = 100
        Schrittweite = 10
        Schrittweite_prozent = 10

        Farbpalette()

        ' Fixed size mode with a 1-pixel item height and button appearance shrinks the tab strip
        ' until it is effectively hidden. Page changes come only from the combo box.
        TabControl1.SuspendLayout()
        TabControl1.SizeMode = TabSizeMode.Fixed
        TabControl1.ItemSize = New Size(0, 1)
        TabControl1.Appearance = TabAppearance.Buttons
        TabControl1.ResumeLayout()

        EnableItemComboBox1.DisplayMember = "Text"
        ' Binding to the TabPages collection with DisplayMember "Text" shows each page's Text in
        ' page order. This gives a combo index equal to the tab index.
        EnableItemComboBox1.DataSource = TabControl1.TabPages    'füllt die box automatsich

        ' SetSize runs before the visibility switch and runs again on every resize.
        SetSize()
        ' Some controls stay hidden in both branches, such as NumericUpDown13 and 14, CheckBoxes 4
        ' to 7 and Labels 6, 10, 12, 14, 17 to 21 and 29 to 46. CheckBox3 is set only in the Else
        ' branch, so with the bit set it keeps its designer visibility.
        If (Control.S_K_Option And 16) = 16 Then
            EnableItemComboBox1.Visible = True
            TabControl1.Visible = True
            NumericUpDown1.Visible = True
            NumericUpDown2.Visible = True
            NumericUpDown3.Visible = True
            NumericUpDown4.Visible = True
            NumericUpDown5.Visible = True
            NumericUpDown7.Visible = True
            NumericUpDown8.Visible = True
            NumericUpDown9.Visible = True
            NumericUpDown12.Visible = True
            NumericUpDown13.Visible = False
            NumericUpDown14.Visible = False
            NumericUpDown15.Visible = True
            NumericUpDown28.Visible = True
            NumericUpDown29.Visible = True
            NumericUpDown30.Visible = True
            CheckBox1.Visible = True
            CheckBox4.Visible = False
            CheckBox5.Visible = False
            CheckBox6.Visible = False
            CheckBox7.Visible = False
            Label1.Visible = True
            Label2.Visible = True
            Label3.Visible = True
            Label4.Visible = True
            Label5.Visible = True
            Label6.Visible = False
            Label7.Visible = True
            Label8.Visible = True
            Label9.Visible = True
            Label10.Visible = False
            Label12.Visible = False
            Label13.Visible = True
            Label14.Visible = False
            Label15.Visible = True
            Label17.Visible = False
            Label18.Visible = False
            Label21.Visible = False

            Label29.Visible = False
            Label30.Visible = False
            Label31.Visible = False
            Label32.Visible = False
            Label33.Visible = False
            Label34.Visible = False
            Label35.Visible = False
            Label43.Visible = False
            Label44.Visible = False
            Label45.Visible = False
            Label46.Visible = False
            Label50.Visible = True
            Label51.Visible = True
            Label52.Visible = True

        Else
            ' Without bit 16, every control in this list is hidden, including the tab control and
            ' its selector combo box.
            EnableItemComboBox1.Visible = False
            TabControl1.Visible = False
            NumericUpDown1.Visible = False
            NumericUpDown2.Visible = False
            NumericUpDown3.Visible = False
            NumericUpDown4.Visible = False
            NumericUpDown5.Visible = False
            NumericUpDown7.Visible = False
            NumericUpDown8.Visible = False
            NumericUpDown9.Visible = False
            NumericUpDown12.Visible = False
            NumericUpDown13.Visible = False
            NumericUpDown14.Visible = False
            NumericUpDown15.Visible = False
            NumericUpDown28.Visible = False
            NumericUpDown29.Visible = False
            NumericUpDown30.Visible = False
            CheckBox1.Visible = False
            CheckBox3.Visible = False
            CheckBox4.Visible = False
            CheckBox5.Visible = False
            CheckBox6.Visible = False
            CheckBox7.Visible = False
            Label1.Visible = False
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            Label5.Visible = False
            Label6.Visible = False
            Label7.Visible = False
            Label8.Visible = False
            Label9.Visible = False
            Label10.Visible = False
            Label12.Visible = False
            Label13.Visible = False
            Label14.Visible = False
            Label15.Visible = False
            Label17.Visible = False
            Label18.Visible = False
            Label21.Visible = False

            Label29.Visible = False
            Label30.Visible = False
            Label31.Visible = False
            Label32.Visible = False
            Label33.Visible = False
            Label34.Visible = False
            Label35.Visible = False
            Label43.Visible = False
            Label44.Visible = False
            Label45.Visible = False
            Label46.Visible = False
            Label50.Visible = False
            Label51.Visible = False
            Label52.Visible = False
        End If

    End Sub

    Private Sub EnableItemComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableItemComboBox1.SelectedIndexChanged
        ' The combo's SelectedIndex maps straight onto TabControl1 because the combo is bound to
        ' TabPages in the same order.
        TabControl1.SelectedIndex = EnableItemComboBox1.SelectedIndex
    End Sub

    Private Sub RPMlim_kurve_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resizing reruns SetSize so the layout follows the new form size.
        SetSize()
    End Sub
End Class
