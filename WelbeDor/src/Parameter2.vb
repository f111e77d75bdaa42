''' <summary>
''' Der Parameterdatensatz im gesperrten Betrieb (LORMETRO2): nur lesen und zeigen.
''' </summary>
Public Class Parameter2
    Private Sub Parameter2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Ein Punkt 0,0 gilt als nicht gespeichert.
        If My.Settings.parameter2_position.IsEmpty = False Then
            Me.Size = My.Settings.parameter2_size
            Me.Location = My.Settings.parameter2_position
        End If
        ' COM_9C must run first, because it reads the parameter store into Parameter.RD_Data and
        ' the next line displays that buffer.
        LORMETRO.COM_9C()
        ' This uses the RD_Data of the default Parameter instance, so the name and the hex dump
        ' come from that shared buffer.
        Parameter.Datensatz_zeigen(Label2, TextBox1)
    End Sub

    Private Sub Parameter2_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        ' Minimized or maximized bounds are not saved.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.parameter2_size = Me.Size
            My.Settings.parameter2_position = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
