Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports ZedGraph
Imports WelbeDor.My.Resources

' Signalkurven: gaskurven über Signalkurve_auswahl, Signalkurveneu mit .slp-Dateien, vect.
Public Class SignalkurveTests

    ''' <summary>
    ''' Shared scratch folder under the temp path; CreateDirectory does nothing when it already
    ''' exists, so every test may call this again.
    ''' </summary>
    Private Shared Function Ordner() As String
        Dim o = Path.Combine(Path.GetTempPath(), "SignalkurveTests")
        Directory.CreateDirectory(o)
        Return o
    End Function

    ' Eine .slp (G-Blöcke 0..24, 25·128 Bytes) aus den Kurvenwörtern je Servosignal x = 732..2267 µs.
    Private Shared Function Slp(ByVal Wort As Func(Of Integer, Integer)) As Byte()
        ' 25 blocks of 128 bytes make 3200 bytes, but only the first 1536 words (3072 bytes) are
        ' filled, so the last 128 bytes stay zero.
        Dim Daten(25 * 128 - 1) As Byte
        ' Word n belongs to servo signal n + 732, so n = 0..1535 covers 732..2267 µs; each word is
        ' stored low byte first.
        For n = 0 To 1535
            Daten(2 * n) = CByte(Wort(n + 732) And 255)
            ' The high byte must fit CByte, so Wort has to return values below 65536.
            Daten(2 * n + 1) = CByte(Wort(n + 732) >> 8)
        Next
        Return Daten
    End Function

    ' Wert einer Stufenkurve bei x: der letzte Punkt mit X <= x.
    Private Shared Function Stufe(ByVal Kurve As CurveItem, ByVal x As Double) As Double
        ' NaN is returned when no point lies at or left of x; the loop never stops early, so the
        ' last matching point wins.
        Dim y = Double.NaN
        For i = 0 To Kurve.Points.Count - 1
            If Kurve.Points(i).X <= x Then y = Kurve.Points(i).Y
        Next
        Return y
    End Function

    ' Der Tooltip-Text, den das in New angemeldete PointValueEvent liefert.
    Private Shared Function Tooltip(ByVal zg As ZedGraphControl, ByVal Kurve As CurveItem, ByVal i As Integer) As String
        ' Reads the private delegate behind ZedGraphControl.PointValueEvent and invokes it
        ' directly, so the tooltip text is checked without hovering.
        Dim h = CType(GetType(ZedGraphControl).GetField("PointValueEvent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(zg), ZedGraphControl.PointValueHandler)
        Return h(zg, zg.GraphPane, Kurve, i)
    End Function

    ' Öffnet den USB wie start_Load.
    Private Shared Sub USB_öffnen()
        ' Same order as in the RPMlim tests: pick the standard scenario, reset the busy flag, then
        ' open.
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", "standard")
        WelbeDor.My.MyProject.Forms.LORMETRO.LORMETRO_DLL.USB_Busy_auf_Null()
        WelbeDor.My.MyProject.Forms.LORMETRO.LORMETRO_DLL.OpenUSB()
    End Sub

    ' Job 11 und die Bits der Kurvenwörter: Bit 13 Drehmoment, Bit 14 Feststellbremse, Bit 15
    ' rückwärts, Bits 0-9 die Aussteuerung; die gespeicherte .slp ist Byte für Byte die gelesene.
    <Fact>
    Public Sub Slp_von_der_Befehlszeile_zeigt_die_Bänder_der_Kurvenwörter()
        Dim Datei = Path.Combine(Ordner(), "befehl.slp")
        ' Bit 13 is set for 1200..1399 µs, bit 14 from 1900 µs, bit 15 below 1500 µs, and the low
        ' bits hold x - 1000 clamped to 0..1023.
        Dim Daten = Slp(Function(x) If(x >= 1200 And x < 1400, 8192, 0) Or If(x >= 1900, 16384, 0) Or
                                    If(x < 1500, 32768, 0) Or Math.Max(0, Math.Min(1023, x - 1000)))
        File.WriteAllBytes(Datei, Daten)
        ' With start.args naming the file and SLP_DD = 1, Neuekurve shows that file, as the title
        ' check proves; SLP_DD is reset in Finally because the next test expects a blank curve.
        Dim st = WelbeDor.My.MyProject.Forms.start
        st.args = {"WelbeDor.exe", Datei}
        st.SLP_DD = 1
        Dim s = WelbeDor.My.MyProject.Forms.Signalkurveneu
        Try
            s.Neuekurve()
            Dim k = s.zg1.GraphPane.CurveList
            Assert.Equal("befehl.slp", s.zg1.GraphPane.Title.Text)
            ' Each flag curve is a step band whose level shows the bit: torque is -20 with bit 13
            ' set and -15 without, reverse -27.5 set and -22.5 clear, parking brake -35 set and
            ' -30 clear.
            Assert.Equal(-20, Stufe(k(Resource1.Drehmomentregelung), 1300))
            Assert.Equal(-15, Stufe(k(Resource1.Drehmomentregelung), 1450))
            Assert.Equal(-20, Stufe(k(Resource1.Drehzahlregelung), 1450))
            Assert.Equal(-27.5, Stufe(k(Resource1.rückwärtsdrehen), 1450))
            Assert.Equal(-22.5, Stufe(k(Resource1.rückwärtsdrehen), 1600))
            Assert.Equal(-27.5, Stufe(k(Resource1.vorwärtsdrehen), 1600))
            Assert.Equal(-30, Stufe(k(Resource1.Feststellbremseaktiv), 1800))
            Assert.Equal(-35, Stufe(k(Resource1.Feststellbremseaktiv), 1950))
            ' At 1500 µs the low ten bits are 1500 - 1000 = 500, giving 500 / 1023 · 100 ≈ 48.88
            ' percent.
            Assert.Equal(500 / 1023 * 100, Stufe(k(Resource1.Aussteuerung), 1500), 9)
            ' Punkt 0 ist (800, 0), Punkt n das Servosignal 800 + n.
            Assert.StartsWith("1500 µs, ", Tooltip(s.zg1, k(Resource1.Aussteuerung), 700))
            ' A flag band's tooltip carries only the time, with no value part after it.
            Assert.Equal("1200 µs", Tooltip(s.zg1, k(Resource1.Drehmomentregelung), 2))
            Dim Kopie = Path.Combine(Ordner(), "kopie.slp")
            ' The saved copy must match the input byte for byte, including the zero tail.
            s.Kurve_speichern(Kopie)
            Assert.Equal(Daten, File.ReadAllBytes(Kopie))
        Finally
            st.SLP_DD = 0
            s.Close()
        End Try
    End Sub

    ' Job 13: neue Kurve, als .slp gespeichert und wieder geöffnet.
    <Fact>
    Public Sub Neue_Kurve_wird_gespeichert_und_wieder_geöffnet()
        Dim Datei = Path.Combine(Ordner(), "neu.slp")
        WelbeDor.My.MyProject.Forms.start.SLP_DD = 0
        Dim s = WelbeDor.My.MyProject.Forms.Signalkurveneu
        ' SLP_DD = 0 makes Neuekurve start a fresh curve, expected at 0 before 900 µs and 100
        ' after 2100 µs.
        s.Neuekurve()
        Dim Soll = s.zg1.GraphPane.CurveList(Resource1.Aussteuerung)
        Assert.Equal(0, Stufe(Soll, 900))
        Assert.Equal(100, Stufe(Soll, 2100))
        ' The Y values are copied before Close, because the closed form is discarded.
        Dim Neu = Enumerable.Range(0, Soll.Points.Count).Select(Function(i) Soll.Points(i).Y).ToList()
        s.Kurve_speichern(Datei)
        s.Close()
        ' Every saved curve has the full 25 · 128 = 3200 bytes.
        Assert.Equal(25 * 128, New FileInfo(Datei).Length)

        ' Fetching the default instance after Close yields a new form, so the values compared
        ' below can only come from the file.
        s = WelbeDor.My.MyProject.Forms.Signalkurveneu
        Try
            s.Kurve_laden(Datei)
            Assert.True(s.Visible)
            Soll = s.zg1.GraphPane.CurveList(Resource1.Aussteuerung)
            Assert.Equal(Neu, Enumerable.Range(0, Soll.Points.Count).Select(Function(i) Soll.Points(i).Y).ToList())
        Finally
            s.Close()
        End Try
    End Sub

    ' Job 12: LORMETRO.Button3 → Signalkurve_auswahl → gaskurven mit Titel, Servomarke und Testsignal.
    <Fact>
    Public Sub Signalkurve_im_Regler_mit_Servomarke_und_Testsignal()
        USB_öffnen()
        Dim a = WelbeDor.My.MyProject.Forms.Signalkurve_auswahl
        a.Show()
        ' Button1 hides the selection form and opens gaskurven with the controller's curve, whose
        ' title must be more than the .SLP extension.
        a.Button1.PerformClick()
        Dim g = WelbeDor.My.MyProject.Forms.gaskurven
        Try
            Assert.True(g.Visible)
            Assert.False(a.Visible)
            Assert.EndsWith(".SLP", g.zg1.GraphPane.Title.Text)
            Assert.True(g.zg1.GraphPane.Title.Text.Length > 4)
            Assert.True(g.zg1.GraphPane.CurveList(Resource1.Aussteuerung).Points.Count > 1000)
            ' Das Testsignal geht an den Regler, der es als Servosignal zurückmeldet.
            g.NumericUpDown1.Value = 1600
            g.CheckBox1.Checked = True
            g.Timer1_prog()
            Assert.Equal(1600, g.S_Signal1_mF)
            Assert.Equal(1600, g.zg1.GraphPane.CurveList(Resource1.AktuellesServosignal).Points(0).X)
        Finally
            g.Close()
        End Try
    End Sub

    ' Eingaben außerhalb 800..2200 (Grenzen ausgeschlossen) werden abgewiesen. Nicht sichtbar:
    ' ohne Meldung.
    <Fact>
    Public Sub Testsignal_außerhalb_des_Bereichs_wird_abgewiesen()
        Dim g = WelbeDor.My.MyProject.Forms.gaskurven
        Try
            ' Starting from 1700, both 2200 and 800 are rejected and the previous value stays, so
            ' both bounds are excluded.
            g.NumericUpDown1.Value = 1700
            g.NumericUpDown1.Value = 2200
            Assert.Equal(1700, g.NumericUpDown1.Value)
            g.NumericUpDown1.Value = 800
            Assert.Equal(1700, g.NumericUpDown1.Value)
        Finally
            ' Dispose rather than Close, because the form was never shown.
            g.Dispose()
        End Try
    End Sub

    ' Job 20: vect zeichnet die Pfeile aus den Vektordaten des Reglers und aus einer vector.dat.
    <Fact>
    Public Sub Vektordiagramm_zeichnet_Regler_und_vector_dat()
        USB_öffnen()
        Dim v = WelbeDor.My.MyProject.Forms.vect
        Dim Vorher = Environment.CurrentDirectory
        v.Show()
        Try
            ' One timer pass on the controller's vector data draws five arrows, at least one of
            ' them red with a nonzero width.
            v.Timer1_prog()
            Dim Pfeile = v.zg1.GraphPane.GraphObjList.OfType(Of ArrowObj)().ToList()
            Assert.Equal(5, Pfeile.Count)
            Assert.Contains(Pfeile, Function(p) p.Line.Color = Color.Red AndAlso p.Location.Width <> 0)
            Assert.StartsWith("X: ", Tooltip(v.zg1, v.zg1.GraphPane.CurveList(0), 0))

            ' Neun Sätze zu 9 Bytes: x1, y1, x2, y2 (LE) und die Farbe (3 = schwarz).
            Environment.CurrentDirectory = Ordner()
            Dim Satz As Byte() = {0, 0, 0, 0, &H10, &H27, &H20, &H4E, 3}
            File.WriteAllBytes("T:\vect\vector.dat", Enumerable.Repeat(Satz, 9).SelectMany(Function(b) b).ToArray())
            ' The timer pass draws one arrow per 9-byte record and deletes the file afterwards.
            v.Timer1_prog()
            Pfeile = v.zg1.GraphPane.GraphObjList.OfType(Of ArrowObj)().ToList()
            Assert.False(File.Exists("T:\vect\vector.dat"))
            Assert.Equal(9, Pfeile.Count)
            Assert.All(Pfeile, Sub(p) Assert.Equal(20000, p.Location.Y2))
            ' Zwei Sätze, Ziel (-10000, -20000) im Zweierkomplement: zwei Pfeile in den negativen Quadranten.
            Dim Negativ As Byte() = {0, 0, 0, 0, &HF0, &HD8, &HE0, &HB1, 3}
            File.WriteAllBytes("T:\vect\vector.dat", Negativ.Concat(Negativ).ToArray())
            ' The two new records replace the nine arrows from before instead of adding to them.
            v.Timer1_prog()
            Pfeile = v.zg1.GraphPane.GraphObjList.OfType(Of ArrowObj)().ToList()
            Assert.Equal(2, Pfeile.Count)
            Assert.All(Pfeile, Sub(p) Assert.Equal(-20000, p.Location.Y2))
        Finally
            Environment.CurrentDirectory = Vorher
            v.Close()
        End Try
    End Sub
End Class
