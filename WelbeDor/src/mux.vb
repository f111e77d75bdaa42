''' <summary>
''' Zonenwahl eines MUX: leitet die Verbindung auf den Regler der Zone LORMETRO.Zone. Eine neue
''' Zone übernimmt Timer1_prog nur, solange MUX_freigabe = 1 und TraceSpeicher_MUX = 0 ist
''' (TraceSpeicher und LiveTrace sperren den Wechsel, solange sie offen sind).
''' </summary>
Public Class mux
    ''' <summary>
    ''' 1 = ein MUX ist angeschlossen (start.vb).
    ''' </summary>
    Public MUX_available As Byte
    Public MUX_freigabe As Byte = 1
    Public TraceSpeicher_MUX As Byte
    ''' <summary>
    ''' Die in ComboBox1 gewählte Zone.
    ''' </summary>
    Private Zone_gewählt As Byte

    Private Sub mux_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Ein Punkt 0,0 gilt als nicht gespeichert.
        If My.Settings.mux_position.IsEmpty = False Then
            Me.Size = My.Settings.mux_size
            Me.Location = My.Settings.mux_position
        End If
        ComboBox1.SelectedIndex = LORMETRO.Zone
        ' Im MUX-Start (start.vb) startet sonst niemand die Abfrageschleife von LORMETRO.
        LORMETRO.Timer2.Start()
    End Sub

    Private Sub mux_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.mux_size = Me.Size
            My.Settings.mux_position = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Zone_gewählt = ComboBox1.SelectedIndex
    End Sub

    Public Sub MUX_freigeben()
        MUX_freigabe = 1
    End Sub

    ''' <summary>
    ''' Ohne MUX ohne Wirkung. Sonst wird, wenn frei, die gewählte Zone übernommen und
    ''' LORMETRO.Zone geschaltet; nach einem Wechsel liest LORMETRO.COM_C den neuen Regler.
    ''' </summary>
    Public Sub Timer1_prog()
        If MUX_available = 0 Then Exit Sub
        Dim Zone_alt As Byte = LORMETRO.Zone
        If MUX_freigabe = 1 And TraceSpeicher_MUX = 0 Then LORMETRO.Zone = Zone_gewählt
        LORMETRO.LORMETRO_DLL.switch_MUX(LORMETRO.Zone)
        If LORMETRO.Zone <> Zone_alt Then LORMETRO.COM_C()
    End Sub
End Class
