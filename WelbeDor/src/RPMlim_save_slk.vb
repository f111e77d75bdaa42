Public Class RPMlim_save_slk

    ' Der Kommentar in TextBox1 geht in die Kopfzeile -5 der .slk-Datei.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RPMlim_kurve.SLK_save()
        Me.Close()
    End Sub
End Class
