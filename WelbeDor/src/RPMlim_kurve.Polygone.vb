' Stores polygons as index lists into one shared point pool and groups them into areas. Points go
' into the pool Punktliste, polygons into Polygonliste holding only Pointer indices, and an Area
' holds indices of polygons in Polygonliste, all 1-based with slot 0 unused. Callers first fill a
' temporary Punktlist and then call Create_Area_from_List, which copies it into the pool and
' empties it for the next polygon. Areas are turned into ZedGraph point lists, intersected or
' point-tested with ClipperLib after scaling to integers, and shared fields such as
' TempPunktliste2, WKL_SP2_Index, ZG_Polygon_Counter and Sub_Polygone_Max carry results between
' calls. The remaining methods add an efficiency label and a framed status window to myPane_AP.
Partial Public Class RPMlim_kurve
    Inherits System.Windows.Forms.Form

    ' @ is_menu
    ' 0 - Wkl
    ' 1 - fixed torque curve through 2 points
    ' 2 - iq Markerlinie
    ' 3 - Torque Markerlinie
    ' 4 - ETA Markerlinie
    ' 5 - PV Markerlinie

    Friend Function Add_Point_to_Punktliste(ByRef P As Punkt, ByRef Liste As Punktlist) As Integer

        ' Grows by 10001 slots once Count reaches the last index, so the slot written below stays
        ' in range; an empty list is never grown here.
        If Liste.Count > 0 AndAlso Liste.Count >= (Liste.Punkte.Length - 1) Then ReDim Preserve Liste.Punkte(Liste.Punkte.Length + 10000)
        Liste.Count += 1
        ' A point with NaN in either coordinate is not stored. The returned index is then that of
        ' the previously stored point, or 0 for an empty list.
        If Double.IsNaN(P.RPM) Or Double.IsNaN(P.Iac) Then
            Liste.Count -= 1 : Return Liste.Count
        End If
        Liste.Punkte(Liste.Count).RPM = P.RPM
        Liste.Punkte(Liste.Count).Iac = P.Iac

        Return Liste.Count
    End Function
    ''' <summary>
    ''' Copies every point into the shared Punktliste and stores only its index (Pointer) in the new
    ''' polygon. The return type is UInt16, so more than 65535 polygons throw OverflowException on
    ''' return.
    ''' </summary>
    Private Function Add_Polygon_to_Polygonliste(ByRef TPLISTE As Punktlist) As UInt16
        Dim j As Integer
        Dim i As Integer

        ' Claims the next polygon slot and starts it with no points; the growth check follows, so
        ' this slot must already exist.
        Polygonliste.Count += 1
        Polygonliste.Polygone(Polygonliste.Count).Count = 0
        If Polygonliste.Count >= (Polygonliste.Polygone.Length - 1) Then
            ReDim Preserve Polygonliste.Polygone(Polygonliste.Polygone.Length + 1000)

            ' After growing, every slot without a point array gets 513 entries, so later polygons
            ' can be filled without allocating first.
            For i = 0 To Polygonliste.Polygone.Length - 1
                If Polygonliste.Polygone(i).Polygonpunkte Is Nothing Then ReDim Preserve Polygonliste.Polygone(i).Polygonpunkte(512)
            Next
        End If
        ' Enlarges this polygon's point array to the source count plus 100 when the source would
        ' not fit with 1-based indexing.
        If TPLISTE.Count >= (Polygonliste.Polygone(Polygonliste.Count).Polygonpunkte.Length - 1) Then ReDim Preserve Polygonliste.Polygone(Polygonliste.Count).Polygonpunkte(TPLISTE.Count + 100)


        ' Each source point is copied into Punktliste, and only its index there is kept, so
        ' polygons never hold coordinates themselves.
        For j = 1 To TPLISTE.Count
            Polygonliste.Polygone(Polygonliste.Count).Count += 1
            With Polygonliste.Polygone(Polygonliste.Count).Polygonpunkte(Polygonliste.Polygone(Polygonliste.Count).Count)
                .Pointer = Add_Point_to_Punktliste(TPLISTE.Punkte(j), Punktliste)
            End With
        Next


        Return Polygonliste.Count
    End Function
    Friend Sub Create_Area_from_List(ByRef TPLISTE As Punktlist, ByRef Area As Area)

        Area.Count += 1
        ' Doubles the polygon-index array when the area is about to reach its last slot.
        If Area.Count >= (Area.Polygon.Length - 1) Then ReDim Preserve Area.Polygon(Area.Polygon.Length * 2)

        Area.Polygon(Area.Count) = Add_Polygon_to_Polygonliste(TPLISTE)

        ' Emptying the source list lets the caller reuse it for the next polygon without clearing
        ' it first.
        TPLISTE.Count = 0
    End Sub
    ''' <summary>
    ''' Writes all polygons of an area into the single list Zedgraphlist(index, 0). With several
    ''' polygons, each one is framed by drops to Iac 0 at its first and last RPM, and the path ends
    ''' at the first polygon's start on that axis. Example: polygons (100,5),(200,6) and
    ''' (300,4),(400,3) give
    ''' (100,0),(100,5),(200,6),(200,0),(300,0),(300,4),(400,3),(400,0),(100,0).
    ''' </summary>
    Private Sub Create_Zedgraph_Polygon_from_Polygonlist(ByRef area As Area, ByRef Zedgraphlist As ZedGraph.PointPairList(,), ByVal index As Integer)
        Dim i As Integer
        Dim j As Integer

        Dim k0 As Double
        Dim k1 As Double

        For i = 1 To area.Count
            If area.Count > 1 Then Zedgraphlist(index, 0).Add(Punktliste.Punkte(Polygonliste.Polygone(area.Polygon(i)).Polygonpunkte(1).Pointer).RPM, 0)
            For j = 1 To Polygonliste.Polygone(area.Polygon(i)).Count
                k0 = Punktliste.Punkte(Polygonliste.Polygone(area.Polygon(i)).Polygonpunkte(j).Pointer).RPM
                k1 = Punktliste.Punkte(Polygonliste.Polygone(area.Polygon(i)).Polygonpunkte(j).Pointer).Iac
                Zedgraphlist(index, 0).Add(k0, k1)
            Next
            If area.Count > 1 Then Zedgraphlist(index, 0).Add(Punktliste.Punkte(Polygonliste.Polygone(area.Polygon(i)).Polygonpunkte(Polygonliste.Polygone(area.Polygon(i)).Count).Pointer).RPM, 0)
        Next
        If area.Count > 1 Then Zedgraphlist(index, 0).Add(Punktliste.Punkte(Polygonliste.Polygone(area.Polygon(1)).Polygonpunkte(1).Pointer).RPM, 0)

        ' Counted once per area, unlike the array variant, which counts once per polygon.
        ZG_Polygon_Counter += 1
    End Sub
    ''' <summary>
    ''' Puts polygon i of the area into its own list Zedgraphlist(0, i - 1), so the second dimension
    ''' must have at least area.Count entries.
    ''' </summary>
    Private Sub Create_Zedgraph_Polygon_Array_from_Polygonlist(ByRef area As Area, ByRef Zedgraphlist As ZedGraph.PointPairList(,))
        Dim i As Integer
        Dim j As Integer

        Dim k0 As Double
        Dim k1 As Double
        For i = 1 To area.Count
            For j = 1 To Polygonliste.Polygone(area.Polygon(i)).Count

                k0 = Punktliste.Punkte(Polygonliste.Polygone(area.Polygon(i)).Polygonpunkte(j).Pointer).RPM

                k1 = Punktliste.Punkte(Polygonliste.Polygone(area.Polygon(i)).Polygonpunkte(j).Pointer).Iac
                Zedgraphlist(0, i - 1).Add(k0, k1)
            Next
            ZG_Polygon_Counter += 1
        Next

    End Sub
    ''' <summary>
    ''' UBound is inclusive, so every element in both dimensions is cleared, and each must already
    ''' hold a list.
    ''' </summary>
    Private Sub Clear_Zedgraph_List_Array(ByRef Zedgraph_list As ZedGraph.PointPairList(,))
        Dim i_max As Integer = UBound(Zedgraph_list, 1)
        Dim j_max As Integer = UBound(Zedgraph_list, 2)

        Dim i As Integer
        Dim j As Integer

        For i = 0 To i_max
            For j = 0 To j_max
                Zedgraph_list(i, j).Clear()
            Next
        Next
    End Sub
    ''' <summary>
    ''' Appends polygon j of Area1, in reverse order, to polygon j of Area2. Example: Area2 points
    ''' [a,b] plus Area1 points [c,d,e] give [a,b,e,d,c]. Area2 must have at least Area1.Count
    ''' polygons, and their point arrays must already have room, because nothing is resized here.
    ''' </summary>
    Private Sub Add_Area_Reverse(ByRef Area1 As Area, ByRef Area2 As Area)
        Dim j As Integer
        Dim i As Integer
        Dim k1 As Integer

        For j = 1 To Area1.Count
            k1 = Polygonliste.Polygone(Area2.Polygon(j)).Count
            For i = 1 To Polygonliste.Polygone(Area1.Polygon(j)).Count
                ' Copies the Pointer entries, so both polygons then refer to the same points in
                ' Punktliste.
                Polygonliste.Polygone(Area2.Polygon(j)).Polygonpunkte(i + k1) = Polygonliste.Polygone(Area1.Polygon(j)).Polygonpunkte(Polygonliste.Polygone(Area1.Polygon(j)).Count + 1 - i)
            Next
            Polygonliste.Polygone(Area2.Polygon(j)).Count += Polygonliste.Polygone(Area1.Polygon(j)).Count
        Next
    End Sub
    ''' <summary>
    ''' Makes new polygons at the end of Polygonliste that hold the same point indices as Area1's
    ''' polygons, and points Area2 at them. Area2 shares the coordinates but can have points added
    ''' or reordered on its own. No array is grown here, so Polygonliste and Area2.Polygon must
    ''' already have room.
    ''' </summary>
    Private Sub Copy_Area(ByRef Area1 As Area, ByRef Area2 As Area)
        Dim j As Integer
        Dim i As Integer

        For j = 1 To Area1.Count
            Polygonliste.Count += 1
            Polygonliste.Polygone(Polygonliste.Count).Count = Polygonliste.Polygone(Area1.Polygon(j)).Count
            For i = 1 To Polygonliste.Polygone(Area1.Polygon(j)).Count
                Polygonliste.Polygone(Polygonliste.Count).Polygonpunkte(i) = Polygonliste.Polygone(Area1.Polygon(j)).Polygonpunkte(i)
            Next
            Area2.Polygon(j) = Polygonliste.Count
        Next
        Area2.Count = Area1.Count
    End Sub
    ''' <summary>
    ''' Closes each polygon by appending its first point again; each point array needs one free
    ''' slot.
    ''' </summary>
    Private Sub Close_Area_Polygon(ByRef Area1 As Area)
        Dim j As Integer

        For j = 1 To Area1.Count
            Polygonliste.Polygone(Area1.Polygon(j)).Count += 1
            Polygonliste.Polygone(Area1.Polygon(j)).Polygonpunkte(Polygonliste.Polygone(Area1.Polygon(j)).Count) = Polygonliste.Polygone(Area1.Polygon(j)).Polygonpunkte(1)
        Next
    End Sub

    ''' <summary>
    ''' Intersects all polygons of EingangsArea1 (subject) with those of EingangsArea2 (clip) using
    ''' even-odd filling. Each result polygon is stored as a new polygon of AusgangsArea. When there
    ''' is exactly one result, its points are rotated to start at a marked point, and the two marked
    ''' points are returned and recorded on the polygon.
    ''' </summary>
    Friend Function Polygon_Clip(ByRef EingangsArea1 As Area, ByRef EingangsArea2 As Area, ByRef AusgangsArea As Area) As Punkt()

        Dim Polylist As New List(Of ClipperLib.IntPoint) 'Polylist, die die aktuell zu bearbeitende Area enthält
        Dim ClipPolyList As New List(Of ClipperLib.IntPoint) 'Polylist, die die als clip Polyline benötigt wird
        Dim Polygons As New List(Of List(Of ClipperLib.IntPoint)) 'Liste, die durch den Outputparameter von Clipper zurückgegben wird
        Dim Schnittpunkte(1) As Punkt 'Rückgabeparameter, Koordinaten der Schnittpunkte der Polygone
        Dim k1 As Byte 'Zähler für die Anzahl der Subpoligone
        Dim i As Integer
        Dim j As Integer
        Dim ypt_iq As Integer
        Dim xpt_rpm As Integer
        Dim xcpt_rpm As Integer
        Dim ycpt_iq As Integer

        TempPunktliste2.Count = 0
        ' The output area is rebuilt from scratch, but its new polygons are appended to
        ' Polygonliste and do not reuse earlier slots.
        AusgangsArea.Count = 0

        Dim cpr = New ClipperLib.Clipper() 'Clipper Instanz
        Dim p As ClipperLib.IntPoint 'clipper intPt
        Dim cp As ClipperLib.IntPoint 'clipper intPt
        Dim kk As Integer
        Dim ii As Integer
        Dim temppkt As Punkt

        Dim sp2_index As Integer = 0
        Dim sp3_index As Integer = 0

        'Übergabe von EingangsArea1, die immer als Subject-Polygon übergeben wird
        For i = 1 To EingangsArea1.Count
            Polylist.Clear() 'lösche die aktuelle Liste
            'Bestimme die Pointlist
            For j = 1 To Polygonliste.Polygone(EingangsArea1.Polygon(i)).Count
                p = New ClipperLib.IntPoint
                Try

                    ' Coordinates are scaled by 100 and rounded to Integer, which keeps two
                    ' decimals. A value too large for Int32 throws OverflowException and is
                    ' replaced by Int32.MaxValue, negative overflow included.
                    xpt_rpm = (Punktliste.Punkte(Polygonliste.Polygone(EingangsArea1.Polygon(i)).Polygonpunkte(j).Pointer).RPM * 100)
                Catch ex As OverflowException
                    xpt_rpm = Int32.MaxValue
                End Try
                Try
                    ypt_iq = (Punktliste.Punkte(Polygonliste.Polygone(EingangsArea1.Polygon(i)).Polygonpunkte(j).Pointer).Iac * 100)
                Catch ex As OverflowException
                    ypt_iq = Int32.MaxValue
                End Try
                p.X = xpt_rpm
                p.Y = ypt_iq

                Polylist.Add(p)
            Next

            ' Each polygon is added as a closed subject path, so an area with several polygons
            ' forms one subject set.
            cpr.AddPath(Polylist, ClipperLib.PolyType.ptSubject, True)
        Next
        'Übergabe von EingangsArea2, die als Clipping-Polygon übergeben wird
        For i = 1 To EingangsArea2.Count
            ClipPolyList.Clear() 'lösche die aktuelle Liste
            'Bestimme die Pointlist
            For j = 1 To Polygonliste.Polygone(EingangsArea2.Polygon(i)).Count

                cp = New ClipperLib.IntPoint


                Try

                    xcpt_rpm = (Punktliste.Punkte(Polygonliste.Polygone(EingangsArea2.Polygon(i)).Polygonpunkte(j).Pointer).RPM * 100)
                Catch ex As OverflowException
                    xcpt_rpm = Int32.MaxValue
                End Try
                Try
                    ycpt_iq = (Punktliste.Punkte(Polygonliste.Polygone(EingangsArea2.Polygon(i)).Polygonpunkte(j).Pointer).Iac * 100)
                Catch ex As OverflowException
                    ycpt_iq = Int32.MaxValue
                End Try
                cp.X = xcpt_rpm
                cp.Y = ycpt_iq

                ClipPolyList.Add(cp)
            Next

            cpr.AddPath(ClipPolyList, ClipperLib.PolyType.ptClip, True)
        Next

        ' With even-odd filling, regions covered by an even number of polygons of the same area
        ' count as outside.
        cpr.Execute(ClipperLib.ClipType.ctIntersection, Polygons, ClipperLib.PolyFillType.pftEvenOdd)
        k1 = 0
        For Each po As List(Of ClipperLib.IntPoint) In Polygons
            kk = 0
            sp2_index = 0
            sp3_index = 0
            ' Marker indices, the shared WKL_SP2_Index and the returned points are reset per
            ' result polygon, so the returned pair reflects only the last polygon.
            WKL_SP2_Index = 0
            Schnittpunkte(0).RPM = 0
            Schnittpunkte(0).Iac = 0
            Schnittpunkte(1).RPM = 0
            Schnittpunkte(1).Iac = 0
            For Each inP As ClipperLib.IntPoint In po
                temppkt.RPM = inP.X / 100
                temppkt.Iac = inP.Y / 100
                ' Points are divided by 100 back to the original units; kk is each point's 1-based
                ' position in TempPunktliste2.
                kk = Add_Point_to_Punktliste(temppkt, TempPunktliste2)
                ' Only with exactly one result polygon are points whose Z is -1 marked: the first
                ' goes to sp2_index, any later one to sp3_index.
                If Polygons.Count = 1 Then
                    If inP.Z = -1 Then
                        If sp2_index = 0 Then
                            sp2_index = kk
                        Else
                            sp3_index = kk
                        End If
                    End If
                    ' A point at exactly (0,0) also becomes sp2_index, replacing an earlier mark.
                    If temppkt.RPM = 0 And temppkt.Iac = 0 Then
                        sp2_index = kk
                    End If


                End If

            Next

            If Polygons.Count = 1 Then
                ' Swaps so that sp2_index holds the mark with the larger or equal Iac.
                If TempPunktliste2.Punkte(sp3_index).Iac > TempPunktliste2.Punkte(sp2_index).Iac Then
                    ii = sp2_index : sp2_index = sp3_index : sp3_index = ii

                End If
            End If
            If Polygons.Count = 1 And (sp2_index <> 0 Or sp3_index <> 0) Then
                ' With a single mark left in sp3_index, it becomes sp2_index and sp3_index is
                ' cleared.
                If sp2_index = 0 Then sp2_index = sp3_index : sp3_index = 0

                ' These three reversals rotate points 1..Count left so that sp2_index moves to
                ' position 1. Example: Count 5, sp2_index 3: [a,b,c,d,e] → [b,a,e,d,c] →
                ' [c,d,e,a,b].
                Array.Reverse(TempPunktliste2.Punkte, 1, sp2_index - 1)
                Array.Reverse(TempPunktliste2.Punkte, sp2_index, TempPunktliste2.Count - sp2_index + 1)
                Array.Reverse(TempPunktliste2.Punkte, 1, TempPunktliste2.Count)

                ' Gives the position of the old sp3_index after the rotation. Example: Count 5,
                ' sp2_index 3: sp3_index 1 goes to 4, sp3_index 5 goes to 3. With sp3_index 0 the
                ' result is Count - sp2_index + 1, the new position of the original last point.
                If sp3_index < sp2_index Then
                    WKL_SP2_Index = TempPunktliste2.Count - (sp2_index - sp3_index - 1)

                Else
                    WKL_SP2_Index = sp3_index - sp2_index + 1
                End If

                Schnittpunkte(0).Iac = TempPunktliste2.Punkte(1).Iac
                Schnittpunkte(0).RPM = TempPunktliste2.Punkte(1).RPM
                Schnittpunkte(1).Iac = TempPunktliste2.Punkte(WKL_SP2_Index).Iac
                Schnittpunkte(1).RPM = TempPunktliste2.Punkte(WKL_SP2_Index).RPM
            End If
            'Abschlusspunkt einfügen
            temppkt.RPM = TempPunktliste2.Punkte(1).RPM
            temppkt.Iac = TempPunktliste2.Punkte(1).Iac
            ' Appends a copy of the first point so the stored polygon ends where it starts.
            Add_Point_to_Punktliste(temppkt, TempPunktliste2)

            ' Copies the points into Punktliste as a new polygon of AusgangsArea and empties
            ' TempPunktliste2 for the next result polygon.
            Create_Area_from_List(TempPunktliste2, AusgangsArea)

            ' WKL_SP2_Index is set above only for a polygon with marked points. The polygon records
            ' positions 1 and WKL_SP2_Index of its points as its two intersection points.
            If Polygons.Count = 1 And WKL_SP2_Index > 0 Then
                ReDim Polygonliste.Polygone(AusgangsArea.Polygon(AusgangsArea.Count)).Schnittpunkte(1)
                Polygonliste.Polygone(AusgangsArea.Polygon(AusgangsArea.Count)).Schnittpunkte(0) = 1
                Polygonliste.Polygone(AusgangsArea.Polygon(AusgangsArea.Count)).Schnittpunkte(1) = WKL_SP2_Index
            End If

            k1 += 1
            ' Sub_Polygone_Max keeps the highest number of result polygons seen across calls. k1
            ' is a Byte, so more than 255 result polygons throw OverflowException.
            If k1 >= Sub_Polygone_Max Then Sub_Polygone_Max = k1
        Next

        ' If the intersection is empty, the array is returned unchanged from its initial state.
        Return Schnittpunkte
    End Function
    ''' <summary>
    ''' Tests whether Punkt lies inside or on the edge of any polygon of the area. Both the point
    ''' and the vertices are scaled by Skalierfaktor and rounded to Integer, so the factor sets the
    ''' precision. Unlike Polygon_Clip, overflow here is not caught.
    ''' </summary>
    Friend Function Point_in_Poly(ByRef Area As Area, ByVal Punkt As Punkt, ByVal Skalierfaktor As UInt16) As Boolean
        Dim Polylist As New List(Of ClipperLib.IntPoint) 'Polylist, die die aktuell zu bearbeitende Area enthält

        Dim i As Integer
        Dim j As Integer
        Dim ypt_iq As Integer
        Dim xpt_rpm As Integer
        ' Clears the shared TempPunktliste2 as a side effect, discarding any points it still
        ' holds.
        TempPunktliste2.Count = 0

        Dim cpr = New ClipperLib.Clipper() 'Clipper Instanz
        Dim p As ClipperLib.IntPoint 'clipper intPt
        Dim cp As ClipperLib.IntPoint 'clipper intPt

        cp = New ClipperLib.IntPoint
        cp.X = CInt(Punkt.RPM * Skalierfaktor)
        cp.Y = CInt(Punkt.Iac * Skalierfaktor)

        For i = 1 To Area.Count
            Polylist.Clear() 'lösche die aktuelle Liste
            'Bestimme die Pointlist
            For j = 1 To Polygonliste.Polygone(Area.Polygon(i)).Count
                p = New ClipperLib.IntPoint
                xpt_rpm = (Punktliste.Punkte(Polygonliste.Polygone(Area.Polygon(i)).Polygonpunkte(j).Pointer).RPM * Skalierfaktor)
                ypt_iq = (Punktliste.Punkte(Polygonliste.Polygone(Area.Polygon(i)).Polygonpunkte(j).Pointer).Iac * Skalierfaktor)
                p.X = xpt_rpm
                p.Y = ypt_iq

                Polylist.Add(p)
            Next
            ' PointInPolygon returns 1 for inside, -1 for on the boundary and 0 for outside, so
            ' boundary points count as inside.
            If ClipperLib.Clipper.PointInPolygon(cp, Polylist) <> 0 Then Return True

        Next

        ' Reached only when no polygon returned a nonzero result; the last test's value is
        ' converted to Boolean.
        Return (ClipperLib.Clipper.PointInPolygon(cp, Polylist))
    End Function
    ''' <summary>
    ''' Adds an integer percent label for eta just right of and above SP, only when SP lies inside
    ''' the visible axis ranges and has positive RPM.
    ''' </summary>
    Private Sub positionlabel(ByRef SP As Punkt, ByVal eta As Double, ByVal is_etahighlight As Boolean, ByVal is_wkl_mot As Boolean)
        'Label für die Position
        If SP.RPM > 0 And SP.Iac < myPane_AP.YAxis.Scale.Max And SP.Iac > myPane_AP.YAxis.Scale.Min And SP.RPM < myPane_AP.XAxis.Scale.Max And SP.RPM > myPane_AP.XAxis.Scale.Min Then
            ' Dividing and then multiplying by 100 leaves the value unchanged, and "0" rounds it
            ' to a whole percent; the offsets are 1 % of xscalefactor and 0.5 % of yscalefactor.
            eta = eta / 100
            Dim textf As New ZedGraph.TextObj(Format(eta * 100, "0") & " %", SP.RPM + 1 * xscalefactor / 100, SP.Iac + 0.5 * yscalefactor / 100, ZedGraph.CoordType.AxisXYScale, ZedGraph.AlignH.Left, ZedGraph.AlignV.Top)

            ' The label tilts down for points below Iac 0 and up otherwise.
            If SP.Iac < 0 Then
                textf.FontSpec.Angle = -10
            Else
                textf.FontSpec.Angle = 10
            End If
            textf.ZOrder = ZedGraph.ZOrder.A_InFront

            textf.FontSpec.Border.IsVisible = False
            textf.FontSpec.Fill.IsVisible = False

            textf.IsClippedToChartRect = True

            textf.FontSpec.Size = 9
            ' Highlighted labels are opaque black; the others are grey with the alpha
            ' AlphaWert_Umrandung.
            If is_etahighlight Then
                textf.FontSpec.FontColor = Color.FromArgb(255, 0, 0, 0)
            Else
                textf.FontSpec.FontColor = Color.FromArgb(AlphaWert_Umrandung, 100, 100, 100)
            End If

            myPane_AP.GraphObjList.Add(textf)
        End If
    End Sub
    ''' <summary>
    ''' Draws the operating-point status window on myPane_AP as two objects at the same
    ''' chart-fraction position. One is the visible text drawn in front; the other is a framed,
    ''' filled box of underscore lines in transparent font that gives the text its background.
    ''' </summary>
    Private Sub statusfenster()

        ' With bit 16 of S_K_Option clear, only Udc, Iq and speed are shown; otherwise Id,
        ' efficiency, torque, power and, if enabled, a marker value are added.
        If Not (My.Forms.Control.S_K_Option And 16) = 16 Then
            Dim textf1 As New ZedGraph.TextObj(My.Resources.Resource1.AktuellerArbeitspunkt & vbLf & "Udc = " & Format(A_UZK, "##0.0") & " V " & vbLf & "Iq = " & Format(A_Iq_a, "##0.0") & " A " & vbLf & My.Resources.Resource1.DrehzahlArbeitspunkt & " = " & Format(A_RPM_OV_a, "#####0") & " RPM " & vbLf, statusfenster_x, statusfenster_y, ZedGraph.CoordType.ChartFraction, ZedGraph.AlignH.Center, ZedGraph.AlignV.Center)
            textf1.ZOrder = ZedGraph.ZOrder.A_InFront
            textf1.FontSpec.StringAlignment = Drawing.StringAlignment.Near

            textf1.FontSpec.Border.IsVisible = False
            textf1.FontSpec.Fill.IsVisible = False

            textf1.FontSpec.Size = 9
            textf1.FontSpec.FontColor = Color.Black
            textf1.Tag = "Statusfenster"
            myPane_AP.GraphObjList.Add(textf1)

            ' Four underscore lines match the four text lines above, so the frame has the same
            ' height as the text.
            Dim textb As New ZedGraph.TextObj("_______________________" & vbLf & "_______________________" & vbLf & "_______________________" & vbLf & "_______________________" & vbLf, statusfenster_x, statusfenster_y, ZedGraph.CoordType.ChartFraction, ZedGraph.AlignH.Center, ZedGraph.AlignV.Center)

            textb.FontSpec.Border.IsVisible = True
            textb.FontSpec.Fill.IsVisible = True
            textb.FontSpec.Size = 9
            textb.FontSpec.FontColor = Color.Transparent
            textb.Tag = "Statusfenster"
            textb.FontSpec.StringAlignment = Drawing.StringAlignment.Center
            myPane_AP.GraphObjList.Add(textb)
        Else
            Dim txt As String
            Dim textf1 As ZedGraph.TextObj

            txt = " ---- "
            ' The marker line appears only when one of the two check boxes is set, a marker menu
            ' (is_menu above 1) is active and highlight is positive.
            If (CheckBox6.Checked Or CheckBox7.Checked) And is_menu > 1 And highlight > 0 Then
                If is_menu = 2 Or is_menu = 3 Or is_menu = 4 Then
                    txt = Format(highlight, "##0") & "%"
                Else
                    ' For the other marker menus, highlight is a percentage of Obergrenze shown in
                    ' watts. Example: highlight 40 and Obergrenze 2000 give 800W.
                    txt = Format(highlight * Obergrenze / 100, "##0") & "W"
                End If
                textf1 = New ZedGraph.TextObj(My.Resources.Resource1.AktuellerArbeitspunkt & vbLf & "Udc = " & Format(A_UZK, "##0.0") & "V " & vbLf & "Iq = " & Format(A_Iq_a, "##0.0") & "A  Id = " & Format(A_Id_a, "##0.0") & "A " & vbLf & My.Resources.Resource1.DrehzahlArbeitspunkt & " = " & Format(A_RPM_OV_a, "#####0") & "RPM " & vbLf & "ETA_mot = " & Format(eta_aktuell * 100, "##0.0") & "% " & vbLf & "Mw = " & Format(Math.Abs(Mw), "##0.000") & "Nm " & vbLf & "Pw = " & Format(Math.Abs(Pw), "##0.0") & "W" & vbLf & "Marker = " & txt & vbLf, statusfenster_x, statusfenster_y, ZedGraph.CoordType.ChartFraction, ZedGraph.AlignH.Center, ZedGraph.AlignV.Center)
            Else
                textf1 = New ZedGraph.TextObj(My.Resources.Resource1.AktuellerArbeitspunkt & vbLf & "Udc = " & Format(A_UZK, "##0.0") & "V " & vbLf & "Iq = " & Format(A_Iq_a, "##0.0") & "A  Id = " & Format(A_Id_a, "##0.0") & "A " & vbLf & My.Resources.Resource1.DrehzahlArbeitspunkt & " = " & Format(A_RPM_OV_a, "#####0") & "RPM " & vbLf & "ETA_mot = " & Format(eta_aktuell * 100, "##0.0") & "% " & vbLf & "Mw = " & Format(Math.Abs(Mw), "##0.000") & "Nm " & vbLf & "Pw = " & Format(Math.Abs(Pw), "##0.0") & "W" & vbLf, statusfenster_x, statusfenster_y, ZedGraph.CoordType.ChartFraction, ZedGraph.AlignH.Center, ZedGraph.AlignV.Center)
            End If
            textf1.ZOrder = ZedGraph.ZOrder.A_InFront
            textf1.FontSpec.StringAlignment = Drawing.StringAlignment.Near

            textf1.FontSpec.Border.IsVisible = False
            textf1.FontSpec.Fill.IsVisible = False

            textf1.FontSpec.Size = 9
            textf1.FontSpec.FontColor = Color.Black
            textf1.Tag = "Statusfenster"
            myPane_AP.GraphObjList.Add(textf1)

            ' This condition must match the one at the text so that the frame gets eight lines
            ' with the marker line and seven without it.
            If (CheckBox6.Checked Or CheckBox7.Checked) And is_menu > 1 And highlight > 0 Then
                textf1 = New ZedGraph.TextObj("_______________________" & vbLf & "_______________________" & vbLf & "_______________________" & vbLf & "_______________________" & vbLf & "_______________________" & vbLf & "_______________________" & vbLf & "_______________________" & vbLf & "_______________________" & vbLf, statusfenster_x, statusfenster_y, ZedGraph.CoordType.ChartFraction, ZedGraph.AlignH.Center, ZedGraph.AlignV.Center)
            Else
                textf1 = New ZedGraph.TextObj("_______________________" & vbLf & "_______________________" & vbLf & "_______________________" & vbLf & "_______________________" & vbLf & "_______________________" & vbLf & "_______________________" & vbLf & "_______________________" & vbLf, statusfenster_x, statusfenster_y, ZedGraph.CoordType.ChartFraction, ZedGraph.AlignH.Center, ZedGraph.AlignV.Center)
            End If

            textf1.FontSpec.Border.IsVisible = True
            textf1.FontSpec.Fill.IsVisible = True
            textf1.FontSpec.Size = 9
            textf1.FontSpec.FontColor = Color.Transparent
            textf1.Tag = "Statusfenster"
            textf1.FontSpec.StringAlignment = Drawing.StringAlignment.Center
            myPane_AP.GraphObjList.Add(textf1)

        End If

    End Sub
End Class
