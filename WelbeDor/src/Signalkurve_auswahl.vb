''' <summary>
''' Auswahl von LORMETRO.Button3: die Signalkurve im Regler anzeigen (gaskurven) oder eine neue
''' Signalkurve beginnen (Signalkurveneu).
''' </summary>
Public Class Signalkurve_auswahl

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' COM_9C holt den Namen der Kurve für den Titel. servo_anzeigen muss vor Show laufen,
        ' sonst trägt gaskurven.gaskurven_Load die Kurven des Servosignals nicht ein.
        LORMETRO.COM_9C()
        gaskurven.servo_anzeigen()
        gaskurven.Show()
        gaskurven.BringToFront()
        gaskurven.WindowState = FormWindowState.Normal
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Signalkurveneu.Neuekurve()
        Me.Close()
    End Sub

    Private Sub Signalkurve_auswahl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not My.Settings.Signalkurve_auswahl_position.IsEmpty Then
            Me.Size = My.Settings.Signalkurve_auswahl_size
            Me.Location = My.Settings.Signalkurve_auswahl_position
        End If
    End Sub

    Private Sub Signalkurve_auswahl_Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.Signalkurve_auswahl_size = Me.Size
            My.Settings.Signalkurve_auswahl_position = Me.Location
            My.Settings.Save()
        End If
    End Sub
End Class
