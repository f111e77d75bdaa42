' Shows a live text trace of measurements, fed either by Timer1, which polls a record through
' LORMETRO.LORMETRO_DLL.COM_liveTrace, or, while serial capture is on, by each SerialPort1
' DataReceived event, which appends a line read from the port to that same record. CheckBox2
' starts timer polling and CheckBox1 opens the port, and checking either one unchecks the other.
' Both paths build the record in the shared StringBuffer field, append it to RichTextBox1 and end
' the row with ";" and a new line. Loading the form sets mux.TraceSpeicher_MUX to 1 and closing it
' sets it back to 0. Button2 writes the trace to a file, turning periods into commas.
Option Explicit On
Public Class LiveTrace
    Public LiveTrace_Start As Byte
    ''' <summary>
    ''' Holds the text of the current record, written by ReceiveText_LORMETRO and then reused by
    ''' ReceiveText_COM.
    ''' </summary>
    Public StringBuffer As String
    ''' <summary>
    ''' Scratch buffer for per-character rewriting, with indexes 0 to 1000; a LORMETRO record fills
    ''' 101 of them.
    ''' </summary>
    Public StringBuffer_bytes(1000) As Byte

    Private Sub LiveTrace_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        mux.MUX_freigabe = 0 'neuen Timer Start aus LiveTrace frei geben
        mux.TraceSpeicher_MUX = 1
        mux.Timer1_prog()

        Dim neueListe As New List(Of String) 'for VS2005 compatibility...

        ' If no ports exist, the list is empty and SelectedValue stays Nothing, so opening the
        ' port in CheckBox1_CheckedChanged fails and the box unchecks itself.
        neueListe.AddRange(IO.Ports.SerialPort.GetPortNames)
        ComboBox1.DataSource = neueListe
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SaveFileDialog_LiveTrace.FileName = "LiveTrace.sll"
        SaveFileDialog_LiveTrace.DefaultExt = "sll"
        SaveFileDialog_LiveTrace.Filter = "sll files (*.sll)|*.sll"
        SaveFileDialog_LiveTrace.FilterIndex = 2
        SaveFileDialog_LiveTrace.RestoreDirectory = True
        SaveFileDialog_LiveTrace.InitialDirectory = My.Settings.LiveTrace_Verzeichnis

        If SaveFileDialog_LiveTrace.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim char1(0) As Char
            Dim Byte1(0) As Byte
            My.Settings.LiveTrace_Verzeichnis = System.IO.Path.GetDirectoryName(SaveFileDialog_LiveTrace.FileName) 'Verzeichnis f. nächstes Speichern
            Dim myStream As IO.Stream
            myStream = SaveFileDialog_LiveTrace.OpenFile()
            If (myStream IsNot Nothing) Then
                Using myStream
                    ' Code to write the stream goes here.
                    If myStream.CanWrite Then

                        ' Each character is written as a single byte, so the file holds exactly
                        ' TextLength bytes.
                        Dim sr As IO.StringReader = New IO.StringReader(RichTextBox1.Text)

                        For i As Integer = 0 To RichTextBox1.TextLength - 1

                            sr.Read(char1, 0, 1)
                            Byte1(0) = Convert.ToByte(char1(0))
                            ' Every period in the text becomes a comma, so a value shown as
                            ' 1.23450E+02 is saved as 1,23450E+02.
                            If Byte1(0) = 46 Then Byte1(0) = 44 'ersetzen Punkt durch Khomma für europäisches Excel

                            myStream.Write(Byte1, 0, 1)
                        Next

                    End If
                End Using

            End If
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()

    End Sub

    Private Sub LiveTrace_Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosed

        ' Reverses the mux settings made in LiveTrace_Load.
        mux.TraceSpeicher_MUX = 0
        mux.MUX_freigeben()

        ' Ensure that the form is not minimized or Maximized before getting this
        ' information about the state and coordiates.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.LiveTrace_size = Me.Size
            My.Settings.LiveTrace_position = Me.Location
            My.Settings.Save()
        End If
        Timer1.Stop()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        If CheckBox1.Checked = True Then
            ComboBox1.Enabled = False
            NumericUpDown2.Enabled = False
            ' Setting CheckBox2 to False runs its handler, which stops Timer1 before the port is
            ' opened.
            CheckBox2.Checked = False
            Try
                If SerialPort1.IsOpen Then
                    Try
                        ' Any exception from ReadLine or Close, including a read timeout, is
                        ' swallowed here.
                        SerialPort1.ReadLine()
                        SerialPort1.Close()
                    Catch ex As Exception
                    End Try
                End If
                SerialPort1.PortName = ComboBox1.SelectedValue
                SerialPort1.BaudRate = Convert.ToInt32(NumericUpDown2.Value)
                ' The read timeout is twice the poll interval, so a value of 500 gives Timer1 500
                ' ms and ReadLine 1000 ms.
                SerialPort1.ReadTimeout = Convert.ToInt32(2 * NumericUpDown1.Value)
                SerialPort1.Open()
                Timer1.Stop()
            Catch ex As Exception
                ' Unchecking re-enters this handler and takes the Else branch, which re-enables
                ' the port controls and closes the port if it is open.
                CheckBox1.Checked = False
                If CheckBox2.Checked = True Then
                    Timer1.Start()
                End If
                If SerialPort1.IsOpen Then
                    Try
                        SerialPort1.ReadLine()
                        SerialPort1.Close()
                    Catch exr As Exception
                    End Try
                End If
            End Try

        Else
            ComboBox1.Enabled = True
            NumericUpDown2.Enabled = True
            If SerialPort1.IsOpen Then
                Try
                    SerialPort1.ReadLine()
                    SerialPort1.Close()
                Catch ex As Exception
                End Try
            End If

        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            CheckBox1.Checked = False
            Timer1.Start()
        Else
            Timer1.Stop()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ReceiveText_LORMETRO()

        'Text in das Fenster eintragen
        RichTextBox1.Text &= ";" & vbNewLine
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.ScrollToCaret()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' Keeps the poll interval and, while the port is open, the read timeout (twice the
        ' interval) in step.
        Timer1.Interval = Convert.ToInt32(NumericUpDown1.Value)
        If CheckBox1.Checked = True Then
            SerialPort1.ReadTimeout = Convert.ToInt32(2 * NumericUpDown1.Value)
        End If
    End Sub
    Private Sub ReceiveText_LORMETRO()
        Dim Buffer(256) As Byte
        Dim NumValues, I As Integer
        Dim I1Meas, I2Meas, URoh, Uskr, T1, T2 As Single
        ' Resets LORMETRO.T1_Tick before each read.
        LORMETRO.T1_Tick = 0

        'READ SUCCESSFULL
        LORMETRO.LORMETRO_DLL.COM_liveTrace(Buffer)
        'Read Data
        URoh = (Buffer(3) + Buffer(4) * 256) * LORMETRO.MStatus(LORMETRO.Zone).VScaleDisplay
        ' Sign and magnitude: bit 7 of the high byte is the sign, and the other 15 bits form the
        ' magnitude. For example, 81h and 10h give 272, which is scaled and then negated.
        Uskr = (256 * (Buffer(6) And 127) + Buffer(5)) * LORMETRO.MStatus(LORMETRO.Zone).fMaxRPM / 10922
        If (Buffer(6) And 128) = 128 Then Uskr = -Uskr
        ' Same sign and magnitude layout in bytes 7 and 8, scaled by fAMPS/4096; bytes 9 and 10
        ' are read the same way below.
        I1Meas = (256 * (Buffer(8) And 127) + Buffer(7)) * LORMETRO.MStatus(LORMETRO.Zone).fAMPS / 4096
        If (Buffer(8) And 128) = 128 Then I1Meas = -I1Meas
        I2Meas = (256 * (Buffer(10) And 127) + Buffer(9)) * LORMETRO.MStatus(LORMETRO.Zone).fAMPS / 4096
        If (Buffer(10) And 128) = 128 Then I2Meas = -I2Meas
        ' The denominator stays at 343 or more for any byte value. A byte of 0 gives about -15.5,
        ' so the value is replaced by 0, and a byte of 255 gives about 125.5.
        T1 = -178.4 + 249 * Math.Sqrt(854 / (598 - Buffer(11)) - 1)
        If T1 < -15 Then
            T1 = 0 ' Invalide
        End If
        T2 = -178.4 + 249 * Math.Sqrt(854 / (598 - Buffer(12)) - 1) ' Buffer(12))
        If T2 < -15 Then
            T2 = 0 ' Invalide
        End If

        'Write Data
        StringBuffer = String.Format("{0,16:0.00000E+00}", URoh) & "," & String.Format("{0,16:0.00000E+00}", Uskr) & "," & String.Format("{0,16:0.00000E+00}", I1Meas) & "," & String.Format("{0,16:0.00000E+00}", I2Meas) & "," & String.Format("{0,16:0.00000E+00}", T1) & "," & String.Format("{0,16:0.00000E+00}", T2)
        NumValues = StringBuffer.Length - 1
        For i = 0 To NumValues
            StringBuffer_bytes(I) = AscW(StringBuffer.Chars(I))
        Next
        For i = 0 To NumValues
            ' A comma followed by anything other than a space is a decimal separator from the
            ' current culture, and it is turned into a period; separator commas stay.
            If StringBuffer_bytes(i) = 44 And Not StringBuffer_bytes(i + 1) = 32 Then
                StringBuffer_bytes(i) = 46 'Kommas vor Zahl durch Punkte ersetzen
            End If
        Next
        StringBuffer = ""
        For i = 0 To NumValues
            StringBuffer &= System.Convert.ToChar(StringBuffer_bytes(i))
        Next

        RichTextBox1.Text &= StringBuffer


    End Sub
    Private Sub ReceiveText_COM()
        'Get Serial data from the port, and write it to RichTestBox
        ' if there is more unread data in the queue at this time, 
        'it will get delt with by a new ReceiveText event
        ' The port may have been closed since the event that queued this call.
        If SerialPort1.IsOpen AndAlso SerialPort1.BytesToRead > 0 Then
            'Text einlesen
            Dim NumValues, I, I2 As Integer
            ' The LORMETRO record is appended first, so the serial line below finishes the same
            ' row.
            Call ReceiveText_LORMETRO()
            If CheckBox1.Checked = True Then
                Try
                    ' ReadLine blocks for up to ReadTimeout; on failure, capture is switched off
                    ' and only the ", " prefix is left out.
                    StringBuffer = SerialPort1.ReadLine()
                Catch ex As Exception
                    StringBuffer = ""
                    CheckBox1.Checked = False
                    If SerialPort1.IsOpen Then
                        Try
                            SerialPort1.ReadLine()
                            SerialPort1.Close()
                        Catch exr As Exception
                        End Try
                    End If
                End Try
            End If
            NumValues = StringBuffer.Length - 1
            For i = 0 To NumValues
                StringBuffer_bytes(i) = AscW(StringBuffer.Chars(i))
            Next
            ' Every non-empty line gets the ", " prefix.
            If NumValues >= 0 Then
                StringBuffer = ", "
            End If
            For i2 = 0 To NumValues
                ' Removes CR and LF bytes, such as a CR left over from a CR LF ending, so the
                ' serial text stays on the record's row.
                If Not StringBuffer_bytes(i2) = 10 And Not StringBuffer_bytes(i2) = 13 Then
                    StringBuffer &= System.Convert.ToChar(StringBuffer_bytes(i2))
                End If
            Next

            'Text in das Fenster eintragen
            RichTextBox1.Text &= StringBuffer & ";" & vbNewLine
            RichTextBox1.SelectionStart = RichTextBox1.Text.Length
            RichTextBox1.ScrollToCaret()
        End If
    End Sub
    Private Delegate Sub Dlg1()
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        ' Serial events are ignored unless capture is on.
        If CheckBox1.Checked = True Then
            Try
                ' DataReceived is raised on a pool thread, so BeginInvoke moves the work onto the
                ' form's thread before any control is touched, without waiting for it: a Close of
                ' the port on the form's thread would otherwise wait for this handler forever.
                BeginInvoke(New Dlg1(AddressOf ReceiveText_COM))
            Catch ex As Exception
                CheckBox1.Checked = False
                If SerialPort1.IsOpen Then
                    Try
                        SerialPort1.ReadLine()
                        SerialPort1.Close()
                    Catch exr As Exception

                    End Try
                End If
            End Try
        End If
    End Sub
End Class
