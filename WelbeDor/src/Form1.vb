' Picks the German or English culture from the saved language setting, passes that setting to the
' LORMETRO components, and reads two numbers from this assembly's version string. It then opens
' the start form and closes itself. Worked example for version "1.0.5200.900": WMon_Tag = 5200 -
' 5113 = 87, and WMon_Min = 900 / 30 = 30.
Imports System.Globalization
Imports System.Threading

Public Class Form1

    Dim WMon_Build As String

    Public WMon_Min, WMon_Tag As Integer

    Private Sub form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sprache 0 selects German. Any other value selects English.
        If My.Settings.Sprache = 0 Then
            My.Application.ChangeUICulture("de")
            My.Application.ChangeCulture("de-DE")
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("de-DE")
        Else
            My.Application.ChangeUICulture("en")
            My.Application.ChangeCulture("en-US")
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")
        End If
        Dim i As Integer
        LORMETRO.LORMETRO_DLL.SpracheWählen(My.Settings.Sprache)
        LORMETRO.Boot_LORMETRO.SpracheWählen(My.Settings.Sprache)
        WMon_Build = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
        ' Parsing starts at index 4, so it assumes the major and minor parts are one digit each,
        ' as in "1.0.". Longer parts would shift every digit read below.
        i = 4
        Do While WMon_Build(i) <> "."
            WMon_Tag = WMon_Tag * 10
            WMon_Tag = Asc(WMon_Build(i)) - 48 + WMon_Tag
            i = i + 1
        Loop
        WMon_Tag = WMon_Tag - 5113
        i = i + 1
        Do While i < WMon_Build.Length
            WMon_Min = WMon_Min * 10
            WMon_Min = Asc(WMon_Build(i)) - 48 + WMon_Min
            i = i + 1
        Loop
        ' CInt rounds to the nearest integer, with halves going to the even number, so 915 / 30 =
        ' 30.5 gives 30.
        WMon_Min = CInt(WMon_Min / 30)
        ' start must be shown before this form closes.
        start.Show()
        Me.Close()
    End Sub

End Class
