' Stand-in for PointPairList.Add2, a member of another variant of ZedGraph that the served
' ZedGraph 5.2.1 lacks: hands on to Add(x, y), Z stays 0.
Imports System.Runtime.CompilerServices
Imports ZedGraph

Public Module PointPairListAdd2
    <Extension()>
    Public Sub Add2(ByVal list As PointPairList, ByVal x As Double, ByVal y As Double)
        list.Add(x, y)
    End Sub

    <Extension()>
    Public Sub Add2(ByVal list As PointPairList, ByVal p As PointF)
        list.Add(p.X, p.Y)
    End Sub
End Module
