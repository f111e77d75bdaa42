' Manages a list of tracked points on the RPM-limit chart. It toggles the tracking cursor, saves
' the points with derived motor quantities to an .slk text file, loads such a file back, clears
' the points, and applies display settings when the tab or spinners change. The shared state is
' the Cursor_Crosshair_ZG(n, 0) point lists: list 1 holds the pinned point, list 2 the tracked
' (RPM, Iac) points, with Z = -1 marking an "A" status, and list 3 the torque at the same index.
' SLK_save writes header lines with negative numbers and then one row per point, and SLK_laden
' parses that same layout, so the two must change together. After loading or changing settings,
' Set_Zedgraph_Polygons redraws the chart.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Text
Imports ZedGraph

Partial Public Class RPMlim_kurve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles the tracking-cursor mode. Switching it on clears the standard and free-cursor flags
    ''' so only one mode stays checked, and makes the label draggable. Switching it off only clears
    ''' draggability. The chart is redrawn in both cases.
    ''' </summary>
    Sub TrackerAP(ByVal sender As Object, ByVal e As System.EventArgs)
        kontext_menu_track_ap_cursor_checked = Not kontext_menu_track_ap_cursor_checked
        If kontext_menu_track_ap_cursor_checked Then
            kontext_menu_standard_checked = False
            kontext_menu_track_free_cursor_checked = False
            kontextlabel_Dragable = True
        Else
            kontextlabel_Dragable = False
        End If
        Set_Zedgraph_Polygons()
    End Sub

    ''' <summary>
    ''' Only brings the save form forward and does not write anything itself. SLK_save later reads
    ''' that form's TextBox1 as the comment header line.
    ''' </summary>
    Sub TrackerSaveAs(ByVal sender As Object, ByVal e As System.EventArgs)
        RPMlim_save_slk.Show()
        RPMlim_save_slk.BringToFront()
        ' Restores the window state so that a minimized save form becomes visible again.
        RPMlim_save_slk.WindowState = FormWindowState.Normal

    End Sub

    Sub SLK_save()
        Dim pz As Integer
        Dim buffer_laenge As Integer
        Dim bw(10000) As Byte
        Dim buffer As Byte()
        Dim I As Integer
        Dim line_buffer As String
        Dim akt_punkt As Punkt
        Dim point_pinned As Boolean
        ' Rows are copied into this buffer byte by byte without resizing. It therefore reserves 80
        ' bytes per tracked point plus 500 spare bytes, and the spare also covers the extra row
        ' -1.
        ReDim buffer(500 + Cursor_Crosshair_ZG(2, 0).Count * 80)

        Me.SaveFileDialog2.FileName = "track.slk"
        Me.SaveFileDialog2.DefaultExt = "slk"
        Me.SaveFileDialog2.Filter = "slk files (*.slk)|*.slk"
        Me.SaveFileDialog2.FilterIndex = 2
        Me.SaveFileDialog2.RestoreDirectory = True
        ' The dialog opens in the last save directory, which is updated only when the user
        ' confirms with OK.
        Me.SaveFileDialog2.InitialDirectory = My.Settings.RPMlim_kurve_SLK_Verzeichnis

        If Me.SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            My.Settings.RPMlim_kurve_SLK_Verzeichnis = System.IO.Path.GetDirectoryName(SaveFileDialog2.FileName)
            ' Write the text out to file name the user chose.
            track = SaveFileDialog2.OpenFile()
            If track IsNot Nothing Then

                ' The timestamp is taken once and written in the current culture's date format as
                ' header line -6.
                DateiZeit = DateTime.Now
                Kommentar = RPMlim_save_slk.TextBox1.Text

                Dim ci As Integer
                Dim Servo_buffer(256) As Byte

                ' Builds the file identifier. It takes the printable bytes (code 32 or higher) of
                ' the 8-byte parameter file name, then ".slc ", then the 32-byte servo file name,
                ' then an extension chosen by a device query. SLK_laden builds the same string to
                ' compare against header line -4, so both builders must stay identical.
                Dateien = ""
                'ParameterFile auslesen
                For ci = 0 To 7
                    If (LORMETRO.Parameterfile(ci) >= 32) Then
                        Dateien = Dateien & Chr(LORMETRO.Parameterfile(ci))
                    End If
                Next
                Dateien = Dateien & ".slc "

                'ServoFile auslesen
                For ci = 0 To 31
                    If (LORMETRO.Servofile(ci) >= 32) Then
                        Dateien = Dateien & Chr(LORMETRO.Servofile(ci))
                    End If
                Next

                ReDim Servo_buffer(256)
                ' T1_Tick is reset before the COM_G(24, ...) query. If byte 4 of the reply is 161
                ' or 0, the identifier ends in ".slp"; any other value gives ".dat".
                LORMETRO.T1_Tick = 0
                LORMETRO.LORMETRO_DLL.COM_G(24, Servo_buffer)
                If (Servo_buffer(4) = 161 Or Servo_buffer(4) = 0) Then
                    Dateien = Dateien & ".slp"
                Else
                    Dateien = Dateien & ".dat"
                End If

                ' Header lines are -6 timestamp, -5 user comment, -4 file identifier, -3 versions
                ' and -2 device version with the serial number of the current zone. SLK_laden
                ' reads only -4 and skips the others.
                line_buffer = "-6, " & DateiZeit & "" & vbCrLf
                line_buffer = line_buffer & "-5, " & Kommentar & "" & vbCrLf
                line_buffer = line_buffer & "-4, " & Dateien & "" & vbCrLf
                line_buffer = line_buffer & "-3, W" & start.WMon_Ver & " " & LORMETRO.FirmWare_Version & "" & vbCrLf
                line_buffer = line_buffer & "-2, " & LORMETRO.LORMETRO_Version.ToString & " SN:" & LORMETRO.MStatus(LORMETRO.Zone).SN.ToString & vbCrLf
                ' Any comma directly followed by a digit becomes a period, while the ", "
                ' separators stay. This turns a culture's decimal comma into a point, for example
                ' "12,5" into "12.5".
                bw = System.Text.Encoding.Default.GetBytes(line_buffer)

                For pz = 0 To Len(line_buffer) - 2
                    If (bw(pz) = Asc(",") And bw(pz + 1) >= 48 And bw(pz + 1) <= 57) Then
                        bw(pz) = Asc(".")
                    End If
                Next
                If track.CanWrite Then
                    track.Write(bw, 0, Len(line_buffer))
                End If

                line_buffer = ""
                ' The pinned state is copied once so that every row in this loop sees the same
                ' value.
                point_pinned = kontextlabel_point_pinned
                ' The loop starts at -1. Row -1 carries the pinned point from list 1, or empty
                ' fields when nothing is pinned. Rows 0 to Count-1 carry the points of list 2,
                ' with torque taken from list 3 at the same index. SLK_laden recognises the
                ' leading "-1" and reads that row back as the pinned point.
                For I = -1 To Cursor_Crosshair_ZG(2, 0).Count - 1
                    Dim RPM_normalised As Integer = 0
                    Dim Iac_normalised As Integer = 0
                    Dim Tac As Double = 0


                    ' The pinned point is loaded first and then overwritten for real rows, so only
                    ' row -1 keeps it.
                    If point_pinned Then
                        akt_punkt.RPM = Math.Round(Cursor_Crosshair_ZG(1, 0)(0).X, 1)
                        akt_punkt.Iac = Math.Round(Cursor_Crosshair_ZG(1, 0)(0).Y, 1)
                    Else
                        akt_punkt.RPM = 0
                        akt_punkt.Iac = 0
                    End If
                    If I >= 0 Then
                        akt_punkt.RPM = Math.Round(Cursor_Crosshair_ZG(2, 0)(I).X, 1)
                        akt_punkt.Iac = Math.Round(Cursor_Crosshair_ZG(2, 0)(I).Y, 1)
                        Tac = Math.Round(Cursor_Crosshair_ZG(3, 0)(I).Y, 1)
                    End If

                    ' Scales RPM onto 0..255 and rounds it with CLng, which uses banker's
                    ' rounding. The trailing "* 10 \ 10" leaves the integer unchanged. Example:
                    ' with A_maxRPM = 10000 and RPM = 5000, the product is 127.5, which CLng
                    ' rounds to 128.
                    RPM_normalised = CLng(255 / A_maxRPM * akt_punkt.RPM) * 10 \ 10

                    ' Scales Iac onto 0..255 in the same way as the RPM.
                    Iac_normalised = CLng(255 / A_Amps * akt_punkt.Iac) * 10 \ 10

                    ' Field 0 is the row index. Row -1 becomes "-1", which SLK_laden treats as a
                    ' header-style line.
                    line_buffer = I.ToString("0") & ", "

                    ' An unpinned row -1 gets five empty fields, so every row keeps the same
                    ' column count.
                    If point_pinned Or I >= 0 Then

                        ' 1. RPM
                        line_buffer = line_buffer & akt_punkt.RPM.ToString("0.0") & ", "
                        '2. RPM normalisiert
                        line_buffer = line_buffer & RPM_normalised.ToString("0") & ", "
                        '3. Iac 
                        line_buffer = line_buffer & akt_punkt.Iac.ToString("0.0") & ", "
                        '4. Iac normalisiert
                        line_buffer = line_buffer & Iac_normalised.ToString("0") & ", "
                        '5. Drehmoment
                        line_buffer = line_buffer & (Tac).ToString("0.0") & ", "

                    Else
                        line_buffer &= ", "
                        line_buffer &= ", "
                        line_buffer &= ", "
                        line_buffer &= ", "
                        line_buffer &= ", "
                    End If

                    '==============================================================================
                    Dim Idc As Double = 0
                    Dim Pv As Double = 0
                    Dim Pmech As Double = 0
                    Dim ETA As Double = 0

                    ' Idc, Pmech and ETA come from the motor functions for a positive Iac and from
                    ' the generator functions for a negative one. Pv is computed for every point.
                    If akt_punkt.Iac > 0 Then
                        ' The functions receive RPM times pole pairs times π/30 as their speed.
                        ' Example: 3000 rpm with 4 pole pairs gives 3000 * 4 * π / 30 ≈ 1256.6.
                        Idc = F_Pdc_mot_R(akt_punkt.RPM * A_PolePairs * Math.PI / 30, akt_punkt.Iac)
                        Pmech = F_Pmech_mot_R(akt_punkt.RPM * A_PolePairs * Math.PI / 30, akt_punkt.Iac)
                        ' The efficiency factor is multiplied by 100 so that it is written as a
                        ' percentage.
                        ETA = F_ETA_sys_mot_R(akt_punkt.RPM * A_PolePairs * Math.PI / 30, akt_punkt.Iac) * 100
                    ElseIf akt_punkt.Iac < 0 Then
                        Idc = F_Pdc_gen_R(akt_punkt.RPM * A_PolePairs * Math.PI / 30, akt_punkt.Iac)
                        Pmech = F_Pmech_mot_R(akt_punkt.RPM * A_PolePairs * Math.PI / 30, akt_punkt.Iac)
                        ETA = F_ETA_sys_gen_R(akt_punkt.RPM * A_PolePairs * Math.PI / 30, akt_punkt.Iac) * 100
                    End If

                    ' When Iac is exactly 0, Idc, Pmech and ETA stay at their initial 0, while Pv
                    ' is still computed.
                    Pv = F_Pv_sys_R(akt_punkt.RPM * A_PolePairs * Math.PI / 30, akt_punkt.Iac)

                    ' The four derived values are written only for an existing point that
                    ' Point_in_Poly accepts for MKL_Area. Otherwise four empty fields keep the row
                    ' at 11 fields.
                    If (point_pinned Or I >= 0) AndAlso Point_in_Poly(MKL_Area, akt_punkt, 100) Then
                        line_buffer = line_buffer & ETA.ToString("0.0") & ", "
                        line_buffer = line_buffer & Idc.ToString("0.0") & ", "
                        line_buffer = line_buffer & Pv.ToString("0.0") & ", "
                        line_buffer = line_buffer & Pmech.ToString("0.0") & ", "
                    Else
                        line_buffer = line_buffer & ", , , , "
                    End If

                    ' Field 10 is the status letter: "A" when the tracked point's Z is -1,
                    ' otherwise "M". Row -1 always gets "M". SLK_laden sets Z = -1 again when it
                    ' reads an "A".
                    If I >= 0 Then
                        If Cursor_Crosshair_ZG(2, 0)(I).Z = -1 Then
                            line_buffer = line_buffer & "A"
                        Else
                            line_buffer = line_buffer & "M"
                        End If
                    Else
                        line_buffer &= "M"
                    End If
                    ' The semicolon closes field 10 for SLK_laden, and CRLF ends the row. The
                    ' parser resets its field counter on the LF.
                    line_buffer &= ";" & vbCrLf

                    ' Each character is stored as one byte, starting at the current end of the
                    ' data in the buffer.
                    For pz = 0 To Len(line_buffer) - 1
                        buffer(pz + buffer_laenge) = AscW(line_buffer(pz))
                    Next
                    ' After the For loop pz equals Len(line_buffer), one past its last index, so
                    ' buffer_laenge grows by exactly the row length.
                    buffer_laenge = buffer_laenge + pz
                    ' Rescans the whole buffer after each row and turns any comma not followed by
                    ' a space into a period, so "1500,5, " becomes "1500.5, ". Earlier rows are
                    ' already converted, so scanning them again changes nothing.
                    For pz = 0 To buffer_laenge
                        If (buffer(pz) = Asc(",") And buffer(pz + 1) <> Asc(" ")) Then
                            buffer(pz) = Asc(".")
                        End If
                    Next

                Next
                ' All rows are written in a single call after the loop, and the stream is then
                ' closed.
                If track.CanWrite Then

                    track.Write(buffer, 0, buffer_laenge)
                End If

                track.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens the file dialog in the last load directory, which is kept separately from the save
    ''' directory. Only a file with the .slk extension, compared case-insensitively, is parsed and
    ''' then redrawn; any other extension only updates the stored directory.
    ''' </summary>
    Sub TrackerOpenFile(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.DefaultExt = "slk"
        OpenFileDialog1.Filter = "slk files (*.slk)|*.slk"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.InitialDirectory = My.Settings.RPMlim_kurve_SLK_Verzeichnis_Load

        If Me.OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            My.Settings.RPMlim_kurve_SLK_Verzeichnis_Load = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)

            Dim Extension As String

            Extension = System.IO.Path.GetExtension(OpenFileDialog1.FileName)

            If (String.Compare(Extension, ".slk", True) = 0) Then ' Dies ist ein "case-insensitive" Vergleich und liefert "0", wenn die beiden übereinstimmen
                ' SLK_laden reads this shared stream and closes it.
                SLK = OpenFileDialog1.OpenFile()

                SLK_laden()
                Set_Zedgraph_Polygons()

            End If
        End If


    End Sub

    ''' <summary>
    ''' Parses an .slk file byte by byte. It fills list 2 with (RPM, Iac) points and list 3 with
    ''' (RPM, torque) points, restores the pinned point into cursorlabel_punkt, and reads the stored
    ''' file identifier.
    ''' </summary>
    Private Sub SLK_laden()
        Dim bw() As Byte
        Dim pz As Integer
        Dim Zeilen_RPM As Double
        Dim minus_sign As Byte
        Dim Dateien_gespeichert As String
        Dim kommaerkanntx As Boolean
        Dim sicherheitsfileload As Boolean
        Dim Dateien_aktuell As String
        Dim Servo_buffer(256) As Byte
        Dim Feldnummer As Byte
        Dim Zahlenwert As Double

        If SLK Is Nothing Then Exit Sub

        ReDim bw(1000)

        ' The length comes from the file chosen in OpenFileDialog1, so SLK must be that file's
        ' stream. The extra 1000 bytes are zeros, so look-ahead reads such as bw(pz + 1) and the
        ' final pz = Länge stay inside the array.
        Dim Länge As Integer = FileLen(OpenFileDialog1.FileName)

        ReDim bw(Länge + 1000)
        SLK.Read(bw, 0, Länge)

        SLK.Close()


        Feldnummer = 0
        Zeilen_RPM = 0

        Dateien_gespeichert = ""
        Dateien_aktuell = ""

        kommaerkanntx = False
        ' The three point lists are emptied before parsing, so a load replaces the tracked points
        ' instead of appending to them.
        Cursor_Crosshair_ZG(1, 0).Clear()
        Cursor_Crosshair_ZG(2, 0).Clear()
        Cursor_Crosshair_ZG(3, 0).Clear()

        sicherheitsfileload = False

        Dateien_aktuell = ""
        ' Builds the current identifier exactly as SLK_save does, including the device query, so
        ' it can be compared with header line -4.
        For f As Integer = 0 To 7
            If (LORMETRO.Parameterfile(f) >= 32) Then
                Dateien_aktuell = Dateien_aktuell & Chr(LORMETRO.Parameterfile(f))
            End If
        Next
        Dateien_aktuell &= ".slc "
        For f As Integer = 0 To 31
            If (LORMETRO.Servofile(f) >= 32) Then
                Dateien_aktuell = Dateien_aktuell & Chr(LORMETRO.Servofile(f))
            End If
        Next
        ReDim Servo_buffer(256)
        LORMETRO.T1_Tick = 0
        LORMETRO.LORMETRO_DLL.COM_G(24, Servo_buffer)
        If (Servo_buffer(4) = 161 Or Servo_buffer(4) = 0) Then
            Dateien_aktuell = Dateien_aktuell & ".slp"
        Else
            Dateien_aktuell = Dateien_aktuell & ".dat"
        End If

        ' Each data row is "index, RPM, RPM norm, Iac, Iac norm, torque, ETA, Idc, Pv, Pmech,
        ' A|M;". Feldnummer counts separators, and when a comma or semicolon arrives, the value
        ' just read belongs to field Feldnummer. Field 1 is kept, field 3 pairs Iac with it,
        ' field 5 pairs torque with it, and field 10 holds the status letter.
        While pz <= Länge
            ' A comma or semicolon closes a field. Example row "3, 1500.5, 38, 12.0, 31, 4.2,
            ' ...": the comma after 3 moves to field 1, 1500.5 becomes Zeilen_RPM, field 3 adds
            ' (1500.5, 12.0) to list 2, and field 5 adds (1500.5, 4.2) to list 3. Empty fields
            ' close with value 0 and are ignored.
            If (bw(pz) = Asc(",") Or bw(pz) = Asc(";")) Then ' Kopfdaten auslesen und prüfen
                ' A minus sign seen inside a field is applied only when that field closes. For
                ' example, "-12.0" is collected as 12.0 and stored as -12.0.
                If (minus_sign = 1) Then
                    Zahlenwert = -Zahlenwert
                    minus_sign = 0
                End If
                If (Feldnummer = 1) Then
                    Zeilen_RPM = Math.Round(Zahlenwert, 1)
                ElseIf (Feldnummer = 3) Then
                    Cursor_Crosshair_ZG(2, 0).Add2(Zeilen_RPM, Math.Round(Zahlenwert, 1))
                ElseIf (Feldnummer = 5) Then
                    Cursor_Crosshair_ZG(3, 0).Add2(Zeilen_RPM, Math.Round(Zahlenwert, 1))
                ElseIf (Feldnummer = 10) Then
                    ' Field 10 closes at the semicolon, so the byte before it is the status
                    ' letter. "A" marks the point just added to list 2.
                    If (bw(pz - 1) = Asc("A")) Then
                        Cursor_Crosshair_ZG(2, 0)(Cursor_Crosshair_ZG(2, 0).Count - 1).Z = -1
                    End If
                End If
                Feldnummer = Feldnummer + 1
                Zahlenwert = 0
            ElseIf (bw(pz) = Asc(vbLf)) Then
                Feldnummer = 0
                Zahlenwert = 0
            ElseIf (bw(pz) = Asc(" ")) Then
                ' A space ends field 0 only if a number has been read before any comma. After a
                ' comma the counter is already above 0, so the space after ", " is skipped.
                If (Feldnummer = 0 And Zahlenwert > 0) Then
                    Feldnummer = Feldnummer + 1
                    Zahlenwert = 0
                End If
            ElseIf (bw(pz) = Asc("-")) Then
                If (Feldnummer = 0) Then 'Wenn eine Zeile mit Minuszahl beginnt, ist entweder ein Fehler aufgetreten, oder es wurde ein Kopfdatum gefunden
                    ' The "-1" row is parsed by this inner loop up to its LF. Here
                    ' sicherheitsfileload is set by the first digit after field 0, and commas
                    ' count fields only after that. A row without digits, meaning no pinned point,
                    ' therefore sets nothing and leaves kontextlabel_point_pinned unchanged.
                    If (bw(pz + 1) = Asc("1")) Then
                        sicherheitsfileload = False
                        While bw(pz) <> Asc(vbLf)
                            If (bw(pz) = Asc(",")) Then
                                If sicherheitsfileload Then
                                    If (Feldnummer = 1) Then
                                        cursorlabel_punkt.RPM = Math.Round(Zahlenwert, 1)
                                    End If
                                    If (Feldnummer = 3) Then
                                        kontextlabel_point_pinned = True
                                        cursorlabel_punkt.Iac = Math.Round(Zahlenwert, 1)
                                    End If

                                    Feldnummer = Feldnummer + 1
                                    Zahlenwert = 0

                                End If
                            End If


                            If (bw(pz) = Asc(" ")) Then
                                If (Feldnummer = 0 And Zahlenwert > 0) Then
                                    Feldnummer = Feldnummer + 1
                                    Zahlenwert = 0
                                End If
                            End If
                            ' Only one digit after the decimal point is supported. The next digit
                            ' adds a tenth and clears the flag, so "12.5" becomes 12 + 0.5.
                            ' SLK_save writes exactly one decimal.
                            If (bw(pz) = Asc(".")) Then
                                kommaerkanntx = True
                            End If
                            If (bw(pz) >= Asc("0") And bw(pz) <= Asc("9")) Then
                                If Feldnummer > 0 Then sicherheitsfileload = True
                                If kommaerkanntx = False Then
                                    Zahlenwert = ((Zahlenwert * 10) + (bw(pz) - Asc("0")))
                                Else
                                    kommaerkanntx = False 'sollte auch funktionieren, wenn mehrere durch Komma getrennte zahlen vorhanden sind
                                    Zahlenwert = Zahlenwert + ((bw(pz) - Asc("0")) / 10)
                                End If
                            End If
                            pz = pz + 1
                        End While
                        ' The inner loop stops on the LF and the outer step then moves past it
                        ' without reaching the LF branch. The field counter is therefore reset
                        ' here.
                        Feldnummer = 0
                    ElseIf (bw(pz + 1) = Asc("4")) Then
                        ' Skips the four characters "-4, " and collects the rest of the line up to
                        ' LF, leaving out a CR.
                        pz = pz + 4
                        Dateien_gespeichert = ""
                        While bw(pz) <> Asc(vbLf)
                            If bw(pz) <> Asc(vbCr) Then Dateien_gespeichert = Dateien_gespeichert & Chr(bw(pz))
                            pz = pz + 1
                        End While
                    Else
                        ' Header lines other than -1 and -4 are skipped up to their LF. Commas or
                        ' minus signs in the comment or timestamp therefore never count as fields.
                        While bw(pz) <> Asc(vbLf)
                            pz = pz + 1
                        End While
                    End If
                Else
                    ' A minus after field 0 marks the current value as negative. It is applied
                    ' when the field closes.
                    minus_sign = 1
                End If
            ElseIf (bw(pz) = Asc(".")) Then
                ' Same single-decimal rule as the inner loop: only the first digit after the point
                ' counts as tenths.
                kommaerkanntx = True
            ElseIf (bw(pz) >= Asc("0") And bw(pz) <= Asc("9")) Then
                If kommaerkanntx = False Then
                    Zahlenwert = ((Zahlenwert * 10) + (bw(pz) - Asc("0")))
                Else
                    kommaerkanntx = False
                    Zahlenwert = Zahlenwert + ((bw(pz) - Asc("0")) / 10)
                End If
            End If
            pz = pz + 1
        End While
        ' Plain string equality, so the text after "-4, " must match the current identifier
        ' character for character.
        If Dateien_gespeichert = Dateien_aktuell Then sicherheitsfileload = True 'oft werden slk dateien ohne richtige compilierung gespeichert...

    End Sub

    ''' <summary>
    ''' Empties all four point lists and unpins the point. The chart is not redrawn here.
    ''' </summary>
    Sub TrackerClear(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor_Crosshair_ZG(0, 0).Clear()
        Cursor_Crosshair_ZG(1, 0).Clear()
        Cursor_Crosshair_ZG(2, 0).Clear()
        Cursor_Crosshair_ZG(3, 0).Clear()
        kontextlabel_point_pinned = False
    End Sub

    ''' <summary>
    ''' Runs only after RPMlim_kurve_geladen is 1. It hides seven display controls on TabPage1 and
    ''' shows them on every other page. Tabs are matched with Is, which compares string references
    ''' and holds when the selected tab is that page itself.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If RPMlim_kurve_geladen = 1 Then
            If (TabControl1.SelectedTab.Text Is TabPage1.Text) Then

                CheckBox6.Visible = False
                CheckBox7.Visible = False
                NumericUpDown13.Visible = False
                NumericUpDown14.Visible = False
                Label17.Visible = False
                Label18.Visible = False
                CheckBox4.Visible = False

            Else
                CheckBox6.Visible = True
                CheckBox7.Visible = True
                NumericUpDown13.Visible = True
                NumericUpDown14.Visible = True
                Label17.Visible = True
                Label18.Visible = True
                CheckBox4.Visible = True

            End If

            If (TabControl1.SelectedTab.Text Is TabPage1.Text) Then
                ' is_menu follows the page order 1 to 10. TabPage1 uses a fixed saturation of 30,
                ' and the other pages take it from NumericUpDown13.
                is_menu = 1
                Saettigung_Farben = 30
            ElseIf (TabControl1.SelectedTab.Text Is TabPage2.Text) Then
                is_menu = 2

                ' Pages 2 to 4 take an absolute step of 10, 5, 2 or 1 from their radio buttons. If
                ' no button is checked, Schrittweite keeps its previous value. The bounds and
                ' highlight value come from that page's spinners.
                If RadioButton_EM10.Checked Then
                    Schrittweite = 10
                ElseIf RadioButton_EM5.Checked Then
                    Schrittweite = 5
                ElseIf RadioButton_EM2.Checked Then
                    Schrittweite = 2
                ElseIf RadioButton_EM1.Checked Then
                    Schrittweite = 1
                End If

                Obergrenze = NumericUpDown_EM1.Value
                Untergrenze = NumericUpDown_EM2.Value
                highlight = NumericUpDown_EM3.Value


                Saettigung_Farben = NumericUpDown13.Value
            ElseIf (TabControl1.SelectedTab.Text Is TabPage3.Text) Then
                is_menu = 3

                If RadioButton_EE10.Checked Then
                    Schrittweite = 10
                ElseIf RadioButton_EE5.Checked Then
                    Schrittweite = 5
                ElseIf RadioButton_EE2.Checked Then
                    Schrittweite = 2
                ElseIf RadioButton_EE1.Checked Then
                    Schrittweite = 1
                End If

                Obergrenze = NumericUpDown_EE1.Value
                Untergrenze = NumericUpDown_EE2.Value
                highlight = NumericUpDown_EE3.Value


                Saettigung_Farben = NumericUpDown13.Value
            ElseIf (TabControl1.SelectedTab.Text Is TabPage4.Text) Then
                is_menu = 4

                If RadioButton_ES10.Checked Then
                    Schrittweite = 10
                ElseIf RadioButton_ES5.Checked Then
                    Schrittweite = 5
                ElseIf RadioButton_ES2.Checked Then
                    Schrittweite = 2
                ElseIf RadioButton_ES1.Checked Then
                    Schrittweite = 1
                End If

                Obergrenze = NumericUpDown_ES1.Value
                Untergrenze = NumericUpDown_ES2.Value
                highlight = NumericUpDown_ES3.Value

                Saettigung_Farben = NumericUpDown13.Value
            ElseIf (TabControl1.SelectedTab.Text Is TabPage5.Text) Then
                is_menu = 5

                ' Pages 5 to 10 give the step as a percentage of Obergrenze, with the lower bound
                ' fixed at 0. Example: Obergrenze 2000 with 5% gives 2000 / 100 * 5 = 100.
                If RadioButton_PM10.Checked Then
                    Schrittweite_prozent = 10
                ElseIf RadioButton_PM5.Checked Then
                    Schrittweite_prozent = 5
                ElseIf RadioButton_PM2.Checked Then
                    Schrittweite_prozent = 2
                ElseIf RadioButton_PM1.Checked Then
                    Schrittweite_prozent = 1
                End If

                Obergrenze = NumericUpDown_PM1.Value
                Schrittweite = Obergrenze / 100.0 * Schrittweite_prozent
                Untergrenze = 0
                highlight = NumericUpDown_PM3.Value

                Saettigung_Farben = NumericUpDown13.Value
            ElseIf (TabControl1.SelectedTab.Text Is TabPage6.Text) Then
                is_menu = 6

                If RadioButton_PE10.Checked Then
                    Schrittweite_prozent = 10
                ElseIf RadioButton_PE5.Checked Then
                    Schrittweite_prozent = 5
                ElseIf RadioButton_PE2.Checked Then
                    Schrittweite_prozent = 2
                ElseIf RadioButton_PE1.Checked Then
                    Schrittweite_prozent = 1
                End If


                Obergrenze = NumericUpDown_PE1.Value
                Schrittweite = Obergrenze / 100.0 * Schrittweite_prozent
                Untergrenze = 0
                highlight = NumericUpDown_PE3.Value

                Saettigung_Farben = NumericUpDown13.Value
            ElseIf (TabControl1.SelectedTab.Text Is TabPage7.Text) Then
                is_menu = 7

                If RadioButton_PS10.Checked Then
                    Schrittweite_prozent = 10
                ElseIf RadioButton_PS5.Checked Then
                    Schrittweite_prozent = 5
                ElseIf RadioButton_PS2.Checked Then
                    Schrittweite_prozent = 2
                ElseIf RadioButton_PS1.Checked Then
                    Schrittweite_prozent = 1
                End If

                Obergrenze = NumericUpDown_PS1.Value
                Schrittweite = Obergrenze / 100.0 * Schrittweite_prozent
                Untergrenze = 0
                highlight = NumericUpDown_PS3.Value

                Saettigung_Farben = NumericUpDown13.Value
            ElseIf (TabControl1.SelectedTab.Text Is TabPage8.Text) Then
                is_menu = 8

                If RadioButton_PVM10.Checked Then
                    Schrittweite_prozent = 10
                ElseIf RadioButton_PVM5.Checked Then
                    Schrittweite_prozent = 5
                ElseIf RadioButton_PVM2.Checked Then
                    Schrittweite_prozent = 2
                ElseIf RadioButton_PVM1.Checked Then
                    Schrittweite_prozent = 1
                End If

                Obergrenze = NumericUpDown_PVM1.Value
                Schrittweite = Obergrenze / 100.0 * Schrittweite_prozent
                Untergrenze = 0
                highlight = NumericUpDown_PVM3.Value

                Saettigung_Farben = NumericUpDown13.Value
            ElseIf (TabControl1.SelectedTab.Text Is TabPage9.Text) Then
                is_menu = 9

                If RadioButton_PVE10.Checked Then
                    Schrittweite_prozent = 10
                ElseIf RadioButton_PVE5.Checked Then
                    Schrittweite_prozent = 5
                ElseIf RadioButton_PVE2.Checked Then
                    Schrittweite_prozent = 2
                ElseIf RadioButton_PVE1.Checked Then
                    Schrittweite_prozent = 1
                End If

                Obergrenze = NumericUpDown_PVE1.Value
                Schrittweite = Obergrenze / 100.0 * Schrittweite_prozent
                Untergrenze = 0
                highlight = NumericUpDown_PVE3.Value

                Saettigung_Farben = NumericUpDown13.Value
            ElseIf (TabControl1.SelectedTab.Text Is TabPage10.Text) Then
                is_menu = 10

                If RadioButton_PVS10.Checked Then
                    Schrittweite_prozent = 10
                ElseIf RadioButton_PVS5.Checked Then
                    Schrittweite_prozent = 5
                ElseIf RadioButton_PVS2.Checked Then
                    Schrittweite_prozent = 2
                ElseIf RadioButton_PVS1.Checked Then
                    Schrittweite_prozent = 1
                End If

                Obergrenze = NumericUpDown_PVS1.Value
                Schrittweite = Obergrenze / 100.0 * Schrittweite_prozent
                Untergrenze = 0
                highlight = NumericUpDown_PVS3.Value

                Saettigung_Farben = NumericUpDown13.Value
            End If

            ' The palette is rebuilt after the new saturation is set, and the chart is then
            ' redrawn.
            Farbpalette()
            Set_Zedgraph_Polygons()

        End If
    End Sub

    ''' <summary>
    ''' Ignored until RPMlim_kurve_geladen is 1. Afterwards it rebuilds the palette from the new
    ''' saturation and redraws the chart.
    ''' </summary>
    Private Sub NumericUpDown13_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown13.ValueChanged
        If RPMlim_kurve_geladen = 1 Then
            Saettigung_Farben = NumericUpDown13.Value
            Farbpalette()
            Set_Zedgraph_Polygons()
        End If
    End Sub

    Private Sub NumericUpDown14_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown14.ValueChanged
        If RPMlim_kurve_geladen = 1 Then
            ' F_Map receives the spinner's 0..100 range and the 0..255 alpha range for the
            ' outline. Only a redraw follows, without a palette rebuild.
            AlphaWert_Umrandung = F_Map(NumericUpDown14.Value, 0, 100, 0, 255)
            Set_Zedgraph_Polygons()
        End If
    End Sub

    ''' <summary>
    ''' When checked, it enables and shows thirteen spinners and their thirteen labels, and hides
    ''' CheckBox3. When unchecked, it disables the spinners but leaves them and the labels visible,
    ''' and shows CheckBox3. CheckBox3 ends up unchecked in both cases.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            NumericUpDown1.Enabled = True
            NumericUpDown2.Enabled = True
            NumericUpDown3.Enabled = True
            NumericUpDown4.Enabled = True
            NumericUpDown5.Enabled = True
            NumericUpDown7.Enabled = True
            NumericUpDown8.Enabled = True
            NumericUpDown9.Enabled = True
            NumericUpDown12.Enabled = True
            NumericUpDown15.Enabled = True
            NumericUpDown28.Enabled = True
            NumericUpDown29.Enabled = True
            NumericUpDown30.Enabled = True

            NumericUpDown1.Visible = True
            NumericUpDown2.Visible = True
            NumericUpDown3.Visible = True
            NumericUpDown4.Visible = True
            NumericUpDown5.Visible = True
            NumericUpDown7.Visible = True
            NumericUpDown8.Visible = True
            NumericUpDown9.Visible = True
            NumericUpDown12.Visible = True
            NumericUpDown15.Visible = True
            NumericUpDown28.Visible = True
            NumericUpDown29.Visible = True
            NumericUpDown30.Visible = True

            Label4.Visible = True
            Label9.Visible = True
            Label5.Visible = True
            Label1.Visible = True
            Label2.Visible = True
            Label8.Visible = True
            Label3.Visible = True
            Label7.Visible = True
            Label13.Visible = True
            Label15.Visible = True
            Label50.Visible = True
            Label51.Visible = True
            Label52.Visible = True
            CheckBox3.Visible = False
            CheckBox3.Checked = False
        Else
            NumericUpDown1.Enabled = False
            NumericUpDown2.Enabled = False
            NumericUpDown3.Enabled = False
            NumericUpDown4.Enabled = False
            NumericUpDown5.Enabled = False
            NumericUpDown7.Enabled = False
            NumericUpDown8.Enabled = False
            NumericUpDown9.Enabled = False
            NumericUpDown12.Enabled = False
            NumericUpDown15.Enabled = False
            NumericUpDown28.Enabled = False
            NumericUpDown29.Enabled = False
            NumericUpDown30.Enabled = False

            CheckBox3.Visible = True
            CheckBox3.Checked = False
        End If
    End Sub


End Class
