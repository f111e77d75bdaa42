''' <summary>
''' Asks the user for a password, sends it to a USB device through LORMETRO_DLL.DataUSB, and records
''' the result in My.Settings.PW_richtig_eingegeben, which PW_richtig reads and PW_rücksetzen sets
''' back to 0. Loading the form resets that flag and the failure counter to 0. A reply byte of
''' &amp;HFF at index 3 sets the flag to 2, and the tenth failed attempt closes the form with a
''' message. The form's size and position are kept in settings between openings, and SpracheWählen
''' switches the culture to German for 0 and English otherwise.
''' </summary>
Public Class PW
    Private LORMETRO_DLL As New LORMETRO_DLL
    ''' <summary>
    ''' Counts failed attempts since the form last loaded; the form closes after the tenth, so a
    ''' Byte is enough.
    ''' </summary>
    Private PW_Falsch As Byte
    '
    Private Sub PW_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.Resource1.PW_Text
        Button2.Text = My.Resources.Resource1.PW_Button2_Text
        Label1.Text = My.Resources.Resource1.PW_Label1_Text
        Label2.Text = My.Resources.Resource1.PW_Label2_Text
        '
        If My.Settings.PW_position.IsEmpty = False Then
            Me.Size = My.Settings.PW_size                 'Find location and size for the form
            Me.Location = My.Settings.PW_position
        End If
        ' Clears the label text that was just loaded from resources, so no attempt message shows
        ' yet.
        Label2.Text = ""
        PW_Falsch = 0
        My.Settings.PW_richtig_eingegeben = 0
    End Sub
    '
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim TXBuffer(256), RXBuffer(256) As Byte
        Dim i As Int32
        Dim PW_Eingabe As String
        Dim PW_Array() As Byte
        ' Bytes 0 to 2 are a fixed header; bytes 3 to 10 carry the password.
        TXBuffer(0) = 33
        TXBuffer(1) = 11
        TXBuffer(2) = 66
        '
        For i = 0 To 7
            TXBuffer(i + 3) = 0
        Next
        '
        PW_Eingabe = MaskedTextBox1.Text
        PW_Array = System.Text.Encoding.Default.GetBytes(PW_Eingabe)
        ' Only the first 8 bytes are sent, and Encoding.Default can give more bytes than there are
        ' characters.
        If PW_Array.Length >= 8 Then
            For i = 0 To 7
                TXBuffer(i + 3) = PW_Array(i)
            Next
        Else
            Dim j As Int32
            For j = 0 To PW_Array.Length - 1
                TXBuffer(j + 3) = PW_Array(j)
            Next
        End If
        '
        If My.Settings.USB_Busy = 0 Then
            LORMETRO_DLL.DataUSB(TXBuffer, RXBuffer)
        End If
        ' Clears the password from the send buffer and the text box once the exchange is done.
        For i = 0 To 7
            TXBuffer(i + 3) = 0
        Next
        PW_Eingabe = ""
        MaskedTextBox1.Text = ""
        If RXBuffer(3) = &HFF Then
            Me.Close()
            My.Settings.PW_richtig_eingegeben = 2

        Else
            PW_Falsch += 1
            ' Chr(n + &H30) gives one digit; after the 3rd failure the label shows 3 and 7
            ' remaining attempts.
            If PW_Falsch > 9 Then
                Me.Close()
                MsgBox(My.Resources.Resource1.ZugriffaufdenSLSwurdebeendet, MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical)
            ElseIf PW_Falsch = 9 Then
                Label2.Text = Chr(PW_Falsch + &H30) & My.Resources.Resource1.FehlversuchletzterVersuch
            Else
                Label2.Text = Chr(PW_Falsch + &H30) & My.Resources.Resource1.Fehlversuchnoch & Chr((10 - PW_Falsch) + &H30) & My.Resources.Resource1.Versucheübrig
            End If
        End If
    End Sub
    '
    '
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub PW_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        ' Saving only in Normal state keeps minimized or maximized bounds out of settings.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.PW_size = Me.Size
            My.Settings.PW_position = Me.Location
            My.Settings.Save()
        End If
        MaskedTextBox1.Text = ""
    End Sub
    '
    Public Sub SpracheWählen(ByRef Sprache_LORMETRO As Byte)
        My.Settings.Sprache = Sprache_LORMETRO
        If My.Settings.Sprache = 0 Then
            My.Application.ChangeUICulture("de")
            My.Application.ChangeCulture("de-DE")
            Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("de-DE")
        Else
            My.Application.ChangeUICulture("en")
            My.Application.ChangeCulture("en-US")
            Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")

        End If
    End Sub
    '
    Public Function PW_richtig() As Byte
        Return My.Settings.PW_richtig_eingegeben

    End Function
    Public Sub PW_rücksetzen()
        My.Settings.PW_richtig_eingegeben = 0
    End Sub
End Class
