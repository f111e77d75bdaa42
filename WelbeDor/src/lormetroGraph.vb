' Datenstrukturen des Betriebsbereichs-Diagramms (RPMlim_kurve): Punkte, Polygone und Flächen.
' Alle Listen beginnen bei Index 1, Index 0 bleibt frei; die Felder legt Resize_Areas mit ReDim an.
Namespace Global.lormetroGraph

    Public Structure Punkt
        Public RPM As Double
        Public Iac As Double
    End Structure

    Public Structure Punktlist
        Public Punkte() As Punkt
        Public Count As Integer
    End Structure

    Public Structure Koord4D
        Public x As Double
        Public y As Double
        Public z As Double
    End Structure

    ' Verweis auf einen Punkt der Punktliste
    Public Structure Punktverweis
        Public Pointer As Integer
    End Structure

    Public Structure Polygon
        Public Count As Integer
        Public Polygonpunkte() As Punktverweis
        Public Schnittpunkte() As Integer
    End Structure

    Public Structure Polygonlist
        Public Polygone() As Polygon
        Public Count As Integer
    End Structure

    Public Structure Area
        Public Count As Integer
        Public Polygon() As Integer
    End Structure

End Namespace
