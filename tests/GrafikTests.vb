Imports System.IO
Imports System.Linq

Public Class GrafikTests
    ' Ein Datensatz: U roh 1000, Drehzahl -100, Iq 20, Id -5, T1 roh 86, T2 roh 0, Servo 1500 µs.
    Private Shared ReadOnly Satz() As Byte = {&HE8, 3, &H64, &H80, 20, 0, 5, &H80, 86, 0, &HDC, 5}

    ' Ein Rahmen, wie der Regler ihn auf F liefert: [3F L 46 Daten… cs].
    Private Shared Function Rahmen(ParamArray Daten() As Byte) As Byte()
        ' Sized Length + 4: start byte, length byte, command letter, the data, and one checksum
        ' byte at index Length + 3.
        Dim r(Daten.Length + 3) As Byte
        r(0) = &H3F
        ' The length byte counts everything but the checksum and is also the checksum's own index.
        ' As a Byte it cannot hold more than 252 data bytes.
        r(1) = Daten.Length + 3
        r(2) = &H46
        Daten.CopyTo(r, 3)
        ' Sums every byte before the checksum into it, modulo 256. For the empty frame Rahmen()
        ' that is (63 + 3 + 70) And 255 = 136, giving {3F, 3, 46, 136}.
        For k = 0 To r(1) - 1
            r(r(1)) = (CInt(r(r(1))) + r(k)) And 255
        Next
        Return r
    End Function

    ' Kopf: Format 1, Projekt 1, SN 281, 60 V, fMaxRPM 10922, fAMPS·10 40960, TB_time 10 (1 s),
    ' 2 Datensätze, Größe 12, "SLS1.509".
    Private Shared Function Kopf() As Byte()
        ' Twenty-four data bytes make a 28-byte header frame with length byte 27. Multi-byte
        ' fields are low byte first, e.g. 25 + 1·256 = 281 and &H2AAA = 10922.
        Return Rahmen(1, 1, 25, 1, 60, 0, &HAA, &H2A, 0, &HA0, 10, 0, 2, 0, 12, 83, 76, 83, 49, 46, 53, 48, 57, 0)
    End Function

    ''' <summary>
    ''' Concatenates frames or records in argument order, as they follow each other in a trace file.
    ''' </summary>
    Private Shared Function Slt(ParamArray Teile()() As Byte) As Byte()
        Dim Liste As New List(Of Byte)
        For Each t In Teile
            Liste.AddRange(t)
        Next
        Return Liste.ToArray()
    End Function

    Private Shared Function Datei(ByVal Inhalt() As Byte) As String
        ' A fresh GUID in the name keeps repeated runs from sharing a file; each test deletes its
        ' own file at the end.
        Dim Pfad = Path.Combine(Path.GetTempPath(), "grafiktest_" & Guid.NewGuid().ToString("N") & ".slt")
        File.WriteAllBytes(Pfad, Inhalt)
        Return Pfad
    End Function

    Private Shared Sub USB_auf()
        ' Opens the connection of the shared LORMETRO form in the standard scenario. The busy flag
        ' is cleared first so a flag left set by an earlier test cannot get in the way.
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", "standard")
        WelbeDor.My.MyProject.Forms.LORMETRO.LORMETRO_DLL.USB_Busy_auf_Null()
        WelbeDor.My.MyProject.Forms.LORMETRO.LORMETRO_DLL.OpenUSB()
    End Sub

    <Fact>
    Public Sub Job8_Datei_laden_zeichnet_die_Kanaele()
        ' Header, one frame with two 12-byte records, then the empty end frame, so every curve
        ' should get exactly two points.
        Dim Pfad = Datei(Slt(Kopf(), Rahmen(Slt(Satz, Satz)), Rahmen()))
        Dim g = WelbeDor.My.MyProject.Forms.grafik
        ' wie TraceSpeicher.Button1_Click nach dem Öffnen-Dialog
        g.Trace_Filename = Path.GetFileName(Pfad)
        g.SLT_Verzeichnis = Pfad
        ' Fills the form's shared buffer the way the open dialog path does; Tracelen tells the
        ' loader how many bytes are valid.
        Dim s As Stream = File.OpenRead(Pfad)
        g.Tracelen = FileLen(Pfad)
        s.Read(g.databytearray, 0, g.Tracelen)
        s.Close()
        ' SLT_OK = 1 with source 1 makes the form draw from the filled buffer. The curves are
        ' inspected right after Show, so these fields must be set before it.
        g.SLT_OK = 1
        g.Trace_Quelle = 1
        g.Show()
        Dim c = g.zg1.GraphPane.CurveList
        ' Seven curves in record order: voltage, speed, Iq, Id, two temperatures, servo pulse.
        Assert.Equal(7, c.Count)
        Assert.Equal(2, c(0).Points.Count)
        ' Raw 1000 times the factor 0.064623, also used for UZK in the DLL tests, gives 64.623.
        Assert.Equal(64.623, c(0).Points(0).Y, 3)   ' 1000 · VScaleDisplay bei 60 V
        Assert.Equal(-100, c(1).Points(1).Y, 3)
        ' Point 1 sits at 1 s because each record advances X by the header's time base.
        Assert.Equal(1.0, c(1).Points(1).X, 3)      ' TB_time 10 → 1 s
        Assert.Equal(20, c(2).Points(0).Y, 3)
        Assert.Equal(-5, c(3).Points(0).Y, 3)
        ' Compared with zero decimals, so only the rounded temperature is checked.
        Assert.Equal(25, c(4).Points(0).Y, 0)       ' roh 86 ≈ 25 °C
        Assert.Equal(0, c(5).Points(0).Y, 3)        ' roh 0: ungültig
        Assert.Equal(1500, c(6).Points(0).Y, 3)
        g.Close()
        File.Delete(Pfad)
    End Sub

    <Fact>
    Public Sub Job11_slt_aus_der_Befehlszeile()
        ' A single record, so the one point checked below shows that the file named on the command
        ' line was drawn.
        Dim Pfad = Datei(Slt(Kopf(), Rahmen(Satz), Rahmen()))
        ' wie start_Load bei "WelbeDor.exe x.slt"
        Dim st = WelbeDor.My.MyProject.Forms.start
        st.args = {"WelbeDor.exe", Pfad}
        ' SLT_DD = 1 with SLT_OK = 0 makes grafik take the path from start.args. Loading resets
        ' SLT_DD to 0, which is checked below.
        st.SLT_DD = 1
        Dim g = WelbeDor.My.MyProject.Forms.grafik
        g.SLT_OK = 0
        g.Trace_Quelle = 1
        g.Show()
        Assert.Equal(Path.GetFileName(Pfad), g.Trace_Filename)
        Assert.Equal(1, g.zg1.GraphPane.CurveList(0).Points.Count)
        Assert.Equal(0, st.SLT_DD)
        g.Close()
        File.Delete(Pfad)
    End Sub

    <Fact>
    Public Sub Job9_Regler_lesen_speichern_und_zeigen()
        USB_auf()
        Dim Pfad = Path.Combine(Path.GetTempPath(), "grafiktest_job9.slt")
        Dim g = WelbeDor.My.MyProject.Forms.grafik
        ' wie TraceSpeicher.Button2_Click nach dem Speichern-Dialog
        g.Trace_Filename = Path.GetFileName(Pfad)
        g.SLT_Verzeichnis = Pfad
        g.SLT_OK = 1
        ' Source 2 reads the trace from the controller and writes it to SLT_Verzeichnis. The file
        ' is then read back, so its size must equal Tracelen.
        g.Trace_Quelle = 2
        g.Show()
        Dim b = File.ReadAllBytes(Pfad)
        Assert.Equal(g.Tracelen, b.Length)
        Assert.Equal(27, b(1))                      ' Kopf zuerst
        ' b.Length - 3 is the length byte of the final 4-byte frame, which is 3 only for a frame
        ' without data.
        Assert.Equal(3, b(b.Length - 3))            ' leerer Rahmen zuletzt
        Assert.True(g.zg1.GraphPane.CurveList(0).Points.Count > 0)
        Assert.Equal(0, g.valid)                    ' Fortschrittsfenster geschlossen
        g.Close()
        File.Delete(Pfad)
        WelbeDor.My.MyProject.Forms.LORMETRO.LORMETRO_DLL.CloseUSB()
    End Sub

    <Fact>
    Public Sub Job10_Loeschen_leert_den_Tracespeicher()
        USB_auf()
        Dim L = WelbeDor.My.MyProject.Forms.LORMETRO
        ' COM_S refreshes the stored status, whose Flash_Address shows how full the trace memory
        ' is. A non-zero value first proves there is something to erase.
        WelbeDor.My.MyProject.Forms.Control.COM_S(0)
        Assert.NotEqual(0, CInt(L.MStatus(L.Zone).Flash_Address))
        WelbeDor.My.MyProject.Forms.TraceSpeicher.TraceData_löschen()
        ' Read the status again so that Flash_Address reflects the state after erasing.
        WelbeDor.My.MyProject.Forms.Control.COM_S(0)
        Assert.Equal(0, CInt(L.MStatus(L.Zone).Flash_Address))
        L.LORMETRO_DLL.CloseUSB()
    End Sub

    ' Der Lauf endet am ersten falschen Rahmen ohne Absturz; gezeichnet wird, was davor lag.
    <Fact>
    Public Sub Falsche_Pruefsumme_oder_abgeschnitten_beendet_den_Lauf()
        Dim Kaputt = Rahmen(Satz)
        ' Flipping the lowest checksum bit corrupts only the second frame. The good frame after it
        ' must not be drawn, so the count stays 1.
        Kaputt(Kaputt.Length - 1) = Kaputt(Kaputt.Length - 1) Xor 1
        Dim Lang = Rahmen(Slt(Satz, Satz))
        Assert.Equal(1, Punkte(Slt(Kopf(), Rahmen(Satz), Kaputt, Rahmen(Satz), Rahmen())))
        ' Ten of the 28 bytes of the two-record frame: its length byte promises more than is
        ' there, so only the earlier frame counts.
        Assert.Equal(1, Punkte(Slt(Kopf(), Rahmen(Satz), Lang.Take(10).ToArray())))
        ' Twenty of the header's 28 bytes: without a full header no curve is created.
        Assert.Equal(0, Punkte(Kopf().Take(20).ToArray()))
    End Sub

    <Fact>
    Public Sub Leerer_Trace_zeichnet_nichts()
        Assert.Equal(0, Punkte(Slt(Kopf(), Rahmen())))
    End Sub

    ' Lässt grafik.trace_laden die Bytes zeichnen; Anzahl Punkte der ersten Kurve (0 ohne Kurve).
    Private Shared Function Punkte(ByVal Inhalt() As Byte) As Integer
        Dim g = WelbeDor.My.MyProject.Forms.grafik
        ' The form and its buffer outlive each call. Clearing them keeps bytes from an earlier,
        ' longer input from showing up behind a shorter one.
        Array.Clear(g.databytearray, 0, g.databytearray.Length)
        Inhalt.CopyTo(g.databytearray, 0)
        g.Tracelen = Inhalt.Length
        g.SLT_OK = 1
        ' Calls the loader directly, without Show, so no source selection is involved.
        g.trace_laden()
        ' A missing curve list, as with a truncated header, counts as zero points.
        If g.zg1.GraphPane.CurveList.Count = 0 Then Return 0
        Return g.zg1.GraphPane.CurveList(0).Points.Count
    End Function
End Class
