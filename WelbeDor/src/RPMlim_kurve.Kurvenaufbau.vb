' Rebuilds the curve lists of the two ZedGraph panes on this form. myPane_AP receives the
' operating-point, test, cursor and limit curves plus the filled band polygons, and myPane_AP2
' receives a stacked colour bar with its axis labelling. Every call first clears both panes and
' replaces the polygon point lists with new empty lists, then adds curves in a fixed order.
' ZedGraph paints earlier curves in a CurveList over later ones, so markers and outlines come
' first and the large filled areas come last. Which curves appear depends on the form's check
' boxes, the context-menu flags and the mode value is_menu, while Untergrenze, Obergrenze and
' Schrittweite set the band range.
Imports System.Drawing.Drawing2D
Imports ZedGraph

Partial Public Class RPMlim_kurve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Curve choice, symbols and fill colours are fixed at the moment each curve is added. Changes
    ''' to the check boxes, cursor flags, is_menu or band bounds therefore only show after this
    ''' method runs again.
    ''' </summary>
    Private Sub Set_Zedgraph_Polygons()

        Sub_Polygone_Max_Alt = 0

        ' Clearing both lists first keeps repeated calls from stacking duplicate curves, so the
        ' order built below alone decides the painting order.
        myPane_AP.CurveList.Clear()
        myPane_AP2.CurveList.Clear()


        ' The operating-point list is added first so its markers are painted above every later
        ' curve. The marker shape is a diamond when operating-point cursor tracking is on and a
        ' circle when it is off.
        If kontext_menu_track_ap_cursor_checked Then
            myCurve = myPane_AP.AddCurve("", RPMlim_RPM_IAC_A1_list, Color.White, SymbolType.Diamond)
        Else
            myCurve = myPane_AP.AddCurve("", RPMlim_RPM_IAC_A1_list, Color.White, SymbolType.Circle)
        End If
        myCurve.Line.Width = 2
        myCurve.Symbol.Size = 10
        myCurve.Symbol.Fill = New Fill(Color.Brown)

        ' Test_Zedgraph(0, 0) is shown as a plain blue line. Test_Zedgraph(1, 0) follows with a
        ' transparent line, so only its red diamond markers are visible.
        myCurve = myPane_AP.AddCurve("", Test_Zedgraph(0, 0), Color.Blue, SymbolType.None)
        myCurve = myPane_AP.AddCurve("", Test_Zedgraph(1, 0), Color.Transparent, SymbolType.Diamond)
        myCurve.Symbol.Fill = New Fill(Color.Red)

        ' Standard cursor mode draws Cursor_Crosshair_ZG(1, 0) as a black line without markers.
        ' Once the point is pinned, the next block draws the same list with X-shaped markers
        ' instead. The two conditions exclude each other, so at most one of these curves is added.
        If kontext_menu_standard_checked And kontextlabel_point_pinned = False Then
            myCurve = myPane_AP.AddCurve("", Cursor_Crosshair_ZG(1, 0), Color.Black, SymbolType.None)
            myCurve.Symbol.Size = 12
            myCurve.Symbol.Fill = New Fill(Color.Black)
            myCurve.Line.Width = 1
        End If

        If kontextlabel_point_pinned Then
            myCurve = myPane_AP.AddCurve("", Cursor_Crosshair_ZG(1, 0), Color.Black, SymbolType.XCross)
            myCurve.Symbol.Size = 12
            myCurve.Symbol.Fill = New Fill(Color.Black)
            myCurve.Line.Width = 1
        End If

        ' Free cursor tracking uses its own list, Cursor_Crosshair_ZG(0, 0), drawn with slightly
        ' smaller diamonds.
        If kontext_menu_track_free_cursor_checked Then
            myCurve = myPane_AP.AddCurve("", Cursor_Crosshair_ZG(0, 0), Color.Black, SymbolType.Diamond)
            myCurve.Symbol.Size = 9
            myCurve.Symbol.Fill = New Fill(Color.Black)
            myCurve.Line.Width = 1
        End If

        ' The selection curve is kept in selectedcurve rather than myCurve, so it stays reachable
        ' after later AddCurve calls overwrite myCurve. It is added even with no tracking mode on,
        ' as long as Cursor_Crosshair_ZG(2, 0) still holds points.
        If kontext_menu_track_ap_cursor_checked Or kontext_menu_track_free_cursor_checked Or Cursor_Crosshair_ZG(2, 0).Count > 0 Then
            selectedcurve = myPane_AP.AddCurve("", Cursor_Crosshair_ZG(2, 0), Color.Black, SymbolType.Diamond)
            selectedcurve.Symbol.Size = 6
            selectedcurve.Symbol.Fill = New Fill(Color.Black)
            selectedcurve.Line.Width = 1
        End If

        ' Band indices 0..101 get new empty lists. The band loops below index these arrays up to
        ' Obergrenze \ Schrittweite, so that quotient has to stay at or below 101; for example,
        ' Obergrenze 100 with Schrittweite 5 gives index 20.
        Dim i As Integer
        For i = 0 To 101
            KL_UND_MKL_Mot_Poly_ZG(i, 0) = New PointPairList
            KL_UND_MKL_Gen_Poly_ZG(i, 0) = New PointPairList
            KL_UND_MKL_UND_IPROFIL_Mot_Poly_ZG(i, 0) = New PointPairList
            KL_UND_MKL_UND_IPROFIL_Gen_Poly_ZG(i, 0) = New PointPairList
        Next

        ' Each single polygon and frame list is replaced with a new empty one before its curve is
        ' added below.
        MKL_Poly_ZG(0, 0) = New PointPairList
        HwMax_Poly_ZG(0, 0) = New PointPairList
        ParMax_Poly_ZG(0, 0) = New PointPairList
        UserMax_Poly_ZG(0, 0) = New PointPairList
        IProfilMot_Poly_ZG(0, 0) = New PointPairList
        IProfilGen_Poly_ZG(0, 0) = New PointPairList
        HwMax_und_MKL_Poly_ZG(0, 0) = New PointPairList

        KL_und_MKL_Rahmen_Mot_ZG(0, 0) = New PointPairList
        KL_und_MKL_Rahmen_Gen_ZG(0, 0) = New PointPairList
        KL_Highlight_Rahmen_Mot_ZG(0, 0) = New PointPairList
        KL_Highlight_Rahmen_Gen_ZG(0, 0) = New PointPairList

        UserMax_und_IProfilMot_und_MKL_Poly_ZG(0, 0) = New PointPairList
        UserMax_und_IProfilGen_und_MKL_Poly_ZG(0, 0) = New PointPairList

        ' Only columns 0..32 are recreated for the two IProfil area arrays, which the loops over
        ' IProfilMot_und_MKL_Area and IProfilGen_und_MKL_Area read further down.
        For i = 0 To 32
            IProfilMot_und_MKL_Poly_ZG(0, i) = New PointPairList
            IProfilGen_und_MKL_Poly_ZG(0, i) = New PointPairList
        Next



        ' CheckBox5 only switches markers. Unchecked draws the MKL outline and the frame curves
        ' without symbols; checked draws the same curves with circle symbols. The nesting of
        ' conditions is the same in both branches.
        If CheckBox5.Checked = False Then
            myCurve = myPane_AP.AddCurve("", MKL_Poly_ZG(0, 0), Color.LimeGreen, SymbolType.None)
            myCurve.Line.Width = 2.5

            ' Frames are only added for is_menu values above 1. Highlight frames also need
            ' highlight > 0, and CheckBox6 and CheckBox7 pick the Mot and Gen variants
            ' independently.
            If is_menu > 1 Then

                If highlight > 0 Then

                    If CheckBox6.Checked Then
                        myCurve = myPane_AP.AddCurve("", KL_Highlight_Rahmen_Mot_ZG(0, 0), Color.Black, SymbolType.None)
                        myCurve.Line.Width = 1.5
                        myCurve.Symbol.IsVisible = False
                    End If
                    If CheckBox7.Checked Then
                        myCurve = myPane_AP.AddCurve("", KL_Highlight_Rahmen_Gen_ZG(0, 0), Color.Black, SymbolType.None)
                        myCurve.Line.Width = 1.5
                        myCurve.Symbol.IsVisible = False
                    End If

                End If

                ' AlphaWert_Umrandung is the alpha of the grey frame colour. A value of 0 skips
                ' the grey frames entirely instead of adding invisible curves.
                If AlphaWert_Umrandung <> 0 Then


                    If CheckBox6.Checked Then
                        myCurve = myPane_AP.AddCurve("", KL_und_MKL_Rahmen_Mot_ZG(0, 0), Color.FromArgb(AlphaWert_Umrandung, 128, 128, 128), SymbolType.None)
                        myCurve.Line.Width = 1
                        myCurve.Symbol.IsVisible = True
                    End If
                    If CheckBox7.Checked Then
                        myCurve = myPane_AP.AddCurve("", KL_und_MKL_Rahmen_Gen_ZG(0, 0), Color.FromArgb(AlphaWert_Umrandung, 128, 128, 128), SymbolType.None)
                        myCurve.Line.Width = 1
                        myCurve.Symbol.IsVisible = False
                    End If

                End If

            End If
        Else
            myCurve = myPane_AP.AddCurve("", MKL_Poly_ZG(0, 0), Color.LimeGreen, SymbolType.Circle)
            myCurve.Line.Width = 2.5

            If is_menu > 1 Then

                If highlight > 0 Then

                    If CheckBox6.Checked Then
                        myCurve = myPane_AP.AddCurve("", KL_Highlight_Rahmen_Mot_ZG(0, 0), Color.Black, SymbolType.Circle)
                        myCurve.Line.Width = 1.5
                        myCurve.Symbol.IsVisible = True
                    End If
                    If CheckBox7.Checked Then
                        myCurve = myPane_AP.AddCurve("", KL_Highlight_Rahmen_Gen_ZG(0, 0), Color.Black, SymbolType.Circle)
                        myCurve.Line.Width = 1.5
                        myCurve.Symbol.IsVisible = True
                    End If
                End If

                If AlphaWert_Umrandung <> 0 Then

                    If CheckBox6.Checked Then
                        myCurve = myPane_AP.AddCurve("", KL_und_MKL_Rahmen_Mot_ZG(0, 0), Color.FromArgb(AlphaWert_Umrandung, 128, 128, 128), SymbolType.Circle)
                        myCurve.Line.Width = 1
                        myCurve.Symbol.IsVisible = True
                    End If
                    If CheckBox7.Checked Then
                        myCurve = myPane_AP.AddCurve("", KL_und_MKL_Rahmen_Gen_ZG(0, 0), Color.FromArgb(AlphaWert_Umrandung, 128, 128, 128), SymbolType.Circle)
                        myCurve.Line.Width = 1
                        myCurve.Symbol.IsVisible = True
                    End If

                End If

            End If
        End If


        ' The ParMax, UserMax and HwMax_und_MKL outlines are added on every call as
        ' half-transparent green lines without symbols, whatever the check boxes say.
        myCurve = myPane_AP.AddCurve("", ParMax_Poly_ZG(0, 0), Color.FromArgb(75, 0, 200, 0), SymbolType.None)
        myCurve.Line.Width = 2
        myCurve.Symbol.IsVisible = False

        myCurve = myPane_AP.AddCurve("", UserMax_Poly_ZG(0, 0), Color.FromArgb(75, 0, 200, 0), SymbolType.None)
        myCurve.Line.Width = 2
        myCurve.Symbol.IsVisible = False

        myCurve = myPane_AP.AddCurve("", HwMax_und_MKL_Poly_ZG(0, 0), Color.FromArgb(75, 0, 255, 0), SymbolType.None)
        myCurve.Line.Width = 2
        myCurve.Symbol.IsVisible = False

        ' The upper bound is Count itself, so Count + 1 curves are added, for columns 0..Count. An
        ' empty area collection still adds column 0.
        For i = 0 To IProfilMot_und_MKL_Area.Count
            myCurve = myPane_AP.AddCurve("", IProfilMot_und_MKL_Poly_ZG(0, i), Color.FromArgb(125, 0, 200, 0), SymbolType.None)
            myCurve.Line.Width = 2
            myCurve.Symbol.IsVisible = False
        Next

        For i = 0 To IProfilGen_und_MKL_Area.Count
            myCurve = myPane_AP.AddCurve("", IProfilGen_und_MKL_Poly_ZG(0, i), Color.FromArgb(125, 0, 200, 0), SymbolType.None)
            myCurve.Line.Width = 2
            myCurve.Symbol.IsVisible = False
        Next


        ' CheckBox4 enables the band fills. The is_menu groups differ in which band value picks
        ' each colour: 2..4 use the lower edge i * Schrittweite, 5..7 the upper edge (i + 1) *
        ' Schrittweite, and 8..10 the band's position among all bands.
        If CheckBox4.Checked Then

            If is_menu = 2 Or is_menu = 3 Or is_menu = 4 Then

                If CheckBox6.Checked Then
                    ' The topmost band, Obergrenze \ Schrittweite, is added first with the fixed
                    ' colours Farben2(0) and Farben(0). Each KL_UND_MKL_UND_IPROFIL polygon
                    ' precedes the KL_UND_MKL polygon of the same index, so it is painted over it.
                    myCurve = myPane_AP.AddCurve("", KL_UND_MKL_UND_IPROFIL_Mot_Poly_ZG(Obergrenze \ Schrittweite, 0), Color.Transparent, SymbolType.None)
                    myCurve.Line.Width = 1
                    myCurve.Symbol.IsVisible = False
                    myCurve.Line.Fill = New Fill(Farben2(0))

                    myCurve = myPane_AP.AddCurve("", KL_UND_MKL_Mot_Poly_ZG(Obergrenze \ Schrittweite, 0), Color.Transparent, SymbolType.None)
                    myCurve.Line.Width = 1.5
                    myCurve.Symbol.IsVisible = False
                    myCurve.Line.Fill = New Fill(Farben(0))

                    ' Bands are added from just below the top down to Untergrenze \ Schrittweite,
                    ' so higher bands are painted above lower ones. Example: Untergrenze 50,
                    ' Obergrenze 90 and Schrittweite 5 give i = 17 down to 10. For i = 17, the
                    ' value 85 goes to F_Map with source range 50..90 and target range 1..100 to
                    ' get the colour index.
                    For i = Obergrenze \ Schrittweite - 1 To Untergrenze \ Schrittweite Step -1
                        myCurve = myPane_AP.AddCurve("", KL_UND_MKL_UND_IPROFIL_Mot_Poly_ZG(i, 0), Color.Transparent, SymbolType.None)
                        myCurve.Line.Width = 1
                        myCurve.Symbol.IsVisible = False
                        myCurve.Line.Fill = New Fill(Farben2(F_Map(i * Schrittweite, Untergrenze, Obergrenze, 1, 100)))

                        myCurve = myPane_AP.AddCurve("", KL_UND_MKL_Mot_Poly_ZG(i, 0), Color.Transparent, SymbolType.None)
                        myCurve.Line.Width = 1
                        myCurve.Symbol.IsVisible = False
                        myCurve.Line.Fill = New Fill(Farben(F_Map(i * Schrittweite, Untergrenze, Obergrenze, 1, 100)))
                    Next

                End If

                If CheckBox7.Checked Then
                    myCurve = myPane_AP.AddCurve("", KL_UND_MKL_UND_IPROFIL_Gen_Poly_ZG(Obergrenze \ Schrittweite, 0), Color.Transparent, SymbolType.None)
                    myCurve.Line.Width = 1
                    myCurve.Symbol.IsVisible = False
                    myCurve.Line.Fill = New Fill(Farben2(0))

                    myCurve = myPane_AP.AddCurve("", KL_UND_MKL_Gen_Poly_ZG(Obergrenze \ Schrittweite, 0), Color.Transparent, SymbolType.None)
                    myCurve.Line.Width = 1.5
                    myCurve.Line.Fill = New Fill(Farben(0))

                    For i = Obergrenze \ Schrittweite - 1 To Untergrenze \ Schrittweite Step -1
                        myCurve = myPane_AP.AddCurve("", KL_UND_MKL_UND_IPROFIL_Gen_Poly_ZG(i, 0), Color.Transparent, SymbolType.None)
                        myCurve.Line.Width = 1
                        myCurve.Symbol.IsVisible = False
                        myCurve.Line.Fill = New Fill(Farben2(F_Map(i * Schrittweite, Untergrenze, Obergrenze, 1, 100)))

                        myCurve = myPane_AP.AddCurve("", KL_UND_MKL_Gen_Poly_ZG(i, 0), Color.Transparent, SymbolType.None)
                        myCurve.Line.Width = 1
                        myCurve.Symbol.IsVisible = False
                        myCurve.Line.Fill = New Fill(Farben(F_Map(i * Schrittweite, Untergrenze, Obergrenze, 1, 100)))
                    Next
                End If

            ElseIf is_menu = 5 Or is_menu = 6 Or is_menu = 7 Then


                If CheckBox6.Checked Then
                    myCurve = myPane_AP.AddCurve("", KL_UND_MKL_UND_IPROFIL_Mot_Poly_ZG(Obergrenze \ Schrittweite, 0), Color.Transparent, SymbolType.None)
                    myCurve.Line.Width = 1
                    myCurve.Symbol.IsVisible = False
                    myCurve.Line.Fill = New Fill(Farben2(0))

                    myCurve = myPane_AP.AddCurve("", KL_UND_MKL_Mot_Poly_ZG(Obergrenze \ Schrittweite, 0), Color.Transparent, SymbolType.None)
                    myCurve.Line.Width = 1.5
                    myCurve.Symbol.IsVisible = False
                    myCurve.Line.Fill = New Fill(Farben(0))

                    ' The order is the same as in the 2..4 case, but the colour uses the band's
                    ' upper edge: with Schrittweite 5, i = 17 passes 90 to F_Map instead of 85.
                    For i = Obergrenze \ Schrittweite - 1 To Untergrenze \ Schrittweite Step -1
                        myCurve = myPane_AP.AddCurve("", KL_UND_MKL_UND_IPROFIL_Mot_Poly_ZG(i, 0), Color.Transparent, SymbolType.None)
                        myCurve.Line.Width = 1
                        myCurve.Symbol.IsVisible = False
                        myCurve.Line.Fill = New Fill(Farben2(F_Map((i + 1) * Schrittweite, Untergrenze, Obergrenze, 1, 100)))

                        myCurve = myPane_AP.AddCurve("", KL_UND_MKL_Mot_Poly_ZG(i, 0), Color.Transparent, SymbolType.None)
                        myCurve.Line.Width = 1
                        myCurve.Symbol.IsVisible = False
                        myCurve.Line.Fill = New Fill(Farben(F_Map((i + 1) * Schrittweite, Untergrenze, Obergrenze, 1, 100)))
                    Next

                End If


                If CheckBox7.Checked Then
                    myCurve = myPane_AP.AddCurve("", KL_UND_MKL_UND_IPROFIL_Gen_Poly_ZG(Obergrenze \ Schrittweite, 0), Color.Transparent, SymbolType.None)
                    myCurve.Line.Width = 1
                    myCurve.Symbol.IsVisible = False
                    myCurve.Line.Fill = New Fill(Farben2(0))

                    myCurve = myPane_AP.AddCurve("", KL_UND_MKL_Gen_Poly_ZG(Obergrenze \ Schrittweite, 0), Color.Transparent, SymbolType.None)
                    myCurve.Line.Width = 1.5
                    myCurve.Line.Fill = New Fill(Farben(0))

                    For i = Obergrenze \ Schrittweite - 1 To Untergrenze \ Schrittweite Step -1
                        myCurve = myPane_AP.AddCurve("", KL_UND_MKL_UND_IPROFIL_Gen_Poly_ZG(i, 0), Color.Transparent, SymbolType.None)
                        myCurve.Line.Width = 1
                        myCurve.Symbol.IsVisible = False
                        myCurve.Line.Fill = New Fill(Farben2(F_Map((i + 1) * Schrittweite, Untergrenze, Obergrenze, 1, 100)))

                        myCurve = myPane_AP.AddCurve("", KL_UND_MKL_Gen_Poly_ZG(i, 0), Color.Transparent, SymbolType.None)
                        myCurve.Line.Width = 1
                        myCurve.Symbol.IsVisible = False
                        myCurve.Line.Fill = New Fill(Farben(F_Map((i + 1) * Schrittweite, Untergrenze, Obergrenze, 1, 100)))

                    Next

                End If
            ElseIf is_menu = 8 Or is_menu = 9 Or is_menu = 10 Then

                If CheckBox6.Checked Then

                    ' There is no separate top band here. Indices run upward from 1 to Obergrenze
                    ' \ Schrittweite, and the colour comes from i - 1 scaled over 0..Obergrenze \
                    ' Schrittweite. With 20 bands, band 1 passes 0 and band 20 passes 19. Lower
                    ' indices are added first, so they are painted above higher ones, the reverse
                    ' of the two cases above.
                    For i = 1 To Obergrenze \ Schrittweite


                        myCurve = myPane_AP.AddCurve("", KL_UND_MKL_UND_IPROFIL_Mot_Poly_ZG(i, 0), Color.Transparent, SymbolType.None)
                        myCurve.Line.Width = 1
                        myCurve.Symbol.IsVisible = False
                        myCurve.Line.Fill = New Fill(Farben2(F_Map((i - 1), 0, (Obergrenze \ Schrittweite), 1, 100)))

                        myCurve = myPane_AP.AddCurve("", KL_UND_MKL_Mot_Poly_ZG(i, 0), Color.Transparent, SymbolType.None)
                        myCurve.Line.Width = 1
                        myCurve.Symbol.IsVisible = False
                        myCurve.Line.Fill = New Fill(Farben(F_Map((i - 1), 0, (Obergrenze \ Schrittweite), 1, 100)))
                    Next
                End If


                If CheckBox7.Checked Then

                    For i = 1 To Obergrenze \ Schrittweite

                        myCurve = myPane_AP.AddCurve("", KL_UND_MKL_UND_IPROFIL_Gen_Poly_ZG(i, 0), Color.Transparent, SymbolType.None)
                        myCurve.Line.Width = 1
                        myCurve.Symbol.IsVisible = False
                        myCurve.Line.Fill = New Fill(Farben2(F_Map((i - 1), 0, (Obergrenze \ Schrittweite), 1, 100)))

                        myCurve = myPane_AP.AddCurve("", KL_UND_MKL_Gen_Poly_ZG(i, 0), Color.Transparent, SymbolType.None)
                        myCurve.Line.Width = 1.5
                        myCurve.Symbol.IsVisible = False
                        myCurve.Line.Fill = New Fill(Farben(F_Map((i - 1), 0, (Obergrenze \ Schrittweite), 1, 100)))
                    Next

                End If

            End If


        End If


        ' These fills are added after the band polygons, so they lie beneath them. The
        ' UserMax/IProfil combinations take Farben2(0), and this second MKL_Poly_ZG curve takes
        ' Farben(0) as a background fill. The earlier MKL_Poly_ZG curve supplies the green
        ' outline.
        myCurve = myPane_AP.AddCurve("", UserMax_und_IProfilMot_und_MKL_Poly_ZG(0, 0), Color.Transparent, SymbolType.None)
        myCurve.Line.Width = 0
        myCurve.Symbol.IsVisible = False
        myCurve.Line.Fill = New Fill(Farben2(0))

        myCurve = myPane_AP.AddCurve("", UserMax_und_IProfilGen_und_MKL_Poly_ZG(0, 0), Color.Transparent, SymbolType.None)
        myCurve.Line.Width = 0
        myCurve.Symbol.IsVisible = False
        myCurve.Line.Fill = New Fill(Farben2(0))

        myCurve = myPane_AP.AddCurve("", MKL_Poly_ZG(0, 0), Color.Transparent, SymbolType.None)
        myCurve.Line.Width = 2
        myCurve.Symbol.IsVisible = False
        myCurve.Line.Fill = New Fill(Farben(0))

        ' The colour bar is built only when band fills are on, at least one of the Mot and Gen
        ' sides is selected and is_menu is above 1. Otherwise the else branch empties the bar
        ' lists and hides zg2.
        If CheckBox4.Checked And (CheckBox6.Checked Or CheckBox7.Checked) And is_menu > 1 Then

            Dim farbschritt As Integer
            Dim obertmp As Integer
            Dim untertmp As Integer

            ' Modes 2..4 give the bar the same Untergrenze..Obergrenze range and step as the
            ' bands. The other modes use a fixed 0..100 range stepped by Schrittweite_prozent.
            If is_menu = 2 Or is_menu = 3 Or is_menu = 4 Then
                obertmp = Obergrenze
                untertmp = Untergrenze
                farbschritt = Schrittweite
            Else
                farbschritt = Schrittweite_prozent
                untertmp = 0
                obertmp = 100
            End If

            SetSize()

            ' Each step value i gets its own lists, each holding a single bar point at height (i +
            ' farbschritt) / 100: x 1 for the outer bar and x 0.5 for the inner one. Example:
            ' untertmp 50 and farbschritt 5 give i = 50, 55, ... with heights 0.55, 0.60, and so
            ' on. colorbar_list needs room for index obertmp.
            For i = untertmp To obertmp Step farbschritt
                colorbar_list(i) = New PointPairList
                colorbar_list2(i) = New PointPairList
                colorbar_list(i).Clear()
                colorbar_list2(i).Clear()
                colorbar_list(i).Add2(1, (i + farbschritt) / 100)
                colorbar_list2(i).Add2(0.5, (i + farbschritt) / 100)


            Next

            ' Each step adds two bars on the Y2 axis. The x 1 bar uses Farben2 and the x 0.5 bar
            ' uses Farben, matching the two fill palettes of the band polygons.
            For i = untertmp To obertmp Step farbschritt
                colorbar = myPane_AP2.AddBar("", colorbar_list(i), Color.Transparent)

                ' The F_Map target range starts at 0 for modes 5..7, and for modes 2..4 when the
                ' lower bound is 0; otherwise it starts at 1.
                If is_menu = 2 Or is_menu = 3 Or is_menu = 4 Then
                    If untertmp = 0 Then
                        colorbar.Bar.Fill = New Fill(Farben2(F_Map(i, untertmp, obertmp, 0, 100)))
                    Else
                        colorbar.Bar.Fill = New Fill(Farben2(F_Map(i, untertmp, obertmp, 1, 100)))
                    End If

                ElseIf is_menu = 5 Or is_menu = 6 Or is_menu = 7 Then

                    colorbar.Bar.Fill = New Fill(Farben2(F_Map(i, untertmp, obertmp, 0, 100)))
                Else
                    colorbar.Bar.Fill = New Fill(Farben2(F_Map(i, untertmp, obertmp, 1, 100)))
                End If

                colorbar.IsY2Axis = True
                colorbar.Bar.Border.IsVisible = False
                colorbar = myPane_AP2.AddBar("", colorbar_list2(i), Color.Transparent)
                If is_menu = 2 Or is_menu = 3 Or is_menu = 4 Then
                    If untertmp = 0 Then
                        colorbar.Bar.Fill = New Fill(Farben(F_Map(i, untertmp, obertmp, 0, 100)))
                    Else
                        colorbar.Bar.Fill = New Fill(Farben(F_Map(i, untertmp, obertmp, 1, 100)))
                    End If

                ElseIf is_menu = 5 Or is_menu = 6 Or is_menu = 7 Then

                    colorbar.Bar.Fill = New Fill(Farben(F_Map(i, untertmp, obertmp, 0, 100)))
                Else
                    colorbar.Bar.Fill = New Fill(Farben(F_Map(i, untertmp, obertmp, 1, 100)))
                End If

                colorbar.IsY2Axis = True
                colorbar.Bar.Border.IsVisible = False
            Next

            ' Modes 2..4 only name the axis and hide the pane title by giving it a transparent
            ' font. Modes 5..10 show the matching NumericUpDown value as the title, so a value of
            ' 250 gives "(250W)".
            If is_menu = 2 Then
                myPane_AP2.XAxis.Title.Text = "ETA_mot"
                myPane_AP2.Title.FontSpec.FontColor = Color.Transparent
            ElseIf is_menu = 3 Then
                myPane_AP2.XAxis.Title.Text = "ETA_ECU"
                myPane_AP2.Title.FontSpec.FontColor = Color.Transparent
            ElseIf is_menu = 4 Then
                myPane_AP2.XAxis.Title.Text = "ETA_sys"
                myPane_AP2.Title.FontSpec.FontColor = Color.Transparent
            ElseIf is_menu = 5 Then
                myPane_AP2.XAxis.Title.Text = "P_mech"
                P_CB_max = "(" & Format(CType(NumericUpDown_PM1.Value, Integer), "") & "W)"
                myPane_AP2.Title.Text = P_CB_max
                myPane_AP2.Title.FontSpec.FontColor = Color.Black
            ElseIf is_menu = 6 Then
                myPane_AP2.XAxis.Title.Text = "P_ac"
                P_CB_max = "(" & Format(CType(NumericUpDown_PE1.Value, Integer), "") & "W)"
                myPane_AP2.Title.Text = P_CB_max
                myPane_AP2.Title.FontSpec.FontColor = Color.Black
            ElseIf is_menu = 7 Then
                myPane_AP2.XAxis.Title.Text = "P_dc"
                P_CB_max = "(" & Format(CType(NumericUpDown_PS1.Value, Integer), "") & "W)"
                myPane_AP2.Title.Text = P_CB_max
                myPane_AP2.Title.FontSpec.FontColor = Color.Black
            ElseIf is_menu = 8 Then
                myPane_AP2.XAxis.Title.Text = "Pv_mot"
                P_CB_max = "(" & Format(CType(NumericUpDown_PVM1.Value, Integer), "") & "W)"
                myPane_AP2.Title.Text = P_CB_max
                myPane_AP2.Title.FontSpec.FontColor = Color.Black
            ElseIf is_menu = 9 Then
                myPane_AP2.XAxis.Title.Text = "Pv_ECU"
                P_CB_max = "(" & Format(CType(NumericUpDown_PVE1.Value, Integer), "") & "W)"
                myPane_AP2.Title.Text = P_CB_max
                myPane_AP2.Title.FontSpec.FontColor = Color.Black
            ElseIf is_menu = 10 Then
                myPane_AP2.XAxis.Title.Text = "Pv_sys"
                P_CB_max = "(" & Format(CType(NumericUpDown_PVS1.Value, Integer), "") & "W)"
                myPane_AP2.Title.Text = P_CB_max
                myPane_AP2.Title.FontSpec.FontColor = Color.Black

            End If

            ' The Y2 scale uses the same fraction units as the bar heights, so a 50..90 range runs
            ' from 0.5 to 0.9. The cap only takes effect if obertmp exceeds 100. The x range
            ' 0.3..1.2 frames the two bar positions, 0.5 and 1.
            myPane_AP2.Y2Axis.Scale.IsVisible = True
            myPane_AP2.Y2Axis.Scale.Min = untertmp / 100
            myPane_AP2.Y2Axis.Scale.Max = obertmp / 100
            If myPane_AP2.Y2Axis.Scale.Max > 1 Then
                myPane_AP2.Y2Axis.Scale.Max = 1
            End If
            myPane_AP2.XAxis.Scale.Min = 0.3
            myPane_AP2.XAxis.Scale.Max = 1.2

            zg2.Visible = True

            ' Major and minor ticks both fall on every colour step, starting at the lower bound,
            ' so each tick lines up with a bar top.
            myPane_AP2.Y2Axis.Scale.BaseTic = untertmp / 100
            myPane_AP2.Y2Axis.Scale.MinorStep = farbschritt / 100
            myPane_AP2.Y2Axis.Scale.MajorStep = farbschritt / 100

        Else

            ' Indices 0..100 of both bar lists are reset to empty lists. The axis hiding, the zg2
            ' hiding and the SetSize call inside the loop repeat with the same values on each
            ' pass.
            For i = 0 To 100
                myPane_AP2.Y2Axis.Scale.IsVisible = False
                colorbar_list(i) = New PointPairList
                colorbar_list(i).Clear()
                colorbar_list2(i) = New PointPairList
                colorbar_list2(i).Clear()
                zg2.Visible = False
                SetSize()
            Next

        End If

        ' Only the colour-bar control zg2 is refreshed here; no refresh of the main graph control
        ' happens in this method.
        zg2.Refresh()

    End Sub

End Class
