' Changes a device password. The OK handler checks that both new-password entries match, then
' packs a fixed three-byte header, the old password and the new password into one buffer. It sends
' the buffer through LORMETRO_DLL.DataUSB and reads the reply byte at index 3. The outcome is kept
' in My.Settings.PW_richtig_eingegeben, which PW_Neu_richtig reports. Load and close restore and
' save the window bounds, and SpracheWählen switches the culture.
Imports System.IO.Ports
Imports System.Threading

Public Class PW_neu
    Dim LORMETRO_DLL As New LORMETRO_DLL

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim aString As String
        ' Only indices 0 to 18 of the 257-byte packet are filled: header in 0 to 2, old password
        ' in 3 to 10, new password in 11 to 18; the rest stays zero.
        Dim aBytearray(), RXBuffer(), code_und_zuvor_alt_neu(256) As Byte
        ReDim RXBuffer(256)
        ' Reset to 0 first, so a failed or abandoned attempt reports 0 through PW_Neu_richtig.
        My.Settings.PW_richtig_eingegeben = 0
        If MaskedTextBox2.Text = MaskedTextBox3.Text Then 'neue PW eingaben müssen gleich sein
            'asc_lormetro
            code_und_zuvor_alt_neu(0) = &H21
            code_und_zuvor_alt_neu(1) = &H13
            code_und_zuvor_alt_neu(2) = &H42
            'zuvor_alt
            aString = MaskedTextBox1.Text          'holt Zuvor_alt asc t text aus der Textbox und spreichert ihn in den Buffer
            aBytearray = System.Text.Encoding.Default.GetBytes(aString) 'Kovertiert den String in die entsprechenden ASCII werte
            ' Clear the old-password field first so shorter input is zero-padded, e.g. "abc" fills
            ' bytes 3 to 5 with 97, 98, 99 and leaves 6 to 10 at zero.
            For i As Integer = 0 To 7
                code_und_zuvor_alt_neu(i + 3) = 0
            Next
            Dim x As Integer
            ' Longer input keeps only its first 8 bytes; the limit counts encoded bytes, not
            ' characters.
            If (aBytearray.Length) >= 8 Then
                For x = 0 To 7
                    code_und_zuvor_alt_neu(x + 3) = aBytearray(x)
                Next
            Else
                For x = 0 To aBytearray.Length - 1
                    code_und_zuvor_alt_neu(x + 3) = aBytearray(x)
                Next
            End If
            'neue Password
            aString = MaskedTextBox2.Text          'holt neue Passwort asc t text aus der Textbox und spreichert ihn in den Buffer
            aBytearray = System.Text.Encoding.Default.GetBytes(aString) 'Kovertiert den String in die entsprechenden ASCII werte
            ' Same padding and truncation for the new password, placed in bytes 11 to 18.
            For i As Integer = 0 To 7
                code_und_zuvor_alt_neu(i + 11) = 0
            Next
            If (aBytearray.Length) >= 8 Then
                For x = 0 To 7
                    code_und_zuvor_alt_neu(x + 11) = aBytearray(x)
                Next
            Else
                For x = 0 To aBytearray.Length - 1
                    code_und_zuvor_alt_neu(x + 11) = aBytearray(x)
                Next
            End If
            ' When USB_Busy is not 0 nothing is sent, RXBuffer stays all zero, and the check below
            ' reports a wrong old password.
            If My.Settings.USB_Busy = 0 Then
                LORMETRO_DLL.DataUSB(code_und_zuvor_alt_neu, RXBuffer) 'Code und Password sendne (neu)
            End If


            ' Wipe both passwords from the packet buffer once the exchange is over.
            For i As Integer = 0 To 7
                code_und_zuvor_alt_neu(i + 3) = 0
                code_und_zuvor_alt_neu(i + 11) = 0
            Next


            aString = ""
            ' &HFF at reply index 3 means the device accepted the change; any other value is
            ' treated as a wrong old password.
            If RXBuffer(3) = &HFF Then
                ' An empty new password lifts protection and stores result 1; any other new
                ' password stores result 2.
                If MaskedTextBox2.Text = "" Then
                    MsgBox(My.Resources.Resource1.Passwortschutzwurdeaufgehoben, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal Or MsgBoxStyle.MsgBoxSetForeground)
                    My.Settings.PW_richtig_eingegeben = 1
                Else
                    MsgBox(My.Resources.Resource1.Passworterfolgreichgeändert, MsgBoxStyle.Information Or MsgBoxStyle.SystemModal Or MsgBoxStyle.MsgBoxSetForeground)
                    My.Settings.PW_richtig_eingegeben = 2
                End If
                MaskedTextBox1.Text = ""
                MaskedTextBox2.Text = ""
                MaskedTextBox3.Text = ""
                Me.Close()
            Else
                MsgBox(My.Resources.Resource1.PasswortwurdenichtgeändertAltesPasswortfalsch, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal Or MsgBoxStyle.MsgBoxSetForeground)
                MaskedTextBox1.Text = ""
            End If
        Else
            MsgBox(My.Resources.Resource1.PasswortwurdenichtgeändertPasswortwiederholungfalsch, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal Or MsgBoxStyle.MsgBoxSetForeground)
            MaskedTextBox2.Text = ""
            MaskedTextBox3.Text = ""
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub PW_neu_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.Resource1.PW_Neu_Text
        Button1.Text = My.Resources.Resource1.PW_Neu_Button1_Text
        Button2.Text = My.Resources.Resource1.PW_Neu_Button2_Text
        Label1.Text = My.Resources.Resource1.PW_Neu_Label1_Text
        Label2.Text = My.Resources.Resource1.PW_Neu_Label2_Text
        Label3.Text = My.Resources.Resource1.PW_Neu_Label3_Text

        ' Point.IsEmpty is true for (0,0), so a window saved at the screen origin also keeps its
        ' designer size and location.
        If My.Settings.PW_neu_Position.IsEmpty = False Then
            Me.Size = My.Settings.PW_neu_Size  'Fenster grösse
            Me.Location = My.Settings.PW_neu_Position  'Fenster Position
        End If
    End Sub


    Private Sub PW_neu_Close(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.FormClosed
        ' Only normal-state bounds are saved, so minimized or maximized geometry is never written
        ' to the settings.
        If Me.WindowState = FormWindowState.Normal Then
            'Save the form size and location
            My.Settings.PW_neu_Size = Me.Size
            My.Settings.PW_neu_Position = Me.Location
            My.Settings.Save()
        End If
    End Sub
    Function PW_Neu_richtig() As Byte
        Return My.Settings.PW_richtig_eingegeben
    End Function

    Public Sub SpracheWählen(ByRef Sprache_LORMETRO As Byte)
        My.Settings.Sprache = Sprache_LORMETRO
        ' 0 selects German; every other value selects English.
        If My.Settings.Sprache = 0 Then '0 Deutsch
            My.Application.ChangeUICulture("de")
            My.Application.ChangeCulture("de-DE")
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("de-DE")
        Else
            My.Application.ChangeUICulture("en")
            My.Application.ChangeCulture("en-US")
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
        End If
    End Sub
End Class
