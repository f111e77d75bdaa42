Imports System.Runtime.InteropServices
''' <summary>
''' Talks to the controller through the FTDI D2XX driver. The device is opened by its description,
''' and each exchange writes a frame of start byte &amp;H21, length n, command byte and payload,
''' closed by a checksum at index n equal to the sum of bytes 0 to n-1 modulo 256. The handle and
''' the busy, error and language flags live in My.Settings, so every instance of this class, such as
''' the one Boot creates, works on the same device and sees the same busy state.
''' </summary>
Public Class LORMETRO_DLL

    ''' <summary>
    ''' Working copy of the driver handle. Each exchange reloads it from My.Settings.USB_Handle,
    ''' because OpenUSB and the reconnect in DataUSB store the current handle there, possibly from
    ''' another instance.
    ''' </summary>
    Dim FT_Handle As Integer
    ''' <summary>
    ''' Set to 1 when DataUSB reaches a retry limit, and finally left equal to that call's RX_error.
    ''' Übertragungsfehler() returns it.
    ''' </summary>
    Dim Übertragungsfehler_Control As Byte = 0
    ''' <summary>
    ''' Holds 257 bytes (indices 0 to 256), enough for the largest length byte 255 with its checksum
    ''' at index 255. It is shared by the command methods that build their frame here instead of in
    ''' a local array, so bytes from an earlier command stay beyond the new length but are not sent.
    ''' </summary>
    Dim TXBuffer(256) As Byte
    ''' <summary>
    ''' Shared reply buffer for Com_SLP_BOOT, COM_R_SW, COM_R_HW, COM_Z and COM_F. DataUSB clears
    ''' all 257 entries before each read, so it must keep this size.
    ''' </summary>
    Dim RXBuffer(256) As Byte

    'Device Handling Functions
    Private Declare Function FT_GetNumberOfDevices Lib "FTD2XX.DLL" Alias _
        "FT_ListDevices" (ByRef lngNumberOfDevices As Integer, _
        ByVal pvArg2 As String, ByVal lngFlags As Integer) As Integer

    ''' <summary>
    ''' FT_OpenEx with flag 2 opens by description; every caller passes "SinusLeistungsSteller", and
    ''' a status of 0 means the open succeeded.
    ''' </summary>
    Private Declare Function FT_OpenByDescription Lib "FTD2XX.DLL" Alias _
        "FT_OpenEx" (ByVal Description As String, _
        ByVal lngFlags As Integer, ByRef lngHandle As Integer) _
        As Integer

    Private Declare Function FT_Close Lib "FTD2XX.DLL" _
        (ByVal lngHandle As Integer) As Integer

    ''' <summary>
    ''' Returns the driver status, where 0 means OK. Callers decide whether a read failed from this
    ''' status, not from the byte count.
    ''' </summary>
    Private Declare Function FT_Read_Bytes Lib "FTD2XX.DLL" Alias "FT_Read" (ByVal lngHandle As Integer, _
    ByVal lpvBuffer() As Byte, ByVal lngBufferSize As Integer, _
    ByRef lngBytesReturned As Integer) As Integer

    Private Declare Function FT_Write_Bytes Lib "FTD2XX.DLL" Alias "FT_Write" (ByVal lngHandle As Integer, ByVal lpvBuffer() As Byte, ByVal lngBufferSize As Integer, _
    ByRef lngBytesWritten As Integer) As Integer


    'Configuration Functions
    Private Declare Function FT_SetBaudRate Lib "FTD2XX.DLL" _
    (ByVal lngHandle As Integer, ByVal lngBaudRate As Integer) _
     As Integer

    ''' <summary>
    ''' Called with 8 data bits, stop bits 0 and parity 0, which in the D2XX constants mean one stop
    ''' bit and no parity.
    ''' </summary>
    Private Declare Function FT_SetDataCharacteristics Lib "FTD2XX.DLL" _
        (ByVal lngHandle As Integer, ByVal byWordLength As Byte, _
        ByVal byStopBits As Byte, ByVal byParity As Byte) As Integer

    Private Declare Function FT_SetTimeouts Lib "FTD2XX.DLL" _
    (ByVal lngHandle As Integer, ByVal lngReadTimeout As Integer, _
    ByVal lngWriteTimeout As Integer) As Integer

    ''' <summary>
    ''' Flow control 0 means none, so the Xon and Xoff characters passed with it have no effect.
    ''' </summary>
    Private Declare Function FT_SetFlowControl Lib "FTD2XX.DLL" _
    (ByVal lngHandle As Integer, ByVal intFlowControl As Integer, _
    ByVal byXonChar As Byte, ByVal byXoffChar As Byte) As Integer

    Private Declare Function FT_ResetDevice Lib "FTD2XX.DLL" _
    (ByVal lngHandle As Integer) As Integer

    ''' <summary>
    ''' Mask 3 purges both the receive buffer (1) and the transmit buffer (2).
    ''' </summary>
    Private Declare Function FT_Purge Lib "FTD2XX.DLL" _
    (ByVal lngHandle As Integer, ByVal lngMask As Integer) As Integer

    Private Declare Function FT_SetLatencyTimer Lib "FTD2XX.DLL" _
    (ByVal lngHandle As Integer, ByVal ucTimer As Byte) As Integer

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''Open USB'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function OpenUSB() As Integer
        Dim NumDevices As Integer
        Dim Description As String

        Description = vbNullChar
        ' With flag &H80000000 (list number only) the driver writes just the count of attached
        ' D2XX devices into NumDevices. This count is the function's only result, whatever the
        ' later opens do.
        FT_GetNumberOfDevices(NumDevices, Description, &H80000000)

        Description = "SinusLeistungsSteller"
        FT_OpenByDescription(Description, 2, FT_Handle)

        ' The handle goes to My.Settings so that KonfigUSB and all guarded exchanges, in any
        ' instance, read the same value.
        My.Settings.USB_Handle = FT_Handle

        FT_Close(FT_Handle)                       ' Workaround' zum ersten Mal einschalten

        Description = "SinusLeistungsSteller"
        ' Reopens after the close above; this second handle is the one that is kept and
        ' configured.
        FT_OpenByDescription(Description, 2, FT_Handle)

        My.Settings.USB_Handle = FT_Handle
        ' Must run after the handle has been stored, since KonfigUSB takes the handle from
        ' My.Settings rather than from FT_Handle.
        KonfigUSB()

        Return NumDevices

    End Function
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub KonfigUSB()
        ' Resets the device, then sets 2 ms latency, 115200 baud 8N1, no flow control and 1 s
        ' read/write timeouts. echoUSB_SLR and TagF_löschen raise the timeouts to 15 s and set
        ' them back to exactly these 1000 ms.
        FT_Handle = My.Settings.USB_Handle
        FT_ResetDevice(FT_Handle)
        FT_SetLatencyTimer(FT_Handle, 2)
        FT_SetBaudRate(FT_Handle, 115200)
        FT_SetDataCharacteristics(FT_Handle, 8, 0, 0)
        FT_SetFlowControl(FT_Handle, 0, 0, 0)
        FT_SetTimeouts(FT_Handle, 1000, 1000)
        ' Dropping both driver buffers discards bytes left over from before the reset or reopen,
        ' so the next reply is read from its first byte.
        FT_Purge(FT_Handle, 3)
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub CloseUSB()
        ' Closes the handle stored in My.Settings; the value stays there until OpenUSB or the
        ' reconnect in DataUSB replaces it.
        FT_Close(My.Settings.USB_Handle)
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub echoUSB(ByRef chout As Byte, ByRef chin As Byte)
        Dim LR, LW As Integer
        Dim strng(1) As Byte

        ' Every exchange checks and sets this shared flag and clears it when done. A second call
        ' made while the flag is 1 only shows a message and changes nothing.
        If My.Settings.USB_Busy = 0 Then

            My.Settings.USB_Busy = 1

            FT_Handle = My.Settings.USB_Handle

            strng(0) = chout
            FT_Write_Bytes(FT_Handle, strng, 1, LW)

            ' Presets the read buffer, which keeps this value if no byte arrives. So chout 0
            ' without an answer yields &HFF in chin, which bootloader_abfrage treats as firmware
            ' running; any other chout without an answer yields 0.
            strng(0) = 0
            If chout = 0 Then
                strng(0) = &HFF
            End If

            FT_Read_Bytes(FT_Handle, strng, 1, LR)

            chin = strng(0)

            My.Settings.USB_Busy = 0

        Else
            MsgBox("USB beschäftigt echoUSB")

        End If

    End Sub
    ''' <summary>
    ''' Clears the busy flag unconditionally, without ending any exchange; afterwards every guarded
    ''' method will run again.
    ''' </summary>
    Public Sub USB_Busy_auf_Null()
        My.Settings.USB_Busy = 0
    End Sub

    ' Anzahl der noch zu lesenden Bytes laut Längenbyte, begrenzt auf die Puffergröße
    Private Shared Function LeseLaenge(ByVal Laenge As Byte, ByVal Puffer() As Byte) As Integer
        ' The marker and length byte are already read, and a frame with length byte n has n+1
        ' bytes (indices 0 to n), so n-1 remain. For example, n = 5 gives 4, and n = 0 or 1 gives
        ' 0. The result never exceeds the buffer length: 257 for Lesepuffer, 5 for
        ' Passwort_aktivieren's txbuffer.
        Return Math.Max(0, Math.Min(CInt(Laenge) - 1, Puffer.Length))
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub echoUSB_SLR(ByRef TXbuffer() As Byte, ByRef RXbuffer_short() As UShort)
        ' Sends one 2064-byte bootloader block unchanged and expects a fixed 4-byte reply. Boot
        ' calls this once for every block of the image.
        Dim LR, LW As Integer


        If My.Settings.USB_Busy = 0 Then

            My.Settings.USB_Busy = 1
            FT_Handle = My.Settings.USB_Handle
            Dim RXBuffer(256) As Byte
            Dim CRC As UInteger
            ' Both timeouts are 15 s for this one block only; they go back to KonfigUSB's 1000 ms
            ' before the busy flag is released.
            FT_SetTimeouts(FT_Handle, 15000, 15000)               'großer Timeout

            ' The count is fixed at 2064 whatever the array's length, so the caller must pass at
            ' least that many bytes, as Boot does with its Blocklänge buffer.
            FT_Write_Bytes(FT_Handle, TXbuffer, 2064, LW)
            FT_Read_Bytes(FT_Handle, RXBuffer, 4, LR)
            ' Array.Copy widens each of the 4 reply bytes to one UShort. The caller's array needs
            ' at least 4 elements; Boot's Antwort(3) has exactly 4.
            Array.Copy(RXBuffer, RXbuffer_short, 4)
            CRC = 0
            ' Sums the first RXBuffer(1) reply bytes modulo 256 and expects the result in byte 3.
            ' For example, the reply 3F 03 10 52 passes, because &H3F + &H03 + &H10 = &H52.
            For k = 0 To RXBuffer(1) - 1
                CRC = (CRC + RXBuffer(k)) And 255
            Next
            If RXBuffer(3) <> CRC Then
                ' A mismatch is only reported: the timeouts and the busy flag are still restored,
                ' and the caller carries on with the next block.
                MsgBox("CRC Fehler")
            End If

            FT_SetTimeouts(FT_Handle, 1000, 1000)                ' Timeout zurücksetzen
            My.Settings.USB_Busy = 0

        Else
            MsgBox("USB beschäftigt echoUSB_SLR")

        End If

    End Sub

    ''' General Datenübertragungsroutine
    ''' 
    Public Function DataUSB(ByRef TXbuffer() As Byte, ByRef RXbuffer() As Byte) As Byte   'byteweise

        ' Sends one frame from TXbuffer and reads the reply frame into RXbuffer, repeating the
        ' exchange until a reply has start byte &H3F, a correct checksum and a byte 2 other than
        ' &H3F, or until the user cancels. A failed read also closes and reopens the device. The
        ' return value is always 0; the outcome is visible only through RXbuffer,
        ' Übertragungsfehler() and USB_OK().
        Dim LR, LW As Integer
        Dim Timeout, Übertragungsfehler As Integer
        ' Masked with 255 after every addition, so the sum stays between 0 and 255 without
        ' overflowing the Short.
        Dim CRC As Short
        Dim RX_error, Fehler_Anzeige As Byte
        Dim Lesepuffer(256) As Byte

        Dim tx As DateTime

        Dim Versuche As Integer


        Übertragungsfehler = 0

        If My.Settings.USB_Busy = 0 Then

            My.Settings.USB_Busy = 1

            RX_error = 0

            FT_Handle = My.Settings.USB_Handle

            ' TXbuffer(1) = n is the checksum's index; the checksum is written in place into the
            ' caller's array, and n+1 bytes are sent. For example, 21 03 53 gives &H21 + &H03 +
            ' &H53 = &H77, so 21 03 53 77 is written.
            TXbuffer(TXbuffer(1)) = 0
            CRC = 0

            For k = 0 To TXbuffer(1) - 1
                CRC = (CRC + TXbuffer(k)) And 255
            Next
            TXbuffer(TXbuffer(1)) = CRC

            Übertragungsfehler = 1


            ' The counter starts at 1 so the loop runs at least once. A good reply or Cancel sets
            ' it to 0 and ends the loop; Retry restarts it at 1.
            While Übertragungsfehler >= 1

                ' Clears 257 entries of the caller's RXbuffer, so any buffer passed here must hold
                ' at least 257 bytes. The clearing also keeps leftovers from the previous round
                ' from being mistaken for the marker.
                For k = 0 To 256    ''' 0 - 255 entspricht 256, max
                    RXbuffer(k) = 0
                    Lesepuffer(k) = 0

                Next

                Fehler_Anzeige = 0
                tx = DateTime.Now

                FT_Write_Bytes(FT_Handle, TXbuffer, TXbuffer(1) + 1, LW)

                Timeout = 0
                ' Reads single bytes until the &H3F marker arrives, giving up after 10 other bytes
                ' or once 700 ms have passed since the write. The time is only checked after a
                ' read returns, so one read that blocks for its full 1 s timeout ends the wait:
                ' the counter becomes 1, the elapsed time exceeds 700 ms, and the counter is set
                ' to 10.
                While RXbuffer(0) <> &H3F And Fehler_Anzeige < 10   '3F = ?         Kontrollzeichen 3F abwarten
                    Timeout = FT_Read_Bytes(FT_Handle, RXbuffer, 1, LR)
                    If RXbuffer(0) <> &H3F Then
                        Fehler_Anzeige = Fehler_Anzeige + 1
                        If (DateTime.Now.Subtract(tx)).TotalMilliseconds > 700 Then                'busy Timeout
                            Fehler_Anzeige = 10
                        End If
                    End If
                End While

                ' The byte after the marker is the length n; storing it at index 1 gives the reply
                ' the same layout as the sent frame.
                Timeout = FT_Read_Bytes(FT_Handle, Lesepuffer, 1, LR)
                RXbuffer(1) = Lesepuffer(0)             'Bytes to Read'

                ' The remaining bytes land in Lesepuffer and are shifted by two into RXbuffer.
                ' Only this read's status is kept in Timeout, and it alone decides the reconnect
                ' below.
                Timeout = FT_Read_Bytes(FT_Handle, Lesepuffer, LeseLaenge(RXbuffer(1), Lesepuffer), LR)
                For k = 0 To RXbuffer(1) - 1
                    RXbuffer(k + 2) = Lesepuffer(k)
                Next

                ' A nonzero driver status counts as an error and sets USB_Fehler to 1. The device
                ' is then closed and reopened by description with 10 ms pauses, and each new
                ' handle is stored in My.Settings.
                If Timeout <> 0 Then
                    Übertragungsfehler = Übertragungsfehler + 1
                    My.Settings.USB_Fehler = 1
                    RX_error = 1


                    FT_Close(FT_Handle)                       ' Lesetimeout, evt. Modul abgesteckt
                    Threading.Thread.Sleep(10)
                    Dim Description As String = "SinusLeistungsSteller"
                    Timeout = FT_OpenByDescription(Description, 2, FT_Handle)

                    My.Settings.USB_Handle = FT_Handle
                    ' Loops until an open succeeds. Each pass of the inner For makes up to 11
                    ' attempts; the eleventh attempt of a pass also shows the cable and power
                    ' message and waits 1 s. DataUSB therefore does not return while the device
                    ' stays unreachable.
                    While Timeout <> 0
                        For Versuche = 0 To 10

                            FT_Close(FT_Handle)                       ' Workaround' zum ersten Mal einschalten
                            Threading.Thread.Sleep(10)
                            Description = "SinusLeistungsSteller"
                            Timeout = FT_OpenByDescription(Description, 2, FT_Handle)

                            My.Settings.USB_Handle = FT_Handle
                            Threading.Thread.Sleep(10)

                            If Versuche = 10 Then
                                Übertragungsfehler_Control = 1
                                MsgBox(My.Resources.Resource1.SeriellesKabelprüfen & vbCrLf & My.Resources.Resource1.USBKabelprüfen & vbCrLf & My.Resources.Resource1.Stromversorgungprüfen, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground)
                                Threading.Thread.Sleep(1000)
                            End If

                            If Timeout = 0 Then
                                ' Setting Versuche to 10 makes Next step past the end, so the For
                                ' stops after this successful open.
                                Versuche = 10
                            End If

                        Next
                    End While
                    ' Applies the serial settings to the new handle, which KonfigUSB reads from
                    ' My.Settings.
                    KonfigUSB()
                Else
                    RX_error = 0
                End If

                ' The same sum, taken over received bytes 0 to n-1, is compared with byte n of the
                ' reply.
                CRC = 0
                For k = 0 To RXbuffer(1) - 1
                    CRC = (CRC + RXbuffer(k)) And 255
                Next

                ' A byte 2 of &H3F is excluded here and handled below. Such a reply, like a bad
                ' checksum or a missing marker, adds one to the counter, and the loop sends the
                ' frame again.
                If CRC = RXbuffer(RXbuffer(1)) And RXbuffer(0) = &H3F And RXbuffer(2) <> &H3F Then           ' Übertragungswiederholung OK
                    Übertragungsfehler = 0

                Else
                    Übertragungsfehler = Übertragungsfehler + 1

                End If

                ' The counter starts at 1 and can rise twice in a round with a read error, so the
                ' prompt appears after at most four failing rounds. Retry restarts counting at 1.
                ' Cancel closes the device, sets USB_Fehler to 2 and ends the loop with RX_error
                ' 1.
                If Übertragungsfehler >= 5 Then
                    Übertragungsfehler_Control = 1
                    If MsgBox(My.Resources.Resource1.SeriellesKabelprüfen & vbCrLf & My.Resources.Resource1.Stromversorgungprüfen, vbCritical + vbSystemModal + vbMsgBoxSetForeground + MsgBoxStyle.RetryCancel) = MsgBoxResult.Cancel Then
                        RX_error = 1
                        CloseUSB()
                        Übertragungsfehler = 0
                        My.Settings.USB_Busy = 0
                        My.Settings.USB_Fehler = 2

                    Else
                        Übertragungsfehler = 1
                    End If
                End If

                ' A correct reply whose byte 2 is &H3F shows Downloadzulässig if the sent command
                ' byte was &H2A, and Übertragungsfehler otherwise, once in every round in which it
                ' arrives.
                If CRC = RXbuffer(RXbuffer(1)) And RXbuffer(0) = &H3F And RXbuffer(2) = &H3F Then                ' download ist zulässig, slc überschreiben
                    If (TXbuffer(2) = &H2A) Then
                        MsgBox(My.Resources.Resource1.Downloadzulässig, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground)
                    Else
                        MsgBox(My.Resources.Resource1.Übertragungsfehler, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground)
                    End If

                End If

            End While    ' Übertragungswiederholung
            ' USB_Fehler is reset to 0 only when the last round read without error. In every case
            ' the busy flag is released, and Übertragungsfehler_Control ends equal to RX_error,
            ' which reflects only the last round.
            If RX_error = 0 Then
                Übertragungsfehler_Control = 0
                My.Settings.USB_Busy = 0
                My.Settings.USB_Fehler = 0

            End If
            Übertragungsfehler_Control = RX_error
            My.Settings.USB_Busy = 0

        Else
            MsgBox("USB_busy")
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Sends the fixed frame 21 03 42 66 (&amp;H21 + &amp;H03 + &amp;H42 = &amp;H66) directly,
    ''' without DataUSB's retries. The reply is read into the same five-byte array, not checked, and
    ''' discarded.
    ''' </summary>
    Public Sub Passwort_aktivieren()
        Dim LR, LW As Integer
        Dim txbuffer(4) As Byte
        Dim CRC As Short

        If My.Settings.USB_Busy = 0 Then

            My.Settings.USB_Busy = 1

            FT_Handle = My.Settings.USB_Handle

            txbuffer(0) = &H21
            txbuffer(1) = 3
            txbuffer(2) = &H42

            txbuffer(txbuffer(1)) = 0
            CRC = 0

            For k = 0 To txbuffer(1) - 1
                CRC = (CRC + txbuffer(k)) And 255
            Next
            txbuffer(txbuffer(1)) = CRC

            FT_Write_Bytes(FT_Handle, txbuffer, txbuffer(1) + 1, LW)
            ' The second byte read is the reply's length, which then limits the rest of the read
            ' to at most the array's 5 bytes.
            FT_Read_Bytes(FT_Handle, txbuffer, 2, LR)
            FT_Read_Bytes(FT_Handle, txbuffer, LeseLaenge(txbuffer(1), txbuffer), LR)

            My.Settings.USB_Busy = 0

        Else
            MsgBox("USB beschäftigt Passwort_aktivieren")
        End If
    End Sub
    ''' <summary>
    ''' Asks directly, without retries, with the frame 21 04 EE 07 1A. Returns 0 when the line is
    ''' busy or the last read fails, 1 when the reply echoes &amp;HEE in byte 2, and 2 for any other
    ''' reply; the reply checksum is not checked.
    ''' </summary>
    Public Function Mux_da() As Byte
        Dim LR, LW As Integer
        Dim Lesestatus As Byte
        Dim CRC As Short
        Dim txbuffer(5), RXBuffer(256), Lesepuffer(256) As Byte

        If My.Settings.USB_Busy = 0 Then

            My.Settings.USB_Busy = 1

            FT_Handle = My.Settings.USB_Handle

            txbuffer(0) = &H21
            txbuffer(1) = 4
            txbuffer(2) = &HEE
            txbuffer(3) = 7
            txbuffer(txbuffer(1)) = 0
            CRC = 0

            For k = 0 To txbuffer(1) - 1
                CRC = (CRC + txbuffer(k)) And 255
            Next
            txbuffer(txbuffer(1)) = CRC

            FT_Write_Bytes(FT_Handle, txbuffer, txbuffer(1) + 1, LW)
            FT_Read_Bytes(FT_Handle, RXBuffer, 2, LR)
            ' LeseLaenge caps this read at Lesepuffer's 257 bytes, and the loop below shifts the
            ' payload behind the marker and length byte.
            Lesestatus = FT_Read_Bytes(FT_Handle, Lesepuffer, LeseLaenge(RXBuffer(1), Lesepuffer), LR)
            For k = 0 To RXBuffer(1) - 1
                RXBuffer(k + 2) = Lesepuffer(k)
            Next
            If Lesestatus <> 0 Then
                My.Settings.USB_Busy = 0
                Return 0
            Else
                If RXBuffer(2) = &HEE Then
                    My.Settings.USB_Busy = 0
                    Return 1
                Else
                    My.Settings.USB_Busy = 0
                    Return 2
                End If
            End If
        Else
            MsgBox("USB beschäftigt Muxda")
            Return 0
        End If

    End Function
    ''' <summary>
    ''' Requests status with 21 03 53 77 and checks the marker, the checksum and the echoed &amp;H53
    ''' before judging the reply length n. If n ≥ &amp;H2A it returns 1 when byte 41 is 0 and 2
    ''' otherwise; n from 4 to &amp;H29 returns 2. Everything else returns 0, including a busy line
    ''' or a failed read.
    ''' </summary>
    Public Function Regler_Status() As Byte
        Dim LR, LW As Integer
        Dim Lesestatus As Byte
        Dim CRC As Short
        Dim txbuffer(4), RXBuffer(256), Lesepuffer(256) As Byte

        If My.Settings.USB_Busy = 0 Then

            My.Settings.USB_Busy = 1

            FT_Handle = My.Settings.USB_Handle

            txbuffer(0) = &H21
            txbuffer(1) = 3
            txbuffer(2) = &H53
            txbuffer(txbuffer(1)) = 0
            CRC = 0

            For k = 0 To txbuffer(1) - 1
                CRC = (CRC + txbuffer(k)) And 255
            Next
            txbuffer(txbuffer(1)) = CRC

            FT_Write_Bytes(FT_Handle, txbuffer, txbuffer(1) + 1, LW)
            FT_Read_Bytes(FT_Handle, RXBuffer, 2, LR)
            Lesestatus = FT_Read_Bytes(FT_Handle, Lesepuffer, LeseLaenge(RXBuffer(1), Lesepuffer), LR)
            For k = 0 To RXBuffer(1) - 1
                RXBuffer(k + 2) = Lesepuffer(k)
            Next
            If Lesestatus = 0 Then
                CRC = 0
                For k = 0 To RXBuffer(1) - 1
                    CRC = (CRC + RXBuffer(k)) And 255
                Next
                If CRC = RXBuffer(RXBuffer(1)) And RXBuffer(0) = &H3F And RXBuffer(2) = &H53 Then
                    ' Only replies with n ≥ &H3E carry these flags. The low three bits of byte
                    ' &H3D give message Mode0 for 0 and Mode1 for 1, so &H09 there gives Mode1.
                    ' Bit 3 of byte 13 adds Signalkurvefalsch. The messages appear before the
                    ' return value is chosen.
                    If RXBuffer(1) >= &H3E Then                                                         ' Firmware S mit Status
                        If (RXBuffer(&H3D) And &H7) = 0 Then
                            MsgBox(My.Resources.Resource1.Mode0, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground)

                        End If
                        If (RXBuffer(&H3D) And &H7) = &H1 Then
                            MsgBox(My.Resources.Resource1.Mode1, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground)

                        End If

                        If (RXBuffer(13) And &H8) = 8 Then                                                    '' Flag Servokurve falsch  
                            MsgBox(My.Resources.Resource1.Signalkurvefalsch, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground)

                        End If

                    End If

                    If RXBuffer(1) >= &H2A Then                                                             ' FirmwareS mit Servoincon, Firmware A mit Status fertig
                        If RXBuffer(41) = 0 Then
                            My.Settings.USB_Busy = 0
                            Return 1

                        Else
                            My.Settings.USB_Busy = 0
                            Return 2
                        End If

                    End If
                    If RXBuffer(1) > 3 Then
                        My.Settings.USB_Busy = 0
                        Return 2
                    End If
                End If
            End If
            My.Settings.USB_Busy = 0
        Else
            MsgBox("USB beschäftigt ReglerStatus")
        End If
        Return 0                        ' kein Status verfügbar
    End Function
    ''' <summary>
    ''' Sends the same status request as Regler_Status but leaves the raw reply in the caller's
    ''' buffer, returning 1 only if its checksum matches; the marker and command echo are not
    ''' checked. For a length byte n the buffer must hold n+2 bytes, so 257 covers any reply.
    ''' </summary>
    Public Function Regler_Status2(ByRef RXBuffer() As Byte) As Byte
        Dim LR, LW As Integer
        Dim Lesestatus As Byte
        Dim CRC As Short
        Dim txbuffer(4), Lesepuffer(256) As Byte

        If My.Settings.USB_Busy = 0 Then

            My.Settings.USB_Busy = 1

            FT_Handle = My.Settings.USB_Handle

            txbuffer(0) = &H21
            txbuffer(1) = 3
            txbuffer(2) = &H53
            txbuffer(txbuffer(1)) = 0
            CRC = 0

            For k = 0 To txbuffer(1) - 1
                CRC = (CRC + txbuffer(k)) And 255
            Next
            txbuffer(txbuffer(1)) = CRC

            FT_Write_Bytes(FT_Handle, txbuffer, txbuffer(1) + 1, LW)
            FT_Read_Bytes(FT_Handle, RXBuffer, 2, LR)
            Lesestatus = FT_Read_Bytes(FT_Handle, Lesepuffer, LeseLaenge(RXBuffer(1), Lesepuffer), LR)
            For k = 0 To RXBuffer(1) - 1
                RXBuffer(k + 2) = Lesepuffer(k)
            Next
            If Lesestatus = 0 Then
                CRC = 0
                For k = 0 To RXBuffer(1) - 1
                    CRC = (CRC + RXBuffer(k)) And 255
                Next
                If CRC = RXBuffer(RXBuffer(1)) Then
                    My.Settings.USB_Busy = 0
                    Return 1
                End If
            End If
            My.Settings.USB_Busy = 0
        Else
            MsgBox("USB beschäftigt ReglerStatus2")
        End If

        Return 0                        ' kein Status verfügbar
    End Function

    ''' <summary>
    ''' Sends command &amp;H43 (21 03 43 67) directly and throws the reply away. The result is the
    ''' driver status of the last read, 0 when it succeeded, and also 0 when the line is busy; it
    ''' carries nothing from the reply.
    ''' </summary>
    Public Function TagC_Firmwarealt() As Byte
        Dim LR, LW As Integer
        Dim Lesestatus As Byte
        Dim CRC As Short
        Dim txbuffer(4), Lesepuffer(256) As Byte

        If My.Settings.USB_Busy = 0 Then

            My.Settings.USB_Busy = 1

            FT_Handle = My.Settings.USB_Handle

            txbuffer(0) = &H21
            txbuffer(1) = 3
            txbuffer(2) = &H43
            txbuffer(txbuffer(1)) = 0
            CRC = 0

            For k = 0 To txbuffer(1) - 1
                CRC = (CRC + txbuffer(k)) And 255
            Next
            txbuffer(txbuffer(1)) = CRC

            FT_Write_Bytes(FT_Handle, txbuffer, txbuffer(1) + 1, LW)
            FT_Read_Bytes(FT_Handle, Lesepuffer, 2, LR)
            Lesestatus = FT_Read_Bytes(FT_Handle, Lesepuffer, LeseLaenge(Lesepuffer(1), Lesepuffer), LR)
            My.Settings.USB_Busy = 0
            Return Lesestatus
        Else
            MsgBox("USB beschäftigt Tagc_Firmwarealt")
            Return 0
        End If
    End Function
    ''' <summary>
    ''' The wrapper methods here set only the marker, length and command bytes and leave the
    ''' checksum to DataUSB. When the line is busy they skip DataUSB silently, leaving the reply
    ''' buffer as it was.
    ''' </summary>
    Public Sub Com_C(ByRef RXBuffer() As Byte)

        TXBuffer(0) = &H21
        TXBuffer(1) = 3
        TXBuffer(2) = &H43
        If My.Settings.USB_Busy = 0 Then
            DataUSB(TXBuffer, RXBuffer)
        End If

    End Sub
    ''' <summary>
    ''' With length 8, the caller must already have filled bytes 4 to 7. DataUSB writes the checksum
    ''' into index 8 of this caller array, so it needs at least 9 elements, and RXBuffer needs 257.
    ''' </summary>
    Public Sub Com_J(ByRef Schreiben As Byte, ByRef txbuffer() As Byte, ByRef RXBuffer() As Byte)

        txbuffer(0) = &H21
        txbuffer(1) = 8
        txbuffer(2) = &H4A
        txbuffer(3) = Schreiben
        If My.Settings.USB_Busy = 0 Then

            DataUSB(txbuffer, RXBuffer)
        End If

    End Sub

    ''' <summary>
    ''' The caller sets the length byte and the payload from index 3 on; only the marker and command
    ''' &amp;H53 are written here.
    ''' </summary>
    Public Sub Com_S(ByRef TXBuffer() As Byte, ByRef RXBuffer() As Byte)
        TXBuffer(0) = &H21
        TXBuffer(2) = &H53
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If

    End Sub
    Public Sub Com_T(ByRef TXBuffer() As Byte, ByRef RXBuffer() As Byte)
        TXBuffer(0) = &H21
        TXBuffer(2) = &H54
        If My.Settings.USB_Busy = 0 Then
            DataUSB(TXBuffer, RXBuffer)
        End If

    End Sub
    ''' <summary>
    ''' Uses the shared TXBuffer and RXBuffer, so the reply stays in the class field. Boot calls
    ''' this with start 1 to launch the bootloader while the firmware is still running.
    ''' </summary>
    Public Sub Com_SLP_BOOT(ByRef start As Byte)
        TXBuffer(0) = &H21
        TXBuffer(1) = 4
        TXBuffer(2) = &H42
        TXBuffer(3) = start

        If My.Settings.USB_Busy = 0 Then
            DataUSB(TXBuffer, RXBuffer)
        End If
    End Sub
    Public Sub Com_VECT(ByRef RXBuffer() As Byte)
        TXBuffer(0) = &H21
        TXBuffer(1) = 3
        TXBuffer(2) = &H8
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If
    End Sub

    ''' <summary>
    ''' Writes 208 bytes of RD_Data and 8 bytes each of Parameterfile and Servofile in two frames
    ''' between aufschliessen and abschliessen. Frame &amp;H5A (length &amp;H83) carries RD_Data 0
    ''' to 127 at indices 3 to 130. Frame &amp;H58 (length &amp;H63) carries RD_Data 128 to 207 at 3
    ''' to 82, Parameterfile at 83 to 90 and Servofile at 91 to 98.
    ''' </summary>
    Public Sub COM_Z(ByRef RD_Data() As Byte, ByRef Parameterfile() As Byte, ByRef Servofile() As Byte)

        aufschliessen()
        TXBuffer(0) = &H21
        TXBuffer(1) = &H83
        TXBuffer(2) = &H5A

        For k = 0 To 127
            TXBuffer(k + 3) = RD_Data(k)

        Next
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If

        TXBuffer(0) = &H21
        TXBuffer(1) = &H63
        TXBuffer(2) = &H58

        For k = 0 To 79
            TXBuffer(k + 3) = RD_Data(k + 128)
        Next

        For k = 0 To 7
            TXBuffer(k + 3 + 80) = Parameterfile(k)
        Next

        For k = 0 To 7
            TXBuffer(k + 3 + 88) = Servofile(k)
        Next

        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If

        abschliessen()

    End Sub
    ''' <summary>
    ''' Uses the same command &amp;H52 as COM_R_HW and differs from it only in the argument byte,
    ''' &amp;H10 instead of &amp;H80.
    ''' </summary>
    Public Sub COM_R_SW()
        TXBuffer(0) = &H21
        TXBuffer(1) = 4
        TXBuffer(2) = &H52
        TXBuffer(3) = &H10              ' modulo 256
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If

    End Sub
    ''' <summary>
    ''' Boot calls this after the last firmware block has been sent.
    ''' </summary>
    Public Sub COM_R_HW()
        TXBuffer(0) = &H21
        TXBuffer(1) = 4
        TXBuffer(2) = &H52
        TXBuffer(3) = &H80              ' modulo 256
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If

    End Sub

    ''' <summary>
    ''' Uses local buffers, so the reply to this &amp;H53 frame with sub-byte 2 and the offset is
    ''' discarded once DataUSB's checks are done.
    ''' </summary>
    Public Sub COM_Servooffset(ByRef offset As Byte)
        Dim RXBuffer(256), TXBuffer(256) As Byte
        TXBuffer(0) = &H21
        TXBuffer(1) = 5
        TXBuffer(2) = &H53
        TXBuffer(3) = 2
        TXBuffer(4) = offset
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If

    End Sub
    ''' <summary>
    ''' Sends the same &amp;H53 command with argument &amp;HFF; the reply lands in the caller's
    ''' buffer, which DataUSB requires to hold 257 bytes.
    ''' </summary>
    Public Sub COM_liveTrace(ByRef RXBuffer() As Byte)
        Dim TXBuffer(256) As Byte
        TXBuffer(0) = &H21
        TXBuffer(1) = &H4
        TXBuffer(2) = &H53
        TXBuffer(3) = &HFF
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If

    End Sub
    ''' <summary>
    ''' The block number goes in byte 3 of an &amp;H47 frame, and the reply comes back in the
    ''' caller's buffer.
    ''' </summary>
    Public Sub COM_G(ByRef Block As Byte, ByRef RXBuffer() As Byte)

        TXBuffer(0) = &H21
        TXBuffer(1) = 4
        TXBuffer(2) = &H47
        TXBuffer(3) = Block
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If
    End Sub
    Public Sub COM_A(ByRef RXBuffer() As Byte)
        TXBuffer(0) = &H21
        TXBuffer(1) = 3
        TXBuffer(2) = &H41
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If
    End Sub

    ''' <summary>
    ''' Sends SLCdata's two 128-byte halves with &amp;H4F and &amp;H50, then overwrites SLCdata from
    ''' reply indices 3 to 130. The reply to &amp;H50 gives bytes 0 to 127, and a third request,
    ''' &amp;H51, gives 128 to 255. If a DataUSB call is skipped for a busy line, whatever the local
    ''' reply buffer still holds (zeros or the previous reply) is copied.
    ''' </summary>
    Public Sub COM_Codieren(ByRef SLCdata() As Byte)
        Dim RXBuffer(256), TXBuffer(256) As Byte

        aufschliessen()

        TXBuffer(0) = &H21
        TXBuffer(1) = &H83
        TXBuffer(2) = &H4F
        For k = 0 To 127
            TXBuffer(k + 3) = SLCdata(k)
        Next
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If

        TXBuffer(0) = &H21
        TXBuffer(1) = &H83
        TXBuffer(2) = &H50
        For k = 0 To 127
            TXBuffer(k + 3) = SLCdata(k + 128)
        Next
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If

        For k = 0 To 127
            SLCdata(k) = RXBuffer(k + 3)
        Next

        TXBuffer(0) = &H21
        TXBuffer(1) = 3
        TXBuffer(2) = &H51
        If My.Settings.USB_Busy = 0 Then
            DataUSB(TXBuffer, RXBuffer)
        End If
        For k = 0 To 127
            SLCdata(k + 128) = RXBuffer(k + 3)
        Next

        abschliessen()

    End Sub
    ''' <summary>
    ''' Clears the shared RXBuffer so that a skipped exchange leaves length 0, then copies reply
    ''' indices 0 to n, from marker through checksum, into TSBuffer, which needs n+1 elements. With
    ''' nothing received, only index 0 is copied.
    ''' </summary>
    Public Sub COM_F(ByRef Mode As Byte, ByRef TSBuffer() As Byte)
        TXBuffer(0) = &H21
        TXBuffer(1) = 4
        TXBuffer(2) = &H46
        TXBuffer(3) = Mode
        For k = 0 To 256
            RXBuffer(k) = 0
        Next
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If
        For k = 0 To RXBuffer(1)
            TSBuffer(k) = RXBuffer(k)
        Next
    End Sub
    ''' <summary>
    ''' Sends the &amp;HEE command with DataUSB's retries; Mux_da sends the same command with zone 7
    ''' but reads directly.
    ''' </summary>
    Public Sub switch_MUX(ByRef Zone As Byte)
        Dim RXBuffer(256), TXBuffer(256) As Byte
        TXBuffer(0) = &H21
        TXBuffer(1) = &H4
        TXBuffer(2) = &HEE
        TXBuffer(3) = Zone

        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If

    End Sub
    ''' <summary>
    ''' Runs the same three-step exchange as COM_Codieren with commands &amp;H4B, &amp;H4C and
    ''' &amp;H4D. The first two send SLCdata's halves, and the replies to &amp;H4C and &amp;H4D
    ''' replace them.
    ''' </summary>
    Public Sub COM_Decodieren(ByRef SLCdata() As Byte)
        Dim RXBuffer(256), TXBuffer(256) As Byte
        Dim k As Short

        aufschliessen()

        TXBuffer(0) = &H21
        TXBuffer(1) = &H83
        TXBuffer(2) = &H4B
        For k = 0 To 127
            TXBuffer(k + 3) = SLCdata(k)
        Next
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If

        TXBuffer(0) = &H21
        TXBuffer(1) = &H83
        TXBuffer(2) = &H4C
        For k = 0 To 127
            TXBuffer(k + 3) = SLCdata(k + 128)
        Next

        If My.Settings.USB_Busy = 0 Then
            DataUSB(TXBuffer, RXBuffer)
        End If

        For k = 0 To 127
            SLCdata(k) = RXBuffer(k + 3)
        Next

        TXBuffer(0) = &H21
        TXBuffer(1) = 3
        TXBuffer(2) = &H4D
        If My.Settings.USB_Busy = 0 Then
            DataUSB(TXBuffer, RXBuffer)
        End If
        For k = 0 To 127
            SLCdata(k + 128) = RXBuffer(k + 3)
        Next

        abschliessen()
    End Sub

    ''' <summary>
    ''' Raises both timeouts to 15 s under the busy flag, then releases the flag, since DataUSB
    ''' refuses to run while it is set, and sends &amp;H46 with FF 00 (length 5). DataUSB's first
    ''' marker read can then wait up to 15 s, because its 700 ms limit is only checked after a read
    ''' returns. If setting the timeouts fails, nothing is sent.
    ''' </summary>
    Public Sub TagF_löschen()

        If My.Settings.USB_Busy = 0 Then
            My.Settings.USB_Busy = 1
            FT_Handle = My.Settings.USB_Handle

            Dim Error1 As Integer

            Dim TXBuffer(256), RXBuffer(256) As Byte

            Error1 = FT_SetTimeouts(FT_Handle, 15000, 15000)               'Flash-löschen dauert ca. 8s
            If Error1 <> 0 Then
                My.Settings.USB_Busy = 0
                Exit Sub
            End If

            My.Settings.USB_Busy = 0        ''' Buffer kann nicht abgearbeitet werden

            TXBuffer(0) = &H21
            TXBuffer(1) = &H5
            TXBuffer(2) = &H46
            TXBuffer(3) = &HFF
            TXBuffer(4) = 0


            If My.Settings.USB_Busy = 0 Then
                DataUSB(TXBuffer, RXBuffer)
            End If

            FT_SetTimeouts(FT_Handle, 1000, 1000)                ' Timeout zurücksetzen
        Else
            MsgBox("USB beschäftigt TagF_löschen")
        End If
    End Sub
    ''' <summary>
    ''' Sends the 256 entsperrbyte values in two 128-byte frames, &amp;HDA then &amp;HD8, and
    ''' repeats the pair until byte 3 of the reply to &amp;HD8 is nonzero. Only that second reply
    ''' decides, because both replies share the local RXBuffer.
    ''' </summary>
    Public Sub aufschliessen()
        Dim RXBuffer(256), TXBuffer(256) As Byte

        ' Indices 0 to 127 go out with &HDA, and 128 to 255 with &HD8.
        Dim entsperrbyte(255) As Byte         ' <ENTSPERRBYTES_AUFSCHLIESSEN_256>
        Dim Versuche As Integer

        ' Bei belegter Leitung oder ohne Freigabe (Byte 3 = 0) höchstens 100 Versuche, je 10 ms auseinander
        RXBuffer(3) = 0
        While RXBuffer(3) = 0 And Versuche < 100
            Versuche += 1

            Dim a As Short

            TXBuffer(0) = &H21
            TXBuffer(1) = &H83
            TXBuffer(2) = &HDA
            For a = 0 To 127
                TXBuffer(a + 3) = entsperrbyte(a)
            Next
            If My.Settings.USB_Busy = 0 Then

                DataUSB(TXBuffer, RXBuffer)
            End If

            TXBuffer(0) = &H21
            TXBuffer(1) = &H83
            TXBuffer(2) = &HD8
            For a = 0 To 127
                TXBuffer(a + 3) = entsperrbyte(a + 128)
            Next

            If My.Settings.USB_Busy = 0 Then

                DataUSB(TXBuffer, RXBuffer)
            End If
            If RXBuffer(3) = 0 Then Threading.Thread.Sleep(10)

        End While
    End Sub

    ''' <summary>
    ''' Uses the same sequence, commands and stop rule as aufschliessen; only its own entsperrbyte
    ''' array differs. COM_Z, COM_Codieren, COM_Decodieren and COM_9C wrap their exchanges between
    ''' aufschliessen and abschliessen.
    ''' </summary>
    Public Sub abschliessen()
        Dim RXBuffer(256), TXBuffer(256) As Byte

        Dim entsperrbyte(255) As Byte         ' <ENTSPERRBYTES_ABSCHLIESSEN_256>
        Dim Versuche As Integer

        ' Bei belegter Leitung oder ohne Freigabe (Byte 3 = 0) höchstens 100 Versuche, je 10 ms auseinander
        RXBuffer(3) = 0
        While RXBuffer(3) = 0 And Versuche < 100
            Versuche += 1

            Dim a As Short

            TXBuffer(0) = &H21
            TXBuffer(1) = &H83
            TXBuffer(2) = &HDA
            For a = 0 To 127
                TXBuffer(a + 3) = entsperrbyte(a)
            Next
            If My.Settings.USB_Busy = 0 Then

                DataUSB(TXBuffer, RXBuffer)
            End If
            TXBuffer(0) = &H21
            TXBuffer(2) = &HD8
            TXBuffer(1) = &H83
            For a = 0 To 127
                TXBuffer(a + 3) = entsperrbyte(a + 128)
            Next

            If My.Settings.USB_Busy = 0 Then

                DataUSB(TXBuffer, RXBuffer)
            End If
            If RXBuffer(3) = 0 Then Threading.Thread.Sleep(10)

        End While
    End Sub

    ''' <summary>
    ''' Reads 256 bytes into RD_Data in reverse order, so RD_Data needs 256 elements. The reply to
    ''' &amp;H9C fills RD_Data 255 down to 128: reply index 3 goes to RD_Data(255) and index 130 to
    ''' RD_Data(128). The reply to &amp;H9E fills 127 down to 0.
    ''' </summary>
    Public Sub COM_9C(ByRef RD_Data() As Byte)
        Dim RXBuffer(256), TXBuffer(256) As Byte


        Dim k As Short

        aufschliessen()

        TXBuffer(0) = &H21
        TXBuffer(1) = &H3
        TXBuffer(2) = &H9C
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If

        For k = 0 To 127
            RD_Data(255 - k) = RXBuffer(k + 3)
        Next

        TXBuffer(0) = &H21
        TXBuffer(1) = &H3
        TXBuffer(2) = &H9E
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If
        For k = 0 To 127
            RD_Data(127 - k) = RXBuffer(k + 3)      ' 40 Servoparameter
        Next

        abschliessen()

    End Sub
    ''' <summary>
    ''' Waits 10 ms, sends the same &amp;H43 request as Com_C and discards the reply; its only
    ''' effects come from DataUSB's flags and reconnect handling.
    ''' </summary>
    Public Sub Com_zyklisch()
        Dim RXBuffer(256), TXBuffer(256) As Byte
        TXBuffer(0) = &H21
        TXBuffer(1) = &H3
        TXBuffer(2) = &H43
        Threading.Thread.Sleep(10)
        If My.Settings.USB_Busy = 0 Then

            DataUSB(TXBuffer, RXBuffer)
        End If
    End Sub

    ''' <summary>
    ''' Reports the outcome of the last completed DataUSB call: 1 after a failed final read or
    ''' Cancel, otherwise 0.
    ''' </summary>
    Public Function Übertragungsfehler() As Byte
        Return Übertragungsfehler_Control
    End Function
    ''' <summary>
    ''' Returns USB_Fehler: 0 when the last DataUSB call's final round read without error, 1 after a
    ''' read error in that final round, and 2 after Cancel.
    ''' </summary>
    Public Function USB_OK() As Byte
        Return My.Settings.USB_Fehler
    End Function

    ''' <summary>
    ''' Stores the choice in My.Settings.Sprache. 0 selects German (de-DE) and any other value
    ''' English (en-US), for both the application and the current thread's UI culture; that UI
    ''' culture decides the language of the My.Resources texts shown in the message boxes.
    ''' </summary>
    Public Sub SpracheWählen(ByRef Sprache_LORMETRO As Byte)
        My.Settings.Sprache = Sprache_LORMETRO


        If My.Settings.Sprache = 0 Then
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
