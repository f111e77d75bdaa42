' Declares the form's chart state: ZedGraph point lists, color tables, area arrays, drag and
' context-menu flags, and step-width settings, all of which start at fixed defaults. The
' constructor builds the designer controls, and Dispose releases the designer's component
' container.
Partial Public Class RPMlim_kurve
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt

    Dim G2R As Double = (Math.PI / 180)        'Gradmas in Radianten: Grad * G2R

    'WKLn Polygone
    Dim x_max As Double = 0
    ''' <summary>
    ''' The axis bounds all start at zero, so they only hold meaningful values once code assigns
    ''' them.
    ''' </summary>
    Dim x_min As Double = 0
    Dim y_max As Double = 0
    Dim y_min As Double = 0
    ''' <summary>
    ''' A VB array bound of 100 gives 101 elements, indices 0 through 100.
    ''' </summary>
    Dim colorbar_list(100), colorbar_list2(100) As ZedGraph.PointPairList
    ''' <summary>
    ''' Bounds are inclusive, so (0,0) holds one list, (101,0) holds 102 by 1, and (0,32) holds 1 by
    ''' 33; every element is Nothing until assigned.
    ''' </summary>
    Dim MKL_Poly_ZG(0, 0), HwMax_Poly_ZG(0, 0), ParMax_Poly_ZG(0, 0), UserMax_Poly_ZG(0, 0), IProfilMot_Poly_ZG(0, 0), IProfilGen_Poly_ZG(0, 0), KL_UND_MKL_Mot_Poly_ZG(101, 0), KL_UND_MKL_Gen_Poly_ZG(101, 0), KL_und_MKL_Rahmen_Mot_ZG(0, 0), KL_und_MKL_Rahmen_Gen_ZG(0, 0), KL_Highlight_Rahmen_Mot_ZG(0, 0), KL_Highlight_Rahmen_Gen_ZG(0, 0), KL_UND_MKL_UND_IPROFIL_Mot_Poly_ZG(101, 0), KL_UND_MKL_UND_IPROFIL_Gen_Poly_ZG(101, 0), HwMax_und_MKL_Poly_ZG(0, 0), IProfilMot_und_MKL_Poly_ZG(0, 32), IProfilGen_und_MKL_Poly_ZG(0, 32), UserMax_und_IProfilMot_und_MKL_Poly_ZG(0, 0), UserMax_und_IProfilGen_und_MKL_Poly_ZG(0, 0), Cursor_Crosshair_ZG(8, 0), Test_Zedgraph(1, 0) As ZedGraph.PointPairList
    'RPMlim Kurve
    Dim RPMlim_RPM_IAC_A1_list As New ZedGraph.PointPairList
    ''' <summary>
    ''' Each array has 101 entries, and each starts as Color.Empty.
    ''' </summary>
    Dim Farben(100), Farben2(100) As Drawing.Color
    ''' <summary>
    ''' Highlight_Area(4) holds five elements, indices 0 through 4.
    ''' </summary>
    Dim KL_Mot_Area(101), KL_Gen_Area(101), KL_UND_MKL_Mot_Area(101), KL_UND_MKL_Gen_Area(101), KL_UND_MKL_UND_IPROFIL_Mot_Area(101), KL_UND_MKL_UND_IPROFIL_Gen_Area(101), Highlight_Area(4) As Area
    Dim RPMlim_kurve_geladen As Byte = 0, Schrittweite As Integer = 10, Schrittweite_prozent As Integer = 10
    Dim Sub_Polygone_Max As Integer = 1, Sub_Polygone_Max_Alt As Integer = 1
    Dim Saettigung_Farben As Double = 30
    Dim AlphaWert_Umrandung As Integer = 128
    Dim statusfenster_Drag As Boolean = False
    Dim WKL_SP2_Index As Integer = 0
    Dim Anzahl_Clipper_CB_Aufrufe As Integer = 0, ZG_Polygon_Counter As Integer = 0
    Dim kontext_menu_standard_checked As Boolean = False, kontext_menu_track_checked As Boolean = False
    Dim kontext_menu_track_free_cursor_checked As Boolean = False, kontext_menu_track_ap_cursor_checked As Boolean = False
    Dim track_mouse_drag_enable As Boolean = False
    Dim kontextlabel_Dragable As Boolean = False, kontextlabel_point_ok As Boolean = False, kontextlabel_point_pinned As Boolean = False
    Dim is_menu As Byte = 1
    Dim P_CB_max As String = "(100W)"

    ''' <summary>
    ''' Field initializers such as G2R run before InitializeComponent is called here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block lets the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit dispose, and the Nothing check covers a
            ' form that never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
