Public Class SpracheTests
    ' Sprache 1: Form1 stellt die UI-Kultur mit ChangeUICulture("en") um. Danach gebaute Fenster und
    ' Resource1 beider Teile kommen englisch; fehlt eine .en.resx oder ihr Satellit, bleiben sie deutsch.
    <Fact>
    Public Sub Nach_Umstellung_auf_Englisch_kommen_Fenster_und_Resource1_englisch()
        Dim alt = Threading.Thread.CurrentThread.CurrentUICulture
        Try
            WelbeDor.My.MyProject.Application.ChangeUICulture("en")
            WelbeDor.My.MyProject.Forms.start = Nothing
            Dim f = WelbeDor.My.MyProject.Forms.start
            Assert.Equal("Close", f.Button2.Text)
            Assert.Equal("Please restart WelbeDor.", WelbeDor.My.Resources.Resource1.WelbeDorbitteneustarten)
            Assert.Equal(" attempts left", LORMETROCom.My.Resources.Resource1.Versucheübrig)
        Finally
            WelbeDor.My.MyProject.Forms.start = Nothing
            Threading.Thread.CurrentThread.CurrentUICulture = alt
        End Try
    End Sub
End Class
