Imports LORMETROCom.DXF.blanc1
Imports lormetroGraph
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RPMlim_kurve
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents zg1 As ZedGraph.ZedGraphControl
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown_EM2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_EM1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_EM2 As System.Windows.Forms.Label
    Friend WithEvents Label_EM1 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents zg2 As ZedGraph.ZedGraphControl
    Friend WithEvents NumericUpDown13 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown14 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_EM1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_EM2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_EM5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_EM10 As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label_EM3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_EM3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown12 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown15 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents NumericUpDown_PVM3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_PVM3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_PVM1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_PVM1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_PVM10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PVM5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PVM2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PVM1 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label_PM1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_PM10 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown_PM1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton_PM5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PM2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PM1 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown_PM3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_PM3 As System.Windows.Forms.Label
    Friend WithEvents Label_PE1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_PE10 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown_PE1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton_PE5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PE2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PE1 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown_PE3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_PE3 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents EnableItemComboBox1 As WelbeDor.EnableItemComboBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown28 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown29 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown30 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_EE1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_EE2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_EE3 As System.Windows.Forms.Label
    Friend WithEvents Label_EE2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_EE3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_EE1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_EE1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_EE10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_EE2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_EE5 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown_ES1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_ES2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_ES3 As System.Windows.Forms.Label
    Friend WithEvents Label_ES2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_ES3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_ES1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_ES1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_ES10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_ES2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_ES5 As System.Windows.Forms.RadioButton
    Friend WithEvents Label_PS1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_PS1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton_PS10 As System.Windows.Forms.RadioButton
    Friend WithEvents Label_PS3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_PS3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton_PS5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PS1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PS2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label_PVE1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_PVE1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton_PVE5 As System.Windows.Forms.RadioButton
    Friend WithEvents Label_PVE3 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_PVE2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PVE10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PVE1 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown_PVE3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_PVS1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_PVS1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton_PVS5 As System.Windows.Forms.RadioButton
    Friend WithEvents Label_PVS3 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_PVS2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PVS10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PVS1 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown_PVS3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label

    Private fit As UInteger
    Private TOL As Double
    Private def_ab As Double
    Private d_abstand As Double
    Private REF As Double
    Private ref_tol As Double
    Private beta_max As Double
    Private beta_min As Double
    Private beta As Double
    Private beta2 As Double
    Private Eye As Koord4D
    Private Radius As Koord4D
    Private Radial As Koord4D
    Private P0 As Koord4D
    Private P1 As Koord4D
    Private P6 As Koord4D
    Private EA As Koord4D
    Private EB As Koord4D
    Private EC As Koord4D
    Private ED As Koord4D
    Private weEA As Double
    Private weEB As Double
    Private weEC As Double
    Private weED As Double
    Private myCurve As ZedGraph.LineItem
    Private omega As Double
    Private Pw As Double
    Private Mw As Double
    Private eta_aktuell As Double
    Private Frame_new As Single
    Private Frame_Time As Single
    Private aFrames As Single
    Private mFrames As Single
    Private myPane_AP As ZedGraph.GraphPane
    Private myPane_AP2 As ZedGraph.GraphPane
    Private colorbar As ZedGraph.BarItem
    Private RPM_ZW As Double
    Private I_ZW As Double
    Private Title As String
    Private A_Spd0 As Double
    Private A_MotorLim As Double
    Private A_RegenLim As Double
    Private A_PolePairs As Double
    Private A_Ke As Double
    Private A_R As Double
    Private A_UZK As Double
    Private A_Tmax_DR As Byte
    Private A_UBattLow_DR As Byte
    Private A_UBattMax_DR As Byte
    Private A_Amps As Double
    Private A_maxRPM As Double
    Private A_RPM_OV As Double
    Private A_RPM_OV_a As Double
    Private A_Iq As Double
    Private A_Iq_a As Double
    Private A_Id As Double
    Private A_Id_a As Double
    Private A_Id2 As Double
    Private A_Ld As Double
    Private A_Lq As Double
    Private A_IdLd As Double
    Private A_IdR As Double
    Private A_KmLdLqId As Double
    Private A_R3 As Double
    Private A_KV As Double
    Private A_KT As Double
    Private A_KM As Double
    Private A_M0 As Double
    Private A_M1 As Double
    Private A_M2 As Double
    Private A_E0 As Double
    Private A_E1 As Double
    Private A_E2 As Double
    Private Filter As Double
    Private Punktlist_Count_Profile As Integer
    Private Polygonlist_Count_Profile As UShort
    Private Punktliste As Punktlist
    Private TempPunktliste1 As Punktlist
    Private TempPunktliste2 As Punktlist
    Private Polygonliste As Polygonlist
    Private MKL_Area As Area
    Private HwMax_Area As Area
    Private ParMax_Area As Area
    Private UserMax_Area As Area
    Private UserMax_verlaengert_Area As Area
    Private IProfilMot_Area As Area
    Private IProfilGen_Area As Area
    Private IprofilGen_verlaengert_Area As Area
    Private HwMax_und_MKL_Area As Area
    Private UserMax_und_IProfilMot_und_MKL_Area As Area
    Private UserMax_und_IProfilGen_und_MKL_Area As Area
    Private IProfilMot_und_MKL_Area As Area
    Private IProfilGen_und_MKL_Area As Area
    Private Stromprofilpos_Area As Area
    Private Stromprofilpos2_Area As Area
    Private stromprofilneg2_Area As Area
    Private stromprofilneg2_verlaengert_Area As Area
    Private stromprofilneg_Area As Area
    Private stromprofilneg_verlaengert_Area As Area
    Private LORMETRO_Projekt As Byte
    Private Untergrenze As Integer
    Private Obergrenze As Integer
    Private statusfenster_x As Double
    Private statusfenster_y As Double
    Private highlight As Integer
    Private dragCurve As ZedGraph.CurveItem
    Private selectedcurve As ZedGraph.LineItem
    Private dragindex As Integer
    Private kontext_menu_eta_mouse_point As System.Drawing.PointF
    Private kontext_menu_punkt As Punkt
    Private cursorlabel_punkt As Punkt
    Private tracklabel_punkt As Punkt
    Public track As System.IO.Stream
    Public SLK As System.IO.Stream
    Public Überschrift As String
    Private DateiZeit As String
    Private Kommentar As String
    Public Dateien As String
    Private xscalefactor As Double
    Private yscalefactor As Double
    Private Startzeit As Date
End Class
