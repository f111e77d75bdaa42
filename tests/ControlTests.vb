Imports R = WelbeDor.My.Resources.Resource1

''' <summary>
''' Live-Status (issue 4): Statusabfrage Control.COM_S, MUX, Status-, Experten- und Steuerfenster,
''' Servooffset, Drehmomentvorgabe, LiveTrace - über den Geräte-Stand-in (Szenario standard/mux).
''' </summary>
Public Class ControlTests
    Private ReadOnly F As WelbeDor.My.MyProject.MyForms = WelbeDor.My.MyProject.Forms

    ''' <summary>
    ''' Öffnet die USB-Verbindung wie start.vb und liest die Kennung wie LORMETRO.Load (COM_C setzt
    ''' VScaleDisplay der Zone).
    ''' </summary>
    Private Sub Verbinden(ByVal Szenario As String)
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", Szenario)
        F.LORMETRO.LORMETRO_DLL.USB_Busy_auf_Null()
        F.LORMETRO.LORMETRO_DLL.OpenUSB()
        F.LORMETRO.COM_C()
    End Sub

    Private Function Status() As WelbeDor.LORMETRO.StatusRecord
        Return F.LORMETRO.MStatus(F.LORMETRO.Zone)
    End Function

    ''' <summary>
    ''' Eine Statusantwort (Tag S, L=62) mit den gegebenen Bytes.
    ''' </summary>
    Private Function Antwort(ParamArray Paare() As Integer) As Byte()
        Dim RX(256) As Byte
        RX(0) = &H3F : RX(1) = 62 : RX(2) = &H53
        For i = 0 To Paare.Length - 1 Step 2
            RX(Paare(i)) = Paare(i + 1)
        Next
        Return RX
    End Function

    ' Job 21: Expert Button5 öffnet das Steuerfenster; es zeigt die Live-Werte und sendet mit
    ' CheckBox2 seinen Sollwert, den der Regler als Servosignal meldet (ohne Sollwert 1100..1900 µs).
    <Fact>
    Public Sub Steuerfenster_zeigt_Werte_und_sendet_Sollwert()
        Verbinden("standard")
        F.Expert.Show()
        F.Expert.Button5.PerformClick()
        Dim C = F.Control
        Try
            Assert.True(C.Visible)
            Assert.EndsWith(" rpm", C.Label9.Text)
            C.NumericUpDown1.Value = 2100
            C.CheckBox2.Checked = True
            C.Timer1_Prog()
            Assert.Equal(2100, CInt(Status().us))
            Assert.Equal("2100 µs", C.Label12.Text)
            C.CheckBox2.Checked = False
            C.Timer1_Prog()
            Assert.NotEqual(2100, CInt(Status().us))
        Finally
            C.Close()
        End Try
    End Sub

    ' Job 18: die Knöpfe des Expertenmenüs folgen den Optionsbits.
    <Fact>
    Public Sub Expertenmenue_folgt_S_K_Option()
        Verbinden("standard")
        Dim E = F.Expert
        E.Show()
        Try
            Dim Opt = F.Control.S_K_Option
            Assert.Equal(&H9D, CInt(Opt))
            For Each Paar In {Tuple.Create(E.Button1, 1), Tuple.Create(E.Button4, 4), Tuple.Create(E.Button5, 8)}
                Assert.Equal(If((Opt And Paar.Item2) <> 0, Color.Black, Color.DarkGray), Paar.Item1.ForeColor)
            Next
            Assert.True(E.Button8.Visible)
            Assert.False(E.Button9.Visible)
        Finally
            E.Close()
        End Try
    End Sub

    ' Job 7: das Statusfenster füllt seine Zeilen aus dem Status des Reglers.
    <Fact>
    Public Sub Statusfenster_fuellt_Labels()
        Verbinden("standard")
        WelbeDor.My.MySettings.Default.Statusfenster_position = Point.Empty   ' erster Start: Standardgröße
        Application.SetCompatibleTextRenderingDefault(False)                 ' Textmaße wie unter My.Application
        Dim S = F.Status_Fenster
        S.Show()
        Try
            S.timer1_prog()
            Assert.Matches("^\d+[.,]\d °C", S.Label10.Text)
            Assert.Matches("^\d+[.,]\d V", S.Label11.Text)
            Assert.EndsWith(" rpm ", S.Label13.Text)
            Assert.True(S.Label14.Text.EndsWith(" µsec") Or S.Label14.Text = R.ungültig)
            Assert.True(S.Label9.Text.StartsWith(R.Tracespeichernoch) Or S.Label9.Text.StartsWith(R.Ringpuffermitca))
            ' Status_Fenster_Resize gibt den Werten die Höhe ihrer Beschriftung: zu niedrig zeichnet Mono nichts.
            For Each L In {S.Label10, S.Label11, S.Label12, S.Label16, S.Label13}
                Assert.True(L.Height >= L.Font.Height, L.Name & ": " & L.Height & " < " & L.Font.Height)
            Next
            ' Bei 800x400 (Schrift 15,25 pt) liegen die Fehlerzeilen untereinander, nicht übereinander.
            S.Size = New Size(800, 400)
            Assert.True(S.Label5.Bottom <= S.Label6.Top, S.Label5.Bottom & " > " & S.Label6.Top)
        Finally
            S.Close()
            Application.SetCompatibleTextRenderingDefault(True)
        End Try
    End Sub

    ' Fehlertexte und Tracespeicherzeile folgen dem Zustand des Reglers: nur das höchste Bit einer
    ' Gruppe wird gezeigt. Bei belegter Leitung sendet COM_S nichts und die Werte bleiben stehen.
    <Fact>
    Public Sub Statusfenster_Fehlertexte_Vorrang_und_Tracespeicher()
        Verbinden("standard")
        Dim S = F.Status_Fenster
        Dim Einst = Global.LORMETROCom.My.MySettings.Default
        S.Show()
        Try
            F.Control.Status_auswerten(Antwort(13, &HE0, 14, &HA, 15, &HC, 21, 0, 23, 250, 28, 0, 29, 1))
            Einst.USB_Busy = 1
            S.timer1_prog()
            Assert.Equal("SwitchOff OverTemp", S.Label5.Text)
            Assert.Equal("SwitchOFF UnderVolt", S.Label6.Text)
            Assert.Equal("Loadless_Flt", S.Label7.Text)
            Assert.Equal(R.Tracespeichervoll, S.Label9.Text)
            F.Control.Status_auswerten(Antwort(13, &H20, 14, &H22, 15, &H81, 21, 0, 22, 10, 23, 16, 28, 0, 29, 1))
            S.timer1_prog()
            Assert.Equal("Limit MaxTemp", S.Label5.Text)
            Assert.Equal("Limit_MaxVolt", S.Label6.Text)
            Assert.StartsWith("FailSave_STOP", S.Label7.Text)
            Assert.StartsWith(R.Tracespeichernoch, S.Label9.Text)
        Finally
            Einst.USB_Busy = 0
            S.Close()
        End Try
    End Sub

    ' Auswertung: Maßstäbe aus demselben Status, Vorzeichen-Betrag mit Bit 15, Fühlerkennlinie
    ' mit ungültigem Fühler = 0; eine leere Antwort (Leitung belegt) ändert nichts.
    <Fact>
    Public Sub Statusauswertung_Vorzeichen_und_Masstab()
        Verbinden("standard")
        Dim C = F.Control
        C.Status_auswerten(Antwort(5, 0, 6, &H81, 7, 0, 8, 16, 9, 0, 10, &H88, 11, 86, 12, 0,
                                   16, &H81, 17, &H2A, 18, &H2B, 19, 200, 20, 0, 25, 9,
                                   26, &HDC, 27, 5, 28, 0, 29, 0, 30, 1))
        Dim St = Status()
        Assert.Equal(11050.0!, St.fMaxRPM)
        Assert.Equal(20.0!, St.fAMPS)
        Assert.Equal(-256 * 11050 / 10922.0!, St.fRPM, 2)
        Assert.Equal(4096 * 20 / 4096.0!, St.fIQ, 3)
        Assert.Equal(-2048 * 20 / 4096.0!, St.fID, 3)
        Assert.Equal(25.0, St.T, 0)
        Assert.Equal(0.0!, St.T2)
        Assert.Equal(1500, CInt(St.us))
        Assert.Equal(65536UI, St.Flash_Address_max)
        Assert.Equal(&H81, CInt(C.S_K_Option))
        Assert.Equal(9, CInt(C.Servo_Offset))
        Dim Leer(256) As Byte
        C.Status_auswerten(Leer)
        Assert.Equal(-256 * 11050 / 10922.0!, Status().fRPM, 2)
        Assert.Equal(&H81, CInt(C.S_K_Option))
    End Sub

    ' Job 22: Servooffset (Expert Button3) und Drehmomentvorgabe (Expert Button8) erreichen den
    ' Regler; ihr Fenster zeigt den Wert aus dem nächsten Status.
    <Fact>
    Public Sub Servooffset_und_Drehmoment_erreichen_den_Regler()
        Verbinden("standard")
        F.Expert.Show()
        F.Expert.Button3.PerformClick()
        Dim O = F.Servooffset
        Try
            O.NumericUpDown1.Value = 7
            O.Button1.PerformClick()
            Assert.Equal(7, CInt(F.Control.Servo_Offset))
            Assert.Equal("7", O.Label3.Text)
        Finally
            O.Close()
        End Try
        F.Expert.Show()
        F.Expert.Button8.PerformClick()
        Dim T = F.Torque_vorgabe
        Try
            T.NumericUpDown1.Value = -12D
            T.Button1.PerformClick()
            Assert.Equal(-12.0, Status().fIQ, 1)
            Assert.Equal(Format(-12.0, "##0.0") & " A", T.Label3.Text)
        Finally
            T.Close()
        End Try
    End Sub

    ' Job 4: der MUX-Start zeigt mux und startet LORMETRO.Timer2; eine gewählte Zone wird geschaltet
    ' und ihr Regler gelesen, solange TraceSpeicher/LiveTrace den Wechsel nicht sperren.
    <Fact>
    Public Sub Mux_schaltet_gewaehlte_Zone()
        Verbinden("mux")
        Dim M = F.mux
        Try
            M.MUX_available = 1
            M.Show()
            Assert.True(F.LORMETRO.Timer2.Enabled)
            F.LORMETRO.Timer2.Stop()
            Dim SN0 = Status().SN
            M.ComboBox1.SelectedIndex = 1
            M.TraceSpeicher_MUX = 1
            M.Timer1_prog()
            Assert.Equal(0, CInt(F.LORMETRO.Zone))
            M.TraceSpeicher_MUX = 0
            M.MUX_freigeben()
            M.Timer1_prog()
            Assert.Equal(1, CInt(F.LORMETRO.Zone))
            Assert.NotEqual(SN0, Status().SN)
        Finally
            M.ComboBox1.SelectedIndex = 0
            M.Timer1_prog()
            M.MUX_available = 0
            M.Close()
            Verbinden("standard")
        End Try
    End Sub

    ' Job 24: LiveTrace fragt mit CheckBox2 in jedem Takt die Werte ab und schreibt eine Zeile.
    <Fact>
    Public Sub LiveTrace_fragt_Werte_ab()
        Verbinden("standard")
        F.LORMETRO.Timer2.Stop()
        Dim L = F.LiveTrace
        L.Show()
        Try
            L.NumericUpDown1.Value = 100
            L.CheckBox2.Checked = True
            Dim Ende = Date.Now.AddSeconds(5)
            While L.RichTextBox1.Text.Split(";"c).Length < 3 And Date.Now < Ende
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Dim Zeile = L.RichTextBox1.Text.Split(";"c)(0)
            Assert.Equal(6, Zeile.Split(","c).Length)
        Finally
            L.CheckBox2.Checked = False
            L.Close()
        End Try
    End Sub
End Class
