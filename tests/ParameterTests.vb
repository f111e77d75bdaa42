Imports System.IO
Imports System.Linq

''' <summary>
''' Parametersatz, Firmware-Update und Optionen (issue 8) über den Geräte-Stand-in.
''' </summary>
Public Class ParameterTests
    Private ReadOnly F As WelbeDor.My.MyProject.MyForms = WelbeDor.My.MyProject.Forms

    ''' <summary>
    ''' Öffnet die USB-Verbindung wie start.vb.
    ''' </summary>
    Private Sub Verbinden(ByVal Szenario As String)
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", Szenario)
        F.LORMETRO.LORMETRO_DLL.USB_Busy_auf_Null()
        F.LORMETRO.LORMETRO_DLL.OpenUSB()
    End Sub

    ''' <summary>
    ''' Ein Klick auf ein Element eines nicht gezeigten Fensters (LORMETRO läuft im Test nicht).
    ''' </summary>
    Public Shared Sub Klicken(ByVal Element As System.Windows.Forms.Control)
        GetType(System.Windows.Forms.Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Element, {EventArgs.Empty})
    End Sub

    Private Shared Function Datei(ByVal Inhalt() As Byte, ByVal Endung As String) As String
        Dim Pfad = Path.Combine(Path.GetTempPath(), "parametertest_" & Guid.NewGuid().ToString("N") & Endung)
        File.WriteAllBytes(Pfad, Inhalt)
        Return Pfad
    End Function

    ''' <summary>
    ''' Eine Firmwaredatei: Blöcke zu 2064 Byte, der Kopf des ersten nennt Projekt und Version.
    ''' </summary>
    Private Shared Function Firmware(ByVal Projekt As Byte, ByVal Version As Integer, ByVal Bloecke As Integer) As String
        Dim Abbild(Bloecke * 2064 - 1) As Byte
        Abbild(0) = Projekt
        Abbild(1) = Version And 255
        Abbild(2) = Version >> 8
        Return Datei(Abbild, ".bin")
    End Function

    ' Job 14: LORMETRO Button5 zeigt den gelesenen Satz; eine .slc-Datei ersetzt ihn und wird in den
    ' Regler geschrieben, der sie beim nächsten Lesen wieder meldet (P[224..255] schreibt COM_Z nicht).
    <Fact>
    Public Sub Job14_Parametersatz_zeigen_laden_und_zurueckschreiben()
        Verbinden("standard")
        F.LORMETRO.COM_C()
        Klicken(F.LORMETRO.Button5)
        Dim P = F.Parameter
        Try
            Assert.True(P.Visible)
            Assert.Equal(P.Datensatz_Text(), P.TextBox1.Text)
            Dim Vorher = CType(P.RD_Data.Clone(), Byte())
            Dim Neu(255) As Byte
            For i = 0 To 255
                Neu(i) = (i * 7 + 3) And 255
            Next
            Text.Encoding.ASCII.GetBytes("TESTSATZServo_2X").CopyTo(Neu, 208)
            P.SLC_laden(Datei(Neu, ".slc"))
            Assert.Equal("TESTSATZ", P.Label2.Text)
            P.Parameter_schreiben()
            Assert.Equal(Neu.Take(224), P.RD_Data.Take(224))
            Assert.Equal(Vorher.Skip(224), P.RD_Data.Skip(224))
            Assert.Equal("TESTSATZ", Text.Encoding.ASCII.GetString(F.LORMETRO.Parameterfile, 0, 8))
        Finally
            P.Close()
            Verbinden("standard")
        End Try
    End Sub

    ' Job 14, gesperrt: Parameter2 (LORMETRO2 Button5) zeigt denselben Satz, nur lesend.
    <Fact>
    Public Sub Job14_Parameter2_zeigt_den_Satz_nur_lesend()
        Verbinden("standard")
        Dim P2 = F.Parameter2
        P2.Show()
        Try
            Assert.Equal(F.Parameter.Datensatz_Text(), P2.TextBox1.Text)
            Assert.True(P2.TextBox1.ReadOnly)
            Assert.Single(P2.Controls.OfType(Of Button)())
        Finally
            P2.Close()
        End Try
    End Sub

    ' Job 15 und die Antwort der Bootloader-Abfrage: bei laufender Firmware 0 (Projekt bleibt); das
    ' Update läuft bis zum Neustart und geht ein zweites Mal, nachdem LORMETRO das Fenster schloss.
    <Fact>
    Public Sub Job15_Firmware_Update_zweimal()
        Verbinden("standard")
        Dim B = F.LORMETRO.Boot_LORMETRO
        Dim Projekt As Byte = 7
        Assert.Equal(0, CInt(B.bootloader_abfrage(Projekt)))
        Assert.Equal(7, CInt(Projekt))
        Dim Pfad = Firmware(1, 1509, 3)
        B.Firmware_laden(Pfad, 1, 0, 1509)
        B.Close()
        B.Firmware_laden(Pfad, 1, 0, 1509)
        Assert.Equal(0, CInt(B.bootloader_abfrage(Projekt)))
        Assert.Equal(2, CInt(F.LORMETRO.LORMETRO_DLL.Regler_Status()))
    End Sub

    ' Job 5: der Bootloader antwortet auf die Abfrage mit dem Projekt; das Update (Modus 1, wie
    ' start.vb) läuft zu Ende und der Regler verlässt den Bootloader.
    <Fact>
    Public Sub Job5_Bootloader_gefunden_Update_laeuft_zu_Ende()
        Verbinden("bootloader")
        Try
            Dim B = F.LORMETRO.Boot_LORMETRO
            Dim Projekt As Byte
            Assert.Equal(1, CInt(B.bootloader_abfrage(Projekt)))
            Assert.Equal(1, CInt(Projekt))
            B.Firmware_laden(Firmware(Projekt, 1509, 2), Projekt, 1, 1509)
            Assert.Equal(0, CInt(B.bootloader_abfrage(Projekt)))
        Finally
            Verbinden("standard")
        End Try
    End Sub

    ' Job 23: Expert Button7 öffnet codieren mit den Optionen des Reglers (0x9D); eine .slc-Datei
    ' wird über den Regler codiert und wieder decodiert: Dec(Enc(x)) = x.
    <Fact>
    Public Sub Job23_Optionen_zeigen_und_SLC_codieren_decodieren()
        Verbinden("standard")
        F.Expert.Show()
        F.Expert.Button7.PerformClick()
        Dim C = Application.OpenForms.OfType(Of LORMETROCom.codieren)().Single()
        Try
            Dim Kaestchen = {C.CheckBox1, C.CheckBox2, C.CheckBox3, C.CheckBox4, C.CheckBox5, C.CheckBox6, C.CheckBox7, C.CheckBox8, C.CheckBox9}
            Assert.Equal({True, False, True, True, True, False, False, True, False}, Kaestchen.Select(Function(k) k.Checked).ToArray())
            Dim x(255) As Byte
            Call New Random(8).NextBytes(x)
            Dim Pfad = Datei(x, ".slc")
            C.SLC_wandeln(Pfad, True)
            Assert.NotEqual(x, File.ReadAllBytes(Pfad))
            C.SLC_wandeln(Pfad, False)
            Assert.Equal(x, File.ReadAllBytes(Pfad))
        Finally
            C.Close()
        End Try
    End Sub

    ' Job 23: Optionen_richtig_stellen (SN 281 bzw. 26 von Projekt 3) begrenzt die Optionen, der
    ' nächste Status zeigt es.
    <Fact>
    Public Sub Job23_Optionen_richtig_stellen_begrenzt_die_Optionen()
        For Each Fall In {Tuple.Create(CUShort(281), 15), Tuple.Create(CUShort(26), 1)}
            Verbinden("standard")
            Dim C As New LORMETROCom.codieren
            C.Optionen_richtig_stellen(Fall.Item1, 3)
            F.Control.COM_S(0)
            Assert.Equal(&H9D And Fall.Item2, CInt(F.Control.S_K_Option))
        Next
        Verbinden("standard")
    End Sub
End Class
