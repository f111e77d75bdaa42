Imports ZedGraph

Public Class grafik
    ''' <summary>
    ''' 1 = databytearray anzeigen, 2 = aus dem Regler lesen, als .slt speichern, dann anzeigen.
    ''' Wird vor Show gesetzt und in Load ausgewertet.
    ''' </summary>
    Public Trace_Quelle As Byte
    Public Trace_Filename As String
    ''' <summary>
    ''' Voller Pfad der .slt-Datei.
    ''' </summary>
    Public SLT_Verzeichnis As String
    Public Tracelen As Integer
    ''' <summary>
    ''' Die .slt-Datei, Rahmen für Rahmen wie vom Regler geliefert (Kopf zuerst, leerer Rahmen
    ''' zuletzt). Groß genug für 65535 Datensätze.
    ''' </summary>
    Public databytearray(1000000) As Byte
    ''' <summary>
    ''' 1 = databytearray hält eine vollständige .slt; nur dann zeichnet trace_laden.
    ''' </summary>
    Public SLT_OK As Byte
    ''' <summary>
    ''' 1 während Save_TraceData liest; das Schliessen von Trace_LORMETRO setzt 0 und bricht ab.
    ''' </summary>
    Public valid As Byte

    Private Sub grafik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Größe und Lage nur, wenn schon einmal gespeichert (0,0 gilt als ungespeichert).
        If Not My.Settings.grafik_position.IsEmpty Then
            Me.Size = My.Settings.grafik_size
            Me.Location = My.Settings.grafik_position
            Me.WindowState = My.Settings.grafik_state
        End If

        ' .slt aus der Befehlszeile (start.vb): die Datei liest grafik selbst.
        If start.SLT_DD = 1 Then
            start.SLT_DD = 0
            Trace_Filename = IO.Path.GetFileName(start.args(1))
            SLT_Verzeichnis = IO.Path.GetFullPath(start.args(1))
            Tracelen = FileLen(SLT_Verzeichnis)
            Using myStream As IO.Stream = IO.File.OpenRead(SLT_Verzeichnis)
                myStream.Read(databytearray, 0, Tracelen)
            End Using
            SLT_OK = 1
        End If

        If Trace_Quelle = 2 Then
            Save_TraceData()
        Else
            trace_laden()
        End If
    End Sub

    Private Sub grafik_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        ' Größe und Lage nur im Zustand Normal; der Zustand immer.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.grafik_size = Me.Size
            My.Settings.grafik_position = Me.Location
        End If
        My.Settings.grafik_state = Me.WindowState
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Prüft den Rahmen ab pos: 3F, Länge L, Prüfsumme an pos + L, ganz innerhalb von Tracelen.
    ''' </summary>
    Private Function Rahmen_OK(ByVal pos As Integer) As Boolean
        Dim L, CRC As Integer
        If pos + 1 >= Tracelen Then Return False
        L = databytearray(pos + 1)
        If L < 3 Or pos + L >= Tracelen Or databytearray(pos) <> &H3F Then Return False
        For k = pos To pos + L - 1
            CRC = (CRC + databytearray(k)) And 255
        Next
        Return CRC = databytearray(pos + L)
    End Function

    ''' <summary>
    ''' VScaleDisplay aus Projekt und Nennspannung, wie LORMETRO.COM_C sie setzt.
    ''' </summary>
    Private Function VScale(ByVal Projekt As Byte, ByVal Volt As Integer) As Single
        Dim i As Integer = Array.IndexOf(New Integer() {24, 42, 60, 85, 400}, Volt)
        If i < 0 Then Return 0.00001
        If Projekt = 5 Then Return New Single() {0.00749206361, 0.0124542117, 0.0179511588, 0.0265250295, 0.118063495}(i)
        If (Projekt = 1 Or Projekt = 3) And i < 4 Then Return New Single() {0.027155, 0.045621, 0.064623, 0.094497}(i)
        Return 0.00001
    End Function

    ''' <summary>
    ''' Zeichnet databytearray (0 .. Tracelen-1): Kopf, dann Datensätze zu je 12 Bytes (U, Drehzahl,
    ''' Iq, Id, T1, T2, Servo-µs). Der Lauf endet am ersten Rahmen mit falscher Prüfsumme oder am
    ''' abgeschnittenen Ende; was davor lag, wird gezeichnet. Skaliert wie der Status (Control).
    ''' </summary>
    Public Sub trace_laden()
        Dim myPane As GraphPane = zg1.GraphPane
        Dim Namen() As String = {"Spannung [V]", "Drehzahl [rpm]", "Iq [A]", "Id [A]", "Temperatur 1 [°C]", "Temperatur 2 [°C]", "Servosignal [µs]"}
        Dim Farben() As Color = {Color.Blue, Color.Green, Color.Red, Color.Orange, Color.DarkCyan, Color.Magenta, Color.Black}
        Dim Kanal(6) As PointPairList
        Dim pos, n As Integer
        Dim U_Skala, MaxRPM, Amps, Periode, t As Single

        For k = 0 To 6
            Kanal(k) = New PointPairList
        Next
        myPane.CurveList.Clear()
        myPane.Title.Text = Trace_Filename
        myPane.XAxis.Title.Text = "Zeit [s]"
        myPane.YAxis.Title.Text = "Spannung [V], Strom [A], Temperatur [°C]"
        myPane.Y2Axis.Title.Text = "Drehzahl [rpm], Servosignal [µs]"
        myPane.Y2Axis.IsVisible = True

        ' Kopf (L = 27): [4] Projekt, [7..8] Nennspannung, [9..10] fMaxRPM, [11..12] fAMPS·10,
        ' [13] TB_time.
        If SLT_OK = 1 AndAlso Rahmen_OK(0) Then
            U_Skala = VScale(databytearray(4), databytearray(7) + 256 * databytearray(8))
            MaxRPM = databytearray(9) + 256 * databytearray(10)
            Amps = (databytearray(11) + 256 * databytearray(12)) / 10
            ' Abtastzeit wie Status_Fenster: TB_time·0,1 s bis 100, darüber (200 - TB_time) ms.
            If databytearray(13) <= 100 Then
                Periode = databytearray(13) / 10.0
            Else
                Periode = (200 - databytearray(13)) / 1000.0
            End If
            pos = databytearray(1) + 1
            While Rahmen_OK(pos)
                For r = pos + 3 To pos + databytearray(pos + 1) - 12 Step 12
                    t = n * Periode
                    Kanal(0).Add(t, (databytearray(r) + 256 * databytearray(r + 1)) * U_Skala)
                    Kanal(1).Add(t, Control.Vorzeichen_Betrag(databytearray(r + 2), databytearray(r + 3)) * MaxRPM / 10922)
                    Kanal(2).Add(t, Control.Vorzeichen_Betrag(databytearray(r + 4), databytearray(r + 5)) * Amps / 4096)
                    Kanal(3).Add(t, Control.Vorzeichen_Betrag(databytearray(r + 6), databytearray(r + 7)) * Amps / 4096)
                    Kanal(4).Add(t, Control.Temperatur(databytearray(r + 8)))
                    Kanal(5).Add(t, Control.Temperatur(databytearray(r + 9)))
                    Kanal(6).Add(t, databytearray(r + 10) + 256 * databytearray(r + 11))
                    n = n + 1
                Next
                pos = pos + databytearray(pos + 1) + 1
            End While
        End If

        ' Ein leerer Trace (nur Kopf) zeichnet nichts.
        If n > 0 Then
            For k = 0 To 6
                myPane.AddCurve(Namen(k), Kanal(k), Farben(k), SymbolType.None).IsY2Axis = (k = 1 Or k = 6)
            Next
        End If
        zg1.AxisChange()
        zg1.Invalidate()
    End Sub

    ''' <summary>
    ''' Liest den Tracespeicher mit COM_F (0 = Kopf, 1 = nächste Datensätze, L = 3 ist das Ende),
    ''' solange valid = 1. Nur ein ganz gelesener Speicher wird nach SLT_Verzeichnis geschrieben
    ''' (SLT_OK = 1); danach zeigt trace_laden ihn.
    ''' </summary>
    Public Sub Save_TraceData()
        Dim Puffer(256) As Byte
        Dim Modus As Byte = 0
        Dim Anzahl As Integer

        valid = 1
        SLT_OK = 0
        Tracelen = 0
        Trace_LORMETRO.Show()
        Trace_LORMETRO.Text = LORMETROCom.My.Resources.Resource1.LORMETROTracespeicherlesen
        Trace_LORMETRO.Label1.Text = LORMETROCom.My.Resources.Resource1.Tracespeicherwirdausgelesen
        Trace_LORMETRO.Label2.Text = My.Resources.Resource1.SinusLeistungsStellernichtausschalten
        Trace_LORMETRO.ProgressBar1.Value = 0
        Trace_LORMETRO.Refresh()

        While valid = 1
            ' Hält Com_zyklisch (ThreadTask) zwischen den Rahmen von der USB fern.
            LORMETRO.T1_Tick = 0
            LORMETRO.LORMETRO_DLL.COM_F(Modus, Puffer)
            If Puffer(0) <> &H3F Then Exit While
            Array.Copy(Puffer, 0, databytearray, Tracelen, Puffer(1) + 1)
            Tracelen = Tracelen + Puffer(1) + 1
            If Modus = 0 Then
                ' Kopf [15..16]: Anzahl der Datensätze
                Trace_LORMETRO.ProgressBar1.Maximum = Math.Max(1, Puffer(15) + 256 * Puffer(16))
                Modus = 1
            ElseIf Puffer(1) = 3 Then
                SLT_OK = 1
                Exit While
            Else
                Anzahl = Anzahl + (Puffer(1) - 3) \ 12
                Trace_LORMETRO.ProgressBar1.Value = Math.Min(Anzahl, Trace_LORMETRO.ProgressBar1.Maximum)
            End If
            Application.DoEvents()
        End While
        ' valid = 0 heißt: das Fenster wurde schon geschlossen (Abbruch).
        If valid = 1 Then Trace_LORMETRO.Close()

        If SLT_OK = 1 Then
            Dim myStream As New IO.FileStream(SLT_Verzeichnis, IO.FileMode.Create)
            myStream.Write(databytearray, 0, Tracelen)
            myStream.Close()
        End If
        trace_laden()
    End Sub
End Class
