Imports System.Linq
Imports R = LORMETROCom.My.Resources.Resource1

''' <summary>
''' Passwortfenster PW und PW_neu (issue 8) über den Geräte-Stand-in, Szenario password.
''' </summary>
Public Class PasswortTests
    Private ReadOnly F As WelbeDor.My.MyProject.MyForms = WelbeDor.My.MyProject.Forms

    ''' <summary>
    ''' Ein gesperrter Regler mit diesem Passwort, die USB-Verbindung offen wie in start.vb.
    ''' </summary>
    Private Sub Gesperrt(ByVal Passwort As String)
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", "password")
        Environment.SetEnvironmentVariable("FTD2XX_PASSWORD", Passwort)
        F.LORMETRO.LORMETRO_DLL.USB_Busy_auf_Null()
        F.LORMETRO.LORMETRO_DLL.OpenUSB()
    End Sub

    Private Shared Sub Zuruecksetzen()
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", "standard")
        Environment.SetEnvironmentVariable("FTD2XX_PASSWORD", Nothing)
    End Sub

    ''' <summary>
    ''' Ein neues PW-Fenster, wie LORMETRO2.Label4_Click es öffnet.
    ''' </summary>
    Private Shared Function PW_Fenster() As LORMETROCom.PW
        Dim PW As New LORMETROCom.PW
        PW.Show()
        Return PW
    End Function

    Private Shared Sub Eingeben(ByVal PW As LORMETROCom.PW, ByVal Text As String)
        PW.MaskedTextBox1.Text = Text
        PW.Button1.PerformClick()
    End Sub

    Private Shared Sub Warten(ByVal Bedingung As Func(Of Boolean))
        Dim Uhr = Stopwatch.StartNew()
        While Not Bedingung() AndAlso Uhr.ElapsedMilliseconds < 5000
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ' Job 3: der gesperrte Regler meldet Status 1, start.vb zeigt dann LORMETRO2 (start_Load selbst
    ' nimmt im Testprozess den Zweig für Dateien der Befehlszeile); ein falsches Passwort zählt
    ' herunter, das richtige öffnet LORMETRO (LORMETRO2.Timer2).
    <Fact>
    Public Sub Job3_gesperrter_Regler_richtiges_Passwort_oeffnet_LORMETRO()
        Try
            Gesperrt("geheim")
            Assert.Equal(1, CInt(F.LORMETRO.LORMETRO_DLL.Regler_Status()))
            F.LORMETRO2.Show()
            Dim PW = PW_Fenster()
            Eingeben(PW, "falsch")
            Assert.Equal("1" & R.Fehlversuchnoch & "9" & R.Versucheübrig, PW.Label2.Text)
            Eingeben(PW, "geheim")
            Assert.True(PW.IsDisposed)
            Warten(Function() F.LORMETRO.Visible)
            Assert.True(F.LORMETRO.Visible)
            Assert.False(F.LORMETRO2.Visible)
        Finally
            If F.LORMETRO.Visible Then F.LORMETRO.Close()
            If F.LORMETRO2.Visible Then F.LORMETRO2.Close()
            Zuruecksetzen()
        End Try
    End Sub

    ' PW sendet genau acht Bytes: längere Eingaben werden abgeschnitten, kürzere mit Nullen aufgefüllt.
    <Fact>
    Public Sub PW_schneidet_auf_acht_Bytes_und_fuellt_mit_Nullen()
        Try
            Gesperrt("abcdefgh")
            Dim PW = PW_Fenster()
            Eingeben(PW, "abcdefghXYZ")
            Assert.Equal(2, CInt(PW.PW_richtig()))
            Gesperrt("abc")
            PW = PW_Fenster()
            Eingeben(PW, "abc")
            Assert.Equal(2, CInt(PW.PW_richtig()))
        Finally
            Zuruecksetzen()
        End Try
    End Sub

    ' Zehn Versuche: nach neun Fehlversuchen meldet PW den letzten Versuch, der zehnte darf noch
    ' das richtige Passwort sein.
    <Fact>
    Public Sub PW_zaehlt_die_Versuche_bis_zum_letzten()
        Try
            Gesperrt("geheim")
            Dim PW = PW_Fenster()
            For i = 1 To 8
                Eingeben(PW, "x")
                Assert.Equal(i & R.Fehlversuchnoch & (10 - i) & R.Versucheübrig, PW.Label2.Text)
            Next
            Eingeben(PW, "x")
            Assert.Equal("9" & R.FehlversuchletzterVersuch, PW.Label2.Text)
            Assert.Equal(0, CInt(PW.PW_richtig()))
            Eingeben(PW, "geheim")
            Assert.Equal(2, CInt(PW.PW_richtig()))
        Finally
            Zuruecksetzen()
        End Try
    End Sub

    ' Job 16: das versteckte Label4 von LORMETRO öffnet das Fenster zum Ändern des Passworts. Eine
    ' Änderung meldet PW_Neu_richtig 2, das Aufheben (neues Passwort leer) 1, so wie LORMETRO.Timer2
    ' es abfragt; jeder Ausgang von Button1 endet in einer MsgBox, die ein Timer schließt.
    <Fact>
    Public Sub Job16_Label4_oeffnet_PW_neu_und_aendert_das_Passwort()
        Environment.SetEnvironmentVariable("FTD2XX_SCENARIO", "standard")
        F.LORMETRO.LORMETRO_DLL.USB_Busy_auf_Null()
        F.LORMETRO.LORMETRO_DLL.OpenUSB()
        F.LORMETRO.COM_C()
        For Each Fall In {Tuple.Create("", "neu", 2), Tuple.Create("neu", "", 1)}
            ParameterTests.Klicken(F.LORMETRO.Label4)
            Dim N = Application.OpenForms.OfType(Of LORMETROCom.PW_neu)().Single()
            Assert.Equal(R.PW_Neu_Text, N.Text)
            N.MaskedTextBox1.Text = Fall.Item1
            N.MaskedTextBox2.Text = Fall.Item2
            N.MaskedTextBox3.Text = Fall.Item2
            Using Ok As New Timer With {.Interval = 200}
                AddHandler Ok.Tick, Sub() Application.OpenForms.OfType(Of Form)().Where(Function(m) m.Modal).ToList().ForEach(Sub(m) m.Close())
                Ok.Start()
                N.Button1.PerformClick()
            End Using
            Assert.True(N.IsDisposed)
            Assert.Equal(Fall.Item3, CInt(F.LORMETRO.PW_neu.PW_Neu_richtig()))
        Next
    End Sub
End Class
