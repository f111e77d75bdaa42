Namespace My
    ' Unter Mono verbraucht Application.DoEvents (die Schleife in LORMETRO.Timer2_Tick) die Nachricht,
    ' mit der AfterAllFormsClose nach dem letzten Fenster das Programm beendet, und eine neue ginge an
    ' das schon zerstörte Hauptfenster: ist kein Fenster mehr offen, endet das Programm im Leerlauf.
    Partial Friend Class MyApplication
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            AddHandler System.Windows.Forms.Application.Idle, AddressOf Leerlauf
        End Sub

        Private Sub Leerlauf(ByVal sender As Object, ByVal e As EventArgs)
            For Each f As Form In System.Windows.Forms.Application.OpenForms
                If Not f.IsDisposed Then Return
            Next
            ApplicationContext.MainForm = Nothing
            ApplicationContext.ExitThread()
        End Sub
    End Class
End Namespace
