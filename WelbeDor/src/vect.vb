' Draws a vector diagram on a ZedGraph pane: two dashed reference circles around the origin, plus
' arrows in a coordinate space of about ±32767. Timer1_prog is the drawing entry point, and it is
' not wired to any event in this class. While boot_start is 0, it takes arrow records from a
' vector file, trying drive T first and then drive C, and deletes the file after reading it. If
' neither file exists, it gets a parameter block through COM_VECT and draws voltage and current
' phasors from it. Each pass clears GraphObjList, adds arrows through zeiger and refreshes once.
' Window bounds are restored from My.Settings on load and saved on close.
Imports ZedGraph

Public Class vect


    ''' <summary>
    ''' Set in vect_Load. zeiger and Timer1_prog use it, so they must not run before the form has
    ''' loaded.
    ''' </summary>
    Dim myPane_VC As GraphPane

    ' byte-array für FormVector
    Dim databytearray(200) As Byte
    ''' <summary>
    ''' Byte count of the last vector file read; it bounds the record loop in Timer1_prog.
    ''' </summary>
    Dim Länge As UInteger


    Public Sub New()
        InitializeComponent()
        ' Hooks the tooltip callback so that hovering over a circle point shows its coordinates
        ' instead of ZedGraph's default text.
        AddHandler zg1.PointValueEvent, AddressOf MyPointValueEvent
    End Sub

    ''' <summary>
    ''' ZedGraph passes the hovered curve and point index; "f0" rounds both values to whole numbers.
    ''' </summary>
    Private Function MyPointValueEvent(ByVal sender As ZedGraphControl, ByVal pane As GraphPane, ByVal curve As CurveItem, ByVal iPt As Integer) As String
        ' Tooltip: X- und Y-Wert des Punktes (32767 = äußerer Kreis).
        Return "X: " & curve(iPt).X.ToString("f0") & "  Y: " & curve(iPt).Y.ToString("f0")
    End Function

    Public Sub vect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Point.IsEmpty is true only for (0,0), so a window saved at exactly that position keeps
        ' its designer bounds.
        If Not My.Settings.vect_position.IsEmpty Then
            Me.Size = My.Settings.vect_size
            Me.Location = My.Settings.vect_position
            Me.WindowState = My.Settings.vect_state
        End If

        myPane_VC = zg1.GraphPane
        ' Clearing first leaves the two circle curves as the only curves on the pane.
        myPane_VC.CurveList.Clear()
        myPane_VC.Title.Text = My.Resources.Resource1.UIVektoren
        myPane_VC.XAxis.Title.Text = ""
        myPane_VC.YAxis.Title.Text = ""
        myPane_VC.XAxis.IsVisible = True
        myPane_VC.YAxis.IsVisible = True
        ' Crossing at 0 puts both axes through the origin, the common tail point of the current
        ' and voltage arrows.
        myPane_VC.XAxis.Cross = 0
        myPane_VC.YAxis.Cross = 0
        myPane_VC.YAxis.Scale.MagAuto = False
        myPane_VC.XAxis.Scale.MagAuto = False
        myPane_VC.XAxis.MajorTic.IsAllTics = False
        myPane_VC.XAxis.MinorTic.IsAllTics = False
        myPane_VC.YAxis.MajorTic.IsAllTics = False
        myPane_VC.YAxis.MinorTic.IsAllTics = False
        myPane_VC.XAxis.Scale.IsVisible = False
        myPane_VC.YAxis.Scale.IsVisible = False
        ' ±32767 × 1.1 gives about ±36044, so the outer circle at 32767 keeps a 10% margin and
        ' arrows scaled to 0x7FFF end on it.
        myPane_VC.XAxis.Scale.Min = -(2 ^ 15 - 1) * 1.1
        myPane_VC.XAxis.Scale.Max = (2 ^ 15 - 1) * 1.1
        myPane_VC.YAxis.Scale.Max = (2 ^ 15 - 1) * 1.1
        myPane_VC.YAxis.Scale.Min = -(2 ^ 15 - 1) * 1.1
        Dim myCurve1 As LineItem
        For i As Integer = 0 To 200
            ' Each RadarPointList spreads its 201 points at equal angles around the origin at the
            ' given radius. For the inner circle, / binds tighter than -, so the radius is 16384 −
            ' 0.5 = 16383.5, about half the outer one.
            scaleCircleList1.Add(2 ^ 14 - 1 / 2, 1)
            scaleCircleList2.Add(2 ^ 15 - 1, 1)
        Next
        ' Both circles are black, have no symbols and use a dash of 6 on and 3 off; smoothing
        ' rounds the polygon edges.
        myCurve1 = myPane_VC.AddCurve("", scaleCircleList1, Color.Black, SymbolType.None)
        myCurve1.Line.IsSmooth = True
        myCurve1.Line.SmoothTension = 0.6F
        myCurve1.Line.Style = Drawing2D.DashStyle.Custom
        myCurve1.Line.DashOff = 3
        myCurve1.Line.DashOn = 6
        myCurve1 = myPane_VC.AddCurve("", scaleCircleList2, Color.Black, SymbolType.None)
        myCurve1.Line.IsSmooth = True
        myCurve1.Line.SmoothTension = 0.6F
        myCurve1.Line.Style = Drawing2D.DashStyle.Custom
        myCurve1.Line.DashOff = 3
        myCurve1.Line.DashOn = 6
        ' Sizes the control before the first refresh so the diagram starts out square.
        SetSize()
        zg1.Refresh()
    End Sub


    Private Sub vect_Resize(
    ByVal sender As Object,
    ByVal e As System.EventArgs) Handles MyBase.Resize

        SetSize()

    End Sub

    ''' <summary>
    ''' Keeps the graph square with a 10-pixel margin; the side is the smaller client dimension
    ''' minus 20. Example: a 500×400 client gives 480 and 380, so the else branch makes the graph
    ''' 380×380 at (10,10).
    ''' </summary>
    Sub SetSize()

        Dim small_rect As New Size()

        zg1.Location = New Point(10, 10)

        If Me.ClientRectangle.Width - 20 < Me.ClientRectangle.Height - 20 Then
            small_rect.Width = ClientRectangle.Width - 20
            small_rect.Height = ClientRectangle.Width - 20
        Else
            small_rect.Width = ClientRectangle.Height - 20
            small_rect.Height = ClientRectangle.Height - 20
        End If
        zg1.Size = small_rect

    End Sub

    ''' <summary>
    ''' Does nothing with the menu it is handed, so ZedGraph's standard context menu stays
    ''' unchanged.
    ''' </summary>
    Private Sub MyContextMenuBuilder(ByVal control As ZedGraphControl,
                                     ByVal menu As ContextMenuStrip,
                                     ByVal mousePt As Point,
                                     ByVal objState As ZedGraphControl.ContextMenuObjectState) Handles zg1.ContextMenuBuilder
        ' Nothing in here
    End Sub

    Private Sub zg1_ZoomEvent(ByVal control As ZedGraphControl,
                                  ByVal oldState As ZoomState, ByVal newState As ZoomState) Handles zg1.ZoomEvent

        ' Repeats the axis set-up of vect_Load after every zoom.
        myPane_VC.XAxis.IsVisible = True
        myPane_VC.YAxis.IsVisible = True
        myPane_VC.XAxis.Cross = 0
        myPane_VC.YAxis.Cross = 0
        myPane_VC.XAxis.MajorTic.IsAllTics = False
        myPane_VC.XAxis.MinorTic.IsAllTics = False
        myPane_VC.YAxis.MajorTic.IsAllTics = False
        myPane_VC.YAxis.MinorTic.IsAllTics = False
        myPane_VC.XAxis.Scale.IsVisible = False
        myPane_VC.YAxis.Scale.IsVisible = False

    End Sub

    ''' <summary>
    ''' Adds one arrow from (x1,y1) to (x2,y2) in axis units, with a head size of 2 and a line width
    ''' of 4. Colour 0 is red, 1 blue, 2 green and 3 black; any other value adds nothing. It does
    ''' not refresh, so callers refresh once after a batch. Single arguments passed here are
    ''' converted to the ByRef Integer parameters with VB rounding.
    ''' </summary>
    Sub zeiger(ByRef x1 As Integer, ByRef y1 As Integer, ByRef x2 As Integer, ByRef y2 As Integer, ByRef farbe As Byte)
        If farbe = 0 Then
            Dim vektor As ArrowObj = New ArrowObj(Color.Red, 2, x1, y1, x2, y2)
            myPane_VC.GraphObjList.Add(vektor)
            vektor.Line.Width = 4
        ElseIf farbe = 1 Then
            Dim vektor As ArrowObj = New ArrowObj(Color.Blue, 2, x1, y1, x2, y2)
            myPane_VC.GraphObjList.Add(vektor)
            vektor.Line.Width = 4
        ElseIf farbe = 2 Then
            Dim vektor As ArrowObj = New ArrowObj(Color.Green, 2, x1, y1, x2, y2)
            myPane_VC.GraphObjList.Add(vektor)
            vektor.Line.Width = 4
        ElseIf farbe = 3 Then
            Dim vektor As ArrowObj = New ArrowObj(Color.Black, 2, x1, y1, x2, y2)
            myPane_VC.GraphObjList.Add(vektor)
            vektor.Line.Width = 4
        End If

    End Sub

    Private Sub vect_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        ' Size and location are stored only in the Normal state, so maximised or minimised bounds
        ' never replace the restore bounds; the state itself is always stored.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.vect_size = Me.Size
            My.Settings.vect_position = Me.Location
        End If
        My.Settings.vect_state = Me.WindowState
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' These fields hold the last decoded parameter block and the values derived from it. Because
    ''' they live at class level, they survive between COM_VECT calls, and Timer1_prog reads them to
    ''' place the arrows.
    ''' </summary>
    Dim V_MaxRPM As Single
    Dim V_msRPM As Single
    Dim V_KE As Single
    Dim V_PP As Byte
    Dim V_msIQ As Single
    Dim V_msID As Single
    Dim V_R As Single

    Dim V_L As Single
    Dim V_Amps As Single
    Dim V_Up As Single
    Dim V_Omega As Single
    Dim V_IQ As Single
    Dim V_ID As Single
    Dim V_IQR As Single
    Dim V_IDR As Single
    Dim V_IQWL As Single
    Dim V_IDWL As Single
    Dim V_A As Single
    Dim V_B As Single
    Dim V_U1 As Single
    Dim V_AR As Single
    Dim V_BR As Single
    Dim V_UR As Single
    Dim V_Scale As Single
    Dim V_UQ As Single
    Dim V_UD As Single
    ''' <summary>
    ''' Scratch value for building a little-endian 16-bit word before it is converted to a signed
    ''' value.
    ''' </summary>
    Dim Rohwert As Integer

    ''' <summary>
    ''' Fills a 257-byte buffer through the LORMETRO DLL and decodes the little-endian 16-bit fields
    ''' from offset 3 onward. It then builds the voltage phasor components and picks V_Scale so that
    ''' the longest of U1, UR and |Up| maps to 0x7FFF.
    ''' </summary>
    Sub COM_VECT()
        Dim myParaArr(256) As Byte
        LORMETRO.LORMETRO_DLL.Com_VECT(myParaArr)
        ' When myParaArr(1) is 8 or less, every value keeps what the previous call left, and the
        ' scale below is worked out from those values again.
        If myParaArr(1) > 8 Then

            V_MaxRPM = myParaArr(3) + myParaArr(4) * 256
            ' Signed fields: bytes 18 and FC give 0xFC18 = 64536, which is above 32767, so 64536 −
            ' 65536 = −1000.
            Rohwert = myParaArr(5) + myParaArr(6) * 256
            If (Rohwert > 32767) Then Rohwert = Rohwert - 65536
            V_msRPM = Rohwert
            ' The divisions fix the decimal places: a raw 1500 gives V_KE = 1.5, and a raw 2500 in
            ' the V_L field gives 0.0025.
            V_KE = (myParaArr(7) + myParaArr(8) * 256) / 1000
            V_PP = myParaArr(9)
            Rohwert = myParaArr(10) + myParaArr(11) * 256
            If (Rohwert > 32767) Then Rohwert = Rohwert - 65536
            V_msIQ = Rohwert
            Rohwert = myParaArr(12) + myParaArr(13) * 256
            If (Rohwert > 32767) Then Rohwert = Rohwert - 65536
            V_msID = Rohwert
            V_R = (myParaArr(14) + myParaArr(15) * 256) / 1000
            V_L = (myParaArr(16) + myParaArr(17) * 256) / 1000000
            V_Amps = myParaArr(18) + myParaArr(19) * 256
            Rohwert = myParaArr(20) + myParaArr(21) * 256
            If (Rohwert > 32767) Then Rohwert = Rohwert - 65536
            V_UQ = Rohwert
            Rohwert = myParaArr(22) + myParaArr(23) * 256
            If (Rohwert > 32767) Then Rohwert = Rohwert - 65536
            V_UD = Rohwert


            V_Up = (V_msRPM / &H2AAA) * (V_MaxRPM / 1000) * V_KE
            ' Multiplies the same speed product by V_PP; 2π/60 turns revolutions per minute into
            ' radians per second.
            V_Omega = (V_msRPM / &H2AAA) * (V_MaxRPM) * V_PP * 2 * Math.PI / 60
            ' Raw current divided by 4096, times V_Amps/10. Example: msIQ 2048 with Amps 100 gives
            ' 0.5 × 10 = 5.
            V_IQ = ((V_msIQ / 4096) * (V_Amps / 10))
            V_ID = ((V_msID / 4096) * (V_Amps / 10))
            V_IQR = ((V_msIQ / 4096) * (V_Amps / 10)) * V_R
            V_IDR = ((V_msID / 4096) * (V_Amps / 10)) * V_R
            V_IQWL = ((V_msIQ / 4096) * (V_Amps / 10)) * V_Omega * V_L
            V_IDWL = ((V_msID / 4096) * (V_Amps / 10)) * V_Omega * V_L

            ' A is the component along Up, drawn vertically, and B is the horizontal one. AR and
            ' BR are the same sums without the inductive terms, and U1 and UR are their lengths.
            V_A = V_Up + V_IQR + V_IDWL
            V_B = V_IDR - V_IQWL
            V_U1 = Math.Sqrt(V_A ^ 2 + V_B ^ 2)
            V_AR = V_Up + V_IQR
            V_BR = V_IDR
            V_UR = Math.Sqrt(V_AR ^ 2 + V_BR ^ 2)
        End If
        ' U1 sets the default scale. UR replaces it when UR is longer; otherwise |Up| does when it
        ' is longer. Example: U1 = 20 and UR = 25 give 32767/25 ≈ 1310.7, so the UR arrow ends on
        ' the outer circle.
        If V_U1 <> 0 Then V_Scale = &H7FFF / V_U1
        If (V_UR > V_U1) And (V_UR <> 0) Then
            V_Scale = &H7FFF / V_UR
        ElseIf (Math.Abs(V_Up) > V_U1) And (V_Up <> 0) Then
            V_Scale = &H7FFF / Math.Abs(V_Up)
        End If

    End Sub

    ''' <summary>
    ''' Field initialisers create the circle lists before vect_Load fills them.
    ''' </summary>
    Dim scaleCircleList1 As RadarPointList = New RadarPointList
    Dim scaleCircleList2 As RadarPointList = New RadarPointList


    Public Sub Timer1_prog()

        ' Nothing is drawn while boot_start is not 0.
        If LORMETRO.boot_start = 0 Then

            Dim TX1 As Integer = (0)
            Dim TY1 As Integer = (0)
            Dim TX2 As Integer = (0)
            Dim TY2 As Integer = (0)
            Dim farbe1 As Byte = (0)
            Dim lesedatei3 As System.IO.Stream
            ' The drive T file takes precedence; drive C is checked only when T has no file, and
            ' the DLL is used only when neither exists.
            If System.IO.File.Exists("T:\vect\vector.dat") Then
                ' Only whole 9-byte records are accepted. An empty file also passes, because 0 Mod
                ' 9 = 0: nothing is parsed, the file is deleted and only the circles remain.
                If FileLen("T:\vect\vector.dat") Mod 9 = 0 Then
                    ' A failure while opening or reading is swallowed before Delete is reached, so
                    ' the file stays, is closed again and is tried again on the next call.
                    Try
                        lesedatei3 = System.IO.File.Open("T:\vect\vector.dat", IO.FileMode.Open)
                        lesedatei3.Read(databytearray, 0, FileLen("T:\vect\vector.dat"))
                        Länge = FileLen("T:\vect\vector.dat")
                        lesedatei3.Close()
                        System.IO.File.Delete("T:\vect\vector.dat")

                        'ab hier skope zeichnen
                        myPane_VC.GraphObjList.Clear()
                        ' Byte offset of the current record; it advances by 9 each time.
                        Dim arrow_z As Int16
                        arrow_z = 0
                        While (arrow_z < Länge)
                            ' Each pass of this loop draws up to nine records, which is 81 bytes; it
                            ' stops at the end of the file's records.
                            For i As Integer = 0 To 8
                                If arrow_z >= Länge Then Exit While
                                ' A record is 9 bytes: x1, y1, x2 and y2 as signed 16-bit values with
                                ' the low byte first, then the colour byte. FF FF gives -1.
                                TX1 = databytearray(1 + arrow_z)
                                ' Bytes 00 80 give 0x8000 = 32768, which the next line turns into
                                ' −32768.
                                TX1 = (TX1 << 8) + databytearray(0 + arrow_z)
                                If (TX1 > 32767) Then TX1 = TX1 - 65536
                                TY1 = databytearray(3 + arrow_z)
                                TY1 = (TY1 << 8) + databytearray(2 + arrow_z)
                                If (TY1 > 32767) Then TY1 = TY1 - 65536
                                TX2 = databytearray(5 + arrow_z)
                                TX2 = (TX2 << 8) + databytearray(4 + arrow_z)
                                If (TX2 > 32767) Then TX2 = TX2 - 65536
                                TY2 = databytearray(7 + arrow_z)
                                TY2 = (TY2 << 8) + databytearray(6 + arrow_z)
                                If (TY2 > 32767) Then TY2 = TY2 - 65536
                                farbe1 = databytearray(8 + arrow_z)
                                arrow_z += 9
                                ' A colour byte above 3 still uses up its 9 bytes but adds no
                                ' arrow.
                                zeiger(TX1, TY1, TX2, TY2, farbe1)
                            Next
                        End While
                        ' One refresh after all arrows are added shows the whole set at once.
                        zg1.Refresh()
                    Catch ex As Exception

                    Finally
                        ' Also runs when an exception skips the Close inside Try; closing the
                        ' stream a second time has no effect.
                        If lesedatei3 IsNot Nothing Then lesedatei3.Close()
                    End Try
                End If
            ElseIf System.IO.File.Exists("C:\vect\vector.dat") Then
                ' Same parsing as the drive T branch, applied to the drive C file.
                If FileLen("C:\vect\vector.dat") Mod 9 = 0 Then
                    Try
                        lesedatei3 = System.IO.File.Open("C:\vect\vector.dat", IO.FileMode.Open)
                        lesedatei3.Read(databytearray, 0, FileLen("C:\vect\vector.dat"))
                        Länge = FileLen("C:\vect\vector.dat")
                        lesedatei3.Close()
                        System.IO.File.Delete("C:\vect\vector.dat")

                        'ab hier skope zeichnen
                        myPane_VC.GraphObjList.Clear()
                        Dim arrow_z As Int16
                        arrow_z = 0
                        While (arrow_z < Länge)
                            For i As Integer = 0 To 8
                                If arrow_z >= Länge Then Exit While
                                TX1 = databytearray(1 + arrow_z)
                                TX1 = (TX1 << 8) + databytearray(0 + arrow_z)
                                If (TX1 > 32767) Then TX1 = TX1 - 65536
                                TY1 = databytearray(3 + arrow_z)
                                TY1 = (TY1 << 8) + databytearray(2 + arrow_z)
                                If (TY1 > 32767) Then TY1 = TY1 - 65536
                                TX2 = databytearray(5 + arrow_z)
                                TX2 = (TX2 << 8) + databytearray(4 + arrow_z)
                                If (TX2 > 32767) Then TX2 = TX2 - 65536
                                TY2 = databytearray(7 + arrow_z)
                                TY2 = (TY2 << 8) + databytearray(6 + arrow_z)
                                If (TY2 > 32767) Then TY2 = TY2 - 65536
                                farbe1 = databytearray(8 + arrow_z)
                                arrow_z += 9
                                zeiger(TX1, TY1, TX2, TY2, farbe1)
                            Next
                        End While
                        zg1.Refresh()
                    Catch ex As Exception
                    Finally
                        If lesedatei3 IsNot Nothing Then lesedatei3.Close()
                    End Try
                End If

            Else


                myPane_VC.GraphObjList.Clear()
                COM_VECT()
                ' Three blue arrows form a chain: Up along the y axis, then on to (BR,AR), adding
                ' the resistive terms, then on to (B,A), adding the inductive ones, all scaled by
                ' the V_Scale from COM_VECT.
                zeiger(0, 0, 0, V_Up * V_Scale, 1)
                zeiger(0, V_Up * V_Scale, V_BR * V_Scale, V_AR * V_Scale, 1)
                zeiger(V_BR * V_Scale, V_AR * V_Scale, V_B * V_Scale, V_A * V_Scale, 1)
                ' The current arrow is normalised, so only its direction carries information.
                ' Example: msIQ 3 and msID 4 give a scale of 32767/5 = 6553.4 and an arrow tip at
                ' (26213.6, 19660.2), rounded to (26214, 19660).
                V_Scale = 0
                ' A zero current leaves the scale at 0, so a zero-length arrow is drawn instead of
                ' dividing by zero.
                If V_msID = 0 And V_msIQ = 0 Then
                Else
                    V_Scale = 32767 / Math.Sqrt(V_msIQ ^ 2 + V_msID ^ 2)
                End If
                zeiger(0, 0, V_msID * V_Scale, V_msIQ * V_Scale, 0)
                V_Scale = 0
                If V_UD = 0 And V_UQ = 0 Then
                Else
                    V_Scale = 32767 / Math.Sqrt(V_UQ ^ 2 + V_UD ^ 2)
                End If
                ' The green voltage arrow is normalised the same way and ends on the outer circle
                ' whenever UQ or UD is non-zero.
                zeiger(0, 0, V_UD * V_Scale, V_UQ * V_Scale, 2)

                zg1.Refresh()
            End If


        End If

    End Sub
End Class
