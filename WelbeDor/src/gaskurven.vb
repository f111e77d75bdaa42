Imports ZedGraph
Public Class gaskurven

#Disable Warning BC42105 ' Funktion ohne Rückgabewert kann für einen Wert in einer Funktion kein Ergebnis zurückgeben
#Disable Warning BC42106 ' Funktion ohne Rückgabewert kann in einem Operator kein Ergebnis zurückgeben
#Disable Warning BC42353 ' Hier fehlt ein Rückgabewert in der Funktion. (Vielleicht wurde ein Prozedurrückgabetyp impliziert.) Die Funktion kann auch über einen Funktionsnamen einen Wert zurückgeben.

    Public myCurve As LineItem
    Dim myPane_GK As GraphPane
    Dim Signal1_aktuell As New PointPairList
    Dim Signal1_aktuell2 As New PointPairList
    Dim Signal1_Sollwert_list As New PointPairList
    Dim Signal1_Vorwärts_list As New PointPairList
    Dim Signal1_Rückwarts_list As New PointPairList
    Dim Signal1_Drehoment_list As New PointPairList
    Dim Signal1_Drehzahl_list As New PointPairList
    Dim Signal1_Feststellbremse_inaktiv_list As New PointPairList
    Dim Signal1_Feststellbremse_aktiv_list As New PointPairList
    Dim Signal1_Leer_list As New PointPairList
    Dim Signal1_Leer_000_050_list As New PointPairList
    Dim Signal1_Leer_100_125_list As New PointPairList
    Dim Signal1_Leer_175_200_list As New PointPairList

    Dim Signal1_fehler_rechts As New PointPairList
    Dim Signal1_fehler_links As New PointPairList

    Dim SK_Drehzahl_OK As Byte
    Dim SK_Drehmoment_OK As Byte
    Dim SK_Aktuell As Byte

    ''' <summary>
    ''' Holds the 1536 words read by servo_anzeigen. Index n belongs to servo signal n + 732, so
    ''' indices 0..1535 span the X axis 732..2267.
    ''' </summary>
    Dim Signal1(1536) As UShort
    Public S_Signal1_mF, S_Signal1_mF_alt As Integer
    ''' <summary>
    ''' Die Blöcke 0..24 einer .slp-Datei (25·128 Bytes). Nothing: die Kurve kommt aus dem Regler.
    ''' </summary>
    Public SLP_Daten() As Byte
    Dim Signal_uS As Integer

    Public Sub New()
        InitializeComponent()
        AddHandler zg1.PointValueEvent, AddressOf MyPointValueEvent
    End Sub

    Private Function MyPointValueEvent(ByVal sender As ZedGraphControl, ByVal pane As GraphPane, ByVal curve As CurveItem, ByVal iPt As Integer) As String
        ' Tooltip: Servosignal in µs, auf der Aussteuerung auch deren Wert in %. Die Y-Werte der
        ' Bänder und der Servomarke sind nur Zeichenlagen.
        If curve Is myCurveSoll Then Return curve(iPt).X.ToString("f0") & " µs, " & curve(iPt).Y.ToString("f1") & " %"
        Return curve(iPt).X.ToString("f0") & " µs"
    End Function

    Private Sub gaskurven_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' An empty stored position means no layout has been saved yet, so the designer defaults
        ' stay.
        If Not My.Settings.gaskurven_position.IsEmpty Then
            Me.Size = My.Settings.gaskurven_size
            Me.Location = My.Settings.gaskurven_position
            Me.WindowState = My.Settings.gaskurven_state
        End If
        myPane_GK = Me.zg1.GraphPane
        myPane_GK.CurveList.Clear()
        myPane_GK.YAxis.Scale.BaseTic = 0
        myPane_GK.XAxis.Cross = 0
        myPane_GK.YAxis.Scale.MagAuto = False
        myPane_GK.Y2Axis.Scale.MagAuto = False
        myPane_GK.XAxis.Scale.MagAuto = False
        ' This tolerance is set on the shared default, so it applies to every GraphPane in the
        ' process.
        GraphPane.Default.NearestTol = 15
        myPane_GK.YAxis.Title.Text = ""
        ' The Y-axis title follows the flags as they stand at load; later calls to servo_anzeigen
        ' don't update it.
        If SK_Drehzahl_OK = 1 Then
            myPane_GK.YAxis.Title.Text = My.Resources.Resource1.Drehzahl
        End If
        If SK_Drehmoment_OK = 1 Then
            myPane_GK.YAxis.Title.Text = myPane_GK.YAxis.Title.Text + My.Resources.Resource1.Drehmoment
        End If
        ' The order of the AddCurve calls decides how the filled bands and white strips overlap.
        ' Reordering them changes which fill covers which.
        Me.myCurveSoll = myPane_GK.AddCurve(My.Resources.Resource1.Aussteuerung, Signal1_Sollwert_list, Color.Brown, SymbolType.None)
        myCurveSoll.Line.Width = 3
        ' The live-signal curves are added only if servo_anzeigen ran before the form loaded.
        ' Otherwise a transparent curve takes the legend slot, and the lists the timer fills are
        ' never drawn.
        If SK_Aktuell = 1 Then
            myCurve = myPane_GK.AddCurve(My.Resources.Resource1.AktuellesServosignal, Signal1_aktuell, Color.Red, SymbolType.None)
            myCurve = myPane_GK.AddCurve("", Signal1_aktuell2, Color.Red, SymbolType.None)
        Else
            myCurve = myPane_GK.AddCurve(" ", Signal1_Leer_list, Color.Transparent, SymbolType.None)
        End If
        myCurve = myPane_GK.AddCurve("", Signal1_fehler_rechts, Color.Transparent, SymbolType.None)
        myCurve.Line.Fill = New Fill(Color.FromArgb(50, 100, 0, 0))
        myCurve = myPane_GK.AddCurve("", Signal1_fehler_links, Color.Transparent, SymbolType.None)
        myCurve.Line.Fill = New Fill(Color.FromArgb(50, 100, 0, 0))
        ' The shaded zones 732..801 and 2199..2267 lie outside the range the curve covers.
        Signal1_fehler_rechts.Add(732, 105)
        Signal1_fehler_rechts.Add(801, 105)
        Signal1_fehler_rechts.Add(801, -35)
        Signal1_fehler_rechts.Add(732, -35)
        Signal1_fehler_links.Add(2199, 105)
        Signal1_fehler_links.Add(2267, 105)
        Signal1_fehler_links.Add(2267, -35)
        Signal1_fehler_links.Add(2199, -35)


        myCurve = myPane_GK.AddCurve("", Signal1_Leer_list, Color.Transparent, SymbolType.None)
        myCurve = myPane_GK.AddCurve("", Signal1_Leer_000_050_list, Color.Black, SymbolType.None)
        myCurve.Line.Fill = New Fill(Color.White, Color.White)

        myCurve = myPane_GK.AddCurve("", Signal1_Drehzahl_list, Color.Black, SymbolType.None)
        myCurve = myPane_GK.AddCurve("", Signal1_Drehoment_list, Color.Black, SymbolType.None)
        myCurve = myPane_GK.AddCurve(My.Resources.Resource1.Drehzahlregelung, Signal1_Drehzahl_list, Color.Transparent, SymbolType.None)
        myCurve.Line.Fill = New Fill(Color.Blue, Color.Blue)

        myCurve = myPane_GK.AddCurve(My.Resources.Resource1.Drehmomentregelung, Signal1_Drehoment_list, Color.Transparent, SymbolType.None)
        myCurve.Line.Fill = New Fill(Color.Red, Color.Red)
        myCurve = myPane_GK.AddCurve("", Signal1_Leer_100_125_list, Color.Black, SymbolType.None)
        myCurve.Line.Fill = New Fill(Color.White, Color.White)
        myCurve = myPane_GK.AddCurve("", Signal1_Rückwarts_list, Color.Black, SymbolType.None)
        myCurve = myPane_GK.AddCurve("", Signal1_Vorwärts_list, Color.Black, SymbolType.None)

        myCurve = myPane_GK.AddCurve(My.Resources.Resource1.rückwärtsdrehen, Signal1_Rückwarts_list, Color.Transparent, SymbolType.None)
        myCurve.Line.Fill = New Fill(Color.SpringGreen, Color.SpringGreen)
        myCurve = myPane_GK.AddCurve(My.Resources.Resource1.vorwärtsdrehen, Signal1_Vorwärts_list, Color.Transparent, SymbolType.None)
        myCurve.Line.Fill = New Fill(Color.DarkGreen, Color.DarkGreen)
        myCurve = myPane_GK.AddCurve("", Signal1_Leer_175_200_list, Color.Black, SymbolType.None)
        myCurve.Line.Fill = New Fill(Color.White, Color.White)

        myCurve = myPane_GK.AddCurve("", Signal1_Feststellbremse_aktiv_list, Color.Black, SymbolType.None)
        myCurve = myPane_GK.AddCurve("", Signal1_Feststellbremse_inaktiv_list, Color.Black, SymbolType.None)
        myCurve = myPane_GK.AddCurve(My.Resources.Resource1.Feststellbremseaktiv, Signal1_Feststellbremse_aktiv_list, Color.Transparent, SymbolType.None)
        myCurve.Line.Fill = New Fill(Color.DarkViolet, Color.DarkViolet)


        myCurve = myPane_GK.AddCurve(My.Resources.Resource1.Feststellbremseinaktiv, Signal1_Feststellbremse_inaktiv_list, Color.Transparent, SymbolType.None)
        myCurve.Line.Fill = New Fill(Color.Violet, Color.Violet)

        myPane_GK.Title.FontSpec.Size = 8
        myPane_GK.XAxis.Scale.Min = 732
        myPane_GK.XAxis.Scale.Max = 2267


        myPane_GK.XAxis.Title.Text = My.Resources.Resource1.Servosignal1
        myPane_GK.XAxis.Title.FontSpec.Size = 8
        myPane_GK.XAxis.MajorGrid.IsVisible = True
        myPane_GK.XAxis.Scale.FontSpec.Size = 8

        myPane_GK.YAxis.MajorGrid.IsVisible = True
        myPane_GK.YAxis.Scale.FontSpec.FontColor = Color.Black

        myPane_GK.YAxis.Title.FontSpec.Size = 8
        myPane_GK.YAxis.Scale.FontSpec.Size = 8
        myPane_GK.YAxis.Title.FontSpec.FontColor = Color.Black
        myPane_GK.YAxis.MajorTic.IsOpposite = False
        myPane_GK.YAxis.MinorTic.IsOpposite = False
        myPane_GK.YAxis.MajorGrid.IsZeroLine = False
        myPane_GK.YAxis.Scale.Align = AlignP.Inside

        myPane_GK.XAxis.Scale.Min = 732

        myPane_GK.XAxis.Scale.Max = 2267

        myPane_GK.YAxis.Scale.Min = -35
        myPane_GK.YAxis.Scale.Max = +105

        myPane_GK.Chart.Fill = New Fill(Color.White, Color.White, 45.0F)
        Me.zg1.IsShowHScrollBar = False
        Me.zg1.IsShowVScrollBar = False
        Me.zg1.IsAutoScrollRange = False
        Me.zg1.IsScrollY2 = False
        Me.zg1.IsShowPointValues = True
        Me.zg1.IsEnableWheelZoom = False

        Me.zg1.AxisChange()
        Me.zg1.Invalidate()

        Dim DateiBuf(0 To 256) As Byte
        Dim i As Integer
        myPane_GK.Title.Text = ""
        For i = 0 To 31
            ' The title comes from the first 32 bytes of LORMETRO.Servofile. Bytes below space, such as
            ' zero padding, are skipped.
            If LORMETRO.Servofile(i) >= Asc(" ") Then
                myPane_GK.Title.Text = myPane_GK.Title.Text + Chr(LORMETRO.Servofile(i))
            End If
        Next
        LORMETRO.T1_Tick = 0
        If SLP_Daten Is Nothing Then LORMETRO.LORMETRO_DLL.COM_G(24, DateiBuf) Else Array.Copy(SLP_Daten, 24 * 128, DateiBuf, 3, 128)

        ' Byte 4 of block 24 picks the file extension shown in the title.
        If DateiBuf(4) = 161 Or DateiBuf(4) = 0 Then myPane_GK.Title.Text = myPane_GK.Title.Text + ".SLP" Else myPane_GK.Title.Text = myPane_GK.Title.Text + ".DAT"
        CheckBox1.Checked = False
    End Sub

    Private Sub gaskurven_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        SetSize()
    End Sub

    Sub SetSize()
        'Locate and size the GraphPane

        Me.zg1.Location = New Point(10, 10)
        ' Leaves 10 px on each side and at the top, and 50 px below for the controls.
        Me.zg1.Size = New Size(Me.ClientRectangle.Width - 20, Me.ClientRectangle.Height - 60)

    End Sub

    Private Sub MyContextMenuBuilder( _
                     ByVal control As ZedGraphControl, _
                     ByVal menu As ContextMenuStrip, _
                     ByVal mousePt As Point, _
                     ByVal objState As ZedGraphControl.ContextMenuObjectState _
                     ) Handles zg1.ContextMenuBuilder

        ' The second removal works on the list already shortened by the first, so it drops the
        ' item originally at index 3.
        menu.Items.Remove(menu.Items(0))
        menu.Items.Remove(menu.Items(2))
        Dim item As ToolStripMenuItem
        ' The loop exits right after the removal so it doesn't continue over the changed
        ' collection.
        For Each item In menu.Items
            If CType(item.Tag, String) = "set_default" Then
                menu.Items.Remove(item)
                Exit For
            End If
        Next
        Return

    End Sub

#Enable Warning BC42105 ' Funktion ohne Rückgabewert kann für einen Wert in einer Funktion kein Ergebnis zurückgeben
#Enable Warning BC42106 ' Funktion ohne Rückgabewert kann in einem Operator kein Ergebnis zurückgeben
#Enable Warning BC42353 ' Hier fehlt ein Rückgabewert in der Funktion. (Vielleicht wurde ein Prozedurrückgabetyp impliziert.) Die Funktion kann auch über einen Funktionsnamen einen Wert zurückgeben.
    ''' <summary>
    ''' After any zoom the view is pulled back inside the fixed ranges 732..2267 and -35..105, and
    ''' the X axis stays at y = 0.
    ''' </summary>
    Private Sub zg1_ZoomEvent(ByVal control As ZedGraphControl, _
            ByVal oldState As ZoomState, ByVal newState As ZoomState) Handles zg1.ZoomEvent
        myPane_GK.XAxis.Cross = 0


        If myPane_GK.XAxis.Scale.Min < 732 Then myPane_GK.XAxis.Scale.Min = 732

        If myPane_GK.XAxis.Scale.Max > 2267 Then myPane_GK.XAxis.Scale.Max = 2267

        If myPane_GK.YAxis.Scale.Min < -35 Then myPane_GK.YAxis.Scale.Min = -35

        If myPane_GK.YAxis.Scale.Max > +105 Then myPane_GK.YAxis.Scale.Max = +105

    End Sub
    Private Sub gaskurven_Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        ' Eine Kurve aus einer Datei (Signalkurveneu) speichert ihr Fenster selbst und hat kein Testsignal.
        If SLP_Daten IsNot Nothing Then Exit Sub
        ' Bounds are saved only in normal state, so a maximized or minimized window doesn't
        ' overwrite the restored size and position.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.gaskurven_size = Me.Size
            My.Settings.gaskurven_position = Me.Location
        End If

        My.Settings.gaskurven_state = Me.WindowState
        My.Settings.Save()
        ' Switches the test signal off on the device when the window closes.
        If LORMETRO.boot_start = 0 Then
            SK_Aktuell = 0
            COM_S1(1)
        End If
    End Sub

    ''' <summary>
    ''' Reads the curve from the device and rebuilds the band lists. It also sets SK_Aktuell to 1.
    ''' </summary>
    Sub servo_anzeigen()
        Signal1_Sollwert_list.Clear()
        Signal1_Vorwärts_list.Clear()
        Signal1_Rückwarts_list.Clear()
        Signal1_Drehoment_list.Clear()
        Signal1_Drehzahl_list.Clear()
        Signal1_Feststellbremse_inaktiv_list.Clear()
        Signal1_Feststellbremse_aktiv_list.Clear()
        SK_Drehzahl_OK = 0
        SK_Drehmoment_OK = 0
        SK_Aktuell = 1
        Dim i As Short
        Dim DateiBuf(0 To 256) As Byte

        ' Blocks 0 to 23 each give 64 little-endian words (low byte at offset 3, high byte at 4),
        ' 1536 entries in all. For example, bytes &HE8 and &H83 give &H83E8: set-point 1000 (97.75
        ' %) with bit 15 set.
        For i = 0 To 23
            LORMETRO.T1_Tick = 0
            If SLP_Daten Is Nothing Then LORMETRO.LORMETRO_DLL.COM_G(CByte(i), DateiBuf) Else Array.Copy(SLP_Daten, i * 128, DateiBuf, 3, 128)

            For j As Integer = 0 To 127 Step 2

                ' The high byte times 256 is at most 65280, so adding the low byte can't overflow
                ' the UShort.
                Signal1((j + i * 128) / 2) = DateiBuf(j + 4) * 256

                Signal1((j + i * 128) / 2) = (Signal1((j + i * 128) / 2)) + DateiBuf(j + 3)

            Next

        Next
        Signal1_Leer_list.Add(801, -0.1)
        Signal1_Leer_000_050_list.Add(801, -15)
        Signal1_Leer_100_125_list.Add(801, -22.5)
        Signal1_Leer_175_200_list.Add(801, -30)

        Signal1_Leer_list.Add(2199, -0.1)
        Signal1_Leer_000_050_list.Add(2199, -15)
        Signal1_Leer_100_125_list.Add(2199, -22.5)
        Signal1_Leer_175_200_list.Add(2199, -30)

        ' Starting from the inverse of the first entry makes every flag bit differ at index 69, so
        ' each band curve gets its opening edge at x = 801.
        Dim Bit_Buffer As UInt16 = Not Signal1(69)
        Dim Letztes_Wort As UInt16 = Signal1(1467)

        Signal1_Sollwert_list.Add(800, 0)

        ' Index i is drawn at x = i + 732, so 69..1467 covers x = 801..2199, the range between the
        ' two shaded zones.
        For i = 69 To 1467

            ' The low 10 bits are the set-point, scaled to percent: 1023 gives 100 and 512 gives
            ' about 50.05.
            Signal1_Sollwert_list.Add(i + 732, (Signal1(i) And 1023) / 1023 * 100)
            ' Forcing the last entry to the inverse of its predecessor makes every flag bit change
            ' at x = 2199, so each band curve gets its closing edge. The set-point for this index
            ' has already been added above, and the stored word is put back after the loop.
            If i = 1467 Then Signal1(i) = Not Bit_Buffer
            ' Bit 13 chooses speed (0) or torque (1) control. At each change both curves get a
            ' vertical step in opposite order, so each runs at -20 over its own ranges and at -15
            ' elsewhere.
            If (Signal1(i) And 8192) <> (Bit_Buffer And 8192) Then
                If (Signal1(i) And 8192) = 0 Then
                    Signal1_Drehzahl_list.Add(i + 732, -15)
                    Signal1_Drehzahl_list.Add(i + 732, -20)
                    Signal1_Drehoment_list.Add(i + 732, -20)
                    Signal1_Drehoment_list.Add(i + 732, -15)
                    SK_Drehzahl_OK = 1
                Else
                    Signal1_Drehoment_list.Add(i + 732, -15)
                    Signal1_Drehoment_list.Add(i + 732, -20)
                    Signal1_Drehzahl_list.Add(i + 732, -20)
                    Signal1_Drehzahl_list.Add(i + 732, -15)
                    SK_Drehmoment_OK = 1
                End If
            End If
            ' Bit 15 chooses forward (0) or reverse (1); the steps lie between -22.5 and -27.5.
            If (Signal1(i) And 32768) <> (Bit_Buffer And 32768) Then
                If (Signal1(i) And 32768) = 0 Then
                    Signal1_Vorwärts_list.Add(i + 732, -22.5)
                    Signal1_Vorwärts_list.Add(i + 732, -27.5)
                    Signal1_Rückwarts_list.Add(i + 732, -27.5)

                    Signal1_Rückwarts_list.Add(i + 732, -22.5)
                Else
                    Signal1_Rückwarts_list.Add(i + 732, -22.5)
                    Signal1_Rückwarts_list.Add(i + 732, -27.5)
                    Signal1_Vorwärts_list.Add(i + 732, -27.5)
                    Signal1_Vorwärts_list.Add(i + 732, -22.5)
                End If
            End If
            ' Bit 14 set means parking brake active; the steps lie between -30 and -35.
            If (Signal1(i) And 16384) <> (Bit_Buffer And 16384) Then
                If (Signal1(i) And 16384) = 0 Then
                    Signal1_Feststellbremse_inaktiv_list.Add(i + 732, -30)
                    Signal1_Feststellbremse_inaktiv_list.Add(i + 732, -35)
                    Signal1_Feststellbremse_aktiv_list.Add(i + 732, -35)

                    Signal1_Feststellbremse_aktiv_list.Add(i + 732, -30)
                Else
                    Signal1_Feststellbremse_aktiv_list.Add(i + 732, -30)
                    Signal1_Feststellbremse_aktiv_list.Add(i + 732, -35)
                    Signal1_Feststellbremse_inaktiv_list.Add(i + 732, -35)
                    Signal1_Feststellbremse_inaktiv_list.Add(i + 732, -30)
                End If
            End If
            Bit_Buffer = Signal1(i)
        Next
        Signal1(1467) = Letztes_Wort
        Signal1_Sollwert_list.Add(2200, 0)

    End Sub

#Enable Warning BC42105 ' Funktion ohne Rückgabewert kann für einen Wert in einer Funktion kein Ergebnis zurückgeben
#Enable Warning BC42106 ' Funktion ohne Rückgabewert kann in einem Operator kein Ergebnis zurückgeben
#Enable Warning BC42353 ' Hier fehlt ein Rückgabewert in der Funktion. (Vielleicht wurde ein Prozedurrückgabetyp impliziert.) Die Funktion kann auch über einen Funktionsnamen einen Wert zurückgeben.
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' The test signal can't be switched on while CheckBox2 on the Control form is checked.
        ' Setting Checked here raises this handler again.
        If My.Forms.Control.CheckBox2.Checked Then CheckBox1.Checked = False
        If CheckBox1.Checked Then
            Me.COM_S1(0)
        Else
            Me.COM_S1(1)
        End If
    End Sub

    ''' <summary>
    ''' Sends one request to the device and stores the live input signal from the reply. It runs on
    ''' every timer tick as well as from the controls.
    ''' </summary>
    Sub COM_S1(ByRef Fehler As Byte)
        Dim DateiBuf(0 To 256) As Byte

        Dim back_buf(0 To 256) As Byte

        DateiBuf(1) = 7
        DateiBuf(3) = 1
        ' Fehler = 0 sends the test signal with marker &HAA and the value little-endian in bytes 5
        ' and 6. For example, 1500 = &H05DC gives &HDC and 5. Any other value sends zeros.
        If Fehler = 0 Then
            DateiBuf(4) = &HAA
            DateiBuf(5) = Signal_uS And &HFF
            Dim Hochbyte As Short
            Hochbyte = (Signal_uS And &HFF00)
            Hochbyte = Hochbyte / 256
            DateiBuf(6) = Hochbyte
        Else
            DateiBuf(4) = 0
            DateiBuf(5) = 0
            DateiBuf(6) = 0
        End If
        LORMETRO.T1_Tick = 0
        LORMETRO.LORMETRO_DLL.Com_S(DateiBuf, back_buf)
        ' The live signal is byte 26 (low) and byte 27 (high) with the top bit masked off, so it
        ' ranges 0..32767.
        S_Signal1_mF = back_buf(26) + (back_buf(27) And &H7F) * 256
    End Sub

#Enable Warning BC42105 ' Funktion ohne Rückgabewert kann für einen Wert in einer Funktion kein Ergebnis zurückgeben
#Enable Warning BC42106 ' Funktion ohne Rückgabewert kann in einem Operator kein Ergebnis zurückgeben
#Enable Warning BC42353 ' Hier fehlt ein Rückgabewert in der Funktion. (Vielleicht wurde ein Prozedurrückgabetyp impliziert.) Die Funktion kann auch über einen Funktionsnamen einen Wert zurückgeben.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        CheckBox1.Checked = False
        COM_S1(1)
    End Sub

#Enable Warning BC42105 ' Funktion ohne Rückgabewert kann für einen Wert in einer Funktion kein Ergebnis zurückgeben
#Enable Warning BC42106 ' Funktion ohne Rückgabewert kann in einem Operator kein Ergebnis zurückgeben
#Enable Warning BC42353 ' Hier fehlt ein Rückgabewert in der Funktion. (Vielleicht wurde ein Prozedurrückgabetyp impliziert.) Die Funktion kann auch über einen Funktionsnamen einen Wert zurückgeben.
    Private myCurveSoll As LineItem

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' The designer allows 800..2200, but only values strictly between are taken. The endpoints
        ' revert to the last accepted Signal_uS.
        If NumericUpDown1.Value > 800 And NumericUpDown1.Value < 2200 Then
            Signal_uS = NumericUpDown1.Value
        Else
            NumericUpDown1.Value = Signal_uS
            ' The warning appears only while visible, so a rejection before the form is shown
            ' stays silent.
            If Me.Visible Then MsgBox(My.Resources.Resource1.Eingabeungültig, vbCritical + vbMsgBoxSetForeground + vbSystemModal)
        End If
    End Sub

    Private dragCurve As CurveItem
    Private dragIndex As Integer
    Private startPair As PointPair

    Dim xx, yy As Decimal
#Enable Warning BC42105 ' Funktion ohne Rückgabewert kann für einen Wert in einer Funktion kein Ergebnis zurückgeben
#Enable Warning BC42106 ' Funktion ohne Rückgabewert kann in einem Operator kein Ergebnis zurückgeben
#Enable Warning BC42353 ' Hier fehlt ein Rückgabewert in der Funktion. (Vielleicht wurde ein Prozedurrückgabetyp impliziert.) Die Funktion kann auch über einen Funktionsnamen einen Wert zurückgeben.
    ''' <summary>
    ''' A left click near the set-point curve sets the test value to that x, even while the test
    ''' signal is off.
    ''' </summary>
    Private Function ZedGraphControl1_MouseDownEvent(ByVal zgControl _
As ZedGraphControl, _
ByVal e As MouseEventArgs) As Boolean Handles zg1.MouseDownEvent
        Dim test_point As New PointF()
        If e.Button = Windows.Forms.MouseButtons.Left Then

            test_point.X = e.X
            test_point.Y = e.Y

            ' Find the nearest curve point

            If myPane_GK.FindNearestPoint(test_point, myCurveSoll, _
                    dragCurve, dragIndex) Then
                ' Only points strictly between 800 and 2200 count, so the curve's end points can't
                ' be picked. Returning True marks the click as handled, so ZedGraph takes no
                ' further action on it.
                If CDec(dragCurve(dragIndex).X) > 800 And CDec(dragCurve(dragIndex).X) < 2200 Then
                    NumericUpDown1.Value = dragCurve(dragIndex).X
                    Return (True)
                End If
            End If
        End If
        Return (False)

    End Function

    Private lastx As Double
    Private nextx As Double

    Private Function ZedGraphControl1_MouseMoveEvent(ByVal zgControl As _
        ZedGraphControl, ByVal e As MouseEventArgs) As Boolean Handles zg1.MouseMoveEvent

        ' Dragging changes the value only while the test signal is switched on.
        If e.Button = Windows.Forms.MouseButtons.Left And CheckBox1.Checked Then

            Dim test_point As New PointF
            test_point.X = e.X
            test_point.Y = e.Y

            ' Find the nearest curve point
            If myPane_GK.FindNearestPoint(test_point, myCurveSoll, _
                    dragCurve, dragIndex) Then
                If CDec(dragCurve(dragIndex).X) > 800 And CDec(dragCurve(dragIndex).X) < 2200 Then

                    Me.NumericUpDown1.Value = dragCurve(dragIndex).X
                    Return (True)
                End If

            End If
        End If
        Return (False)
    End Function
#Enable Warning BC42105 ' Funktion ohne Rückgabewert kann für einen Wert in einer Funktion kein Ergebnis zurückgeben
#Enable Warning BC42106 ' Funktion ohne Rückgabewert kann in einem Operator kein Ergebnis zurückgeben
#Enable Warning BC42353 ' Hier fehlt ein Rückgabewert in der Funktion. (Vielleicht wurde ein Prozedurrückgabetyp impliziert.) Die Funktion kann auch über einen Funktionsnamen einen Wert zurückgeben.

    ''' <summary>
    ''' On each tick this reloads the curve when Signalkurveneu.Gaskurven_aktualisieren is 1, sends
    ''' the test signal or its stop, and redraws the live marker only when the reading has changed.
    ''' </summary>
    Public Sub Timer1_prog()
        If LORMETRO.boot_start = 0 Then
            If Signalkurveneu.Gaskurven_aktualisieren = 1 Then
                Dim DateiBuf(0 To 256) As Byte
                Dim i As Integer
                myPane_GK.Title.Text = ""
                For i = 0 To 31
                    If LORMETRO.Servofile(i) >= Asc(" ") Then
                        myPane_GK.Title.Text = myPane_GK.Title.Text + Chr(LORMETRO.Servofile(i))
                    End If
                Next
                LORMETRO.LORMETRO_DLL.COM_G(24, DateiBuf)
                If DateiBuf(4) = 161 Or DateiBuf(4) = 0 Then myPane_GK.Title.Text = myPane_GK.Title.Text + ".SLP" Else myPane_GK.Title.Text = myPane_GK.Title.Text + ".DAT"
                servo_anzeigen()
                zg1.Refresh()
                Signalkurveneu.Gaskurven_aktualisieren = 0
            End If
            If CheckBox1.Checked Then
                Me.COM_S1(0)
            Else
                Me.COM_S1(1)
            End If

            If S_Signal1_mF <> S_Signal1_mF_alt Then
                S_Signal1_mF_alt = S_Signal1_mF
                Signal1_aktuell.Clear()
                Signal1_aktuell2.Clear()
                ' Clamping keeps the vertical marker inside the 732..2267 axis. S_Signal1_mF_alt
                ' keeps the unclamped value, so change detection works on the raw reading.
                If S_Signal1_mF < 734 Then S_Signal1_mF = 734
                If S_Signal1_mF > 2265 Then S_Signal1_mF = 2265
                Signal1_aktuell.Add(S_Signal1_mF, +105)
                Signal1_aktuell.Add(S_Signal1_mF, -35)
                ' Only inside 801..2199 is there a curve entry, and the index S_Signal1_mF - 732
                ' then lies in 69..1467. Outside that range the horizontal line is drawn at 0.
                If S_Signal1_mF > 800 And S_Signal1_mF < 2200 Then
                    Signal1_aktuell2.Add(732, ((Signal1(S_Signal1_mF - 732) And 1023) / 1023) * 100)
                    Signal1_aktuell2.Add(2267, ((Signal1(S_Signal1_mF - 732) And 1023) / 1023) * 100)
                Else
                    Signal1_aktuell2.Add(732, 0)
                    Signal1_aktuell2.Add(2267, 0)
                End If
                Me.zg1.Refresh()
            End If
        End If

    End Sub
End Class
