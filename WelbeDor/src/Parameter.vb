''' <summary>
''' Parameterdatensatz des Reglers (Speicher P, 256 Byte): LORMETRO.COM_9C liest ihn nach RD_Data,
''' das Fenster zeigt Name (P[208..215]) und Bytes, lädt und speichert ihn als .slc-Datei und
''' schreibt ihn mit COM_Z zurück.
''' </summary>
Public Class Parameter
    Public RD_Data(255) As Byte

    Private Sub Parameter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Ein Punkt 0,0 gilt als nicht gespeichert.
        If My.Settings.parameter_position.IsEmpty = False Then
            Me.Size = My.Settings.parameter_size
            Me.Location = My.Settings.parameter_position
        End If
        Parameter_lesen()
    End Sub

    Private Sub Parameter_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.parameter_size = Me.Size
            My.Settings.parameter_position = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Public Sub Parameter_lesen()
        LORMETRO.COM_9C()
        Datensatz_zeigen(Label2, TextBox1)
    End Sub

    ''' <summary>
    ''' Zeigt RD_Data: den Namen im Label, die Bytes im Textfeld (auch für Parameter2).
    ''' </summary>
    Public Sub Datensatz_zeigen(ByVal Name As Label, ByVal Bytes As TextBox)
        Name.Text = Datensatz_Name()
        Bytes.Text = Datensatz_Text()
    End Sub

    ''' <summary>
    ''' Name des Datensatzes aus P[208..215]; COM_9C hat alles nach der ersten Null schon gelöscht.
    ''' </summary>
    Public Function Datensatz_Name() As String
        Dim Name As String = ""
        For i = 208 To 215
            If RD_Data(i) >= 32 Then Name = Name & Chr(RD_Data(i))
        Next
        Return Name
    End Function

    ''' <summary>
    ''' 16 Zeilen zu 16 Byte, hexadezimal, mit der Adresse vorn.
    ''' </summary>
    Public Function Datensatz_Text() As String
        Dim Zeilen As New System.Text.StringBuilder
        For Zeile = 0 To 15
            Zeilen.Append((Zeile * 16).ToString("X2") & ":")
            For Spalte = 0 To 15
                Zeilen.Append(" " & RD_Data(Zeile * 16 + Spalte).ToString("X2"))
            Next
            Zeilen.Append(vbCrLf)
        Next
        Return Zeilen.ToString()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Parameter_lesen()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = My.Settings.Parameter_Verzeichnis
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            My.Settings.Parameter_Verzeichnis = IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
            SLC_laden(OpenFileDialog1.FileName)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SaveFileDialog1.FileName = Datensatz_Name()
        SaveFileDialog1.InitialDirectory = My.Settings.Parameter_Verzeichnis
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            My.Settings.Parameter_Verzeichnis = IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
            IO.File.WriteAllBytes(SaveFileDialog1.FileName, RD_Data)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Parameter_schreiben()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Eine .slc-Datei ist der ganze Speicher P, 256 Byte; sie ersetzt den gezeigten Datensatz.
    ''' </summary>
    Public Sub SLC_laden(ByVal Datei As String)
        Dim SLC() As Byte = IO.File.ReadAllBytes(Datei)
        If SLC.Length <> 256 Then
            MsgBox("Keine gültige SLC-Datei (256 Byte erwartet).", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground)
            Exit Sub
        End If
        SLC.CopyTo(RD_Data, 0)
        Datensatz_zeigen(Label2, TextBox1)
    End Sub

    ''' <summary>
    ''' COM_Z schreibt P[0..207] aus RD_Data, die beiden Namen getrennt: sie kommen aus
    ''' RD_Data(208..223), damit genau der gezeigte Datensatz im Regler steht. Danach neu gelesen.
    ''' </summary>
    Public Sub Parameter_schreiben()
        Dim Name(7), Servo(7) As Byte
        Array.Copy(RD_Data, 208, Name, 0, 8)
        Array.Copy(RD_Data, 216, Servo, 0, 8)
        LORMETRO.T1_Tick = 0
        LORMETRO.LORMETRO_DLL.COM_Z(RD_Data, Name, Servo)
        Parameter_lesen()
    End Sub
End Class
