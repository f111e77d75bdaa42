' Stand-in for the ClipperLib (Clipper 6) API that RPMlim_kurve uses; hands on to the served Clipper2.
' Ausgabepunkte tragen Z = -1, wenn sie in keinem Eingangspfad vorkommen (Schnittpunkte), sonst Z = 0.
Imports Clipper2Lib

Namespace Global.ClipperLib
    Public Enum PolyType
        ptSubject
        ptClip
    End Enum
    Public Enum ClipType
        ctIntersection
        ctUnion
        ctDifference
        ctXor
    End Enum
    Public Enum PolyFillType
        pftEvenOdd
        pftNonZero
        pftPositive
        pftNegative
    End Enum
    Public Structure IntPoint
        Public X As Long
        Public Y As Long
        Public Z As Long
    End Structure
    Public Class Clipper
        Private ReadOnly Subjekte As New Paths64
        Private ReadOnly Clips As New Paths64
        Private ReadOnly Eingangspunkte As New HashSet(Of (Long, Long))

        ' Der Pfad wird kopiert: der Aufrufer leert und füllt seine Liste danach neu.
        Public Function AddPath(ByVal path As List(Of IntPoint), ByVal polyType As PolyType, ByVal closed As Boolean) As Boolean
            ' Only the point count is checked and closed is ignored, so every path goes in as a
            ' closed polygon. ClipperLib instead first drops repeated consecutive points before
            ' judging the path, and takes closed = False as an open path.
            If path.Count < 3 Then Return False
            Dim p As New Path64
            For Each pt As IntPoint In path
                p.Add(New Point64(pt.X, pt.Y))
                Eingangspunkte.Add((pt.X, pt.Y))
            Next
            If polyType = PolyType.ptSubject Then Subjekte.Add(p) Else Clips.Add(p)
            Return True
        End Function

        Public Function Execute(ByVal clipType As ClipType, ByVal solution As List(Of List(Of IntPoint)), ByVal fillType As PolyFillType) As Boolean
            Dim c As New Clipper64
            Dim Loesung As New Paths64
            c.AddSubject(Subjekte)
            c.AddClip(Clips)
            ' Clipper2 zählt NoClip als 0 mit, daher +1.
            Dim ok As Boolean = c.Execute(CType(clipType + 1, Clipper2Lib.ClipType), CType(fillType, FillRule), Loesung)
            solution.Clear()
            For Each pfad As Path64 In Loesung
                Dim poly As New List(Of IntPoint)
                For Each pt As Point64 In pfad
                    poly.Add(New IntPoint With {.X = pt.X, .Y = pt.Y, .Z = If(Eingangspunkte.Contains((pt.X, pt.Y)), 0, -1)})
                Next
                solution.Add(poly)
            Next
            Return ok
        End Function

        ' 1 innen, -1 auf dem Rand, 0 außen.
        Public Shared Function PointInPolygon(ByVal pt As IntPoint, ByVal path As List(Of IntPoint)) As Integer
            Dim p As New Path64
            For Each q As IntPoint In path
                p.Add(New Point64(q.X, q.Y))
            Next
            Select Case Clipper2Lib.Clipper.PointInPolygon(New Point64(pt.X, pt.Y), p)
                Case PointInPolygonResult.IsInside
                    Return 1
                Case PointInPolygonResult.IsOn
                    Return -1
                Case Else
                    Return 0
            End Select
        End Function
    End Class
End Namespace
