Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports ZedGraph
Imports lormetroGraph

' Betriebsbereich (Job 19): RPMlim_kurve aus Expert Button1, die Kennfelder je Reiter, das Modell,
' die Konturverfolgung, der Polygonschnitt und die Zeilen der .slk-Tracks.
Public Class RPMlimTests

    Private Shared Function Feld(ByVal f As Object, ByVal Name As String) As Object
        Return GetType(WelbeDor.RPMlim_kurve).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    Private Shared Function Rufe(ByVal f As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        Return GetType(WelbeDor.RPMlim_kurve).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Args)
    End Function

    ' Die Punkte des Polygons Nr. Index in Polygonliste, über die Punktliste aufgelöst.
    Private Shared Function Punkte(ByVal f As Object, ByVal Index As Integer) As List(Of Punkt)
        Dim Poly = CType(Feld(f, "Polygonliste"), Polygonlist).Polygone(Index)
        Dim Alle = CType(Feld(f, "Punktliste"), Punktlist).Punkte
        Return Enumerable.Range(1, Poly.Count).Select(Function(j) Alle(Poly.Polygonpunkte(j).Pointer)).ToList()
    End Function

    ' Verbindet wie start_Load und LORMETRO (USB, Kennung C) und öffnet das Fenster wie Expert.Button1.
    Private Shared Function Oeffnen() As WelbeDor.RPMlim_kurve
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", "standard")
        WelbeDor.My.MyProject.Forms.LORMETRO.LORMETRO_DLL.USB_Busy_auf_Null()
        WelbeDor.My.MyProject.Forms.LORMETRO.LORMETRO_DLL.OpenUSB()
        WelbeDor.My.MyProject.Forms.LORMETRO.COM_C()
        Dim ex = WelbeDor.My.MyProject.Forms.Expert
        ex.Show()
        ex.Button1.PerformClick()
        Return WelbeDor.My.MyProject.Forms.RPMlim_kurve
    End Function

    ' Zwei Durchläufe wie LORMETRO.Ring: der erste nach einem Neuaufbau der Kurven füllt deren Listen noch nicht.
    Private Shared Sub Takt(ByVal f As WelbeDor.RPMlim_kurve)
        f.Timer1_Prog()
        f.Timer1_Prog()
    End Sub

    Private Shared Function Spannungsgrenze(ByVal f As WelbeDor.RPMlim_kurve) As IPointList
        Return f.zg1.GraphPane.CurveList.First(Function(c) c.Color.ToArgb = Color.LimeGreen.ToArgb).Points
    End Function

    ' Klickt den Eintrag des Kontextmenüs von zg1, das MyContextMenuBuilder aufbaut.
    Private Shared Sub Menue(ByVal f As WelbeDor.RPMlim_kurve, ByVal Text As String)
        Dim m = f.zg1.ContextMenuStrip
        m.Show(f.zg1, New Point(200, 200))
        m.Items.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = Text).PerformClick()
        m.Close()
    End Sub

    ' Expert Button1 mit den Optionen des Reglers (Szenario standard: 0x9D, Bit 16 gesetzt): Spannungsgrenze und
    ' Arbeitspunkt, der mit dem Regler wandert; Kontextmenü Cursor und Arbeitspunkt-Tracker; jeder Reiter zeigt
    ' sein Kennfeld mit Bändern und Farbbalken.
    <Fact>
    Public Sub Job19_Betriebsbereich_mit_Spannungsgrenze_Arbeitspunkt_Tracker_und_Kennfeldern()
        WelbeDor.My.MySettings.Default.Reset()                  ' Grenzen der Reiter wie beim ersten Start
        WelbeDor.My.MySettings.Default.RPMlim_kurve_NUD_PVS1 = 2000
        Dim f = Oeffnen()
        Try
            Assert.True(f.Visible)
            Assert.Equal(2000D, f.NumericUpDown_PVS1.Value)
            Assert.Equal(16, WelbeDor.My.MyProject.Forms.Control.S_K_Option And 16)
            Takt(f)
            Assert.True(Spannungsgrenze(f).Count > 100)
            Dim ap = f.zg1.GraphPane.CurveList(0).Points
            Assert.Equal(1, ap.Count)
            Assert.Equal(CDbl(Feld(f, "A_Iq_a")), ap(0).Y)
            Dim x0 = ap(0).X
            Threading.Thread.Sleep(500)
            Takt(f)
            Assert.NotEqual(x0, f.zg1.GraphPane.CurveList(0).Points(0).X)
            ' Kontextmenü: Cursor ein, dann Arbeitspunkt-Tracker; die Leertaste nimmt den Arbeitspunkt auf
            Menue(f, "Track Cursor")
            Assert.True(CBool(Feld(f, "kontext_menu_standard_checked")))
            Menue(f, WelbeDor.My.Resources.Resource1.TrackArbeitspunkt)
            Assert.False(CBool(Feld(f, "kontext_menu_standard_checked")))
            Rufe(f, "ProcessKeyPreview", Message.Create(IntPtr.Zero, &H101, New IntPtr(32), IntPtr.Zero))
            Dim Track = CType(Feld(f, "Cursor_Crosshair_ZG"), PointPairList(,))(2, 0)
            Assert.Equal(1, Track.Count)
            Assert.Equal(-1, Track(0).Z)
            Menue(f, WelbeDor.My.Resources.Resource1.TrackLoeschen)
            Menue(f, WelbeDor.My.Resources.Resource1.TrackArbeitspunkt)
            Assert.Equal(0, Track.Count)

            Assert.True(f.TabControl1.Visible)
            For k = 1 To 9
                f.EnableItemComboBox1.SelectedIndex = k
                Assert.Equal(k + 1, CInt(Feld(f, "is_menu")))
                Assert.True(f.CheckBox4.Visible And f.CheckBox6.Visible And f.CheckBox7.Visible)
                f.CheckBox4.Checked = True
                f.CheckBox6.Checked = True
                f.CheckBox7.Checked = True
                Takt(f)
                For Each Seite In {"KL_UND_MKL_Mot_Poly_ZG", "KL_UND_MKL_Gen_Poly_ZG"}
                    Dim Baender = CType(Feld(f, Seite), PointPairList(,))
                    Assert.True(Enumerable.Range(0, 102).Count(Function(i) Baender(i, 0).Count > 2) >= 2, f.TabControl1.SelectedTab.Text & " " & Seite)
                Next
                Assert.True(f.zg2.Visible And f.zg2.GraphPane.CurveList.Count > 0)
            Next
            ' Wirkungsgrad Motor, Stufe 10: die Obergrenze 37 über der Untergrenze 30 rastet auf 40.
            f.EnableItemComboBox1.SelectedIndex = 1
            f.NumericUpDown_EM2.Value = 30
            f.NumericUpDown_EM1.Value = 37
            Assert.Equal(40D, f.NumericUpDown_EM1.Value)
            f.EnableItemComboBox1.SelectedIndex = 0
            Assert.False(f.CheckBox4.Visible)
        Finally
            f.Close()
        End Try
    End Sub

    ' Mit den Motordaten des Reglers: Wirkungsgrade in 0..1, generatorische Beträge positiv, nichts NaN
    ' oder unendlich, Verluste symmetrisch im Strom. Dann die Spannungsgrenze von Hand (R 50 mOhm, Udc 40 V,
    ' Id 0): jeder Punkt liegt auf F_MKL_R = Udc, die Kontur läuft von -90° bis 90° um den Ursprung und
    ' schließt auf der Stromachse bei ±Udc / (√3 R).
    <Fact>
    Public Sub Modellfunktionen_und_Konturverfolgung_der_Spannungsgrenze()
        Dim f = Oeffnen()
        Try
            Takt(f)
            Dim Eta() As Func(Of Double, Double, Double) = {AddressOf f.F_ETA_Motor_mot_R, AddressOf f.F_ETA_Motor_gen_R, AddressOf f.F_ETA_ecu_mot_R,
                AddressOf f.F_ETA_ecu_gen_R, AddressOf f.F_ETA_sys_mot_R, AddressOf f.F_ETA_sys_gen_R}
            Dim Alle As New List(Of Func(Of Double, Double, Double))(Eta)
            Alle.AddRange({AddressOf f.F_MKL_R, AddressOf f.F_Pmech_mot_R, AddressOf f.F_Pmech_gen_R, AddressOf f.F_Pac_mot_R, AddressOf f.F_Pac_gen_R,
                AddressOf f.F_Pdc_mot_R, AddressOf f.F_Pdc_gen_R, AddressOf f.F_Pv_mot_R, AddressOf f.F_Pv_ecu_R, AddressOf f.F_Pv_sys_R})
            For w = 0.0 To 4000 Step 250
                For iq = -300.0 To 300 Step 25
                    For Each e In Eta
                        Assert.InRange(e(w, iq), 0.0, 1.0)
                    Next
                    For Each g In Alle
                        Assert.False(Double.IsNaN(g(w, iq)) Or Double.IsInfinity(g(w, iq)))
                    Next
                    Assert.Equal(f.F_Pv_sys_R(w, iq), f.F_Pv_sys_R(w, -iq))
                    Assert.Equal(f.F_Pv_mot_R(w, iq) + f.F_Pv_ecu_R(w, iq), f.F_Pv_sys_R(w, iq), 6)
                Next
            Next
            ' motorisch: 0 < Pmech < Pac < Pdc; generatorisch (iq < 0) die Beträge Pmech > Pac > Pdc > 0
            Assert.True(0 < f.F_Pmech_mot_R(1000, 50) And f.F_Pmech_mot_R(1000, 50) < f.F_Pac_mot_R(1000, 50) And f.F_Pac_mot_R(1000, 50) < f.F_Pdc_mot_R(1000, 50))
            Assert.True(f.F_Pmech_gen_R(1000, -50) > f.F_Pac_gen_R(1000, -50) And f.F_Pac_gen_R(1000, -50) > f.F_Pdc_gen_R(1000, -50) And f.F_Pdc_gen_R(1000, -50) > 0)
            For Each e In Eta
                Assert.InRange(e(1000, If(e.Method.Name.EndsWith("gen_R"), -50, 50)), 0.5, 0.999)
            Next
            Assert.Equal(0, f.F_ETA_Motor_mot_R(1000, -50))

            f.CheckBox1.Checked = True
            f.NumericUpDown1.Value = 40
            f.NumericUpDown2.Value = 50
            f.NumericUpDown9.Value = 0
            Takt(f)
            Dim k = Spannungsgrenze(f)
            Assert.Equal(361, k.Count)
            For i = 0 To k.Count - 1
                Assert.Equal(40, f.F_MKL_R(k(i).X * f.NumericUpDown5.Value * Math.PI / 30, k(i).Y), 3)
            Next
            Assert.Equal(0, k(0).X, 6)
            Assert.Equal(0, k(360).X, 6)
            Assert.Equal(-40 / Math.Sqrt(3) / 0.05, k(0).Y, 3)
            Assert.Equal(40 / Math.Sqrt(3) / 0.05, k(360).Y, 3)
        Finally
            f.CheckBox1.Checked = False
            f.Close()
        End Try
    End Sub

    ' Die Benutzergrenze schließt ihren Ring auch, wenn die Batterie-Hoch-Abregelung die kleinste ist, und
    ' ein neu geladenes Stromprofil ersetzt die Polygone des alten, statt sie anzuhäufen.
    <Fact>
    Public Sub Benutzergrenze_geschlossen_und_Stromprofil_neu_geladen()
        Dim f = Oeffnen()
        Try
            Takt(f)
            For Each Wert In {Tuple.Create("A_Tmax_DR", 40), Tuple.Create("A_UBattLow_DR", 50), Tuple.Create("A_UBattMax_DR", 30)}
                GetType(WelbeDor.RPMlim_kurve).GetField(Wert.Item1, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, CByte(Wert.Item2))
            Next
            Rufe(f, "F_UserMax")
            Dim Ring = Punkte(f, CType(Feld(f, "UserMax_Area"), Area).Polygon(1))
            Assert.Equal(Ring.First(), Ring.Last())
            Dim Basis = CInt(Feld(f, "Polygonlist_Count_Profile"))
            For n = 1 To 2
                WelbeDor.My.MyProject.Forms.Signalkurveneu.RPMlim_kurve_aktualisieren = 1
                Takt(f)
            Next
            Assert.Equal(Basis, CInt(Feld(f, "Polygonlist_Count_Profile")))
        Finally
            f.Close()
        End Try
    End Sub

    Private Shared Sub Quadrat(ByVal f As WelbeDor.RPMlim_kurve, ByVal a As Double, ByVal b As Double, ByRef Flaeche As Area)
        Dim L As Punktlist
        ReDim L.Punkte(10)
        ReDim Flaeche.Polygon(4)
        For Each xy In {(a, a), (b, a), (b, b), (a, b), (a, a)}
            f.Add_Point_to_Punktliste(New Punkt With {.RPM = xy.Item1, .Iac = xy.Item2}, L)
        Next
        f.Create_Area_from_List(L, Flaeche)
    End Sub

    ' Schnitt der Quadrate 0..10 und 5..15: ein Polygon 5..10; die beiden Randschnittpunkte, der mit dem
    ' größeren Strom zuerst.
    <Fact>
    Public Sub Polygon_Clip_zweier_Quadrate()
        Using f As New WelbeDor.RPMlim_kurve
            f.Resize_Areas()
            Dim A, B, C As Area
            Quadrat(f, 0, 10, A)
            Quadrat(f, 5, 15, B)
            ReDim C.Polygon(4)
            Dim sp = f.Polygon_Clip(A, B, C)
            Assert.Equal(1, C.Count)
            Assert.Equal(5.0, sp(0).RPM)
            Assert.Equal(10.0, sp(0).Iac)
            Assert.Equal(10.0, sp(1).RPM)
            Assert.Equal(5.0, sp(1).Iac)
            Assert.True(f.Point_in_Poly(C, New Punkt With {.RPM = 7, .Iac = 7}, 100))
            Assert.False(f.Point_in_Poly(C, New Punkt With {.RPM = 2, .Iac = 2}, 100))
            Assert.False(f.Point_in_Poly(C, New Punkt With {.RPM = 12, .Iac = 12}, 100))
            ' Ein Quadrat ganz im anderen hat keine Randschnittpunkte: sein Polygon trägt auch keine.
            Quadrat(f, 2, 4, B)
            f.Polygon_Clip(A, B, C)
            Assert.Null(CType(Feld(f, "Polygonliste"), Polygonlist).Polygone(C.Polygon(1)).Schnittpunkte)
            ' Eine Fläche aus zwei Polygonen enthält die Punkte beider.
            Dim L As Punktlist
            ReDim L.Punkte(10)
            For Each xy In {(20, 20), (30, 20), (30, 30), (20, 30), (20, 20)}
                f.Add_Point_to_Punktliste(New Punkt With {.RPM = xy.Item1, .Iac = xy.Item2}, L)
            Next
            f.Create_Area_from_List(L, A)
            Assert.True(f.Point_in_Poly(A, New Punkt With {.RPM = 5, .Iac = 5}, 100))
            Assert.True(f.Point_in_Poly(A, New Punkt With {.RPM = 25, .Iac = 25}, 100))
            Assert.False(f.Point_in_Poly(A, New Punkt With {.RPM = 15, .Iac = 15}, 100))
            ' Ein Kreis aus 600 Punkten bleibt ganz, wenn die Polygonliste über ihre 1000 Plätze wächst.
            ReDim L.Punkte(700)
            For i = 0 To 600
                f.Add_Point_to_Punktliste(New Punkt With {.RPM = 100 + 50 * Math.Cos(i * Math.PI / 300), .Iac = 50 * Math.Sin(i * Math.PI / 300)}, L)
            Next
            Dim Kreis As Area
            ReDim Kreis.Polygon(4)
            f.Create_Area_from_List(L, Kreis)
            For n = 1 To 1000
                Dim D As New Area
                Quadrat(f, 0, 1, D)
            Next
            Assert.Equal(601, Punkte(f, Kreis.Polygon(1)).Count)
            Assert.True(f.Point_in_Poly(Kreis, New Punkt With {.RPM = 100, .Iac = 0}, 100))
        End Using
    End Sub

    ' Zeilen, wie SLK_save sie schreibt (I, RPM, RPMnorm, Iac, Iacnorm, Tac, ETA, Idc, Pv, Pmech, A|M;), liest
    ' SLK_laden als Track zurück; "A" markiert Arbeitspunkte (Z = -1), eine leere Zeile -1 pinnt nichts.
    <Fact>
    Public Sub Slk_Zeilen_werden_als_Track_gelesen()
        Dim f = Oeffnen()
        Dim Pfad = Path.Combine(Path.GetTempPath(), "rpmlim_test.slk")
        Dim Neu = Path.Combine(Path.GetTempPath(), "track.slk")
        Try
            File.WriteAllText(Pfad, "-6, 01.01.2025 12:00:00" & vbCrLf & "-5, Kommentar" & vbCrLf & "-4, X.slc Y.slp" & vbCrLf &
                "-3, W1.509 SLS1.509" & vbCrLf & "-2, 1.0 SN:281" & vbCrLf & "-1, , , , , , , , , , M;" & vbCrLf &
                "0, 1000.0, 51, 20.0, 51, 1.5, 85.0, 1.0, 2.0, 3.0, M;" & vbCrLf & "1, 2000.0, 102, -30.5, -78, 0.0, , , , , A;" & vbCrLf)
            f.OpenFileDialog1.FileName = Pfad
            f.SLK = File.OpenRead(Pfad)
            Rufe(f, "SLK_laden")
            Dim t = CType(Feld(f, "Cursor_Crosshair_ZG"), PointPairList(,))
            Assert.Equal(2, t(2, 0).Count)
            Assert.Equal(1000.0, t(2, 0)(0).X)
            Assert.Equal(20.0, t(2, 0)(0).Y)
            Assert.Equal(2000.0, t(2, 0)(1).X)
            Assert.Equal(-30.5, t(2, 0)(1).Y)
            Assert.Equal(0, t(2, 0)(0).Z)
            Assert.Equal(-1, t(2, 0)(1).Z)
            Assert.Equal(1.5, t(3, 0)(0).Y)
            Assert.False(CBool(Feld(f, "kontextlabel_point_pinned")))
            ' SLK_save schreibt den Track zurück (der Timer bestätigt den Speichern-Dialog): der Punkt mit
            ' Iac < 0 trägt Idc und ETA der Generatorfunktionen.
            WelbeDor.My.MySettings.Default.RPMlim_kurve_SLK_Verzeichnis = Path.GetTempPath()
            File.Delete(Neu)
            Using Ok As New Timer With {.Interval = 200}
                AddHandler Ok.Tick, Sub() Application.OpenForms.OfType(Of Form)().Last().AcceptButton?.PerformClick()
                Ok.Start()
                f.SLK_save()
            End Using
            Dim Zeile = File.ReadAllLines(Neu).First(Function(z) z.StartsWith("1, ")).Split(","c)
            Dim w = 2000.0 * CDbl(Feld(f, "A_PolePairs")) * Math.PI / 30
            Dim Inv = Globalization.CultureInfo.InvariantCulture
            Assert.Equal((f.F_ETA_sys_gen_R(w, -30.5) * 100).ToString("0.0", Inv), Zeile(6).Trim())
            Assert.Equal(f.F_Pdc_gen_R(w, -30.5).ToString("0.0", Inv), Zeile(7).Trim())
            Assert.NotEqual("0.0", Zeile(9).Trim())
        Finally
            f.Close()
            File.Delete(Pfad)
            File.Delete(Neu)
        End Try
    End Sub
End Class
