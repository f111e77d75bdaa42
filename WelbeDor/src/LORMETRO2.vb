''' <summary>
''' Shows a device info window for the connected LORMETRO unit. On load it restores the saved
''' bounds, then asks the DLL whether the firmware is too old to report its ID; otherwise it fills
''' the labels from the LORMETRO module. Buttons open the password, status, parameter, trace-file
''' and new-curve windows, gated on project 5 or version 1495 and up. Timer2 polls each tick; the
''' close handler either leaves the LORMETRO window running or shuts all forms and the USB link.
''' </summary>
Public Class LORMETRO2
    Public lormetro2close As Byte
    Public PW As New LORMETROCom.PW

    Private Sub LORMETRO2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Position and size are saved together on close, so an empty position means nothing was
        ' saved yet and the designer bounds stay.
        If Not My.Settings.LORMETRO2_position.IsEmpty Then
            Me.Size = My.Settings.LORMETRO2_size
            Me.Location = My.Settings.LORMETRO2_position
        End If


        lormetro2close = 0

        Text = Me.Text & start.WMon_Ver & " [" & Form1.WMon_Tag & "." & Form1.WMon_Min & "]"

        ' Abfrage, welcher LORMETRO angeschlossen ist
        LORMETRO.AlteFirmware = 0
        ' AlteFirmware is shared on the LORMETRO module, so other windows see the old-firmware
        ' result. In that case COM_C is skipped and the version, serial and date labels stay
        ' unfilled.
        If LORMETRO.LORMETRO_DLL.TagC_Firmwarealt() Then      'nur für Kompatiblilität vor 1.41 im  TagCC 0 -> wurde nich so abgefragt, also dummer Wert
            Label1.Text = My.Resources.Resource1.IDAbfragenichtmöglich
            LORMETRO.AlteFirmware = 1
        Else
            LORMETRO.COM_C()
            Label1.Text = LORMETRO.LORMETRO_Version
            Label2.Text = "SN:" + CStr(LORMETRO.MStatus(LORMETRO.zone).SN) + My.Resources.Resource1.vom + LORMETRO.Datum
            Label3.Text = "Firmware: " + LORMETRO.FirmWare_Version
        End If

        ' Polling starts only after the device query has finished.
        Timer2.Start()

    End Sub


    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        ' Or evaluates both sides. Example: project 3 with Version 1494 fails both tests, so the
        ' click does nothing.
        If LORMETRO.MStatus(LORMETRO.zone).Projekt = 5 Or LORMETRO.Version >= 1495 Then
            ' A new PW instance opens on each click; Timer2 polls the PW field, not this one.
            Dim PW1 As New LORMETROCom.PW
            PW1.Show()
            PW1.BringToFront()
            PW1.WindowState = FormWindowState.Normal
        End If
    End Sub

    


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TraceSpeicher.OpenFileDialog_Trace.FileName = ""
        TraceSpeicher.OpenFileDialog_Trace.DefaultExt = "slt"
        TraceSpeicher.OpenFileDialog_Trace.Filter = "slt files (*.slt)|*.slt"
        TraceSpeicher.OpenFileDialog_Trace.FilterIndex = 2
        TraceSpeicher.OpenFileDialog_Trace.InitialDirectory = My.Settings.Grafik_Verzeichnis

        If TraceSpeicher.OpenFileDialog_Trace.ShowDialog() = DialogResult.OK Then
            ' The chosen folder is stored so the next dialog opens there.
            My.Settings.Grafik_Verzeichnis = System.IO.Path.GetDirectoryName(TraceSpeicher.OpenFileDialog_Trace.FileName)
            grafik.Trace_Filename = IO.Path.GetFileName(TraceSpeicher.OpenFileDialog_Trace.FileName)
            grafik.SLT_Verzeichnis = IO.Path.GetFullPath(TraceSpeicher.OpenFileDialog_Trace.FileName)

            Using myStream As IO.Stream = TraceSpeicher.OpenFileDialog_Trace.OpenFile()
                ' The whole file is read in one call, so databytearray must hold at least Tracelen
                ' bytes.
                grafik.Tracelen = FileLen(TraceSpeicher.OpenFileDialog_Trace.FileName)
                myStream.Read(grafik.databytearray, 0, grafik.Tracelen)
            End Using
            ' SLT_OK marks that databytearray now holds a loaded trace.
            grafik.SLT_OK = 1

            ' A visible grafik window reloads from the new bytes. Otherwise Trace_Quelle = 1 is
            ' set before Show, so the window loads from the file.
            If grafik.Visible Then  'Grafik wird ja überschrieben
                grafik.trace_laden()
            Else
                grafik.Trace_Quelle = 1
                grafik.Show()
            End If
        End If

        ' Runs whether or not the dialog was confirmed.
        TraceSpeicher.BringToFront()
        TraceSpeicher.WindowState = FormWindowState.Normal

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Signalkurveneu.Neuekurve()
        Signalkurveneu.BringToFront()
        Signalkurveneu.WindowState = FormWindowState.Normal

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If LORMETRO.MStatus(LORMETRO.zone).Projekt = 5 Or LORMETRO.Version >= 1495 Then    'Stand 1.495,  immer machen
            Status_Fenster.Show()
            Status_Fenster.BringToFront()
            Status_Fenster.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        If LORMETRO.MStatus(LORMETRO.zone).Projekt = 5 Or LORMETRO.Version >= 1495 Then    'Stand 1.495,  immer machen
            Parameter2.Show()
            Parameter2.BringToFront()
            Parameter2.WindowState = FormWindowState.Normal

        End If

    End Sub


    Private Sub Schliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Schliessen.Click

        Close()

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("www.product-homepage.example")
    End Sub
    Private Sub LORMETRO2_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed

        ' Bounds are kept only in the Normal state, so minimized or maximized sizes are never
        ' restored.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.LORMETRO2_size = Me.Size
            My.Settings.LORMETRO2_position = Me.Location
            My.Settings.Save()
        End If

        ' Paramerter noch übergeben
        lormetro2close = 1

        ' Stops further ticks from touching forms that are closing.
        Timer2.Stop()
        ' If the LORMETRO main window is open, it stays open and only Parameter2 is closed; otherwise
        ' this is the last window, so all forms close and USB is released.
        If LORMETRO.Visible Then                                            ' Start über 1.3
            If Parameter2.Visible Then
                Parameter2.Close()                                      '1.43
            End If
        Else
            LORMETRO.AlleFormsClose()
            LORMETRO.LORMETRO_DLL.CloseUSB()
        End If
    End Sub


    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        LORMETRO.SpracheWählen()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Polls every tick; PW_richtig = 2 switches to service mode, opening the LORMETRO window and
        ' closing this one.
        Control.COM_S(0)
        ' LORMETRO is shown before Me.Close because Close runs the FormClosed handler, which then
        ' sees LORMETRO visible and keeps the forms and USB open instead of shutting everything
        ' down.
        If PW.PW_richtig = 2 Then
            LORMETRO.Show()
            Me.Close()
            Parameter2.Close()
            start.PW_DA = 1
            start.PW_richtig = 1
            Timer2.Stop()
            LORMETRO.Timer2.Start()      ' Shift Up von Serviceport nimmt sonst wieder Button down-scroller raus.
            ' Called only after the other forms and flags have been switched.
            PW.PW_rücksetzen()
        End If
    End Sub

End Class
