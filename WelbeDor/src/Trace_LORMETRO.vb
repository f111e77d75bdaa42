''' <summary>
''' Shows a status window that TraceSpeicher.TraceData_löschen opens during the erase, and its
''' button only closes it. It restores its saved size and position on load, saves them on close only
''' in the Normal state, and sets grafik.valid to 0 on every close.
''' </summary>
Public Class Trace_LORMETRO

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Trace_LORMETRO_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            My.Settings.Trace_LORMETRO_size = Me.Size
            My.Settings.Trace_LORMETRO_position = Me.Location
            My.Settings.Save()
        End If
        grafik.valid = 0
    End Sub
    Private Sub Trace_LORMETRO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not My.Settings.Trace_LORMETRO_position.IsEmpty Then
            Me.Size = My.Settings.Trace_LORMETRO_size
            Me.Location = My.Settings.Trace_LORMETRO_position
        End If
    End Sub
End Class
