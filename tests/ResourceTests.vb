Imports System.ComponentModel
Imports System.Reflection

Public Class ResourceTests
    ' Fehlt eine .resx oder wird sie unter einem anderen Namen eingebettet, liefern die Eigenschaften
    ' Nothing bzw. die Formulare lassen sich nicht bauen.
    <Fact>
    Public Sub Resource1_beider_Teile_und_Formlayouts_liefern_Texte()
        For Each t In {GetType(LORMETROCom.My.Resources.Resource1), GetType(WelbeDor.My.Resources.Resource1)}
            For Each p In t.GetProperties(BindingFlags.Public Or BindingFlags.Static)
                If p.PropertyType Is GetType(String) Then
                    Assert.False(String.IsNullOrEmpty(CStr(p.GetValue(Nothing))), t.Assembly.GetName().Name & ": " & p.Name)
                End If
            Next
        Next
        For Each f In {GetType(WelbeDor.Expert), GetType(WelbeDor.gaskurven), GetType(WelbeDor.vect)}
            Assert.False(String.IsNullOrEmpty(New ComponentResourceManager(f).GetString("$this.Text")), f.Name)
        Next
    End Sub
End Class
