''' <summary>
''' Optionen des Reglers: zeigt die freigeschalteten Optionen (Status-Byte 16, S_K_Option) und codiert
''' oder decodiert eine .slc-Datei (256 Byte) über den Regler (COM_Codieren / COM_Decodieren).
''' </summary>
Public Class codieren
    Private LORMETRO_DLL As New LORMETRO_DLL
    ''' <summary>
    ''' Adresse des Optionsbytes im Parameterspeicher P; der Regler meldet es im Status-Byte 16.
    ''' </summary>
    Private Const Optionen_Adresse As Integer = 200

    Private Sub codieren_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.Resource1.codieren_Text
        Label1.Text = My.Resources.Resource1.codieren_Label1_Text
        Label2.Text = My.Resources.Resource1.codieren_Label2_Text
        Button1.Text = My.Resources.Resource1.codieren_Button1_Text
        Button2.Text = My.Resources.Resource1.codieren_Button2_Text
        CheckBox1.Text = My.Resources.Resource1.codieren_CheckBox1_Text
        CheckBox2.Text = My.Resources.Resource1.codieren_CheckBox2_Text
        CheckBox3.Text = My.Resources.Resource1.codieren_CheckBox3_Text
        CheckBox4.Text = My.Resources.Resource1.codieren_CheckBox4_Text
        CheckBox5.Text = My.Resources.Resource1.codieren_CheckBox5_Text
        CheckBox6.Text = My.Resources.Resource1.codieren_CheckBox6_Text
        CheckBox7.Text = My.Resources.Resource1.codieren_CheckBox7_Text
        CheckBox8.Text = My.Resources.Resource1.codieren_CheckBox8_Text
        CheckBox9.Text = My.Resources.Resource1.codieren_CheckBox9_Text
        Optionen_anzeigen()
    End Sub

    ''' <summary>
    ''' CheckBox1..9 stehen für die Bits 1, 2, 4 … 256 der Optionen; das Statusbyte hat nur acht.
    ''' </summary>
    Public Sub Optionen_anzeigen()
        Dim TXBuffer(256), RXBuffer(256) As Byte
        Dim Kästchen() As CheckBox = {CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7, CheckBox8, CheckBox9}
        TXBuffer(1) = 3
        LORMETRO_DLL.Com_S(TXBuffer, RXBuffer)
        For i = 0 To 8
            Kästchen(i).Checked = (RXBuffer(16) And (1 << i)) <> 0
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SLC_wählen(True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SLC_wählen(False)
    End Sub

    Private Sub SLC_wählen(ByVal Codieren As Boolean)
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            SLC_wandeln(OpenFileDialog1.FileName, Codieren)
        End If
    End Sub

    ''' <summary>
    ''' Der Regler codiert (oder decodiert) die 256 Byte; das Ergebnis ersetzt die Datei.
    ''' </summary>
    Public Sub SLC_wandeln(ByVal Datei As String, ByVal Codieren As Boolean)
        Dim SLC() As Byte = IO.File.ReadAllBytes(Datei)
        If SLC.Length <> 256 Then
            MsgBox(My.Resources.Resource1.SLCFilefehlerhaft, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground)
            Exit Sub
        End If
        If Codieren Then
            LORMETRO_DLL.COM_Codieren(SLC)
        Else
            LORMETRO_DLL.COM_Decodieren(SLC)
        End If
        IO.File.WriteAllBytes(Datei, SLC)
    End Sub

    ''' <summary>
    ''' SN 281 darf die Optionen 1..8 (15) haben, SN 26 nur 1, jeweils beim Projekt 3: die übrigen
    ''' werden im Parameterspeicher gelöscht und mit COM_Z zurückgeschrieben.
    ''' </summary>
    Public Sub Optionen_richtig_stellen(ByVal SN As UShort, ByVal Projekt As Byte)
        Dim Erlaubt As Byte = 255
        If Projekt = 3 And SN = 281 Then Erlaubt = 15
        If Projekt = 3 And SN = 26 Then Erlaubt = 1
        Dim P(255), Name(7), Servo(7) As Byte
        LORMETRO_DLL.COM_9C(P)
        P(Optionen_Adresse) = P(Optionen_Adresse) And Erlaubt
        Array.Copy(P, 208, Name, 0, 8)
        Array.Copy(P, 216, Servo, 0, 8)
        LORMETRO_DLL.COM_Z(P, Name, Servo)
    End Sub
End Class
