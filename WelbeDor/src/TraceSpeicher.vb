' Runs a small dialog that saves trace data to an .slt file, loads it from one, or erases the
' device's trace memory. Loading the form sets mux.MUX_freigabe to 0 and mux.TraceSpeicher_MUX to
' 1 and calls mux.Timer1_prog; every close path runs TraceSpeicher_Close. TraceSpeicher_Start acts
' as a busy flag that greys the three action buttons and blocks further clicks until a dialog is
' cancelled or the erase finishes. Save and load give grafik the file name, full path and SLT_OK =
' 1, then either call grafik directly or set grafik.Trace_Quelle and show it.
Imports System.IO
Public Class TraceSpeicher

    ''' <summary>
    ''' 0 means idle and 1 means an action is running; Button1, Button2 and Button4 ignore clicks
    ''' while it is 1, and TraceSpeicher_Load picks the button colours from it.
    ''' </summary>
    Public TraceSpeicher_Start As Byte
    ''' <summary>
    ''' This is the counterpart of TraceSpeicher_Close, which sets TraceSpeicher_MUX back to 0 and calls
    ''' mux.MUX_freigeben, so change both together.
    ''' </summary>
    Private Sub MUX_sperren(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mux.MUX_freigabe = 0
        mux.TraceSpeicher_MUX = 1
        mux.Timer1_prog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Save and Erase are refused while LORMETRO.boot_start is nonzero, which TraceData_löschen sets
        ' during the device erase. Opening a file has no such check.
        If LORMETRO.boot_start = 0 Then
            If TraceSpeicher_Start = 0 Then
                TraceSpeicher_Start = 1
                Button4.ForeColor = Color.DarkGray
                Button2.ForeColor = Color.DarkGray
                Button1.ForeColor = Color.DarkGray
                ' InitialDirectory comes from Grafik_Verzeichnis, which is overwritten with the
                ' chosen folder after OK, so the next dialog opens where the last file was saved
                ' or loaded.
                SaveFileDialog_Trace.FileName = "trace.slt"
                SaveFileDialog_Trace.DefaultExt = "slt"
                SaveFileDialog_Trace.Filter = "slt files (*.slt)|*.slt"
                SaveFileDialog_Trace.FilterIndex = 2
                SaveFileDialog_Trace.RestoreDirectory = True
                SaveFileDialog_Trace.InitialDirectory = My.Settings.Grafik_Verzeichnis
                If SaveFileDialog_Trace.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    My.Settings.Grafik_Verzeichnis = Path.GetDirectoryName(SaveFileDialog_Trace.FileName)
                    ' Picking C:\t\a.slt gives Trace_Filename "a.slt" and SLT_Verzeichnis
                    ' "C:\t\a.slt".
                    grafik.Trace_Filename = Path.GetFileName(SaveFileDialog_Trace.FileName)
                    grafik.SLT_Verzeichnis = Path.GetFullPath(SaveFileDialog_Trace.FileName)
                    grafik.SLT_OK = 1
                    ' If grafik is already on screen, the save runs at once; otherwise grafik is
                    ' shown with Trace_Quelle 2, where the load path uses 1.
                    If grafik.Visible = True Then
                        grafik.Save_TraceData()
                    Else
                        grafik.Trace_Quelle = 2
                        grafik.Show()
                    End If
                    Me.Close()
                Else
                    ' Cancel returns the dialog to idle so another action can be chosen.
                    TraceSpeicher_Start = 0
                    Button2.ForeColor = Color.Black
                    Button4.ForeColor = Color.Black
                    Button1.ForeColor = Color.Black
                End If
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TraceSpeicher_Start = 0 Then
            TraceSpeicher_Start = 1
            Button4.ForeColor = Color.DarkGray
            Button2.ForeColor = Color.DarkGray
            Button1.ForeColor = Color.DarkGray
            ' An empty name means no earlier file is preselected.
            OpenFileDialog_Trace.FileName = ""
            OpenFileDialog_Trace.DefaultExt = "slt"
            OpenFileDialog_Trace.Filter = "slt files (*.slt)|*.slt"
            OpenFileDialog_Trace.FilterIndex = 2
            OpenFileDialog_Trace.InitialDirectory = My.Settings.Grafik_Verzeichnis

            If OpenFileDialog_Trace.ShowDialog() = Windows.Forms.DialogResult.OK Then
                My.Settings.Grafik_Verzeichnis = Path.GetDirectoryName(OpenFileDialog_Trace.FileName)
                grafik.Trace_Filename = Path.GetFileName(OpenFileDialog_Trace.FileName)
                grafik.SLT_Verzeichnis = Path.GetFullPath(OpenFileDialog_Trace.FileName)
                Using myStream As Stream = OpenFileDialog_Trace.OpenFile()
                    ' The full file length from FileLen becomes grafik.Tracelen and is the byte
                    ' count passed to Read, so grafik.databytearray must already hold at least
                    ' that many bytes.
                    grafik.Tracelen = FileLen(OpenFileDialog_Trace.FileName)
                    myStream.Read(grafik.databytearray, 0, grafik.Tracelen)
                End Using
                grafik.SLT_OK = 1
                If grafik.Visible = True Then
                    grafik.trace_laden()
                Else
                    grafik.Trace_Quelle = 1
                    grafik.Show()
                End If
                Me.Close()
            Else
                TraceSpeicher_Start = 0
                Button2.ForeColor = Color.Black
                Button4.ForeColor = Color.Black
                Button1.ForeColor = Color.Black
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closing here still runs TraceSpeicher_Close, so the mux is released even when nothing was
    ''' done.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        If LORMETRO.boot_start = 0 Then
            If TraceSpeicher_Start = 0 Then
                TraceSpeicher_Start = 1
                Button4.ForeColor = Color.DarkGray
                Button2.ForeColor = Color.DarkGray
                Button1.ForeColor = Color.DarkGray
                ' The erase runs synchronously, so the form closes only after the device call
                ' returns.
                TraceData_löschen()
                Me.Close()
            End If
        End If
    End Sub

    Private Sub TraceSpeicher_Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        mux.TraceSpeicher_MUX = 0
        mux.MUX_freigeben()
        ' Size and position are stored only in the Normal state, so minimized or maximized bounds
        ' never replace the saved ones.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            My.Settings.TraceSpeicher_size = Me.Size
            My.Settings.TraceSpeicher_position = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Public Sub TraceData_löschen()

        ' Refresh and DoEvents paint the status window before the blocking TagF_löschen call,
        ' which would otherwise leave it blank.
        Trace_LORMETRO.Show()
        Trace_LORMETRO.Text = My.Resources.Resource1.LORMETROTracespeicherlöschen
        Trace_LORMETRO.Label1.Text = My.Resources.Resource1.Tracespeicherwirdgelöscht
        Trace_LORMETRO.Label2.Text = My.Resources.Resource1.SinusLeistungsStellernichtausschalten
        Trace_LORMETRO.Refresh()
        Application.DoEvents()
        ' boot_start is 1 only for the duration of TagF_löschen.
        LORMETRO.boot_start = 1
        LORMETRO.LORMETRO_DLL.TagF_löschen()
        LORMETRO.boot_start = 0
        ' Closing Trace_LORMETRO runs its FormClosed handler, which sets grafik.valid to 0.
        Trace_LORMETRO.Close()
        ' This resets the busy flag and colours, although Button4_Click closes the form right
        ' afterwards.
        TraceSpeicher_Start = 0
        Button2.ForeColor = Color.Black
        Button4.ForeColor = Color.Black
        Button1.ForeColor = Color.Black
    End Sub
    
    ''' <summary>
    ''' Both this and MUX_sperren handle Load. A saved position of 0,0 counts as unsaved, as in
    ''' Trace_LORMETRO.
    ''' </summary>
    Private Sub TraceSpeicher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not My.Settings.TraceSpeicher_position.IsEmpty Then
            Me.Size = My.Settings.TraceSpeicher_size
            Me.Location = My.Settings.TraceSpeicher_position
        End If

        ' The button colours follow the busy flag, so an instance loaded while the flag is 1
        ' starts greyed.
        If TraceSpeicher_Start = 0 Then
            Button2.ForeColor = Color.Black
            Button4.ForeColor = Color.Black
            Button1.ForeColor = Color.Black
        Else
            Button4.ForeColor = Color.DarkGray
            Button2.ForeColor = Color.DarkGray
            Button1.ForeColor = Color.DarkGray
        End If
    End Sub
End Class
