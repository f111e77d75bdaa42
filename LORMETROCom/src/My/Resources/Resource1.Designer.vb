Namespace My.Resources

    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")> _
    Public Class Resource1

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("LORMETROCom.Resource1", GetType(Resource1).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property ACstrom() As String
            Get
                Return ResourceManager.GetString("ACstrom", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property aktiverParameterdatensatz() As String
            Get
                Return ResourceManager.GetString("aktiverParameterdatensatz", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property aktiveSignalkurve() As String
            Get
                Return ResourceManager.GetString("aktiveSignalkurve", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property AktuellesServosignal() As String
            Get
                Return ResourceManager.GetString("AktuellesServosignal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Aussteuerung() As String
            Get
                Return ResourceManager.GetString("Aussteuerung", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Batteriespannung() As String
            Get
                Return ResourceManager.GetString("Batteriespannung", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bei() As String
            Get
                Return ResourceManager.GetString("bei", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Beschleunigungsrate() As String
            Get
                Return ResourceManager.GetString("Beschleunigungsrate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property beträgt() As String
            Get
                Return ResourceManager.GetString("beträgt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Blindstrom() As String
            Get
                Return ResourceManager.GetString("Blindstrom", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property BootLoaderVersion() As String
            Get
                Return ResourceManager.GetString("BootLoaderVersion", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Bremsrate() As String
            Get
                Return ResourceManager.GetString("Bremsrate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property codieren_Button1_Text() As String
            Get
                Return ResourceManager.GetString("codieren_Button1_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property codieren_Button2_Text() As String
            Get
                Return ResourceManager.GetString("codieren_Button2_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property codieren_CheckBox_Text() As String
            Get
                Return ResourceManager.GetString("codieren_CheckBox_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property codieren_CheckBox1_Text() As String
            Get
                Return ResourceManager.GetString("codieren_CheckBox1_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property codieren_CheckBox2_Text() As String
            Get
                Return ResourceManager.GetString("codieren_CheckBox2_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property codieren_CheckBox3_Text() As String
            Get
                Return ResourceManager.GetString("codieren_CheckBox3_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property codieren_CheckBox4_Text() As String
            Get
                Return ResourceManager.GetString("codieren_CheckBox4_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property codieren_CheckBox5_Text() As String
            Get
                Return ResourceManager.GetString("codieren_CheckBox5_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property codieren_CheckBox6_Text() As String
            Get
                Return ResourceManager.GetString("codieren_CheckBox6_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property codieren_CheckBox7_Text() As String
            Get
                Return ResourceManager.GetString("codieren_CheckBox7_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property codieren_CheckBox8_Text() As String
            Get
                Return ResourceManager.GetString("codieren_CheckBox8_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property codieren_CheckBox9_Text() As String
            Get
                Return ResourceManager.GetString("codieren_CheckBox9_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property codieren_Label1_Text() As String
            Get
                Return ResourceManager.GetString("codieren_Label1_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property codieren_Label2_Text() As String
            Get
                Return ResourceManager.GetString("codieren_Label2_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property codieren_Text() As String
            Get
                Return ResourceManager.GetString("codieren_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Dateinamezulang() As String
            Get
                Return ResourceManager.GetString("Dateinamezulang", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Debug() As String
            Get
                Return ResourceManager.GetString("Debug", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DerStrombeträgt() As String
            Get
                Return ResourceManager.GetString("DerStrombeträgt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Downloadzulässig() As String
            Get
                Return ResourceManager.GetString("Downloadzulässig", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Drehmoment() As String
            Get
                Return ResourceManager.GetString("Drehmoment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Drehmomentregelung() As String
            Get
                Return ResourceManager.GetString("Drehmomentregelung", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Drehzahl() As String
            Get
                Return ResourceManager.GetString("Drehzahl", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Drehzahl2() As String
            Get
                Return ResourceManager.GetString("Drehzahl2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Drehzahllimit() As String
            Get
                Return ResourceManager.GetString("Drehzahllimit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Drehzahlregelung() As String
            Get
                Return ResourceManager.GetString("Drehzahlregelung", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DrehzahlRPM() As String
            Get
                Return ResourceManager.GetString("DrehzahlRPM", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property E_D() As String
            Get
                Return ResourceManager.GetString("E_D", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Eingabeungültig() As String
            Get
                Return ResourceManager.GetString("Eingabeungültig", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FalscheChecksumme() As String
            Get
                Return ResourceManager.GetString("FalscheChecksumme", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FehlversuchletzterVersuch() As String
            Get
                Return ResourceManager.GetString("FehlversuchletzterVersuch", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Fehlversuchnoch() As String
            Get
                Return ResourceManager.GetString("Fehlversuchnoch", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Feststellbremseaktiv() As String
            Get
                Return ResourceManager.GetString("Feststellbremseaktiv", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Feststellbremseinaktiv() As String
            Get
                Return ResourceManager.GetString("Feststellbremseinaktiv", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Firmwaremussaktuallisiertwerden() As String
            Get
                Return ResourceManager.GetString("Firmwaremussaktuallisiertwerden", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Firmwarewirdgeladen() As String
            Get
                Return ResourceManager.GetString("Firmwarewirdgeladen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Generatorstrom2() As String
            Get
                Return ResourceManager.GetString("Generatorstrom2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Generatorstrom3() As String
            Get
                Return ResourceManager.GetString("Generatorstrom3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property IDAbfragenichtmöglich() As String
            Get
                Return ResourceManager.GetString("IDAbfragenichtmöglich", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ist() As String
            Get
                Return ResourceManager.GetString("ist", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property KeineaktuelleLORMETROFirmwareaufderLORMETROHardwaregefunden() As String
            Get
                Return ResourceManager.GetString("KeineaktuelleLORMETROFirmwareaufderLORMETROHardwaregefunden", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property KeinekompatibleServokennliniegewählt() As String
            Get
                Return ResourceManager.GetString("KeinekompatibleServokennliniegewählt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property KeinkompatiblesFirmwarefilegewählt() As String
            Get
                Return ResourceManager.GetString("KeinkompatiblesFirmwarefilegewählt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mfrei() As String
            Get
                Return ResourceManager.GetString("mfrei", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property minAufzeichnungslänge() As String
            Get
                Return ResourceManager.GetString("minAufzeichnungslänge", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property minimalerStrom() As String
            Get
                Return ResourceManager.GetString("minimalerStrom", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property minvon() As String
            Get
                Return ResourceManager.GetString("minvon", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Mode0() As String
            Get
                Return ResourceManager.GetString("Mode0", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Mode1() As String
            Get
                Return ResourceManager.GetString("Mode1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Motorstrom() As String
            Get
                Return ResourceManager.GetString("Motorstrom", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Motorstrom2() As String
            Get
                Return ResourceManager.GetString("Motorstrom2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Motorstrom3() As String
            Get
                Return ResourceManager.GetString("Motorstrom3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Motorstromlimit() As String
            Get
                Return ResourceManager.GetString("Motorstromlimit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property nichtfürLORMETRO() As String
            Get
                Return ResourceManager.GetString("nichtfürLORMETRO", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property nichtmitLORMETRO() As String
            Get
                Return ResourceManager.GetString("nichtmitLORMETRO", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property nichtmitWMon() As String
            Get
                Return ResourceManager.GetString("nichtmitWMon", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Passworterfolgreichgeändert() As String
            Get
                Return ResourceManager.GetString("Passworterfolgreichgeändert", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Passwortschutzwurdeaufgehoben() As String
            Get
                Return ResourceManager.GetString("Passwortschutzwurdeaufgehoben", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PasswortwurdenichtgeändertAltesPasswortfalsch() As String
            Get
                Return ResourceManager.GetString("PasswortwurdenichtgeändertAltesPasswortfalsch", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PasswortwurdenichtgeändertPasswortwiederholungfalsch() As String
            Get
                Return ResourceManager.GetString("PasswortwurdenichtgeändertPasswortwiederholungfalsch", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PW_Button2_Text() As String
            Get
                Return ResourceManager.GetString("PW_Button2_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PW_Label1_Text() As String
            Get
                Return ResourceManager.GetString("PW_Label1_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PW_Label2_Text() As String
            Get
                Return ResourceManager.GetString("PW_Label2_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PW_Neu_Button1_Text() As String
            Get
                Return ResourceManager.GetString("PW_Neu_Button1_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PW_Neu_Button2_Text() As String
            Get
                Return ResourceManager.GetString("PW_Neu_Button2_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PW_Neu_Label1_Text() As String
            Get
                Return ResourceManager.GetString("PW_Neu_Label1_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PW_Neu_Label2_Text() As String
            Get
                Return ResourceManager.GetString("PW_Neu_Label2_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PW_Neu_Label3_Text() As String
            Get
                Return ResourceManager.GetString("PW_Neu_Label3_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PW_Neu_Text() As String
            Get
                Return ResourceManager.GetString("PW_Neu_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PW_Text() As String
            Get
                Return ResourceManager.GetString("PW_Text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Reglerwirddeaktiviert() As String
            Get
                Return ResourceManager.GetString("Reglerwirddeaktiviert", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Ringpuffermitca() As String
            Get
                Return ResourceManager.GetString("Ringpuffermitca", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Rückspeisestromlimit() As String
            Get
                Return ResourceManager.GetString("Rückspeisestromlimit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property rückwärtsdrehen() As String
            Get
                Return ResourceManager.GetString("rückwärtsdrehen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property secAufzeichnungslänge() As String
            Get
                Return ResourceManager.GetString("secAufzeichnungslänge", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property secfrei() As String
            Get
                Return ResourceManager.GetString("secfrei", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property secvon() As String
            Get
                Return ResourceManager.GetString("secvon", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SeriellesKabelprüfen() As String
            Get
                Return ResourceManager.GetString("SeriellesKabelprüfen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Servosignal() As String
            Get
                Return ResourceManager.GetString("Servosignal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Servosignal1() As String
            Get
                Return ResourceManager.GetString("Servosignal1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Signalkurve() As String
            Get
                Return ResourceManager.GetString("Signalkurve", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SignalkurveerneutimLORMETROSpeichern() As String
            Get
                Return ResourceManager.GetString("SignalkurveerneutimLORMETROSpeichern", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Signalkurvefalsch() As String
            Get
                Return ResourceManager.GetString("Signalkurvefalsch", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Signalkurvenfiles() As String
            Get
                Return ResourceManager.GetString("Signalkurvenfiles", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Signalkurvewirdgeladen() As String
            Get
                Return ResourceManager.GetString("Signalkurvewirdgeladen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SinusLeistungsStellernichtausschalten() As String
            Get
                Return ResourceManager.GetString("SinusLeistungsStellernichtausschalten", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SLCFilefehlerhaft() As String
            Get
                Return ResourceManager.GetString("SLCFilefehlerhaft", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SLCFilenichtkompatibel() As String
            Get
                Return ResourceManager.GetString("SLCFilenichtkompatibel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SLCFilenichtkompatibel2() As String
            Get
                Return ResourceManager.GetString("SLCFilenichtkompatibel2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SLCFilenichtkompatibel3() As String
            Get
                Return ResourceManager.GetString("SLCFilenichtkompatibel3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SLGFileungültig() As String
            Get
                Return ResourceManager.GetString("SLGFileungültig", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SLPFileungültig() As String
            Get
                Return ResourceManager.GetString("SLPFileungültig", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WelbeDorbitteneustarten() As String
            Get
                Return ResourceManager.GetString("WelbeDorbitteneustarten", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LORMETROTemperatur() As String
            Get
                Return ResourceManager.GetString("LORMETROTemperatur", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LORMETROTracespeicherlesen() As String
            Get
                Return ResourceManager.GetString("LORMETROTracespeicherlesen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LORMETROTracespeicherlöschen() As String
            Get
                Return ResourceManager.GetString("LORMETROTracespeicherlöschen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SollenParameterSLSüberschrieben() As String
            Get
                Return ResourceManager.GetString("SollenParameterSLSüberschrieben", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Startstromlimit() As String
            Get
                Return ResourceManager.GetString("Startstromlimit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Strom() As String
            Get
                Return ResourceManager.GetString("Strom", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Strom2() As String
            Get
                Return ResourceManager.GetString("Strom2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StromueberDrehzahl() As String
            Get
                Return ResourceManager.GetString("StromueberDrehzahl", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Stromversorgungprüfen() As String
            Get
                Return ResourceManager.GetString("Stromversorgungprüfen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StromversorgungzumReglerunterbrechen() As String
            Get
                Return ResourceManager.GetString("StromversorgungzumReglerunterbrechen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TraceIntervall() As String
            Get
                Return ResourceManager.GetString("TraceIntervall", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Tracespeicherlöschen() As String
            Get
                Return ResourceManager.GetString("Tracespeicherlöschen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Tracespeichernoch() As String
            Get
                Return ResourceManager.GetString("Tracespeichernoch", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Tracespeichervoll() As String
            Get
                Return ResourceManager.GetString("Tracespeichervoll", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Tracespeicherwirdausgelesen() As String
            Get
                Return ResourceManager.GetString("Tracespeicherwirdausgelesen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Tracespeicherwirdgelöscht() As String
            Get
                Return ResourceManager.GetString("Tracespeicherwirdgelöscht", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TraceZeitbasis() As String
            Get
                Return ResourceManager.GetString("TraceZeitbasis", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Übertragungsfehler() As String
            Get
                Return ResourceManager.GetString("Übertragungsfehler", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property UIVektoren() As String
            Get
                Return ResourceManager.GetString("UIVektoren", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ungültig() As String
            Get
                Return ResourceManager.GetString("ungültig", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Updatenichtmöglich() As String
            Get
                Return ResourceManager.GetString("Updatenichtmöglich", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property USBKabelprüfen() As String
            Get
                Return ResourceManager.GetString("USBKabelprüfen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Versucheübrig() As String
            Get
                Return ResourceManager.GetString("Versucheübrig", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vom() As String
            Get
                Return ResourceManager.GetString("vom", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property von10Durchläufen() As String
            Get
                Return ResourceManager.GetString("von10Durchläufen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vorwärtsdrehen() As String
            Get
                Return ResourceManager.GetString("vorwärtsdrehen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ZugriffaufdenSLSwurdebeendet() As String
            Get
                Return ResourceManager.GetString("ZugriffaufdenSLSwurdebeendet", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
