Public Class LayoutTests
    ' Jedes lokalisierte Fenster holt Lage, Größe und Text aus seiner .resx: fehlt sie oder ist ein
    ' Eintrag nicht lesbar, wirft schon der Bau. Danach liegt jedes Element ganz im Fenster und keins
    ' über einem anderen.
    <Fact>
    Public Sub Lokalisierte_Fenster_lassen_sich_bauen_und_nichts_ueberlappt()
        Dim fenster As Form() = {New WelbeDor.Form1, New WelbeDor.start, New WelbeDor.LORMETRO,
            New WelbeDor.LORMETRO2, New WelbeDor.Status_Fenster, New WelbeDor.TraceSpeicher,
            New WelbeDor.Trace_LORMETRO, New WelbeDor.LiveTrace, New LORMETROCom.PW, New LORMETROCom.PW_neu}
        For Each f In fenster
            Assert.NotEqual("", f.Text)
            For Each c As System.Windows.Forms.Control In f.Controls
                Assert.True(f.ClientRectangle.Contains(c.Bounds), f.Name & "." & c.Name & " ragt hinaus")
                For Each d As System.Windows.Forms.Control In f.Controls
                    If c IsNot d Then Assert.False(c.Bounds.IntersectsWith(d.Bounds), f.Name & ": " & c.Name & " über " & d.Name)
                Next
            Next
            f.Dispose()
        Next
    End Sub
End Class
