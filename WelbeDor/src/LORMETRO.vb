' Identifies a connected controller through the LORMETRO_DLL calls and shows its type, serial
' number, build date and firmware text, and it opens the tool windows that work on that device. A
' background thread counts 100 ms ticks in T1_Tick and T1_Count. It calls Com_zyklisch only after
' two ticks pass with no UI call resetting T1_Tick. Once Timer2 fires, Timer2_Tick stays in a loop
' on the UI thread and calls Ring about every 10 ms. Ring refreshes each visible tool window and
' re-runs COM_C roughly every two seconds. The boot_start, slsclose and Monitor_Aktiv flags tie
' together firmware update, shutdown and AlleFormsClose.
Imports LORMETROCom
Imports System.Threading

Public Class LORMETRO
    ''' <summary>
    ''' Index into MStatus for the device being shown; COM_C forces it to 0 when mux reports no
    ''' multiplexer, otherwise it keeps whatever value it already has.
    ''' </summary>
    Public Zone As Byte = 0
    Public Boot_LORMETRO As New Boot
    Public LORMETRO_DLL As New LORMETRO_DLL
    Public PW_neu As New PW_neu
    ''' <summary>
    ''' Set to 1 by COM_C only for a cLORMETRO whose byte 10 has bit 7 set; every successful
    ''' identification first clears it.
    ''' </summary>
    Public cLORMETRO_Trace_ELKO As Byte
    ''' <summary>
    ''' While 1, AlleFormsClose leaves this form open; set during firmware boot, language change,
    ''' shutdown and the old-firmware path of COM_C.
    ''' </summary>
    Public slsclose As Byte
    ''' <summary>
    ''' While 1, the tick thread skips Com_zyklisch, COM_C does nothing, the buttons do nothing and
    ''' LORMETRO_Close skips locking and closing USB.
    ''' </summary>
    Public boot_start As Byte
    ''' <summary>
    ''' Nine bytes holding the raw firmware characters copied from the identification reply; the
    ''' layout depends on Projekt, see COM_C.
    ''' </summary>
    Public SLC_Firmware(8) As Byte
    Public Datum As String
    Public AlteFirmware As Byte
    ''' <summary>
    ''' Receives the servo name in COM_9C, up to 32 characters from the extended block, or 8 from
    ''' the parameter block.
    ''' </summary>
    Public Servofile(32) As Byte
    Public Parameterfile(8) As Byte
    ''' <summary>
    ''' Four-digit decimal built from ASCII digits of the reply; 1495 and above, or Projekt 5,
    ''' unlocks the version-gated buttons.
    ''' </summary>
    Public Version As Integer
    Public FirmWare_Version, LORMETRO_Version As String
    Public MStatus(7) As StatusRecord  ' Device status
    Public alleFormsClose_aktiv As Byte
    Public StartZeit2 As Date
    Dim T1_Count As Byte = 0
    ''' <summary>
    ''' Written by both the tick thread and the UI thread; every device call on the UI side zeroes
    ''' it, so the thread's cyclic call waits until the bus has been idle for two ticks.
    ''' </summary>
    Public T1_Tick As Byte = 0
    Dim T1_Start As Byte = 0
    Private T1_Max As Byte = 0
    ''' <summary>
    ''' Keeps the Timer2_Tick loop running while 1; LORMETRO_Close clears it so that loop ends.
    ''' </summary>
    Dim Monitor_Aktiv As Byte = 0

    ''' <summary>
    ''' One entry per zone; COM_C fills Projekt, Type, U, I, SN, VScaleDisplay and aktive from the
    ''' identification reply.
    ''' </summary>
    Public Structure StatusRecord
        Public aktive As Short 'wenn =Zone Projekt vorhanden
        Public Projekt As Byte
        Public Type As String
        Public U As UShort
        Public I As UShort
        Public SN As UShort
        Public T As Single
        Public T2 As Single
        Public UZK As Single
        Public us As UShort
        Public fAMPS As Single
        Public fIQ As Single
        Public fID As Single
        Public fMaxRPM As Single
        Public fRPM As Single
        Public T_F As Byte
        Public U_F As Byte
        Public C_F As Byte
        Public VScaleDisplay As Single
        Public RB_Flags As Byte
        Public Flash_Address As UShort
        Public Flash_Address_max As UInteger
        Public TB_time As Byte
    End Structure

    Private trd As Thread
    ''' <summary>
    ''' Runs until LORMETRO_Close clears T1_Start, so it can outlive the form by up to one 100 ms
    ''' sleep. Both counters are capped at 200 so the Byte additions cannot exceed 255 and throw an
    ''' overflow.
    ''' </summary>
    Private Sub ThreadTask()
        While T1_Start = 1
            ' Reached on the second consecutive tick without a reset, so Com_zyklisch runs about
            ' every 200 ms when the UI is quiet and not at all during a firmware boot.
            If T1_Tick > 1 Then
                If boot_start = 0 Then
                    LORMETRO_DLL.Com_zyklisch()
                End If
                T1_Tick = 0
            End If
            T1_Tick = T1_Tick + 1
            T1_Count = T1_Count + 1
            If T1_Count > 200 Then T1_Count = 200
            If T1_Tick > 200 Then T1_Tick = 200

            Thread.Sleep(100)
        End While
    End Sub

    ''' <summary>
    ''' Saved bounds are applied only if a position has ever been stored. Identification runs before
    ''' the tick thread starts, so COM_C does not compete with Com_zyklisch on first contact.
    ''' </summary>
    Private Sub LORMETRO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Settings.LORMETRO_position.IsEmpty = False Then
            Me.Size = My.Settings.LORMETRO_size
            Me.Location = My.Settings.LORMETRO_position
        End If
        slsclose = 0
        boot_start = 0
        Monitor_Aktiv = 1
        AlteFirmware = 0
        ' A nonzero result marks old firmware. COM_C is then skipped entirely, and AlteFirmware
        ' keeps it disabled for the lifetime of the form.
        If LORMETRO_DLL.TagC_Firmwarealt() <> 0 Then
            Label1.Text = My.Resources.Resource1.IDAbfragenichtmöglich
            AlteFirmware = 1
            Button1.ForeColor = Color.DarkGray
            Button2.ForeColor = Color.DarkGray
            Button3.ForeColor = Color.DarkGray
            Button5.ForeColor = Color.DarkGray
            Button6.ForeColor = Color.DarkGray
        Else
            COM_C()
            ' Same version gate the button handlers use; the grey colour is only visual, and the
            ' handlers repeat the check themselves.
            If ((MStatus(Zone).Projekt <> 5) And (Version) < 1495) Then
                MsgBox(My.Resources.Resource1.Firmwarealt, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, Nothing)
                Button1.ForeColor = Color.DarkGray
                Button2.ForeColor = Color.DarkGray
                Button3.ForeColor = Color.DarkGray
                Button5.ForeColor = Color.DarkGray
                Button6.ForeColor = Color.DarkGray
            End If
        End If

        T1_Start = 1
        trd = New Thread(New ThreadStart(AddressOf ThreadTask))
        trd.Priority = ThreadPriority.Highest
        trd.Start()

        ' Control.COM_S(0) has to run first because the option checks below read
        ' Control.S_K_Option, and they use the SN and Projekt that COM_C just decoded.
        Control.COM_S(0)
        ' For these two serial-number and project pairs, an option value above the given limit
        ' makes codieren.Optionen_richtig_stellen rewrite the options.
        If (MStatus(Zone).SN = 281 And MStatus(Zone).Projekt = 3) Then
            If Control.S_K_Option > 15 Then
                Dim codieren As New LORMETROCom.codieren
                codieren.Optionen_richtig_stellen(281, 3)
            End If
        End If
        If (MStatus(Zone).SN = 26 And MStatus(Zone).Projekt = 3) Then
            If Control.S_K_Option > 1 Then
                Dim codieren As New LORMETROCom.codieren
                codieren.Optionen_richtig_stellen(26, 3)
            End If
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("www.motorcontroller.example")
    End Sub

    ''' <summary>
    ''' Each tool-window button does nothing during a firmware boot or when the version gate fails;
    ''' otherwise it shows the shared form instance, raises it and restores it from minimized.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If boot_start = 0 Then
            If (MStatus(Zone).Projekt = 5 Or Version >= 1495) Then
                Status_Fenster.Show() 'Swstatus
                Status_Fenster.BringToFront()
                Status_Fenster.WindowState = FormWindowState.Normal
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If boot_start = 0 Then
            If (MStatus(Zone).Projekt = 5 Or Version >= 1495) Then
                TraceSpeicher.Show()
                TraceSpeicher.BringToFront()
                TraceSpeicher.WindowState = FormWindowState.Normal
            End If
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If boot_start = 0 Then
            If (MStatus(Zone).Projekt = 5 Or Version >= 1495) Then
                Parameter.Show()
                Parameter.BringToFront()
                Parameter.WindowState = FormWindowState.Normal
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other tool buttons, this one checks only boot_start and not the version gate.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If boot_start = 0 Then
            Signalkurve_auswahl.Show()
        End If
    End Sub

    ''' <summary>
    ''' Refused while a trace recording runs or a boot is already active. During the boot both flags
    ''' stay at 1, so the tick thread stays quiet and AlleFormsClose cannot close this form.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim status As Byte
        If boot_start = 0 And TraceSpeicher.TraceSpeicher_Start = 0 Then
            If (MsgBox(My.Resources.Resource1.SollFirmwarewirklichaktualisiertwerden, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, Nothing) = MsgBoxResult.Yes) Then
                boot_start = 1
                slsclose = 1
                gaskurven.COM_S1(0)
                gaskurven.COM_S1(1)
                Boot_LORMETRO.boot_firmware(MStatus(Zone).Projekt, 0, Version)
                ' The one-second pause comes after boot_firmware returns and before the boot
                ' window is closed and the controller status is read again.
                Thread.Sleep(1000)
                Boot_LORMETRO.Close()
                slsclose = 0
                boot_start = 0
                status = LORMETRO_DLL.Regler_Status()
                ' A status of 1 resets the password state and closes every form, this one included
                ' because slsclose is back at 0, which then runs LORMETRO_Close.
                If status = 1 Then
                    start.PW_DA = 1
                    start.PW_richtig = 0
                    start.PW.PW_rücksetzen()
                    AlleFormsClose()
                End If
            End If
        End If
    End Sub

    Private Sub Schliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Schliessen.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' A new PW_neu instance is created on each click; the field of the same name used by
    ''' Timer2_Tick is a different object.
    ''' </summary>
    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        If boot_start = 0 Then
            If (MStatus(Zone).Projekt = 5 Or Version >= 1495) Then
                Dim PW_neu As New PW_neu
                PW_neu.Show()
                PW_neu.BringToFront()
                PW_neu.WindowState = FormWindowState.Normal
            End If
        End If
    End Sub
    ''' <summary>
    ''' Bounds are saved only in the Normal state, so a minimized or maximized size is never stored.
    ''' slsclose is set before AlleFormsClose so this form is not closed a second time.
    ''' </summary>
    Public Sub LORMETRO_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        If (Me.WindowState = FormWindowState.Normal) Then
            My.Settings.LORMETRO_size = Me.Size
            My.Settings.LORMETRO_position = Me.Location
            My.Settings.Save()
        End If
        T1_Start = 0
        slsclose = 1
        Timer2.Stop()
        Monitor_Aktiv = 0
        ' If a boot is running, or USB_OK reported 2, the password lock and CloseUSB are skipped.
        If boot_start = 0 Then

            LORMETRO_DLL.Passwort_aktivieren()  'Passwort sperren
            Call AlleFormsClose()

            LORMETRO_DLL.CloseUSB()
        End If
    End Sub
    Public Sub AlleFormsClose()
        ' Guards against reentry, because closing a form can call back into this routine, as
        ' LORMETRO_Close does. LORMETRO2 and this form are closed last, and only when their close flags
        ' are 0.
        If (alleFormsClose_aktiv = 0) Then
            alleFormsClose_aktiv = 1
            If (gaskurven.Visible = True) Then gaskurven.Close()
            If (grafik.Visible = True) Then grafik.Close()
            If (Parameter.Visible = True) Then Parameter.Close()
            If (Parameter2.Visible = True) Then Parameter2.Close()
            If (Profilneu.Visible = True) Then Profilneu.Close()
            If (RPMlim_kurve.Visible = True) Then RPMlim_kurve.Close()
            If (Signalkurveneu.Visible = True) Then Signalkurveneu.Close()
            If (Signalkurve_auswahl.Visible = True) Then Signalkurve_auswahl.Close()
            If (Status_Fenster.Visible = True) Then Status_Fenster.Close()
            If (Servooffset.Visible = True) Then Servooffset.Close()
            If (start.Visible = True) Then start.Close()
            If (Trace_LORMETRO.Visible = True) Then Trace_LORMETRO.Close()
            If (TraceSpeicher.Visible = True) Then TraceSpeicher.Close()
            If (vect.Visible = True) Then vect.Close()
            If (Control.Visible = True) Then Control.Close()
            If (Expert.Visible = True) Then Expert.Close()
            If (mux.Visible = True) Then mux.Close()
            If (Torque_vorgabe.Visible = True) Then Torque_vorgabe.Close()
            If (LORMETRO2.lormetro2close = 0 AndAlso LORMETRO2.Visible = True) Then LORMETRO2.Close()
            If (slsclose = 0 AndAlso Me.Visible = True) Then Me.Close()
            alleFormsClose_aktiv = 0
        End If

    End Sub
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If (boot_start = 0) Then
            SpracheWählen()
        End If

    End Sub
    ''' <summary>
    ''' Switches between setting 0 and setting 1. The new value goes to the DLL and to the boot
    ''' window, and then the UI culture and formatting culture of the process change to match. The
    ''' else branch mirrors the first branch in the other direction.
    ''' </summary>
    Public Sub SpracheWählen()
        If (My.Settings.Sprache = 0) Then
            If (MsgBox("Sprache auf englisch umstellen?" & vbCrLf & "Change language to english?", MsgBoxStyle.SystemModal + MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground, Nothing) = MsgBoxResult.Yes) Then
                My.Settings.Sprache = 1
                LORMETRO_DLL.SpracheWählen(My.Settings.Sprache)
                Boot_LORMETRO.SpracheWählen(My.Settings.Sprache)
                My.Application.ChangeUICulture("en")
                My.Application.ChangeCulture("en-US")
                ' Both close flags are set so AlleFormsClose leaves LORMETRO2 and this form open while
                ' the restart message shows. They are closed explicitly after it. Forms already
                ' built keep their text under the new culture.
                slsclose = 1
                LORMETRO2.lormetro2close = 1
                AlleFormsClose()
                MsgBox(My.Resources.Resource1.WelbeDorbitteneustarten, MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, Nothing)
                Me.Close()
                LORMETRO2.Close()
            End If
        Else
            If (MsgBox("Change language to german?" & vbCrLf & "Sprache auf deutsch umstellen?", MsgBoxStyle.SystemModal + MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground, Nothing) = MsgBoxResult.Yes) Then
                My.Settings.Sprache = 0
                LORMETRO_DLL.SpracheWählen(My.Settings.Sprache)
                Boot_LORMETRO.SpracheWählen(My.Settings.Sprache)
                My.Application.ChangeUICulture("de")
                My.Application.ChangeCulture("de-DE")
                slsclose = 1
                LORMETRO2.lormetro2close = 1
                AlleFormsClose()
                MsgBox(My.Resources.Resource1.WelbeDorbitteneustarten, MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, Nothing)
                Me.Close()
                LORMETRO2.Close()
            End If
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If boot_start = 0 Then
            If (MStatus(Zone).Projekt = 5 Or Version >= 1495) Then
                Expert.Show()
                Expert.BringToFront()
                Expert.WindowState = FormWindowState.Normal
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing during a boot or with old firmware. It reads the identification reply into
    ''' ControlData, a 257-byte buffer, and decodes it only when byte 0 equals 63. Otherwise MStatus
    ''' keeps its earlier fields, except VScaleDisplay, which is reset to 0.00001, and the labels
    ''' show the previous strings again.
    ''' </summary>
    Public Sub COM_C()
        If boot_start = 0 AndAlso AlteFirmware = 0 Then
            If mux.MUX_available = 0 Then
                Zone = 0
                MStatus(Zone).aktive = 1
            End If

            Dim ControlData(256) As Byte
            Dim c As Integer
            Dim y As Single
            T1_Tick = 0
            LORMETRO_DLL.Com_C(ControlData)
            MStatus(Zone).VScaleDisplay = 0.00001
            If ControlData(0) = 63 Then
                MStatus(Zone).Projekt = ControlData(3)
                If (MStatus(Zone).Projekt = 5) Then

                    ' Voltage is 16 bits here, low byte 8 and high byte 21; for example byte 8 =
                    ' 144 and byte 21 = 1 give 400. Any U other than the five listed keeps
                    ' VScaleDisplay at 0.00001.
                    MStatus(Zone).U = (ControlData(8)) + (ControlData(21) * 256)
                    If MStatus(Zone).U = 24 Then
                        MStatus(Zone).VScaleDisplay = 0.00749206361

                    ElseIf MStatus(Zone).U = 42 Then
                        MStatus(Zone).VScaleDisplay = 0.0124542117
                    ElseIf MStatus(Zone).U = 60 Then
                        MStatus(Zone).VScaleDisplay = 0.0179511588
                    ElseIf MStatus(Zone).U = 85 Then
                        MStatus(Zone).VScaleDisplay = 0.0265250295
                    ElseIf MStatus(Zone).U = 400 Then
                        MStatus(Zone).VScaleDisplay = 0.118063495
                    End If

                    If ControlData(22) = 0 Then
                        MStatus(Zone).I = 70
                        MStatus(Zone).Type = "SLR-HV"
                    ElseIf ControlData(22) = 3 Then
                        If (((ControlData(10) And 127) = 0) Or (ControlData(9) = 0)) Then
                            MStatus(Zone).I = 0
                            y = 0
                        Else
                            ' Example: byte 10 = 50 after masking and byte 9 = 100 give y = 250000
                            ' / 5000 = 50. Then 50 / 7.071 * 5 ≈ 35.36 is rounded into the UShort
                            ' as 35. That falls between 34 and 40 and becomes 36.
                            y = 250000 / ((ControlData(10) And 127) * (ControlData(9)))
                            MStatus(Zone).I = y / 7.071 * 5
                            If MStatus(Zone).I = 19 Then
                                MStatus(Zone).I = 18
                            ElseIf MStatus(Zone).I > 34 And MStatus(Zone).I < 40 Then
                                MStatus(Zone).I = 36
                            ElseIf MStatus(Zone).I > 68 And MStatus(Zone).I < 72 Then
                                MStatus(Zone).I = 70
                            End If
                        End If
                        MStatus(Zone).Type = "cSLR"
                    ElseIf ControlData(22) = 5 Then
                        MStatus(Zone).I = 18
                        MStatus(Zone).Type = "µSLR"
                    ElseIf ControlData(22) = 7 Then
                        MStatus(Zone).I = 36
                        MStatus(Zone).Type = "µSLR"
                    End If
                    LORMETRO_Version = MStatus(Zone).Type & "-" & CType(MStatus(Zone).U, String) & "-" & MStatus(Zone).I.ToString("000")
                    cLORMETRO_Trace_ELKO = 0
                    FirmWare_Version = ""
                    For c = 11 To 18
                        FirmWare_Version = FirmWare_Version & Chr(ControlData(c))
                        SLC_Firmware(c - 11) = ControlData(c)
                    Next c
                    ' The digits come from bytes 14, 16, 17 and 18 minus ASCII '0'; for example
                    ' '1','4','9','5' gives 1495. Byte 15 is skipped.
                    Version = (ControlData(14) - 48) * 1000 + (ControlData(16) - 48) * 100 + (ControlData(17) - 48) * 10 + (ControlData(18) - 48)
                    ' Day is bits 0–4 of byte 6 and month is the high nibble of byte 7. The year
                    ' is 2000 plus the low nibble of byte 7 plus bits 5–7 of byte 6 shifted right
                    ' by one, which adds a multiple of 16.
                    Datum = CType(ControlData(6) And 31, String) & "." & CType((ControlData(7) >> 4) And 15, String) & "." & CType(((ControlData(6) And 224) >> 1) + (ControlData(7) And 15) + 2000, String)
                    ' Serial number is little-endian; byte 4 = 25 and byte 5 = 1 give 281.
                    MStatus(Zone).SN = CType(ControlData(5) * 256 + ControlData(4), UShort)
                    ' Projekt 5 always enables the gated buttons here, with no version check.
                    Button1.ForeColor = Color.Black
                    Button2.ForeColor = Color.Black
                    Button3.ForeColor = Color.Black
                    Button5.ForeColor = Color.Black
                    Button6.ForeColor = Color.Black

                Else
                    ' Outside Projekt 5 the voltage is byte 8 alone, and only Projekt 1 and 3
                    ' compute a current and a scale from it.
                    MStatus(Zone).U = ControlData(8)

                    If (MStatus(Zone).Projekt = 1 Or MStatus(Zone).Projekt = 3) Then 'LORMETRO oder cLORMETRO
                        If ControlData(8) = 24 Then
                            MStatus(Zone).VScaleDisplay = 0.027155
                        ElseIf ControlData(8) = 42 Then
                            MStatus(Zone).VScaleDisplay = 0.045621
                        ElseIf ControlData(8) = 60 Then
                            MStatus(Zone).VScaleDisplay = 0.064623
                        ElseIf ControlData(8) = 85 Then
                            MStatus(Zone).VScaleDisplay = 0.094497
                        End If
                        If (((ControlData(10) And 127) = 0) Or (ControlData(9) = 0)) Then
                            MStatus(Zone).I = 0
                            y = 0
                        Else
                            ' Byte 9 values up to 251 are used as they are; 252 to 255 stand in
                            ' for the multipliers 500, 750, 1000 and 1250.
                            If ControlData(9) <= 251 Then
                                y = 260000 / ((ControlData(10) And 127) * (ControlData(9)))
                            ElseIf ControlData(9) = 252 Then
                                y = 260000 / ((ControlData(10) And 127) * (500))
                            ElseIf ControlData(9) = 253 Then
                                y = 260000 / ((ControlData(10) And 127) * (750))
                            ElseIf ControlData(9) = 254 Then
                                y = 260000 / ((ControlData(10) And 127) * (1000))
                            ElseIf ControlData(9) = 255 Then
                                y = 260000 / ((ControlData(10) And 127) * (1250))
                            End If

                            ' Example: byte 10 = 25 and byte 9 = 100 give y = 260000 / 2500 = 104,
                            ' and 104 / 7.071 * 5 ≈ 73.54, stored as 74.
                            MStatus(Zone).I = y / 7.071 * 5
                        End If
                        ' The two snapping tables differ only in some targets: 74 becomes 70 when
                        ' byte 8 is 42, 60 or 85, and 75 otherwise. Values in the gaps between
                        ' bands, or exactly on a band edge, keep the computed number.
                        If (ControlData(8) = 60 Or ControlData(8) = 85 Or ControlData(8) = 42) Then
                            If (MStatus(Zone).I > 20 And MStatus(Zone).I < 30) Then
                                MStatus(Zone).I = 25
                            ElseIf (MStatus(Zone).I > 35 And MStatus(Zone).I < 40) Then
                                MStatus(Zone).I = 35
                            ElseIf (MStatus(Zone).I > 50 And MStatus(Zone).I < 60) Then
                                MStatus(Zone).I = 55
                            ElseIf (MStatus(Zone).I > 70 And MStatus(Zone).I < 80) Then
                                MStatus(Zone).I = 70
                            ElseIf (MStatus(Zone).I > 100 And MStatus(Zone).I < 120) Then
                                MStatus(Zone).I = 100
                            ElseIf (MStatus(Zone).I > 140 And MStatus(Zone).I < 160) Then
                                MStatus(Zone).I = 140
                            ElseIf (MStatus(Zone).I > 210 And MStatus(Zone).I < 230) Then
                                MStatus(Zone).I = 200
                            ElseIf (MStatus(Zone).I > 230 And MStatus(Zone).I < 270) Then
                                MStatus(Zone).I = 240
                            ElseIf MStatus(Zone).I > 320 And MStatus(Zone).I < 340 Then
                                MStatus(Zone).I = 300
                            ElseIf MStatus(Zone).I > 340 And MStatus(Zone).I < 400 Then
                                MStatus(Zone).I = 360
                            ElseIf MStatus(Zone).I > 450 And MStatus(Zone).I < 480 Then
                                MStatus(Zone).I = 440
                            End If
                        Else
                            If MStatus(Zone).I > 20 And MStatus(Zone).I < 30 Then
                                MStatus(Zone).I = 25
                            ElseIf MStatus(Zone).I > 35 And MStatus(Zone).I < 40 Then
                                MStatus(Zone).I = 35
                            ElseIf MStatus(Zone).I > 50 And MStatus(Zone).I < 60 Then
                                MStatus(Zone).I = 55
                            ElseIf MStatus(Zone).I > 70 And MStatus(Zone).I < 80 Then
                                MStatus(Zone).I = 75
                            ElseIf MStatus(Zone).I > 100 And MStatus(Zone).I < 120 Then
                                MStatus(Zone).I = 110
                            ElseIf MStatus(Zone).I > 140 And MStatus(Zone).I < 160 Then
                                MStatus(Zone).I = 140
                            ElseIf MStatus(Zone).I > 210 And MStatus(Zone).I < 230 Then
                                MStatus(Zone).I = 220
                            ElseIf MStatus(Zone).I > 230 And MStatus(Zone).I < 270 Then
                                MStatus(Zone).I = 240
                            ElseIf MStatus(Zone).I > 320 And MStatus(Zone).I < 340 Then
                                MStatus(Zone).I = 330
                            ElseIf MStatus(Zone).I > 340 And MStatus(Zone).I < 400 Then
                                MStatus(Zone).I = 360
                            ElseIf MStatus(Zone).I > 450 And MStatus(Zone).I < 480 Then
                                MStatus(Zone).I = 440
                            End If
                        End If
                    End If
                    ' For Projekt 1, a snapped current of 240, 360 or 440 changes the type label.
                    ' Projekt 4 and unknown projects report a current of 0.
                    If MStatus(Zone).Projekt = 1 Then
                        MStatus(Zone).Type = "LORMETRO"
                        If (MStatus(Zone).I = 240) Or (MStatus(Zone).I = 360) Or (MStatus(Zone).I = 440) Then
                            MStatus(Zone).Type = "SLSi"
                        End If
                    ElseIf MStatus(Zone).Projekt = 3 Then
                        MStatus(Zone).Type = "cLORMETRO"
                    ElseIf MStatus(Zone).Projekt = 4 Then
                        MStatus(Zone).Type = "MUX"
                        MStatus(Zone).I = 0
                    Else
                        MStatus(Zone).Type = "???"
                        MStatus(Zone).I = 0
                    End If

                    ' Example: type LORMETRO, byte 8 = 42 and I = 70 give "LORMETRO-42-070".
                    LORMETRO_Version = MStatus(Zone).Type & "-" & CType(ControlData(8), String) & "-" & MStatus(Zone).I.ToString("000")
                    cLORMETRO_Trace_ELKO = 0
                    ' Bit 7 of byte 10 is a flag and is masked out of the current factor. On cLORMETRO
                    ' it sets cLORMETRO_Trace_ELKO, on other types it appends "-2PM".
                    If (ControlData(10) And 128) = 128 Then
                        If MStatus(Zone).Type = "cLORMETRO" Then
                            cLORMETRO_Trace_ELKO = 1
                        Else
                            LORMETRO_Version = LORMETRO_Version & "-2PM"
                        End If
                    End If
                    FirmWare_Version = ""
                    ' Projekt 1 copies bytes 11–18 into SLC_Firmware 0–7 and leaves index 8
                    ' unchanged. Other projects build a dotted string instead.
                    If (MStatus(Zone).Projekt = 1) Then
                        For c = 11 To 18
                            FirmWare_Version = FirmWare_Version & Chr(ControlData(c))
                            SLC_Firmware(c - 11) = ControlData(c)
                        Next c
                        Version = (ControlData(14) - 48) * 1000 + (ControlData(16) - 48) * 100 + (ControlData(17) - 48) * 10 + (ControlData(18) - 48)
                    Else
                        ' A leading 0x75 is displayed as "µ", but the raw byte is still stored in
                        ' SLC_Firmware(0).
                        If ControlData(11) = &H75 Then
                            FirmWare_Version = "µ"
                            SLC_Firmware(0) = ControlData(11)
                        Else
                            FirmWare_Version = Chr(ControlData(11))
                            SLC_Firmware(0) = ControlData(11)
                        End If
                        For c = 12 To 15
                            FirmWare_Version = FirmWare_Version & Chr(ControlData(c))
                            SLC_Firmware(c - 11) = ControlData(c)
                        Next c
                        ' SLC_Firmware ends up as byte 11, bytes 12–15, the dot 0x2E at index 5,
                        ' then bytes 16–18 at indexes 6–8.
                        FirmWare_Version = FirmWare_Version & "."
                        SLC_Firmware(5) = &H2E

                        For c = 16 To 18
                            FirmWare_Version = FirmWare_Version & Chr(ControlData(c))
                            SLC_Firmware(c - 10) = ControlData(c)
                        Next c
                        ' Here the four version digits are bytes 15–18, contiguous, unlike the
                        ' Projekt 1 layout.
                        Version = (ControlData(15) - 48) * 1000 + (ControlData(16) - 48) * 100 + (ControlData(17) - 48) * 10 + (ControlData(18) - 48)
                    End If
                    Datum = CType(ControlData(6) And 31, String) & "." & CType((ControlData(7) >> 4) And 15, String) & "." & CType(((ControlData(6) And 224) >> 1) + (ControlData(7) And 15) + 2000, String)
                    MStatus(Zone).SN = CType(ControlData(5) * 256 + ControlData(4), UShort)
                    If (Version >= 1495) Then
                        Button1.ForeColor = Color.Black
                        Button2.ForeColor = Color.Black
                        Button3.ForeColor = Color.Black
                        Button5.ForeColor = Color.Black
                        Button6.ForeColor = Color.Black
                    Else
                        Button1.ForeColor = Color.DarkGray
                        Button2.ForeColor = Color.DarkGray
                        Button3.ForeColor = Color.DarkGray
                        Button5.ForeColor = Color.DarkGray
                        Button6.ForeColor = Color.DarkGray
                        slsclose = 1
                        AlleFormsClose()

                    End If

                End If
            End If
            ' Runs even when byte 0 was not 63, so the labels then repeat the strings from the
            ' last successful decode.
            Label1.Text = LORMETRO_Version
            Label2.Text = "SN:" & CType(MStatus(Zone).SN, String) & My.Resources.Resource1.vom & Datum

            Label3.Text = "Firmware: " & FirmWare_Version
            MStatus(Zone).aktive = 1
        End If

    End Sub
    ''' <summary>
    ''' Reads the parameter block into Parameter.RD_Data and derives Servofile and Parameterfile
    ''' from it. Each 8-byte name is cut at its first zero, and everything after that zero is
    ''' cleared in RD_Data itself. For example, 65, 0, 66 becomes 65, 0, 0.
    ''' </summary>
    Public Sub COM_9C()

        Dim i As Integer
        T1_Tick = 0
        LORMETRO_DLL.COM_9C(Parameter.RD_Data)

        For i = 0 To 7
            If (Parameter.RD_Data(216 + i) = 0) Then
                For f = i To 7
                    Parameter.RD_Data(216 + f) = 0
                Next
            End If
            Servofile(i) = Parameter.RD_Data(216 + i)
        Next i

        Dim Serial_Data(256) As Byte
        T1_Tick = 0
        ' The extended block replaces all 32 Servofile bytes from offset 99 onward, but only when
        ' its first byte is neither 0 nor 255. Otherwise Servofile keeps the 8 bytes above, and
        ' indexes 8–31 keep whatever they held before.
        LORMETRO_DLL.COM_G(24, Serial_Data)
        Dim none As Byte = 1
        If (Serial_Data(99) <> 0) And (Serial_Data(99) <> 255) Then 'Empty Servo coding?
            For i = 96 To 127
                Servofile(i - 96) = Serial_Data(i + 3)
            Next
        End If
        ' If all 32 bytes are zero, a fixed six-byte default name is written in their place.
        For i = 0 To 31
            If (Not Servofile(i) = 0) Then none = 0
        Next
        If (none = 1) Then
            Servofile(0) = &H4E
            Servofile(1) = &H6F
            Servofile(2) = &H4E
            Servofile(3) = &H61
            Servofile(4) = &H6D
            Servofile(5) = &H65
        End If
        For i = 0 To 7
            If (Parameter.RD_Data(208 + i) = 0) Then
                For f = i To 7
                    Parameter.RD_Data(208 + f) = 0
                Next
            End If
            Parameterfile(i) = Parameter.RD_Data(208 + i)
        Next i
    End Sub

    ''' <summary>
    ''' The timer is stopped at once because the handler then stays in this loop until Monitor_Aktiv
    ''' drops to 0. DoEvents keeps the UI responsive, and the 10 ms sleep sets the pace of Ring.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Stop()
        Do While (Monitor_Aktiv = 1)

            ' Result 1 clears PW_DA and result 2 sets it; any other result leaves it unchanged.
            ' When the first call does not return 1, PW_Neu_richtig is called a second time.
            If (PW_neu.PW_Neu_richtig() = 1) Then
                start.PW_DA = 0
            ElseIf (PW_neu.PW_Neu_richtig() = 2) Then
                start.PW_DA = 1
            End If
            start.PW_richtig = 1
            ' A USB_OK result of 2 sets boot_start. That stops the cyclic thread call and makes
            ' LORMETRO_Close skip its USB shutdown, and then all forms close.
            If (LORMETRO_DLL.USB_OK() = 2) Then
                boot_start = 1
                AlleFormsClose()
            End If
            Call Ring()

            Application.DoEvents()
            System.Threading.Thread.Sleep(10)
        Loop
    End Sub
    ''' <summary>
    ''' Each visible window whose refresh runs while USB_OK is 0 resets T1_Tick afterwards, so the
    ''' background Com_zyklisch stays deferred while the foreground polls. The refreshes run in a
    ''' fixed order: mux, identification, status, gaskurven, RPMlim_kurve, vect, Control.
    ''' </summary>
    Public Sub Ring()

        ' T1_Count advances once per 100 ms, so this test stays true for the whole tick while the
        ' count is a multiple of 5. Every Ring pass during that tick can refresh mux.
        If ((T1_Count Mod 5 = 0) AndAlso (mux.Visible = True And LORMETRO_DLL.USB_OK() = 0)) Then
            mux.Timer1_prog()
            T1_Tick = 0
        End If
        ' After about 20 ticks, roughly two seconds, the device is identified again. If this form
        ' and LORMETRO2 are both visible, COM_C runs twice.
        If T1_Count >= 20 Then
            If Me.Visible = True And LORMETRO_DLL.USB_OK() = 0 Then
                COM_C()
                T1_Tick = 0
            End If
            If ((LORMETRO2.Visible = True) And LORMETRO_DLL.USB_OK() = 0) Then
                COM_C()
                T1_Tick = 0
            End If
            T1_Count = 0
        End If
        If (Status_Fenster.Visible = True And LORMETRO_DLL.USB_OK() = 0) Then
            Status_Fenster.timer1_prog()
            T1_Tick = 0
        End If
        If ((gaskurven.Visible = True) And LORMETRO_DLL.USB_OK() = 0) Then
            gaskurven.Timer1_prog()
            T1_Tick = 0
        End If

        If ((RPMlim_kurve.Visible = True) And LORMETRO_DLL.USB_OK() = 0) Then
            ' Times the RPMlim_kurve refresh in whole milliseconds and shows the result in its
            ' Label34.
            StartZeit2 = Date.Now
            RPMlim_kurve.Timer1_Prog()
            T1_Tick = 0
            RPMlim_kurve.Label34.Text = CInt(Date.Now.Subtract(StartZeit2).TotalMilliseconds)
        End If
        If (vect.Visible = True And LORMETRO_DLL.USB_OK() = 0) Then
            vect.Timer1_prog()
            T1_Tick = 0
        End If
        If (Control.Visible = True) And LORMETRO_DLL.USB_OK() = 0 Then
            Control.Timer1_Prog()
            T1_Tick = 0
        End If
        T1_Tick = 0
    End Sub

End Class
