' Stand-in for the ClipperLib (Clipper 6) API that RPMlim_kurve uses; hands on to the served Clipper2.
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
        Public Function AddPath(ByVal path As List(Of IntPoint), ByVal polyType As PolyType, ByVal closed As Boolean) As Boolean
            Throw New NotImplementedException("issue 7")
        End Function
        Public Function Execute(ByVal clipType As ClipType, ByVal solution As List(Of List(Of IntPoint)), ByVal fillType As PolyFillType) As Boolean
            Throw New NotImplementedException("issue 7")
        End Function
        Public Shared Function PointInPolygon(ByVal pt As IntPoint, ByVal path As List(Of IntPoint)) As Integer
            Throw New NotImplementedException("issue 7")
        End Function
    End Class
End Namespace
