Public Class start
    Public PW As New LORMETROCom.PW
    ''' <summary>
    ''' The text form goes into the window titles and the Short form is passed to boot_firmware, so
    ''' the two should describe the same version.
    ''' </summary>
    Public Const WMon_Ver As String = "1.509"
    Public Const WMon_Version As Short = 1509
    ''' <summary>
    ''' SLP_DD and SLT_DD are reset to 0 on each load, and at most one of them is set to 1,
    ''' depending on whether the first command-line argument ends in .slp or .slt.
    ''' </summary>
    Public SLP_DD As Byte
    Public SLT_DD As Byte
    Public args() As String
    ''' <summary>
    ''' PW_DA and PW_richtig are set only by the start-up branches in start_Load: the MUX path and
    ''' status 2 give 0 and 1, and status 1 gives 1 and 0.
    ''' </summary>
    Public PW_DA As Byte
    Public PW_richtig As Byte

    Private Sub start_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim RegVer As Byte
        Dim DD_DA As Byte


        ' The saved bounds are applied only when a stored position exists; they are written only
        ' when the form closes in the Normal state.
        If My.Settings.start_position.IsEmpty = False Then
            Me.Size = My.Settings.start_size
            Me.Location = My.Settings.start_position
        End If

        ' Element 0 of GetCommandLineArgs is the program itself, so args(1) is the first real
        ' argument, for example a file opened through the shell.
        args = System.Environment.GetCommandLineArgs

        SLT_DD = 0
        SLP_DD = 0

        If args.Length > 1 Then
            ' This tests the last four characters without regard to case. For "run.slt" (length
            ' 7), indexes 3 to 6 give ".", "s", "l", "t", so SLT_DD becomes 1.
            If (args(1)(Len(args(1)) - 4) = "." And (args(1)(Len(args(1)) - 3) = "s" Or args(1)(Len(args(1)) - 3) = "S") And (args(1)(Len(args(1)) - 2) = "l" Or args(1)(Len(args(1)) - 2) = "L")) Then

                If (args(1)(Len(args(1)) - 1) = "t" Or args(1)(Len(args(1)) - 1) = "T") Then
                    SLT_DD = 1

                    ' An already visible graph form reloads the trace in place. Otherwise
                    ' Trace_Quelle is set before Show, so the form knows the source when it opens.
                    If grafik.Visible = True Then
                        grafik.trace_laden()
                    Else
                        grafik.Trace_Quelle = 1
                        grafik.Show()
                    End If
                ElseIf (args(1)(Len(args(1)) - 1) = "p" Or args(1)(Len(args(1)) - 1) = "P") Then
                    SLP_DD = 1
                    Signalkurveneu.Neuekurve()
                End If

            End If
            ' With any argument present this window closes, whether or not the extension matched,
            ' so no USB connection is tried.
            Me.Close()
        Else
            Me.Text = Me.Text & " " & WMon_Ver & " [" & Form1.WMon_Tag & "." & Form1.WMon_Min & "]"
            ' The USB busy state is cleared before opening, and a result of 0 closes USB and
            ' leaves this window as the only open view.
            LORMETRO.LORMETRO_DLL.USB_Busy_auf_Null()
            DD_DA = LORMETRO.LORMETRO_DLL.OpenUSB()
            If DD_DA = 0 Then

                LORMETRO.LORMETRO_DLL.CloseUSB()
                Exit Sub
            End If

            DD_DA = LORMETRO.Boot_LORMETRO.bootloader_abfrage(LORMETRO.MStatus(LORMETRO.Zone).Projekt)


            ' A result of 1 ends start-up here. All forms close and the firmware update runs with
            ' WMon_Version (1509). No controller view opens.
            If DD_DA = 1 Then 'bootloader in Eprom vorhanden
                MsgBox(My.Resources.Resource1.KeineaktuelleLORMETROFirmwareaufderLORMETROHardwaregefunden + Chr(13) + Chr(10) + My.Resources.Resource1.Firmwaremussaktuallisiertwerden, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, Nothing)
                LORMETRO.boot_start = 1
                LORMETRO.AlleFormsClose()
                ' 1 = firmware aktuallisieren
                LORMETRO.Boot_LORMETRO.boot_firmware(LORMETRO.MStatus(LORMETRO.Zone).Projekt, 1, WMon_Version)
                Exit Sub
            End If


            ' Only results 1 and 2 open a controller view. Any other value leaves this window
            ' open, and the shown code does not close USB in that case.
            RegVer = LORMETRO.LORMETRO_DLL.Mux_da()

            ' The version suffix goes on the LORMETRO title before any view is shown, because every
            ' branch below may show LORMETRO.
            LORMETRO.Text = LORMETRO.Text & " " & WMon_Ver & " [" & Form1.WMon_Tag & "." & Form1.WMon_Min & "]"


            ' The MUX path marks the password as correct without calling PW_rücksetzen, and then
            ' shows both mux and LORMETRO.
            If RegVer = 1 Then 'MUX Regler
                mux.MUX_available = 1
                mux.Show()
                PW_DA = 0

                ' ** Password richtig  ### 081027

                PW_richtig = 1

                LORMETRO.Show()

                Me.Close()
            ElseIf RegVer = 2 Then 'Standart Regler
                mux.MUX_available = 0


                Dim Status As Byte
                Status = LORMETRO.LORMETRO_DLL.Regler_Status


                ' Status 1 opens LORMETRO2 with the password reset and PW_richtig = 0. Status 2 opens
                ' LORMETRO and starts its Timer2. Any other status closes USB and keeps this window
                ' open.
                If Status = 1 Then     'ungültiges os
                    PW_DA = 1
                    ' ** Password versuch  ### 081027

                    PW_richtig = 0
                    PW.PW_rücksetzen()

                    LORMETRO2.Show()
                    Me.Close()
                ElseIf Status = 2 Then 'gültiges os
                    PW_DA = 0
                    ' ** Password richtig  ### 081027


                    PW_richtig = 1
                    LORMETRO.Show()
                    LORMETRO.Timer2.Start()

                    Me.Close()
                Else
                    LORMETRO.LORMETRO_DLL.CloseUSB()
                End If

            End If

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The dialog is reset for each click, and it starts in the folder remembered from the last
        ' successful pick.
        TraceSpeicher.OpenFileDialog_Trace.FileName = ""
        TraceSpeicher.OpenFileDialog_Trace.DefaultExt = "slt"

        TraceSpeicher.OpenFileDialog_Trace.Filter = "slt files (*.slt)|*.slt"

        TraceSpeicher.OpenFileDialog_Trace.FilterIndex = 2
        TraceSpeicher.OpenFileDialog_Trace.InitialDirectory = My.Settings.Grafik_Verzeichnis


        If TraceSpeicher.OpenFileDialog_Trace.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Grafik_Verzeichnis keeps only the folder for the next dialog. Trace_Filename gets
            ' the bare name and SLT_Verzeichnis the full file path.
            My.Settings.Grafik_Verzeichnis = System.IO.Path.GetDirectoryName(TraceSpeicher.OpenFileDialog_Trace.FileName)
            grafik.Trace_Filename = System.IO.Path.GetFileName(TraceSpeicher.OpenFileDialog_Trace.FileName)
            grafik.SLT_Verzeichnis = System.IO.Path.GetFullPath(TraceSpeicher.OpenFileDialog_Trace.FileName)
            Dim stream As System.IO.Stream
            stream = TraceSpeicher.OpenFileDialog_Trace.OpenFile()
            Using stream

                ' The whole file length is read into databytearray from offset 0, so that buffer
                ' must be at least as long as the file.
                grafik.Tracelen = FileLen(TraceSpeicher.OpenFileDialog_Trace.FileName)


                stream.Read(grafik.databytearray, 0, grafik.Tracelen)

            End Using
            ' After SLT_OK is set, this follows the same show-or-reload step used for a .slt
            ' command-line argument.
            grafik.SLT_OK = 1
            If grafik.Visible = True Then
                grafik.trace_laden()
            Else
                grafik.Trace_Quelle = 1
                grafik.Show()
            End If
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' This is the same call made when an .slp file is passed on the command line.
        Signalkurveneu.Neuekurve()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("www.vendor-website.example")
    End Sub



    Private Sub start_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        ' Bounds are saved only in the Normal state, so a minimized or maximized window does not
        ' replace the stored size and position.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            My.Settings.start_size = Me.Size
            My.Settings.start_position = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        LORMETRO.SpracheWählen()
    End Sub
End Class
