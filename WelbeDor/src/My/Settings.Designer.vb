Namespace My
<Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
    
#Region "Funktion zum automatischen Speichern von My.Settings"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
    
    Public Shared ReadOnly Property [Default]() As MySettings
        Get
            
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property Statusfenster_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("Statusfenster_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("Statusfenster_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property Statusfenster_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("Statusfenster_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("Statusfenster_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property boot_lormetro_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("boot_lormetro_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("boot_lormetro_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property boot_lormetro_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("boot_lormetro_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("boot_lormetro_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property gaskurven_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("gaskurven_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("gaskurven_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property gaskurven_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("gaskurven_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("gaskurven_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property grafik_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("grafik_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("grafik_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property grafik_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("grafik_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("grafik_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property parameter_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("parameter_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("parameter_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property parameter_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("parameter_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("parameter_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property parameter2_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("parameter2_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("parameter2_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property parameter2_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("parameter2_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("parameter2_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property PW_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("PW_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("PW_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property PW_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("PW_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("PW_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property PW_neu_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("PW_neu_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("PW_neu_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property PW_neu_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("PW_neu_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("PW_neu_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property RPMlim_kurve_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("RPMlim_kurve_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("RPMlim_kurve_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property RPMlim_kurve_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("RPMlim_kurve_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("RPMlim_kurve_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property Signalkurveneu_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("Signalkurveneu_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("Signalkurveneu_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property Signalkurveneu_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("Signalkurveneu_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("Signalkurveneu_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property LORMETRO_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("LORMETRO_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("LORMETRO_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property LORMETRO_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("LORMETRO_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("LORMETRO_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property LORMETRO2_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("LORMETRO2_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("LORMETRO2_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property LORMETRO2_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("LORMETRO2_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("LORMETRO2_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property start_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("start_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("start_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property start_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("start_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("start_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property Trace_LORMETRO_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("Trace_LORMETRO_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("Trace_LORMETRO_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property Trace_LORMETRO_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("Trace_LORMETRO_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("Trace_LORMETRO_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property TraceSpeicher_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("TraceSpeicher_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("TraceSpeicher_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property TraceSpeicher_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("TraceSpeicher_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("TraceSpeicher_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property profilneu_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("profilneu_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("profilneu_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property profilneu_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("profilneu_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("profilneu_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property profilneu2_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("profilneu2_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("profilneu2_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property profilneu2_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("profilneu2_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("profilneu2_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property Servooffset_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("Servooffset_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("Servooffset_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property Servooffset_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("Servooffset_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("Servooffset_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property vect_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("vect_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("vect_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property vect_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("vect_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("vect_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property controll_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("controll_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("controll_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property controll_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("controll_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("controll_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property expert_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("expert_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("expert_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property expert_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("expert_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("expert_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property mux_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("mux_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("mux_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property mux_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("mux_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("mux_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
    Public Property Sprache() As Byte
        Get
            Return CType(Me("Sprache"),Byte)
        End Get
        Set
            Me("Sprache") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property codieren_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("codieren_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("codieren_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property codieren_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("codieren_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("codieren_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_Checkbox4() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_Checkbox4"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_Checkbox4") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property RPMlim_kurve_Checkbox2() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_Checkbox2"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_Checkbox2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_Checkbox6() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_Checkbox6"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_Checkbox6") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_Checkbox7() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_Checkbox7"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_Checkbox7") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_Checkbox5() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_Checkbox5"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_Checkbox5") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property Grafik_Verzeichnis() As String
        Get
            Return CType(Me("Grafik_Verzeichnis"),String)
        End Get
        Set
            Me("Grafik_Verzeichnis") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property Signalkurveneu_Verzeichnis() As String
        Get
            Return CType(Me("Signalkurveneu_Verzeichnis"),String)
        End Get
        Set
            Me("Signalkurveneu_Verzeichnis") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property Parameter_Verzeichnis() As String
        Get
            Return CType(Me("Parameter_Verzeichnis"),String)
        End Get
        Set
            Me("Parameter_Verzeichnis") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_Checkbox8() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_Checkbox8"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_Checkbox8") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_Checkbox9() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_Checkbox9"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_Checkbox9") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_Checkbox11() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_Checkbox11"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_Checkbox11") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_Checkbox12() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_Checkbox12"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_Checkbox12") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property RPMlim_kurve_Bild_Verzeichnis() As String
        Get
            Return CType(Me("RPMlim_kurve_Bild_Verzeichnis"),String)
        End Get
        Set
            Me("RPMlim_kurve_Bild_Verzeichnis") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property RPMlim_kurve_SLK_Verzeichnis() As String
        Get
            Return CType(Me("RPMlim_kurve_SLK_Verzeichnis"),String)
        End Get
        Set
            Me("RPMlim_kurve_SLK_Verzeichnis") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_kontext_cursor() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_kontext_cursor"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_kontext_cursor") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_kontext_track() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_kontext_track"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_kontext_track") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property RPMlim_kurve_SLK_Verzeichnis_Load() As String
        Get
            Return CType(Me("RPMlim_kurve_SLK_Verzeichnis_Load"),String)
        End Get
        Set
            Me("RPMlim_kurve_SLK_Verzeichnis_Load") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
    Public Property RPMlim_kurve_NUD_EM1() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_EM1"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_EM1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
    Public Property RPMlim_kurve_NUD_EM2() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_EM2"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_EM2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
    Public Property RPMlim_kurve_NUD_EM3() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_EM3"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_EM3") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_EM1() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_EM1"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_EM1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_EM2() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_EM2"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_EM2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_EM5() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_EM5"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_EM5") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property RPMlim_kurve_RB_EM10() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_EM10"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_EM10") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
    Public Property RPMlim_kurve_NUD_EE1() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_EE1"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_EE1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
    Public Property RPMlim_kurve_NUD_EE3() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_EE3"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_EE3") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_EE1() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_EE1"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_EE1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_EE2() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_EE2"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_EE2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_EE5() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_EE5"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_EE5") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property RPMlim_kurve_RB_EE10() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_EE10"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_EE10") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
    Public Property RPMlim_kurve_NUD_EE2() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_EE2"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_EE2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
    Public Property RPMlim_kurve_NUD_ES1() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_ES1"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_ES1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
    Public Property RPMlim_kurve_NUD_ES2() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_ES2"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_ES2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
    Public Property RPMlim_kurve_NUD_ES3() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_ES3"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_ES3") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
    Public Property RPMlim_kurve_NUD_PM1() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_PM1"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_PM1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
    Public Property RPMlim_kurve_NUD_PM3() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_PM3"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_PM3") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
    Public Property RPMlim_kurve_NUD_PE1() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_PE1"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_PE1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
    Public Property RPMlim_kurve_NUD_PE3() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_PE3"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_PE3") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
    Public Property RPMlim_kurve_NUD_PS1() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_PS1"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_PS1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
    Public Property RPMlim_kurve_NUD_PS3() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_PS3"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_PS3") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
    Public Property RPMlim_kurve_NUD_PVM1() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_PVM1"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_PVM1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
    Public Property RPMlim_kurve_NUD_PVM3() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_PVM3"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_PVM3") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
    Public Property RPMlim_kurve_NUD_PVE1() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_PVE1"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_PVE1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
    Public Property RPMlim_kurve_NUD_PVE3() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_PVE3"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_PVE3") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
    Public Property RPMlim_kurve_NUD_PVS1() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_PVS1"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_PVS1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
    Public Property RPMlim_kurve_NUD_PVS3() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_PVS3"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_PVS3") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_ES1() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_ES1"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_ES1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PM1() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PM1"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PM1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PE1() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PE1"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PE1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PS1() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PS1"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PS1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PVM1() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PVM1"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PVM1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PVE1() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PVE1"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PVE1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PVS1() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PVS1"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PVS1") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property RPMlim_kurve_RB_ES10() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_ES10"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_ES10") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property RPMlim_kurve_RB_PM10() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PM10"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PM10") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property RPMlim_kurve_RB_PE10() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PE10"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PE10") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property RPMlim_kurve_RB_PS10() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PS10"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PS10") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property RPMlim_kurve_RB_PVM10() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PVM10"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PVM10") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property RPMlim_kurve_RB_PVE10() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PVE10"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PVE10") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property RPMlim_kurve_RB_PVS10() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PVS10"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PVS10") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_ES2() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_ES2"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_ES2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PM2() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PM2"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PM2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PE2() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PE2"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PE2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PS2() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PS2"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PS2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PVM2() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PVM2"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PVM2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PVE2() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PVE2"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PVE2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PVS2() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PVS2"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PVS2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_ES5() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_ES5"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_ES5") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PM5() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PM5"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PM5") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PE5() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PE5"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PE5") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PS5() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PS5"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PS5") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PVM5() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PVM5"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PVM5") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PVE5() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PVE5"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PVE5") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property RPMlim_kurve_RB_PVS5() As Boolean
        Get
            Return CType(Me("RPMlim_kurve_RB_PVS5"),Boolean)
        End Get
        Set
            Me("RPMlim_kurve_RB_PVS5") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("30")>  _
    Public Property RPMlim_kurve_NUD_14() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_14"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_14") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("30")>  _
    Public Property RPMlim_kurve_NUD_13() As Decimal
        Get
            Return CType(Me("RPMlim_kurve_NUD_13"),Decimal)
        End Get
        Set
            Me("RPMlim_kurve_NUD_13") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property Torque_vorgabe_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("Torque_vorgabe_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("Torque_vorgabe_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property Torque_vorgabe_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("Torque_vorgabe_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("Torque_vorgabe_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
    Public Property grafik_state() As Global.System.Windows.Forms.FormWindowState
        Get
            Return CType(Me("grafik_state"),Global.System.Windows.Forms.FormWindowState)
        End Get
        Set
            Me("grafik_state") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
    Public Property vect_state() As Global.System.Windows.Forms.FormWindowState
        Get
            Return CType(Me("vect_state"),Global.System.Windows.Forms.FormWindowState)
        End Get
        Set
            Me("vect_state") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
    Public Property statusfenster_state() As Global.System.Windows.Forms.FormWindowState
        Get
            Return CType(Me("statusfenster_state"),Global.System.Windows.Forms.FormWindowState)
        End Get
        Set
            Me("statusfenster_state") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
    Public Property signalkurveneu_state() As Global.System.Windows.Forms.FormWindowState
        Get
            Return CType(Me("signalkurveneu_state"),Global.System.Windows.Forms.FormWindowState)
        End Get
        Set
            Me("signalkurveneu_state") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
    Public Property RPMlim_kurve_state() As Global.System.Windows.Forms.FormWindowState
        Get
            Return CType(Me("RPMlim_kurve_state"),Global.System.Windows.Forms.FormWindowState)
        End Get
        Set
            Me("RPMlim_kurve_state") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
    Public Property profilneu_state() As Global.System.Windows.Forms.FormWindowState
        Get
            Return CType(Me("profilneu_state"),Global.System.Windows.Forms.FormWindowState)
        End Get
        Set
            Me("profilneu_state") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
    Public Property gaskurven_state() As Global.System.Windows.Forms.FormWindowState
        Get
            Return CType(Me("gaskurven_state"),Global.System.Windows.Forms.FormWindowState)
        End Get
        Set
            Me("gaskurven_state") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property LiveTrace_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("LiveTrace_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("LiveTrace_size") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property LiveTrace_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("LiveTrace_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("LiveTrace_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property LiveTrace_Verzeichnis() As String
        Get
            Return CType(Me("LiveTrace_Verzeichnis"),String)
        End Get
        Set
            Me("LiveTrace_Verzeichnis") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property Signalkurve_auswahl_position() As Global.System.Drawing.Point
        Get
            Return CType(Me("Signalkurve_auswahl_position"),Global.System.Drawing.Point)
        End Get
        Set
            Me("Signalkurve_auswahl_position") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property Signalkurve_auswahl_size() As Global.System.Drawing.Size
        Get
            Return CType(Me("Signalkurve_auswahl_size"),Global.System.Drawing.Size)
        End Get
        Set
            Me("Signalkurve_auswahl_size") = value
        End Set
    End Property
End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.WelbeDor.My.MySettings
            Get
                Return Global.WelbeDor.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
