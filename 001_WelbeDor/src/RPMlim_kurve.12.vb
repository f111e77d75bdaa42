Partial Class RPMlim_kurve
    Private Function F_MKL_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function F_Pmech_mot_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function F_Pmech_gen_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function F_Pac_mot_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function F_Pac_gen_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function F_Pdc_mot_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function F_Pdc_gen_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function F_ETA_Motor_mot_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function F_ETA_Motor_gen_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function F_ETA_ecu_mot_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function F_ETA_ecu_gen_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function F_ETA_sys_mot_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function F_ETA_sys_gen_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function F_Pv_mot_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function F_Pv_ecu_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function F_Pv_sys_R(ByVal w As Double, ByVal iq As Double) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Sub F_P_dc_mot_Poly()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub F_P_dc_mot_Highlight()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub F_P_dc_gen()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub F_P_dc_gen_Highlight()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub F_PV_Motor_mot()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub F_PV_Motor_mot_Highlight()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub F_PV_Motor_gen()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub F_PV_Motor_gen_Highlight()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub F_PV_ECU_mot()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub F_PV_ECU_mot_Highlight()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub F_PV_ECU_gen()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub F_PV_ECU_gen_Highlight()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub F_PV_System_mot()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub F_PV_System_mot_Highlight()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub F_PV_System_gen()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub F_PV_System_gen_Highlight()
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub fwrite_xy(ByVal x As Double, ByVal y As Double)
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Function my_atan2(ByVal P As Koord4D, ByVal E As Koord4D) As Double
        Throw New NotImplementedException("issue 7")
    End Function
    Private Sub initBOX_Ecken(ByVal q As Integer, ByVal f As Func(Of Double, Double, Double))
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub initBOX_Winkel(ByRef E As Koord4D)
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub z_max(ByVal A As Koord4D, ByVal B As Koord4D, ByRef E As Koord4D, ByVal f As Func(Of Double, Double, Double))
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub snitz(ByVal A As Koord4D, ByVal B As Koord4D, ByRef P As Koord4D, ByVal f As Func(Of Double, Double, Double))
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub xLOOP(ByVal bmin As Double, ByVal bmax As Double, ByVal f As Func(Of Double, Double, Double))
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Sub xLOOP_MKL(ByVal bmin As Double, ByVal bmax As Double)
        Throw New NotImplementedException("issue 7")
    End Sub
    Private Function create_mot(ByVal i As Integer) As Punkt
        Throw New NotImplementedException("issue 7")
    End Function
    Private Function create_gen(ByVal i As Integer) As Punkt
        Throw New NotImplementedException("issue 7")
    End Function
End Class
