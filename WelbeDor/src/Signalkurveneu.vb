Imports System.IO
''' <summary>
''' Zeigt eine Signalkurve, die nicht aus dem Regler kommt: eine neue oder eine .slp-Datei
''' (die G-Blöcke 0..24, 25·128 Bytes). Gezeichnet wird mit den Routinen von gaskurven, die ihre
''' Blöcke aus SLP_Daten statt aus dem Regler lesen.
''' </summary>
Public Class Signalkurveneu
    ''' <summary>
    ''' 1 = gaskurven liest die Kurve beim nächsten Timer1_prog neu; gaskurven setzt es zurück.
    ''' </summary>
    Public Gaskurven_aktualisieren As Byte
    ''' <summary>
    ''' 1 = RPMlim_kurve lädt die Stromprofile neu; RPMlim_kurve setzt es zurück.
    ''' </summary>
    Public RPMlim_kurve_aktualisieren As Byte

    ''' <summary>
    ''' Zeigt eine neue Kurve oder, wenn start.SLP_DD = 1 ist, die .slp-Datei aus start.args(1).
    ''' </summary>
    Public Sub Neuekurve()
        If start.SLP_DD = 1 Then
            Kurve_laden(start.args(1))
        Else
            ' Neue Kurve: Drehzahlregelung, vorwärts, Feststellbremse inaktiv; die Aussteuerung
            ' steigt von 0 % bei 1000 µs auf 100 % bei 2000 µs. Wort n gehört zu 732 + n µs.
            Dim Daten(25 * 128 - 1) As Byte
            Dim Wert As Integer
            For n As Integer = 0 To 1535
                Wert = Math.Min(Math.Max((n + 732 - 1000) * 1023 \ 1000, 0), 1023)
                Daten(2 * n) = Wert And &HFF
                Daten(2 * n + 1) = Wert >> 8
            Next
            SLP_Daten = Daten
            Kurve_zeigen("Neue Signalkurve")
        End If
    End Sub

    ''' <summary>
    ''' Liest eine .slp-Datei und zeigt sie. Eine kürzere Datei wird mit Nullen aufgefüllt.
    ''' </summary>
    Public Sub Kurve_laden(ByVal Dateiname As String)
        Dim Daten() As Byte = File.ReadAllBytes(Dateiname)
        ReDim Preserve Daten(25 * 128 - 1)
        SLP_Daten = Daten
        Kurve_zeigen(Path.GetFileName(Dateiname))
    End Sub

    Public Sub Kurve_speichern(ByVal Dateiname As String)
        File.WriteAllBytes(Dateiname, SLP_Daten)
        zg1.GraphPane.Title.Text = Path.GetFileName(Dateiname)
        zg1.Refresh()
    End Sub

    ''' <summary>
    ''' servo_anzeigen vor Show: gaskurven_Load richtet die Achse nach den Kurvenbits ein (siehe gaskurven).
    ''' </summary>
    Private Sub Kurve_zeigen(ByVal Titel As String)
        servo_anzeigen()
        Me.Show()
        Me.BringToFront()
        zg1.GraphPane.Title.Text = Titel
        zg1.Refresh()
    End Sub

    Private Sub Signalkurveneu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Läuft nach gaskurven.gaskurven_Load; ohne gespeicherte Position bleibt dessen Lage.
        If Not My.Settings.Signalkurveneu_position.IsEmpty Then
            Me.Size = My.Settings.Signalkurveneu_size
            Me.Location = My.Settings.Signalkurveneu_position
            Me.WindowState = My.Settings.signalkurveneu_state
        End If
        ' Ohne Regler gibt es kein aktuelles Servosignal: kein Eintrag in der Legende.
        zg1.GraphPane.CurveList(My.Resources.Resource1.AktuellesServosignal).Label.IsVisible = False
    End Sub

    Private Sub Signalkurveneu_Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.Signalkurveneu_size = Me.Size
            My.Settings.Signalkurveneu_position = Me.Location
        End If
        My.Settings.signalkurveneu_state = Me.WindowState
        My.Settings.Save()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Datei_gewählt(OpenFileDialog1) Then Kurve_laden(OpenFileDialog1.FileName)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Datei_gewählt(SaveFileDialog1) Then Kurve_speichern(SaveFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Zeigt den Dateidialog im Verzeichnis Signalkurveneu_Verzeichnis und merkt sich das gewählte.
    ''' </summary>
    Private Function Datei_gewählt(ByVal Dialog As FileDialog) As Boolean
        Dialog.InitialDirectory = My.Settings.Signalkurveneu_Verzeichnis
        If Dialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return False
        My.Settings.Signalkurveneu_Verzeichnis = Path.GetDirectoryName(Dialog.FileName)
        Return True
    End Function
End Class
